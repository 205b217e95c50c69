' Declares the register map held by OpusRegister, one public RegisterClass field per named
' hardware field, so any code holding an OpusRegister can reach each field by name. The fields
' fall into runs by prefix. LP0, LP1 and LP2 each carry a copy of a per-loop configuration set,
' with smaller LP3 and LPD sets beside them. Chip-wide trim, test, pad and password fields follow,
' and readback, telemetry and self-test result fields come last. The side note on each declaration
' gives the upper and lower bit of the field and a letter, as the colon-written spans beside some
' fields confirm, so '_26_16_p spans bits 26 down to 16, eleven bits; some notes add scale and min
' or max text after that. No declaration assigns a value or refers to another, so each field keeps
' its type's default until something sets it.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Module OpusRegisterModule

    Partial Public Class OpusRegister

        '---------------------------------------
        'Register fields
        '---------------------------------------

        Public LP0_PFM_ALPHA_PS0 As RegisterClass     '_26_16_p
        ''' <summary>
        ''' PFM_ALPHA_PS0 through PS3 all note bits 26 down to 16, which is 26 - 16 + 1 = 11 bits
        ''' and 2^11 = 2048 codes; read as a bit range, the value is (word &gt;&gt; 16) And
        ''' &amp;H7FF. The four share one span, and the LP1 and LP2 copies note the same span, so
        ''' keep all twelve in step when editing any of them.
        ''' </summary>
        Public LP0_PFM_ALPHA_PS1 As RegisterClass     '_26_16_p
        Public LP0_PFM_ALPHA_PS2 As RegisterClass     '_26_16_p
        Public LP0_PFM_ALPHA_PS3 As RegisterClass     '_26_16_p
        ''' <summary>
        ''' A note with equal upper and lower index, here 16 and 16, marks a single bit: 16 - 16 + 1
        ''' = 1, so the field holds only 0 or 1. VSCALE_FSW and ISCALE_FSW both name bit 16; the
        ''' note alone does not say whether they sit in the same word.
        ''' </summary>
        Public LP0_VSCALE_FSW As RegisterClass     '_16_16_p
        ''' <summary>
        ''' Bits 8 down to 6 give 3 bits and 8 codes; as a bit range the value is (word &gt;&gt; 6)
        ''' And &amp;H7. KAVP carries the same 8..6 span. LP1 declares its own copy, and no LP2 copy
        ''' is declared.
        ''' </summary>
        Public LP0_IBAL_FAULT_THRESH As RegisterClass     '_8_6_p
        Public LP0_ISCALE_FSW As RegisterClass     '_16_16_p
        ''' <summary>
        ''' Although the name ends in _EN, the note spans bits 9 down to 7, three bits, so the field
        ''' carries up to 8 values rather than a single flag; size writes by the span. DRFAULT_EN
        ''' below is likewise wider than one bit, 9..8, two bits and four codes.
        ''' </summary>
        Public LP0_AUTO_CAL_EN As RegisterClass     '_9_7_p
        Public LP0_DRFAULT_EN As RegisterClass     '_9_8_p
        Public LP0_DVID_PULSE_EN_PFM As RegisterClass     '_24_24_p
        Public LP0_DVID_PULSE_EN_PWM As RegisterClass     '_24_24_p
        Public LP0_FATR3_TMAX_PS1 As RegisterClass     '_7_0_p
        Public LP0_KP_AVP_DELTA_ATR As RegisterClass     '_3_0_p
        Public LP0_IVID_OFFSET As RegisterClass     '_5_0_p
        Public LP0_INDUCTANCE As RegisterClass     '_16_16_p
        Public LP0_VR_EN_SEL As RegisterClass     '_9_9_p
        ''' <summary>
        ''' Seven bits, 128 codes; the LP1 and LP2 copies carry the same 6..0 span.
        ''' </summary>
        Public LP0_IRCOMP_KL As RegisterClass     '_6_0_p                      'changed from 11->6 as per DVPA-18
        Public LP0_VR_READY_DLY As RegisterClass     '_8_8_p
        Public LP0_KAVP As RegisterClass     '_8_6_p
        Public LP0_VSTART As RegisterClass     '_10_0_p
        ''' <summary>
        ''' OCP_ITOT notes run from bit 12 down to bit 1, leaving bit 0 out: 12 - 1 + 1 = 12 bits,
        ''' 4096 codes, read as (word &gt;&gt; 1) And &amp;HFFF. In LP0 the FAST, SLOW and FSW
        ''' variants each exist for PS0 through PS3, twelve fields in all, plus eight _HP copies of
        ''' FAST and SLOW further down that keep the same 12..1 span.
        ''' </summary>
        Public LP0_OCP_ITOT_FAST_PS0 As RegisterClass     '_12_1_p
        Public LP0_FF_NL_GDITOT_GAIN As RegisterClass     '_16_16_p
        Public LP0_OCP_ITOT_SLOW_PS0 As RegisterClass     '_12_1_p
        Public LP0_IIN_EST_ALPHA As RegisterClass     '_26_16_p
        ''' <summary>
        ''' Bits 10 down to 4 give 7 bits, 128 codes; the low four bits of the word are not part of
        ''' this field, so under a bit-range reading a raw word of &amp;H7F0 reads back as 127.
        ''' </summary>
        Public LP0_QUANTA_FSW As RegisterClass     '_10_4_p
        Public LP0_IRCOMP_KC As RegisterClass     '_11_0_p
        Public LP0_FATR1_TMAX_PS0 As RegisterClass     '_7_0_p
        ''' <summary>
        ''' A 15..0 note covers the whole low half-word, 16 bits and 65536 codes, starting at bit 0
        ''' so no shift is involved.
        ''' </summary>
        Public LP0_HSS_ILIMIT As RegisterClass     '_15_0_p
        Public LP0_FATR1_TMAX_PS1 As RegisterClass     '_7_0_p
        Public LP0_IIN_EST_OFFSET As RegisterClass     '_11_0_p
        Public LP0_FATR2_TMAX_PS0 As RegisterClass     '_7_0_p
        ''' <summary>
        ''' IOFFSET_PS1, PS2 and PS3 note bits 18 down to 7, 12 bits, while IOFFSET_PS0 further down
        ''' notes 17 down to 7, 11 bits. The PS0 field therefore holds half as many codes, 2048
        ''' against 4096, and a value copied from PS1 to PS0 can exceed it. The same split appears
        ''' in the LP1 and LP2 sets.
        ''' </summary>
        Public LP0_IOFFSET_PS2 As RegisterClass     '_18_7_p
        Public LP0_FATR2_TMAX_PS1 As RegisterClass     '_7_0_p
        Public LP0_IOFFSET_PS1 As RegisterClass     '_18_7_p
        Public LP0_FATR3_TMAX_PS0 As RegisterClass     '_7_0_p
        Public LP0_IOFFSET_PS3 As RegisterClass     '_18_7_p
        ''' <summary>
        ''' Single bit 17. APC_DELTA_VOUT_SCALE further down notes the same bit 17.
        ''' </summary>
        Public LP0_IOFFSET_DELTA_VOUT_SCALE As RegisterClass     '_17_17_p
        Public LP0_BIF_VS_STEP As RegisterClass     '_6_0_p
        Public LP0_BIF_VS_STEP_LIM As RegisterClass     '_7_0_p
        Public LP0_IRCOMP_TEMP0 As RegisterClass     '_11_0_p
        Public LP0_PFM_IMAX As RegisterClass     '_11_0_p
        Public LP0_DECAY_EXIT_PS As RegisterClass     '_3_0_p
        Public LP0_KD_INDEX_1PH As RegisterClass     '_10_0_p
        ''' <summary>
        ''' OCP_ICH_FAST_THR, SLOW_THR and FSW_THR each span bits 6 down to 1: six bits, 64 codes,
        ''' with bit 0 excluded. Under a bit-range reading a threshold code of 5 sits in the word as
        ''' 5 shifted left by one, &amp;HA.
        ''' </summary>
        Public LP0_OCP_ICH_FAST_THR As RegisterClass     '_6_1_p
        Public LP0_KD_INDEX_2PH As RegisterClass     '_10_0_p
        Public LP0_OCP_ICH_SLOW_THR As RegisterClass     '_6_1_p
        Public LP0_KD_INDEX_6PH As RegisterClass     '_10_0_p
        Public LP0_OCP_ICH_FSW_THR As RegisterClass     '_6_1_p
        Public LP0_MFR_IOUT_MAX As RegisterClass     '_7_0_p
        Public LP0_PH_FAULT_DI As RegisterClass     '_8_0_p
        ''' <summary>
        ''' Bits 8 down to 3 give 6 bits, 64 codes. The LP0 _HP copy near the end keeps the same
        ''' 8..3 span and adds voltage min and max text to its note, which the LP1 and LP2 _HP
        ''' copies do not.
        ''' </summary>
        Public LP0_OOVP_FIXED_THR As RegisterClass     '_8_3_p
        ''' <summary>
        ''' Bits 10 down to 6, five bits, 32 codes; the low six bits of the word lie outside the
        ''' field.
        ''' </summary>
        Public LP0_PWMCNT_ADJ As RegisterClass     '_10_6_p
        Public LP0_OUVP_FIXED_THR As RegisterClass     '_7_1_p
        Public LP0_VBODY_LSFET As RegisterClass     '_9_0_p
        Public LP0_OUVP_LSFET_RELEASE_THR As RegisterClass     '_2_0_p
        ''' <summary>
        ''' Every PIDINJ_OFFSET field in the loop sets notes bits 15 down to 9: seven bits, 128
        ''' codes, read as (word &gt;&gt; 9) And &amp;H7F. LP0 declares ADD offsets AUTO2 through
        ''' AUTO6 and DROP offsets AUTO1 through AUTO5, five of each. LP1 declares only ADD AUTO2
        ''' and AUTO3 and DROP AUTO1 and AUTO2, and LP2 none.
        ''' </summary>
        Public LP0_PD_ADD_FAST_PIDINJ_OFFSET As RegisterClass     '_15_9_p
        ''' <summary>
        ''' Fourteen bits from 13 down to 0, 16384 codes; the LP1 and LP2 copies carry the same
        ''' span.
        ''' </summary>
        Public LP0_KP_FF_LPF As RegisterClass     '_13_0_p                     'changed from 16->13 as per DVPA-110
        Public LP0_VR13HC_EN As RegisterClass     '_1_1_p
        Public LP0_PD_ADD_PIDINJ_OFFSET As RegisterClass     '_15_9_p
        Public LP0_TEMP_CAL As RegisterClass     '_7_0_p
        Public LP0_PD_DROP_PIDINJ_OFFSET As RegisterClass     '_15_9_p
        Public LP0_APC_DELTA_VOUT_SCALE As RegisterClass     '_17_17_p
        Public LP0_DCR_TCOMP As RegisterClass     '_2_0_p
        Public LP0_DR_NL_GAIN As RegisterClass     '_6_0_p
        ''' <summary>
        ''' Two bits, 1..0, four codes, 0 through 3.
        ''' </summary>
        Public LP0_DR_NL_KNEE As RegisterClass     '_1_0_p
        Public LP0_DUTY_LIMIT As RegisterClass     '_7_0_p
        Public LP0_DUTY_LIMIT_LOWV As RegisterClass     '_6_0_p
        ''' <summary>
        ''' Bits 15 down to 6, ten bits, 1024 codes; the bottom six bits of the word fall outside
        ''' the field.
        ''' </summary>
        Public LP0_ITOT_CAVG_DIDT_WARN_THRSH As RegisterClass     '_15_6_p
        Public LP0_DVID_SR_FAST As RegisterClass     '_5_0_p
        ''' <summary>
        ''' Bits 9 down to 5, five bits, 32 codes.
        ''' </summary>
        Public LP0_IBAL_FAULT_KFP_INDEX As RegisterClass     '_9_5_p
        ''' <summary>
        ''' Six bits from 8 down to 3, 64 codes; LP1 notes the same span.
        ''' </summary>
        Public LP0_IBAL_KI_INDEX As RegisterClass     '_8_3_p                'changed from 9:6 -> 8:3 as per DVPA-137
        Public LP0_IBAL_KP As RegisterClass     '_6_3_p
        Public LP0_IBAL_KP_FATR As RegisterClass     '_6_0_p
        ''' <summary>
        ''' The three THIZ_RATIO fields share bits 5 down to 1, five bits, 32 codes, with bit 0
        ''' excluded; THIZ_THRESH below runs 7..1, seven bits.
        ''' </summary>
        Public LP0_PFM_THIZ_RATIO_100_TO_50 As RegisterClass     '_5_1_p
        Public LP0_PFM_THIZ_RATIO_100_TO_75 As RegisterClass     '_5_1_p
        Public LP0_PFM_THIZ_RATIO_75_TO_50 As RegisterClass     '_5_1_p
        Public LP0_PFM_THIZ_THRESH As RegisterClass     '_7_1_p
        ''' <summary>
        ''' Single bit 0. PFM_EN_EXIT_COMP_LOW and PFM_TON_SCALE_EN also note bit 0.
        ''' </summary>
        Public LP0_PFM_THIZ_MIN_SEL As RegisterClass     '_0_0_p
        Public LP0_PFM_EN_COMP_EXIT_REDUCED_TOFF As RegisterClass     '_8_8_p
        ''' <summary>
        ''' HIGH_PS012 and HIGH_PS3 both note single bit 24, while the HIZ pair differ, bit 30 for
        ''' PS012 and bit 28 for PS3. Fields with equal spans are told apart by name, not by the
        ''' note.
        ''' </summary>
        Public LP0_PFM_EN_EXIT_COMP_HIGH_PS012 As RegisterClass     '_24_24_p
        Public LP0_PFM_EN_EXIT_COMP_HIGH_PS3 As RegisterClass     '_24_24_p
        Public LP0_PFM_EN_EXIT_COMP_HIZ_PS012 As RegisterClass     '_30_30_p
        Public LP0_PFM_EN_EXIT_COMP_HIZ_PS3 As RegisterClass     '_28_28_p
        Public LP0_PFM_EN_EXIT_COMP_LOW As RegisterClass     '_0_0_p
        Public LP0_PFM_EN_START_HIGH As RegisterClass     '_9_9_p
        ''' <summary>
        ''' Four bits, 15 down to 12, sixteen codes.
        ''' </summary>
        Public LP0_PFM_THIZ_EXIT_CNT As RegisterClass     '_15_12_p
        ''' <summary>
        ''' Ten bits from 10 down to 1, 1024 codes. PFM_ENTRY_THRESH and the separately named
        ''' PFM_EXIT_THR carry the same 10..1 span, so the span does not tell EXIT_THRESH from
        ''' EXIT_THR.
        ''' </summary>
        Public LP0_PFM_EXIT_THRESH As RegisterClass     '_10_1_p
        Public LP0_PFM_TON_SCALE_EN As RegisterClass     '_0_0_p
        Public LP0_RNF_EN_LEN_TSW_ON_DROP As RegisterClass     '_7_7_p
        ''' <summary>
        ''' KFP_INDEX comes in 1PH, 2PH and 6PH copies in LP0 and LP1, as do KD_INDEX, KI_INDEX,
        ''' KP_AVP_INDEX and KP_INDEX. The three copies of one family share a span, here 8..0, nine
        ''' bits, 512 codes. LP2 declares only the 1PH copy of each family.
        ''' </summary>
        Public LP0_KFP_INDEX_1PH As RegisterClass     '_8_0_p
        Public LP0_KFP_INDEX_2PH As RegisterClass     '_8_0_p
        Public LP0_KFP_INDEX_6PH As RegisterClass     '_8_0_p
        Public LP0_QUANTA_JOULE As RegisterClass     '_9_0_p
        ''' <summary>
        ''' Only three bits, 10 down to 8, eight codes, narrower than the KD, KFP and KP index spans
        ''' around it.
        ''' </summary>
        Public LP0_KI_INDEX_1PH As RegisterClass     '_10_8_p
        Public LP0_KI_INDEX_2PH As RegisterClass     '_10_8_p
        Public LP0_KI_INDEX_6PH As RegisterClass     '_10_8_p
        Public LP0_KFP_SLOW_INDEX As RegisterClass     '_8_0_p
        Public LP0_KP_AVP_INDEX_1PH As RegisterClass     '_6_0_p
        Public LP0_KP_AVP_INDEX_2PH As RegisterClass     '_6_0_p
        Public LP0_KP_AVP_INDEX_6PH As RegisterClass     '_6_0_p
        ''' <summary>
        ''' Bits 11 down to 6, six bits, 64 codes; KSLOPE_CORR notes the same span.
        ''' </summary>
        Public LP0_KSLOPE_DIDV As RegisterClass     '_11_6_p
        Public LP0_KP_INDEX_1PH As RegisterClass     '_9_0_p
        Public LP0_KP_INDEX_2PH As RegisterClass     '_9_0_p
        Public LP0_KP_INDEX_6PH As RegisterClass     '_9_0_p
        ''' <summary>
        ''' Despite the _INDEX suffix the note is the single bit 4, so the field holds only 0 or 1.
        ''' </summary>
        Public LP0_KP_ESR_INDEX As RegisterClass     '_4_4_p
        Public LP0_OCP_ITOT_SLOW_PS1 As RegisterClass     '_12_1_p
        Public LP0_OCP_ITOT_FAST_PS1 As RegisterClass     '_12_1_p
        Public LP0_OCP_ITOT_SLOW_PS2 As RegisterClass     '_12_1_p
        Public LP0_OCP_ITOT_FAST_PS2 As RegisterClass     '_12_1_p
        Public LP0_OCP_ITOT_SLOW_PS3 As RegisterClass     '_12_1_p
        Public LP0_OCP_ITOT_FAST_PS3 As RegisterClass     '_12_1_p
        ''' <summary>
        ''' Two bits, 1..0, four codes.
        ''' </summary>
        Public LP0_ON_OFF_CONFIG As RegisterClass     '_1_0_p
        ''' <summary>
        ''' A full byte, bits 7..0, 256 codes.
        ''' </summary>
        Public LP0_OPERATION As RegisterClass     '_7_0_p
        ''' <summary>
        ''' Fifteen bits, 14 down to 0, 32768 codes; PFM_FORCE_TON_SCALE in the later LP0 run
        ''' carries the same span.
        ''' </summary>
        Public LP0_PFM_TON_ADJ As RegisterClass     '_14_0_p
        Public LP0_BIF_VS_STEP_EN As RegisterClass     '_8_8_p
        Public LP0_BIF_VS_STEP_LIM_EN As RegisterClass     '_16_16_p
        Public LP0_PCL_LIM_UPPER As RegisterClass     '_9_0_p
        Public LP0_PD_DROP_DLY As RegisterClass     '_4_0_p
        Public LP0_PD_DROP_IBAL_DLY As RegisterClass     '_0_0_p                'changed from 1->0 as per DVPA-154
        ''' <summary>
        ''' PD_DROP_THRESH1 through THRESH5 each span bits 7 down to 1, seven bits, 128 codes. LP0
        ''' declares all five, LP1 only THRESH1 and THRESH2, and LP2 none.
        ''' </summary>
        Public LP0_PD_DROP_THRESH1 As RegisterClass     '_7_1_p
        Public LP0_PD_DROP_THRESH2 As RegisterClass     '_7_1_p
        Public LP0_PD_DROP_THRESH3 As RegisterClass     '_7_1_p
        Public LP0_PD_DROP_THRESH4 As RegisterClass     '_7_1_p
        Public LP0_PD_DROP_THRESH5 As RegisterClass     '_7_1_p
        Public LP0_PFM_ENTRY_THRESH As RegisterClass     '_10_1_p
        Public LP0_PFM_ILOAD_TRIM As RegisterClass     '_8_0_p
        ''' <summary>
        ''' Eleven bits, 26 down to 16, 2048 codes, the same span as the PFM_ALPHA fields.
        ''' </summary>
        Public LP0_PFM_TOFF_ADJ As RegisterClass     '_26_16_p
        Public LP0_HP_FAST_SEL As RegisterClass     '_9_0_p
        Public LP0_OV_LIMIT_OFFSET As RegisterClass     '_7_0_p
        Public LP0_SHUT_RATE As RegisterClass     '_5_0_p
        Public LP0_SS_RATE As RegisterClass     '_4_0_p
        Public LP0_TEMP_ALERT_THR As RegisterClass     '_7_0_p
        Public LP0_TEMP_SHUT_THR As RegisterClass     '_7_0_p
        Public LP0_TMAX As RegisterClass     '_7_0_p
        Public LP0_TON_DELAY As RegisterClass     '_1_0_p
        ''' <summary>
        ''' Ten bits, 9..0, 1024 codes; VBOOT_VID_TEMP and VBOOT_VID_STARTUP in the readback run
        ''' share this width.
        ''' </summary>
        Public LP0_VBOOT As RegisterClass     '_9_0_p
        Public LP0_PFM_TRAN_PW As RegisterClass     '_10_0_p               'changed from 20->10 as per DVPA-144
        Public LP0_PFM_IMMEDIATE_EXIT_ON As RegisterClass     '_8_8_p
        Public LP0_DCR_MODE As RegisterClass     '_1_1_p
        Public LP0_DCR_GAIN_SEL As RegisterClass     '_0_0_p
        ''' <summary>
        ''' VIN_IOVP_THR, VIN_IUVP_THR, VIN_OFF_THR, VIN_ON_THR and VIN_FIX all span bits 9 down to
        ''' 1, nine bits, 512 codes, with bit 0 excluded; under a bit-range reading a code of 256
        ''' sits in the word as 256 shifted left by one, 512.
        ''' </summary>
        Public LP0_VIN_IOVP_THR As RegisterClass     '_9_1_p
        Public LP0_VIN_IUVP_THR As RegisterClass     '_9_1_p
        Public LP0_VIN_OFF_THR As RegisterClass     '_9_1_p
        Public LP0_VIN_ON_THR As RegisterClass     '_9_1_p
        Public LP0_VOUT_LOWV_THRESH As RegisterClass     '_2_0_p
        Public LP0_VIN_FIX As RegisterClass     '_9_1_p
        Public LP0_WAIT_FOR_PWM_OK As RegisterClass     '_24_24_p
        Public LP0_PD_ADD_PIDINJ_OFFSET_AUTO2 As RegisterClass     '_15_9_p
        Public LP0_PD_ADD_PIDINJ_OFFSET_AUTO3 As RegisterClass     '_15_9_p
        Public LP0_ATR_PS1_EN As RegisterClass     '_0_0_p
        Public LP0_PD_ADD_PIDINJ_OFFSET_AUTO4 As RegisterClass     '_15_9_p
        Public LP0_PD_ADD_PIDINJ_OFFSET_AUTO5 As RegisterClass     '_15_9_p
        Public LP0_ATR_PS2_EN As RegisterClass     '_9_9_p
        Public LP0_PD_ADD_PIDINJ_OFFSET_AUTO6 As RegisterClass     '_15_9_p
        ''' <summary>
        ''' Eleven bits, 17 down to 7, one bit narrower than the other IOFFSET fields.
        ''' </summary>
        Public LP0_IOFFSET_PS0 As RegisterClass     '_17_7_p
        Public LP0_ATR_VID_STEP_EN As RegisterClass     '_18_18_p
        ''' <summary>
        ''' The note spans bits 34 down to 16, 19 bits and 524288 codes. KINTEG_OFF and KINTEG_ON,
        ''' in each of the three loop sets, are the only notes in the file with an upper index above
        ''' 31.
        ''' </summary>
        Public LP0_KINTEG_OFF As RegisterClass     '_34_16_p
        Public LP0_KINTEG_ON As RegisterClass     '_34_16_p
        Public LP0_PD_DROP_PIDINJ_OFFSET_AUTO1 As RegisterClass     '_15_9_p
        Public LP0_DECAY_NUM_AVG As RegisterClass     '_2_0_p
        Public LP0_PD_DROP_PIDINJ_OFFSET_AUTO2 As RegisterClass     '_15_9_p
        Public LP0_PD_DROP_PIDINJ_OFFSET_AUTO3 As RegisterClass     '_15_9_p
        Public LP0_DVID_UP_POST_ATRL_EN As RegisterClass     '_27_27_p
        Public LP0_PD_DROP_PIDINJ_OFFSET_AUTO4 As RegisterClass     '_15_9_p
        Public LP0_PD_DROP_PIDINJ_OFFSET_AUTO5 As RegisterClass     '_15_9_p
        ''' <summary>
        ''' Nine bits, 24 down to 16, 512 codes.
        ''' </summary>
        Public LP0_FF_DVIN_TH As RegisterClass     '_24_16_p
        ''' <summary>
        ''' Four bits at the top of the word, 31 down to 28; KTRACK_ON carries the same span. If the
        ''' word is held in a signed 32-bit Integer, bit 31 is its sign bit and &gt;&gt; shifts
        ''' arithmetically, so the shifted value must be masked with And &amp;HF to return 0 to 15.
        ''' </summary>
        Public LP0_ONE_DIV_VIN_FIX As RegisterClass     '_31_28_p
        ''' <summary>
        ''' KTRACK_HIZ spans 14..8, seven bits, while KTRACK_OFF spans 27..24 and KTRACK_TR 3..0,
        ''' four bits each, so the KTRACK fields differ in width as well as in position.
        ''' </summary>
        Public LP0_KTRACK_HIZ As RegisterClass     '_14_8_p
        Public LP0_FORCE_DUTY_QUAL As RegisterClass     '_0_0_p
        ''' <summary>
        ''' ALERT_DLY_INC at 7..4 and ALERT_DLY_DEC at 3..0 are four bits each and together tile
        ''' bits 7..0 without overlap, so a raw byte &amp;H52 splits into INC = 5 and DEC = 2 if
        ''' both sit in one word.
        ''' </summary>
        Public LP0_ALERT_DLY_INC As RegisterClass     '_7_4_p
        Public LP0_ALERT_DLY_DEC As RegisterClass     '_3_0_p
        Public LP0_DVID_ADJ_UP As RegisterClass     '_5_0_p
        Public LP0_DVID_FALL_SLOW_POST_HOLD As RegisterClass     '_2_0_p                'changed from 5:0 -> 2:0 as per DVPA-191
        ''' <summary>
        ''' The four POST_HOLD fields have spans 2..0 for FALL_SLOW, 19..16 for FALL_FAST, 23..20
        ''' for RISE_FAST and 7..4 for RISE_SLOW: three, four, four and four bits, none overlapping.
        ''' </summary>
        Public LP0_DVID_FALL_FAST_POST_HOLD As RegisterClass     '_19_16_p
        Public LP0_DVID_ADJ_DOWN As RegisterClass     '_5_0_p
        ''' <summary>
        ''' DVID_K_DN spans 16..12, five bits, while DVID_K_UP spans 15..12, four bits, so the down
        ''' and up fields do not share a width, 32 codes against 16.
        ''' </summary>
        Public LP0_DVID_K_DN As RegisterClass     '_16_12_p
        Public LP0_DVID_K_UP As RegisterClass     '_15_12_p
        Public LP0_DVID_SR_BOOST As RegisterClass     '_28_28_p
        Public LP0_DVID_RISE_FAST_POST_HOLD As RegisterClass     '_23_20_p
        Public LP0_DVID_RISE_SLOW_POST_HOLD As RegisterClass     '_7_4_p
        ''' <summary>
        ''' DVID_UP_PW_SLOW spans 11..6, six bits; DVID_UP_PW_FAST spans 9..6, four bits.
        ''' </summary>
        Public LP0_DVID_UP_PW_SLOW As RegisterClass     '_11_6_p
        Public LP0_OCP_ICH_FSW_DELTA_DVID As RegisterClass     '_3_0_p
        ''' <summary>
        ''' Twelve bits from 11 down to 0, 4096 codes; OUVP_TRACK_THR and OUVP_VOUT_MIN share the
        ''' span.
        ''' </summary>
        Public LP0_OOVP_TRACK_THR As RegisterClass     '_11_0_p
        Public LP0_DVID_UP_PW_FAST As RegisterClass     '_9_6_p
        Public LP0_OSP_THR As RegisterClass     '_9_0_p
        Public LP0_VOUT_MODE As RegisterClass     '_2_0_p
        ''' <summary>
        ''' FATR1_WINDOW spans 1..0 for both PS0 and PS1 and FATR3_WINDOW 3..0 for both.
        ''' FATR2_WINDOW_PS0 notes only bit 0 while FATR2_WINDOW_PS1 notes 1..0, so the PS0 copy
        ''' holds 2 codes and the PS1 copy 4; LP1 and LP2 keep the same difference.
        ''' </summary>
        Public LP0_FATR1_WINDOW_PS0 As RegisterClass     '_1_0_p
        Public LP0_OUVP_TRACK_THR As RegisterClass     '_11_0_p
        Public LP0_OUVP_VOUT_MIN As RegisterClass     '_11_0_p
        Public LP0_FATR1_WINDOW_PS1 As RegisterClass     '_1_0_p
        Public LP0_PD_ADD_FAST_PIDINJ_GAIN As RegisterClass     '_5_0_p
        Public LP0_PD_ADD_PIDINJ_GAIN As RegisterClass     '_6_1_p
        Public LP0_FATR2_WINDOW_PS0 As RegisterClass     '_0_0_p
        Public LP0_PD_DROP_PIDINJ_GAIN As RegisterClass     '_5_0_p
        ''' <summary>
        ''' Nine bits, 24 down to 16, 512 codes.
        ''' </summary>
        Public LP0_VOUT_OFFSET As RegisterClass     '_24_16_p
        Public LP0_PH_ADD_SET_SEL As RegisterClass     '_4_0_p
        Public LP0_PH_DROP_SET_SEL As RegisterClass     '_5_0_p
        Public LP0_FATR3_WINDOW_PS0 As RegisterClass     '_3_0_p
        Public LP0_RNF_DELAY_FIXED_1PH As RegisterClass     '_1_0_p
        Public LP0_RNF_DELAY_FIXED_NPH As RegisterClass     '_1_0_p
        Public LP0_SS_EN_PREEMPT_VID As RegisterClass     '_16_16_p
        ''' <summary>
        ''' Single bit 16 per the note, so the field holds only 0 or 1 whatever its name suggests.
        ''' </summary>
        Public LP0_ONE_OVER_L As RegisterClass     '_16_16_p
        Public LP0_FATR_TMAX_HYST As RegisterClass     '_2_0_p
        Public LP0_PWM_IPH_OFFSET_AVP As RegisterClass     '_9_0_p
        Public LP0_TOFF_DELAY As RegisterClass     '_3_0_p
        ''' <summary>
        ''' Seven bits, 6..0, 128 codes. The same span recurs in LP3_XV_VADDR_BASE, SADDR_BASE,
        ''' XV_SPS_ADDR1, NVM_PMB_SADDR, ATE_SLAVE_ADDR, XV_SADDR_BASE_MUXED and the XV_SVADDR
        ''' readbacks.
        ''' </summary>
        Public LP0_XV_VADDR_BASE As RegisterClass     '_6_0_p
        ''' <summary>
        ''' The ATRH and ATRL threshold fields for PS0 and PS1, along with ATRH3_TON and ATRH3_TOFF,
        ''' each take a full byte 7..0, 256 codes.
        ''' </summary>
        Public LP0_ATRH1_PS0_THR As RegisterClass     '_7_0_p
        Public LP0_ATRH1_PS1_THR As RegisterClass     '_7_0_p
        Public LP0_ATRH3_TOFF As RegisterClass     '_7_0_p
        Public LP0_ATRH3_TON As RegisterClass     '_7_0_p
        Public LP0_ATRH2_PS0_THR As RegisterClass     '_7_0_p
        Public LP0_ATRH2_PS1_THR As RegisterClass     '_7_0_p
        ''' <summary>
        ''' Single bit 8.
        ''' </summary>
        Public LP0_ATRH_EN As RegisterClass     '_8_8_p
        ''' <summary>
        ''' Fourteen bits, 16384 codes.
        ''' </summary>
        Public LP0_ATRL_HIZ_IMIN_PH As RegisterClass     '_13_0_p                      'changed from 20 -> 13 as per DVPA-231
        Public LP0_ATRH3_PS0_THR As RegisterClass     '_7_0_p
        Public LP0_ATRH3_PS1_THR As RegisterClass     '_7_0_p
        ''' <summary>
        ''' Five bits, 32 codes.
        ''' </summary>
        Public LP0_ATRLZ_TMIN As RegisterClass     '_4_0_p                 'changed from 7:0 -> 4:0 as per DVPA-217
        ''' <summary>
        ''' ATRLZ_TOFF and ATRLZ_TON span 10..0, eleven bits, 2048 codes, 64 times the 32 codes of
        ''' ATRLZ_TMIN beside them.
        ''' </summary>
        Public LP0_ATRLZ_TOFF As RegisterClass     '_10_0_p
        Public LP0_ATRL1_PS0_THR As RegisterClass     '_7_0_p
        Public LP0_ATRL1_PS1_THR As RegisterClass     '_7_0_p
        Public LP0_ATRLZ_TON As RegisterClass     '_10_0_p
        Public LP0_DKAVP_PFM As RegisterClass     '_5_0_p
        Public LP0_ATRL2_PS0_THR As RegisterClass     '_7_0_p
        Public LP0_ATRL2_PS1_THR As RegisterClass     '_7_0_p
        Public LP0_FAST_NUM_AVG As RegisterClass     '_2_0_p
        Public LP0_FATR_VHYST As RegisterClass     '_2_0_p
        Public LP0_DVID_FALL_SLOW_POST_OFFSET As RegisterClass     '_3_0_p
        Public LP0_DVID_FALL_FAST_POST_OFFSET As RegisterClass     '_24_20_p
        ''' <summary>
        ''' FF_N_DVDT spans 10..0, eleven bits, 2048 codes; the LP0 FF_P_DVDT below has the same
        ''' span.
        ''' </summary>
        Public LP0_FF_N_DVDT As RegisterClass     '_10_0_p
        Public LP0_FF_P_DVDT As RegisterClass     '_10_0_p                      'changed from 20->10 as per DVPA-122
        Public LP0_DVID_RISE_FAST_POST_OFFSET As RegisterClass     '_27_24_p
        Public LP0_DVID_RISE_SLOW_POST_OFFSET As RegisterClass     '_11_8_p
        Public LP0_KD_DELTA_FATR As RegisterClass     '_7_0_p
        Public LP0_KD_DELTA_SS As RegisterClass     '_7_0_p
        ''' <summary>
        ''' IBAL_OFFSET_PCT fields run PH2 through PH6 in LP0, five fields of six bits each, 5..0,
        ''' 64 codes; LP1 declares only PH2 and PH3 and LP2 none.
        ''' </summary>
        Public LP0_IBAL_OFFSET_PCT_PH2 As RegisterClass     '_5_0_p
        Public LP0_IBAL_OFFSET_PCT_PH3 As RegisterClass     '_5_0_p
        Public LP0_PFM_REENTRY_DLY As RegisterClass     '_7_0_p
        Public LP0_IBAL_OFFSET_PCT_PH4 As RegisterClass     '_5_0_p
        Public LP0_IBAL_OFFSET_PCT_PH5 As RegisterClass     '_5_0_p
        Public LP0_KP_AVP_DELTA_FATR As RegisterClass     '_3_0_p
        Public LP0_KP_AVP_DELTA_SS As RegisterClass     '_3_0_p
        Public LP0_IBAL_OFFSET_PCT_PH6 As RegisterClass     '_5_0_p
        Public LP0_DVP_FSW_CYCLE As RegisterClass     '_1_0_p
        Public LP0_KP_DELTA_FATR As RegisterClass     '_5_0_p
        Public LP0_KP_DELTA_SS As RegisterClass     '_5_0_p
        ''' <summary>
        ''' The KI_DELTA fields NL_NEG, NL_POS, ATRL, FATR and SS, plus the NL_POS_THR and
        ''' NL_NEG_THR fields further on, all span 10..0, eleven bits.
        ''' </summary>
        Public LP0_KI_DELTA_NL_NEG As RegisterClass     '_10_0_p
        Public LP0_KI_DELTA_NL_POS As RegisterClass     '_10_0_p
        Public LP0_KI_DELTA_ATRL As RegisterClass     '_10_0_p
        Public LP0_KI_DELTA_FATR As RegisterClass     '_10_0_p
        ''' <summary>
        ''' NCL_ILIMIT_DVID_DOWN and NCL_ILIMIT each note only bit 16, a single bit apiece.
        ''' </summary>
        Public LP0_NCL_ILIMIT_DVID_DOWN As RegisterClass     '_16_16_p
        Public LP0_NCL_ILIMIT As RegisterClass     '_16_16_p
        Public LP0_KFP_DELTA_SS As RegisterClass     '_8_0_p
        Public LP0_KI_DELTA_SS As RegisterClass     '_10_0_p
        Public LP0_PFM_OFFSET As RegisterClass     '_18_7_p
        Public LP0_FATR2_WINDOW_PS1 As RegisterClass     '_1_0_p
        Public LP0_JOULE_AUTO_POLL_CNT As RegisterClass     '_4_0_p
        Public LP0_KFP_DELTA_FATR As RegisterClass     '_8_0_p
        ''' <summary>
        ''' ZLOAD_OFFSET_PS0 and PS1 are twelve bits, 11..0.
        ''' </summary>
        Public LP0_ZLOAD_OFFSET_PS0 As RegisterClass     '_11_0_p
        Public LP0_ZLOAD_OFFSET_PS1 As RegisterClass     '_11_0_p
        ''' <summary>
        ''' PWM_MIN_TOFF spans 8..1, eight bits, and PWM_MIN_TON 9..1, nine bits. Both leave bit 0
        ''' out, so TON reaches 511 and TOFF 255.
        ''' </summary>
        Public LP0_PWM_MIN_TOFF As RegisterClass     '_8_1_p
        Public LP0_PWM_MIN_TON As RegisterClass     '_9_1_p
        Public LP0_DKAVP_PWM As RegisterClass     '_5_0_p
        Public LP0_VSEN_FAULT_EN As RegisterClass     '_0_0_p
        Public LP0_VSEN_FAULT_ERR_THR As RegisterClass     '_9_0_p
        ''' <summary>
        ''' Two bits, 7 down to 6, four codes.
        ''' </summary>
        Public LP0_VSEN_FAULT_NUM_SEL As RegisterClass     '_7_6_p
        Public LP0_PD_EN_ADD_FAST_ATRH As RegisterClass     '_3_3_p
        Public LP0_PD_EN_ADD_MAX_ATRH As RegisterClass     '_5_5_p
        Public LP0_IRCOMP_TC As RegisterClass     '_2_0_p
        ''' <summary>
        ''' Eighteen bits, 17 down to 0, 262144 codes.
        ''' </summary>
        Public LP0_PD_VIN_GAIN As RegisterClass     '_17_0_p
        Public LP0_PID_VERRN_CLAMP As RegisterClass     '_9_0_p
        Public LP0_PREBIAS_TIMEOUT As RegisterClass     '_10_0_p
        ''' <summary>
        ''' Eight NPH fields, MAX and MIN for PS0 to PS3, each span 4..0, five bits, 32 codes.
        ''' NPH_MAX further down spans only 3..0, sixteen codes, so a value valid for an NPH_PSn
        ''' field can exceed NPH_MAX's range.
        ''' </summary>
        Public LP0_NPH_PS0_MAX As RegisterClass     '_4_0_p
        Public LP0_NPH_PS0_MIN As RegisterClass     '_4_0_p
        Public LP0_NPH_PS1_MAX As RegisterClass     '_4_0_p
        Public LP0_NPH_PS1_MIN As RegisterClass     '_4_0_p
        Public LP0_NPH_PS2_MAX As RegisterClass     '_4_0_p
        Public LP0_NPH_PS2_MIN As RegisterClass     '_4_0_p
        Public LP0_NPH_PS3_MAX As RegisterClass     '_4_0_p
        Public LP0_NPH_PS3_MIN As RegisterClass     '_4_0_p
        Public LP0_K_DVID_ESR_DN As RegisterClass     '_8_0_p
        Public LP0_K_DVID_ESR_UP As RegisterClass     '_8_0_p
        Public LP0_KI_DELTA_NL_POS_THR As RegisterClass     '_10_0_p
        Public LP0_KI_DELTA_NL_NEG_THR As RegisterClass     '_10_0_p
        ''' <summary>
        ''' FF_NL_DELTA_ITH spans 18..7, twelve bits; FF_NL_DELTA_RATIO spans 16..0, seventeen bits,
        ''' 131072 codes.
        ''' </summary>
        Public LP0_FF_NL_DELTA_ITH As RegisterClass     '_18_7_p
        Public LP0_FF_NL_DELTA_RATIO As RegisterClass     '_16_0_p
        Public LP0_KTRACK_OFF As RegisterClass     '_27_24_p
        Public LP0_KTRACK_TR As RegisterClass     '_3_0_p
        Public LP0_ATRH_DELTA_THR As RegisterClass     '_7_0_p
        Public LP0_ATRL_DELTA_THR As RegisterClass     '_7_0_p
        Public LP0_DECAY_OFFSET As RegisterClass     '_11_0_p
        Public LP0_NPH_MAX As RegisterClass     '_3_0_p
        Public LP0_POUT_LIMIT_THR As RegisterClass     '_9_0_p
        Public LP0_FATR_FILT_SCALE As RegisterClass     '_2_0_p
        Public LP0_PFM_FILT_SCALE As RegisterClass     '_2_0_p
        Public LP0_VERR_BIG_THR As RegisterClass     '_9_0_p
        ''' <summary>
        ''' PD_ADD_HYST2 through HYST6 each span 10..1, ten bits with bit 0 excluded. LP0 declares
        ''' five of them, LP1 only HYST2 and HYST3, and LP2 none.
        ''' </summary>
        Public LP0_PD_ADD_HYST2 As RegisterClass     '_10_1_p
        Public LP0_PD_ADD_HYST3 As RegisterClass     '_10_1_p
        Public LP0_PD_ADD_HYST4 As RegisterClass     '_10_1_p
        Public LP0_PD_ADD_HYST5 As RegisterClass     '_10_1_p
        Public LP0_PD_ADD_HYST6 As RegisterClass     '_10_1_p
        Public LP0_VSCALE_SEL As RegisterClass     '_3_0_p
        Public LP0_OCWARN_SCALE As RegisterClass     '_1_0_p
        Public LP0_PD_EXIT_THR As RegisterClass     '_4_0_p
        Public LP0_PFM_EXIT_THR As RegisterClass     '_10_1_p
        Public LP0_PWMWIN_DLY As RegisterClass     '_1_0_p
        ''' <summary>
        ''' Six EDGE fields, FATR1 to FATR3 for PS0 and PS1, each span 13..9, five bits, 32 codes.
        ''' </summary>
        Public LP0_FATR1_EDGE_PS0 As RegisterClass     '_13_9_p
        Public LP0_FATR1_EDGE_PS1 As RegisterClass     '_13_9_p
        Public LP0_FATR2_EDGE_PS0 As RegisterClass     '_13_9_p
        Public LP0_FATR2_EDGE_PS1 As RegisterClass     '_13_9_p
        Public LP0_FATR3_EDGE_PS0 As RegisterClass     '_13_9_p
        Public LP0_FATR3_EDGE_PS1 As RegisterClass     '_13_9_p
        ''' <summary>
        ''' The FATR_*_SEL selectors are two bits each but sit at three positions: ATRH_SEL and
        ''' PD_SEL at 1..0, ATRLI_SEL and PID_SEL at 3..2, and ATRLE_SEL, IBAL_SEL and OFFSET_SEL at
        ''' 5..4.
        ''' </summary>
        Public LP0_FATR_ATRH_SEL As RegisterClass     '_1_0_p
        Public LP0_FATR_ATRLE_SEL As RegisterClass     '_5_4_p
        Public LP0_FATR_ATRLI_SEL As RegisterClass     '_3_2_p
        Public LP0_FATR_IBAL_SEL As RegisterClass     '_5_4_p
        Public LP0_FATR_OFFSET_SEL As RegisterClass     '_5_4_p
        Public LP0_FATR_PD_SEL As RegisterClass     '_1_0_p
        Public LP0_FATR_PID_SEL As RegisterClass     '_3_2_p
        ''' <summary>
        ''' Seven bits, 6..0, 128 codes.
        ''' </summary>
        Public LP0_FSRATE As RegisterClass     '_6_0_p
        Public LP0_IBAL_CM_GAIN As RegisterClass     '_7_4_p   'changed from 3:0 -> 7:4 as per DVPA-18
        Public LP0_IBAL_INTEG_THRESH As RegisterClass     '_10_1_p
        Public LP0_KINTEG_MEM As RegisterClass     '_3_0_p
        Public LP0_KSLOPE_CORR As RegisterClass     '_11_6_p
        Public LP0_OCP_WIN_FAST As RegisterClass     '_1_0_p
        Public LP0_OCP_WIN_FSW As RegisterClass     '_1_0_p
        Public LP0_OCP_WIN_SLOW As RegisterClass     '_1_0_p
        Public LP0_PD_ADD_IAVG_SEL As RegisterClass     '_1_0_p
        Public LP0_PD_DROP_IAVG_SEL As RegisterClass     '_1_0_p
        ''' <summary>
        ''' Single bit 24.
        ''' </summary>
        Public LP0_PD_PHASE_COUNT_CONTROL As RegisterClass     '_24_24_p
        Public LP0_PFM_ENTRY_CNT As RegisterClass     '_7_6_p
        ''' <summary>
        ''' PWM_VALID_CLR_AUTO is bit 25 and PWM_VALID_SET_AUTO bit 24, adjacent single bits;
        ''' PWM_VALID_CLR_SEL is bit 8.
        ''' </summary>
        Public LP0_PWM_VALID_CLR_AUTO As RegisterClass     '_25_25_p
        Public LP0_PWM_VALID_CLR_SEL As RegisterClass     '_8_8_p
        Public LP0_PWM_VALID_SET_AUTO As RegisterClass     '_24_24_p
        Public LP0_PWMWIN_TR_DLY As RegisterClass     '_5_0_p
        Public LP0_TEMP_SRC As RegisterClass     '_1_0_p
        Public LP0_VIN_SRC_SEL As RegisterClass     '_1_0_p
        Public LP0_NCL_TMIN As RegisterClass     '_11_0_p
        Public LP0_BIF_VS_STEP_PFM As RegisterClass     '_3_0_p
        Public LP0_ATRH1_GAIN As RegisterClass     '_8_4_p   'changed from 6:0 ->8:4 as per DVPA-110
        Public LP0_ALT_VBOOT_EN As RegisterClass     '_1_1_p
        ''' <summary>
        ''' ATRH2_GAIN spans 8..0, nine bits, while ATRH1_GAIN above spans 8..4, five bits; both end
        ''' at bit 8 but only ATRH2 reaches down to bit 0.
        ''' </summary>
        Public LP0_ATRH2_GAIN As RegisterClass     '_8_0_p
        Public LP0_ATRH3_FATR_SLEW_EN As RegisterClass     '_8_8_p
        Public LP0_ATRH3_PULSE_EN As RegisterClass     '_9_9_p
        Public LP0_ATRH_IMMEDIATE_ADD_EN As RegisterClass     '_4_4_p
        Public LP0_ATRL_EN As RegisterClass     '_9_9_p
        Public LP0_ATRLZ_EN As RegisterClass     '_10_10_p
        Public LP0_BYPASS_SHUTDOWN_WAIT As RegisterClass     '_16_16_p
        Public LP0_DRIVER_HIZ_TYPE_SEL As RegisterClass     '_2_2_p
        Public LP0_IS_IREFBUF_EN As RegisterClass     '_18_18_p
        Public LP0_FATR_SIGN_EN As RegisterClass     '_7_6_p
        Public LP0_FATR3_WINDOW_PS1 As RegisterClass     '_3_0_p
        Public LP0_HIZ_SHUTDOWN_EN As RegisterClass     '_8_8_p
        Public LP0_HOT_START As RegisterClass     '_8_8_p
        Public LP0_HSS_EN As RegisterClass     '_16_16_p
        ''' <summary>
        ''' Two bits at 3..2. VIN_SRC_SEL below is also two bits but at 1..0, and the LPD copies
        ''' keep these same spans.
        ''' </summary>
        Public LP0_IIN_SRC_SEL As RegisterClass     '_3_2_p
        Public LP0_IRCOMP_BLANK As RegisterClass     '_8_0_p
        Public LP0_JOULE_AUTO_POLL_EN As RegisterClass     '_8_8_p
        Public LP0_NCL_EN As RegisterClass     '_9_9_p
        ''' <summary>
        ''' The protection enables are single bits at different positions: OOVP_PROTECT_EN 4,
        ''' OOVP_FIXED_EN 10, OOVP_TRACK_EN 11, OSP_EN 11, OUVP_FIXED_EN 13 and OUVP_TRACK_EN 15.
        ''' </summary>
        Public LP0_OOVP_FIXED_EN As RegisterClass     '_10_10_p
        Public LP0_OOVP_PROTECT_EN As RegisterClass     '_4_4_p
        Public LP0_OOVP_TRACK_EN As RegisterClass     '_11_11_p
        Public LP0_OSP_EN As RegisterClass     '_11_11_p
        Public LP0_OUVP_FIXED_EN As RegisterClass     '_13_13_p
        Public LP0_OUVP_TRACK_EN As RegisterClass     '_15_15_p
        Public LP0_PCL_ENABLE As RegisterClass     '_16_16_p
        Public LP0_PCL_FAULT_EN As RegisterClass     '_10_10_p
        ''' <summary>
        ''' The PD_EN_ADD enables are single bits: SLOW_TEMP 0, FAST_PCL 1, FAST_TEMP 2, FAST_FATR
        ''' 3, FAST_PFM_COMP 4, SLOW_PCL 5 and FAST_DVID 7, with FAST_ATRH at 3 and MAX_ATRH at 5
        ''' declared earlier.
        ''' </summary>
        Public LP0_PD_EN_ADD_FAST_DVID As RegisterClass     '_7_7_p
        Public LP0_PD_EN_ADD_FAST_FATR As RegisterClass     '_3_3_p
        Public LP0_PD_EN_ADD_FAST_PCL As RegisterClass     '_1_1_p
        Public LP0_PD_EN_ADD_FAST_PFM_COMP As RegisterClass     '_4_4_p
        Public LP0_PD_EN_ADD_FAST_TEMP As RegisterClass     '_2_2_p
        Public LP0_PD_EN_ADD_SLOW_PCL As RegisterClass     '_5_5_p
        Public LP0_PD_EN_ADD_SLOW_TEMP As RegisterClass     '_0_0_p
        Public LP0_PD_IGNORE_IVID As RegisterClass     '_16_16_p
        Public LP0_PD_IGNORE_PS As RegisterClass     '_17_17_p
        ''' <summary>
        ''' The PD_PSn SEL_MAX flags are single bits: PS0_DEC 18, PS1_INC 24, PS1_DEC 25, PS2_INC
        ''' 26, PS2_DEC 27 and PS3_INC 28.
        ''' </summary>
        Public LP0_PD_PS0_DEC_SEL_MAX As RegisterClass     '_18_18_p
        Public LP0_PD_PS1_DEC_SEL_MAX As RegisterClass     '_25_25_p
        Public LP0_PD_PS1_INC_SEL_MAX As RegisterClass     '_24_24_p
        Public LP0_PD_PS2_DEC_SEL_MAX As RegisterClass     '_27_27_p
        Public LP0_PD_PS2_INC_SEL_MAX As RegisterClass     '_26_26_p
        Public LP0_PD_PS3_INC_SEL_MAX As RegisterClass     '_28_28_p
        Public LP0_PFM_COMP_ADD_EN As RegisterClass     '_12_12_p
        ''' <summary>
        ''' The PID_SCALE flags are single bits: FATR_RNF_DOUBLE at 19, VIN_EN at 22, NPH_WEIGHT_EN
        ''' at 25 and FSRATE_EN at 26.
        ''' </summary>
        Public LP0_PID_SCALE_FATR_RNF_DOUBLE As RegisterClass     '_19_19_p
        Public LP0_PID_SCALE_FSRATE_EN As RegisterClass     '_26_26_p
        Public LP0_PID_SCALE_NPH_WEIGHT_EN As RegisterClass     '_25_25_p
        Public LP0_PID_SCALE_VIN_EN As RegisterClass     '_22_22_p
        Public LP0_PREBIAS_DIS As RegisterClass     '_10_10_p
        Public LP0_PREBIAS_LIMIT_SEL As RegisterClass     '_0_0_p
        Public LP0_WAIT_FOR_TEMP_OK As RegisterClass     '_17_17_p
        Public LP0_PWM_FAST_HIZ_EN As RegisterClass     '_4_4_p
        Public LP0_OVERRIDE_ST_TEST_EXIT As RegisterClass     '_20_20_p
        Public LP0_IBAL_FAULT_EN As RegisterClass     '_12_12_p
        Public LP0_PWRGD_FILT_FORCE As RegisterClass     '_4_4_p
        Public LP0_SS_RATE_SEL As RegisterClass     '_17_17_p
        Public LP0_OVERRIDE_GO_2_INACTIVE As RegisterClass     '_18_18_p
        ''' <summary>
        ''' Two bits at 2..1, four codes; the TEMP_ZONE readback in each loop keeps the same 2..1
        ''' span.
        ''' </summary>
        Public LP0_TEMP_ZONE_EN As RegisterClass     '_2_1_p
        Public LP0_VID_REJECT_EN As RegisterClass     '_0_0_p
        Public LP0_VID_TABLE As RegisterClass     '_0_0_p
        Public LP0_MASK_VBOOT_ALERT_EN As RegisterClass     '_19_19_p
        Public LP0_PS4_ENTRY_SWITCH_EN As RegisterClass     '_5_5_p
        Public LP0_PS4_EXIT_SWITCH_EN As RegisterClass     '_6_6_p
        ''' <summary>
        ''' PROT_ID and CAPABILITY are full bytes, 7..0.
        ''' </summary>
        Public LP0_PROT_ID As RegisterClass     '_7_0_p
        Public LP0_CAPABILITY As RegisterClass     '_7_0_p
        ''' <summary>
        ''' Twelve bits, 11..0, 4096 codes.
        ''' </summary>
        Public LP0_ICC_MAX As RegisterClass     '_11_0_p
        ''' <summary>
        ''' KP_AVP_DELTA_PFM spans 11..0, twelve bits, while the other KP_AVP_DELTA fields, ATR,
        ''' FATR and SS, span 3..0, four bits.
        ''' </summary>
        Public LP0_KP_AVP_DELTA_PFM As RegisterClass     '_11_0_p
        Public LP0_VR_TOL As RegisterClass     '_9_0_p
        Public LP0_TEMP_MON_INTVL As RegisterClass     '_7_0_p
        Public LP0_ICOMP_NEG_COEFF As RegisterClass     '_10_0_p
        ''' <summary>
        ''' PS4_EXIT_LATENCY is a full byte 7..0, while PS3_EXIT_LATENCY and EN_TO_SVID_RDY_LATENCY
        ''' are seven bits, 6..0.
        ''' </summary>
        Public LP0_PS4_EXIT_LATENCY As RegisterClass     '_7_0_p
        Public LP0_PS3_EXIT_LATENCY As RegisterClass     '_6_0_p
        Public LP0_EN_TO_SVID_RDY_LATENCY As RegisterClass     '_6_0_p
        Public LP0_PIN_ALERT_CLR_SEL As RegisterClass     '_7_4_p
        Public LP0_VID_LOG_EN As RegisterClass     '_7_7_p
        Public LP0_VID_DAC_HIGH_EN As RegisterClass     '_1_1_p
        Public LP0_PIN_ALERT_EN As RegisterClass     '_8_8_p
        Public LP0_PIN_ALERT_THR_EN As RegisterClass     '_7_7_p
        Public LP0_INP_POWER_EN As RegisterClass     '_5_5_p
        Public LP0_PIN_MAX_EN As RegisterClass     '_4_4_p
        Public LP0_VID_VMAX_REJECT_EN As RegisterClass     '_8_8_p
        ''' <summary>
        ''' VOUT_MAX_INT spans 4..3, two bits, and VOUT_MAX_OTP spans 2..0, three bits, so the two
        ''' notes do not overlap.
        ''' </summary>
        Public LP0_VOUT_MAX_INT As RegisterClass     '_4_3_p
        Public LP0_ALLCALL_SEL As RegisterClass     '_2_0_p
        Public LP0_PWM_MIN_THIZ As RegisterClass     '_7_0_p
        Public LP0_VOUT_MARGIN_LOW As RegisterClass     '_11_0_p
        Public LP0_VOUT_MARGIN_HIGH As RegisterClass     '_11_0_p
        Public LP0_VOUT_MAX_OTP As RegisterClass     '_2_0_p
        Public LP0_KTRACK_ON As RegisterClass     '_31_28_p
        Public LP0_MULT_VR_CONF_OTP As RegisterClass     '_2_2_p
        Public LP0_SR_SLOW_SEL_OTP As RegisterClass     '_2_2_p
        Public LP0_OCP_ITOT_FSW_PS0 As RegisterClass     '_12_1_p
        ''' <summary>
        ''' ICUR_SCALE and OSRATE each span 4..0, five bits, 32 codes.
        ''' </summary>
        Public LP0_ICUR_SCALE As RegisterClass     '_4_0_p
        Public LP0_OCP_ITOT_FSW_PS1 As RegisterClass     '_12_1_p
        Public LP0_OSRATE As RegisterClass     '_4_0_p
        Public LP0_OCP_ITOT_FSW_PS2 As RegisterClass     '_12_1_p
        ''' <summary>
        ''' EPSD_SAMPLE_RATE has no LP0 prefix although it sits in the LP0 run; grouping here is by
        ''' name only. Its note, 5..0, is six bits.
        ''' </summary>
        Public EPSD_SAMPLE_RATE As RegisterClass     '_5_0_p
        Public LP0_OCP_ITOT_FSW_PS3 As RegisterClass     '_12_1_p
        Public LP0_MSM_HIGH_CAP_APP_EN As RegisterClass     '_10_10_p
        ''' <summary>
        ''' The IVIDn_VID_OTP fields span 15..0, sixteen bits, and IVIDn_CUR_OTP 8..0, nine bits.
        ''' The non-OTP IVIDn_VID and IVIDn_CUR further down note 14..0 and 7..0, one bit narrower
        ''' each, plus scale and range text.
        ''' </summary>
        Public LP0_IVID1_VID_OTP As RegisterClass     '_15_0_p
        Public LP0_IVID1_CUR_OTP As RegisterClass     '_8_0_p
        Public LP0_IVID2_VID_OTP As RegisterClass     '_15_0_p
        Public LP0_IVID2_CUR_OTP As RegisterClass     '_8_0_p
        Public LP0_IVID3_VID_OTP As RegisterClass     '_15_0_p
        Public LP0_IVID3_CUR_OTP As RegisterClass     '_8_0_p
        ''' <summary>
        ''' Twelve bits, 11..0, 4096 codes.
        ''' </summary>
        Public LP0_L_DIV_TCLK As RegisterClass     '_11_0_p
        ''' <summary>
        ''' Ten bits, 9..0; VS1_AUTO_ZERO in the LP1 run has the same span.
        ''' </summary>
        Public VS0_AUTO_ZERO As RegisterClass     '_9_0_p
        Public LP0_PIN_EST_K1 As RegisterClass     '_2_0_p
        ''' <summary>
        ''' Twenty-two bits, 21..0, 4194304 codes.
        ''' </summary>
        Public LP0_PIN_EST_OFFSET As RegisterClass     '_21_0_p
        Public LP0_PIN_EST_EN As RegisterClass     '_0_0_p
        Public LP0_PIN_EST_K0 As RegisterClass     '_3_0_p
        Public LP0_PIN_EST_KWEIGHT As RegisterClass     '_5_0_p
        Public LP0_PIN_EST_ALPHA As RegisterClass     '_18_9_p        'changed from 14:9 -> 18:9 as per DVPA-126
        Public LP0_PIN_EST_POUT_PFM_ADJ As RegisterClass     '_7_0_p
        Public LP0_SPARE_CFG4_0 As RegisterClass     '_0_0_p
        Public LP0_SPARE_CFG5_0 As RegisterClass     '_0_0_p
        ''' <summary>
        ''' LOADLINE_REF spans 22..0, twenty-three bits; LOADLINE_SCALE below spans 20..0,
        ''' twenty-one bits.
        ''' </summary>
        Public LP0_LOADLINE_REF As RegisterClass     '_22_0_p
        Public LP0_LOADLINE_SCALE As RegisterClass     '_20_0_p
        Public LP0_PHASE_SHED_CONTROL As RegisterClass     '_10_0_p
        ''' <summary>
        ''' VR_CNTRL and IC_VERSION carry no loop prefix; their notes give four bits at 6..3 and two
        ''' bits at 3..2.
        ''' </summary>
        Public VR_CNTRL As RegisterClass     '_6_3_p
        Public LP0_SVID_IOUT_OFFSET As RegisterClass     '_8_0_p
        Public LP0_SVID_PIN_OFFSET As RegisterClass     '_12_8_p
        Public IC_VERSION As RegisterClass     '_3_2_p

        ''' <summary>
        ''' The LP1 run repeats most LP0 field names with the LP1 prefix and the same notes, but not
        ''' all. It adds PHSYNC_SEL, PHSYNC_EN, TRACK_MODE_VIN_EQ_VDDQ and TRACKING_MODE_ENABLE,
        ''' omits some LP0 series such as PD_DROP_THRESH3 to 5, and mixes in unprefixed fields such
        ''' as TON_RISE and VID_PAR_5.
        ''' </summary>
        Public LP1_PFM_ALPHA_PS0 As RegisterClass     '_26_16_p
        Public LP1_PFM_ALPHA_PS1 As RegisterClass     '_26_16_p
        Public LP1_PFM_ALPHA_PS2 As RegisterClass     '_26_16_p
        Public LP1_PFM_ALPHA_PS3 As RegisterClass     '_26_16_p
        Public LP1_VSCALE_FSW As RegisterClass     '_16_16_p
        Public LP1_IBAL_FAULT_THRESH As RegisterClass     '_8_6_p
        Public LP1_ISCALE_FSW As RegisterClass     '_16_16_p
        Public LP1_AUTO_CAL_EN As RegisterClass     '_9_7_p
        Public LP1_DRFAULT_EN As RegisterClass     '_9_8_p
        Public LP1_DVID_PULSE_EN_PFM As RegisterClass     '_24_24_p
        Public LP1_DVID_PULSE_EN_PWM As RegisterClass     '_24_24_p
        Public LP1_FATR3_TMAX_PS1 As RegisterClass     '_7_0_p
        Public LP1_KP_AVP_DELTA_ATR As RegisterClass     '_3_0_p
        Public LP1_IVID_OFFSET As RegisterClass     '_5_0_p
        Public LP1_INDUCTANCE As RegisterClass     '_16_16_p
        Public LP1_VR_EN_SEL As RegisterClass     '_9_9_p
        ''' <summary>
        ''' Two bits at 5..4. PHSYNC_EN further on spans 7..6, also two bits, so in a shared word
        ''' the two would sit side by side.
        ''' </summary>
        Public LP1_PHSYNC_SEL As RegisterClass     '_5_4_p
        Public LP1_IRCOMP_KL As RegisterClass     '_6_0_p                 'changed from 11->6 as per DVPA-18
        Public LP1_VR_READY_DLY As RegisterClass     '_8_8_p
        Public LP1_KAVP As RegisterClass     '_8_6_p
        Public LP1_VSTART As RegisterClass     '_10_0_p
        Public LP1_OCP_ITOT_FAST_PS0 As RegisterClass     '_12_1_p
        Public LP1_FF_NL_GDITOT_GAIN As RegisterClass     '_16_16_p
        Public LP1_OCP_ITOT_SLOW_PS0 As RegisterClass     '_12_1_p
        Public LP1_IIN_EST_ALPHA As RegisterClass     '_26_16_p
        Public LP1_QUANTA_FSW As RegisterClass     '_10_4_p
        Public LP1_IRCOMP_KC As RegisterClass     '_11_0_p
        Public LP1_FATR1_TMAX_PS0 As RegisterClass     '_7_0_p
        Public LP1_HSS_ILIMIT As RegisterClass     '_15_0_p
        Public LP1_FATR1_TMAX_PS1 As RegisterClass     '_7_0_p
        Public LP1_IIN_EST_OFFSET As RegisterClass     '_11_0_p
        Public LP1_FATR2_TMAX_PS0 As RegisterClass     '_7_0_p
        Public LP1_IOFFSET_PS2 As RegisterClass     '_18_7_p
        Public LP1_FATR2_TMAX_PS1 As RegisterClass     '_7_0_p
        Public LP1_IOFFSET_PS1 As RegisterClass     '_18_7_p
        Public LP1_FATR3_TMAX_PS0 As RegisterClass     '_7_0_p
        Public LP1_IOFFSET_PS3 As RegisterClass     '_18_7_p
        Public LP1_IOFFSET_DELTA_VOUT_SCALE As RegisterClass     '_17_17_p
        Public LP1_BIF_VS_STEP As RegisterClass     '_6_0_p
        Public LP1_BIF_VS_STEP_LIM As RegisterClass     '_7_0_p
        Public LP1_IRCOMP_TEMP0 As RegisterClass     '_11_0_p
        Public LP1_PFM_IMAX As RegisterClass     '_11_0_p
        Public LP1_DECAY_EXIT_PS As RegisterClass     '_3_0_p
        Public LP1_KD_INDEX_1PH As RegisterClass     '_10_0_p
        Public LP1_OCP_ICH_FAST_THR As RegisterClass     '_6_1_p
        Public LP1_KD_INDEX_2PH As RegisterClass     '_10_0_p
        Public LP1_OCP_ICH_SLOW_THR As RegisterClass     '_6_1_p
        Public LP1_KD_INDEX_6PH As RegisterClass     '_10_0_p
        Public LP1_OCP_ICH_FSW_THR As RegisterClass     '_6_1_p
        Public LP1_MFR_IOUT_MAX As RegisterClass     '_7_0_p
        Public LP1_PH_FAULT_DI As RegisterClass     '_8_0_p
        Public LP1_OOVP_FIXED_THR As RegisterClass     '_8_3_p
        Public LP1_PWMCNT_ADJ As RegisterClass     '_10_6_p
        Public LP1_OUVP_FIXED_THR As RegisterClass     '_7_1_p
        Public LP1_VBODY_LSFET As RegisterClass     '_9_0_p
        Public LP1_OUVP_LSFET_RELEASE_THR As RegisterClass     '_2_0_p
        Public LP1_PD_ADD_FAST_PIDINJ_OFFSET As RegisterClass     '_15_9_p
        Public LP1_KP_FF_LPF As RegisterClass     '_13_0_p        'changed from 16->13 as per DVPA-110
        Public LP1_PD_ADD_PIDINJ_OFFSET As RegisterClass     '_15_9_p
        Public LP1_TEMP_CAL As RegisterClass     '_7_0_p
        Public LP1_PD_DROP_PIDINJ_OFFSET As RegisterClass     '_15_9_p
        Public LP1_APC_DELTA_VOUT_SCALE As RegisterClass     '_17_17_p
        Public LP1_DCR_TCOMP As RegisterClass     '_2_0_p
        Public LP1_DR_NL_GAIN As RegisterClass     '_6_0_p
        Public LP1_DR_NL_KNEE As RegisterClass     '_1_0_p
        Public LP1_DUTY_LIMIT As RegisterClass     '_7_0_p
        Public LP1_DUTY_LIMIT_LOWV As RegisterClass     '_6_0_p
        Public LP1_ITOT_CAVG_DIDT_WARN_THRSH As RegisterClass     '_15_6_p
        Public LP1_DVID_SR_FAST As RegisterClass     '_5_0_p
        Public LP1_IBAL_FAULT_KFP_INDEX As RegisterClass     '_9_5_p
        Public LP1_IBAL_KI_INDEX As RegisterClass     '_8_3_p   'changed from 9:6 -> 8:3 as per DVPA-137
        Public LP1_IBAL_KP As RegisterClass     '_6_3_p
        Public LP1_IBAL_KP_FATR As RegisterClass     '_6_0_p
        Public LP1_PFM_THIZ_RATIO_100_TO_50 As RegisterClass     '_5_1_p
        Public LP1_PFM_THIZ_RATIO_100_TO_75 As RegisterClass     '_5_1_p
        Public LP1_PFM_THIZ_RATIO_75_TO_50 As RegisterClass     '_5_1_p
        Public LP1_PFM_THIZ_THRESH As RegisterClass     '_7_1_p
        Public LP1_PFM_THIZ_MIN_SEL As RegisterClass     '_0_0_p
        Public LP1_PFM_EN_COMP_EXIT_REDUCED_TOFF As RegisterClass     '_8_8_p
        Public LP1_PFM_EN_EXIT_COMP_HIGH_PS012 As RegisterClass     '_24_24_p
        Public LP1_PFM_EN_EXIT_COMP_HIGH_PS3 As RegisterClass     '_24_24_p
        Public LP1_PFM_EN_EXIT_COMP_HIZ_PS012 As RegisterClass     '_30_30_p
        Public LP1_PFM_EN_EXIT_COMP_HIZ_PS3 As RegisterClass     '_28_28_p
        Public LP1_PFM_EN_EXIT_COMP_LOW As RegisterClass     '_0_0_p
        Public LP1_PFM_EN_START_HIGH As RegisterClass     '_9_9_p
        Public LP1_PFM_THIZ_EXIT_CNT As RegisterClass     '_15_12_p
        Public LP1_PFM_EXIT_THRESH As RegisterClass     '_10_1_p
        Public LP1_PFM_TON_SCALE_EN As RegisterClass     '_0_0_p
        Public LP1_RNF_EN_LEN_TSW_ON_DROP As RegisterClass     '_7_7_p
        Public LP1_KFP_INDEX_1PH As RegisterClass     '_8_0_p
        Public LP1_KFP_INDEX_2PH As RegisterClass     '_8_0_p
        Public LP1_KFP_INDEX_6PH As RegisterClass     '_8_0_p
        Public LP1_QUANTA_JOULE As RegisterClass     '_9_0_p
        Public LP1_KI_INDEX_1PH As RegisterClass     '_10_8_p
        Public LP1_KI_INDEX_2PH As RegisterClass     '_10_8_p
        Public LP1_KI_INDEX_6PH As RegisterClass     '_10_8_p
        Public LP1_KFP_SLOW_INDEX As RegisterClass     '_8_0_p
        Public LP1_KP_AVP_INDEX_1PH As RegisterClass     '_6_0_p
        Public LP1_KP_AVP_INDEX_2PH As RegisterClass     '_6_0_p
        Public LP1_KP_AVP_INDEX_6PH As RegisterClass     '_6_0_p
        Public LP1_KSLOPE_DIDV As RegisterClass     '_11_6_p
        Public LP1_KP_INDEX_1PH As RegisterClass     '_9_0_p
        Public LP1_KP_INDEX_2PH As RegisterClass     '_9_0_p
        Public LP1_KP_INDEX_6PH As RegisterClass     '_9_0_p
        Public LP1_KP_ESR_INDEX As RegisterClass     '_4_4_p
        Public LP1_OCP_ITOT_SLOW_PS1 As RegisterClass     '_12_1_p
        Public LP1_OCP_ITOT_FAST_PS1 As RegisterClass     '_12_1_p
        Public LP1_OCP_ITOT_SLOW_PS2 As RegisterClass     '_12_1_p
        Public LP1_OCP_ITOT_FAST_PS2 As RegisterClass     '_12_1_p
        Public LP1_OCP_ITOT_SLOW_PS3 As RegisterClass     '_12_1_p
        Public LP1_OCP_ITOT_FAST_PS3 As RegisterClass     '_12_1_p
        Public LP1_ON_OFF_CONFIG As RegisterClass     '_1_0_p
        Public LP1_OPERATION As RegisterClass     '_7_0_p
        Public LP1_PFM_TON_ADJ As RegisterClass     '_14_0_p
        Public LP1_BIF_VS_STEP_EN As RegisterClass     '_8_8_p
        Public LP1_BIF_VS_STEP_LIM_EN As RegisterClass     '_16_16_p
        Public LP1_PCL_LIM_UPPER As RegisterClass     '_9_0_p
        Public LP1_PD_DROP_DLY As RegisterClass     '_4_0_p
        Public LP1_PD_DROP_IBAL_DLY As RegisterClass     '_0_0_p       'changed from 1->0 as per DVPA-154
        Public LP1_PD_DROP_THRESH1 As RegisterClass     '_7_1_p
        Public LP1_PD_DROP_THRESH2 As RegisterClass     '_7_1_p
        ''' <summary>
        ''' TON_RISE, four bits at 3..0, and VID_PAR_5, three bits at 2..0, carry no LP1 prefix.
        ''' VID_PAR_1 to VID_PAR_7 are spread through the file with spans 4..0, 4..0, 9..0, 9..5,
        ''' 2..0, 18..9 and 5..0.
        ''' </summary>
        Public TON_RISE As RegisterClass     '_3_0_p
        Public VID_PAR_5 As RegisterClass     '_2_0_p

        Public LP1_PFM_ENTRY_THRESH As RegisterClass     '_10_1_p
        Public LP1_PFM_ILOAD_TRIM As RegisterClass     '_8_0_p
        Public LP1_PFM_TOFF_ADJ As RegisterClass     '_26_16_p
        Public LP1_HP_FAST_SEL As RegisterClass     '_9_0_p
        Public LP1_OV_LIMIT_OFFSET As RegisterClass     '_7_0_p
        Public LP1_SHUT_RATE As RegisterClass     '_5_0_p
        Public LP1_SS_RATE As RegisterClass     '_4_0_p
        Public LP1_TEMP_ALERT_THR As RegisterClass     '_7_0_p
        Public LP1_TEMP_SHUT_THR As RegisterClass     '_7_0_p
        Public LP1_TMAX As RegisterClass     '_7_0_p
        Public LP1_TON_DELAY As RegisterClass     '_1_0_p
        Public LP1_VBOOT As RegisterClass     '_9_0_p
        Public LP1_PFM_TRAN_PW As RegisterClass     '_10_0_p  'changed from 20->10 as per DVPA-144
        Public LP1_PFM_IMMEDIATE_EXIT_ON As RegisterClass     '_8_8_p
        Public LP1_DCR_MODE As RegisterClass     '_1_1_p
        Public LP1_DCR_GAIN_SEL As RegisterClass     '_0_0_p
        Public LP1_VIN_IOVP_THR As RegisterClass     '_9_1_p
        Public LP1_VIN_IUVP_THR As RegisterClass     '_9_1_p
        Public LP1_VIN_OFF_THR As RegisterClass     '_9_1_p
        Public LP1_VIN_ON_THR As RegisterClass     '_9_1_p
        Public LP1_VOUT_LOWV_THRESH As RegisterClass     '_2_0_p
        Public LP1_VIN_FIX As RegisterClass     '_9_1_p
        Public LP1_WAIT_FOR_PWM_OK As RegisterClass     '_24_24_p
        Public LP1_PD_ADD_PIDINJ_OFFSET_AUTO2 As RegisterClass     '_15_9_p
        Public LP1_PD_ADD_PIDINJ_OFFSET_AUTO3 As RegisterClass     '_15_9_p
        Public LP1_ATR_PS1_EN As RegisterClass     '_0_0_p
        ''' <summary>
        ''' EPDS_TARGET_EFF is three bits, 10..8, declared without a loop prefix; the other EPDS
        ''' fields, MUPIN_CFG, NUM_SAMPLES and IOUT_MIN, are three bits at 2..0.
        ''' </summary>
        Public EPDS_TARGET_EFF As RegisterClass     '_10_8_p
        Public LP1_ATR_PS2_EN As RegisterClass     '_9_9_p
        Public LP1_IOFFSET_PS0 As RegisterClass     '_17_7_p
        Public LP1_ATR_VID_STEP_EN As RegisterClass     '_18_18_p
        Public LP1_KINTEG_OFF As RegisterClass     '_34_16_p
        Public LP1_KINTEG_ON As RegisterClass     '_34_16_p
        Public LP1_PD_DROP_PIDINJ_OFFSET_AUTO1 As RegisterClass     '_15_9_p
        Public LP1_DECAY_NUM_AVG As RegisterClass     '_2_0_p
        Public LP1_PD_DROP_PIDINJ_OFFSET_AUTO2 As RegisterClass     '_15_9_p
        Public LP1_DVID_UP_POST_ATRL_EN As RegisterClass     '_27_27_p
        Public LP1_FF_DVIN_TH As RegisterClass     '_24_16_p
        Public LP1_ONE_DIV_VIN_FIX As RegisterClass     '_31_28_p
        Public LP1_KTRACK_HIZ As RegisterClass     '_14_8_p
        Public LP1_FORCE_DUTY_QUAL As RegisterClass     '_0_0_p
        Public LP1_ALERT_DLY_INC As RegisterClass     '_7_4_p
        Public LP1_ALERT_DLY_DEC As RegisterClass     '_3_0_p
        Public LP1_DVID_ADJ_UP As RegisterClass     '_5_0_p
        Public LP1_DVID_FALL_SLOW_POST_HOLD As RegisterClass     '_2_0_p
        Public LP1_DVID_FALL_FAST_POST_HOLD As RegisterClass     '_19_16_p
        Public LP1_DVID_ADJ_DOWN As RegisterClass     '_5_0_p
        Public LP1_DVID_K_DN As RegisterClass     '_16_12_p
        Public LP1_DVID_K_UP As RegisterClass     '_15_12_p
        Public LP1_DVID_SR_BOOST As RegisterClass     '_28_28_p
        Public LP1_DVID_RISE_FAST_POST_HOLD As RegisterClass     '_23_20_p
        Public LP1_DVID_RISE_SLOW_POST_HOLD As RegisterClass     '_7_4_p
        Public LP1_DVID_UP_PW_SLOW As RegisterClass     '_11_6_p
        Public LP1_OCP_ICH_FSW_DELTA_DVID As RegisterClass     '_3_0_p
        Public LP1_OOVP_TRACK_THR As RegisterClass     '_11_0_p
        Public LP1_DVID_UP_PW_FAST As RegisterClass     '_9_6_p
        Public LP1_OSP_THR As RegisterClass     '_9_0_p
        Public LP1_VOUT_MODE As RegisterClass     '_2_0_p
        Public LP1_FATR1_WINDOW_PS0 As RegisterClass     '_1_0_p
        Public LP1_OUVP_TRACK_THR As RegisterClass     '_11_0_p
        Public LP1_OUVP_VOUT_MIN As RegisterClass     '_11_0_p
        Public LP1_FATR1_WINDOW_PS1 As RegisterClass     '_1_0_p
        Public LP1_PD_ADD_FAST_PIDINJ_GAIN As RegisterClass     '_5_0_p
        Public LP1_PD_ADD_PIDINJ_GAIN As RegisterClass     '_6_1_p
        Public LP1_FATR2_WINDOW_PS0 As RegisterClass     '_0_0_p
        Public LP1_PD_DROP_PIDINJ_GAIN As RegisterClass     '_5_0_p
        Public LP1_VOUT_OFFSET As RegisterClass     '_24_16_p
        Public LP1_PH_ADD_SET_SEL As RegisterClass     '_4_0_p
        Public LP1_PH_DROP_SET_SEL As RegisterClass     '_5_0_p
        Public LP1_FATR3_WINDOW_PS0 As RegisterClass     '_3_0_p
        Public LP1_RNF_DELAY_FIXED_1PH As RegisterClass     '_1_0_p
        Public LP1_RNF_DELAY_FIXED_NPH As RegisterClass     '_1_0_p
        Public LP1_SS_EN_PREEMPT_VID As RegisterClass     '_16_16_p
        Public LP1_ONE_OVER_L As RegisterClass     '_16_16_p
        Public LP1_FATR_TMAX_HYST As RegisterClass     '_2_0_p
        Public LP1_PWM_IPH_OFFSET_AVP As RegisterClass     '_9_0_p
        Public LP1_TOFF_DELAY As RegisterClass     '_3_0_p
        Public LP1_XV_VADDR_BASE As RegisterClass     '_6_0_p
        Public LP1_ATRH1_PS0_THR As RegisterClass     '_7_0_p
        Public LP1_ATRH1_PS1_THR As RegisterClass     '_7_0_p
        Public LP1_ATRH3_TOFF As RegisterClass     '_7_0_p
        Public LP1_ATRH3_TON As RegisterClass     '_7_0_p
        Public LP1_ATRH2_PS0_THR As RegisterClass     '_7_0_p
        Public LP1_ATRH2_PS1_THR As RegisterClass     '_7_0_p
        Public LP1_ATRH_EN As RegisterClass     '_8_8_p
        Public LP1_ATRL_HIZ_IMIN_PH As RegisterClass     '_13_0_p                'changed from 20 -> 13 as per DVPA-231
        Public LP1_ATRH3_PS0_THR As RegisterClass     '_7_0_p
        Public LP1_ATRH3_PS1_THR As RegisterClass     '_7_0_p
        Public LP1_ATRLZ_TMIN As RegisterClass     '_4_0_p              'changed from 7:0 -> 4:0 as per DVPA-217
        Public LP1_ATRLZ_TOFF As RegisterClass     '_10_0_p
        Public LP1_ATRL1_PS0_THR As RegisterClass     '_7_0_p
        Public LP1_ATRL1_PS1_THR As RegisterClass     '_7_0_p
        Public LP1_ATRLZ_TON As RegisterClass     '_10_0_p
        Public LP1_DKAVP_PFM As RegisterClass     '_5_0_p
        Public LP1_ATRL2_PS0_THR As RegisterClass     '_7_0_p
        Public LP1_ATRL2_PS1_THR As RegisterClass     '_7_0_p
        Public LP1_FAST_NUM_AVG As RegisterClass     '_2_0_p
        Public LP1_FATR_VHYST As RegisterClass     '_2_0_p
        Public LP1_DVID_FALL_SLOW_POST_OFFSET As RegisterClass     '_3_0_p
        Public LP1_DVID_FALL_FAST_POST_OFFSET As RegisterClass     '_24_20_p
        Public LP1_FF_N_DVDT As RegisterClass     '_10_0_p
        ''' <summary>
        ''' This LP1 note spans 20..0, twenty-one bits, whereas LP0_FF_P_DVDT notes 10..0;
        ''' LP2_FF_P_DVDT matches LP1. Check the note of the specific loop before sizing a value.
        ''' </summary>
        Public LP1_FF_P_DVDT As RegisterClass     '_20_0_p
        Public LP1_DVID_RISE_FAST_POST_OFFSET As RegisterClass     '_27_24_p
        Public LP1_DVID_RISE_SLOW_POST_OFFSET As RegisterClass     '_11_8_p
        Public LP1_KD_DELTA_FATR As RegisterClass     '_7_0_p
        Public LP1_KD_DELTA_SS As RegisterClass     '_7_0_p
        Public LP1_IBAL_OFFSET_PCT_PH2 As RegisterClass     '_5_0_p
        Public LP1_IBAL_OFFSET_PCT_PH3 As RegisterClass     '_5_0_p
        Public LP1_PFM_REENTRY_DLY As RegisterClass     '_7_0_p
        ''' <summary>
        ''' VID_PAR_6 spans 18..9, ten bits, and is declared inside the LP1 run without a prefix.
        ''' </summary>
        Public VID_PAR_6 As RegisterClass     '_18_9_p
        Public LP1_KP_AVP_DELTA_FATR As RegisterClass     '_3_0_p
        Public LP1_KP_AVP_DELTA_SS As RegisterClass     '_3_0_p
        Public LP1_DVP_FSW_CYCLE As RegisterClass     '_1_0_p
        Public LP1_KP_DELTA_FATR As RegisterClass     '_5_0_p
        Public LP1_KP_DELTA_SS As RegisterClass     '_5_0_p
        Public LP1_KI_DELTA_NL_NEG As RegisterClass     '_10_0_p
        Public LP1_KI_DELTA_NL_POS As RegisterClass     '_10_0_p
        Public LP1_KI_DELTA_ATRL As RegisterClass     '_10_0_p
        Public LP1_KI_DELTA_FATR As RegisterClass     '_10_0_p
        Public LP1_NCL_ILIMIT_DVID_DOWN As RegisterClass     '_16_16_p
        Public LP1_NCL_ILIMIT As RegisterClass     '_16_16_p
        Public LP1_KFP_DELTA_SS As RegisterClass     '_8_0_p
        Public LP1_KI_DELTA_SS As RegisterClass     '_10_0_p
        Public LP1_PFM_OFFSET As RegisterClass     '_18_7_p
        Public LP1_FATR2_WINDOW_PS1 As RegisterClass     '_1_0_p
        Public LP1_JOULE_AUTO_POLL_CNT As RegisterClass     '_4_0_p
        Public LP1_KFP_DELTA_FATR As RegisterClass     '_8_0_p
        Public LP1_ZLOAD_OFFSET_PS0 As RegisterClass     '_11_0_p
        Public LP1_ZLOAD_OFFSET_PS1 As RegisterClass     '_11_0_p
        Public LP1_PWM_MIN_TOFF As RegisterClass     '_8_1_p
        Public LP1_PWM_MIN_TON As RegisterClass     '_9_1_p
        Public LP1_DKAVP_PWM As RegisterClass     '_5_0_p
        Public LP1_VSEN_FAULT_EN As RegisterClass     '_0_0_p
        Public LP1_VSEN_FAULT_ERR_THR As RegisterClass     '_9_0_p
        Public LP1_VSEN_FAULT_NUM_SEL As RegisterClass     '_7_6_p
        Public LP1_PD_EN_ADD_FAST_ATRH As RegisterClass     '_3_3_p
        Public LP1_PD_EN_ADD_MAX_ATRH As RegisterClass     '_5_5_p
        Public LP1_IRCOMP_TC As RegisterClass     '_2_0_p
        Public LP1_PD_VIN_GAIN As RegisterClass     '_17_0_p
        Public LP1_PID_VERRN_CLAMP As RegisterClass     '_9_0_p
        Public LP1_PREBIAS_TIMEOUT As RegisterClass     '_10_0_p
        Public LP1_NPH_PS0_MAX As RegisterClass     '_4_0_p
        Public LP1_NPH_PS0_MIN As RegisterClass     '_4_0_p
        Public LP1_NPH_PS1_MAX As RegisterClass     '_4_0_p
        Public LP1_NPH_PS1_MIN As RegisterClass     '_4_0_p
        Public LP1_NPH_PS2_MAX As RegisterClass     '_4_0_p
        Public LP1_NPH_PS2_MIN As RegisterClass     '_4_0_p
        Public LP1_NPH_PS3_MAX As RegisterClass     '_4_0_p
        Public LP1_NPH_PS3_MIN As RegisterClass     '_4_0_p
        Public LP1_K_DVID_ESR_DN As RegisterClass     '_8_0_p
        Public LP1_K_DVID_ESR_UP As RegisterClass     '_8_0_p
        Public LP1_KI_DELTA_NL_POS_THR As RegisterClass     '_10_0_p
        Public LP1_KI_DELTA_NL_NEG_THR As RegisterClass     '_10_0_p
        Public LP1_FF_NL_DELTA_ITH As RegisterClass     '_18_7_p
        Public LP1_FF_NL_DELTA_RATIO As RegisterClass     '_16_0_p
        Public LP1_KTRACK_OFF As RegisterClass     '_27_24_p
        Public LP1_KTRACK_TR As RegisterClass     '_3_0_p
        Public LP1_ATRH_DELTA_THR As RegisterClass     '_7_0_p
        Public LP1_ATRL_DELTA_THR As RegisterClass     '_7_0_p
        Public LP1_DECAY_OFFSET As RegisterClass     '_11_0_p
        Public LP1_NPH_MAX As RegisterClass     '_3_0_p
        Public LP1_POUT_LIMIT_THR As RegisterClass     '_9_0_p
        Public LP1_FATR_FILT_SCALE As RegisterClass     '_2_0_p
        Public LP1_PFM_FILT_SCALE As RegisterClass     '_2_0_p
        Public LP1_VERR_BIG_THR As RegisterClass     '_9_0_p
        Public LP1_PD_ADD_HYST2 As RegisterClass     '_10_1_p
        Public LP1_PD_ADD_HYST3 As RegisterClass     '_10_1_p
        Public LP1_VSCALE_SEL As RegisterClass     '_3_0_p
        Public LP1_OCWARN_SCALE As RegisterClass     '_1_0_p
        Public LP1_PD_EXIT_THR As RegisterClass     '_4_0_p
        Public LP1_PFM_EXIT_THR As RegisterClass     '_10_1_p
        Public LP1_PWMWIN_DLY As RegisterClass     '_1_0_p
        ''' <summary>
        ''' Two bits at 7..6; LP2 has its own PHSYNC_EN with the same span, and no LP0 copy is
        ''' declared.
        ''' </summary>
        Public LP1_PHSYNC_EN As RegisterClass     '_7_6_p
        Public LP1_FATR1_EDGE_PS0 As RegisterClass     '_13_9_p
        Public LP1_FATR1_EDGE_PS1 As RegisterClass     '_13_9_p
        Public LP1_FATR2_EDGE_PS0 As RegisterClass     '_13_9_p
        Public LP1_FATR2_EDGE_PS1 As RegisterClass     '_13_9_p
        Public LP1_FATR3_EDGE_PS0 As RegisterClass     '_13_9_p
        Public LP1_FATR3_EDGE_PS1 As RegisterClass     '_13_9_p
        Public LP1_FATR_ATRH_SEL As RegisterClass     '_1_0_p
        Public LP1_FATR_ATRLE_SEL As RegisterClass     '_5_4_p
        Public LP1_FATR_ATRLI_SEL As RegisterClass     '_3_2_p
        Public LP1_FATR_IBAL_SEL As RegisterClass     '_5_4_p
        Public LP1_FATR_OFFSET_SEL As RegisterClass     '_5_4_p
        Public LP1_FATR_PD_SEL As RegisterClass     '_1_0_p
        Public LP1_FATR_PID_SEL As RegisterClass     '_3_2_p
        Public LP1_FSRATE As RegisterClass     '_6_0_p
        Public LP1_IBAL_CM_GAIN As RegisterClass     '_7_4_p   'changed from 3:0 -> 7:4 as per DVPA-18
        Public LP1_IBAL_INTEG_THRESH As RegisterClass     '_10_1_p
        Public LP1_KINTEG_MEM As RegisterClass     '_3_0_p
        Public LP1_KSLOPE_CORR As RegisterClass     '_11_6_p
        Public LP1_OCP_WIN_FAST As RegisterClass     '_1_0_p
        Public LP1_OCP_WIN_FSW As RegisterClass     '_1_0_p
        Public LP1_OCP_WIN_SLOW As RegisterClass     '_1_0_p
        Public LP1_PD_ADD_IAVG_SEL As RegisterClass     '_1_0_p
        Public LP1_PD_DROP_IAVG_SEL As RegisterClass     '_1_0_p
        Public LP1_PD_PHASE_COUNT_CONTROL As RegisterClass     '_24_24_p
        Public LP1_PFM_ENTRY_CNT As RegisterClass     '_7_6_p
        Public LP1_PWM_VALID_CLR_AUTO As RegisterClass     '_25_25_p
        Public LP1_PWM_VALID_CLR_SEL As RegisterClass     '_8_8_p
        Public LP1_PWM_VALID_SET_AUTO As RegisterClass     '_24_24_p
        Public LP1_PWMWIN_TR_DLY As RegisterClass     '_5_0_p
        Public LP1_TEMP_SRC As RegisterClass     '_1_0_p
        Public LP1_VIN_SRC_SEL As RegisterClass     '_1_0_p
        Public LP1_NCL_TMIN As RegisterClass     '_11_0_p
        Public LP1_BIF_VS_STEP_PFM As RegisterClass     '_3_0_p
        Public LP1_ATRH1_GAIN As RegisterClass     '_8_4_p   'changed from 6:0 ->8:4 as per DVPA-110
        Public LP1_ALT_VBOOT_EN As RegisterClass     '_1_1_p
        Public LP1_ATRH2_GAIN As RegisterClass     '_8_0_p
        Public LP1_ATRH3_FATR_SLEW_EN As RegisterClass     '_8_8_p
        Public LP1_ATRH3_PULSE_EN As RegisterClass     '_9_9_p
        Public LP1_ATRH_IMMEDIATE_ADD_EN As RegisterClass     '_4_4_p
        Public LP1_ATRL_EN As RegisterClass     '_9_9_p
        Public LP1_ATRLZ_EN As RegisterClass     '_10_10_p
        Public LP1_BYPASS_SHUTDOWN_WAIT As RegisterClass     '_16_16_p
        ''' <summary>
        ''' Single bit 17. TRACKING_MODE_ENABLE, bit 2, is the other tracking field declared for LP1
        ''' and LP2.
        ''' </summary>
        Public LP1_TRACK_MODE_VIN_EQ_VDDQ As RegisterClass     '_17_17_p
        Public LP1_DRIVER_HIZ_TYPE_SEL As RegisterClass     '_2_2_p
        Public LP1_IS_IREFBUF_EN As RegisterClass     '_18_18_p
        Public LP1_FATR_SIGN_EN As RegisterClass     '_7_6_p
        Public LP1_FATR3_WINDOW_PS1 As RegisterClass     '_3_0_p
        Public LP1_HIZ_SHUTDOWN_EN As RegisterClass     '_8_8_p
        Public LP1_HOT_START As RegisterClass     '_8_8_p
        Public LP1_HSS_EN As RegisterClass     '_16_16_p
        Public LP1_IIN_SRC_SEL As RegisterClass     '_3_2_p
        Public LP1_IRCOMP_BLANK As RegisterClass     '_8_0_p
        Public LP1_JOULE_AUTO_POLL_EN As RegisterClass     '_8_8_p
        Public LP1_NCL_EN As RegisterClass     '_9_9_p
        Public LP1_OOVP_FIXED_EN As RegisterClass     '_10_10_p
        Public LP1_OOVP_PROTECT_EN As RegisterClass     '_4_4_p
        Public LP1_OOVP_TRACK_EN As RegisterClass     '_11_11_p
        Public LP1_OSP_EN As RegisterClass     '_11_11_p
        Public LP1_OUVP_FIXED_EN As RegisterClass     '_13_13_p
        Public LP1_OUVP_TRACK_EN As RegisterClass     '_15_15_p
        Public LP1_PCL_ENABLE As RegisterClass     '_16_16_p
        Public LP1_PCL_FAULT_EN As RegisterClass     '_10_10_p
        Public LP1_PD_EN_ADD_FAST_DVID As RegisterClass     '_7_7_p
        Public LP1_PD_EN_ADD_FAST_FATR As RegisterClass     '_3_3_p
        Public LP1_PD_EN_ADD_FAST_PCL As RegisterClass     '_1_1_p
        Public LP1_PD_EN_ADD_FAST_PFM_COMP As RegisterClass     '_4_4_p
        Public LP1_PD_EN_ADD_FAST_TEMP As RegisterClass     '_2_2_p
        Public LP1_PD_EN_ADD_SLOW_PCL As RegisterClass     '_5_5_p
        Public LP1_PD_EN_ADD_SLOW_TEMP As RegisterClass     '_0_0_p
        Public LP1_PD_IGNORE_IVID As RegisterClass     '_16_16_p
        Public LP1_PD_IGNORE_PS As RegisterClass     '_17_17_p
        Public LP1_PD_PS0_DEC_SEL_MAX As RegisterClass     '_18_18_p
        Public LP1_PD_PS1_DEC_SEL_MAX As RegisterClass     '_25_25_p
        Public LP1_PD_PS1_INC_SEL_MAX As RegisterClass     '_24_24_p
        Public LP1_PD_PS2_DEC_SEL_MAX As RegisterClass     '_27_27_p
        Public LP1_PD_PS2_INC_SEL_MAX As RegisterClass     '_26_26_p
        Public LP1_PD_PS3_INC_SEL_MAX As RegisterClass     '_28_28_p
        Public LP1_PFM_COMP_ADD_EN As RegisterClass     '_12_12_p
        Public LP1_PID_SCALE_FATR_RNF_DOUBLE As RegisterClass     '_19_19_p
        Public LP1_PID_SCALE_FSRATE_EN As RegisterClass     '_26_26_p
        Public LP1_PID_SCALE_NPH_WEIGHT_EN As RegisterClass     '_25_25_p
        Public LP1_PID_SCALE_VIN_EN As RegisterClass     '_22_22_p
        Public LP1_PREBIAS_DIS As RegisterClass     '_10_10_p
        Public LP1_PREBIAS_LIMIT_SEL As RegisterClass     '_0_0_p
        Public LP1_WAIT_FOR_TEMP_OK As RegisterClass     '_17_17_p
        Public LP1_PWM_FAST_HIZ_EN As RegisterClass     '_4_4_p
        Public LP1_OVERRIDE_ST_TEST_EXIT As RegisterClass     '_20_20_p
        Public LP1_IBAL_FAULT_EN As RegisterClass     '_12_12_p
        Public LP1_PWRGD_FILT_FORCE As RegisterClass     '_4_4_p
        Public LP1_SS_RATE_SEL As RegisterClass     '_17_17_p
        Public LP1_OVERRIDE_GO_2_INACTIVE As RegisterClass     '_18_18_p
        Public LP1_TEMP_ZONE_EN As RegisterClass     '_2_1_p
        Public LP1_TRACKING_MODE_ENABLE As RegisterClass     '_2_2_p
        Public LP1_VID_REJECT_EN As RegisterClass     '_0_0_p
        Public LP1_VID_TABLE As RegisterClass     '_0_0_p
        Public LP1_MASK_VBOOT_ALERT_EN As RegisterClass     '_19_19_p
        Public LP1_PS4_ENTRY_SWITCH_EN As RegisterClass     '_5_5_p
        Public LP1_PS4_EXIT_SWITCH_EN As RegisterClass     '_6_6_p
        Public LP1_PROT_ID As RegisterClass     '_7_0_p
        Public LP1_CAPABILITY As RegisterClass     '_7_0_p
        Public LP1_ICC_MAX As RegisterClass     '_11_0_p
        Public LP1_KP_AVP_DELTA_PFM As RegisterClass     '_11_0_p
        Public LP1_VR_TOL As RegisterClass     '_9_0_p
        Public LP1_TEMP_MON_INTVL As RegisterClass     '_7_0_p
        Public LP1_ICOMP_NEG_COEFF As RegisterClass     '_10_0_p
        Public LP1_PS4_EXIT_LATENCY As RegisterClass     '_7_0_p
        Public LP1_PS3_EXIT_LATENCY As RegisterClass     '_6_0_p
        Public LP1_EN_TO_SVID_RDY_LATENCY As RegisterClass     '_6_0_p
        Public LP1_PIN_ALERT_CLR_SEL As RegisterClass     '_7_4_p
        Public LP1_VID_LOG_EN As RegisterClass     '_7_7_p
        Public LP1_VID_DAC_HIGH_EN As RegisterClass     '_1_1_p
        Public LP1_PIN_ALERT_EN As RegisterClass     '_8_8_p
        Public LP1_PIN_ALERT_THR_EN As RegisterClass     '_7_7_p
        Public LP1_INP_POWER_EN As RegisterClass     '_5_5_p
        Public LP1_PIN_MAX_EN As RegisterClass     '_4_4_p
        Public LP1_VID_VMAX_REJECT_EN As RegisterClass     '_8_8_p
        Public LP1_VOUT_MAX_INT As RegisterClass     '_4_3_p
        Public LP1_ALLCALL_SEL As RegisterClass     '_2_0_p
        Public LP1_PWM_MIN_THIZ As RegisterClass     '_7_0_p
        Public LP1_VOUT_MARGIN_LOW As RegisterClass     '_11_0_p
        Public LP1_VOUT_MARGIN_HIGH As RegisterClass     '_11_0_p
        Public LP1_VOUT_MAX_OTP As RegisterClass     '_2_0_p
        Public LP1_KTRACK_ON As RegisterClass     '_31_28_p
        Public LP1_MULT_VR_CONF_OTP As RegisterClass     '_2_2_p
        Public LP1_SR_SLOW_SEL_OTP As RegisterClass     '_2_2_p
        Public LP1_OCP_ITOT_FSW_PS0 As RegisterClass     '_12_1_p
        Public LP1_ICUR_SCALE As RegisterClass     '_4_0_p
        Public LP1_OCP_ITOT_FSW_PS1 As RegisterClass     '_12_1_p
        Public LP1_OSRATE As RegisterClass     '_4_0_p
        Public LP1_OCP_ITOT_FSW_PS2 As RegisterClass     '_12_1_p
        ''' <summary>
        ''' VID_PAR_7, six bits at 5..0, sits among the LP1 fields without a prefix.
        ''' </summary>
        Public VID_PAR_7 As RegisterClass     '_5_0_p
        Public LP1_OCP_ITOT_FSW_PS3 As RegisterClass     '_12_1_p
        Public LP1_MSM_HIGH_CAP_APP_EN As RegisterClass     '_10_10_p
        Public LP1_IVID1_VID_OTP As RegisterClass     '_15_0_p
        Public LP1_IVID1_CUR_OTP As RegisterClass     '_8_0_p
        Public LP1_IVID2_VID_OTP As RegisterClass     '_15_0_p
        Public LP1_IVID2_CUR_OTP As RegisterClass     '_8_0_p
        Public LP1_IVID3_VID_OTP As RegisterClass     '_15_0_p
        Public LP1_IVID3_CUR_OTP As RegisterClass     '_8_0_p
        Public LP1_L_DIV_TCLK As RegisterClass     '_11_0_p
        Public VS1_AUTO_ZERO As RegisterClass     '_9_0_p
        Public LP1_PIN_EST_K1 As RegisterClass     '_2_0_p
        Public LP1_PIN_EST_OFFSET As RegisterClass     '_21_0_p
        Public LP1_PIN_EST_EN As RegisterClass     '_0_0_p
        Public LP1_PIN_EST_K0 As RegisterClass     '_3_0_p
        Public LP1_PIN_EST_KWEIGHT As RegisterClass     '_5_0_p
        Public LP1_PIN_EST_ALPHA As RegisterClass     '_18_9_p        'changed from 14:9 -> 18:9 as per DVPA-126
        Public LP1_PIN_EST_POUT_PFM_ADJ As RegisterClass     '_7_0_p
        Public LP1_SPARE_CFG4_0 As RegisterClass     '_0_0_p
        Public LP1_SPARE_CFG5_0 As RegisterClass     '_0_0_p
        Public LP1_LOADLINE_REF As RegisterClass     '_22_0_p
        Public LP1_LOADLINE_SCALE As RegisterClass     '_20_0_p
        Public LP1_PHASE_SHED_CONTROL As RegisterClass     '_10_0_p
        Public LP1_SVID_IOUT_OFFSET As RegisterClass     '_8_0_p
        Public LP1_SVID_PIN_OFFSET As RegisterClass     '_12_8_p

        ''' <summary>
        ''' The LP2 run is thinner than LP0 and LP1. It declares no field with IBAL in its name, no
        ''' PIDINJ fields, and only the 1PH copies of the KD, KFP, KI, KP_AVP and KP index families.
        ''' Unprefixed fields such as EPDS_MUPIN_CFG, PARAM_VOUT_MIN and MAX, and the I2C_ADDR and
        ''' VID_TABLE series are interleaved with it.
        ''' </summary>
        Public LP2_PFM_ALPHA_PS0 As RegisterClass     '_26_16_p
        Public LP2_PFM_ALPHA_PS1 As RegisterClass     '_26_16_p
        Public LP2_PFM_ALPHA_PS2 As RegisterClass     '_26_16_p
        Public LP2_PFM_ALPHA_PS3 As RegisterClass     '_26_16_p
        Public LP2_VSCALE_FSW As RegisterClass     '_16_16_p
        Public EPDS_MUPIN_CFG As RegisterClass     '_2_0_p
        Public LP2_ISCALE_FSW As RegisterClass     '_16_16_p
        Public LP2_AUTO_CAL_EN As RegisterClass     '_9_7_p
        Public LP2_DRFAULT_EN As RegisterClass     '_9_8_p
        Public LP2_DVID_PULSE_EN_PFM As RegisterClass     '_24_24_p
        Public LP2_DVID_PULSE_EN_PWM As RegisterClass     '_24_24_p
        Public LP2_FATR3_TMAX_PS1 As RegisterClass     '_7_0_p
        Public LP2_KP_AVP_DELTA_ATR As RegisterClass     '_3_0_p
        Public LP2_IVID_OFFSET As RegisterClass     '_5_0_p
        Public LP2_INDUCTANCE As RegisterClass     '_16_16_p
        Public LP2_VR_EN_SEL As RegisterClass     '_9_9_p
        Public LP2_PHSYNC_SEL As RegisterClass     '_5_4_p
        Public LP2_IRCOMP_KL As RegisterClass     '_6_0_p                  'changed from 11->6 as per DVPA-18
        Public LP2_VR_READY_DLY As RegisterClass     '_8_8_p
        Public LP2_KAVP As RegisterClass     '_8_6_p
        Public LP2_VSTART As RegisterClass     '_10_0_p
        Public LP2_OCP_ITOT_FAST_PS0 As RegisterClass     '_12_1_p
        Public LP2_FF_NL_GDITOT_GAIN As RegisterClass     '_16_16_p
        Public LP2_OCP_ITOT_SLOW_PS0 As RegisterClass     '_12_1_p
        Public LP2_IIN_EST_ALPHA As RegisterClass     '_26_16_p
        Public LP2_QUANTA_FSW As RegisterClass     '_10_4_p
        Public LP2_IRCOMP_KC As RegisterClass     '_11_0_p
        Public LP2_FATR1_TMAX_PS0 As RegisterClass     '_7_0_p
        Public LP2_HSS_ILIMIT As RegisterClass     '_15_0_p
        Public LP2_FATR1_TMAX_PS1 As RegisterClass     '_7_0_p
        Public LP2_IIN_EST_OFFSET As RegisterClass     '_11_0_p
        Public LP2_FATR2_TMAX_PS0 As RegisterClass     '_7_0_p
        Public LP2_IOFFSET_PS2 As RegisterClass     '_18_7_p
        Public LP2_FATR2_TMAX_PS1 As RegisterClass     '_7_0_p
        Public LP2_IOFFSET_PS1 As RegisterClass     '_18_7_p
        Public LP2_FATR3_TMAX_PS0 As RegisterClass     '_7_0_p
        Public LP2_IOFFSET_PS3 As RegisterClass     '_18_7_p
        Public LP2_IOFFSET_DELTA_VOUT_SCALE As RegisterClass     '_17_17_p
        Public LP2_BIF_VS_STEP As RegisterClass     '_6_0_p
        Public LP2_BIF_VS_STEP_LIM As RegisterClass     '_7_0_p
        Public LP2_IRCOMP_TEMP0 As RegisterClass     '_11_0_p
        Public LP2_PFM_IMAX As RegisterClass     '_11_0_p
        Public LP2_DECAY_EXIT_PS As RegisterClass     '_3_0_p
        Public LP2_KD_INDEX_1PH As RegisterClass     '_10_0_p
        Public LP2_OCP_ICH_FAST_THR As RegisterClass     '_6_1_p
        ''' <summary>
        ''' PARAM_VOUT_MIN and PARAM_VOUT_MAX are twelve bits each, 11..0, with no loop prefix.
        ''' </summary>
        Public PARAM_VOUT_MIN As RegisterClass     '_11_0_p
        Public LP2_OCP_ICH_SLOW_THR As RegisterClass     '_6_1_p
        Public PARAM_VOUT_MAX As RegisterClass     '_11_0_p
        Public LP2_OCP_ICH_FSW_THR As RegisterClass     '_6_1_p
        Public LP2_MFR_IOUT_MAX As RegisterClass     '_7_0_p
        Public LP2_PH_FAULT_DI As RegisterClass     '_8_0_p
        Public LP2_OOVP_FIXED_THR As RegisterClass     '_8_3_p
        Public LP2_PWMCNT_ADJ As RegisterClass     '_10_6_p
        Public LP2_OUVP_FIXED_THR As RegisterClass     '_7_1_p
        Public LP2_VBODY_LSFET As RegisterClass     '_9_0_p
        Public LP2_OUVP_LSFET_RELEASE_THR As RegisterClass     '_2_0_p
        Public LP2_KP_FF_LPF As RegisterClass     '_13_0_p       'changed from 16->13 as per DVPA-110
        Public LP2_TEMP_CAL As RegisterClass     '_7_0_p
        Public LP2_APC_DELTA_VOUT_SCALE As RegisterClass     '_17_17_p
        Public LP2_DCR_TCOMP As RegisterClass     '_2_0_p
        Public LP2_DR_NL_GAIN As RegisterClass     '_6_0_p
        Public LP2_DR_NL_KNEE As RegisterClass     '_1_0_p
        Public LP2_DUTY_LIMIT As RegisterClass     '_7_0_p
        Public LP2_DUTY_LIMIT_LOWV As RegisterClass     '_6_0_p
        Public LP2_ITOT_CAVG_DIDT_WARN_THRSH As RegisterClass     '_15_6_p
        Public LP2_DVID_SR_FAST As RegisterClass     '_5_0_p
        ''' <summary>
        ''' I2C_ADDR_0 to I2C_ADDR_7 are full bytes, 7..0, each paired with a VID_TABLE field of
        ''' twelve bits, 11..0; indices 0 to 3 are declared here and 4 to 7 further down.
        ''' </summary>
        Public I2C_ADDR_0 As RegisterClass     '_7_0_p
        Public VID_TABLE_0 As RegisterClass     '_11_0_p
        Public I2C_ADDR_1 As RegisterClass     '_7_0_p
        Public VID_TABLE_1 As RegisterClass     '_11_0_p
        Public I2C_ADDR_2 As RegisterClass     '_7_0_p
        Public VID_TABLE_2 As RegisterClass     '_11_0_p
        Public I2C_ADDR_3 As RegisterClass     '_7_0_p
        Public VID_TABLE_3 As RegisterClass     '_11_0_p
        Public LP2_PFM_THIZ_RATIO_100_TO_50 As RegisterClass     '_5_1_p
        Public LP2_PFM_THIZ_RATIO_100_TO_75 As RegisterClass     '_5_1_p
        Public LP2_PFM_THIZ_RATIO_75_TO_50 As RegisterClass     '_5_1_p
        Public LP2_PFM_THIZ_THRESH As RegisterClass     '_7_1_p
        Public LP2_PFM_THIZ_MIN_SEL As RegisterClass     '_0_0_p
        Public LP2_PFM_EN_COMP_EXIT_REDUCED_TOFF As RegisterClass     '_8_8_p
        Public LP2_PFM_EN_EXIT_COMP_HIGH_PS012 As RegisterClass     '_24_24_p
        Public LP2_PFM_EN_EXIT_COMP_HIGH_PS3 As RegisterClass     '_24_24_p
        Public LP2_PFM_EN_EXIT_COMP_HIZ_PS012 As RegisterClass     '_30_30_p
        Public LP2_PFM_EN_EXIT_COMP_HIZ_PS3 As RegisterClass     '_28_28_p
        Public LP2_PFM_EN_EXIT_COMP_LOW As RegisterClass     '_0_0_p
        Public LP2_PFM_EN_START_HIGH As RegisterClass     '_9_9_p
        Public LP2_PFM_THIZ_EXIT_CNT As RegisterClass     '_15_12_p
        Public LP2_PFM_EXIT_THRESH As RegisterClass     '_10_1_p
        Public LP2_PFM_TON_SCALE_EN As RegisterClass     '_0_0_p
        ''' <summary>
        ''' PHFAULT_CLEAR_EN is single bit 25 and PHFAULT_CLEAR_PERIOD twelve bits, 11..0.
        ''' </summary>
        Public PHFAULT_CLEAR_EN As RegisterClass     '_25_25_p
        Public LP2_KFP_INDEX_1PH As RegisterClass     '_8_0_p
        Public EPDS_NUM_SAMPLES As RegisterClass     '_2_0_p
        Public PHFAULT_CLEAR_PERIOD As RegisterClass     '_11_0_p
        Public LP2_QUANTA_JOULE As RegisterClass     '_9_0_p
        Public LP2_KI_INDEX_1PH As RegisterClass     '_10_8_p
        ''' <summary>
        ''' PCL_LIM_SHADOW for LP0 and LP1 spans 9..0, ten bits, the same as PCL_LIM_UPPER.
        ''' LP2_PCL_LIM_SHADOW below spans 7..0, eight bits, so an LP0 value above 255 does not fit
        ''' LP2's copy.
        ''' </summary>
        Public LP0_PCL_LIM_SHADOW As RegisterClass     '_9_0_p
        Public LP1_PCL_LIM_SHADOW As RegisterClass     '_9_0_p
        Public LP2_KFP_SLOW_INDEX As RegisterClass     '_8_0_p
        Public LP2_KP_AVP_INDEX_1PH As RegisterClass     '_6_0_p
        Public LP2_PCL_LIM_SHADOW As RegisterClass     '_7_0_p
        ''' <summary>
        ''' FW_LP0_ICCMAXADD, FW_LP0_PWRINMAXADD and FW_LP0_PWRINALERTADD are full bytes, 7..0; all
        ''' three carry the LP0 tag although declared in the LP2 run.
        ''' </summary>
        Public FW_LP0_ICCMAXADD As RegisterClass     '_7_0_p
        Public LP2_KSLOPE_DIDV As RegisterClass     '_11_6_p
        Public LP2_KP_INDEX_1PH As RegisterClass     '_9_0_p
        Public FW_LP0_PWRINMAXADD As RegisterClass     '_7_0_p
        Public FW_LP0_PWRINALERTADD As RegisterClass     '_7_0_p
        Public LP2_KP_ESR_INDEX As RegisterClass     '_4_4_p
        Public LP2_OCP_ITOT_SLOW_PS1 As RegisterClass     '_12_1_p
        Public LP2_OCP_ITOT_FAST_PS1 As RegisterClass     '_12_1_p
        Public LP2_OCP_ITOT_SLOW_PS2 As RegisterClass     '_12_1_p
        Public LP2_OCP_ITOT_FAST_PS2 As RegisterClass     '_12_1_p
        Public LP2_OCP_ITOT_SLOW_PS3 As RegisterClass     '_12_1_p
        Public LP2_OCP_ITOT_FAST_PS3 As RegisterClass     '_12_1_p
        Public LP2_ON_OFF_CONFIG As RegisterClass     '_1_0_p
        Public LP2_OPERATION As RegisterClass     '_7_0_p
        Public LP2_PFM_TON_ADJ As RegisterClass     '_14_0_p
        Public LP2_BIF_VS_STEP_EN As RegisterClass     '_8_8_p
        Public LP2_BIF_VS_STEP_LIM_EN As RegisterClass     '_16_16_p
        Public LP2_PCL_LIM_UPPER As RegisterClass     '_9_0_p
        Public I2C_ADDR_4 As RegisterClass     '_7_0_p
        Public VID_TABLE_4 As RegisterClass     '_11_0_p
        Public I2C_ADDR_5 As RegisterClass     '_7_0_p
        Public VID_TABLE_5 As RegisterClass     '_11_0_p
        Public I2C_ADDR_6 As RegisterClass     '_7_0_p
        Public VID_TABLE_6 As RegisterClass     '_11_0_p
        Public I2C_ADDR_7 As RegisterClass     '_7_0_p
        Public VID_TABLE_7 As RegisterClass     '_11_0_p
        ''' <summary>
        ''' PARAM_VOUT_TRANSITION_RATE is a byte, 7..0; HICCUP_COUNTER_MAX is three bits, 2..0,
        ''' eight codes; HICCUP_DISABLE is single bit 8.
        ''' </summary>
        Public PARAM_VOUT_TRANSITION_RATE As RegisterClass     '_7_0_p
        Public HICCUP_COUNTER_MAX As RegisterClass     '_2_0_p
        Public HICCUP_DISABLE As RegisterClass     '_8_8_p
        Public LP2_PFM_ENTRY_THRESH As RegisterClass     '_10_1_p
        Public LP2_PFM_ILOAD_TRIM As RegisterClass     '_8_0_p
        Public LP2_PFM_TOFF_ADJ As RegisterClass     '_26_16_p
        Public LP2_HP_FAST_SEL As RegisterClass     '_9_0_p
        Public LP2_OV_LIMIT_OFFSET As RegisterClass     '_7_0_p
        Public LP2_SHUT_RATE As RegisterClass     '_5_0_p
        Public LP2_SS_RATE As RegisterClass     '_4_0_p
        Public LP2_TEMP_ALERT_THR As RegisterClass     '_7_0_p
        Public LP2_TEMP_SHUT_THR As RegisterClass     '_7_0_p
        Public LP2_TMAX As RegisterClass     '_7_0_p
        Public LP2_TON_DELAY As RegisterClass     '_1_0_p
        Public LP2_VBOOT As RegisterClass     '_9_0_p
        Public LP2_PFM_TRAN_PW As RegisterClass     '_10_0_p            'changed from 20->10 as per DVPA-144
        Public LP2_PFM_IMMEDIATE_EXIT_ON As RegisterClass     '_8_8_p
        Public LP2_DCR_MODE As RegisterClass     '_1_1_p
        Public LP2_DCR_GAIN_SEL As RegisterClass     '_0_0_p
        Public LP2_VIN_IOVP_THR As RegisterClass     '_9_1_p
        Public LP2_VIN_IUVP_THR As RegisterClass     '_9_1_p
        Public LP2_VIN_OFF_THR As RegisterClass     '_9_1_p
        Public LP2_VIN_ON_THR As RegisterClass     '_9_1_p
        Public LP2_VOUT_LOWV_THRESH As RegisterClass     '_2_0_p
        Public LP2_VIN_FIX As RegisterClass     '_9_1_p
        Public LP2_WAIT_FOR_PWM_OK As RegisterClass     '_24_24_p
        Public LP2_ATR_PS1_EN As RegisterClass     '_0_0_p
        Public LP2_ATR_PS2_EN As RegisterClass     '_9_9_p
        Public LP2_IOFFSET_PS0 As RegisterClass     '_17_7_p
        Public LP2_ATR_VID_STEP_EN As RegisterClass     '_18_18_p
        Public LP2_KINTEG_OFF As RegisterClass     '_34_16_p
        Public LP2_KINTEG_ON As RegisterClass     '_34_16_p
        Public LP2_DECAY_NUM_AVG As RegisterClass     '_2_0_p
        Public LP2_DVID_UP_POST_ATRL_EN As RegisterClass     '_27_27_p
        Public LP2_FF_DVIN_TH As RegisterClass     '_24_16_p
        Public LP2_ONE_DIV_VIN_FIX As RegisterClass     '_31_28_p
        Public LP2_KTRACK_HIZ As RegisterClass     '_14_8_p
        Public LP2_FORCE_DUTY_QUAL As RegisterClass     '_0_0_p
        Public LP2_ALERT_DLY_INC As RegisterClass     '_7_4_p
        Public LP2_ALERT_DLY_DEC As RegisterClass     '_3_0_p
        Public LP2_DVID_ADJ_UP As RegisterClass     '_5_0_p
        Public LP2_DVID_FALL_SLOW_POST_HOLD As RegisterClass     '_2_0_p
        Public LP2_DVID_FALL_FAST_POST_HOLD As RegisterClass     '_19_16_p
        Public LP2_DVID_ADJ_DOWN As RegisterClass     '_5_0_p
        Public LP2_DVID_K_DN As RegisterClass     '_16_12_p
        Public LP2_DVID_K_UP As RegisterClass     '_15_12_p
        Public LP2_DVID_SR_BOOST As RegisterClass     '_28_28_p
        Public LP2_DVID_RISE_FAST_POST_HOLD As RegisterClass     '_23_20_p
        Public LP2_DVID_RISE_SLOW_POST_HOLD As RegisterClass     '_7_4_p
        Public LP2_DVID_UP_PW_SLOW As RegisterClass     '_11_6_p
        Public LP2_OCP_ICH_FSW_DELTA_DVID As RegisterClass     '_3_0_p
        Public LP2_OOVP_TRACK_THR As RegisterClass     '_11_0_p
        Public LP2_DVID_UP_PW_FAST As RegisterClass     '_9_6_p
        Public LP2_OSP_THR As RegisterClass     '_9_0_p
        Public LP2_VOUT_MODE As RegisterClass     '_2_0_p
        Public LP2_FATR1_WINDOW_PS0 As RegisterClass     '_1_0_p
        Public LP2_OUVP_TRACK_THR As RegisterClass     '_11_0_p
        Public LP2_OUVP_VOUT_MIN As RegisterClass     '_11_0_p
        Public LP2_FATR1_WINDOW_PS1 As RegisterClass     '_1_0_p
        Public LP2_FATR2_WINDOW_PS0 As RegisterClass     '_0_0_p
        Public LP2_VOUT_OFFSET As RegisterClass     '_24_16_p
        Public LP2_PH_ADD_SET_SEL As RegisterClass     '_4_0_p
        Public LP2_PH_DROP_SET_SEL As RegisterClass     '_5_0_p
        Public LP2_FATR3_WINDOW_PS0 As RegisterClass     '_3_0_p
        Public LP2_RNF_DELAY_FIXED_1PH As RegisterClass     '_1_0_p
        Public LP2_RNF_DELAY_FIXED_NPH As RegisterClass     '_1_0_p
        Public LP2_SS_EN_PREEMPT_VID As RegisterClass     '_16_16_p
        Public LP2_ONE_OVER_L As RegisterClass     '_16_16_p
        Public LP2_FATR_TMAX_HYST As RegisterClass     '_2_0_p
        Public LP2_PWM_IPH_OFFSET_AVP As RegisterClass     '_9_0_p
        Public LP2_TOFF_DELAY As RegisterClass     '_3_0_p
        Public LP2_XV_VADDR_BASE As RegisterClass     '_6_0_p
        Public LP2_ATRH1_PS0_THR As RegisterClass     '_7_0_p
        Public LP2_ATRH1_PS1_THR As RegisterClass     '_7_0_p
        Public LP2_ATRH3_TOFF As RegisterClass     '_7_0_p
        Public LP2_ATRH3_TON As RegisterClass     '_7_0_p
        Public LP2_ATRH2_PS0_THR As RegisterClass     '_7_0_p
        Public LP2_ATRH2_PS1_THR As RegisterClass     '_7_0_p
        Public LP2_ATRH_EN As RegisterClass     '_8_8_p
        Public LP2_ATRL_HIZ_IMIN_PH As RegisterClass     '_13_0_p                  'changed from 20 -> 13 as per DVPA-231
        Public LP2_ATRH3_PS0_THR As RegisterClass     '_7_0_p
        Public LP2_ATRH3_PS1_THR As RegisterClass     '_7_0_p
        Public LP2_ATRLZ_TMIN As RegisterClass     '_4_0_p             'changed from 7:0 -> 4:0 as per DVPA-217
        Public LP2_ATRLZ_TOFF As RegisterClass     '_10_0_p
        Public LP2_ATRL1_PS0_THR As RegisterClass     '_7_0_p
        Public LP2_ATRL1_PS1_THR As RegisterClass     '_7_0_p
        Public LP2_ATRLZ_TON As RegisterClass     '_10_0_p
        Public LP2_DKAVP_PFM As RegisterClass     '_5_0_p
        Public LP2_ATRL2_PS0_THR As RegisterClass     '_7_0_p
        Public LP2_ATRL2_PS1_THR As RegisterClass     '_7_0_p
        Public LP2_FAST_NUM_AVG As RegisterClass     '_2_0_p
        Public LP2_FATR_VHYST As RegisterClass     '_2_0_p
        Public LP2_DVID_FALL_SLOW_POST_OFFSET As RegisterClass     '_3_0_p
        Public LP2_DVID_FALL_FAST_POST_OFFSET As RegisterClass     '_24_20_p
        Public LP2_FF_N_DVDT As RegisterClass     '_10_0_p
        Public LP2_FF_P_DVDT As RegisterClass     '_20_0_p
        Public LP2_DVID_RISE_FAST_POST_OFFSET As RegisterClass     '_27_24_p
        Public LP2_DVID_RISE_SLOW_POST_OFFSET As RegisterClass     '_11_8_p
        Public LP2_KD_DELTA_FATR As RegisterClass     '_7_0_p
        Public LP2_KD_DELTA_SS As RegisterClass     '_7_0_p
        Public LP2_PFM_REENTRY_DLY As RegisterClass     '_7_0_p
        Public LP2_KP_AVP_DELTA_FATR As RegisterClass     '_3_0_p
        Public LP2_KP_AVP_DELTA_SS As RegisterClass     '_3_0_p
        Public LP2_DVP_FSW_CYCLE As RegisterClass     '_1_0_p
        Public LP2_KP_DELTA_FATR As RegisterClass     '_5_0_p
        Public LP2_KP_DELTA_SS As RegisterClass     '_5_0_p
        Public LP2_KI_DELTA_NL_NEG As RegisterClass     '_10_0_p
        Public LP2_KI_DELTA_NL_POS As RegisterClass     '_10_0_p
        Public LP2_KI_DELTA_ATRL As RegisterClass     '_10_0_p
        Public LP2_KI_DELTA_FATR As RegisterClass     '_10_0_p
        Public LP2_NCL_ILIMIT_DVID_DOWN As RegisterClass     '_16_16_p
        Public LP2_NCL_ILIMIT As RegisterClass     '_16_16_p
        Public LP2_KFP_DELTA_SS As RegisterClass     '_8_0_p
        Public LP2_KI_DELTA_SS As RegisterClass     '_10_0_p
        Public LP2_PFM_OFFSET As RegisterClass     '_18_7_p
        Public LP2_FATR2_WINDOW_PS1 As RegisterClass     '_1_0_p
        Public LP2_JOULE_AUTO_POLL_CNT As RegisterClass     '_4_0_p
        Public LP2_KFP_DELTA_FATR As RegisterClass     '_8_0_p
        Public LP2_ZLOAD_OFFSET_PS0 As RegisterClass     '_11_0_p
        Public LP2_ZLOAD_OFFSET_PS1 As RegisterClass     '_11_0_p
        Public LP2_PWM_MIN_TOFF As RegisterClass     '_8_1_p
        Public LP2_PWM_MIN_TON As RegisterClass     '_9_1_p
        Public LP2_DKAVP_PWM As RegisterClass     '_5_0_p
        Public LP2_VSEN_FAULT_EN As RegisterClass     '_0_0_p
        Public LP2_VSEN_FAULT_ERR_THR As RegisterClass     '_9_0_p
        Public LP2_VSEN_FAULT_NUM_SEL As RegisterClass     '_7_6_p
        Public EPDS_IOUT_MIN As RegisterClass     '_2_0_p
        Public LP2_IRCOMP_TC As RegisterClass     '_2_0_p
        Public LP2_PID_VERRN_CLAMP As RegisterClass     '_9_0_p
        Public LP2_PREBIAS_TIMEOUT As RegisterClass     '_10_0_p
        Public LP2_NPH_PS0_MAX As RegisterClass     '_4_0_p
        Public LP2_NPH_PS0_MIN As RegisterClass     '_4_0_p
        Public LP2_NPH_PS1_MAX As RegisterClass     '_4_0_p
        Public LP2_NPH_PS1_MIN As RegisterClass     '_4_0_p
        Public LP2_NPH_PS2_MAX As RegisterClass     '_4_0_p
        Public LP2_NPH_PS2_MIN As RegisterClass     '_4_0_p
        Public LP2_NPH_PS3_MAX As RegisterClass     '_4_0_p
        Public LP2_NPH_PS3_MIN As RegisterClass     '_4_0_p
        Public LP2_K_DVID_ESR_DN As RegisterClass     '_8_0_p
        Public LP2_K_DVID_ESR_UP As RegisterClass     '_8_0_p
        Public LP2_KI_DELTA_NL_POS_THR As RegisterClass     '_10_0_p
        Public LP2_KI_DELTA_NL_NEG_THR As RegisterClass     '_10_0_p
        Public LP2_FF_NL_DELTA_ITH As RegisterClass     '_18_7_p
        Public LP2_FF_NL_DELTA_RATIO As RegisterClass     '_16_0_p
        Public LP2_KTRACK_OFF As RegisterClass     '_27_24_p
        Public LP2_KTRACK_TR As RegisterClass     '_3_0_p
        Public LP2_ATRH_DELTA_THR As RegisterClass     '_7_0_p
        Public LP2_ATRL_DELTA_THR As RegisterClass     '_7_0_p
        Public LP2_DECAY_OFFSET As RegisterClass     '_11_0_p
        Public LP2_NPH_MAX As RegisterClass     '_3_0_p
        Public LP2_POUT_LIMIT_THR As RegisterClass     '_9_0_p
        Public LP2_FATR_FILT_SCALE As RegisterClass     '_2_0_p
        Public LP2_PFM_FILT_SCALE As RegisterClass     '_2_0_p
        Public LP2_VERR_BIG_THR As RegisterClass     '_9_0_p
        Public LP2_VSCALE_SEL As RegisterClass     '_3_0_p
        Public LP2_OCWARN_SCALE As RegisterClass     '_1_0_p
        Public LP2_PFM_EXIT_THR As RegisterClass     '_10_1_p
        Public LP2_PWMWIN_DLY As RegisterClass     '_1_0_p
        Public LP2_PHSYNC_EN As RegisterClass     '_7_6_p
        Public LP2_FATR1_EDGE_PS0 As RegisterClass     '_13_9_p
        Public LP2_FATR1_EDGE_PS1 As RegisterClass     '_13_9_p
        Public LP2_FATR2_EDGE_PS0 As RegisterClass     '_13_9_p
        Public LP2_FATR2_EDGE_PS1 As RegisterClass     '_13_9_p
        Public LP2_FATR3_EDGE_PS0 As RegisterClass     '_13_9_p
        Public LP2_FATR3_EDGE_PS1 As RegisterClass     '_13_9_p
        Public LP2_FATR_ATRH_SEL As RegisterClass     '_1_0_p
        Public LP2_FATR_ATRLE_SEL As RegisterClass     '_5_4_p
        Public LP2_FATR_ATRLI_SEL As RegisterClass     '_3_2_p
        Public LP2_FATR_IBAL_SEL As RegisterClass     '_5_4_p
        Public LP2_FATR_OFFSET_SEL As RegisterClass     '_5_4_p
        Public LP2_FATR_PD_SEL As RegisterClass     '_1_0_p
        Public LP2_FATR_PID_SEL As RegisterClass     '_3_2_p
        Public LP2_FSRATE As RegisterClass     '_6_0_p
        Public LP2_KINTEG_MEM As RegisterClass     '_3_0_p
        Public LP2_KSLOPE_CORR As RegisterClass     '_11_6_p
        Public LP2_OCP_WIN_FAST As RegisterClass     '_1_0_p
        Public LP2_OCP_WIN_FSW As RegisterClass     '_1_0_p
        Public LP2_OCP_WIN_SLOW As RegisterClass     '_1_0_p
        Public LP2_PFM_ENTRY_CNT As RegisterClass     '_7_6_p
        Public LP2_PWM_VALID_CLR_AUTO As RegisterClass     '_25_25_p
        Public LP2_PWM_VALID_CLR_SEL As RegisterClass     '_8_8_p
        Public LP2_PWM_VALID_SET_AUTO As RegisterClass     '_24_24_p
        Public LP2_PWMWIN_TR_DLY As RegisterClass     '_5_0_p
        Public LP2_TEMP_SRC As RegisterClass     '_1_0_p
        Public LP2_VIN_SRC_SEL As RegisterClass     '_1_0_p
        Public LP2_NCL_TMIN As RegisterClass     '_11_0_p
        Public LP2_BIF_VS_STEP_PFM As RegisterClass     '_3_0_p
        Public LP2_ATRH1_GAIN As RegisterClass     '_8_4_p 'changed from 6:0 ->8:4 as per DVPA-110
        Public LP2_ALT_VBOOT_EN As RegisterClass     '_1_1_p
        Public LP2_ATRH2_GAIN As RegisterClass     '_8_0_p
        Public LP2_ATRH3_FATR_SLEW_EN As RegisterClass     '_8_8_p
        Public LP2_ATRH3_PULSE_EN As RegisterClass     '_9_9_p
        Public LP2_ATRH_IMMEDIATE_ADD_EN As RegisterClass     '_4_4_p
        Public LP2_ATRL_EN As RegisterClass     '_9_9_p
        Public LP2_ATRLZ_EN As RegisterClass     '_10_10_p
        Public LP2_BYPASS_SHUTDOWN_WAIT As RegisterClass     '_16_16_p
        Public LP2_TRACK_MODE_VIN_EQ_VDDQ As RegisterClass     '_17_17_p
        Public LP2_DRIVER_HIZ_TYPE_SEL As RegisterClass     '_2_2_p
        Public LP2_IS_IREFBUF_EN As RegisterClass     '_18_18_p
        Public LP2_FATR_SIGN_EN As RegisterClass     '_7_6_p
        Public LP2_FATR3_WINDOW_PS1 As RegisterClass     '_3_0_p
        Public LP2_HIZ_SHUTDOWN_EN As RegisterClass     '_8_8_p
        Public LP2_HOT_START As RegisterClass     '_8_8_p
        Public LP2_HSS_EN As RegisterClass     '_16_16_p
        Public LP2_IIN_SRC_SEL As RegisterClass     '_3_2_p
        Public LP2_IRCOMP_BLANK As RegisterClass     '_8_0_p
        Public LP2_JOULE_AUTO_POLL_EN As RegisterClass     '_8_8_p
        Public LP2_NCL_EN As RegisterClass     '_9_9_p
        Public LP2_OOVP_FIXED_EN As RegisterClass     '_10_10_p
        Public LP2_OOVP_PROTECT_EN As RegisterClass     '_4_4_p
        Public LP2_OOVP_TRACK_EN As RegisterClass     '_11_11_p
        Public LP2_OSP_EN As RegisterClass     '_11_11_p
        Public LP2_OUVP_FIXED_EN As RegisterClass     '_13_13_p
        Public LP2_OUVP_TRACK_EN As RegisterClass     '_15_15_p
        Public LP2_PCL_ENABLE As RegisterClass     '_16_16_p
        Public LP2_PCL_FAULT_EN As RegisterClass     '_10_10_p
        ''' <summary>
        ''' The FSW_INTRPT_SEL_OTP fields for all three loops are grouped here, each two bits at
        ''' 9..8; the per-loop FSW_INTRPT_SEL fields later in the file use the same 9..8 span.
        ''' </summary>
        Public LP0_FSW_INTRPT_SEL_OTP As RegisterClass     '_9_8_p
        Public LP1_FSW_INTRPT_SEL_OTP As RegisterClass     '_9_8_p
        Public LP2_FSW_INTRPT_SEL_OTP As RegisterClass     '_9_8_p
        Public LP2_PID_SCALE_FATR_RNF_DOUBLE As RegisterClass     '_19_19_p
        Public LP2_PID_SCALE_FSRATE_EN As RegisterClass     '_26_26_p
        Public LP2_PID_SCALE_NPH_WEIGHT_EN As RegisterClass     '_25_25_p
        Public LP2_PID_SCALE_VIN_EN As RegisterClass     '_22_22_p
        Public LP2_PREBIAS_DIS As RegisterClass     '_10_10_p
        Public LP2_PREBIAS_LIMIT_SEL As RegisterClass     '_0_0_p
        Public LP2_WAIT_FOR_TEMP_OK As RegisterClass     '_17_17_p
        Public LP2_PWM_FAST_HIZ_EN As RegisterClass     '_4_4_p
        Public LP2_OVERRIDE_ST_TEST_EXIT As RegisterClass     '_20_20_p
        Public LP2_PWRGD_FILT_FORCE As RegisterClass     '_4_4_p
        Public LP2_SS_RATE_SEL As RegisterClass     '_17_17_p
        Public LP2_OVERRIDE_GO_2_INACTIVE As RegisterClass     '_18_18_p
        Public LP2_TEMP_ZONE_EN As RegisterClass     '_2_1_p
        Public LP2_TRACKING_MODE_ENABLE As RegisterClass     '_2_2_p
        Public LP2_VID_REJECT_EN As RegisterClass     '_0_0_p
        Public LP2_VID_TABLE As RegisterClass     '_0_0_p
        Public LP2_MASK_VBOOT_ALERT_EN As RegisterClass     '_19_19_p
        Public LP2_PS4_ENTRY_SWITCH_EN As RegisterClass     '_5_5_p
        Public LP2_PS4_EXIT_SWITCH_EN As RegisterClass     '_6_6_p
        Public LP2_PROT_ID As RegisterClass     '_7_0_p
        Public LP2_CAPABILITY As RegisterClass     '_7_0_p
        Public LP2_ICC_MAX As RegisterClass     '_11_0_p
        Public LP2_KP_AVP_DELTA_PFM As RegisterClass     '_11_0_p
        Public LP2_VR_TOL As RegisterClass     '_9_0_p
        Public LP2_TEMP_MON_INTVL As RegisterClass     '_7_0_p
        Public LP2_ICOMP_NEG_COEFF As RegisterClass     '_10_0_p
        Public LP2_PS4_EXIT_LATENCY As RegisterClass     '_7_0_p
        Public LP2_PS3_EXIT_LATENCY As RegisterClass     '_6_0_p
        Public LP2_EN_TO_SVID_RDY_LATENCY As RegisterClass     '_6_0_p
        Public LP2_PIN_ALERT_CLR_SEL As RegisterClass     '_7_4_p
        Public LP2_VID_LOG_EN As RegisterClass     '_7_7_p
        Public LP2_VID_DAC_HIGH_EN As RegisterClass     '_1_1_p
        Public LP2_PIN_ALERT_EN As RegisterClass     '_8_8_p
        Public LP2_PIN_ALERT_THR_EN As RegisterClass     '_7_7_p
        Public LP2_INP_POWER_EN As RegisterClass     '_5_5_p
        Public LP2_PIN_MAX_EN As RegisterClass     '_4_4_p
        Public LP2_VID_VMAX_REJECT_EN As RegisterClass     '_8_8_p
        Public LP2_VOUT_MAX_INT As RegisterClass     '_4_3_p
        Public LP2_ALLCALL_SEL As RegisterClass     '_2_0_p
        Public LP2_PWM_MIN_THIZ As RegisterClass     '_7_0_p
        Public LP2_VOUT_MARGIN_LOW As RegisterClass     '_11_0_p
        Public LP2_VOUT_MARGIN_HIGH As RegisterClass     '_11_0_p
        Public LP2_VOUT_MAX_OTP As RegisterClass     '_2_0_p
        Public LP2_KTRACK_ON As RegisterClass     '_31_28_p
        Public LP2_MULT_VR_CONF_OTP As RegisterClass     '_2_2_p
        Public LP2_SR_SLOW_SEL_OTP As RegisterClass     '_2_2_p
        Public LP2_OCP_ITOT_FSW_PS0 As RegisterClass     '_12_1_p
        ''' <summary>
        ''' Four bits, 3..0, sixteen codes.
        ''' </summary>
        Public VBOOT_BYPASS As RegisterClass     '_3_0_p
        Public LP2_ICUR_SCALE As RegisterClass     '_4_0_p
        Public LP2_OCP_ITOT_FSW_PS1 As RegisterClass     '_12_1_p
        Public LP2_OSRATE As RegisterClass     '_4_0_p
        Public LP2_OCP_ITOT_FSW_PS2 As RegisterClass     '_12_1_p
        Public LP2_OCP_ITOT_FSW_PS3 As RegisterClass     '_12_1_p
        Public LP2_MSM_HIGH_CAP_APP_EN As RegisterClass     '_10_10_p
        Public LP2_IVID1_VID_OTP As RegisterClass     '_15_0_p
        Public LP2_IVID1_CUR_OTP As RegisterClass     '_8_0_p
        Public LP2_IVID2_VID_OTP As RegisterClass     '_15_0_p
        Public LP2_IVID2_CUR_OTP As RegisterClass     '_8_0_p
        Public LP2_IVID3_VID_OTP As RegisterClass     '_15_0_p
        Public LP2_IVID3_CUR_OTP As RegisterClass     '_8_0_p
        Public LP2_L_DIV_TCLK As RegisterClass     '_11_0_p
        Public LP2_PIN_EST_K1 As RegisterClass     '_2_0_p
        Public LP2_PIN_EST_OFFSET As RegisterClass     '_21_0_p
        Public LP2_PIN_EST_EN As RegisterClass     '_0_0_p
        Public LP2_PIN_EST_K0 As RegisterClass     '_3_0_p
        Public LP2_PIN_EST_KWEIGHT As RegisterClass     '_5_0_p
        Public LP2_PIN_EST_ALPHA As RegisterClass     '_18_9_p   'changed from 14:9 -> 18:9 as per DVPA-126
        Public LP2_PIN_EST_POUT_PFM_ADJ As RegisterClass     '_7_0_p
        ''' <summary>
        ''' VOUT_MAX_5MV and VOUT_MAX_10MV are twelve bits each, 11..0.
        ''' </summary>
        Public VOUT_MAX_5MV As RegisterClass     '_11_0_p
        Public VOUT_MAX_10MV As RegisterClass     '_11_0_p
        ''' <summary>
        ''' The HP_PMBUS_IOUT_WARN_SHADOW field for each loop is bit 9. They alternate with
        ''' LP2_SPARE_CFG5/6/7_0_9, byte-wide 7..0 fields whose notes end in s rather than p.
        ''' </summary>
        Public LP0_HP_PMBUS_IOUT_WARN_SHADOW As RegisterClass     '_9_9_p
        Public LP2_SPARE_CFG5_0_9 As RegisterClass     '_7_0_s
        Public LP1_HP_PMBUS_IOUT_WARN_SHADOW As RegisterClass     '_9_9_p
        Public LP2_SPARE_CFG6_0_9 As RegisterClass     '_7_0_s
        Public LP2_HP_PMBUS_IOUT_WARN_SHADOW As RegisterClass     '_9_9_p
        Public LP2_SPARE_CFG7_0_9 As RegisterClass     '_7_0_s
        ''' <summary>
        ''' LPD_IIN_SRC_SEL and LPD_VIN_SRC_SEL keep the 3..2 and 1..0 spans of the per-loop
        ''' selectors.
        ''' </summary>
        Public LPD_IIN_SRC_SEL As RegisterClass     '_3_2_p
        Public LPD_VIN_SRC_SEL As RegisterClass     '_1_0_p
        Public FW_OTP_PATCH_LOAD_STATUS As RegisterClass     '_3_0_p
        ''' <summary>
        ''' The LP3 configuration set here is eight fields, and each uses the span of the matching
        ''' LP0 name: XV_VADDR_BASE 6..0, PROT_ID 7..0, PIN_ALERT_CLR_SEL 7..4, PIN_ALERT_EN 8,
        ''' PIN_ALERT_THR_EN 7, INP_POWER_EN 5, PIN_MAX_EN 4 and ALLCALL_SEL 2..0.
        ''' </summary>
        Public LP3_XV_VADDR_BASE As RegisterClass     '_6_0_p
        Public LP3_PROT_ID As RegisterClass     '_7_0_p
        Public LP3_PIN_ALERT_CLR_SEL As RegisterClass     '_7_4_p
        Public LP3_PIN_ALERT_EN As RegisterClass     '_8_8_p
        Public LP3_PIN_ALERT_THR_EN As RegisterClass     '_7_7_p
        Public LP3_INP_POWER_EN As RegisterClass     '_5_5_p
        Public LP3_PIN_MAX_EN As RegisterClass     '_4_4_p
        Public LP3_ALLCALL_SEL As RegisterClass     '_2_0_p
        Public BIF_EXTRA_CFG As RegisterClass     '_5_0_p
        ''' <summary>
        ''' The ATSEN, BTSEN and CTSEN sensors each have the same four trims: DVBE_TEMP_TRIM six
        ''' bits 5..0, KFP_TEMP_INDEX four bits 3..0, PTAT_MIN_CODE nine bits 8..0 and TEMP_TRIM
        ''' five bits 4..0. INT_KFP_TEMP_INDEX and INT_TEMP_TRIM later repeat the last two widths.
        ''' </summary>
        Public ATSEN_DVBE_TEMP_TRIM As RegisterClass     '_5_0_p
        Public ATSEN_KFP_TEMP_INDEX As RegisterClass     '_3_0_p
        Public ATSEN_PTAT_MIN_CODE As RegisterClass     '_8_0_p
        Public ATSEN_TEMP_TRIM As RegisterClass     '_4_0_p
        Public BTSEN_DVBE_TEMP_TRIM As RegisterClass     '_5_0_p
        Public BTSEN_KFP_TEMP_INDEX As RegisterClass     '_3_0_p
        Public BTSEN_PTAT_MIN_CODE As RegisterClass     '_8_0_p
        Public BTSEN_TEMP_TRIM As RegisterClass     '_4_0_p
        Public CTSEN_DVBE_TEMP_TRIM As RegisterClass     '_5_0_p
        Public CTSEN_KFP_TEMP_INDEX As RegisterClass     '_3_0_p
        Public CTSEN_PTAT_MIN_CODE As RegisterClass     '_8_0_p
        Public CTSEN_TEMP_TRIM As RegisterClass     '_4_0_p
        ''' <summary>
        ''' FAULT1_INTRPT_MASK_0 spans 15..2, fourteen bits, and FAULT1_INTRPT_MASK_1 28..3,
        ''' twenty-six bits. FAULT1_MASK_0 and FAULT1_MASK_1 further down carry exactly these spans,
        ''' as the FAULT2 pairs do with 13..11 and 26..0.
        ''' </summary>
        Public FAULT1_INTRPT_MASK_0 As RegisterClass     '_15_2_p
        Public FAULT1_INTRPT_MASK_1 As RegisterClass     '_28_3_p
        Public FAULT1_INTRPT_MASK_LP_0 As RegisterClass     '_4_2_p
        ''' <summary>
        ''' FAULT1_INTRPT_FLIP spans 4..0, five bits, and FAULT1_INTRPT_SEL 1..0; FAULT2 repeats
        ''' both.
        ''' </summary>
        Public FAULT1_INTRPT_FLIP As RegisterClass     '_4_0_p
        Public FAULT1_INTRPT_SEL As RegisterClass     '_1_0_p
        Public FAULT2_INTRPT_MASK_0 As RegisterClass     '_13_11_p
        Public FAULT2_INTRPT_MASK_1 As RegisterClass     '_26_0_p
        Public FAULT2_INTRPT_MASK_LP_0 As RegisterClass     '_4_2_p
        Public FAULT2_INTRPT_FLIP As RegisterClass     '_4_0_p
        Public FAULT2_INTRPT_SEL As RegisterClass     '_1_0_p
        ''' <summary>
        ''' SPARE_CFG_0 is bit 1 and SPARE_CFG_1 bit 3, single bits whose position does not match
        ''' the digit in the name.
        ''' </summary>
        Public SPARE_CFG_0 As RegisterClass     '_1_1_p
        Public SPARE_CFG_1 As RegisterClass     '_3_3_p
        ''' <summary>
        ''' The _1_27 fields are single bit 27, which also lies inside the 28..3 span noted for
        ''' FAULT1_INTRPT_MASK_1; if both map onto one word, writing either one touches that bit.
        ''' </summary>
        Public FAULT1_INTRPT_MASK_1_27 As RegisterClass     '_27_27_p
        Public FAULT2_INTRPT_MASK_1_27 As RegisterClass     '_27_27_p
        ''' <summary>
        ''' MEAS_EN and TEMP_SEL_MIN share one bit position per sensor: bit 7 for ATSEN, 8 for BTSEN
        ''' and 9 for CTSEN.
        ''' </summary>
        Public ATSEN_MEAS_EN As RegisterClass     '_7_7_p
        Public ATSEN_TEMP_SEL_MIN As RegisterClass     '_7_7_p
        Public BTSEN_MEAS_EN As RegisterClass     '_8_8_p
        Public BTSEN_TEMP_SEL_MIN As RegisterClass     '_8_8_p
        Public CTSEN_MEAS_EN As RegisterClass     '_9_9_p
        Public CTSEN_TEMP_SEL_MIN As RegisterClass     '_9_9_p
        ''' <summary>
        ''' GP0_FLIP and GP1_FLIP are both bit 31, the top bit of a 32-bit word; a signed Integer
        ''' holding that bit set reads as negative.
        ''' </summary>
        Public GP0_FLIP As RegisterClass     '_31_31_p
        Public GP1_FLIP As RegisterClass     '_31_31_p
        ''' <summary>
        ''' IADC_ATE_SEL is bit 28 for CH1 to CH5, but bit 31 for CH6 and bit 16 for CH7. The ATE
        ''' gain fields show the same split, with CH6 and CH7 departing from CH1 to CH5.
        ''' </summary>
        Public IADC_ATE_SEL_CH1 As RegisterClass     '_28_28_p
        Public IADC_ATE_SEL_CH2 As RegisterClass     '_28_28_p
        Public IADC_ATE_SEL_CH3 As RegisterClass     '_28_28_p
        Public IADC_ATE_SEL_CH4 As RegisterClass     '_28_28_p
        Public IADC_ATE_SEL_CH5 As RegisterClass     '_28_28_p
        Public IADC_ATE_SEL_CH6 As RegisterClass     '_31_31_p
        Public IADC_ATE_SEL_CH7 As RegisterClass     '_16_16_p
        Public XV_PINSEL As RegisterClass     '_1_1_p
        ''' <summary>
        ''' CH1_IOFFSET to CH7_IOFFSET are seven twelve-bit fields, 11..0, 4096 codes each.
        ''' </summary>
        Public CH1_IOFFSET As RegisterClass     '_11_0_p
        Public CH2_IOFFSET As RegisterClass     '_11_0_p
        Public CH3_IOFFSET As RegisterClass     '_11_0_p
        Public CH4_IOFFSET As RegisterClass     '_11_0_p
        Public CH5_IOFFSET As RegisterClass     '_11_0_p
        Public CH6_IOFFSET As RegisterClass     '_11_0_p
        Public CH7_IOFFSET As RegisterClass     '_11_0_p
        ''' <summary>
        ''' BVIN_TRIM is four bits 3..0, VIN_IIN_MIN five bits 4..0 and IIN_TRIM six bits 5..0.
        ''' </summary>
        Public BVIN_TRIM As RegisterClass     '_3_0_p
        Public VIN_IIN_MIN As RegisterClass     '_4_0_p
        Public IIN_TRIM As RegisterClass     '_5_0_p
        ''' <summary>
        ''' CONFIG_DELAY and IIN_IOCP_THR are three bits each, 2..0.
        ''' </summary>
        Public CONFIG_DELAY As RegisterClass     '_2_0_p
        Public IIN_IOCP_THR As RegisterClass     '_2_0_p
        ''' <summary>
        ''' INT_TEMP_SHUT_THR and INT_TEMP_ALERT_THR are full bytes, like the per-loop TEMP_SHUT_THR
        ''' and TEMP_ALERT_THR.
        ''' </summary>
        Public INT_TEMP_SHUT_THR As RegisterClass     '_7_0_p
        Public INT_TEMP_ALERT_THR As RegisterClass     '_7_0_p
        Public INT_KFP_TEMP_INDEX As RegisterClass     '_3_0_p
        Public INT_TEMP_TRIM As RegisterClass     '_4_0_p
        Public KFP_SLOW_INDEX As RegisterClass     '_1_0_p
        ''' <summary>
        ''' PI_VIN_PWL_OFFSET and the three VDRVR_VCCIO thresholds span 8..0, nine bits, 512 codes.
        ''' </summary>
        Public PI_VIN_PWL_OFFSET As RegisterClass     '_8_0_p
        Public VDRVR_VCCIO_OFF_THR As RegisterClass     '_8_0_p
        Public VDRVR_VCCIO_ON_THR As RegisterClass     '_8_0_p
        Public VDRVR_VCCIO_FAULT_THR As RegisterClass     '_8_0_p
        Public VIN_TRIM As RegisterClass     '_4_0_p
        ''' <summary>
        ''' The TEMP_CLAMP_THR fields for the three sensors and INT, and the three DVBE_SETTLE_TIME
        ''' fields, are full bytes 7..0.
        ''' </summary>
        Public ATSEN_TEMP_CLAMP_THR As RegisterClass     '_7_0_p
        Public BTSEN_TEMP_CLAMP_THR As RegisterClass     '_7_0_p
        Public CTSEN_TEMP_CLAMP_THR As RegisterClass     '_7_0_p
        Public DVBE_SETTLE_TIME_V1 As RegisterClass     '_7_0_p
        Public DVBE_SETTLE_TIME_V2 As RegisterClass     '_7_0_p
        Public DVBE_SETTLE_TIME_V3 As RegisterClass     '_7_0_p
        Public INT_TEMP_CLAMP_THR As RegisterClass     '_7_0_p
        ''' <summary>
        ''' The STATE_MON fields take AVG 10..8, LPSEL 11..10, VARS 7..3 and FSEL 1..0; together the
        ''' four notes reach from bit 0 to bit 11.
        ''' </summary>
        Public STATE_MON_AVG As RegisterClass     '_10_8_p
        Public STATE_MON_LPSEL As RegisterClass     '_11_10_p
        Public STATE_MON_VARS As RegisterClass     '_7_3_p
        Public STATE_MON_FSEL As RegisterClass     '_1_0_p
        Public TEMP_REF As RegisterClass     '_7_0_p
        Public TS_PULSE_MODE As RegisterClass     '_2_0_p
        ''' <summary>
        ''' PM_LP_OVERRIDE_2 spans 31..30, two bits; PM_LP_OVERRIDE_0 and _1 later span 31..16 and
        ''' 31..29.
        ''' </summary>
        Public PM_LP_OVERRIDE_2 As RegisterClass     '_31_30_p
        ''' <summary>
        ''' AUTO_CAL_NUM_AVG is one bit, 2..2, despite its name. LSFET_EN is two bits at 3..2,
        ''' PIP_NUM_AVG two bits at 4..3 and VDRVR_VCCIO_LOOP bit 5.
        ''' </summary>
        Public AUTO_CAL_NUM_AVG As RegisterClass     '_2_2_p
        Public LSFET_EN As RegisterClass     '_3_2_p
        Public PIP_NUM_AVG As RegisterClass     '_4_3_p
        Public VDRVR_VCCIO_LOOP As RegisterClass     '_5_5_p
        Public PIN_ALERT_CLEAR_DELAY As RegisterClass     '_3_0_p
        ''' <summary>
        ''' MDAC_OFFSET is three bits, 2..0; MDAC_OUT_SIGN_FORMAT is single bit 24.
        ''' </summary>
        Public MDAC_OFFSET As RegisterClass     '_2_0_p
        Public MDAC_OUT_SIGN_FORMAT As RegisterClass     '_24_24_p
        Public ATSEN_DVBE_TEMP_SCALE As RegisterClass     '_5_0_p
        ''' <summary>
        ''' The VRHOTN, PIN_ALERT, EXT_FAULT1, EXT_FAULT2, VR_EN2 and VR_EN3 IN_SEL selectors are
        ''' two bits each at 1..0; GP0_PAD_SEL and GP1_PAD_SEL are four bits at 3..0.
        ''' </summary>
        Public VRHOTN_IN_SEL As RegisterClass     '_1_0_p
        Public PIN_ALERT_IN_SEL As RegisterClass     '_1_0_p
        Public EXT_FAULT1_IN_SEL As RegisterClass     '_1_0_p
        Public EXT_FAULT2_IN_SEL As RegisterClass     '_1_0_p
        Public GP0_PAD_SEL As RegisterClass     '_3_0_p
        Public GP1_PAD_SEL As RegisterClass     '_3_0_p
        Public VR_EN2_IN_SEL As RegisterClass     '_1_0_p
        Public VR_EN3_IN_SEL As RegisterClass     '_1_0_p
        ''' <summary>
        ''' The PTAT_PWL_SLOPE fields for ATSEN, BTSEN, CTSEN and INT span 8..0, nine bits; the
        ''' BVIN, IIN, PI_IIN, PI_VIN and VIN PWL slopes span 7..0, eight bits.
        ''' </summary>
        Public ATSEN_PTAT_PWL_SLOPE As RegisterClass     '_8_0_p
        ''' <summary>
        ''' VR_HOT_INTRPT_MASK spans 3..0, four bits; VR_HOT_INTRPT_MASK_LP spans 3..1, three bits.
        ''' </summary>
        Public VR_HOT_INTRPT_MASK As RegisterClass     '_3_0_p
        Public VR_HOT_INTRPT_MASK_LP As RegisterClass     '_3_1_p
        Public BTSEN_DVBE_TEMP_SCALE As RegisterClass     '_5_0_p
        Public PIN_ALERT_WIDTH As RegisterClass     '_3_0_p
        ''' <summary>
        ''' Single bit 30.
        ''' </summary>
        Public WRITE_PROTECT As RegisterClass     '_30_30_p
        Public BTSEN_PTAT_PWL_SLOPE As RegisterClass     '_8_0_p
        ''' <summary>
        ''' HICCUP_SHUTDOWN_MASK_1_20 and SHUTDOWN_MASK_1_20 span 20..0, twenty-one bits, 2097152
        ''' codes.
        ''' </summary>
        Public HICCUP_SHUTDOWN_MASK_1_20 As RegisterClass     '_20_0_p
        Public CTSEN_DVBE_TEMP_SCALE As RegisterClass     '_5_0_p
        Public SHUTDOWN_MASK_1_20 As RegisterClass     '_20_0_p
        Public PIN_CATFAULT_LIMIT As RegisterClass     '_2_0_p
        Public PIN_WIN As RegisterClass     '_1_0_p
        ''' <summary>
        ''' DATA_RDY_WIN_LENGTH spans 19..12, eight bits; DATA_RDY_WIN_START further down spans
        ''' 7..0, also eight bits.
        ''' </summary>
        Public DATA_RDY_WIN_LENGTH As RegisterClass     '_19_12_p
        ''' <summary>
        ''' Two bits at 5..4; OPUS993_FW_SMBALERT_PATCH_EN later spans 4..2, three bits.
        ''' </summary>
        Public OPUS_993_SMBALERT_PAD_SEL As RegisterClass     '_5_4_p
        Public CTSEN_PTAT_PWL_SLOPE As RegisterClass     '_8_0_p
        ''' <summary>
        ''' DR_SLEEP_ENTRY_TIME and DR_SLEEP_EXIT_TIME are five bits each, 4..0.
        ''' </summary>
        Public DR_SLEEP_ENTRY_TIME As RegisterClass     '_4_0_p
        Public BVIN_PWL_SLOPE As RegisterClass     '_7_0_p
        Public DR_SLEEP_EXIT_TIME As RegisterClass     '_4_0_p
        Public IIN_PWL_SLOPE As RegisterClass     '_7_0_p
        Public PI_CAL_EN As RegisterClass     '_3_3_p
        Public INT_PTAT_PWL_SLOPE As RegisterClass     '_8_0_p
        ''' <summary>
        ''' PI_CAL_INTVL spans 2..0, three bits; PI_CAL_EN above is single bit 3, immediately above
        ''' that span.
        ''' </summary>
        Public PI_CAL_INTVL As RegisterClass     '_2_0_p
        Public PI_IIN_PWL_SLOPE As RegisterClass     '_7_0_p
        Public PI_VIN_PWL_SLOPE As RegisterClass     '_7_0_p
        Public VIN_PWL_SLOPE As RegisterClass     '_7_0_p
        ''' <summary>
        ''' VR_READY_PAD_SEL is three bits 2..0, PS4_EXIT_DELAY five bits 4..0 and DRVID_MODE four
        ''' bits 3..0.
        ''' </summary>
        Public VR_READY_PAD_SEL As RegisterClass     '_2_0_p
        Public PS4_EXIT_DELAY As RegisterClass     '_4_0_p
        Public DRVID_MODE As RegisterClass     '_3_0_p
        ''' <summary>
        ''' FAULT1_MASK_LP_0 spans 19..0, twenty bits, and FAULT2_MASK_LP_0 28..17, twelve bits, far
        ''' wider than the 4..2 spans of the FAULT1 and FAULT2 INTRPT_MASK_LP_0 fields.
        ''' </summary>
        Public FAULT1_MASK_LP_0 As RegisterClass     '_19_0_p
        Public FAULT2_MASK_LP_0 As RegisterClass     '_28_17_p
        ''' <summary>
        ''' I2C_EN_3V3 is bit 0, FW_APPSEL two bits 1..0, LSFET_EN_DRFAULT bit 1, DVBE_TEMP_NUM_AVG
        ''' four bits 3..0, ERR_RATIO_SEL bit 1 and IOUT_EVENT_COUNTER_EN_CFG bit 0.
        ''' </summary>
        Public I2C_EN_3V3 As RegisterClass     '_0_0_p
        Public FW_APPSEL As RegisterClass     '_1_0_p
        Public LSFET_EN_DRFAULT As RegisterClass     '_1_1_p
        Public DVBE_TEMP_NUM_AVG As RegisterClass     '_3_0_p
        Public ERR_RATIO_SEL As RegisterClass     '_1_1_p
        Public IOUT_EVENT_COUNTER_EN_CFG As RegisterClass     '_0_0_p
        ''' <summary>
        ''' TEMP_MAX and TEMP_MIN are full bytes, 7..0.
        ''' </summary>
        Public TEMP_MAX As RegisterClass     '_7_0_p
        Public FAST_NUM_AVG As RegisterClass     '_3_0_p
        ''' <summary>
        ''' LP_SHTDN_INTRPT_MASK spans 4..1, four bits. LP_SHTDWN_INTRPT_FLIP and
        ''' FH_SMBALERT_INTRPT_FLIP span 4..0, five bits, and SMB_ALERT_INTRPT_MASK_LP is bit 0.
        ''' </summary>
        Public LP_SHTDN_INTRPT_MASK As RegisterClass     '_4_1_p
        Public LP_SHTDWN_INTRPT_FLIP As RegisterClass     '_4_0_p
        Public SMB_ALERT_INTRPT_MASK_LP As RegisterClass     '_0_0_p
        Public FH_SMBALERT_INTRPT_FLIP As RegisterClass     '_4_0_p
        Public TEMP_MIN As RegisterClass     '_7_0_p
        ''' <summary>
        ''' DRIVER_ID_LOOP_EN at bit 6, DRIVER_ID_LOOP_SEL at bit 5 and DRIVER_ID_AVG_WINDOW at 4..0
        ''' tile bits 6..0 without overlap; a raw &amp;H45 would split into EN 1, SEL 0 and window 5
        ''' if all three share a word.
        ''' </summary>
        Public DRIVER_ID_LOOP_EN As RegisterClass     '_6_6_p
        Public DRIVER_ID_LOOP_SEL As RegisterClass     '_5_5_p
        Public DRIVER_ID_AVG_WINDOW As RegisterClass     '_4_0_p
        ''' <summary>
        ''' CH1_APC to CH7_APC are all single bit 22, declared apart from one another through this
        ''' run.
        ''' </summary>
        Public CH1_APC As RegisterClass     '_22_22_p
        ''' <summary>
        ''' SVID_REJECT_LATENCY is two bits at 11..10; the TEMP_SOURCE_TYPE fields are two bits at
        ''' 9..8.
        ''' </summary>
        Public SVID_REJECT_LATENCY As RegisterClass     '_11_10_p
        Public ATSEN_TEMP_SOURCE_TYPE As RegisterClass     '_9_8_p
        ''' <summary>
        ''' PIN_SRCSEL is bit 8; PIN_EST_LPSEL is two bits at 13..12.
        ''' </summary>
        Public PIN_SRCSEL As RegisterClass     '_8_8_p
        Public BTSEN_TEMP_SOURCE_TYPE As RegisterClass     '_9_8_p
        Public PIN_EST_LPSEL As RegisterClass     '_13_12_p
        Public CH2_APC As RegisterClass     '_22_22_p
        ''' <summary>
        ''' FAULT1 and FAULT2 each have FLIP at bit 2, SEL at 1..0 and DRIVE_EN at bit 4, leaving
        ''' bit 3 unnamed in either set.
        ''' </summary>
        Public FAULT1_FLIP As RegisterClass     '_2_2_p
        Public FAULT1_SEL As RegisterClass     '_1_0_p
        Public FAULT1_DRIVE_EN As RegisterClass     '_4_4_p
        Public FAULT2_FLIP As RegisterClass     '_2_2_p
        Public FAULT2_SEL As RegisterClass     '_1_0_p
        Public FAULT2_DRIVE_EN As RegisterClass     '_4_4_p
        Public CH3_APC As RegisterClass     '_22_22_p
        ''' <summary>
        ''' Fourteen bits, 13..0, 16384 codes.
        ''' </summary>
        Public LC_AUTOTUNE As RegisterClass     '_13_0_p
        Public CH4_APC As RegisterClass     '_22_22_p
        Public CH5_APC As RegisterClass     '_22_22_p
        Public CH6_APC As RegisterClass     '_22_22_p
        ''' <summary>
        ''' FW_EVENT_COUNTER_ACTIVATE_OTP spans 9..0, ten bits, while FW_EVENT_COUNTER_ACTIVATE
        ''' later is single bit 0.
        ''' </summary>
        Public FW_EVENT_COUNTER_ACTIVATE_OTP As RegisterClass     '_9_0_p
        ''' <summary>
        ''' PRE_OOVP_EN at bit 2, MDAC_IN_UNSIGNED_FORMAT at 1, MDAC_NEG_IGNORE at 0, MDAC_EN at 4
        ''' and PRDY_EN at 5 are all single bits.
        ''' </summary>
        Public PRE_OOVP_EN As RegisterClass     '_2_2_p
        Public MDAC_IN_UNSIGNED_FORMAT As RegisterClass     '_1_1_p
        Public MDAC_NEG_IGNORE As RegisterClass     '_0_0_p
        Public MDAC_EN As RegisterClass     '_4_4_p
        Public PRDY_EN As RegisterClass     '_5_5_p
        Public CH7_APC As RegisterClass     '_22_22_p
        ''' <summary>
        ''' VID_PAR_LPSEL at 3..2 and VID_PAR_SRSEL at 7..6 are two bits each; VID_PAR_PSEL later is
        ''' three bits, 6..4.
        ''' </summary>
        Public VID_PAR_LPSEL As RegisterClass     '_3_2_p
        Public VID_PAR_SRSEL As RegisterClass     '_7_6_p
        Public LM_MODE_FAULT_EN As RegisterClass     '_7_7_p
        ''' <summary>
        ''' SVIO_CLK_FLIP is bit 0 and SVIO_DATA_FLIP bit 1; CATFAULT_OOVP_EN also notes bit 1 and
        ''' VALERTN_FLIP bit 3.
        ''' </summary>
        Public SVIO_CLK_FLIP As RegisterClass     '_0_0_p
        Public SVIO_DATA_FLIP As RegisterClass     '_1_1_p
        ''' <summary>
        ''' Two bits at 6..5.
        ''' </summary>
        Public PIP_IIN_DIDV As RegisterClass     '_6_5_p
        Public CATFAULT_OOVP_EN As RegisterClass     '_1_1_p
        Public VALERTN_FLIP As RegisterClass     '_3_3_p
        Public CTSEN_TEMP_SOURCE_TYPE As RegisterClass     '_9_8_p
        ''' <summary>
        ''' IIN_MEAS_TYPE is bit 7, MDAC_IMON_SEL two bits 4..3 and PMB_MODE_EN five bits 4..0.
        ''' </summary>
        Public IIN_MEAS_TYPE As RegisterClass     '_7_7_p
        Public MDAC_IMON_SEL As RegisterClass     '_4_3_p
        Public PMB_MODE_EN As RegisterClass     '_4_0_p
        ''' <summary>
        ''' The pin drive and flip controls are single bits: PIN_ALERT_DRIVE_EN 3, VR_HOT_DRIVE_EN
        ''' 1, DEBUG_EN 0, VR_READY_FLIP 2, VR_READY_DRIVE_EN 1, PIN_ALERT_INT_FLIP 1,
        ''' PIN_ALERT_INT_SEL 0 and VR_HOT_INT_FLIP 3. VR_HOT_INT_SEL is two bits, 1..0.
        ''' </summary>
        Public PIN_ALERT_DRIVE_EN As RegisterClass     '_3_3_p
        Public VR_HOT_DRIVE_EN As RegisterClass     '_1_1_p
        Public DEBUG_EN As RegisterClass     '_0_0_p
        Public VR_READY_FLIP As RegisterClass     '_2_2_p
        Public VR_READY_DRIVE_EN As RegisterClass     '_1_1_p
        Public PIN_ALERT_INT_FLIP As RegisterClass     '_1_1_p
        Public PIN_ALERT_INT_SEL As RegisterClass     '_0_0_p
        ''' <summary>
        ''' Five bits, 4..0.
        ''' </summary>
        Public PIN_FAULT_INTRPT_MASK As RegisterClass     '_4_0_p
        Public VR_HOT_INT_FLIP As RegisterClass     '_3_3_p
        Public VR_HOT_INT_SEL As RegisterClass     '_1_0_p
        ''' <summary>
        ''' MODE_SHUTDOWN_FAULT is two bits 6..5, NPH_MAX_ACTIVE_UPDATE_EN a byte 7..0,
        ''' OSRATE_ACTIVE_UPDATE_EN five bits 4..0 and PMBUS_SRC_SEL two bits 1..0. VR_RDY_MODE_SEL
        ''' is bit 1 and VR_RDY_OUT_SEL bit 0.
        ''' </summary>
        Public MODE_SHUTDOWN_FAULT As RegisterClass     '_6_5_p
        Public NPH_MAX_ACTIVE_UPDATE_EN As RegisterClass     '_7_0_p
        Public OSRATE_ACTIVE_UPDATE_EN As RegisterClass     '_4_0_p
        Public PMBUS_SRC_SEL As RegisterClass     '_1_0_p
        Public VR_RDY_MODE_SEL As RegisterClass     '_1_1_p
        Public VR_RDY_OUT_SEL As RegisterClass     '_0_0_p
        ''' <summary>
        ''' The PTAT_0C_CODE fields for ATSEN, BTSEN, CTSEN and INT span 24..16, nine bits, 512
        ''' codes, the same width as the PTAT_MIN_CODE fields at 8..0.
        ''' </summary>
        Public ATSEN_PTAT_0C_CODE As RegisterClass     '_24_16_p
        ''' <summary>
        ''' MDAC_SHIFT is six bits at 13..8; PIP_CAL_BYPASS two bits at 3..2.
        ''' </summary>
        Public MDAC_SHIFT As RegisterClass     '_13_8_p
        Public PIP_CAL_BYPASS As RegisterClass     '_3_2_p
        Public BTSEN_PTAT_0C_CODE As RegisterClass     '_24_16_p
        Public VID_PAR_PSEL As RegisterClass     '_6_4_p
        Public CTSEN_PTAT_0C_CODE As RegisterClass     '_24_16_p
        ''' <summary>
        ''' Three bits, 2..0.
        ''' </summary>
        Public PS4_EXIT_SWITCH_DELAY As RegisterClass     '_2_0_p
        Public VID_PAR_1 As RegisterClass     '_4_0_p
        Public VID_PAR_2 As RegisterClass     '_4_0_p
        Public INT_PTAT_0C_CODE As RegisterClass     '_24_16_p
        ''' <summary>
        ''' SVID_CLK50_EN_OVERRIDE is bit 5, PIN_ALERT_FLIP bit 0, IIN_MEAS_EN bit 1,
        ''' PS4_ANA_MODE_EN bit 0 and VCCIO_EN bit 3.
        ''' </summary>
        Public SVID_CLK50_EN_OVERRIDE As RegisterClass     '_5_5_p
        Public PIN_ALERT_FLIP As RegisterClass     '_0_0_p
        Public IIN_MEAS_EN As RegisterClass     '_1_1_p
        Public PS4_ANA_MODE_EN As RegisterClass     '_0_0_p
        Public VCCIO_EN As RegisterClass     '_3_3_p
        ''' <summary>
        ''' HICCUP_SHUTDOWN_MASK_0 spans 15..0 and HICCUP_SHUTDOWN_MASK_1 31..16, so the two halves
        ''' together cover all 32 bits; SHUTDOWN_MASK_0 and _1 split the same way.
        ''' </summary>
        Public HICCUP_SHUTDOWN_MASK_0 As RegisterClass     '_15_0_p
        Public SHUTDOWN_MASK_0 As RegisterClass     '_15_0_p
        Public HICCUP_SHUTDOWN_MASK_1 As RegisterClass     '_31_16_p
        Public SHUTDOWN_MASK_1 As RegisterClass     '_31_16_p
        ''' <summary>
        ''' VDRVR_EN is bit 2, VIN_CLEAR_FAULTS_EN bit 0, VR_HOT_SEL bit 2, VR_HOT_FLIP bit 4 and
        ''' XV_OVERRIDE_EN bit 3.
        ''' </summary>
        Public VDRVR_EN As RegisterClass     '_2_2_p
        Public VIN_CLEAR_FAULTS_EN As RegisterClass     '_0_0_p
        Public VR_HOT_SEL As RegisterClass     '_2_2_p
        Public VR_HOT_FLIP As RegisterClass     '_4_4_p
        Public XV_OVERRIDE_EN As RegisterClass     '_3_3_p
        ''' <summary>
        ''' The three XV_PINSET MEAS fields are nine bits each: PINSET1 at 19..11, PINSET2 at 28..20
        ''' and PINSET3 at 9..1. PINSET1 and PINSET2 are adjacent, while bit 10 separates PINSET3
        ''' from PINSET1.
        ''' </summary>
        Public XV_PINSET1_MEAS As RegisterClass     '_19_11_p
        Public XV_PINSET2_MEAS As RegisterClass     '_28_20_p
        Public XV_PINSET3_MEAS As RegisterClass     '_9_1_p
        Public FAULT1_MASK_0 As RegisterClass     '_15_2_p
        Public FAULT1_MASK_1 As RegisterClass     '_28_3_p
        Public FAULT2_MASK_0 As RegisterClass     '_13_11_p
        Public FAULT2_MASK_1 As RegisterClass     '_26_0_p
        ''' <summary>
        ''' PM_LP_OVERRIDE_0 is sixteen bits 31..16; PM_LP_OVERRIDE_1 three bits 31..29.
        ''' </summary>
        Public PM_LP_OVERRIDE_0 As RegisterClass     '_31_16_p
        Public PM_LP_OVERRIDE_1 As RegisterClass     '_31_29_p
        ''' <summary>
        ''' VENDOR_ID and PROD_ID are sixteen bits 15..0, PROD_DATE_CODE sixteen bits 31..16,
        ''' LOT_CODE a full 32 bits 31..0 and PROD_REV a byte.
        ''' </summary>
        Public VENDOR_ID As RegisterClass     '_15_0_p
        Public PROD_ID As RegisterClass     '_15_0_p
        Public PROD_DATE_CODE As RegisterClass     '_31_16_p
        Public LOT_CODE As RegisterClass     '_31_0_p
        Public PROD_REV As RegisterClass     '_7_0_p
        ''' <summary>
        ''' Three bits at 4..2. FORCE_VDIO_POL is two bits 4..3, FORCE_VDIO_EN bit 2 and VID_I2C_SEL
        ''' two bits 1..0.
        ''' </summary>
        Public OPUS993_FW_SMBALERT_PATCH_EN As RegisterClass     '_4_2_p
        Public FORCE_VDIO_POL As RegisterClass     '_4_3_p
        Public FORCE_VDIO_EN As RegisterClass     '_2_2_p
        Public VID_I2C_SEL As RegisterClass     '_1_0_p
        ''' <summary>
        ''' UC_BIF_CMD_MOD_EN at 25..0, 26 bits, UC_BIF_PAYL_MOD_EN at 28..26, 3 bits, and
        ''' UC_BIF_ACK_MOD_EN at 31..29, 3 bits, tile a full 32-bit word without gaps: 26 + 3 + 3 =
        ''' 32.
        ''' </summary>
        Public UC_BIF_CMD_MOD_EN As RegisterClass     '_25_0_p
        Public UC_BIF_PAYL_MOD_EN As RegisterClass     '_28_26_p
        Public UC_BIF_ACK_MOD_EN As RegisterClass     '_31_29_p
        ''' <summary>
        ''' UC_BIF_ALERT_MOD_EN and UC_BIF_INT_EXEC_MOD_EN share the 31..29 span of the ACK field.
        ''' UC_BIF_RDBK_MOD_EN spans 31..17, fifteen bits, and UC_BIF_SETREGADR_MOD_EN 31..24, eight
        ''' bits.
        ''' </summary>
        Public UC_BIF_ALERT_MOD_EN As RegisterClass     '_31_29_p
        ''' <summary>
        ''' FRM_DET_WIN_START at 4..0 and FRM_DET_WIN_STOP at 9..5 are adjacent five-bit fields
        ''' covering 9..0; CMD_IN_PROG_WIN_START and _STOP use the same split.
        ''' </summary>
        Public FRM_DET_WIN_START As RegisterClass     '_4_0_p
        Public UC_BIF_INT_EXEC_MOD_EN As RegisterClass     '_31_29_p
        Public UC_BIF_RDBK_MOD_EN As RegisterClass     '_31_17_p
        Public FRM_DET_WIN_STOP As RegisterClass     '_9_5_p
        Public UC_BIF_SETREGADR_MOD_EN As RegisterClass     '_31_24_p
        ''' <summary>
        ''' Single bit 0.
        ''' </summary>
        Public BIF_EXT_EXEC_MOD_EN As RegisterClass     '_0_0_p
        Public CMD_IN_PROG_WIN_START As RegisterClass     '_4_0_p
        Public CMD_IN_PROG_WIN_STOP As RegisterClass     '_9_5_p
        ''' <summary>
        ''' XV_SPS_ADDR3 and XV_SPS_ADDR2 span 14..8, seven bits, and XV_SPS_ADDR1 spans 6..0, seven
        ''' bits, so ADDR1 and ADDR2 fit side by side with bit 7 between them.
        ''' </summary>
        Public XV_SPS_ADDR3 As RegisterClass     '_14_8_p
        ''' <summary>
        ''' WDT_CFG is two bits 1..0; WDT_CLK_HIGH_ENABLE is bit 3.
        ''' </summary>
        Public WDT_CFG As RegisterClass     '_1_0_p
        Public WDT_CLK_HIGH_ENABLE As RegisterClass     '_3_3_p
        ''' <summary>
        ''' I2C_INTERRUPT_MASK is thirteen bits 12..0, USE_TRIM_XV_SADDR bit 3 and
        ''' I2C_RESYNC_ON_START bit 15.
        ''' </summary>
        Public I2C_INTERRUPT_MASK As RegisterClass     '_12_0_p
        Public USE_TRIM_XV_SADDR As RegisterClass     '_3_3_p
        Public I2C_RESYNC_ON_START As RegisterClass     '_15_15_p
        ''' <summary>
        ''' SVID_CMD_MASK is a byte, SVID_PMBUS_SEL two bits 1..0 and XV_VADDR_OFFSET four bits
        ''' 3..0.
        ''' </summary>
        Public SVID_CMD_MASK As RegisterClass     '_7_0_p
        Public SVID_PMBUS_SEL As RegisterClass     '_1_0_p
        Public XV_VADDR_OFFSET As RegisterClass     '_3_0_p
        Public DATA_RDY_WIN_START As RegisterClass     '_7_0_p
        Public SADDR_BASE As RegisterClass     '_6_0_p
        ''' <summary>
        ''' Two bits, 1..0.
        ''' </summary>
        Public XV_ALTBOOT_SEL As RegisterClass     '_1_0_p
        Public XV_SPS_ADDR1 As RegisterClass     '_6_0_p
        Public XV_SPS_ADDR2 As RegisterClass     '_14_8_p
        ''' <summary>
        ''' NVM_PMB_SADDR is seven bits 6..0; XV_SADDR_OVERRIDE four bits 3..0.
        ''' </summary>
        Public NVM_PMB_SADDR As RegisterClass     '_6_0_p
        Public XV_SADDR_OVERRIDE As RegisterClass     '_3_0_p
        Public VID_PAR_3 As RegisterClass     '_9_0_p
        Public MFR_MODEL_39_32 As RegisterClass     '_7_0_p
        Public PIN_MAX As RegisterClass     '_1_0_p
        Public MFR_MODEL_31_16 As RegisterClass     '_15_0_p
        Public MFR_MODEL_15_0 As RegisterClass     '_15_0_p
        Public MFR_ID As RegisterClass     '_7_0_p
        Public MFR_LOCATION As RegisterClass     '_7_0_p

        Public MFR_REVISION As RegisterClass     '_7_0_p
        Public VID_PAR_4 As RegisterClass     '_9_5_p
        Public FAULT1_PAD_SEL As RegisterClass     '_5_4_p
        Public FAULT2_PAD_SEL As RegisterClass     '_5_4_p
        Public IMON_PAD_SEL As RegisterClass     '_5_4_p
        Public IMON_FLIP As RegisterClass     '_2_2_p
        Public IMON_DRIVE_EN As RegisterClass     '_6_6_p
        Public GP0_DRIVE_EN As RegisterClass     '_4_4_p
        Public GP1_DRIVE_EN As RegisterClass     '_4_4_p
        Public PIN_ALERT_PAD_SEL As RegisterClass     '_3_2_p
        Public VRHOTN_PAD_SEL As RegisterClass     '_1_0_p
        Public DRIVER_ID_LATCH As RegisterClass     '_7_7_p
        ''' <summary>
        ''' The CFG copies are HP at bit 2, TORRITIX at bit 1 and POL at bit 0. The TRIM copies run
        ''' the other way: HP at 4, TORRITIX at 5, POL at 6.
        ''' </summary>
        Public PMB_HP_EN_CFG As RegisterClass     '_2_2_p
        Public PMB_TORRITIX_EN_CFG As RegisterClass     '_1_1_p
        Public PMB_POL_EN_CFG As RegisterClass     '_0_0_p
        Public PS4_OUT_LOOP_EN As RegisterClass     '_6_6_p
        Public GBL_SPARE_CFG3_0 As RegisterClass     '_0_0_p
        Public GBL_SPARE_CFG4_0 As RegisterClass     '_0_0_p
        Public GBL_SPARE_CFG5_0 As RegisterClass     '_0_0_p
        Public GBL_SPARE_CFG6_0 As RegisterClass     '_0_0_p
        Public USER_DATA_00 As RegisterClass     '_0_0_p
        Public USER_DATA_01 As RegisterClass     '_0_0_p
        Public LP0_VOUT_MAX As RegisterClass     '_11_0_d16_min1100   '1.1V
        Public LP0_VID_SETTING As RegisterClass     '_10_0_p_min0270_max1100
        Public LP0_PWR_STATE As RegisterClass     '_2_0_p_min0
        Public LP0_OFFSET As RegisterClass     '_4_0_p
        Public LP0_MULT_VR_CONF As RegisterClass     '_1_0_p
        Public LP0_DVID_SR_SLOW_SEL As RegisterClass     '_5_0_p
        Public LP0_PIN_ALERT_THR As RegisterClass     '_7_4_d24   '96A
        Public LP0_WP0 As RegisterClass     '_31_0_p
        Public LP0_WP1 As RegisterClass     '_31_0_p
        Public LP0_WP2 As RegisterClass     '_31_0_p
        Public LP0_WP3 As RegisterClass     '_31_0_p
        Public LP0_WP4 As RegisterClass     '_31_0_p
        Public LP0_IVID1_VID As RegisterClass     '_14_0_d20_min270_max1500
        Public LP0_IVID1_CUR As RegisterClass     '_7_0_d5_min125_max2435         ''125A ~ 2435A
        Public LP0_IVID2_VID As RegisterClass     '_14_0_d20_min270_max1500
        Public LP0_IVID2_CUR As RegisterClass     '_7_0_d5_min125_max2435
        Public LP0_IVID3_VID As RegisterClass     '_14_0_d20_min270_max1500
        Public LP0_IVID3_CUR As RegisterClass     '_7_0_d5_min125_max2435
        Public LP0_HILO_RD_CLR_SEND_BYTE As RegisterClass     '_7_0_p
        Public LP0_PHASE As RegisterClass     '_7_0_p
        Public LP0_SVID_PMB_VOUT_SRC_SEL As RegisterClass     '_3_0_p
        Public LP0_VID_I2C_SR_MODE As RegisterClass     '_4_4_p
        Public LP0_FORCE_MPWM_DATA As RegisterClass     '_7_0_p
        Public LP0_FORCE_DUTY As RegisterClass     '_15_0_p
        Public LP0_FORCE_DUTY_EN As RegisterClass     '_4_4_p
        Public LP0_PWM_FORCE_SOURCE As RegisterClass     '_31_0_p
        Public LP0_PWM_FAST_HIZ_FORCE As RegisterClass     '_10_4_p
        Public LP0_HILO_MARK_SEL As RegisterClass     '_31_26_p
        Public LP0_IPH_PHASE_SEL As RegisterClass     '_7_4_p
        Public LP0_FSW_INTRPT_SEL As RegisterClass     '_9_8_p
        Public LP0_TEST_OSP_CUR_VSENP_EN As RegisterClass     '_4_4_p
        Public LP0_TEST_OSP_CUR_VSENN_EN As RegisterClass     '_5_5_p
        Public LP0_SS_SM_V_TRIG_VALUE As RegisterClass     '_10_0_p
        Public LP0_SS_SM_V_TRIG_CMP As RegisterClass     '_11_11_p
        Public LP0_SS_SM_V_TRIG_SEL As RegisterClass     '_3_3_p
        Public LP0_FORCE_MPWM_EN As RegisterClass     '_3_3_p
        Public LP0_SS_SM_ST_TRIG_NEXT As RegisterClass     '_15_8_p
        Public LP0_SS_SM_ST_TRIG_STATE As RegisterClass     '_7_3_p
        Public LP0_SS_SM_ST_TRIG_QUAL As RegisterClass     '_1_0_p
        Public LP0_PFM_FORCE_TON_SCALE As RegisterClass     '_14_0_p
        Public LP0_PD_CAL_MASK As RegisterClass     '_8_6_p
        Public LP0_PD_CAL_MODE_START As RegisterClass     '_4_4_p
        Public LP0_CLR_VMAX_SEND_BYTE As RegisterClass     '_7_0_p
        Public LP0_CLR_VMIN_SEND_BYTE As RegisterClass     '_7_0_p
        Public LP0_CLR_IOUT_SEND_BYTE As RegisterClass     '_7_0_p
        Public LP0_CLR_IOUT_AND_VOUT_SEND_BYTE As RegisterClass     '_7_0_p
        Public LP0_HILO_START_SEND_BYTE As RegisterClass     '_7_0_p
        Public LP0_HILO_STOP_SEND_BYTE As RegisterClass     '_7_0_p
        Public LP0_PIN_ALERT_RST_SEND_BYTE As RegisterClass     '_7_0_p
        Public LP0_SVID_RESET_SEND_BYTE As RegisterClass     '_7_0_p
        Public LP0_EPDS_RESET_SEND_BYTE As RegisterClass     '_7_0_p
        Public LP1_VOUT_MAX As RegisterClass     '_11_0_d16_min1100
        Public LP1_VID_SETTING As RegisterClass     '_10_0_p_min0270_max1100
        Public LP1_PWR_STATE As RegisterClass     '_2_0_p_min0
        Public LP1_OFFSET As RegisterClass     '_4_0_p
        Public LP1_MULT_VR_CONF As RegisterClass     '_1_0_p
        Public LP1_DVID_SR_SLOW_SEL As RegisterClass     '_5_0_p
        Public LP1_PIN_ALERT_THR As RegisterClass     '_7_4_d24
        Public LP1_WP0 As RegisterClass     '_31_0_p
        Public LP1_WP1 As RegisterClass     '_31_0_p
        Public LP1_WP2 As RegisterClass     '_31_0_p
        Public LP1_WP3 As RegisterClass     '_31_0_p
        Public LP1_WP4 As RegisterClass     '_31_0_p
        Public LP1_IVID1_VID As RegisterClass     '_14_0_d20_min270_max1500
        Public LP1_IVID1_CUR As RegisterClass     '_7_0_d5_min125_max2435
        Public LP1_IVID2_VID As RegisterClass     '_14_0_d20_min270_max1500
        Public LP1_IVID2_CUR As RegisterClass     '_7_0_d5_min125_max2435
        Public LP1_IVID3_VID As RegisterClass     '_14_0_d20_min270_max1500
        Public LP1_IVID3_CUR As RegisterClass     '_7_0_d5_min125_max2435
        Public LP1_HILO_RD_CLR_SEND_BYTE As RegisterClass     '_7_0_p
        Public LP1_PHASE As RegisterClass     '_7_0_p
        Public LP1_SVID_PMB_VOUT_SRC_SEL As RegisterClass     '_3_0_p
        Public LP1_VID_I2C_SR_MODE As RegisterClass     '_4_4_p
        Public LP1_FORCE_MPWM_DATA As RegisterClass     '_7_0_p
        Public LP1_FORCE_DUTY As RegisterClass     '_15_0_p
        Public LP1_FORCE_DUTY_EN As RegisterClass     '_4_4_p
        Public LP1_PWM_FORCE_SOURCE As RegisterClass     '_31_0_p
        Public LP1_PWM_FAST_HIZ_FORCE As RegisterClass     '_10_4_p
        Public LP1_HILO_MARK_SEL As RegisterClass     '_31_26_p
        Public LP1_IPH_PHASE_SEL As RegisterClass     '_7_4_p
        Public LP1_FSW_INTRPT_SEL As RegisterClass     '_9_8_p
        Public LP1_TEST_OSP_CUR_VSENP_EN As RegisterClass     '_4_4_p
        Public LP1_TEST_OSP_CUR_VSENN_EN As RegisterClass     '_5_5_p
        Public LP1_SS_SM_V_TRIG_VALUE As RegisterClass     '_10_0_p
        Public LP1_SS_SM_V_TRIG_CMP As RegisterClass     '_11_11_p
        Public LP1_SS_SM_V_TRIG_SEL As RegisterClass     '_3_3_p
        Public LP1_FORCE_MPWM_EN As RegisterClass     '_3_3_p
        Public LP1_SS_SM_ST_TRIG_NEXT As RegisterClass     '_15_8_p
        Public LP1_SS_SM_ST_TRIG_STATE As RegisterClass     '_7_3_p
        Public LP1_SS_SM_ST_TRIG_QUAL As RegisterClass     '_1_0_p
        Public LP1_PFM_FORCE_TON_SCALE As RegisterClass     '_14_0_p
        Public LP1_PD_CAL_MASK As RegisterClass     '_8_6_p
        Public LP1_PD_CAL_MODE_START As RegisterClass     '_4_4_p
        Public LP1_CLR_VMAX_SEND_BYTE As RegisterClass     '_7_0_p
        Public LP1_CLR_VMIN_SEND_BYTE As RegisterClass     '_7_0_p
        Public LP1_CLR_IOUT_SEND_BYTE As RegisterClass     '_7_0_p
        Public LP1_CLR_IOUT_AND_VOUT_SEND_BYTE As RegisterClass     '_7_0_p
        Public LP1_HILO_START_SEND_BYTE As RegisterClass     '_7_0_p
        Public LP1_HILO_STOP_SEND_BYTE As RegisterClass     '_7_0_p
        Public LP1_PIN_ALERT_RST_SEND_BYTE As RegisterClass     '_7_0_p
        Public LP1_SVID_RESET_SEND_BYTE As RegisterClass     '_7_0_p
        Public LP2_VOUT_MAX As RegisterClass     '_11_0_d16_min1100
        Public LP2_VID_SETTING As RegisterClass     '_10_0_p_min0270_max1100
        Public LP2_PWR_STATE As RegisterClass     '_2_0_p_min0
        Public LP2_OFFSET As RegisterClass     '_4_0_p
        Public LP2_MULT_VR_CONF As RegisterClass     '_1_0_p
        Public LP2_DVID_SR_SLOW_SEL As RegisterClass     '_5_0_p
        Public LP2_PIN_ALERT_THR As RegisterClass     '_7_4_d24
        Public LP2_WP0 As RegisterClass     '_31_0_p
        Public LP2_WP1 As RegisterClass     '_31_0_p
        Public LP2_WP2 As RegisterClass     '_31_0_p
        Public LP2_WP3 As RegisterClass     '_31_0_p
        Public LP2_WP4 As RegisterClass     '_31_0_p
        Public LP2_IVID1_VID As RegisterClass     '_14_0_d20_min270_max1500
        Public LP2_IVID1_CUR As RegisterClass     '_7_0_d5_min125_max2435
        Public LP2_IVID2_VID As RegisterClass     '_14_0_d20_min270_max1500
        Public LP2_IVID2_CUR As RegisterClass     '_7_0_d5_min125_max2435
        Public LP2_IVID3_VID As RegisterClass     '_14_0_d20_min270_max1500
        Public LP2_IVID3_CUR As RegisterClass     '_7_0_d5_min125_max2435
        Public LP2_HILO_RD_CLR_SEND_BYTE As RegisterClass     '_7_0_p
        Public LP2_PHASE As RegisterClass     '_7_0_p
        Public LP2_SVID_PMB_VOUT_SRC_SEL As RegisterClass     '_3_0_p
        Public LP2_VID_I2C_SR_MODE As RegisterClass     '_4_4_p
        Public LP2_FORCE_MPWM_DATA As RegisterClass     '_7_0_p
        Public LP2_FORCE_DUTY As RegisterClass     '_15_0_p
        Public LP2_FORCE_DUTY_EN As RegisterClass     '_4_4_p
        Public LP2_PWM_FORCE_SOURCE As RegisterClass     '_31_0_p
        Public LP2_PWM_FAST_HIZ_FORCE As RegisterClass     '_10_4_p
        Public LP2_HILO_MARK_SEL As RegisterClass     '_31_26_p
        Public LP2_IPH_PHASE_SEL As RegisterClass     '_7_4_p
        Public LP2_FSW_INTRPT_SEL As RegisterClass     '_9_8_p
        Public LP2_TEST_OSP_CUR_VSENP_EN As RegisterClass     '_4_4_p
        Public LP2_TEST_OSP_CUR_VSENN_EN As RegisterClass     '_5_5_p
        Public LP2_SS_SM_V_TRIG_VALUE As RegisterClass     '_10_0_p
        Public LP2_SS_SM_V_TRIG_CMP As RegisterClass     '_11_11_p
        Public LP2_SS_SM_V_TRIG_SEL As RegisterClass     '_3_3_p
        Public LP2_FORCE_MPWM_EN As RegisterClass     '_3_3_p
        Public LP2_SS_SM_ST_TRIG_NEXT As RegisterClass     '_15_8_p
        Public LP2_SS_SM_ST_TRIG_STATE As RegisterClass     '_7_3_p
        Public LP2_SS_SM_ST_TRIG_QUAL As RegisterClass     '_1_0_p
        Public LP2_PFM_FORCE_TON_SCALE As RegisterClass     '_14_0_p
        Public LP2_HILO_START_SEND_BYTE As RegisterClass     '_7_0_p
        Public LP2_HILO_STOP_SEND_BYTE As RegisterClass     '_7_0_p
        Public LP2_PIN_ALERT_RST_SEND_BYTE As RegisterClass     '_7_0_p
        Public LP2_SVID_RESET_SEND_BYTE As RegisterClass     '_7_0_p
        Public LP3_PWR_STATE As RegisterClass     '_2_0_p
        Public LP3_PIN_ALERT_THR As RegisterClass     '_7_4_d24
        Public LP3_HILO_RD_CLR_SEND_BYTE As RegisterClass     '_7_0_p
        Public LPD_HILO_MARK_SEL As RegisterClass     '_31_28_p
        Public LP3_PIN_ALERT_RST_SEND_BYTE As RegisterClass     '_7_0_p
        Public TS_TEST_TSADC_OFFS_EXPECTED As RegisterClass     '_10_0_p
        Public TS_TEST_TSADC_GAIN_EXPECTED As RegisterClass     '_10_0_p
        Public IS_TEST_DNL_MASK As RegisterClass     '_7_0_p
        Public IS_TEST_EEC_O As RegisterClass     '_6_6_p
        Public MDAC_REF_DIG_FORCE_DIN As RegisterClass     '_9_0_p
        Public RAMP_GEN_MIN_CNT As RegisterClass     '_10_0_p
        Public IS_TEST_OFFS_EXPECTED As RegisterClass     '_13_0_p
        Public IS_TEST_GAIN_EXPECTED As RegisterClass     '_11_0_p
        Public VS_TEST_OFFS_EXPECTED As RegisterClass     '_13_0_p
        Public VS_TEST_GAIN_EXPECTED As RegisterClass     '_11_0_p
        Public VS_TEST_DNL_MASK As RegisterClass     '_5_0_p
        Public TS_TEST_TSADC_DNL_MASK As RegisterClass     '_7_0_p
        Public RAMP_DLY_TIME As RegisterClass     '_4_0_p
        Public RAMP_GEN_MAX_CNT As RegisterClass     '_10_0_p
        Public TMUXA_SEL As RegisterClass     '_7_0_p
        Public TMUXB_SEL As RegisterClass     '_7_0_p
        Public TBUS_SEL As RegisterClass     '_5_0_p
        Public TBUS_SUBBLK As RegisterClass     '_4_0_p
        Public TBUS_BLK As RegisterClass     '_7_0_p
        Public I2C_CLK_50MHZ_EN As RegisterClass     '_5_5_p
        Public TMUXA_BLK As RegisterClass     '_7_0_p
        Public TMUXA_SUBBLK As RegisterClass     '_4_0_p
        Public TMUXB_BLK As RegisterClass     '_7_0_p
        Public TMUXB_SUBBLK As RegisterClass     '_4_0_p
        Public TMUX_SEL_ANA As RegisterClass     '_23_16_p
        Public RAMP_GEN_DWELL_CNT As RegisterClass     '_11_0_p
        Public VS_TEST_GAIN_LIMIT As RegisterClass     '_5_0_p
        Public VS_TEST_OFFS_LIMIT As RegisterClass     '_5_0_p
        Public FORCE_IS_PS4_ENTRY As RegisterClass     '_2_2_p
        Public FORCE_IS_PS4_EXIT As RegisterClass     '_1_1_p
        Public IS_TEST_GAIN_LIMIT As RegisterClass     '_4_0_p
        Public IS_TEST_OFFS_LIMIT As RegisterClass     '_5_0_p
        Public IS_TEST_OFFS_AVG_LEN As RegisterClass     '_5_0_p
        Public TS_TEST_TSADC_GAIN_LIMIT As RegisterClass     '_5_0_p
        Public TS_TEST_TSADC_OFFS_LIMIT As RegisterClass     '_5_0_p
        Public DV_DVADC_MEAS_SEL As RegisterClass     '_4_4_p
        Public VS_TEST_DNL_AVG_LEN As RegisterClass     '_20_16_p
        Public VS_TEST_DNL_LIMIT As RegisterClass     '_12_8_p
        Public VS_TEST_GAIN_AVG_LEN As RegisterClass     '_20_16_p
        Public VS_TEST_MODE As RegisterClass     '_1_0_p
        Public VS_TEST_OFFS_AVG_LEN As RegisterClass     '_20_16_p
        Public TMUX_ANA_MODE_3V3 As RegisterClass     '_6_6_p
        Public IS_TEST_GAIN_AVG_LEN As RegisterClass     '_20_16_p
        Public IS_TEST_DNL_LIMIT As RegisterClass     '_12_8_p
        Public IS_TEST_DNL_AVG_LEN As RegisterClass     '_20_16_p
        Public IS_TEST_COMP_SEL_IB As RegisterClass     '_5_4_p
        Public IS_TEST_COMP_EN_O As RegisterClass     '_7_7_p
        Public FORCE_ALL_HI As RegisterClass     '_8_8_p
        Public FORCE_ALL_LO As RegisterClass     '_9_9_p
        Public TS_TEST_TSADC_DNL_AVG_LEN As RegisterClass     '_20_16_p
        Public TS_TSADC_MEAS_SEL As RegisterClass     '_13_13_p
        Public TS_TEST_TSADC_GAIN_AVG_LEN As RegisterClass     '_20_16_p
        Public TS_TEST_TSIDAC_DNL_AVG_LEN As RegisterClass     '_20_16_p
        Public TS_TEST_TSADC_OFFS_AVG_LEN As RegisterClass     '_20_16_p
        Public TS_TEST_TSIDAC_DNL_LIMIT As RegisterClass     '_12_8_p
        Public TS_TEST_TSADC_DNL_LIMIT As RegisterClass     '_12_8_p
        Public TS_TEST_MODE As RegisterClass     '_1_0_p
        Public TS_TEST_P1P2_SEL As RegisterClass     '_3_3_p
        Public DNL_MUX As RegisterClass     '_0_0_p
        Public DVBE_TEST_DITHER_SEL As RegisterClass     '_4_3_p
        Public XV_INMUX_TEST_SEL As RegisterClass     '_6_4_p
        Public IS_TEST_MODE As RegisterClass     '_1_0_p
        Public IS_TEST_COMP_LIMIT As RegisterClass     '_4_0_p
        Public IS_FORCE_PS4_ENTRY_SWITCH As RegisterClass     '_2_2_p
        Public IS_FORCE_PS4_EXIT_SWITCH As RegisterClass     '_1_1_p
        Public IS_FORCE_IREFBUF As RegisterClass     '_0_0_p
        Public TMUX_BLK_ANA As RegisterClass     '_23_16_p
        Public FORCE_ALL_IN As RegisterClass     '_30_29_p
        Public TEST_STEP As RegisterClass     '_31_0_p
        Public ADC_NUM_AVG As RegisterClass     '_3_0_p
        Public DVBE_TEST_INMUX_SEL As RegisterClass     '_6_5_p
        Public PI_FORCE_CHOP_CURR_MIR As RegisterClass     '_1_1_p
        Public PI_FORCE_CHOP_ADC As RegisterClass     '_0_0_p
        Public REF_DIG_TARGET As RegisterClass     '_9_0_p
        Public ADC_AVG_EN As RegisterClass     '_2_2_p
        Public TS_TEST_TSADC_AZ_O As RegisterClass     '_5_5_p
        Public ADC_TEST_MODE As RegisterClass     '_13_11_p
        Public ATE_VREF_ADJ_DIS As RegisterClass     '_16_16_p
        Public DEGLITCH_BYPASS_IB As RegisterClass     '_12_10_p
        Public TS_TEST_TSADC_EN As RegisterClass     '_4_4_p
        Public TEST_STEP_EN As RegisterClass     '_31_31_p
        Public SM_TEST_MODE As RegisterClass     '_1_0_p
        Public XV_CONFIG_TEST_EN As RegisterClass     '_7_7_p
        Public RAMP_GEN_TYPE As RegisterClass     '_10_10_p
        Public RAMP_GEN_START_MODE As RegisterClass     '_9_9_p
        Public IS_TEST_DAC_EN As RegisterClass     '_5_5_p
        Public RAMP_GEN_START As RegisterClass     '_19_19_p
        Public RAMP_GEN_ONE_SHOT As RegisterClass     '_21_21_p
        Public VS_TEST_P1P2_SEL As RegisterClass     '_6_6_p
        Public TS_TEST_TSIDAC_EN As RegisterClass     '_3_3_p
        Public RAMP_GEN_ARM As RegisterClass     '_20_20_p
        Public PWMWIN_TRACK_TEST As RegisterClass     '_31_31_p
        Public PWMWIN_TRACK_FORCE As RegisterClass     '_30_30_p
        Public MDAC_REF_DIG_RAMP_SEL As RegisterClass     '_18_18_p
        Public MDAC_REF_DIG_FORCE_EN As RegisterClass     '_17_17_p
        Public VS_TEST_DAC_EN As RegisterClass     '_7_7_p
        Public SP_TEST_CP_BIST_EN_O As RegisterClass     '_0_0_p
        Public APB_RD_SHADOW_REG0 As RegisterClass     '_31_0_p
        Public APB_RD_SHADOW_REG1 As RegisterClass     '_31_0_p
        Public APB_RD_SHADOW_REG2 As RegisterClass     '_31_0_p
        Public APB_RD_SHADOW_REG3 As RegisterClass     '_31_0_p
        Public APB_RD_SHADOW_REG4 As RegisterClass     '_31_0_p
        Public APB_RD_SHADOW_REG5 As RegisterClass     '_31_0_p
        Public APB_RD_SHADOW_REG6 As RegisterClass     '_31_0_p
        Public APB_RD_SHADOW_REG7 As RegisterClass     '_31_0_p
        Public APB_RD_SHADOW_REG8 As RegisterClass     '_31_0_p
        Public APB_RD_SHADOW_REG9 As RegisterClass     '_31_0_p
        Public APB_RD_SHADOW_REG10 As RegisterClass     '_31_0_p
        Public APB_RD_SHADOW_REG11 As RegisterClass     '_31_0_p
        Public APB_RD_SHADOW_REG12 As RegisterClass     '_31_0_p
        Public APB_RD_SHADOW_REG13 As RegisterClass     '_31_0_p
        Public APB_RD_SHADOW_REG14 As RegisterClass     '_31_0_p
        Public APB_RD_SHADOW_REG15 As RegisterClass     '_31_0_p
        Public APB_RD_SHADOW_REG16 As RegisterClass     '_31_0_p
        Public APB_RD_SHADOW_REG17 As RegisterClass     '_31_0_p
        Public APB_RD_SHADOW_REG18 As RegisterClass     '_31_0_p
        Public APB_RD_SHADOW_REG19 As RegisterClass     '_31_0_p
        Public APB_RD_SHADOW_REG20 As RegisterClass     '_31_0_p
        Public SET_REG_ADR As RegisterClass     '_7_0_p
        Public REG_PASSWORD As RegisterClass     '_31_24_p
        Public TRIM_PASSWORD As RegisterClass     '_23_16_p
        Public NVM_PASSWORD As RegisterClass     '_15_8_p
        Public SVID_PASSWORD As RegisterClass     '_7_0_p
        Public CGEN_RESET_SEND_BYTE As RegisterClass     '_7_0_p
        Public CLR_FAULTS_SEND_BYTE As RegisterClass     '_7_0_p
        Public ERR_FAULT_CLR_SEND_BYTE As RegisterClass     '_7_0_p
        Public EST_CLR_SEND_BYTE As RegisterClass     '_7_0_p
        Public PH_FAULT_CLR_SEND_BYTE As RegisterClass     '_7_0_p
        Public VS_INTEG_RESET_SEND_BYTE As RegisterClass     '_7_0_p
        Public UPLOAD_SEND_BYTE As RegisterClass     '_7_0_p
        Public DOWNLOAD_SEND_BYTE As RegisterClass     '_7_0_p
        Public UPLOAD_TRIM_SEND_BYTE As RegisterClass     '_7_0_p
        Public UPLOAD_CFG_SEND_BYTE As RegisterClass     '_7_0_p
        Public SEND_BYTE_SPARE_0 As RegisterClass     '_7_0_p
        Public SEND_BYTE_SPARE_1 As RegisterClass     '_7_0_p
        Public SEND_BYTE_SPARE_2 As RegisterClass     '_7_0_p
        Public SEND_BYTE_SPARE_3 As RegisterClass     '_7_0_p
        Public SEND_BYTE_SPARE_4 As RegisterClass     '_7_0_p
        Public SEND_BYTE_SPARE_5 As RegisterClass     '_7_0_p
        Public SEND_BYTE_SPARE_6 As RegisterClass     '_7_0_p
        Public SEND_BYTE_SPARE_7 As RegisterClass     '_7_0_p
        Public SEND_BYTE_SPARE_8 As RegisterClass     '_7_0_p
        Public SEND_BYTE_SPARE_9 As RegisterClass     '_7_0_p
        Public SEND_BYTE_SPARE_A As RegisterClass     '_7_0_p
        Public SEND_BYTE_SPARE_B As RegisterClass     '_7_0_p
        Public SEND_BYTE_SPARE_C As RegisterClass     '_7_0_p
        Public SEND_BYTE_SPARE_D As RegisterClass     '_7_0_p
        Public SEND_BYTE_SPARE_E As RegisterClass     '_7_0_p
        Public CLEAR_IMAX_ALERT_SEND_BYTE As RegisterClass     '_7_0_p
        Public MBIST_RAM1_CTRL As RegisterClass     '_3_0_p
        Public MBIST_RAM2_CTRL As RegisterClass     '_3_0_p
        Public MBIST_ROM_CTRL As RegisterClass     '_3_0_p
        Public MBIST_RAM_DEBUG As RegisterClass     '_17_0_p
        Public MBIST_ROM_DEBUG As RegisterClass     '_17_0_p
        Public MBIST_RAM_HOLD_CNT_PRESET_MSBS As RegisterClass     '_31_30_p
        Public MBIST_CLK_SEL As RegisterClass     '_20_20_p
        Public MBIST_TM_EN As RegisterClass     '_0_0_p
        Public IS_TEST_COMP_EXPECTED As RegisterClass     '_2_0_p
        Public MBIST_AT_SPEED_SEL As RegisterClass     '_18_18_p
        Public MBIST_CLK_DIV_SEL As RegisterClass     '_19_19_p
        Public MBIST_RAM_HOLD_CNT_PRESET As RegisterClass     '_21_20_p
        Public MBIST_ROM_HOLD_CNT_PRESET As RegisterClass     '_21_20_p
        Public CH1_PWM_FORCE_HI_BIF As RegisterClass     '_0_0_p
        Public CH2_PWM_FORCE_HI_BIF As RegisterClass     '_0_0_p
        Public CH3_PWM_FORCE_HI_BIF As RegisterClass     '_0_0_p
        Public CH4_PWM_FORCE_HI_BIF As RegisterClass     '_0_0_p
        Public CH5_PWM_FORCE_HI_BIF As RegisterClass     '_0_0_p
        Public CH6_PWM_FORCE_HI_BIF As RegisterClass     '_0_0_p
        Public CH7_PWM_FORCE_HI_BIF As RegisterClass     '_0_0_p
        Public CH1_PWM_FORCE_LO_BIF As RegisterClass     '_1_1_p
        Public CH2_PWM_FORCE_LO_BIF As RegisterClass     '_1_1_p
        Public CH3_PWM_FORCE_LO_BIF As RegisterClass     '_1_1_p
        Public CH4_PWM_FORCE_LO_BIF As RegisterClass     '_1_1_p
        Public CH5_PWM_FORCE_LO_BIF As RegisterClass     '_1_1_p
        Public CH6_PWM_FORCE_LO_BIF As RegisterClass     '_1_1_p
        Public CH7_PWM_FORCE_LO_BIF As RegisterClass     '_1_1_p
        Public PAD_GP0_CTRL_SEL As RegisterClass     '_1_0_p
        Public PAD_GP1_CTRL_SEL As RegisterClass     '_1_0_p
        Public PAD_GP0_CTRL_OVERRIDE As RegisterClass     '_2_2_p
        Public PAD_GP1_CTRL_OVERRIDE As RegisterClass     '_2_2_p
        Public IOUT_DUTY_WINDOW1 As RegisterClass     '_27_18_p
        Public IOUT_EVENT_WINDOW1 As RegisterClass     '_9_0_p
        Public IOUT_AVG_WINDOW1 As RegisterClass     '_10_7_p
        Public IOUT_M_DIV_2_TRIG_DIS1 As RegisterClass     '_6_6_p
        Public IOUT_DUTY_WINDOW2 As RegisterClass     '_27_18_p
        Public IOUT_EVENT_WINDOW2 As RegisterClass     '_9_0_p
        Public IOUT_AVG_WINDOW2 As RegisterClass     '_10_7_p
        Public IOUT_M_DIV_2_TRIG_DIS2 As RegisterClass     '_6_6_p
        Public IOUT_DUTY_WINDOW3 As RegisterClass     '_27_18_p
        Public IOUT_EVENT_WINDOW3 As RegisterClass     '_9_0_p
        Public IOUT_AVG_WINDOW3 As RegisterClass     '_10_7_p
        Public IOUT_M_DIV_2_TRIG_DIS3 As RegisterClass     '_6_6_p
        Public IOUT_ALERT_THRESH1 As RegisterClass     '_31_16_p
        Public IOUT_ALERT_THRESH2 As RegisterClass     '_31_16_p
        Public IOUT_ALERT_THRESH3 As RegisterClass     '_31_16_p
        Public IOUT_EVENT_COUNTER_EN As RegisterClass     '_0_0_p
        Public IOUT_ALERT_MASK1 As RegisterClass     '_1_1_p
        Public IOUT_ALERT_MASK2 As RegisterClass     '_2_2_p
        Public IOUT_ALERT_MASK3 As RegisterClass     '_3_3_p
        Public EVENT_COUNTER_LOOP_SEL As RegisterClass     '_1_1_p

        Public FW_OR_HW_FAULT_SEL_CTRL As RegisterClass     '_1_1_p
        Public PAD_OUT_CTRL_DIS As RegisterClass     '_0_0_p
        Public GBL_SPARE_CTRL As RegisterClass     '_11_0_p
        Public TS_DV_TSIDAC_MEAS_SEL As RegisterClass     '_12_12_p
        Public SVIO_FORCE_CTRL As RegisterClass     '_11_0_p
        Public IADC_SRC_SEL As RegisterClass   '_31_25_p
        Public PMB_PASSWORD As RegisterClass   '_31_16_p
        Public ATE_SLAVE_ADDR_OVERRIDE As RegisterClass   '_13_13_p
        Public ATE_SLAVE_ADDR As RegisterClass   '_6_0_p
        Public DV_TEST_DVADC_EN As RegisterClass     '_3_3_p
        Public DV_TEST_DVADC_DNL_AVG_LEN As RegisterClass     '_20_16_p
        Public DV_TEST_DVADC_DNL_LIMIT As RegisterClass     '_12_8_p
        Public DV_TEST_DVADC_DNL_MASK As RegisterClass     '_7_0_p
        Public DV_TEST_DVADC_GAIN_EXPECTED As RegisterClass     '_10_0_p
        Public DV_TEST_DVADC_GAIN_LIMIT As RegisterClass     '_5_0_p
        Public DV_TEST_DVADC_OFFS_EXPECTED As RegisterClass     '_13_0_p
        Public DV_TEST_DVADC_OFFS_LIMIT As RegisterClass     '_5_0_p

        Public FW_EVENT_COUNTER_ACTIVATE As RegisterClass     '_0_0_p
        Public DV_TEST_DVADC_GAIN_AVG_LEN As RegisterClass     '_20_16_p
        Public DV_TEST_DVADC_OFFS_AVG_LEN As RegisterClass     '_20_16_p
        Public DV_TEST_MODE As RegisterClass     '_8_8_p
        Public DV_TEST_OS_SEL_O As RegisterClass     '_4_4_p
        Public DV_TEST_P1P2_SEL As RegisterClass     '_5_5_p
        Public CH1_IADC_ATE_GAIN1 As RegisterClass     '_26_25_p
        Public CH2_IADC_ATE_GAIN1 As RegisterClass     '_26_25_p
        Public CH3_IADC_ATE_GAIN1 As RegisterClass     '_26_25_p
        Public CH4_IADC_ATE_GAIN1 As RegisterClass     '_26_25_p
        Public CH5_IADC_ATE_GAIN1 As RegisterClass     '_26_25_p
        Public CH6_IADC_ATE_GAIN1 As RegisterClass     '_29_28_p
        Public CH7_IADC_ATE_GAIN1 As RegisterClass     '_13_12_p
        Public XV_ATE_OFFSET As RegisterClass     '_31_29_s
        Public CH1_IADC_ATE_GAIN2 As RegisterClass     '_24_23_p
        Public CH2_IADC_ATE_GAIN2 As RegisterClass     '_24_23_p
        Public CH3_IADC_ATE_GAIN2 As RegisterClass     '_24_23_p
        Public CH4_IADC_ATE_GAIN2 As RegisterClass     '_24_23_p
        Public CH5_IADC_ATE_GAIN2 As RegisterClass     '_24_23_p
        Public CH6_IADC_ATE_GAIN2 As RegisterClass     '_27_26_p
        Public CH7_IADC_ATE_GAIN2 As RegisterClass     '_15_14_p
        Public XV_GAIN_SCALE As RegisterClass     '_10_8_s
        Public CH1_IADC_ATE_GAIN3 As RegisterClass     '_22_21_p
        Public CH2_IADC_ATE_GAIN3 As RegisterClass     '_22_21_p
        Public CH3_IADC_ATE_GAIN3 As RegisterClass     '_22_21_p
        Public CH4_IADC_ATE_GAIN3 As RegisterClass     '_22_21_p
        Public CH5_IADC_ATE_GAIN3 As RegisterClass     '_22_21_p
        Public CH6_IADC_ATE_GAIN3 As RegisterClass     '_25_24_p
        Public ATSEN_DVBE_ATE_GAIN As RegisterClass     '_14_0_p
        Public CH7_IADC_ATE_GAIN3 As RegisterClass     '_17_16_p
        Public SPARE_TRIM0 As RegisterClass     '_31_30_s
        Public SPARE_TRIM1 As RegisterClass     '_29_28_s
        Public ATSEN_PTAT_ATE_GAIN As RegisterClass     '_14_0_p
        Public ATSEN_DVBE_ATE_OFFSET As RegisterClass     '_26_14_p
        Public ATSEN_PTAT_ATE_OFFSET As RegisterClass     '_26_14_p
        Public BTSEN_DVBE_ATE_OFFSET As RegisterClass     '_26_14_p
        Public BTSEN_PTAT_ATE_OFFSET As RegisterClass     '_26_14_p
        Public CTSEN_DVBE_ATE_OFFSET As RegisterClass     '_26_14_p
        Public CTSEN_PTAT_ATE_OFFSET As RegisterClass     '_26_14_p
        Public BVIN_ATE_OFFSET As RegisterClass     '_26_14_p
        Public INT_PTAT_ATE_OFFSET As RegisterClass     '_26_14_p
        Public LP0_VS_ADC_GAIN_TRIM As RegisterClass     '_7_0_s
        Public LP1_VS_ADC_GAIN_TRIM As RegisterClass     '_7_0_s

        Public PI_IIN_ATE_OFFSET As RegisterClass     '_26_14_p
        Public PI_VIN_ATE_OFFSET As RegisterClass     '_26_14_p
        Public VREF_TCOMP1 As RegisterClass     '_8_3_s
        Public VREF_TCOMP2 As RegisterClass     '_11_7_s
        Public VREF_TEMP_REF As RegisterClass     '_22_15_s
        Public VREF_TEMP_REF_TC2 As RegisterClass     '_26_23_s
        Public LP2_VS_ADC_GAIN_TRIM As RegisterClass     '_7_0_s
        Public VIN_ATE_OFFSET As RegisterClass     '_26_14_p
        Public BOND_OPTION As RegisterClass     '_2_0_s
        Public LO_PTAT_TRIM As RegisterClass     '_12_8_s
        Public VREF_TRIM As RegisterClass     '_22_16_s
        Public LO_CLK_TRIM_COARSE_200MHZ As RegisterClass     '_6_4_s
        Public LO_CLK_TRIM_FINE As RegisterClass     '_31_27_s
        Public SP_CP_CELL_SEL_O As RegisterClass     '_18_16_s
        Public SP_VDD_SLEEP_TRIM_O As RegisterClass     '_14_12_s
        Public SP_CP_REF_TRIM_O As RegisterClass     '_9_8_s
        Public SP_REG_LO_TRIM_O As RegisterClass     '_11_9_s
        Public SP_REGA_TRIM_O As RegisterClass     '_11_9_s
        Public BG_NOTCH_EN As RegisterClass     '_0_0_s
        Public BTSEN_DVBE_ATE_GAIN As RegisterClass     '_14_0_p
        Public BG_VPTAT_TRIM As RegisterClass     '_9_4_s                '9_6 before
        Public IS_DEM_EN_O As RegisterClass     '_3_3_s
        Public BTSEN_PTAT_ATE_GAIN As RegisterClass     '_14_0_p
        Public LP0_VS_ADC_OFFSET_TRIM As RegisterClass     '_8_8_s
        Public PIN_EST_EN As RegisterClass     '_28_28_s
        Public BVIN_ATE_GAIN As RegisterClass     '_23_22_p
        Public LP1_VS_ADC_OFFSET_TRIM As RegisterClass     '_8_8_s
        Public CTSEN_DVBE_ATE_GAIN As RegisterClass     '_14_0_p
        Public LP2_VS_ADC_OFFSET_TRIM As RegisterClass     '_8_8_s
        Public CTSEN_PTAT_ATE_GAIN As RegisterClass     '_14_0_p
        Public TS_TSIDAC_TRIM_O As RegisterClass     '_21_16_s
        Public INT_PTAT_ATE_GAIN As RegisterClass     '_14_0_p
        Public SP_REG_VDD_TRIM_O As RegisterClass     '_18_16_s
        Public XV_MODE As RegisterClass     '_31_31_p
        Public PI_IIN_ATE_GAIN As RegisterClass     '_26_15_p
        Public VS0_OS_TRIM_BIF As RegisterClass     '_8_0_s
        Public PI_VIN_ATE_GAIN As RegisterClass     '_26_15_p
        Public VS1_OS_TRIM_BIF As RegisterClass     '_8_0_s
        Public TS_TSADC_DEM_EN_O As RegisterClass     '_10_8_s
        Public VIN_ATE_GAIN As RegisterClass     '_26_15_p
        Public VS2_OS_TRIM_BIF As RegisterClass     '_8_0_s
        Public TS_TSIDAC_DEM_EN_O As RegisterClass     '_14_12_s
        Public XV_ATE_GAIN As RegisterClass     '_30_26_p
        Public LO_CLK_TRIM_COARSE_20MHZ As RegisterClass     '_20_16_s
        Public PMBUS_REVISION As RegisterClass     '_31_16_p
        Public XV_SADDR_BASE_TRIM As RegisterClass     '_13_10_s
        Public PMB_PAGE_EN As RegisterClass     '_0_0_p
        Public SVID_SLAVE_DISABLE_CONTROL As RegisterClass     '_31_0_p
        Public MFR_DATE_31_16 As RegisterClass     '_31_16_p
        Public MFR_DATE_15_0 As RegisterClass     '_15_0_p
        Public IC_SERIAL_31_16 As RegisterClass     '_31_16_p
        Public IC_SERIAL_15_0 As RegisterClass     '_15_0_p
        Public CONFIG_NUM As RegisterClass     '_15_0_p
        Public ATSEN_DVBE_TEMP_TRIM_ATE As RegisterClass     '_27_15_p
        Public BTSEN_DVBE_TEMP_TRIM_ATE As RegisterClass     '_27_15_p
        Public CTSEN_DVBE_TEMP_TRIM_ATE As RegisterClass     '_27_15_p
        Public IIN_ATE_OFFSET As RegisterClass     '_26_14_p
        Public IIN_ATE_GAIN As RegisterClass     '_26_14_p
        Public LP0_IS_CM_REFRESH As RegisterClass     '_29_29_s
        Public LP1_IS_CM_REFRESH As RegisterClass     '_29_29_s
        Public LP2_IS_CM_REFRESH As RegisterClass     '_29_29_s
        Public DV_DEM_BYPASS_O As RegisterClass     '_15_14_s
        Public VERSION_OPTION As RegisterClass     '_8_8_p
        Public CH1_IADC_ATE_OFFSET1 As RegisterClass     '_26_16_p
        Public CH2_IADC_ATE_OFFSET1 As RegisterClass     '_26_16_p
        Public CH3_IADC_ATE_OFFSET1 As RegisterClass     '_26_16_p
        Public CH4_IADC_ATE_OFFSET1 As RegisterClass     '_26_16_p
        Public CH5_IADC_ATE_OFFSET1 As RegisterClass     '_26_16_p
        Public CH6_IADC_ATE_OFFSET1 As RegisterClass     '_26_16_p
        Public CH7_IADC_ATE_OFFSET1 As RegisterClass     '_22_12_p
        Public CH1_IADC_ATE_OFFSET2 As RegisterClass     '_27_17_p
        Public CH2_IADC_ATE_OFFSET2 As RegisterClass     '_27_17_p
        Public SW_REV As RegisterClass     '_31_16_p
        Public TIMESTAMP As RegisterClass     '_15_0_p
        Public CPUS_BOOT_DESCRIPTOR As RegisterClass     '_31_0_p
        Public CH3_IADC_ATE_OFFSET2 As RegisterClass     '_27_17_p
        Public CH4_IADC_ATE_OFFSET2 As RegisterClass     '_27_17_p
        Public CH5_IADC_ATE_OFFSET2 As RegisterClass     '_27_17_p
        Public CH6_IADC_ATE_OFFSET2 As RegisterClass     '_27_17_p
        Public CH7_IADC_ATE_OFFSET2 As RegisterClass     '_23_13_p
        Public CH1_IADC_ATE_OFFSET3 As RegisterClass     '_26_16_p
        Public CH2_IADC_ATE_OFFSET3 As RegisterClass     '_26_16_p
        Public CH3_IADC_ATE_OFFSET3 As RegisterClass     '_26_16_p
        Public CH4_IADC_ATE_OFFSET3 As RegisterClass     '_26_16_p
        Public CH5_IADC_ATE_OFFSET3 As RegisterClass     '_26_16_p
        Public CH6_IADC_ATE_OFFSET3 As RegisterClass     '_26_16_p
        Public CH7_IADC_ATE_OFFSET3 As RegisterClass     '_22_12_p
        Public BIF_EXTRA_TRIM As RegisterClass     '_4_0_p
        Public USER_PASSWORD_TRIM As RegisterClass     '_19_12_p
        Public SPARE_TRIM4 As RegisterClass     '_10_0_p
        Public PMB_HP_EN_TRIM As RegisterClass     '_4_4_p
        Public PMB_TORRITIX_EN_TRIM As RegisterClass     '_5_5_p
        Public PMB_POL_EN_TRIM As RegisterClass     '_6_6_p
        Public SVID_RESET_EN As RegisterClass     '_7_7_p
        Public HOPUS_FW_EN As RegisterClass     '_5_4_p
        Public PAGE_RESTORE_EN As RegisterClass     '_7_7_p
        Public PAGE_RESTORE_SEL As RegisterClass     '_6_0_p
        Public LP0_FH_FAULT_0 As RegisterClass     '_31_0_p
        Public LP0_FH_FAULT_1 As RegisterClass     '_31_0_p
        Public LP0_FH_FAULT_2 As RegisterClass     '_31_0_p
        Public LP0_FH_FAULT_3 As RegisterClass     '_31_0_p
        Public LP0_FH_FAULT_4 As RegisterClass     '_31_0_p
        Public LP0_FH_FAULT_5 As RegisterClass     '_31_0_p
        Public LP0_FH_FAULT_INT_0 As RegisterClass     '_0_0_p
        Public LP0_FH_FAULT_INT_1 As RegisterClass     '_1_1_p
        Public LP0_FH_FAULT_INT_2 As RegisterClass     '_2_2_p
        Public LP0_DUTY_AVG As RegisterClass     '_11_0_s
        Public LP0_STATUS_BYTE As RegisterClass     '_7_0_p
        Public LP0_STATUS_CML As RegisterClass     '_7_0_p
        Public LP0_STATUS_INPUT As RegisterClass     '_7_0_p
        Public LP0_STATUS_IOUT As RegisterClass     '_7_0_p
        Public LP0_STATUS_MFR_SPECIFIC As RegisterClass     '_7_0_p
        Public LP0_STATUS_OTHER As RegisterClass     '_7_0_p
        Public LP0_STATUS_TEMPERATURE As RegisterClass     '_7_0_p
        Public LP0_STATUS_VOUT As RegisterClass     '_7_0_p
        Public LP0_STATUS_WORD As RegisterClass     '_15_0_p
        Public LP0_HI_MARK As RegisterClass     '_31_16_p
        Public LP0_LO_MARK As RegisterClass     '_31_16_p
        Public LP0_IIN_FAST As RegisterClass     '_31_16_p
        Public LP0_IIN_SLOW As RegisterClass     '_31_16_p
        Public LP0_IIN_PMBUS As RegisterClass     '_15_7_p
        Public LP0_IOUT_FAST As RegisterClass     '_15_7_p
        Public LP0_IOUT_SLOW As RegisterClass     '_15_7_p
        Public LP0_IOUT_PMBUS As RegisterClass     '_15_7_p
        Public LP0_IPH_FAST As RegisterClass     '_15_7_p
        Public LP0_IPH_SLOW As RegisterClass     '_15_7_p
        Public LP0_VOUT_FAST As RegisterClass     '_11_0_p
        Public LP0_VOUT_SLOW As RegisterClass     '_11_0_p
        Public LP0_VOUT_PMBUS As RegisterClass     '_10_0_p
        Public LP0_VIN_FAST As RegisterClass     '_10_0_p
        Public LP0_VIN_SLOW As RegisterClass     '_10_0_p
        Public LP0_VIN_PMBUS As RegisterClass     '_10_0_p
        Public LP0_JOUT_ACCUM As RegisterClass     '_31_16_p
        Public LP0_SV_TEMP As RegisterClass     '_7_0_p
        Public LP0_TEMP_ZONE As RegisterClass     '_2_1_p
        Public LP0_POUT_PMBUS As RegisterClass     '_15_7_p
        Public LP0_SV_JOUT As RegisterClass     '_31_16_p
        Public LP0_STAT1 As RegisterClass     '_31_0_p
        Public LP0_STAT2 As RegisterClass     '_31_1_p
        Public LP0_LSTRD_STAT2 As RegisterClass     '_31_1_p
        Public LP0_OUTP_VOLT As RegisterClass     '_31_16_p
        Public LP0_DLY_WINDOW_ON As RegisterClass     '_24_24_p
        Public LP0_PREEMPT_ON As RegisterClass     '_16_16_p
        Public LP0_SET_VID_FASTSLOW As RegisterClass     '_25_25_p
        Public LP0_WP1_WRITTEN As RegisterClass     '_1_1_p
        Public LP0_WP2_WRITTEN As RegisterClass     '_2_2_p
        Public LP0_WP3_WRITTEN As RegisterClass     '_3_3_p
        Public LP0_WP4_WRITTEN As RegisterClass     '_4_4_p
        Public LP0_DIV_BY_0 As RegisterClass     '_16_16_p
        Public LP0_PIN_ALERT_ON_COMPARE As RegisterClass     '_18_18_p
        Public LP0_PIN_ALERT_OFF_COMPARE As RegisterClass     '_19_19_p
        Public LP0_SETPS0_1 As RegisterClass     '_6_6_p
        Public LP0_PS0 As RegisterClass     '_2_0_p
        Public LP0_PS1 As RegisterClass     '_2_0_p
        Public LP0_PS2 As RegisterClass     '_2_0_p
        Public LP0_PS3 As RegisterClass     '_2_0_p
        Public LP0_PS4 As RegisterClass     '_2_0_p
        Public LP0_WP0_WRITTEN As RegisterClass     '_0_0_p
        Public LP0_XV_SVADDR As RegisterClass     '_6_0_p
        Public LP0_DVID_SR_SLOW As RegisterClass     '_5_0_p
        Public LP0_PIN_PMBUS As RegisterClass     '_15_7_p
        Public LP0_TEMP As RegisterClass     '_15_7_p
        Public LP0_DUTY As RegisterClass     '_11_0_p
        Public LP0_VCCIO As RegisterClass     '_15_7_p
        Public LP0_VCCIO_ON As RegisterClass     '_0_0_p
        Public LP0_VDRVR As RegisterClass     '_15_7_p
        Public LP0_VDRVR_ON As RegisterClass     '_0_0_p
        Public LP0_POUT_FAST As RegisterClass     '_15_7_p
        Public LP0_POUT_SLOW As RegisterClass     '_15_7_p
        Public LP0_OOVP_FIXED_THR_HP As RegisterClass     '_8_3_p_min1.1V_max1.5V
        Public LP0_VOUT_UV_FAULT_LIMIT_HP As RegisterClass     '_4_4_p
        Public LP0_IOUT_OC_FAULT_LIMIT_HP As RegisterClass     '_3_3_p
        Public LP0_OCP_ITOT_FAST_PS0_HP As RegisterClass     '_12_1_p_min75A_max290A
        Public LP0_OCP_ITOT_FAST_PS1_HP As RegisterClass     '_12_1_p_min75A_max290A
        Public LP0_OCP_ITOT_FAST_PS2_HP As RegisterClass     '_12_1_p_min75A_max290A
        Public LP0_OCP_ITOT_FAST_PS3_HP As RegisterClass     '_12_1_p_min75A_max290A
        Public LP0_OCP_ITOT_SLOW_PS0_HP As RegisterClass     '_12_1_p_min75A_max290A
        Public LP0_OCP_ITOT_SLOW_PS1_HP As RegisterClass     '_12_1_p_min75A_max290A
        Public LP0_OCP_ITOT_SLOW_PS2_HP As RegisterClass     '_12_1_p_min75A_max290A
        Public LP0_OCP_ITOT_SLOW_PS3_HP As RegisterClass     '_12_1_p_min75A_max290A
        Public LP0_VOUT_MIN_HILO As RegisterClass     '_11_0_p
        Public LP0_VOUT_MAX_HILO As RegisterClass     '_11_0_p
        Public LP0_VOUT_AT_IOUT_MAX_HILO As RegisterClass     '_11_0_p
        Public EPDS_AVERAGE_EFFICIENY As RegisterClass     '_6_0_p
        Public EPDS_PEAK_EFFICIENY As RegisterClass     '_6_0_p
        Public EPDS_MISC_STATUS As RegisterClass     '_7_0_p
        Public VBOOT_VID_TEMP As RegisterClass     '_9_0_p
        Public VBOOT_VID_STARTUP As RegisterClass     '_9_0_p
        Public LP1_FH_FAULT_0 As RegisterClass     '_31_0_p
        Public LP1_FH_FAULT_1 As RegisterClass     '_31_0_p
        Public LP1_FH_FAULT_2 As RegisterClass     '_31_0_p
        Public LP1_FH_FAULT_3 As RegisterClass     '_31_0_p
        Public LP1_FH_FAULT_4 As RegisterClass     '_31_0_p
        Public LP1_FH_FAULT_5 As RegisterClass     '_31_0_p
        Public LP1_FH_FAULT_INT_0 As RegisterClass     '_0_0_p
        Public LP1_FH_FAULT_INT_1 As RegisterClass     '_1_1_p
        Public LP1_FH_FAULT_INT_2 As RegisterClass     '_2_2_p
        Public LP1_DUTY_AVG As RegisterClass     '_11_0_s
        Public LP1_STATUS_BYTE As RegisterClass     '_7_0_p
        Public LP1_STATUS_CML As RegisterClass     '_7_0_p
        Public LP1_STATUS_INPUT As RegisterClass     '_7_0_p
        Public LP1_STATUS_IOUT As RegisterClass     '_7_0_p
        Public LP1_STATUS_MFR_SPECIFIC As RegisterClass     '_7_0_p
        Public LP1_STATUS_OTHER As RegisterClass     '_7_0_p
        Public LP1_STATUS_TEMPERATURE As RegisterClass     '_7_0_p
        Public LP1_STATUS_VOUT As RegisterClass     '_7_0_p
        Public LP1_STATUS_WORD As RegisterClass     '_15_0_p
        Public LP1_HI_MARK As RegisterClass     '_31_16_p
        Public LP1_LO_MARK As RegisterClass     '_31_16_p
        Public LP1_IIN_FAST As RegisterClass     '_31_16_p
        Public LP1_IIN_SLOW As RegisterClass     '_31_16_p
        Public LP1_IIN_PMBUS As RegisterClass     '_15_7_p
        Public LP1_IOUT_FAST As RegisterClass     '_15_7_p
        Public LP1_IOUT_SLOW As RegisterClass     '_15_7_p
        Public LP1_IOUT_PMBUS As RegisterClass     '_15_7_p
        Public LP1_IPH_FAST As RegisterClass     '_15_7_p
        Public LP1_IPH_SLOW As RegisterClass     '_15_7_p
        Public LP1_VOUT_FAST As RegisterClass     '_11_0_p
        Public LP1_VOUT_SLOW As RegisterClass     '_11_0_p
        Public LP1_VOUT_PMBUS As RegisterClass     '_10_0_p
        Public LP1_VIN_FAST As RegisterClass     '_10_0_p
        Public LP1_VIN_SLOW As RegisterClass     '_10_0_p
        Public LP1_VIN_PMBUS As RegisterClass     '_10_0_p
        Public LP1_JOUT_ACCUM As RegisterClass     '_31_16_p
        Public LP1_SV_TEMP As RegisterClass     '_7_0_p
        Public LP1_TEMP_ZONE As RegisterClass     '_2_1_p
        Public LP1_POUT_PMBUS As RegisterClass     '_15_7_p
        Public LP1_SV_JOUT As RegisterClass     '_31_16_p
        Public LP1_STAT1 As RegisterClass     '_31_0_p
        Public LP1_STAT2 As RegisterClass     '_31_1_p
        Public LP1_LSTRD_STAT2 As RegisterClass     '_31_1_p
        Public LP1_OUTP_VOLT As RegisterClass     '_31_16_p
        Public LP1_DLY_WINDOW_ON As RegisterClass     '_24_24_p
        Public LP1_PREEMPT_ON As RegisterClass     '_16_16_p
        Public LP1_SET_VID_FASTSLOW As RegisterClass     '_25_25_p
        Public LP1_WP1_WRITTEN As RegisterClass     '_1_1_p
        Public LP1_WP2_WRITTEN As RegisterClass     '_2_2_p
        Public LP1_WP3_WRITTEN As RegisterClass     '_3_3_p
        Public LP1_WP4_WRITTEN As RegisterClass     '_4_4_p
        Public LP1_DIV_BY_0 As RegisterClass     '_16_16_p
        Public LP1_PIN_ALERT_ON_COMPARE As RegisterClass     '_18_18_p
        Public LP1_PIN_ALERT_OFF_COMPARE As RegisterClass     '_19_19_p
        Public LP1_SETPS0_1 As RegisterClass     '_6_6_p
        Public LP1_PS0 As RegisterClass     '_2_0_p
        Public LP1_PS1 As RegisterClass     '_2_0_p
        Public LP1_PS2 As RegisterClass     '_2_0_p
        Public LP1_PS3 As RegisterClass     '_2_0_p
        Public LP1_PS4 As RegisterClass     '_2_0_p
        Public LP1_WP0_WRITTEN As RegisterClass     '_0_0_p
        Public LP1_XV_SVADDR As RegisterClass     '_6_0_p
        Public LP1_DVID_SR_SLOW As RegisterClass     '_5_0_p
        Public LP1_PIN_PMBUS As RegisterClass     '_15_7_p
        Public LP1_TEMP As RegisterClass     '_15_7_p
        Public LP1_DUTY As RegisterClass     '_11_0_p
        Public LP1_VCCIO As RegisterClass     '_15_7_p
        Public LP1_VCCIO_ON As RegisterClass     '_0_0_p
        Public LP1_VDRVR As RegisterClass     '_15_7_p
        Public LP1_VDRVR_ON As RegisterClass     '_0_0_p
        Public LP1_POUT_FAST As RegisterClass     '_15_7_p
        Public LP1_POUT_SLOW As RegisterClass     '_15_7_p
        Public LP1_OOVP_FIXED_THR_HP As RegisterClass     '_8_3_p
        Public LP1_VOUT_UV_FAULT_LIMIT_HP As RegisterClass     '_4_4_p
        Public LP1_IOUT_OC_FAULT_LIMIT_HP As RegisterClass     '_3_3_p
        Public LP1_OCP_ITOT_FAST_PS0_HP As RegisterClass     '_12_1_p
        Public LP1_OCP_ITOT_FAST_PS1_HP As RegisterClass     '_12_1_p
        Public LP1_OCP_ITOT_FAST_PS2_HP As RegisterClass     '_12_1_p
        Public LP1_OCP_ITOT_FAST_PS3_HP As RegisterClass     '_12_1_p
        Public LP1_OCP_ITOT_SLOW_PS0_HP As RegisterClass     '_12_1_p
        Public LP1_OCP_ITOT_SLOW_PS1_HP As RegisterClass     '_12_1_p
        Public LP1_OCP_ITOT_SLOW_PS2_HP As RegisterClass     '_12_1_p
        Public LP1_OCP_ITOT_SLOW_PS3_HP As RegisterClass     '_12_1_p
        Public LP1_VOUT_MIN_HILO As RegisterClass     '_11_0_p
        Public LP1_VOUT_MAX_HILO As RegisterClass     '_11_0_p
        Public LP1_VOUT_AT_IOUT_MAX_HILO As RegisterClass     '_11_0_p
        Public LP2_FH_FAULT_0 As RegisterClass     '_31_0_p
        Public LP2_FH_FAULT_1 As RegisterClass     '_31_0_p
        Public LP2_FH_FAULT_2 As RegisterClass     '_31_0_p
        Public LP2_FH_FAULT_3 As RegisterClass     '_31_0_p
        Public LP2_FH_FAULT_4 As RegisterClass     '_31_0_p
        Public LP2_FH_FAULT_5 As RegisterClass     '_31_0_p
        Public LP2_FH_FAULT_INT_0 As RegisterClass     '_0_0_p
        Public LP2_FH_FAULT_INT_1 As RegisterClass     '_1_1_p
        Public LP2_FH_FAULT_INT_2 As RegisterClass     '_2_2_p
        Public LP2_DUTY_AVG As RegisterClass     '_11_0_s
        Public LP2_STATUS_BYTE As RegisterClass     '_7_0_p
        Public LP2_STATUS_CML As RegisterClass     '_7_0_p
        Public LP2_STATUS_INPUT As RegisterClass     '_7_0_p
        Public LP2_STATUS_IOUT As RegisterClass     '_7_0_p
        Public LP2_STATUS_MFR_SPECIFIC As RegisterClass     '_7_0_p
        Public LP2_STATUS_OTHER As RegisterClass     '_7_0_p
        Public LP2_STATUS_TEMPERATURE As RegisterClass     '_7_0_p
        Public LP2_STATUS_VOUT As RegisterClass     '_7_0_p
        Public LP2_STATUS_WORD As RegisterClass     '_15_0_p
        Public LP2_HI_MARK As RegisterClass     '_31_16_p
        Public LP2_LO_MARK As RegisterClass     '_31_16_p
        Public LP2_IIN_FAST As RegisterClass     '_31_16_p
        Public LP2_IIN_SLOW As RegisterClass     '_31_16_p
        Public LP2_IIN_PMBUS As RegisterClass     '_15_7_p
        Public LP2_IOUT_FAST As RegisterClass     '_15_7_p
        Public LP2_IOUT_SLOW As RegisterClass     '_15_7_p
        Public LP2_IOUT_PMBUS As RegisterClass     '_15_7_p
        Public LP2_IPH_FAST As RegisterClass     '_15_7_p
        Public LP2_IPH_SLOW As RegisterClass     '_15_7_p
        Public LP2_VOUT_FAST As RegisterClass     '_11_0_p
        Public LP2_VOUT_SLOW As RegisterClass     '_11_0_p
        Public LP2_VOUT_PMBUS As RegisterClass     '_10_0_p
        Public LP2_VIN_FAST As RegisterClass     '_10_0_p
        Public LP2_VIN_SLOW As RegisterClass     '_10_0_p
        Public LP2_VIN_PMBUS As RegisterClass     '_10_0_p
        Public LP2_JOUT_ACCUM As RegisterClass     '_31_16_p
        Public LP2_SV_TEMP As RegisterClass     '_7_0_p
        Public LP2_TEMP_ZONE As RegisterClass     '_2_1_p
        Public LP2_POUT_PMBUS As RegisterClass     '_15_7_p
        Public LP2_SV_JOUT As RegisterClass     '_31_16_p
        Public LP2_STAT1 As RegisterClass     '_31_0_p
        Public LP2_STAT2 As RegisterClass     '_31_1_p
        Public LP2_LSTRD_STAT2 As RegisterClass     '_31_1_p
        Public LP2_OUTP_VOLT As RegisterClass     '_31_16_p
        Public LP2_DLY_WINDOW_ON As RegisterClass     '_24_24_p
        Public LP2_PREEMPT_ON As RegisterClass     '_16_16_p
        Public LP2_SET_VID_FASTSLOW As RegisterClass     '_25_25_p
        Public LP2_WP1_WRITTEN As RegisterClass     '_1_1_p
        Public LP2_WP2_WRITTEN As RegisterClass     '_2_2_p
        Public LP2_WP3_WRITTEN As RegisterClass     '_3_3_p
        Public LP2_WP4_WRITTEN As RegisterClass     '_4_4_p
        Public LP2_DIV_BY_0 As RegisterClass     '_16_16_p
        Public LP2_PIN_ALERT_ON_COMPARE As RegisterClass     '_18_18_p
        Public LP2_PIN_ALERT_OFF_COMPARE As RegisterClass     '_19_19_p
        Public LP2_SETPS0_1 As RegisterClass     '_6_6_p
        Public LP2_PS0 As RegisterClass     '_2_0_p
        Public LP2_PS1 As RegisterClass     '_2_0_p
        Public LP2_PS2 As RegisterClass     '_2_0_p
        Public LP2_PS3 As RegisterClass     '_2_0_p
        Public LP2_PS4 As RegisterClass     '_2_0_p
        Public LP2_WP0_WRITTEN As RegisterClass     '_0_0_p
        Public LP2_XV_SVADDR As RegisterClass     '_6_0_p
        Public LP2_DVID_SR_SLOW As RegisterClass     '_5_0_p
        Public LP2_PIN_PMBUS As RegisterClass     '_15_7_p
        Public LP2_TEMP As RegisterClass     '_15_7_p
        Public LP2_DUTY As RegisterClass     '_11_0_p
        Public LP2_VCCIO As RegisterClass     '_15_7_p
        Public LP2_VCCIO_ON As RegisterClass     '_0_0_p
        Public LP2_VDRVR As RegisterClass     '_15_7_p
        Public LP2_VDRVR_ON As RegisterClass     '_0_0_p
        Public LP2_POUT_FAST As RegisterClass     '_15_7_p
        Public LP2_POUT_SLOW As RegisterClass     '_15_7_p
        Public LP2_OOVP_FIXED_THR_HP As RegisterClass     '_8_3_p
        Public LP2_VOUT_UV_FAULT_LIMIT_HP As RegisterClass     '_4_4_p
        Public LP2_IOUT_OC_FAULT_LIMIT_HP As RegisterClass     '_3_3_p
        Public LP2_OCP_ITOT_FAST_PS0_HP As RegisterClass     '_12_1_p
        Public LP2_OCP_ITOT_FAST_PS1_HP As RegisterClass     '_12_1_p
        Public LP2_OCP_ITOT_FAST_PS2_HP As RegisterClass     '_12_1_p
        Public LP2_OCP_ITOT_FAST_PS3_HP As RegisterClass     '_12_1_p
        Public LP2_OCP_ITOT_SLOW_PS0_HP As RegisterClass     '_12_1_p
        Public LP2_OCP_ITOT_SLOW_PS1_HP As RegisterClass     '_12_1_p
        Public LP2_OCP_ITOT_SLOW_PS2_HP As RegisterClass     '_12_1_p
        Public LP2_OCP_ITOT_SLOW_PS3_HP As RegisterClass     '_12_1_p
        Public TELEM_LPD_HI_MARK As RegisterClass     '_31_16_p
        Public TELEM_LPD_LO_MARK As RegisterClass     '_31_16_p
        Public LPD_IIN_FAST As RegisterClass     '_31_16_p
        Public LPD_IIN_SLOW As RegisterClass     '_31_16_p
        Public LPD_IIN_PMBUS As RegisterClass     '_15_7_p
        Public LPD_VIN_FAST As RegisterClass     '_10_0_p
        Public LPD_VIN_SLOW As RegisterClass     '_10_0_p
        Public LPD_VIN_PMBUS As RegisterClass     '_10_0_p
        Public LP3_STAT1 As RegisterClass     '_31_0_p
        Public LP3_STAT2 As RegisterClass     '_31_1_p
        Public LP3_LSTRD_STAT2 As RegisterClass     '_31_1_p
        Public LP3_DIV_BY_0 As RegisterClass     '_16_16_p
        Public LP3_PIN_ALERT_ON_COMPARE As RegisterClass     '_18_18_p
        Public LP3_PIN_ALERT_OFF_COMPARE As RegisterClass     '_19_19_p
        Public LP3_XV_SVADDR As RegisterClass     '_6_0_p
        Public LP3_PIN_PMBUS As RegisterClass     '_15_7_p
        Public DVADC_AVG As RegisterClass     '_7_0_p
        Public DVADC_AVG_VALID As RegisterClass     '_15_15_p
        Public IADC_CH1_AVG As RegisterClass     '_7_0_p
        Public ADC_FS1_AVG_VALID As RegisterClass     '_15_15_p
        Public IADC_CH2_AVG As RegisterClass     '_7_0_p
        Public IADC_CH3_AVG As RegisterClass     '_7_0_p
        Public IADC_CH4_AVG As RegisterClass     '_7_0_p
        Public IADC_CH5_AVG As RegisterClass     '_7_0_p
        Public IADC_CH6_AVG As RegisterClass     '_7_0_p
        Public IADC_CH7_AVG As RegisterClass     '_7_0_p
        Public IS1_TEST_COMP As RegisterClass     '_25_16_p
        Public IS1_TEST_COMP_ERR As RegisterClass     '_26_26_p
        Public IS_TEST_COMP_COMPLETE As RegisterClass     '_27_27_p
        Public IS2_TEST_COMP As RegisterClass     '_29_20_p
        Public IS2_TEST_COMP_ERR As RegisterClass     '_30_30_p
        Public IS3_TEST_COMP As RegisterClass     '_29_20_p
        Public IS3_TEST_COMP_ERR As RegisterClass     '_30_30_p
        Public IS4_TEST_COMP As RegisterClass     '_25_16_p
        Public IS4_TEST_COMP_ERR As RegisterClass     '_26_26_p
        Public IS5_TEST_COMP As RegisterClass     '_25_16_p
        Public IS5_TEST_COMP_ERR As RegisterClass     '_26_26_p
        Public IS6_TEST_COMP As RegisterClass     '_25_16_p
        Public IS6_TEST_COMP_ERR As RegisterClass     '_26_26_p
        Public IS7_TEST_COMP As RegisterClass     '_25_16_p
        Public IS7_TEST_COMP_ERR As RegisterClass     '_26_26_p
        Public IS1_TEST_DNL As RegisterClass     '_7_0_p
        Public IS1_TEST_DNL_ERR As RegisterClass     '_7_7_p
        Public IS_TEST_DNL_COMPLETE As RegisterClass     '_8_8_p
        Public IS2_TEST_DNL As RegisterClass     '_7_0_p
        Public IS2_TEST_DNL_ERR As RegisterClass     '_7_7_p
        Public IS3_TEST_DNL As RegisterClass     '_7_0_p
        Public IS3_TEST_DNL_ERR As RegisterClass     '_7_7_p
        Public IS4_TEST_DNL As RegisterClass     '_7_0_p
        Public IS4_TEST_DNL_ERR As RegisterClass     '_7_7_p
        Public IS5_TEST_DNL As RegisterClass     '_7_0_p
        Public IS5_TEST_DNL_ERR As RegisterClass     '_7_7_p
        Public IS6_TEST_DNL As RegisterClass     '_7_0_p
        Public IS6_TEST_DNL_ERR As RegisterClass     '_7_7_p
        Public IS7_TEST_DNL As RegisterClass     '_7_0_p
        Public IS7_TEST_DNL_ERR As RegisterClass     '_7_7_p
        Public IS1_TEST_GAIN_COMP As RegisterClass     '_26_18_p
        Public IS1_TEST_GAIN_ERR As RegisterClass     '_27_27_p
        Public IS_TEST_GAIN_COMPLETE As RegisterClass     '_28_28_p
        Public IS2_TEST_GAIN_COMP As RegisterClass     '_26_18_p
        Public IS2_TEST_GAIN_ERR As RegisterClass     '_27_27_p
        Public IS3_TEST_GAIN_COMP As RegisterClass     '_26_18_p
        Public IS3_TEST_GAIN_ERR As RegisterClass     '_27_27_p
        Public IS4_TEST_GAIN_COMP As RegisterClass     '_26_18_p
        Public IS4_TEST_GAIN_ERR As RegisterClass     '_27_27_p
        Public IS5_TEST_GAIN_COMP As RegisterClass     '_26_18_p
        Public IS5_TEST_GAIN_ERR As RegisterClass     '_27_27_p
        Public IS6_TEST_GAIN_COMP As RegisterClass     '_26_18_p
        Public IS6_TEST_GAIN_ERR As RegisterClass     '_27_27_p
        Public IS7_TEST_GAIN_COMP As RegisterClass     '_26_18_p
        Public IS7_TEST_GAIN_ERR As RegisterClass     '_27_27_p
        Public IS1_TEST_OFFS As RegisterClass     '_27_16_p
        Public IS1_TEST_OFFS_ERR As RegisterClass     '_28_28_p
        Public IS_TEST_OFFS_COMPLETE As RegisterClass     '_29_29_p
        Public IS2_TEST_OFFS As RegisterClass     '_27_16_p
        Public IS2_TEST_OFFS_ERR As RegisterClass     '_28_28_p
        Public IS3_TEST_OFFS As RegisterClass     '_27_16_p
        Public IS3_TEST_OFFS_ERR As RegisterClass     '_28_28_p
        Public IS4_TEST_OFFS As RegisterClass     '_27_16_p
        Public IS4_TEST_OFFS_ERR As RegisterClass     '_28_28_p
        Public IS5_TEST_OFFS As RegisterClass     '_27_16_p
        Public IS5_TEST_OFFS_ERR As RegisterClass     '_28_28_p
        Public IS6_TEST_OFFS As RegisterClass     '_27_16_p
        Public IS6_TEST_OFFS_ERR As RegisterClass     '_28_28_p
        Public IS7_TEST_OFFS As RegisterClass     '_27_16_p
        Public IS7_TEST_OFFS_ERR As RegisterClass     '_28_28_p
        Public TADC_AVG As RegisterClass     '_7_0_p
        Public TADC_AVG_VALID As RegisterClass     '_15_15_p
        Public TS_TEST_OS_SEL_O As RegisterClass     '_4_4_p
        Public TS_TEST_TSADC_GAIN_COMP As RegisterClass     '_26_17_p
        Public TS_TEST_TSADC_GAIN_ERR As RegisterClass     '_27_27_p
        Public TS_TEST_TSADC_GAIN_COMPLETE As RegisterClass     '_28_28_p
        Public TS_TEST_TSADC_DNL As RegisterClass     '_15_8_p
        Public TS_TEST_TSADC_DNL_ERR As RegisterClass     '_7_7_p
        Public TS_TEST_TSADC_DNL_COMPLETE As RegisterClass     '_8_8_p
        Public TS_TEST_TSADC_OFFS As RegisterClass     '_26_17_p
        Public TS_TEST_TSADC_OFFS_ERR As RegisterClass     '_27_27_p
        Public TS_TEST_TSADC_OFFS_COMPLETE As RegisterClass     '_28_28_p
        Public TS_TEST_TSIDAC_DNL As RegisterClass     '_15_8_p
        Public TS_TEST_TSIDAC_DNL_ERR As RegisterClass     '_7_7_p
        Public TS_TEST_TSIDAC_DNL_COMPLETE As RegisterClass     '_8_8_p
        Public VADC_CH0_AVG As RegisterClass     '_7_0_p
        Public VADC_CH1_AVG As RegisterClass     '_7_0_p
        Public VADC_CH2_AVG As RegisterClass     '_7_0_p
        Public VS0_OS_TRIM_AVG As RegisterClass     '_8_0_p
        Public VS0_OS_TRIM_TM As RegisterClass     '_24_16_p
        Public VS0_TEST_DNL As RegisterClass     '_14_8_p
        Public VS0_TEST_DNL_ERR As RegisterClass     '_14_14_p
        Public VS_TEST_DNL_COMPLETE As RegisterClass     '_15_15_p
        Public VS0_TEST_GAIN_COMP As RegisterClass     '_22_13_p
        Public VS0_TEST_GAIN_ERR As RegisterClass     '_23_23_p
        Public VS_TEST_GAIN_COMPLETE As RegisterClass     '_24_24_p
        Public VS0_TEST_OFFS As RegisterClass     '_21_10_p
        Public VS0_TEST_OFFS_ERR As RegisterClass     '_22_22_p
        Public VS_TEST_OFFS_COMPLETE As RegisterClass     '_23_23_p
        Public VS1_OS_TRIM_AVG As RegisterClass     '_8_0_p
        Public VS1_OS_TRIM_TM As RegisterClass     '_24_16_p
        Public VS1_TEST_DNL As RegisterClass     '_14_8_p
        Public VS1_TEST_DNL_ERR As RegisterClass     '_14_14_p
        Public VS1_TEST_GAIN_COMP As RegisterClass     '_22_13_p
        Public VS1_TEST_GAIN_ERR As RegisterClass     '_23_23_p
        Public VS1_TEST_OFFS As RegisterClass     '_21_10_p
        Public VS1_TEST_OFFS_ERR As RegisterClass     '_22_22_p
        Public VS2_OS_TRIM_AVG As RegisterClass     '_8_0_p
        Public VS2_OS_TRIM_TM As RegisterClass     '_24_16_p
        Public VS2_TEST_DNL As RegisterClass     '_14_8_p
        Public VS2_TEST_DNL_ERR As RegisterClass     '_14_14_p
        Public VS2_TEST_GAIN_COMP As RegisterClass     '_22_13_p
        Public VS2_TEST_GAIN_ERR As RegisterClass     '_23_23_p
        Public VS2_TEST_OFFS As RegisterClass     '_21_10_p
        Public VS2_TEST_OFFS_ERR As RegisterClass     '_22_22_p
        Public STATE_AT_SHUT As RegisterClass     '_3_0_p
        Public TEST_TBUS As RegisterClass     '_15_0_p
        Public I2C_FORCE_MR_EN As RegisterClass     '_31_31_p
        Public CSM_UPLOADING As RegisterClass     '_27_27_p
        Public CSM_DOWNLOADING As RegisterClass     '_28_28_p
        Public CONFIG_BYPASS As RegisterClass     '_20_20_p
        Public TRIM_UPLOAD_BUSY As RegisterClass     '_24_24_p
        Public CONFIG_0_UPLOAD_BUSY As RegisterClass     '_23_23_p
        Public TRIM_DOWNLOAD_BUSY As RegisterClass     '_22_22_p
        Public CONFIG_0_DOWNLOAD_BUSY As RegisterClass     '_21_21_p
        Public ST_RESET As RegisterClass     '_15_12_p
        Public ST_CONFIG As RegisterClass     '_11_0_p
        Public INT_TEMP As RegisterClass     '_31_23_p
        Public DOWNLOAD_CONFIG_0_CRC_0 As RegisterClass     '_13_0_p
        Public DOWNLOAD_CONFIG_0_CRC_1 As RegisterClass     '_15_0_p
        Public CAPABILITY_PMB As RegisterClass     '_31_16_p
        Public PMB_SADDR As RegisterClass     '_14_8_p
        Public DOWNLOAD_TRIM_CRC_0 As RegisterClass     '_15_0_p
        Public DOWNLOAD_TRIM_CRC_1 As RegisterClass     '_31_16_p
        Public PIN_FAST As RegisterClass     '_29_16_p
        Public PIN_SLOW As RegisterClass     '_29_16_p
        Public OTP1_B0_CRC_ERROR As RegisterClass     '_31_16_p
        Public OTP1_B1_CRC_ERROR As RegisterClass     '_31_16_p
        Public XV_SADDR As RegisterClass     '_14_8_p
        Public XV_SADDR_BASE_MUXED As RegisterClass     '_6_0_p
        Public DV_TEST_DVADC_DNL As RegisterClass     '_7_0_p
        Public DV_TEST_DVADC_DNL_ERR As RegisterClass     '_7_7_p
        Public DV_TEST_DVADC_DNL_COMPLETE As RegisterClass     '_8_8_p
        Public DV_TEST_DVADC_GAIN_COMP As RegisterClass     '_26_17_p
        Public DV_TEST_DVADC_GAIN_ERR As RegisterClass     '_27_27_p
        Public DV_TEST_DVADC_GAIN_COMPLETE As RegisterClass     '_28_28_p
        Public DV_TEST_DVADC_OFFS As RegisterClass     '_26_17_p
        Public DV_TEST_DVADC_OFFS_ERR As RegisterClass     '_27_27_p
        Public DV_TEST_DVADC_OFFS_COMPLETE As RegisterClass     '_28_28_p
        Public DRIVER_ID As RegisterClass     '_2_0_p
        Public PMB_HP_EN As RegisterClass     '_2_2_p
        Public PMB_TORRITIX_EN As RegisterClass     '_1_1_p
        Public PMB_POL_EN As RegisterClass     '_0_0_p
        Public IOUT_DUTY1_COUNT As RegisterClass     '_31_16_p
        Public IOUT_EVENT1_COUNT As RegisterClass     '_15_0_p
        Public IOUT_DUTY2_COUNT As RegisterClass     '_31_16_p
        Public IOUT_EVENT2_COUNT As RegisterClass     '_15_0_p
        Public IOUT_DUTY3_COUNT As RegisterClass     '_31_16_p
        Public IOUT_EVENT3_COUNT As RegisterClass     '_15_0_p
        Public IOUT_TIMESTAMP_COUNT As RegisterClass     '_31_0_p
        Public IOUT_ALERT1 As RegisterClass     '_0_0_p
        Public IOUT_ALERT2 As RegisterClass     '_1_1_p
        Public IOUT_ALERT3 As RegisterClass     '_2_2_p
        Public LP0_IBAL_INTEG_RAILED As RegisterClass     '_10_10_p
        Public LP0_SS_COMPLETE As RegisterClass     '_3_3_p
        Public LP0_PD_NPH_BAL As RegisterClass     '_23_16_p
        Public LP0_PD_NPH_PID As RegisterClass     '_31_24_p
        Public LP1_IBAL_INTEG_RAILED As RegisterClass     '_10_10_p
        Public LP1_SS_COMPLETE As RegisterClass     '_3_3_p
        Public LP1_PD_NPH_BAL As RegisterClass     '_23_16_p
        Public LP1_PD_NPH_PID As RegisterClass     '_31_24_p
        Public LP2_SS_COMPLETE As RegisterClass     '_3_3_p
        Public LP2_PD_NPH_BAL As RegisterClass     '_23_16_p
        Public LP2_PD_NPH_PID As RegisterClass     '_31_24_p

    End Class

End Module
