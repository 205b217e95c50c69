Partial Module SequoiaRegisterModule
    Partial Public Class SequoiaRegister
        ''' <summary>
        ''' SequoiaRegister is a partial class, so other parts may add members, and declaring any
        ''' name from this list again in another part will not compile. Every member here is a
        ''' Public field declared without New, so this part creates no RegisterClass object, and
        ''' each field keeps its type's default until something assigns it. They are fields, not
        ''' properties: any code holding an instance can overwrite one, and no setter or check runs.
        ''' The class is nested in a standard module, so Visual Basic lets code in TahoeGUI name
        ''' SequoiaRegister without the module name. Declaration order carries no meaning the
        ''' compiler keeps, and reflection's GetFields does not promise to return fields in this
        ''' order.
        ''' </summary>
        Public LP0_IBAL_KI_INDEX As RegisterClass 'LP Index0  IBAL KI Index0
        Public LP0_IBAL_FAULT_THRESH As RegisterClass 'LP Index0  Ibal Fault Threshold Index0
        Public LP0_OCP_ITOT_AVG_PS0 As RegisterClass 'LP Index0  OCP ITOT Average PS0
        Public LP0_KP_FF_LPF As RegisterClass 'LP Index0  Kp FF LPF
        Public LP0_KAVP As RegisterClass 'LP Index0  KAVP
        Public LP0_PWMCNT_ADJ As RegisterClass 'LP Index0  PWMCount Adjust
        ''' <summary>
        ''' LP0_ONE_OVER_L, further down, is a separate field. Nothing in these declarations links
        ''' the two.
        ''' </summary>
        Public LP0_L_DIV_TCLK As RegisterClass 'LP Index0  L / Tclk
        ''' <summary>
        ''' This field is separate from USE_LP0_VR_EN in the 'All LP' block and from LP0_VR_EN_FLIP
        ''' in the control block. The word Old in the label does not make it an alias of either.
        ''' </summary>
        Public LP0_VR_EN_SEL As RegisterClass 'LP Index0  VR EN SEL Old
        Public LP0_KP_AVP_DELTA_ATR As RegisterClass 'LP Index0  Kp AVP from atr
        Public LP0_FATR1_TMAX As RegisterClass 'LP Index0  FATR1 Tmax
        Public LP0_HSS_ILIMIT As RegisterClass 'LP Index0  HSS Ilimit
        Public LP0_FATR2_TMAX As RegisterClass 'LP Index0  FATR2 Tmax
        ''' <summary>
        ''' This field disables phase fault detection. LP0_PHASE_FAULT_EN, further down, is an
        ''' independent enable, so the two fields can be set to contradictory values.
        ''' </summary>
        Public LP0_PH_FAULT_DI As RegisterClass 'LP Index0  Disable Phase Fault detection
        Public LP0_DRFAULT_EN As RegisterClass 'LP Index0  DR Fault enable
        Public LP0_OC_VMAX As RegisterClass 'LP Index0  Over current Vmax
        Public LP0_OC_IOUT_TELEM_SCALE As RegisterClass 'LP Index0  Over current Iout scaling for telemetry
        Public LP0_DUTY_LIMIT As RegisterClass 'LP Index0  Duty Cycle Limit
        Public LP0_DUTY_LIMIT_LOWV As RegisterClass 'LP Index0  Duty Cycle Limit Low Voltage
        ''' <summary>
        ''' Three other fields share this stem: LP0_DVID_SR_FAST_OVRCLK, LP0_DVID_SR_FAST_ACT in the
        ''' status block, and LP0_DVID_SR_SLOW. Each is its own register.
        ''' </summary>
        Public LP0_DVID_SR_FAST As RegisterClass 'LP Index0  DVID Slew Rate Fast
        ''' <summary>
        ''' The fixed OOVP and OUVP thresholds pair with LP0_OOVP_FIXED_EN and LP0_OUVP_FIXED_EN.
        ''' The tracking thresholds pair with the *_TRACK_EN flags. All of these are declared far
        ''' apart, so keep each threshold and its enable in step by name.
        ''' </summary>
        Public LP0_OOVP_FIXED_THR As RegisterClass 'LP Index0  Over Over Voltage Protection Fixed Threshold
        Public LP0_OUVP_FIXED_THR As RegisterClass 'LP Index0  Over Under Voltage Protection Fixed Threshold
        Public LP0_VOUT_LOWV_THRESH As RegisterClass 'LP Index0  Vout low voltage threshold
        Public LP0_IBAL_FAULT_KFP_INDEX As RegisterClass 'LP Index0  Ibal Fault KFP Index
        Public LP0_KTRACK_HIZ As RegisterClass 'LP Index0  Kp tracking in HIZ
        ''' <summary>
        ''' The *_INDEX_1PH family is split up. KFP2, KFP1 and KI are near here, while KP and KD sit
        ''' next to LP0_OCP_ITOT_FSW_PS0 further down.
        ''' </summary>
        Public LP0_KFP2_INDEX_1PH As RegisterClass 'LP Index0  Kp/Ki
        Public LP0_KP_ESR_INDEX As RegisterClass 'LP Index0  Kp Dist MO or outer loop or function Index0
        Public LP0_KFP1_INDEX_1PH As RegisterClass 'LP Index0  1Ph Kp/Fp
        ''' <summary>
        ''' This field is distinct from LP0_PFM_EXIT_THR further down, although both carry the label
        ''' PFM Exit Threshold. Pick the field by name, not by label.
        ''' </summary>
        Public LP0_PFM_EXIT_THRESH As RegisterClass 'LP Index0  PFM Exit Threshold
        Public LP0_KI_INDEX_1PH As RegisterClass 'LP Index0  Index Ki Stage
        Public LP0_DVID_SR_BOOST As RegisterClass 'LP Index0  DVID Slew Rate Boost Index0
        ''' <summary>
        ''' LP0_KP_AVP_INDEX_1PH also exists further down. The _OLD suffix is part of the name, so
        ''' the two fields are read and written independently.
        ''' </summary>
        Public LP0_KP_AVP_INDEX_1PH_OLD As RegisterClass 'LP Index0  Kp Boost 
        Public LP0_SS_SR_SLOW_SEL As RegisterClass 'LP Index0  SS SR Slow SEL
        Public LP0_OUVP_VOUT_MIN As RegisterClass 'LP Index0  
        Public LP0_PFM_EN_START_HIGH As RegisterClass 'LP Index0  Enable PFM for High Load
        Public LP0_PFM_TON_SCALE_EN As RegisterClass 'LP Index0  PFM TON Scale Enable
        Public LP0_VSTART As RegisterClass 'LP Index0  Vstart
        ''' <summary>
        ''' LP3_PROT_ID in the 'All LP' block is a separate field with the same label.
        ''' </summary>
        Public LP0_PROT_ID As RegisterClass 'LP Index0  Protocol Identification
        Public LP0_PD_DROP_DLY As RegisterClass 'LP Index0  PD drop ps msg ack delay
        Public LP0_ATR_PS1_EN As RegisterClass 'LP Index0  PS1 Enable
        Public LP0_ATR_PS2_EN As RegisterClass 'LP Index0  PS2 Enable
        Public LP0_PD_DROP_IBAL_DLY As RegisterClass 'LP Index0  PD drop on IBAL Delay
        Public LP0_FATR1_WINDOW As RegisterClass 'LP Index0  FATR1 Window
        Public LP0_FATR2_WINDOW As RegisterClass 'LP Index0  FATR2 Window
        Public LP0_ATRL_EN As RegisterClass 'LP Index0  ATR1 enable
        Public LP0_ATRLZ_EN As RegisterClass 'LP Index0  ATR1 Zero enable
        Public LP0_KSLOPE_DIDV As RegisterClass 'LP Index0  Kslope DIDV
        Public LP0_PFM_ENTRY_THRESH As RegisterClass 'LP Index0  PFM Entry Threshold
        Public LP0_HIZ_SHUTDOWN_EN As RegisterClass 'LP Index0  High impedance Shutdown Enable
        Public LP0_HSS_EN As RegisterClass 'LP Index0  High-Side Switch Enable
        Public LP0_PFM_TOFF_ADJ As RegisterClass 'LP Index0  PFM TOFF Adjust
        Public LP0_PD_EN_ADD_FAST_ATRH As RegisterClass 'LP Index0  PD Enable Additional Fast ATRH
        Public LP0_SS_RATE As RegisterClass 'LP Index0  Soft Start Rate
        ''' <summary>
        ''' These are the per-rail extended voltage settings. The shared XV_VADDR_MODULO,
        ''' XV_VADDR_OFFSET and LP3_XV_VADDR_BASE are in the 'All LP' block.
        ''' </summary>
        Public LP0_XV_MODULO_SHIFT As RegisterClass 'LP Index0  Extended Voltage Modulo Shift
        Public LP0_XV_VADDR_BASE As RegisterClass 'LP Index0  Extended Voltage Address BASE
        Public LP0_TEMP_SHUT_THR As RegisterClass 'LP Index0  Temperature Shutdown Threshold 
        Public LP0_TMAX As RegisterClass 'LP Index0  Tmax
        Public LP0_VBOOT As RegisterClass 'LP Index0  Vboot
        ''' <summary>
        ''' The DVID post settings are split. FALL_POST_HOLD is here, RISE_POST_HOLD is next to the
        ''' track thresholds, and the two *_POST_OFFSET fields follow LP0_ATRL2_PS01_THR.
        ''' </summary>
        Public LP0_DVID_FALL_POST_HOLD As RegisterClass 'LP Index0  DVID fall post hold
        Public LP0_VID_TABLE As RegisterClass 'LP Index0  VID Table
        ''' <summary>
        ''' The K_DVID_ESR_DN and K_DVID_ESR_UP pair further down is a different pair with a similar
        ''' name.
        ''' </summary>
        Public LP0_DVID_K_DN As RegisterClass 'LP Index0  DVID K for downward DVID
        Public LP0_DVID_K_UP As RegisterClass 'LP Index0  DVID K for upward DVID
        Public LP0_OOVP_TRACK_THR As RegisterClass 'LP Index0  OOVP Tracking Threshold
        Public LP0_OUVP_TRACK_THR As RegisterClass 'LP Index0  OUVP Tracking Threshold
        Public LP0_DVID_RISE_POST_HOLD As RegisterClass 'LP Index0  DVID Rise Post Hold
        Public LP0_VOUT_OFFSET_LL As RegisterClass 'LP Index0  Vout Offset loadline
        Public LP0_KI_DELTA_NL_NEG As RegisterClass 'LP Index0  KI Delta Nonlinear Negative
        Public LP0_TOFF_DELAY As RegisterClass 'LP Index0  Toff Delay
        Public LP0_ATRH1_PS01_THR As RegisterClass 'LP Index0  ATRH1 PS0/PS1 Threshold
        Public LP0_ATRH3_TOFF As RegisterClass 'LP Index0  ATRH3 Toff
        Public LP0_ATRH3_TON As RegisterClass 'LP Index0  ATRH3 Ton
        Public LP0_ATRH_EN As RegisterClass 'LP Index0  ATR1 High Enable
        Public LP0_ATRL_HIZ_IMIN_PH As RegisterClass 'LP Index0  ATR1 L HIZ Current min ph
        Public LP0_ATRH3_PS01_THR As RegisterClass 'LP Index0  ARH3 PS0/PS1 Threshold
        Public LP0_ATRLZ_TMIN As RegisterClass 'LP Index0  ATR1 Low Zero Tmin
        Public LP0_ATRLZ_TOFF As RegisterClass 'LP Index0  ATR1 Low Zero Toff
        Public LP0_ATRL1_PS01_THR As RegisterClass 'LP Index0  ATRL1 PS0/PS1 Threshold
        Public LP0_ATRLZ_TON As RegisterClass 'LP Index0  ATR1 Low Zero Ton
        ''' <summary>
        ''' LP0_KAVP, LP0_KAVP_OVRCLK, LP0_KLOW_AVP, LP0_KMID_AVP and LP0_KAVP_PMB are all separate
        ''' AVP fields for this rail, spread through the class.
        ''' </summary>
        Public LP0_DKAVP_PFM As RegisterClass 'LP Index0  DKAVP PFM
        Public LP0_ATRL2_PS01_THR As RegisterClass 'LP Index0  ATRL2 PS0/PS1 Threshold
        Public LP0_DVID_FALL_POST_OFFSET As RegisterClass 'LP Index0  DVID Fall Post Offset
        Public LP0_DVID_RISE_POST_OFFSET As RegisterClass 'LP Index0  DVID Rise Post Offset
        Public LP0_KD_DELTA_FATR As RegisterClass 'LP Index0  Kd delta FATR
        ''' <summary>
        ''' Three fields carry the label Kp delta FATR: this one, LP0_KFP1_DELTA_FATR and
        ''' LP0_KFP2_DELTA_FATR. They are different registers.
        ''' </summary>
        Public LP0_KP_DELTA_FATR As RegisterClass 'LP Index0  Kp delta FATR
        Public LP0_MANUAL_VID_TYPE As RegisterClass 'LP Index0  Manual VID Type
        Public LP0_MANUAL_PS_EN As RegisterClass 'LP Index0  Manual PS enable
        Public LP0_SVI2_OFFSET_OTP As RegisterClass 'LP Index0  SVI2 Offset OTP
        Public LP0_KI_DELTA_ATRL As RegisterClass 'LP Index0  KI Delta ATRL
        Public LP0_NCL_ILIMIT As RegisterClass 'LP Index0  NCL ILIMIT
        Public LP0_PFM_OFFSET As RegisterClass 'LP Index0  PFM Offset
        Public LP0_PWM_MIN_THIZ As RegisterClass 'LP Index0  PWM Min Thiz
        Public LP0_PWM_MIN_TOFF As RegisterClass 'LP Index0  PWM Min Toff
        Public LP0_PWM_MIN_TON As RegisterClass 'LP Index0  PWM Min Ton
        Public LP0_PD_EN_ADD_MAX_ATRH As RegisterClass 'LP Index0  PD Enable Additional Max ATRH
        Public LP0_PD_VIN_GAIN As RegisterClass 'LP Index0  PD Vin Gain
        Public LP0_K_DVID_ESR_DN As RegisterClass 'LP Index0  k factor for ESR (downward DVID droop)
        Public LP0_K_DVID_ESR_UP As RegisterClass 'LP Index0  k factor for ESR (upward DVID droop)
        Public LP0_PD_ADD_HYST As RegisterClass 'LP Index0  PD Additional Hysteresis
        Public LP0_KI_DELTA_NL_POS_THR As RegisterClass 'LP Index0  KI Delta Nonlinear Positive Threshold
        Public LP0_KI_DELTA_NL_NEG_THR As RegisterClass 'LP Index0  KI Delta Nonlinear Negative Threshold
        Public LP0_OC_TEMP_TELEM_SCALE As RegisterClass 'LP Index0  OC Temperature Telemetry Scale
        Public LP0_KTRACK_OFF As RegisterClass 'LP Index0  KTRACK OFF
        Public LP0_KTRACK_TR As RegisterClass 'LP Index0  KTRACK TR
        Public LP0_DECAY_OFFSET As RegisterClass 'LP Index0  Decay Offset
        ''' <summary>
        ''' The per-power-state limits LP0_NPH_PS0_MAX to LP0_NPH_PS3_MAX are separate fields
        ''' declared further down.
        ''' </summary>
        Public LP0_NPH_MAX As RegisterClass 'LP Index0  Nph maximum limit
        Public LP0_PD_EXIT_THR As RegisterClass 'LP Index0  PD Exit Threshold
        ''' <summary>
        ''' This field is not the same as LP0_PFM_EXIT_THRESH above, despite the shared label.
        ''' </summary>
        Public LP0_PFM_EXIT_THR As RegisterClass 'LP Index0  PFM Exit Threshold
        Public LP0_PWMWIN_DLY As RegisterClass 'LP Index0  PWM window Delay
        ''' <summary>
        ''' The FATR select flags are contiguous here. LP0_FATR_OFFSET_SEL, further down, belongs to
        ''' the same family but is declared apart, and LP0_FATR_VHYST sits in the control block.
        ''' </summary>
        Public LP0_FATR_ATRH_SEL As RegisterClass 'LP Index0  FATR ATRH Select
        Public LP0_FATR_ATRLI_SEL As RegisterClass 'LP Index0  FATR ATRLI Select
        Public LP0_FATR_IBAL_SEL As RegisterClass 'LP Index0  FATR IBAL Select
        Public LP0_FATR_PD_SEL As RegisterClass 'LP Index0  FATR PD Select
        Public LP0_FATR_PID_SEL As RegisterClass 'LP Index0  FATR PID Select
        Public LP0_IBAL_CM_GAIN As RegisterClass 'LP Index0  IBAL Common Mode Gain
        Public LP0_DCR_MODE As RegisterClass 'LP Index0  IR Sensing Mode
        Public LP0_IBAL_INTEG_THRESH As RegisterClass 'LP Index0  Ibal Integrator Threshold
        Public LP0_KSLOPE_CORR As RegisterClass 'LP Index0  K Slope Correction
        Public LP0_PWM_VALID_CLR_AUTO As RegisterClass 'LP Index0  Auto clear of PWM Valid flags
        Public LP0_PWM_VALID_SET_AUTO As RegisterClass 'LP Index0  Auto set of PWM Valid flags
        Public LP0_PWMWIN_TR_DLY As RegisterClass 'LP Index0  PWM window Track Delay
        Public LP0_NCL_TMIN As RegisterClass 'LP Index0  NCL Tmin
        Public LP0_ATRH1_GAIN As RegisterClass 'LP Index0  ATRH1 Gain
        Public LP0_TEMP_SRC As RegisterClass 'LP Index0  Temperature source selection
        ''' <summary>
        ''' This rail has four more ICC max fields: LP0_ICC_MAX_OVRCLK, LP0_ICC_MAX_ADD,
        ''' LP0_ICC_MAX_SCALE, and LP0_ICC_MAX_ACT in the status block.
        ''' </summary>
        Public LP0_ICC_MAX As RegisterClass 'LP Index0  ICC_MAX
        Public LP0_VR_TOL As RegisterClass 'LP Index0  VR TOL
        Public LP0_EN_TO_SVID_RDY_LATENCY As RegisterClass 'LP Index0  Enable to SVID Ready Latency 
        ''' <summary>
        ''' LP0_HC_SUPPORT carries the same Capability label but is a separate field. The 'All LP'
        ''' CAPABILITY and PMB_CAPABILITY are two more.
        ''' </summary>
        Public LP0_CAPABILITY As RegisterClass 'LP Index0  Capability
        Public LP0_ERR_FAULT_EN As RegisterClass 'LP Index0  error detector fault signal indication enable
        Public LP0_DOUBLER_MODE_N_CFG As RegisterClass 'LP Index0  Doubler mode number of phases setting
        Public LP0_ICUR_SCALE As RegisterClass 'LP Index0  Current Scale
        Public LP0_OCP_ITOT_WARN_PS0 As RegisterClass 'LP Index0  OCP ITOT Warning PS0
        ''' <summary>
        ''' This is a per-rail field. LP0_ALLCALL_ACT in the control block, and LP3_ALLCALL_SEL and
        ''' LP3_ALLCALL_ACT in the 'All LP' blocks, are separate fields.
        ''' </summary>
        Public LP0_ALLCALL_SEL As RegisterClass 'LP Index0  
        ''' <summary>
        ''' This field is separate from LP0_VOUT_MAX in the control block, from LP0_VOUT_MAX_OVRCLK,
        ''' and from LP0_VOUT_MAX_ACT in the status block.
        ''' </summary>
        Public LP0_VOUT_MAX_OTP As RegisterClass 'LP Index0  Vout max OTP
        Public LP0_SR_SLOW_SEL_OTP As RegisterClass 'LP Index0  SR Slow Select OTP
        ''' <summary>
        ''' LP0_VID_I2C_SEL_INT in the status block is a different field.
        ''' </summary>
        Public LP0_VID_I2C_SEL As RegisterClass 'LP Index0  VID IC2 SEL
        ''' <summary>
        ''' KP and KD of the *_INDEX_1PH family are declared here, away from KFP1, KFP2 and KI.
        ''' </summary>
        Public LP0_KP_INDEX_1PH As RegisterClass 'LP Index0  1Ph Kp/Fz
        Public LP0_OCP_ITOT_FSW_PS0 As RegisterClass 'LP Index0  OCP ITOT FSW PS0
        Public LP0_KD_INDEX_1PH As RegisterClass 'LP Index0  1Ph Kd Fsq
        Public LP0_IVID_OFFSET As RegisterClass 'LP Index0  iVID offset
        Public LP0_TON_DELAY As RegisterClass 'LP Index0  Ton Delay
        Public LP0_OSRATE As RegisterClass 'LP Index0  Over-sampling rate
        Public LP0_NCL_EN As RegisterClass 'LP Index0  NCL Enable
        Public LP0_KI_DELTA_NL_POS As RegisterClass 'LP Index0  KI Delta Nonlinear Positive
        Public LP0_OOVP_FIXED_EN As RegisterClass 'LP Index0  OOVP Fixed Enable
        Public LP0_OOVP_TRACK_EN As RegisterClass 'LP Index0  OOVP Tracking Enable
        Public LP0_OUVP_FIXED_EN As RegisterClass 'LP Index0  OUVP Fixed Enable
        Public LP0_OUVP_TRACK_EN As RegisterClass 'LP Index0  OUVP Tracking Enable
        Public LP0_PD_IGNORE_IVID As RegisterClass 'LP Index0  PD Ignore iVID
        Public LP0_PID_SCALE_VIN_EN As RegisterClass 'LP Index0  PID Scale VIN Enable
        Public LP0_MANUAL_VID_CLAMP_EN As RegisterClass 'LP Index0  Manual VID Clamp Enable
        Public LP0_PHASE_FAULT_EN As RegisterClass 'LP Index0  Phase Fault Enable
        ''' <summary>
        ''' This field is named VS0_ rather than LP0_, yet it sits in the rail 0 block under the 'LP
        ''' Index0' tag. Its rail 1 twin is VS1_AUTO_ZERO. A search on the LP0_ prefix will not find
        ''' either one.
        ''' </summary>
        Public VS0_AUTO_ZERO As RegisterClass 'LP Index0  VS AUTO ZERO
        Public LP0_BIF_VS_STEP As RegisterClass 'LP Index0  BiF VS Step
        Public LP0_BIF_VS_STEP_LIM As RegisterClass 'LP Index0  BiF VS Step Limit
        Public LP0_VERR_BIG_THR As RegisterClass 'LP Index0  Big Verr Threshold
        Public LP0_PID_NPH_SCALE_STRENGTH As RegisterClass 'LP Index0  PID NPH Scale Strength
        Public LP0_BIF_VS_STEP_LIM_EN As RegisterClass 'LP Index0  BiF VS Step Limit Enable
        Public LP0_BIF_VS_STEP_EN As RegisterClass 'LP Index0  BiF VS Step Enable
        Public LP0_PFM_TON_SCALE_THIZ_RATIO As RegisterClass 'LP Index0  PFM Ton scale thiz ratio
        ''' <summary>
        ''' This field shares the Kp delta FATR label with LP0_KP_DELTA_FATR and
        ''' LP0_KFP2_DELTA_FATR.
        ''' </summary>
        Public LP0_KFP1_DELTA_FATR As RegisterClass 'LP Index0  Kp delta FATR
        Public LP0_PFM_THIZ_THRESH As RegisterClass 'LP Index0  PFM Thiz Threshold
        ''' <summary>
        ''' FAST_NUM_AVG in the 'All LP' block is a different field with the same stem.
        ''' </summary>
        Public LP0_FAST_NUM_AVG As RegisterClass 'LP Index0  Fast Number of Average
        Public LP0_PFM_ILOAD_TRIM As RegisterClass 'LP Index0  PFM Iload Trim
        Public LP0_KPID_DELTA_SS As RegisterClass 'LP Index0  KPID delta SS
        Public LP0_SVI2_DVID_DELAY As RegisterClass 'LP Index0  SVI2 DVID Delay
        Public LP0_VID_VMAX_REJECT_EN As RegisterClass 'LP Index0  VID Vmax reject Enable
        ''' <summary>
        ''' LP0_KP_AVP_INDEX_PFM further down is a separate field. The _OLD suffix does not make it
        ''' an alias.
        ''' </summary>
        Public LP0_KP_AVP_INDEX_PFM_OLD As RegisterClass 'LP Index0  Kp AVP Boost in PFM
        Public LP0_PIN_ALERT_CLR_SEL As RegisterClass 'LP Index0  Pin Alert Clear Select
        Public LP0_PD_EN_AUTOPHASE As RegisterClass 'LP Index0  PD Enable Autophase
        Public LP0_PD_EN_PFM As RegisterClass 'LP Index0  PD Enable PFM
        ''' <summary>
        ''' These four power-state maxima sit apart from LP0_NPH_MAX above.
        ''' </summary>
        Public LP0_NPH_PS0_MAX As RegisterClass 'LP Index0  Nph PS0 Maximum
        Public LP0_NPH_PS1_MAX As RegisterClass 'LP Index0  Nph PS1 Maximum
        Public LP0_NPH_PS2_MAX As RegisterClass 'LP Index0  Nph PS2 Maximum
        Public LP0_NPH_PS3_MAX As RegisterClass 'LP Index0  Nph PS3 Maximum
        Public LP0_KFP_SLOW_INDEX As RegisterClass 'LP Index0  KFP SLOW Index
        Public LP0_KFP2_DELTA_SS As RegisterClass 'LP Index0  Kp delta slope compensation
        Public LP0_KFP2_DELTA_FATR As RegisterClass 'LP Index0  Kp delta FATR
        Public LP0_PFM_TON_PW As RegisterClass 'LP Index0  PFM Ton Powerwin
        Public LP0_PH_ADD_SET_SEL As RegisterClass 'LP Index0  Phase Add Set Select
        Public LP0_PH_DROP_SET_SEL As RegisterClass 'LP Index0  Phase Drop Set Select
        ''' <summary>
        ''' DCR_TCOMP_ALT and DCR_TCOMP_ALT_LP1 in the 'All LP' block are separate fields, not
        ''' per-rail copies of this one.
        ''' </summary>
        Public LP0_DCR_TCOMP As RegisterClass 'LP Index0  DCR Tcomp
        Public LP0_FSW_SPECTRUM_EN As RegisterClass 'LP Index0  FSW SPECTRUM Enable
        Public LP0_ONE_OVER_L As RegisterClass 'LP Index0  1/L
        Public LP0_KTRACK_ON As RegisterClass 'LP Index0  KTRACK ON
        ''' <summary>
        ''' These are the _OTP variants of the three iVID VID/current pairs. LP0_IVID1_VID through
        ''' LP0_IVID3_CUR without the suffix are declared in the control block.
        ''' </summary>
        Public LP0_IVID1_VID_OTP As RegisterClass 'LP Index0  iVID table1 VID for OTP
        Public LP0_IVID1_CUR_OTP As RegisterClass 'LP Index0  iVID table1 current for OTP
        Public LP0_IVID2_VID_OTP As RegisterClass 'LP Index0  iVID table2 VID for OTP
        Public LP0_IVID2_CUR_OTP As RegisterClass 'LP Index0  iVID table2 current for OTP
        Public LP0_IVID3_VID_OTP As RegisterClass 'LP Index0  iVID table3 VID for OTP
        Public LP0_IVID3_CUR_OTP As RegisterClass 'LP Index0  iVID table3 current for OTP
        ''' <summary>
        ''' SPARE_EXTRA_CFG5 in the 'All LP' block is a different field.
        ''' </summary>
        Public LP0_SPARE_CFG5 As RegisterClass 'LP Index0  SPARE_CFG5
        ''' <summary>
        ''' The overclock group for this rail is spread out. LP0_KAVP_OVRCLK is further down,
        ''' LP0_VID_OFFSET_OC is in the control block, and OVERCLOCK_EN is in the 'All LP' block.
        ''' </summary>
        Public LP0_VOUT_MAX_OVRCLK As RegisterClass 'LP Index0  Vout max overclock value
        Public LP0_ICC_MAX_OVRCLK As RegisterClass 'LP Index0  ICC_MAX in overclocking
        Public LP0_DVID_SR_FAST_OVRCLK As RegisterClass 'LP Index0  DVID Fast Slew Rate Overclocking Value
        Public LP0_MAX_OSRATE_DELTA As RegisterClass 'LP Index0  
        Public LP0_FSW_SPECTRUM_DELAY As RegisterClass 'LP Index0  FSW Spectrum Delay
        Public LP0_IBAL_KP As RegisterClass 'LP Index0  IBAL Gain
        Public LP0_IBAL_KP_FATR As RegisterClass 'LP Index0  IBAL Gain for FATR
        ''' <summary>
        ''' These three *_PS0_AUTO fields are separate from LP0_OCP_ITOT_AVG_PS0,
        ''' LP0_OCP_ITOT_WARN_PS0 and LP0_OCP_ITOT_FSW_PS0.
        ''' </summary>
        Public LP0_OCP_IPH_FSW_PS0_AUTO As RegisterClass 'LP Index0  Ocp iPH fsw threshold for PS0 autophase
        Public LP0_OCP_IPH_AVG_DELTA_PS0_AUTO As RegisterClass 'LP Index0  OCP iPH Avg Delta for PS0 autophase
        Public LP0_OCP_IPH_WARN_DELTA_PS0_AUTO As RegisterClass 'LP Index0  OCP iPH Warning Delta for PS0
        Public LP0_FSW_HOP_BLANK As RegisterClass 'LP Index0  FSW Hopping blank
        Public LP0_AUTOPHASE_STARTUP As RegisterClass 'LP Index0  Autophase Start up
        Public LP0_SVI2_VBOOT_ONLY As RegisterClass 'LP Index0  SVI2 Boot (without PSI2)
        Public LP0_SV_IOUT_SLOW_SEL As RegisterClass 'LP Index0  RSLT SV_IOUT_SLOW Selection
        Public LP0_IBAL_NFSW_CYCLE_DETECT As RegisterClass 'LP Index0  IBAL cycle detect setting 
        Public LP0_IBAL_NFSW_CYCLE_ATRH0 As RegisterClass 'LP Index0  ATRH1 Nh% setting for nfsw
        ''' <summary>
        ''' This field belongs to the FATR select family even though it is declared away from the
        ''' others.
        ''' </summary>
        Public LP0_FATR_OFFSET_SEL As RegisterClass 'LP Index0  FATR OFFSET Selection
        Public LP0_APC_DELTA_FSW1 As RegisterClass 'LP Index0  APC Delta Frequency Switching
        Public LP0_FAST_OCP_WARN_HYST As RegisterClass 'LP Index0  Fast OCP Threshold
        Public LP0_IBAL_ERR_DET_EXIT_MASK As RegisterClass 'LP Index0  Ibal error dtct exit mask
        Public LP0_CBOOT_EN As RegisterClass 'LP Index0  CBOOT Enabled
        Public LP0_VID0_DECAY_ONLY_N As RegisterClass 'LP Index0  VID0 Decay
        Public LP0_VID_FAST_TO_SLOW As RegisterClass 'LP Index0  VID fast to slow setting
        Public LP0_IPH_IMBALANCE_THR As RegisterClass 'LP Index0  PH Current Imbalance Threshold
        ''' <summary>
        ''' LP0_ZLOAD_OFFSET_PS1 is declared several lines further down, not next to this field.
        ''' </summary>
        Public LP0_ZLOAD_OFFSET_PS0 As RegisterClass 'LP Index0  ZLOAD Offset PS0
        ''' <summary>
        ''' This field has the same Capability label as LP0_CAPABILITY.
        ''' </summary>
        Public LP0_HC_SUPPORT As RegisterClass 'LP Index0  Capability
        ''' <summary>
        ''' LP0_VID_SETTING, LP0_OFFSET, their _I2C variants, and LP0_SUM_OFFSET in the status block
        ''' are all separate fields.
        ''' </summary>
        Public LP0_VID_SETTING_PLUS_OFFSET As RegisterClass 'LP Index0  Vid Setting Plus offset
        Public LP0_OPERATION As RegisterClass 'LP Index0  Operation
        Public LP0_ON_OFF_CONFIG As RegisterClass 'LP Index0  On-Off Config
        Public LP0_VOUT_MARGIN_LOW As RegisterClass 'LP Index0  Vout Margin Low
        Public LP0_VOUT_MARGIN_HIGH As RegisterClass 'LP Index0  Vout Margin High
        ''' <summary>
        ''' This field is distinct from LP0_MULT_VR_CONF in the control block and from the shared
        ''' LPD_MULT_VR_CONF_OTP and LPD_MULT_VR_CONF.
        ''' </summary>
        Public LP0_MULT_VR_CONF_OTP As RegisterClass 'LP Index0  Multiphase VR Configuration
        Public LP0_ICC_MAX_ADD As RegisterClass 'LP Index0   Additional Icc_max
        Public LP0_ZLOAD_OFFSET_PS1 As RegisterClass 'LP Index0  ZLOAD Offset PS1
        Public LP0_OCWARN_MIN_ON_TIME As RegisterClass 'LP Index0  OCWARN Min On Time
        Public LP0_VOUT_MODE As RegisterClass 'LP Index0  VOUT Mode
        Public LP0_IOFFSET_DELTA_VOUT_SCALE As RegisterClass 'LP Index0  IOFFSET Delta vout scale
        ''' <summary>
        ''' LP3_VR14_ENABLE in the 'All LP' block is a separate field.
        ''' </summary>
        Public LP0_VR14_ENABLE As RegisterClass 'LP Index0  VR14 Enabled
        Public LP0_APC_DELTA_VOUT_SCALE As RegisterClass 'LP Index0  APC Delta Vout Scale
        Public LP0_OCWARN_FSW_NCOUNT As RegisterClass 'LP Index0  OCWARN FSW Ncount
        Public LP0_LOADLINE_SCALE As RegisterClass 'LP Index0  LLScale
        Public LP0_ICC_MAX_SCALE As RegisterClass 'LP Index0  ICC_MAX_SCALE
        Public LP0_VOUT_COMMAND As RegisterClass 'LP Index0  Vout Command Scale
        ''' <summary>
        ''' LP0_IOFFSET_PS0 to LP0_IOFFSET_PS3 are not contiguous, because two other fields sit
        ''' between PS1 and PS2. This rail also has LP0_IOFFSET_OTP, LP0_IOFFSET, and the shared
        ''' IOFFSET_ALT and CH1 to CH8 *_IOFFSET fields.
        ''' </summary>
        Public LP0_IOFFSET_PS0 As RegisterClass 'LP Index0  IOFFSET Index0
        Public LP0_IOFFSET_PS1 As RegisterClass 'LP Index0  IOFFSET Index1
        Public LP0_KSLOPE_DIDV_SMALLL As RegisterClass 'LP Index0  KSLOPE DIDV Small LL
        Public LP0_FAST_OCP_WARN_INST_SEL As RegisterClass 'LP Index0  Fast OCP WARN Instantaneous Selection
        Public LP0_IOFFSET_PS2 As RegisterClass 'LP Index0  IOFFSET Index2
        Public LP0_IOFFSET_PS3 As RegisterClass 'LP Index0  IOFFSET Index3
        Public LP0_POUT_SCALE As RegisterClass 'LP Index0  Power Scale
        Public LP0_IBAL_OSRATE_DELTA As RegisterClass 'LP Index0  IBAL Oversampling Rate Delta
        ''' <summary>
        ''' The series runs from PH2 to PH8. SV_VOUT_SLOW_SEL, SV_POUT_SLOW_SEL and
        ''' LP0_IBAL_DOUBLER_MODE are interleaved with it, so do not rely on position when walking
        ''' the phases.
        ''' </summary>
        Public LP0_IBAL_OFFSET_PCT_PH2 As RegisterClass 'LP Index0  IBAL Offset Percentage Phase 2
        Public LP0_IBAL_OFFSET_PCT_PH3 As RegisterClass 'LP Index0  IBAL Offset Percentage Phase 3
        Public LP0_SV_VOUT_SLOW_SEL As RegisterClass 'LP Index0  SV VOUT Slow Selection
        Public LP0_SV_POUT_SLOW_SEL As RegisterClass 'LP Index0  SV POUT SLOW Selection
        Public LP0_IBAL_OFFSET_PCT_PH4 As RegisterClass 'LP Index0  IBAL Offset Percentage Phase 4
        Public LP0_IBAL_OFFSET_PCT_PH5 As RegisterClass 'LP Index0  IBAL Offset Percentage Phase 5
        Public LP0_IBAL_OFFSET_PCT_PH6 As RegisterClass 'LP Index0  IBAL Offset Percentage Phase 6
        Public LP0_IBAL_DOUBLER_MODE As RegisterClass 'LP Index0  Enable IBAL fault detect in doubler mode
        Public LP0_IBAL_OFFSET_PCT_PH7 As RegisterClass 'LP Index0  IBAL Offset Percentage Phase 7
        Public LP0_IBAL_OFFSET_PCT_PH8 As RegisterClass 'LP Index0  IBAL Offset Percentage Phase 8
        Public LP0_OSP_THR As RegisterClass 'LP Index0  OSP Threshold
        Public LP0_VOUT_OFFSET As RegisterClass 'LP Index0  VOUT Offset
        ''' <summary>
        ''' These are the _OTP slew fields. LP0_WP_SLEW_TT and LP0_WP_SLEW_0 to _3 without the
        ''' suffix are separate fields in the control block.
        ''' </summary>
        Public LP0_WP_SLEW_TT_OTP As RegisterClass 'LP Index0  WP_SLEW_TT_SETTING OTP
        Public LP0_WP_SLEW_0_OTP As RegisterClass 'LP Index0  VR slew 00 setting for ADD phase OTP
        Public LP0_WP_SLEW_1_OTP As RegisterClass 'LP Index0  VR slew 01 setting for ADD phase OTP
        Public LP0_WP_SLEW_2_OTP As RegisterClass 'LP Index0  VR slew 10 setting for ADD phase OTP
        Public LP0_WP_SLEW_3_OTP As RegisterClass 'LP Index0  VR slew 11 setting for ADD phase OTP
        ''' <summary>
        ''' The two fields share the Vout Full Scale label and differ only by the _L and _H suffix.
        ''' </summary>
        Public LP0_VOUT_FULLSCALE_L As RegisterClass 'LP Index0  Vout Full Scale Low
        Public LP0_VOUT_FULLSCALE_H As RegisterClass 'LP Index0  Vout Full Scale High
        Public LP0_PHSHED_SUP As RegisterClass 'LP Index0  PHSHED_SUP
        ''' <summary>
        ''' LP0_PHSHED_ACT in the control block is a separate field.
        ''' </summary>
        Public LP0_PHSHED_ACT_OTP As RegisterClass 'LP Index0  Active phase shedding count (0-based) OTP
        ''' <summary>
        ''' LP0_VIDOMAX_H_CAPA and LP0_VIDOMAX_L carry unrelated labels but share one stem.
        ''' LP3_VIDOMAX_H_CAPA is another field in the 'All LP' block.
        ''' </summary>
        Public LP0_VIDOMAX_H_CAPA As RegisterClass 'LP Index0  VIDOMAX_Capability
        Public LP0_VIDOMAX_L As RegisterClass 'LP Index0  Rail Operating Voltage MAX Register
        ''' <summary>
        ''' LP0_IOFFSET and LP0_TOFFSET in the control block are separate fields from these _OTP
        ''' ones.
        ''' </summary>
        Public LP0_IOFFSET_OTP As RegisterClass 'LP Index0  IOFFSET OTP
        Public LP0_TOFFSET_OTP As RegisterClass 'LP Index0  TOFFSET OTP
        Public LP0_STEP_SIZE As RegisterClass 'LP Index0  12.5mV Reg Setting
        Public LP0_BIAS_VID_TABLE As RegisterClass 'LP Index0  BIAS VID TABLE
        Public LP0_NEGVREN_SUP As RegisterClass 'LP Index0  NEGVREN_SUP
        ''' <summary>
        ''' LP0_NEGVREN_ACT in the control block is a separate field.
        ''' </summary>
        Public LP0_NEGVREN_ACT_OTP As RegisterClass 'LP Index0  NEGVREN_ACT_OTP
        ''' <summary>
        ''' The OSP fields for this rail continue below, and LP0_TEST_OSP_EN is in the control
        ''' block.
        ''' </summary>
        Public LP0_OSP_EN As RegisterClass 'LP Index0  OSP Enabling
        Public LP0_OSP_DUTY_LIMIT As RegisterClass 'LP Index0  OSP DUTY Limit
        Public LP0_OSP_EN_TON_DELAY As RegisterClass 'LP Index0  OSP Enable Ton Delay
        ''' <summary>
        ''' Each of LP0_HI_PRECISION_EN, LP0_PSYS_ENABLE, LP0_EXP_ACCURACY, LP0_HIGH_PWR and
        ''' LP0_PWRSTATE_SUP has an LP3_ or unprefixed namesake in the 'All LP' block. Those
        ''' namesakes are separate fields.
        ''' </summary>
        Public LP0_HI_PRECISION_EN As RegisterClass 'LP Index0  Auxiliary PSYS Precision
        Public LP0_PSYS_ENABLE As RegisterClass 'LP Index0  PSYS = PIN
        Public LP0_OSP_TIMEOUT As RegisterClass 'LP Index0  OSP TIMEOUT
        Public LP0_EXP_ACCURACY As RegisterClass 'LP Index0  Exponential accuracy
        Public LP0_HIGH_PWR As RegisterClass 'LP Index0  High Power configuration
        Public LP0_PWRSTATE_SUP As RegisterClass 'LP Index0  PWR state support
        Public LP0_KAVP_OVRCLK As RegisterClass 'LP Index0  KAVP in overclocking
        Public LP0_KLOW_AVP As RegisterClass 'LP Index0  Kp AVP low setting index
        ''' <summary>
        ''' This field is separate from LP0_KP_AVP_INDEX_1PH_OLD near the top of the block.
        ''' </summary>
        Public LP0_KP_AVP_INDEX_1PH As RegisterClass 'LP Index0  Kp AVP boost in DCM
        ''' <summary>
        ''' This field is separate from LP0_KP_AVP_INDEX_PFM_OLD.
        ''' </summary>
        Public LP0_KP_AVP_INDEX_PFM As RegisterClass 'LP Index0  Kp AVP boost in PFM
        Public LP0_SV_IOUT_INST_SEL As RegisterClass 'LP Index0  RSLT SV_IOUT_INST Selection
        Public LP0_KFP2_AVP As RegisterClass 'LP Index0  Kp/ki AVP
        Public LP0_KMID_AVP As RegisterClass 'LP Index0  Kp AVP middle
        Public LP0_PWM_BLANK_LESS10NS As RegisterClass 'LP Index0  PWM blank less 10nS
        Public LP0_PWM_ENFORCE_DISABLE As RegisterClass 'LP Index0  PWM Enforce Disable
        Public LP0_PWM_MIN_TON_DISABLE As RegisterClass 'LP Index0  PWM Min Ton Disable
        Public LP0_IBAL_2PH_MODE_EN As RegisterClass 'LP Index0  Ibal 2PH mode enable
        Public LP0_ATRL_SLEW_HOLD_SEL As RegisterClass 'LP Index0  
        Public LP0_ATRL_SLEW_RST_SEL As RegisterClass 'LP Index0  
        Public LP0_ATRL_SLEW_SET_SEL As RegisterClass 'LP Index0  
        Public LP0_ATRL_SLEW_TRUNC_EN As RegisterClass 'LP Index0  
        Public LP0_ATRLZ_TON_SLEW_EN As RegisterClass 'LP Index0  
        Public LP0_ATRL_SLEW_MIN_ON As RegisterClass 'LP Index0  
        Public LP0_PCL_LIM_UPPER As RegisterClass 'LP Index0  PCL Limit Upper value
        Public LP0_PID_ITERM_LIMIT_THR As RegisterClass 'LP Index0  PID Limit Threshold
        Public LP0_ATRLZ_FAST_EN As RegisterClass 'LP Index0  ATRL Zero state fast version enable
        Public LP0_ATRLZ_FAST_COUNT As RegisterClass 'LP Index0  ATRLZ_FAST number of clocks to hold ton
        Public LP0_ATRLZ_FAST_THR As RegisterClass 'LP Index0  ATRLZFAST Threshold
        ''' <summary>
        ''' These are per-rail fields. The unprefixed VIN_FULLSCALE_L and VIN_FULLSCALE_H in the
        ''' 'All LP' block are different fields.
        ''' </summary>
        Public LP0_VIN_FULLSCALE_L As RegisterClass 'LP Index0  VIN Fullscale Low
        Public LP0_VIN_FULLSCALE_H As RegisterClass 'LP Index0  VIN Fullscale High
        ''' <summary>
        ''' This field is tagged 'All LP' and sits between the rail 0 and rail 1 lists. Its position
        ''' does not make it part of either list.
        ''' </summary>
        Public IC_VERSION As RegisterClass 'All LP  SVID 2.05 good die
        ''' <summary>
        ''' This block repeats the rail 0 list in the same order. The only names without an LP0_
        ''' twin are LP1_TRACKING_MODE_ENABLE and LP1_TRACK_MODE_VIN_EQ_VDDQ. Several trailing
        ''' labels here differ from the matching LP0_ label, so the field names, not the labels, are
        ''' what line up.
        ''' </summary>
        Public LP1_IBAL_KI_INDEX As RegisterClass 'LP Index1  IBAL KI Index1
        Public LP1_IBAL_FAULT_THRESH As RegisterClass 'LP Index1  Ibal Fault Threshold Index1
        Public LP1_OCP_ITOT_AVG_PS0 As RegisterClass 'LP Index1  OCP ITOT Average PS1
        Public LP1_KP_FF_LPF As RegisterClass 'LP Index1  Kp FF LPF
        Public LP1_KAVP As RegisterClass 'LP Index1  KAVP
        Public LP1_PWMCNT_ADJ As RegisterClass 'LP Index1  PWMCount Adjust
        Public LP1_L_DIV_TCLK As RegisterClass 'LP Index1  L / Tclk
        Public LP1_VR_EN_SEL As RegisterClass 'LP Index1  
        Public LP1_KP_AVP_DELTA_ATR As RegisterClass 'LP Index1  Kp AVP from atr
        Public LP1_FATR1_TMAX As RegisterClass 'LP Index1  FATR1 Tmax
        Public LP1_HSS_ILIMIT As RegisterClass 'LP Index1  HSS Ilimit
        Public LP1_FATR2_TMAX As RegisterClass 'LP Index1  FATR2 Tmax
        Public LP1_PH_FAULT_DI As RegisterClass 'LP Index1  Disable Phase Fault detection
        Public LP1_DRFAULT_EN As RegisterClass 'LP Index1  DR Fault enable
        Public LP1_OC_VMAX As RegisterClass 'LP Index1  VR TDC
        Public LP1_OC_IOUT_TELEM_SCALE As RegisterClass 'LP Index1  HSS Ilimit
        Public LP1_DUTY_LIMIT As RegisterClass 'LP Index1  Duty Cycle Limit
        Public LP1_DUTY_LIMIT_LOWV As RegisterClass 'LP Index1  Duty Cycle Limit Low Voltage
        Public LP1_DVID_SR_FAST As RegisterClass 'LP Index1  DVID Slew Rate Fast
        Public LP1_OOVP_FIXED_THR As RegisterClass 'LP Index1  Over Over Voltage Protection Fixed Threshold
        Public LP1_OUVP_FIXED_THR As RegisterClass 'LP Index1  Over Under Voltage Protection Fixed Threshold
        Public LP1_VOUT_LOWV_THRESH As RegisterClass 'LP Index1  Vout low voltage threshold
        Public LP1_IBAL_FAULT_KFP_INDEX As RegisterClass 'LP Index1  Ibal Fault KFP Index
        Public LP1_KTRACK_HIZ As RegisterClass 'LP Index1  Kp tracking in HIZ
        Public LP1_KFP2_INDEX_1PH As RegisterClass 'LP Index1  Kp/Ki
        Public LP1_KP_ESR_INDEX As RegisterClass 'LP Index1  Kp Dist MO or outer loop or function Index1
        Public LP1_KFP1_INDEX_1PH As RegisterClass 'LP Index1  1Ph Kp/Fp
        Public LP1_PFM_EXIT_THRESH As RegisterClass 'LP Index1  PFM Exit Threshold
        Public LP1_KI_INDEX_1PH As RegisterClass 'LP Index1  Index Ki Stage
        Public LP1_DVID_SR_BOOST As RegisterClass 'LP Index1  DVID Slew Rate Boost Index1
        Public LP1_KP_AVP_INDEX_1PH_OLD As RegisterClass 'LP Index1  Kp Boost 
        Public LP1_SS_SR_SLOW_SEL As RegisterClass 'LP Index1  SS SR Slow SEL
        Public LP1_OUVP_VOUT_MIN As RegisterClass 'LP Index1  
        Public LP1_PFM_EN_START_HIGH As RegisterClass 'LP Index1  Enable PFM for High Load
        Public LP1_PFM_TON_SCALE_EN As RegisterClass 'LP Index1  PFM TON Scale Enable
        Public LP1_VSTART As RegisterClass 'LP Index1  VStart
        Public LP1_PROT_ID As RegisterClass 'LP Index1  LP1_PROT_ID
        Public LP1_PD_DROP_DLY As RegisterClass 'LP Index1  PD drop ps msg ack delay
        Public LP1_ATR_PS1_EN As RegisterClass 'LP Index1  
        Public LP1_ATR_PS2_EN As RegisterClass 'LP Index1  
        Public LP1_PD_DROP_IBAL_DLY As RegisterClass 'LP Index1  PD drop on IBAL Delay
        Public LP1_FATR1_WINDOW As RegisterClass 'LP Index1  FATR1 Window
        Public LP1_FATR2_WINDOW As RegisterClass 'LP Index1  FATR2 Window
        Public LP1_ATRL_EN As RegisterClass 'LP Index1  ATR1 enable
        Public LP1_ATRLZ_EN As RegisterClass 'LP Index1  ATR1 Zero enable
        Public LP1_KSLOPE_DIDV As RegisterClass 'LP Index1  Kslope DIDV
        Public LP1_PFM_ENTRY_THRESH As RegisterClass 'LP Index1  PFM Entry Threshold
        Public LP1_HIZ_SHUTDOWN_EN As RegisterClass 'LP Index1  High impedance Shutdown Enable
        Public LP1_HSS_EN As RegisterClass 'LP Index1  High-side Switch Enable
        ''' <summary>
        ''' This field has no LP0_ twin in the list, so swapping the prefix of an LP0_ name never
        ''' yields it.
        ''' </summary>
        Public LP1_TRACKING_MODE_ENABLE As RegisterClass 'LP Index1  Tracking mode enable
        Public LP1_PFM_TOFF_ADJ As RegisterClass 'LP Index1  Toff Adjust for PMF continuous mode
        Public LP1_PD_EN_ADD_FAST_ATRH As RegisterClass 'LP Index1  
        Public LP1_SS_RATE As RegisterClass 'LP Index1  Soft Start Rate
        Public LP1_XV_MODULO_SHIFT As RegisterClass 'LP Index1  LP1_XV_MODULO_SHIFT
        Public LP1_XV_VADDR_BASE As RegisterClass 'LP Index1  Extended Voltage base Address 
        Public LP1_TEMP_SHUT_THR As RegisterClass 'LP Index1  Temperature Shut Threshold
        Public LP1_TMAX As RegisterClass 'LP Index1  Tmax
        Public LP1_VBOOT As RegisterClass 'LP Index1  Vboot
        Public LP1_DVID_FALL_POST_HOLD As RegisterClass 'LP Index1  DVID fall post hold
        Public LP1_VID_TABLE As RegisterClass 'LP Index1  LP1_VID_TABLE
        Public LP1_DVID_K_DN As RegisterClass 'LP Index1  DVID K for downward DVID
        Public LP1_DVID_K_UP As RegisterClass 'LP Index1  DVID K for upward DVID
        Public LP1_OOVP_TRACK_THR As RegisterClass 'LP Index1  OOVP Tracking Threshold
        Public LP1_OUVP_TRACK_THR As RegisterClass 'LP Index1  OUVP Tracking Threshold
        Public LP1_DVID_RISE_POST_HOLD As RegisterClass 'LP Index1  DVID Rise Post Hold
        Public LP1_VOUT_OFFSET_LL As RegisterClass 'LP Index1  Voutconstant offset for Loadline correction
        Public LP1_KI_DELTA_NL_NEG As RegisterClass 'LP Index1  KI Delta Nonlinear Negative
        ''' <summary>
        ''' This is the second LP1_ field with no LP0_ twin in the list.
        ''' </summary>
        Public LP1_TRACK_MODE_VIN_EQ_VDDQ As RegisterClass 'LP Index1  track mode vin = vddq
        Public LP1_TOFF_DELAY As RegisterClass 'LP Index1  Toff Delay
        Public LP1_ATRH1_PS01_THR As RegisterClass 'LP Index1  ATRH1 PS0/PS1 Threshold
        Public LP1_ATRH3_TOFF As RegisterClass 'LP Index1  ATRH3 Toff
        Public LP1_ATRH3_TON As RegisterClass 'LP Index1  ATRH3 TON
        Public LP1_ATRH_EN As RegisterClass 'LP Index1  ATR1 High Enable
        Public LP1_ATRL_HIZ_IMIN_PH As RegisterClass 'LP Index1  ATR1 L HIZ Current min ph
        Public LP1_ATRH3_PS01_THR As RegisterClass 'LP Index1  ARH3 PS0/PS1 Threshold
        Public LP1_ATRLZ_TMIN As RegisterClass 'LP Index1  ATR1 Low Zero Tmin
        Public LP1_ATRLZ_TOFF As RegisterClass 'LP Index1  ATR1 Low Zero Toff
        Public LP1_ATRL1_PS01_THR As RegisterClass 'LP Index1  ATRL1 PS0/PS1 Threshold
        Public LP1_ATRLZ_TON As RegisterClass 'LP Index1  ATR1 Low Zero Ton
        Public LP1_DKAVP_PFM As RegisterClass 'LP Index1  DKAVP PFM
        Public LP1_ATRL2_PS01_THR As RegisterClass 'LP Index1  ATRL2 PS0/PS1 Threshold
        Public LP1_DVID_FALL_POST_OFFSET As RegisterClass 'LP Index1  DVID Fall Post Offset
        Public LP1_DVID_RISE_POST_OFFSET As RegisterClass 'LP Index1  DVID Rise Post Offset
        Public LP1_KD_DELTA_FATR As RegisterClass 'LP Index1  Kd delta FATR
        Public LP1_KP_DELTA_FATR As RegisterClass 'LP Index1  Kp delta FATR
        Public LP1_MANUAL_VID_TYPE As RegisterClass 'LP Index1  Manual VID Type
        Public LP1_MANUAL_PS_EN As RegisterClass 'LP Index1  Manual PS enable
        Public LP1_SVI2_OFFSET_OTP As RegisterClass 'LP Index1  SVI2 Offset OTP
        Public LP1_KI_DELTA_ATRL As RegisterClass 'LP Index1  KI Delta ATRL
        Public LP1_NCL_ILIMIT As RegisterClass 'LP Index1  NCL ILIMIT
        Public LP1_PFM_OFFSET As RegisterClass 'LP Index1  PFM Offset
        Public LP1_PWM_MIN_THIZ As RegisterClass 'LP Index1  PWM Min Thiz
        Public LP1_PWM_MIN_TOFF As RegisterClass 'LP Index1  PWM Min Toff
        Public LP1_PWM_MIN_TON As RegisterClass 'LP Index1  PWM Min Ton
        Public LP1_PD_EN_ADD_MAX_ATRH As RegisterClass 'LP Index1  PD Enable Additional Max ATRH
        Public LP1_PD_VIN_GAIN As RegisterClass 'LP Index1  PD Vin Gain
        Public LP1_K_DVID_ESR_DN As RegisterClass 'LP Index1  k factor for ESR (downward DVID droop)
        Public LP1_K_DVID_ESR_UP As RegisterClass 'LP Index1  k factor for ESR (upward DVID droop)
        Public LP1_PD_ADD_HYST As RegisterClass 'LP Index1  PD Additional Hysteresis
        Public LP1_KI_DELTA_NL_POS_THR As RegisterClass 'LP Index1  KI Delta Nonlinear Positive Threshold
        Public LP1_KI_DELTA_NL_NEG_THR As RegisterClass 'LP Index1  KI Delta Nonlinear Negative Threshold
        Public LP1_OC_TEMP_TELEM_SCALE As RegisterClass 'LP Index1  OC Temperature Telemetry Scale
        Public LP1_KTRACK_OFF As RegisterClass 'LP Index1  KTRACK OFF
        Public LP1_KTRACK_TR As RegisterClass 'LP Index1  KTRACK TR
        Public LP1_DECAY_OFFSET As RegisterClass 'LP Index1  Decay Offset
        Public LP1_NPH_MAX As RegisterClass 'LP Index1  Nph maximum limit
        Public LP1_PD_EXIT_THR As RegisterClass 'LP Index1  PD Exit Threshold
        Public LP1_PFM_EXIT_THR As RegisterClass 'LP Index1  PFM Exit Threshold
        Public LP1_PWMWIN_DLY As RegisterClass 'LP Index1  PWM window Delay
        Public LP1_FATR_ATRH_SEL As RegisterClass 'LP Index1  FATR ATRH Select
        Public LP1_FATR_ATRLI_SEL As RegisterClass 'LP Index1  FATR ATRLI Select
        Public LP1_FATR_IBAL_SEL As RegisterClass 'LP Index1  FATR IBAL Select
        Public LP1_FATR_PD_SEL As RegisterClass 'LP Index1  FATR PD Select
        Public LP1_FATR_PID_SEL As RegisterClass 'LP Index1  FATR PID Select
        Public LP1_IBAL_CM_GAIN As RegisterClass 'LP Index1  IBAL Common Mode Gain
        Public LP1_DCR_MODE As RegisterClass 'LP Index1  IR Sensing Mode
        Public LP1_IBAL_INTEG_THRESH As RegisterClass 'LP Index1  Ibal Integrator Threshold
        Public LP1_KSLOPE_CORR As RegisterClass 'LP Index1  K Slope Correction
        Public LP1_PWM_VALID_CLR_AUTO As RegisterClass 'LP Index1  Auto Clear PWM valid bits
        Public LP1_PWM_VALID_SET_AUTO As RegisterClass 'LP Index1  Auto set PWM valid bits
        Public LP1_PWMWIN_TR_DLY As RegisterClass 'LP Index1  PWM window track delay
        Public LP1_NCL_TMIN As RegisterClass 'LP Index1  NCL Tmin
        Public LP1_ATRH1_GAIN As RegisterClass 'LP Index1  ATRH1 Gain
        Public LP1_TEMP_SRC As RegisterClass 'LP Index1  Temperature source selection
        Public LP1_ICC_MAX As RegisterClass 'LP Index1  ICC max
        Public LP1_VR_TOL As RegisterClass 'LP Index1  VR tolerance
        Public LP1_EN_TO_SVID_RDY_LATENCY As RegisterClass 'LP Index1  Enable to SVID Ready Latency
        Public LP1_CAPABILITY As RegisterClass 'LP Index1  Capability
        Public LP1_ERR_FAULT_EN As RegisterClass 'LP Index1  error detector fault signal indication enable
        Public LP1_DOUBLER_MODE_N_CFG As RegisterClass 'LP Index1  Doboler mode number of Phase setting
        Public LP1_ICUR_SCALE As RegisterClass 'LP Index1  Current Scale
        Public LP1_OCP_ITOT_WARN_PS0 As RegisterClass 'LP Index1  OCP ITOT Warn PS0
        Public LP1_ALLCALL_SEL As RegisterClass 'LP Index1  
        Public LP1_VOUT_MAX_OTP As RegisterClass 'LP Index1  Vout max OTP
        Public LP1_SR_SLOW_SEL_OTP As RegisterClass 'LP Index1  SR slow sel OTP
        Public LP1_VID_I2C_SEL As RegisterClass 'LP Index1  VID I2C Select
        Public LP1_KP_INDEX_1PH As RegisterClass 'LP Index1  1Ph Kp/Fz
        Public LP1_OCP_ITOT_FSW_PS0 As RegisterClass 'LP Index1  OCP ITOT FSW PS0
        Public LP1_KD_INDEX_1PH As RegisterClass 'LP Index1  1Ph Kd Fsq
        Public LP1_IVID_OFFSET As RegisterClass 'LP Index1  iVID offset
        Public LP1_TON_DELAY As RegisterClass 'LP Index1  Ton Delay
        Public LP1_OSRATE As RegisterClass 'LP Index1  Over-sampling rate
        Public LP1_NCL_EN As RegisterClass 'LP Index1  NCL Enable
        Public LP1_KI_DELTA_NL_POS As RegisterClass 'LP Index1  KI Delta Nonlinear Positive
        Public LP1_OOVP_FIXED_EN As RegisterClass 'LP Index1  OOVP Fixed Enable
        Public LP1_OOVP_TRACK_EN As RegisterClass 'LP Index1  OOVP Tracking Enable
        Public LP1_OUVP_FIXED_EN As RegisterClass 'LP Index1  OUVP Fixed Enable
        Public LP1_OUVP_TRACK_EN As RegisterClass 'LP Index1  OUVP Tracking Enable
        Public LP1_PD_IGNORE_IVID As RegisterClass 'LP Index1  PD Ignore iVID
        Public LP1_PID_SCALE_VIN_EN As RegisterClass 'LP Index1  PID SCALE VIN Enable
        Public LP1_MANUAL_VID_CLAMP_EN As RegisterClass 'LP Index1  Manual VID hold enable
        Public LP1_PHASE_FAULT_EN As RegisterClass 'LP Index1  Phase Fault Enable
        ''' <summary>
        ''' This field is named VS1_ rather than LP1_, and it is the rail 1 twin of VS0_AUTO_ZERO.
        ''' </summary>
        Public VS1_AUTO_ZERO As RegisterClass 'LP Index1  Auto Zero
        Public LP1_BIF_VS_STEP As RegisterClass 'LP Index1  BiF VS Step
        Public LP1_BIF_VS_STEP_LIM As RegisterClass 'LP Index1  BiF VS Step Limit
        Public LP1_VERR_BIG_THR As RegisterClass 'LP Index1  Big Verr Threshold
        Public LP1_PID_NPH_SCALE_STRENGTH As RegisterClass 'LP Index1  PID NPH Scale Strength
        Public LP1_BIF_VS_STEP_LIM_EN As RegisterClass 'LP Index1  BiF VS Step Limit Enable
        Public LP1_BIF_VS_STEP_EN As RegisterClass 'LP Index1  BiF VS Step Enable
        Public LP1_PFM_TON_SCALE_THIZ_RATIO As RegisterClass 'LP Index1  PFM Ton scale thiz ratio
        Public LP1_KFP1_DELTA_FATR As RegisterClass 'LP Index1  Kp delta FATR
        Public LP1_PFM_THIZ_THRESH As RegisterClass 'LP Index1  PFM Thiz Threshold
        Public LP1_FAST_NUM_AVG As RegisterClass 'LP Index1  Fast Number of Average
        Public LP1_PFM_ILOAD_TRIM As RegisterClass 'LP Index1  PFM Iload Trim
        Public LP1_KPID_DELTA_SS As RegisterClass 'LP Index1  Kpid Delta SS
        Public LP1_SVI2_DVID_DELAY As RegisterClass 'LP Index1  SVI2 DVID Delay
        Public LP1_VID_VMAX_REJECT_EN As RegisterClass 'LP Index1  VID Vmax reject Enable
        Public LP1_KP_AVP_INDEX_PFM_OLD As RegisterClass 'LP Index1  KP AVP Boost in PFM (i.e. scale Kp AVP after phaseAdd
        Public LP1_PIN_ALERT_CLR_SEL As RegisterClass 'LP Index1  Pin Alert Clear Select
        Public LP1_PD_EN_AUTOPHASE As RegisterClass 'LP Index1  PD Enable Autophase
        Public LP1_PD_EN_PFM As RegisterClass 'LP Index1  PD Enable PFM
        Public LP1_NPH_PS0_MAX As RegisterClass 'LP Index1  Nph PS0 Maximum
        Public LP1_NPH_PS1_MAX As RegisterClass 'LP Index1  Nph PS1 Maximum
        Public LP1_NPH_PS2_MAX As RegisterClass 'LP Index1  Nph PS2 Maximum
        Public LP1_NPH_PS3_MAX As RegisterClass 'LP Index1  Nph PS3 Maximum
        Public LP1_KFP_SLOW_INDEX As RegisterClass 'LP Index1  KFP SLOW Index
        Public LP1_KFP2_DELTA_SS As RegisterClass 'LP Index1  Kp delta slope compensation
        Public LP1_KFP2_DELTA_FATR As RegisterClass 'LP Index1  Kp delta FATR
        Public LP1_PFM_TON_PW As RegisterClass 'LP Index1  PFM Ton Powerwin
        Public LP1_PH_ADD_SET_SEL As RegisterClass 'LP Index1  Phase Add Set Select
        Public LP1_PH_DROP_SET_SEL As RegisterClass 'LP Index1  Phase Drop Set Select
        Public LP1_DCR_TCOMP As RegisterClass 'LP Index1  DCR Tcomp
        Public LP1_FSW_SPECTRUM_EN As RegisterClass 'LP Index1  FSW SPECTRUM Enable
        Public LP1_ONE_OVER_L As RegisterClass 'LP Index1  1/L
        Public LP1_KTRACK_ON As RegisterClass 'LP Index1  KTRACK ON
        Public LP1_IVID1_VID_OTP As RegisterClass 'LP Index1  iVID table1 VID for OTP
        Public LP1_IVID1_CUR_OTP As RegisterClass 'LP Index1  iVID table1 current for OTP
        Public LP1_IVID2_VID_OTP As RegisterClass 'LP Index1  iVID table2 VID for OTP
        Public LP1_IVID2_CUR_OTP As RegisterClass 'LP Index1  iVID table2 current for OTP
        Public LP1_IVID3_VID_OTP As RegisterClass 'LP Index1  iVID table3 VID for OTP
        Public LP1_IVID3_CUR_OTP As RegisterClass 'LP Index1  iVID table3 current for OTP
        Public LP1_SPARE_CFG5 As RegisterClass 'LP Index1  SPARE_CFG5
        Public LP1_VOUT_MAX_OVRCLK As RegisterClass 'LP Index1  Vout max overclock value
        Public LP1_ICC_MAX_OVRCLK As RegisterClass 'LP Index1  ICC_MAX_ADDover clock value
        Public LP1_DVID_SR_FAST_OVRCLK As RegisterClass 'LP Index1  DVID SR fast overclock value
        Public LP1_MAX_OSRATE_DELTA As RegisterClass 'LP Index1  MAX OSRATE Delta 
        Public LP1_FSW_SPECTRUM_DELAY As RegisterClass 'LP Index1  FSW Spectrum Delay
        Public LP1_IBAL_KP As RegisterClass 'LP Index1  IBAL Gain
        Public LP1_IBAL_KP_FATR As RegisterClass 'LP Index1  IBAL Gain for FATR
        Public LP1_OCP_IPH_FSW_PS0_AUTO As RegisterClass 'LP Index1  Ocp iPH fsw threshold for PS0 autophase
        Public LP1_OCP_IPH_AVG_DELTA_PS0_AUTO As RegisterClass 'LP Index1  Ocp iPH Avg Delta for PS0 autophase
        Public LP1_OCP_IPH_WARN_DELTA_PS0_AUTO As RegisterClass 'LP Index1  Ocp iPH Delta for PS0 autophase
        Public LP1_FSW_HOP_BLANK As RegisterClass 'LP Index1  FSW Hopping blank
        Public LP1_AUTOPHASE_STARTUP As RegisterClass 'LP Index1  Autophase Start up
        Public LP1_SVI2_VBOOT_ONLY As RegisterClass 'LP Index1  SVI2 Boot (without PSI2)
        Public LP1_SV_IOUT_SLOW_SEL As RegisterClass 'LP Index1  RSLT SV_IOUT_SLOW Selection
        Public LP1_IBAL_NFSW_CYCLE_DETECT As RegisterClass 'LP Index1  IBAL cycle detect setting 
        Public LP1_IBAL_NFSW_CYCLE_ATRH0 As RegisterClass 'LP Index1  ATRH1 Nh% setting for nfsw
        Public LP1_FATR_OFFSET_SEL As RegisterClass 'LP Index1  FATR offset selection
        Public LP1_APC_DELTA_FSW1 As RegisterClass 'LP Index1  APC Delta Frequency Switching
        Public LP1_FAST_OCP_WARN_HYST As RegisterClass 'LP Index1  Fast OCP Threshold
        Public LP1_IBAL_ERR_DET_EXIT_MASK As RegisterClass 'LP Index1  Ibal error dtct exit mask
        Public LP1_CBOOT_EN As RegisterClass 'LP Index1  CBOOT Enabled
        Public LP1_VID0_DECAY_ONLY_N As RegisterClass 'LP Index1  VID0 Decay
        Public LP1_VID_FAST_TO_SLOW As RegisterClass 'LP Index1  LP1_VID_FAST_TO_SLOW
        Public LP1_IPH_IMBALANCE_THR As RegisterClass 'LP Index1  PH Current Imbalance Threshold
        Public LP1_ZLOAD_OFFSET_PS0 As RegisterClass 'LP Index1  ZLOAD Offset PS0
        Public LP1_HC_SUPPORT As RegisterClass 'LP Index1  Capability
        Public LP1_VID_SETTING_PLUS_OFFSET As RegisterClass 'LP Index1  Vid Setting Plus offset
        Public LP1_OPERATION As RegisterClass 'LP Index1  Operation
        Public LP1_ON_OFF_CONFIG As RegisterClass 'LP Index1  On-Off Config
        Public LP1_VOUT_MARGIN_LOW As RegisterClass 'LP Index1  Vout Margin Low
        Public LP1_VOUT_MARGIN_HIGH As RegisterClass 'LP Index1  Vout Margin High
        Public LP1_MULT_VR_CONF_OTP As RegisterClass 'LP Index1  Multiphase VR Configuration
        Public LP1_ICC_MAX_ADD As RegisterClass 'LP Index1   Additional Icc_max
        Public LP1_ZLOAD_OFFSET_PS1 As RegisterClass 'LP Index1  ZLOAD Offset PS1
        Public LP1_OCWARN_MIN_ON_TIME As RegisterClass 'LP Index1  OCWARN Min On Time
        Public LP1_VOUT_MODE As RegisterClass 'LP Index1  VOUT Mode
        Public LP1_IOFFSET_DELTA_VOUT_SCALE As RegisterClass 'LP Index1  IOFFSET Delta vout scale
        Public LP1_VR14_ENABLE As RegisterClass 'LP Index1  VR14 Enabled
        Public LP1_APC_DELTA_VOUT_SCALE As RegisterClass 'LP Index1  APC Delta Vout Scale
        Public LP1_OCWARN_FSW_NCOUNT As RegisterClass 'LP Index1  OCWARN FSW Ncount
        Public LP1_LOADLINE_SCALE As RegisterClass 'LP Index1  LLScale
        Public LP1_ICC_MAX_SCALE As RegisterClass 'LP Index1  ICC_MAX_SCALE
        Public LP1_VOUT_COMMAND As RegisterClass 'LP Index1  Vout Command Scale
        Public LP1_IOFFSET_PS0 As RegisterClass 'LP Index1  IOFFSET Index0
        Public LP1_IOFFSET_PS1 As RegisterClass 'LP Index1  IOFFSET Index1
        Public LP1_KSLOPE_DIDV_SMALLL As RegisterClass 'LP Index1  KSLOPE DIDV Small LL
        Public LP1_FAST_OCP_WARN_INST_SEL As RegisterClass 'LP Index1  Fast OCP WARN Instantaneous Selection
        Public LP1_IOFFSET_PS2 As RegisterClass 'LP Index1  IOFFSET Index2
        Public LP1_IOFFSET_PS3 As RegisterClass 'LP Index1  IOFFSET Index3
        Public LP1_POUT_SCALE As RegisterClass 'LP Index1  Power Scale
        Public LP1_IBAL_OSRATE_DELTA As RegisterClass 'LP Index1  IBAL Oversampling Rate Delta
        Public LP1_IBAL_OFFSET_PCT_PH2 As RegisterClass 'LP Index1  IBAL Offset Percentage Phase 2
        Public LP1_IBAL_OFFSET_PCT_PH3 As RegisterClass 'LP Index1  IBAL Offset Percentage Phase 3
        Public LP1_SV_VOUT_SLOW_SEL As RegisterClass 'LP Index1  SV VOUT Slow Selection
        Public LP1_SV_POUT_SLOW_SEL As RegisterClass 'LP Index1  SV POUT SLOW Selection
        Public LP1_IBAL_OFFSET_PCT_PH4 As RegisterClass 'LP Index1  IBAL Offset Percentage Phase 4
        Public LP1_IBAL_OFFSET_PCT_PH5 As RegisterClass 'LP Index1  IBAL Offset Percentage Phase 5
        Public LP1_IBAL_OFFSET_PCT_PH6 As RegisterClass 'LP Index1  IBAL Offset Percentage Phase 6
        Public LP1_IBAL_DOUBLER_MODE As RegisterClass 'LP Index1  Enable IBAL fault detect in doubler mode
        Public LP1_IBAL_OFFSET_PCT_PH7 As RegisterClass 'LP Index1  IBAL Offset Percentage Phase 7
        Public LP1_IBAL_OFFSET_PCT_PH8 As RegisterClass 'LP Index1  IBAL Offset Percentage Phase 8
        Public LP1_OSP_THR As RegisterClass 'LP Index1  OSP Threshold
        Public LP1_VOUT_OFFSET As RegisterClass 'LP Index1  VOUT Offset
        Public LP1_WP_SLEW_TT_OTP As RegisterClass 'LP Index1  WP_SLEW_TT_SETTING OTP
        Public LP1_WP_SLEW_0_OTP As RegisterClass 'LP Index1  VR slew 00 setting for ADD phase OTP
        Public LP1_WP_SLEW_1_OTP As RegisterClass 'LP Index1  VR slew 01 setting for ADD phase OTP
        Public LP1_WP_SLEW_2_OTP As RegisterClass 'LP Index1  VR slew 10 setting for ADD phase OTP
        Public LP1_WP_SLEW_3_OTP As RegisterClass 'LP Index1  VR slew 11 setting for ADD phase OTP
        Public LP1_VOUT_FULLSCALE_L As RegisterClass 'LP Index1  Vout Full Scale Low
        Public LP1_VOUT_FULLSCALE_H As RegisterClass 'LP Index1  Vout Full Scale High
        Public LP1_PHSHED_SUP As RegisterClass 'LP Index1  PHSHED_SUP
        Public LP1_PHSHED_ACT_OTP As RegisterClass 'LP Index1  Active phase shedding count (0-based) OTP
        Public LP1_VIDOMAX_H_CAPA As RegisterClass 'LP Index1  VIDOMAX_Capability
        Public LP1_VIDOMAX_L As RegisterClass 'LP Index1  Rail Operating Voltage MAX Register
        Public LP1_IOFFSET_OTP As RegisterClass 'LP Index1  IOFFSET OTP
        Public LP1_TOFFSET_OTP As RegisterClass 'LP Index1  TOFFSET OTP
        Public LP1_STEP_SIZE As RegisterClass 'LP Index1  SVI2R 12.5mV Reg Setting
        Public LP1_BIAS_VID_TABLE As RegisterClass 'LP Index1  BIAS VID Table
        Public LP1_NEGVREN_SUP As RegisterClass 'LP Index1  NEGVREN_SUP
        Public LP1_NEGVREN_ACT_OTP As RegisterClass 'LP Index1  NEGVREN_ACT_OTP
        Public LP1_OSP_EN As RegisterClass 'LP Index1  OSP Enabling
        Public LP1_OSP_DUTY_LIMIT As RegisterClass 'LP Index1  OSP duty limit
        Public LP1_OSP_EN_TON_DELAY As RegisterClass 'LP Index1  OSP Enable Ton Delay
        Public LP1_HI_PRECISION_EN As RegisterClass 'LP Index1  Auxiliary PSYS Precision
        Public LP1_PSYS_ENABLE As RegisterClass 'LP Index1  PSYS = PIN
        Public LP1_OSP_TIMEOUT As RegisterClass 'LP Index1  OSP TIMEOUT
        Public LP1_EXP_ACCURACY As RegisterClass 'LP Index1  Exponential accuracy
        Public LP1_HIGH_PWR As RegisterClass 'LP Index1  High Power configuration
        Public LP1_PWRSTATE_SUP As RegisterClass 'LP Index1  PWR state support
        Public LP1_KAVP_OVRCLK As RegisterClass 'LP Index1  KAVP in overclocking
        Public LP1_KLOW_AVP As RegisterClass 'LP Index1  Kp AVP low setting index
        Public LP1_KP_AVP_INDEX_1PH As RegisterClass 'LP Index1  Kp AVP boost in DCM
        Public LP1_KP_AVP_INDEX_PFM As RegisterClass 'LP Index1  Kp AVP boost in PFM
        Public LP1_SV_IOUT_INST_SEL As RegisterClass 'LP Index1  RSLT SV_IOUT_INST Selection
        Public LP1_KFP2_AVP As RegisterClass 'LP Index1  Kp/ki AVP
        Public LP1_KMID_AVP As RegisterClass 'LP Index1  Kp AVP middle
        Public LP1_PWM_BLANK_LESS10NS As RegisterClass 'LP Index1  PWM blank less 10nS
        Public LP1_PWM_ENFORCE_DISABLE As RegisterClass 'LP Index1  PWM Enforce Disable
        Public LP1_PWM_MIN_TON_DISABLE As RegisterClass 'LP Index1  PWM Min Ton Disable
        Public LP1_IBAL_2PH_MODE_EN As RegisterClass 'LP Index1  ibal 2PH mode enable
        Public LP1_ATRL_SLEW_HOLD_SEL As RegisterClass 'LP Index1  
        Public LP1_ATRL_SLEW_RST_SEL As RegisterClass 'LP Index1  
        Public LP1_ATRL_SLEW_SET_SEL As RegisterClass 'LP Index1  
        Public LP1_ATRL_SLEW_TRUNC_EN As RegisterClass 'LP Index1  
        Public LP1_ATRLZ_TON_SLEW_EN As RegisterClass 'LP Index1  
        Public LP1_ATRL_SLEW_MIN_ON As RegisterClass 'LP Index1  
        Public LP1_PCL_LIM_UPPER As RegisterClass 'LP Index1  PCL Limit Upper value
        Public LP1_PID_ITERM_LIMIT_THR As RegisterClass 'LP Index1  PID Limit Threshold
        Public LP1_ATRLZ_FAST_EN As RegisterClass 'LP Index1  ATRL Zero state fast version enable
        Public LP1_ATRLZ_FAST_COUNT As RegisterClass 'LP Index1  ATRLZ_FAST number of clocks to hold ton
        Public LP1_ATRLZ_FAST_THR As RegisterClass 'LP Index1  ATRLZFAST Threshold
        Public LP1_VIN_FULLSCALE_L As RegisterClass 'LP Index1  VIN Fullscale Low
        Public LP1_VIN_FULLSCALE_H As RegisterClass 'LP Index1  VIN Fullscale High
        ''' <summary>
        ''' The shared 'All LP' settings start here. Most names carry no rail prefix. Some use LP3_
        ''' and some end in _LP1, and neither form has a matching block of its own.
        ''' </summary>
        Public PTAT_MIN_CODE As RegisterClass 'All LP  Min Code for PTAT
        Public ATSEN_TEMP_TRIM As RegisterClass 'All LP  ATSEN Temperature Trim Value
        Public BTSEN_TEMP_TRIM As RegisterClass 'All LP  BTSEN Temperature Trim Value
        Public ATSEN_MEAS_EN As RegisterClass 'All LP  ATSEN Measurement Enabled
        Public BTSEN_MEAS_EN As RegisterClass 'All LP  BTSEN Measurement Enabled 
        ''' <summary>
        ''' The general purpose pin fields are split. The two *_FLIP fields are here, GP0_DRIVE_EN
        ''' and GP1_DRIVE_EN are further down, and GP0_PAD_SEL and GP1_PAD_SEL are in other places
        ''' again.
        ''' </summary>
        Public GP0_FLIP As RegisterClass 'All LP  General Propose Pin 0 Flip
        Public GP1_FLIP As RegisterClass 'All LP  General Propose Pin 1 Flip
        Public VBODY_LSFET As RegisterClass 'All LP  VBODY LSFET
        ''' <summary>
        ''' This field is distinct from LP0_ALLCALL_SEL and LP1_ALLCALL_SEL, and LP3_ALLCALL_ACT is
        ''' a separate field in a later block.
        ''' </summary>
        Public LP3_ALLCALL_SEL As RegisterClass 'All LP  SMB/SVID/Both Control
        ''' <summary>
        ''' The per-phase offsets are contiguous and numbered from 1 to 8.
        ''' </summary>
        Public CH1_IOFFSET As RegisterClass 'All LP  Phase  1 Current offset for iout remote telemetry
        Public CH2_IOFFSET As RegisterClass 'All LP  Phase  2 Current offset for iout remote telemetry
        Public CH3_IOFFSET As RegisterClass 'All LP  Phase  3 Current offset for iout remote telemetry
        Public CH4_IOFFSET As RegisterClass 'All LP  Phase  4 Current offset for iout remote telemetry
        Public CH5_IOFFSET As RegisterClass 'All LP  Phase  5 Current offset for iout remote telemetry
        Public CH6_IOFFSET As RegisterClass 'All LP  Phase  6 Current offset for iout remote telemetry
        Public CH7_IOFFSET As RegisterClass 'All LP  Phase  7 Current offset for iout remote telemetry
        Public CH8_IOFFSET As RegisterClass 'All LP  Phase  8 Current offset for iout remote telemetry
        Public CONFIG_DELAY As RegisterClass 'All LP  Configuration delay register
        Public PI_VIN_PWL_OFFSET As RegisterClass 'All LP  PI_VIN_PWL_OFFSET
        Public VAUX_ON_THR As RegisterClass 'All LP  VAUX ON threshold
        Public VAUX_IUVP_THR As RegisterClass 'All LP  Setting threshold for Fixed fault shutdown
        Public VIN_SRC_SEL As RegisterClass 'All LP  VIN measurement source selection
        Public FAULT_LPF_NUM_FSW As RegisterClass 'All LP  FAULT LPF NUM FSW
        Public VIN_TRIM As RegisterClass 'All LP  VIN TRIM
        Public TS_PULSE_MODE As RegisterClass 'All LP  TS PULSE MODE
        Public IIN_EST_ALPHA As RegisterClass 'All LP  
        ''' <summary>
        ''' The DR_NL gain and knee have four variants each: the plain one, _ALT, _LP1 and _ALT_LP1.
        ''' The rail appears as a suffix here, and the unsuffixed field carries no rail marker.
        ''' </summary>
        Public DR_NL_GAIN As RegisterClass 'All LP  Average Load Line Current Temperature Scaling Gain
        Public DR_NL_KNEE As RegisterClass 'All LP  DR NL KNEE
        Public PFM_EN_IMMEDIATE_EXIT As RegisterClass 'All LP  PFM Enable immediate exit
        Public VID_DAC_HIGH_EN As RegisterClass 'All LP  VID DAC HIGH Enable
        Public ATRH_IMMEDIATE_ADD_EN As RegisterClass 'All LP  ATRH immediate add enable
        Public PFM_COMP_ADD_EN As RegisterClass 'All LP  PFM COMP ADD enable
        Public BYPASS_SHUTDOWN_WAIT As RegisterClass 'All LP  Bypass shutdown wait logic
        Public DRIVER_HIZ_TYPE_SEL As RegisterClass 'All LP  Driver HiZ type selection
        Public LSFET_EN As RegisterClass 'All LP  LSFET enable
        Public PD_IGNORE_PS As RegisterClass 'All LP  PD ignore PS
        ''' <summary>
        ''' This field pairs with the per-rail LP0_XV_MODULO_SHIFT and LP1_XV_MODULO_SHIFT, as well
        ''' as XV_VADDR_OFFSET and LP3_XV_VADDR_BASE declared further down.
        ''' </summary>
        Public XV_VADDR_MODULO As RegisterClass 'All LP  Extended voltage VADDR based on modulo addressing
        Public VAUX_LOOP_EN As RegisterClass 'All LP  VAUX LOOP enable
        Public IIN_EST_EN As RegisterClass 'All LP  Enable IIN Estimate
        Public FORCE_DUTY_QUAL As RegisterClass 'All LP  Force Duty Qualification
        Public TEMP_ZONE_EN As RegisterClass 'All LP  Temperature Zone based control
        ''' <summary>
        ''' This field is separate from the per-rail OOVP fixed and tracking enables.
        ''' </summary>
        Public OOVP_PROTECT_EN As RegisterClass 'All LP  OOVP Protect enable scheme
        ''' <summary>
        ''' The MDAC settings are scattered. MDAC_IN_UNSIGNED_FORMAT, MDAC_NEG_IGNORE, MDAC_EN,
        ''' MDAC_IMON_SEL and MDAC_SHIFT follow later, MDAC_MASK is in a later 'All LP' block, and
        ''' the MDAC_REF_DIG_* fields are in the 'LP Index2' block.
        ''' </summary>
        Public MDAC_OFFSET As RegisterClass 'All LP  MDAC Output Offset value
        Public MDAC_OUT_SIGN_FORMAT As RegisterClass 'All LP  MDAC Output Sign Format
        Public PD_EN_ADD_FAST_DVID As RegisterClass 'All LP  PD enable addtional fast DVID
        Public PD_EN_ADD_FAST_FATR As RegisterClass 'All LP  PD enable addtional fast FAtr1 and Fatr2
        Public PD_EN_ADD_FAST_PCL As RegisterClass 'All LP  PD enable additional fast PCL
        Public PD_EN_ADD_FAST_TEMP As RegisterClass 'All LP  PD enable additional fast TEMP
        Public EXT_FAULT1_IN_SEL As RegisterClass 'All LP  
        Public EXT_FAULT2_IN_SEL As RegisterClass 'All LP  
        Public PI_MEAS_EN As RegisterClass 'All LP  PI_MEAS_EN
        Public VAUX_SRC_SEL As RegisterClass 'All LP  VAUX_SRC_SEL
        Public VID_REJECT_EN As RegisterClass 'All LP  Enable SVID / PMB master VID rejection
        Public SVI2_DEGLITCH_BYPASS As RegisterClass 'All LP  
        Public MCFG_EN As RegisterClass 'All LP  MCFG ENABLE
        Public OVERCLOCK_EN As RegisterClass 'All LP  OVERCLOCKING enable
        Public GP1_PAD_SEL As RegisterClass 'All LP  GP1_PAD_SEL
        Public ISZ_ACQ_ERR_LIMIT As RegisterClass 'All LP  
        Public XV_VADDR_OFFSET As RegisterClass 'All LP  VADDR Offset value
        Public IIN_EST_OFFSET As RegisterClass 'All LP  iin_est_offset
        Public MASK_VBOOT_ALERT_EN As RegisterClass 'All LP  Mask Vboot Alert for SMB programmed Vboot
        Public PTAT_PWL_SLOPE As RegisterClass 'All LP  PTAT Phase Add/Drop Power window slope translation
        Public AUTO_PH_DETECT_EN As RegisterClass 'All LP  Auto phase Detector enable
        Public LANLETRA_OCP_EN As RegisterClass 'All LP  LANLETRA OCP enable
        Public OC_MODE_1V2 As RegisterClass 'All LP  OC MODE 1V2
        Public PIP_RMUX_CAL_EN As RegisterClass 'All LP  Enable PIP RMUX CAL measurements
        Public DATA_RDY_WIN_LENGTH As RegisterClass 'All LP  Data Ready signal has definable width
        Public IIN_PWL_SLOPE As RegisterClass 'All LP  IIN_PWL_SLOPE
        Public VAUX_TRIM As RegisterClass 'All LP  VAUX_TRIM
        Public LPD_IIN_IOCP_THR As RegisterClass 'All LP  LPD_IIN_IOCP_THR
        Public PI_IIN_PWL_SLOPE As RegisterClass 'All LP  PI_IIN_PWL_SLOPE
        Public PS4_RDY_MODE_SEL As RegisterClass 'All LP  PS4_RDY_MODE_SEL
        Public WAIT_FOR_TEMP_OK As RegisterClass 'All LP  WAIT FOR TEMP OK
        ''' <summary>
        ''' This field is separate from LP0_PIN_ALERT_CLR_SEL and LP1_PIN_ALERT_CLR_SEL.
        ''' </summary>
        Public LP3_PIN_ALERT_CLR_SEL As RegisterClass 'All LP  Pin Alert Clear Select for LP3
        Public PIP_CAL_BYPASS As RegisterClass 'All LP  Bypass PIP Gain and Offset Correction
        Public PI_VIN_PWL_SLOPE As RegisterClass 'All LP  PI_VIN_PWL_SLOPE
        Public CLK_50MHZ_SP_PH_SEL As RegisterClass 'All LP  SP clock phase select
        Public LPD_PIN_CATFAULT_EN As RegisterClass 'All LP  LPD_PIN_CATFAULT_EN
        Public VIN_PWL_SLOPE As RegisterClass 'All LP  VIN_PWL_SLOPE
        Public VR_READY_PAD_SEL As RegisterClass 'All LP  VR_READY_PAD_SEL
        Public I2C_EN_3V3 As RegisterClass 'All LP  I2C EN 3V3
        Public SVID_REJECT_LATENCY As RegisterClass 'All LP  SVID pending transaction latency
        ''' <summary>
        ''' These two fields are distinct from the FAULT1_MASK_* and FAULT2_MASK_* pieces declared
        ''' below.
        ''' </summary>
        Public FAULT1_MASK_LP As RegisterClass 'All LP  FAULT1 MASK LP
        Public FAULT2_MASK_LP As RegisterClass 'All LP  FAULT2 MASK LP
        Public ERR_RATIO_SEL As RegisterClass 'All LP  IBAL ERR sum 1:N pulse mode limit
        Public VIN_FIX As RegisterClass 'All LP  Fixed VIN value
        Public ATSEN_TEMP_SOURCE_TYPE As RegisterClass 'All LP  ATSEN temperature input select
        Public BTSEN_TEMP_SOURCE_TYPE As RegisterClass 'All LP  BTSEN temperature input select
        ''' <summary>
        ''' CH1_APC to CH8_APC are scattered among unrelated fields up to CH8_APC, so code that
        ''' walks the channels must use names, not positions. APC_ALT and APC_ALT_LP1 are separate
        ''' fields.
        ''' </summary>
        Public CH1_APC As RegisterClass 'All LP  Auto Phase Control
        Public LPD_VIN_IOVP_THR As RegisterClass 'All LP  LPD_VIN_IOVP_THR
        Public CH2_APC As RegisterClass 'All LP  Auto Phase Control
        ''' <summary>
        ''' FAULT1_PAD_SEL, FAULT2_PAD_SEL and their _OLD variants are declared far below these
        ''' flip, select and drive fields.
        ''' </summary>
        Public FAULT1_FLIP As RegisterClass 'All LP  FAULT1_FLIP
        Public FAULT1_SEL As RegisterClass 'All LP  FAULT1_SEL
        Public FAULT1_DRIVE_EN As RegisterClass 'All LP  FAULT1_DRIVE_EN
        Public FAULT2_FLIP As RegisterClass 'All LP  FAULT2_FLIP
        Public FAULT2_SEL As RegisterClass 'All LP  FAULT2_SEL
        Public FAULT2_DRIVE_EN As RegisterClass 'All LP  FAULT2_DRIVE_EN
        Public CH3_APC As RegisterClass 'All LP  Auto Phase Control
        Public LPD_VIN_ON_THR As RegisterClass 'All LP  LPD_VIN_ON_THR
        Public CH4_APC As RegisterClass 'All LP  Auto Phase Control
        Public LPD_VIN_IUVP_THR As RegisterClass 'All LP  LPD_VIN_IUVP_THR
        Public CH5_APC As RegisterClass 'All LP  Auto Phase Control
        Public LP3_XV_VADDR_BASE As RegisterClass 'All LP  Extended Voltage Address base for PMB 
        Public CATFAULT_OOVP_EN As RegisterClass 'All LP  CATFAULT_OOVP_EN
        Public VALERTN_FLIP As RegisterClass 'All LP  VALERTN_FLIP
        Public CH6_APC As RegisterClass 'All LP  Auto Phase Control
        Public MDAC_IN_UNSIGNED_FORMAT As RegisterClass 'All LP  MDAC IN AND OUT ARE UNSIGNED FORMAT
        Public MDAC_NEG_IGNORE As RegisterClass 'All LP  MDAC NEG IGNORE
        Public MDAC_EN As RegisterClass 'All LP  MDAC_EN
        Public SVI2_SWAP_LP0_LP1_ADDR As RegisterClass 'All LP  SWAP LP0 LP1 ADDR
        Public SVI2_ACK_SUPPORTED As RegisterClass 'All LP  UPDATED BACK From LP3_ancient
        Public MDAC_IMON_SEL As RegisterClass 'All LP  MDAC_IMON_SEL
        Public CH7_APC As RegisterClass 'All LP  Auto Phase Control
        ''' <summary>
        ''' Each output pin has *_FLIP, *_DRIVE_EN and often *_PAD_SEL fields, and they are declared
        ''' in different places. PIN_ALERT_FLIP and VR_HOT_FLIP, for example, come later than their
        ''' drive enables.
        ''' </summary>
        Public PIN_ALERT_DRIVE_EN As RegisterClass 'All LP  PIN_ALERT_DRIVE_EN
        Public VR_HOT_DRIVE_EN As RegisterClass 'All LP  VR_HOT_DRIVE_EN
        Public VR_READY_FLIP As RegisterClass 'All LP  VR_READY_FLIP
        Public VR_READY_DRIVE_EN As RegisterClass 'All LP  VR_READY_DRIVE_EN
        Public VR_RDY_MODE_SEL As RegisterClass 'All LP  VR RDY Mode SEL
        Public MODE_SHUTDOWN_FAULT As RegisterClass 'All LP  MODE_SHUTDOWN_FAULT
        Public PIP_IIN_DIDV As RegisterClass 'All LP  PIP_IIN_DIDV
        Public VR_RDY_OUT_SEL As RegisterClass 'All LP  VR_RDY_OUT_SEL
        Public PIN_ALERT_FLIP As RegisterClass 'All LP  PIN_ALERT_FLIP
        Public MDAC_SHIFT As RegisterClass 'All LP  MDAC_SHIFT
        Public PTAT_0C_CODE As RegisterClass 'All LP  PTAT_0C_CODE
        Public IIN_MEAS_EN As RegisterClass 'All LP  IIN_MEAS_EN
        Public PS4_ANA_MODE_EN As RegisterClass 'All LP  PS4_ANA_MODE_EN
        Public VAUX_MEAS_EN As RegisterClass 'All LP  VAUX_MEAS_EN
        Public VIN_CLEAR_FAULTS_EN As RegisterClass 'All LP  VIN_CLEAR_FAULTS_EN
        Public VR_HOT_SEL As RegisterClass 'All LP  VR_HOT_SEL
        ''' <summary>
        ''' The HICCUP_SHUTDOWN and SHUTDOWN pieces are interleaved, and both pieces of each share
        ''' one label. Go by the numeric suffix when reading or writing a piece.
        ''' </summary>
        Public HICCUP_SHUTDOWN_MASK_15_0 As RegisterClass 'All LP  HICCUP_SHUTDOWN_MASK
        Public SHUTDOWN_MASK_15_0 As RegisterClass 'All LP  SHUTDOWN_MASK_15_0
        Public HICCUP_SHUTDOWN_MASK_23_16 As RegisterClass 'All LP  HICCUP_SHUTDOWN_MASK_23_16
        Public SHUTDOWN_MASK_23_16 As RegisterClass 'All LP  SHUTDOWN_MASK_23_16
        ''' <summary>
        ''' Each FAULT mask has three pieces. The 15_0 and 29_16 pieces are here, and the 35_30
        ''' piece is declared near the end of this block. PI_CAL_TIME_SEL sits between the FAULT1
        ''' and FAULT2 pieces. A change to one mask touches all three of its fields.
        ''' </summary>
        Public FAULT1_MASK_15_0 As RegisterClass 'All LP  FAULT_MASK
        Public FAULT1_MASK_29_16 As RegisterClass 'All LP  FAULT_MASK
        Public PI_CAL_TIME_SEL As RegisterClass 'All LP  PI_CAL_TIME_SEL
        Public FAULT2_MASK_15_0 As RegisterClass 'All LP  FAULT_MASK
        Public FAULT2_MASK_29_16 As RegisterClass 'All LP  FAULT_MASK
        Public PS4_OUT_LOOP_EN As RegisterClass 'All LP  PS4_OUT_LOOP_EN
        ''' <summary>
        ''' PM_LP_OVERRIDE is spread over three fields that share one label and differ only by
        ''' suffix.
        ''' </summary>
        Public PM_LP_OVERRIDE_15_0 As RegisterClass 'All LP  PM_LP_OVERRIDE
        Public PM_LP_OVERRIDE_31_16 As RegisterClass 'All LP  PM_LP_OVERRIDE
        Public PM_LP_OVERRIDE_47_32 As RegisterClass 'All LP  PM_LP_OVERRIDE
        Public DATA_RDY_WIN_START As RegisterClass 'All LP  Data Ready Window Start
        Public AUTO_CAL_EN As RegisterClass 'All LP  Auto Cal enable
        Public AUTO_CAL_MEAS_DLY As RegisterClass 'All LP  Auto Cal Meas Delay
        Public AUTO_CAL_NUM_AVG As RegisterClass 'All LP  Auto Cal Number of avarage
        Public TS_PI_OFFS_SEL As RegisterClass 'All LP  TS_PI_OFFS_SEL
        Public VR_HOT_FLIP As RegisterClass 'All LP  VR_HOT_FLIP
        Public USE_TRIM_XV_SADDR As RegisterClass 'All LP  Use Trim XV SADDR
        Public SVID_CLK50_OVERRIDE_EN As RegisterClass 'All LP  SVID CLK50 override enable
        Public CH8_APC As RegisterClass 'All LP  Auto Phase Control
        ''' <summary>
        ''' PIN_ALERT_PAD_SEL further down is a separate field. The _OLD suffix is part of the name.
        ''' </summary>
        Public PIN_ALERT_PAD_SEL_OLD As RegisterClass 'All LP  PIN ALERT PAD SEL OLD
        Public VRHOTN_PAD_SEL As RegisterClass 'All LP  VRHOTN_PAD_SEL
        Public IIN_TRIM As RegisterClass 'All LP  IIN_TRIM
        ''' <summary>
        ''' LPD_PIN_CATFAULT_LIMIT is a separate field at the end of this block.
        ''' </summary>
        Public LPD_PIN_CATFAULT_LIMIT_OLD As RegisterClass 'All LP  LPD_PIN_CATFAULT_LIMIT_OLD
        Public VAUX_PWL_SLOPE As RegisterClass 'All LP  VAUX PWL SLOPE
        Public XV_OVERRIDE_EN As RegisterClass 'All LP  Extended Voltage override
        Public XV_PINSET1_MEAS As RegisterClass 'All LP  Extended Voltage Pin Combination 1 Measurement
        Public XV_PINSET2_MEAS As RegisterClass 'All LP  Extended Voltage Pin Combination 2 Measurement
        Public XV_PINSET3_MEAS As RegisterClass 'All LP  Extended Voltage Pin Combination 3 Measurement
        Public XV_DECODE_SEL As RegisterClass 'All LP  Extended Voltage Decode Select
        Public WDT_CFG As RegisterClass 'All LP  Watchdog timer configuration
        Public WDT_CLK_HIGH_ENABLE As RegisterClass 'All LP  WDT Clock High Enable
        Public I2C_RESYNC_ON_START As RegisterClass 'All LP  I2C Resync On Start
        Public DECAY_EXIT_PS As RegisterClass 'All LP  Decay Exit PS
        Public ALT_VBOOT_EN As RegisterClass 'All LP  ALT_VBOOT_EN
        Public SVID_OFF_IN_INACTIVE As RegisterClass 'All LP  SVID OFF IN INACTIVE
        Public SVID_CMD_MASK As RegisterClass 'All LP  SVID CMD MASK
        Public VOUT_VID_VMIN As RegisterClass 'All LP  Vout min setting (pwm mode VID code when Volt/Offset = 0x0800
        Public IMON_FLIP As RegisterClass 'All LP  IMON_FLIP
        Public IMON_DRIVE_EN As RegisterClass 'All LP  IMON_DRIVE_EN
        Public GP0_DRIVE_EN As RegisterClass 'All LP  GP0_DRIVE_EN
        Public PIN_MAX As RegisterClass 'All LP  PIN_MAX
        Public SADDR_BASE As RegisterClass 'All LP  SADDR_BASE
        Public GP1_DRIVE_EN As RegisterClass 'All LP  GP1_DRIVE_EN
        Public PROD_ID As RegisterClass 'All LP  PROD_ID
        Public PROD_DATE_CODE As RegisterClass 'All LP  PROD_DATE_CODE
        Public LOT_CODE As RegisterClass 'All LP  LOT_CODE
        Public PROD_REV As RegisterClass 'All LP  PROD_REV
        ''' <summary>
        ''' MFR_MODEL is spread over three fields with one shared label. Tell them apart by suffix.
        ''' </summary>
        Public MFR_MODEL_15_0 As RegisterClass 'All LP  MFR_MODEL
        Public MFR_MODEL_31_16 As RegisterClass 'All LP  MFR_MODEL
        Public MFR_MODEL_39_32 As RegisterClass 'All LP  MFR_MODEL
        Public PWM_VID_EN As RegisterClass 'All LP  PWM_VID_EN
        Public PWM_VID_MODE As RegisterClass 'All LP  PWM_VID_MODE
        Public PWM_VID_VBOOT_VID_SEL As RegisterClass 'All LP  PWM_VID_VBOOT_VID_SEL
        ''' <summary>
        ''' PD_DROP_THRESH1 to PD_DROP_THRESH7 share one label, and SP_CLK_FSLEEP_20 and IS_SE_EN
        ''' are interleaved with them. Walk them by name, not by position.
        ''' </summary>
        Public PD_DROP_THRESH1 As RegisterClass 'All LP  PD_DROP_THRESH
        Public PD_DROP_THRESH2 As RegisterClass 'All LP  PD_DROP_THRESH
        Public PD_DROP_THRESH3 As RegisterClass 'All LP  PD_DROP_THRESH
        Public SP_CLK_FSLEEP_20 As RegisterClass 'All LP  SP_CLK_FSLEEP_20
        Public PD_DROP_THRESH4 As RegisterClass 'All LP  PD_DROP_THRESH
        Public PD_DROP_THRESH5 As RegisterClass 'All LP  PD_DROP_THRESH
        Public PD_DROP_THRESH6 As RegisterClass 'All LP  PD_DROP_THRESH
        Public IS_SE_EN As RegisterClass 'All LP  Current Dac Single Ended Enable
        Public PD_DROP_THRESH7 As RegisterClass 'All LP  PD_DROP_THRESH
        Public PWM_VID_SLOPE As RegisterClass 'All LP  Slow/Fast slope control slope
        Public PWM_VID_CTRL_TYPE As RegisterClass 'All LP  Slow/Fast slope control type
        Public MFR_ID As RegisterClass 'All LP  MFR_ID
        Public MFR_LOCATION As RegisterClass 'All LP  Manufacturing Location
        Public MFR_REVISION As RegisterClass 'All LP  Manufacturing Revision
        ''' <summary>
        ''' LP0_PROT_ID and LP1_PROT_ID are separate per-rail fields.
        ''' </summary>
        Public LP3_PROT_ID As RegisterClass 'All LP  Protocol Identification
        ''' <summary>
        ''' LP0_CAPABILITY, LP1_CAPABILITY and PMB_CAPABILITY are separate fields.
        ''' </summary>
        Public CAPABILITY As RegisterClass 'All LP  PMB Capability
        ''' <summary>
        ''' The three XV_SPS_ADDR fields share one label and differ only by their trailing number.
        ''' </summary>
        Public XV_SPS_ADDR1 As RegisterClass 'All LP  XVid SPS packet SA
        Public XV_SPS_ADDR2 As RegisterClass 'All LP  XVid SPS packet SA
        Public XV_SPS_ADDR3 As RegisterClass 'All LP  XVid SPS packet SA
        Public GP0_PAD_SEL As RegisterClass 'All LP  GP0_PAD_SEL
        Public VAUX_ADC_VMAX As RegisterClass 'All LP  VAUX_ADC_VMAX
        Public VAUX_ADC_VMIN As RegisterClass 'All LP  VAUX_ADC_VMIN
        Public VOUT_VID_MINUS_OFFSET As RegisterClass 'All LP  VID_DAC_MINUS_OFFSET
        Public VOUT_VID_PLUS_OFFSET As RegisterClass 'All LP  VID_DAC_PLUS_OFFSET
        Public SP_MODE As RegisterClass 'All LP  SP_MODE
        Public USER_DATA0 As RegisterClass 'All LP  USER_DATA0
        Public USER_DATA1 As RegisterClass 'All LP  USER_DATA1
        Public SPARE_EXTRA_CFG5 As RegisterClass 'All LP  SPARE_EXTRA_CFG5
        Public NVM_PMB_SADDR As RegisterClass 'All LP  NVM_PMB_SADDR
        Public XV_SADDR_OVERRIDE As RegisterClass 'All LP  XV_SADDR_OVERRIDE
        Public AUTO_CAL_LOOP_DLY As RegisterClass 'All LP  Auto Cal Loop DLY
        ''' <summary>
        ''' These _OLD pad selects are separate from FAULT1_PAD_SEL, IMON_PAD_SEL and FAULT2_PAD_SEL
        ''' further down, and their labels name other fields.
        ''' </summary>
        Public FAULT1_PAD_SEL_OLD As RegisterClass 'All LP  LPD_PIN_CATFAULT_EN_OLD
        Public IMON_PAD_SEL_OLD As RegisterClass 'All LP  LPD_MULT_VR_CONF_EN_OLD
        Public FAULT2_PAD_SEL_OLD As RegisterClass 'All LP  FAULT2_PAD_SEL_OLD
        Public PI_CAL_TEMP_DELTA_SEL As RegisterClass 'All LP  PI_CAL_TEMP_DELTA_SEL
        Public PI_CAL_VIN_DELTA_SEL As RegisterClass 'All LP  PI_CAL_VIN_DELTA_SEL
        Public VAUX_ADC_STDBY As RegisterClass 'All LP  VAUX_ADC_STDBY
        Public VAUX_VID_STDBY As RegisterClass 'All LP  VAUX_VID_STDBY
        Public LOOP_MODE As RegisterClass 'All LP  DCBIF or SVID2.0 Mode Enable
        Public PWM_CBOOT_FSW_CNT As RegisterClass 'All LP  Cboot Fsw Cnt
        Public PWM_CBOOT_LOW_TIME As RegisterClass 'All LP  Cboot Low Time
        ''' <summary>
        ''' LP0_FAST_NUM_AVG and LP1_FAST_NUM_AVG are separate per-rail fields.
        ''' </summary>
        Public FAST_NUM_AVG As RegisterClass 'All LP  Fast number of average 
        Public SPARE_EXTRA_CFG0 As RegisterClass 'All LP  SPARE EXTRA for CFG0
        Public SVI2_CLEAR_MANUAL_OFFSET As RegisterClass 'All LP  Clear iVID SVI2 offset bits: update VID description
        Public PWM_CBOOT_REFRESH_RATE As RegisterClass 'All LP  Cboot Refresh Rate
        Public SADDR_SHIFT As RegisterClass 'All LP  SADDR_SHIFT Enable
        Public PMB_TORRITIX_EN As RegisterClass 'All LP  PMB Torritix Enable
        Public PMB_HP_EN As RegisterClass 'All LP  PMB HP Enable
        Public PIN_ALERT_PSYS_SEL As RegisterClass 'All LP  Pin Alert PSYS Select
        Public PIN_SRC_SEL As RegisterClass 'All LP  PIN Source Select
        Public PIN_MAX_ADD As RegisterClass 'All LP  Supervisor PIN_MAX_ADD
        ''' <summary>
        ''' These shared fields are separate from LP0_VIN_FULLSCALE_L/H and LP1_VIN_FULLSCALE_L/H.
        ''' </summary>
        Public VIN_FULLSCALE_L As RegisterClass 'All LP  VIN Fullscale Low
        Public VIN_FULLSCALE_H As RegisterClass 'All LP  VIN Fullscale High
        Public PIN_PWL_SLOPE As RegisterClass 'All LP  PIN_PWL_SLOPE
        Public PSYS_2P0_SRC_SEL As RegisterClass 'All LP  PSYS_2P0_SRC_SEL
        Public DRID_MEAS_EN As RegisterClass 'All LP  DRIVER_ID Measurement Enabled
        Public ISYS_SRC_SEL As RegisterClass 'All LP  ISYS_SRC_SEL
        Public PIN_PWL_OFFSET As RegisterClass 'All LP  PIN_PWL_OFFSET
        ''' <summary>
        ''' TS_ZION_VINSEN_SHORT belongs to this group of *_SHORT flags but is declared further
        ''' down.
        ''' </summary>
        Public TS_ATSEN_SHORT As RegisterClass 'All LP  TS_ATSEN_SHORT
        Public TS_BTSEN_SHORT As RegisterClass 'All LP  TS_BTSEN_SHORT
        Public TS_IINSEN_SHORT As RegisterClass 'All LP  TS_IINSEN_SHORT
        Public TS_VINSEN_SHORT As RegisterClass 'All LP  TS_VINSEN_SHORT
        Public TS_DRID_SHORT As RegisterClass 'All LP  TS_DRID_SHORT
        Public TS_XV1_SHORT As RegisterClass 'All LP  TS_XV1_SHORT
        Public TS_XV2_SHORT As RegisterClass 'All LP  TS_XV2_SHORT
        Public PWM_VID_V12_AUX_EN As RegisterClass 'All LP  PWM_VID_V12_AUX_EN
        Public TS_VAUX_SRC_SEL As RegisterClass 'All LP  TS_VAUX_SRC_SEL
        Public SMB_ALERT_PAD_SEL As RegisterClass 'All LP  SMB ALERT RESPONSE PAD SELECT
        ''' <summary>
        ''' PIN_MAX_SCALE and PIN_MAX_SCALE_EN are separate fields declared later.
        ''' </summary>
        Public PIN_MAX_SCALE_OLD As RegisterClass 'All LP  PIN_MAX_SCALE_OLD
        Public SMB_ALERT_DRIVE_EN As RegisterClass 'All LP  SMB_ALERT_DRIVE_EN
        Public SMB_ALERT_FLIP As RegisterClass 'All LP  SMB_ALERT_FLIP
        Public PSYS_INPUT_AVG As RegisterClass 'All LP  PSYS Input alert calculated with avg power, or inst power
        Public IS_DAC_TRIM_EN As RegisterClass 'All LP  IS_DAC_TRIM_EN
        Public XV_MODE As RegisterClass 'All LP  Extended Voltage VID
        ''' <summary>
        ''' LP0 appears in the middle of this name, yet the field is tagged 'All LP', so a prefix
        ''' search on LP0_ misses it.
        ''' </summary>
        Public USE_LP0_VR_EN As RegisterClass 'All LP  Use_LP0_VR_EN
        Public SV_IIN_SLOW_SEL As RegisterClass 'All LP  Supervisor Input Current Filter Select
        Public SV_VIN_SLOW_SEL As RegisterClass 'All LP  SV_VIN_SLOW_SEL
        Public FAULT1_PAD_SEL As RegisterClass 'All LP  FAULT1_PAD_SEL
        Public IMON_PAD_SEL As RegisterClass 'All LP  IMON_PAD_SEL
        Public FAULT2_PAD_SEL As RegisterClass 'All LP  FAULT2_PAD_SEL
        Public PIN_ALERT_PAD_SEL As RegisterClass 'All LP  PIN_ALERT_PAD_SEL
        Public APC_ALT As RegisterClass 'All LP  APC_ALT
        ''' <summary>
        ''' DRID_SEL and DRIVER_ID_EN carry the same label but are two fields.
        ''' </summary>
        Public DRID_SEL As RegisterClass 'All LP  DRIVER_ID SELECT
        Public DRIVER_ID_EN As RegisterClass 'All LP  DRIVER_ID SELECT
        Public SVI2_ENABLE_CFG As RegisterClass 'All LP  SVI2_ENABLE_CFG
        ''' <summary>
        ''' The _ALT fields have _LP1 twins declared later in this block: APC_ALT_LP1,
        ''' IOFFSET_ALT_LP1, DR_NL_GAIN_ALT_LP1, DR_NL_KNEE_ALT_LP1 and DCR_TCOMP_ALT_LP1.
        ''' </summary>
        Public IOFFSET_ALT As RegisterClass 'All LP  IOFFSET_ALT
        Public DR_NL_GAIN_ALT As RegisterClass 'All LP  DR_NL_GAIN_ALT
        Public DCR_TCOMP_ALT As RegisterClass 'All LP  DCR_TCOMP_ALT
        Public DR_NL_KNEE_ALT As RegisterClass 'All LP  DR_NL_KNEE_ALT
        Public DRIVER_ID_AVG_WINDOW As RegisterClass 'All LP  DRIVER_ID_AVG_WINDOW
        Public PMB_CAPABILITY As RegisterClass 'All LP  PMB_CAPABILITY
        Public CFG_FILE_ID As RegisterClass 'All LP  CFG_FILE_ID
        Public WRITE_PROTECT As RegisterClass 'All LP  WRITE_PROTECT
        ''' <summary>
        ''' LP0_PSYS_ENABLE and LP1_PSYS_ENABLE are separate per-rail fields.
        ''' </summary>
        Public PSYS_ENABLE As RegisterClass 'All LP  PSYS_ENABLE
        Public PIN_ALERT_ASSERT_CNT As RegisterClass 'All LP  PIN_ALERT_ASSERT_CNT
        Public PIN_INST_FILT_SEL As RegisterClass 'All LP  PIN_INST_FILT_SEL
        Public SV_PIN_SLOW_SEL As RegisterClass 'All LP  SV_PIN_SLOW_SEL
        ''' <summary>
        ''' This field is separate from LP0_VR14_ENABLE and LP1_VR14_ENABLE.
        ''' </summary>
        Public LP3_VR14_ENABLE As RegisterClass 'All LP  LP3_VR14_ENABLE
        Public SVI2_VID_DOWN_DECAY_EN As RegisterClass 'All LP  SVI2_VID_DOWN_DECAY_EN
        Public TS_ZION_VINSEN_SHORT As RegisterClass 'All LP  TS_ZION_VINSEN_SHORT
        Public TS_ZION_VINSEN_SEL As RegisterClass 'All LP  TS_ZION_VINSEN_SEL
        Public SVI2_GAMER_EN As RegisterClass 'All LP  PMB gamer Enable
        Public LPD_MULT_VR_CONF_OTP As RegisterClass 'All LP  LPD_MULT_VR_CONF_OTP
        Public ICC_IN_MAX As RegisterClass 'All LP  ICC_IN_MAX
        Public ICCIN_MAX_SCALE As RegisterClass 'All LP  ICCIN_MAX_SCALE
        Public REG_PASS_PROT_RD As RegisterClass 'All LP  REG_PASSWORD protection for register read
        Public REG_PASS_PROT_WR As RegisterClass 'All LP  REG_PASSWORD protection for register write
        Public PIN_MAX_SCALE As RegisterClass 'All LP  PIN_MAX_SCALE
        Public LP3_PSYS_INPUT_IS_ISYS As RegisterClass 'All LP  PIN = ISYS
        ''' <summary>
        ''' These LP3_ fields share stems with per-rail LP0_ and LP1_ fields but are separate
        ''' registers.
        ''' </summary>
        Public LP3_HI_PRECISION_EN As RegisterClass 'All LP  Auxiliary PSYS Precision
        Public LP3_EXP_ACCURACY As RegisterClass 'All LP  Exponential accuracy
        Public LP3_VIDOMAX_H_CAPA As RegisterClass 'All LP  Extended Capability
        Public REG_PASS_PROT As RegisterClass 'All LP  Register password protection enable
        Public LP3_HIGH_PWR As RegisterClass 'All LP  Higher Power configuration
        Public LP3_PWRSTATE_SUP As RegisterClass 'All LP  PWR state support
        ''' <summary>
        ''' These fields carry the rail as an _LP1 suffix, unlike the LP1_ prefix used in the rail
        ''' blocks.
        ''' </summary>
        Public DR_NL_GAIN_LP1 As RegisterClass 'All LP  DR_NL_GAIN_LP1
        Public DR_NL_KNEE_LP1 As RegisterClass 'All LP  DR_NL_KNEE_LP1
        Public DECAY_BEHAVE_1P8_SEL As RegisterClass 'All LP  DECAY_BEHAVE_1P8_SEL
        Public ICC_MAX_ALERT_LATCH_EN As RegisterClass 'All LP  ICC_MAX_ALERT_LATCH_EN
        Public COMMON_FOOTPRINT_EN As RegisterClass 'All LP  COMMON_FOOTPRINT_EN
        Public DR_NL_GAIN_ALT_LP1 As RegisterClass 'All LP  DR_NL_GAIN_ALT_LP1
        Public DR_NL_KNEE_ALT_LP1 As RegisterClass 'All LP  DR_NL_KNEE_ALT_LP1
        Public PIN_PWL_SLOPE_4X_EN As RegisterClass 'All LP  PIN_PWL_SLOPE_4X_EN
        Public IIN_PWL_SLOPE_2X_EN As RegisterClass 'All LP  IIN_PWL_SLOPE_2X_EN
        Public PIN_MAX_SCALE_EN As RegisterClass 'All LP  PIN_MAX_SCALE_EN
        Public APC_ALT_LP1 As RegisterClass 'All LP  APC_ALT_LP1
        Public I2C_HOLD_CONF As RegisterClass 'All LP  I2C HOLD Configuration
        Public SVI2_TIMEOUT_DISABLE As RegisterClass 'All LP  SVI2_TIMEOUT_DISABLE
        Public IOFFSET_ALT_LP1 As RegisterClass 'All LP  IOFFSET_ALT_LP1
        ''' <summary>
        ''' This is the third FAULT1 mask piece. The other two are declared above, next to
        ''' FAULT2_MASK_15_0.
        ''' </summary>
        Public FAULT1_MASK_35_30 As RegisterClass 'All LP  FAULT1 MASK
        Public SV_VSYS_SLOW_SEL As RegisterClass 'All LP  SV_VSYS_SLOW_SEL
        Public DCR_TCOMP_ALT_LP1 As RegisterClass 'All LP  DCR_TCOMP_ALT_LP1
        ''' <summary>
        ''' This is the third FAULT2 mask piece.
        ''' </summary>
        Public FAULT2_MASK_35_30 As RegisterClass 'All LP  FAULT2 MASK
        Public LPD_PIN_CATFAULT_LIMIT As RegisterClass 'All LP  LPD_PIN_CATFAULT_LIMIT
        Public SPARE_EXTRA_CFG1 As RegisterClass 'All LP  SPARE_EXTRA_CFG1
        ''' <summary>
        ''' The rail 0 control block starts here. The rail 1 block beginning at LP1_FORCE_MPWM_DATA
        ''' repeats its names in the same order, so change both together.
        ''' </summary>
        Public LP0_FORCE_MPWM_DATA As RegisterClass 'LP Index0  DAC Data for PWM Ramp in FORCE_MPWM_EN Mode
        Public LP0_VR_EN_FLIP As RegisterClass 'LP Index0  VR Enable flip after PAD input
        ''' <summary>
        ''' FORCE_DUTY_QUAL in the 'All LP' block is a separate shared field related to this pair.
        ''' </summary>
        Public LP0_FORCE_DUTY As RegisterClass 'LP Index0  Force all phases to have a fixed duty cycle
        Public LP0_FORCE_DUTY_EN As RegisterClass 'LP Index0  Force Duty Cycle Enable
        ''' <summary>
        ''' This field pairs with LP0_FORCE_MPWM_DATA at the top of this block.
        ''' </summary>
        Public LP0_FORCE_MPWM_EN As RegisterClass 'LP Index0  Force PWM Ramp mode (overrides PFM enable)
        Public LP0_SVID_I2C_VOUT_SRC_SEL As RegisterClass 'LP Index0  SVID / I2C Vout Source Select (Negative voltages available only on I2C path)
        Public LP0_VID_I2C_SR_MODE As RegisterClass 'LP Index0  VID / DAC path  Slew Rate MODE (Fast / Mid/Slow)
        Public LP0_PWM_FORCE_SOURCE As RegisterClass 'LP Index0  PWM SOURCE FORCE VID 
        Public LP0_PWM_FAST_HIZ_FORCE As RegisterClass 'LP Index0  Pwm fast HiZ Force
        Public LP0_HILO_MARK_SEL As RegisterClass 'LP Index0  LPx_HILO_MARK_SEL
        Public LP0_IPH_PHASE_SEL As RegisterClass 'LP Index0  LPx_IPH_PHASE_SEL
        Public LP0_PFM_FORCE_TON_SCALE As RegisterClass 'LP Index0  PFM Force Ton Scale
        Public LP0_FATR_VHYST As RegisterClass 'LP Index0  FATR VHYST
        Public LP0_RLL_OVERRIDE As RegisterClass 'LP Index0  
        Public LP0_PD_CAL_MASK As RegisterClass 'LP Index0  PD Cal mask
        Public LP0_PD_CAL_MODE_START As RegisterClass 'LP Index0  PD Cal mode start
        ''' <summary>
        ''' These are the rail 0 send-byte fields. The LP3_ and unprefixed send-byte fields are
        ''' declared in the 'LP Index2' block.
        ''' </summary>
        Public LP0_HILO_RD_CLR_SEND_BYTE As RegisterClass 'LP Index0  HILO READ CLEAR COMMAND
        Public LP0_PIN_ALERT_RST_SEND_BYTE As RegisterClass 'LP Index0  Pin Alert reset command
        Public LP0_SVID_RESET_SEND_BYTE As RegisterClass 'LP Index0  SVID_RESET
        ''' <summary>
        ''' This field is separate from LP0_VOUT_MAX_OTP, LP0_VOUT_MAX_OVRCLK and LP0_VOUT_MAX_ACT.
        ''' </summary>
        Public LP0_VOUT_MAX As RegisterClass 'LP Index0  Vout max
        Public LP0_VID_SETTING As RegisterClass 'LP Index0  VID Setting (Rx)
        ''' <summary>
        ''' The per-state flags LP0_PS0 to LP0_PS4 in the status block are separate fields.
        ''' LP3_PWR_STATE and PWM_VID_PWR_STATE are two more.
        ''' </summary>
        Public LP0_PWR_STATE As RegisterClass 'LP Index0  SVID Power state setting
        Public LP0_OFFSET As RegisterClass 'LP Index0  VID Offset (Rx)
        Public LP0_MULT_VR_CONF As RegisterClass 'LP Index0  Not used anymore (populted later from otp LPD_MULT_VR_CONF_OTP)
        Public LP0_DVID_SR_SLOW_SEL As RegisterClass 'LP Index0  DVID Slew Rate Slow Select
        Public LP0_PIN_ALERT_THR As RegisterClass 'LP Index0  Pin alert threshold
        ''' <summary>
        ''' WP0 to WP4 are here, and WP5 to WP7 follow LP0_VOUT_TRIM_PMB further down. Each has a
        ''' *_WRITTEN flag in the status block.
        ''' </summary>
        Public LP0_WP0 As RegisterClass 'LP Index0  VR Slew PSI2 register for active phases
        Public LP0_WP1 As RegisterClass 'LP Index0  VR Slew PSI2 register for active phases
        Public LP0_WP2 As RegisterClass 'LP Index0  VR Slew PSI2 register for active phases
        Public LP0_WP3 As RegisterClass 'LP Index0  VR Slew PSI2 register for active phases
        Public LP0_WP4 As RegisterClass 'LP Index0  VR Slew PSI2 register for active phases
        ''' <summary>
        ''' These are the iVID pairs without the _OTP suffix, distinct from LP0_IVID1_VID_OTP and
        ''' its siblings.
        ''' </summary>
        Public LP0_IVID1_VID As RegisterClass 'LP Index0  iVID table1 VID
        Public LP0_IVID1_CUR As RegisterClass 'LP Index0  iVID table1 current
        Public LP0_IVID2_VID As RegisterClass 'LP Index0  iVID table2 VID
        Public LP0_IVID2_CUR As RegisterClass 'LP Index0  iVID table2 current
        Public LP0_IVID3_VID As RegisterClass 'LP Index0  iVID table3 VID
        Public LP0_IVID3_CUR As RegisterClass 'LP Index0  iVID table3 current
        ''' <summary>
        ''' These fields are distinct from LP0_VID_SETTING and LP0_OFFSET above.
        ''' </summary>
        Public LP0_VID_SETTING_I2C As RegisterClass 'LP Index0  VID setting (i2c)
        Public LP0_OFFSET_I2C As RegisterClass 'LP Index0  Offset setting (i2c)
        Public LP0_PIN_ALERT_ADD As RegisterClass 'LP Index0  Pin Alert Add
        ''' <summary>
        ''' The nine masks correspond to the nine LP0_STATUS_* fields in the status block, but the
        ''' names do not match character for character: MFR against MFR_SPECIFIC, and TEMP against
        ''' TEMPERATURE.
        ''' </summary>
        Public LP0_SMB_STAT_BYTE_MASK As RegisterClass 'LP Index0  SMB_STAT_BYTE Masking
        Public LP0_SMB_STAT_CML_MASK As RegisterClass 'LP Index0  SMB_STAT_CML Masking
        Public LP0_SMB_STAT_INPUT_MASK As RegisterClass 'LP Index0  SMB_STAT_INPUT Masking
        Public LP0_SMB_STAT_IOUT_MASK As RegisterClass 'LP Index0  SMB_STAT_IOUT Masking
        Public LP0_SMB_STAT_MFR_MASK As RegisterClass 'LP Index0  SMB_STAT_MFR Masking
        Public LP0_SMB_STAT_OTHER_MASK As RegisterClass 'LP Index0  SMB_STAT_OTHER Masking
        Public LP0_SMB_STAT_TEMP_MASK As RegisterClass 'LP Index0  SMB_STAT_TEMPERATURE Masking
        Public LP0_SMB_STAT_VOUT_MASK As RegisterClass 'LP Index0  SMB_STAT_VOUT Masking
        Public LP0_SMB_STAT_WORD_MASK As RegisterClass 'LP Index0  SMB_STAT_WORD Masking
        Public LP0_SVID_IOUT_OFFSET As RegisterClass 'LP Index0
        Public LP0_SVID_PIN_OFFSET As RegisterClass 'LP Index0
        ''' <summary>
        ''' LP0_KAVP and LP0_LOADLINE_SCALE in the configuration block are separate fields.
        ''' </summary>
        Public LP0_KAVP_PMB As RegisterClass 'LP Index0  KAVP for PMB
        Public LP0_LL_SCALE_PMB As RegisterClass 'LP Index0  Load line correction for PMB
        Public LP0_TEST_OSP_EN As RegisterClass 'LP Index0  Enable OSP test mode
        Public LP0_VID_OFFSET_OC As RegisterClass 'LP Index0  Vid offset in over clocking
        Public LP0_VOUT_TRIM_PMB As RegisterClass 'LP Index0  Output voltage trim over PMB path
        ''' <summary>
        ''' These are WP5 to WP7, declared apart from WP0 to WP4 above.
        ''' </summary>
        Public LP0_WP5 As RegisterClass 'LP Index0  VR Slew PSI2 register for active phases
        Public LP0_WP6 As RegisterClass 'LP Index0  VR Slew PSI2 register for active phases
        Public LP0_WP7 As RegisterClass 'LP Index0  VR Slew PSI2 register for active phases
        ''' <summary>
        ''' These slew fields are separate from the _OTP ones in the configuration block.
        ''' </summary>
        Public LP0_WP_SLEW_0 As RegisterClass 'LP Index0  VR slew 00 setting for active phases
        Public LP0_WP_SLEW_1 As RegisterClass 'LP Index0  VR slew 01 setting for active phases
        Public LP0_WP_SLEW_2 As RegisterClass 'LP Index0  VR slew 10 setting for active phases
        Public LP0_WP_SLEW_3 As RegisterClass 'LP Index0  VR slew 11 setting for active phases
        Public LP0_WP_SLEW_TT As RegisterClass 'LP Index0  VR slew control active
        ''' <summary>
        ''' LP3_ALLCALL_ACT in a later 'All LP' block is a separate field.
        ''' </summary>
        Public LP0_ALLCALL_ACT As RegisterClass 'LP Index0  SVID=PMB enable
        ''' <summary>
        ''' These fields are separate from LP0_IOFFSET_OTP and LP0_TOFFSET_OTP.
        ''' </summary>
        Public LP0_IOFFSET As RegisterClass 'LP Index0  Current Offset correction OTP
        Public LP0_TOFFSET As RegisterClass 'LP Index0  Temperature Offset correction OTP
        Public LP0_PHSHED_ACT As RegisterClass 'LP Index0  Active phase shedding count (0-based)
        Public LP0_NEGVREN_ACT As RegisterClass 'LP Index0  NEGVREN_ACT
        ''' <summary>
        ''' SET_REG_ADR appears three times: LP0_, LP1_, and unprefixed in the 'LP Index2' block.
        ''' Each is its own field.
        ''' </summary>
        Public LP0_SET_REG_ADR As RegisterClass 'LP Index0  Set register address to data at following instruction
        ''' <summary>
        ''' The spare fields run from 4 down to 0.
        ''' </summary>
        Public LP0_SPARE_CRTL4 As RegisterClass 'LP Index0  SPARE BITS
        Public LP0_SPARE_CRTL3 As RegisterClass 'LP Index0  SPARE BITS
        Public LP0_SPARE_CRTL2 As RegisterClass 'LP Index0  SPARE BITS
        Public LP0_SPARE_CRTL1 As RegisterClass 'LP Index0  SPARE BITS
        Public LP0_SPARE_CRTL0 As RegisterClass 'LP Index0  SPARE BITS
        ''' <summary>
        ''' This is the rail 1 control block, which repeats the rail 0 names in the same order.
        ''' </summary>
        Public LP1_FORCE_MPWM_DATA As RegisterClass 'LP Index1  DAC Data for PWM Ramp in FORCE_MPWM_EN Mode
        Public LP1_VR_EN_FLIP As RegisterClass 'LP Index1  VR Enable flip after PAD input
        Public LP1_FORCE_DUTY As RegisterClass 'LP Index1  Force all phases to have a fixed duty cycle
        Public LP1_FORCE_DUTY_EN As RegisterClass 'LP Index1  FORCE_DUTY_EN
        Public LP1_FORCE_MPWM_EN As RegisterClass 'LP Index1  FORCE_MPWM_EN
        Public LP1_SVID_I2C_VOUT_SRC_SEL As RegisterClass 'LP Index1  SVID / I2C Vout Source Select (Negative voltages available only on I2C path)
        Public LP1_VID_I2C_SR_MODE As RegisterClass 'LP Index1  VID/I2C SR mode
        Public LP1_PWM_FORCE_SOURCE As RegisterClass 'LP Index1  PWM_FORCE_SOURCE
        Public LP1_PWM_FAST_HIZ_FORCE As RegisterClass 'LP Index1  PWM_FAST_HIZ_FORCE
        Public LP1_HILO_MARK_SEL As RegisterClass 'LP Index1  LPx_HILO_MARK_SEL
        Public LP1_IPH_PHASE_SEL As RegisterClass 'LP Index1  LPx_IPH_PHASE_SEL
        Public LP1_PFM_FORCE_TON_SCALE As RegisterClass 'LP Index1  PFM Force Ton Scale
        Public LP1_FATR_VHYST As RegisterClass 'LP Index1  FATR_VHYST
        Public LP1_RLL_OVERRIDE As RegisterClass 'LP Index1  
        Public LP1_PD_CAL_MASK As RegisterClass 'LP Index1  PD Cal mask
        Public LP1_PD_CAL_MODE_START As RegisterClass 'LP Index1  PD Cal mode start
        Public LP1_HILO_RD_CLR_SEND_BYTE As RegisterClass 'LP Index1  HILO READ CLEAR COMMAND
        Public LP1_PIN_ALERT_RST_SEND_BYTE As RegisterClass 'LP Index1  Pin Alert reset command
        Public LP1_SVID_RESET_SEND_BYTE As RegisterClass 'LP Index1  SVID_RESET
        Public LP1_VOUT_MAX As RegisterClass 'LP Index1  Vout max
        Public LP1_VID_SETTING As RegisterClass 'LP Index1  VID Setting (Rx)
        Public LP1_PWR_STATE As RegisterClass 'LP Index1  SVID Power state setting
        Public LP1_OFFSET As RegisterClass 'LP Index1  VID Offset (Rx)
        Public LP1_MULT_VR_CONF As RegisterClass 'LP Index1  Not Used anymore
        Public LP1_DVID_SR_SLOW_SEL As RegisterClass 'LP Index1  DVID Slew Rate Slow Select
        Public LP1_PIN_ALERT_THR As RegisterClass 'LP Index1  Pin alert threshold
        Public LP1_WP0 As RegisterClass 'LP Index1  VR Slew PSI2 register
        Public LP1_WP1 As RegisterClass 'LP Index1  VR Slew PSI2 register
        Public LP1_WP2 As RegisterClass 'LP Index1  VR Slew PSI2 register
        Public LP1_WP3 As RegisterClass 'LP Index1  VR Slew PSI2 register
        Public LP1_WP4 As RegisterClass 'LP Index1  VR Slew PSI2 register
        Public LP1_IVID1_VID As RegisterClass 'LP Index1  iVID table1 VID
        Public LP1_IVID1_CUR As RegisterClass 'LP Index1  iVID table1 current
        Public LP1_IVID2_VID As RegisterClass 'LP Index1  iVID table2 VID
        Public LP1_IVID2_CUR As RegisterClass 'LP Index1  iVID table2 current
        Public LP1_IVID3_VID As RegisterClass 'LP Index1  iVID table3 VID
        Public LP1_IVID3_CUR As RegisterClass 'LP Index1  iVID table3 current
        Public LP1_VID_SETTING_I2C As RegisterClass 'LP Index1  VID setting (i2c)
        Public LP1_OFFSET_I2C As RegisterClass 'LP Index1  Offset setting (i2c)
        Public LP1_PIN_ALERT_ADD As RegisterClass 'LP Index1  Pin Alert Add
        Public LP1_SMB_STAT_BYTE_MASK As RegisterClass 'LP Index1  SMB_STAT_BYTE Masking
        Public LP1_SMB_STAT_CML_MASK As RegisterClass 'LP Index1  SMB_STAT_CML Masking
        Public LP1_SMB_STAT_INPUT_MASK As RegisterClass 'LP Index1  SMB_STAT_INPUT Masking
        Public LP1_SMB_STAT_IOUT_MASK As RegisterClass 'LP Index1  SMB_STAT_IOUT Masking
        Public LP1_SMB_STAT_MFR_MASK As RegisterClass 'LP Index1  SMB_STAT_MFR Masking
        Public LP1_SMB_STAT_OTHER_MASK As RegisterClass 'LP Index1  SMB_STAT_OTHER Masking
        Public LP1_SMB_STAT_TEMP_MASK As RegisterClass 'LP Index1  SMB_STAT_TEMPERATURE Masking
        Public LP1_SMB_STAT_VOUT_MASK As RegisterClass 'LP Index1  SMB_STAT_VOUT Masking
        Public LP1_SMB_STAT_WORD_MASK As RegisterClass 'LP Index1  SMB_STAT_WORD Masking
        Public LP1_SVID_IOUT_OFFSET As RegisterClass 'LP Index1  
        Public LP1_SVID_PIN_OFFSET As RegisterClass 'LP Index1  
        Public LP1_KAVP_PMB As RegisterClass 'LP Index1  KAVP
        Public LP1_LL_SCALE_PMB As RegisterClass 'LP Index1  Loadline correction for PMB
        Public LP1_TEST_OSP_EN As RegisterClass 'LP Index1  Enable OSP test mode
        Public LP1_VID_OFFSET_OC As RegisterClass 'LP Index1  Vid offset in over clocking
        Public LP1_VOUT_TRIM_PMB As RegisterClass 'LP Index1  Output voltage trim over PMB path
        Public LP1_WP5 As RegisterClass 'LP Index1  VR Slew PSI2 register for active phases
        Public LP1_WP6 As RegisterClass 'LP Index1  VR Slew PSI2 register for active phases
        Public LP1_WP7 As RegisterClass 'LP Index1  VR Slew PSI2 register for active phases
        Public LP1_WP_SLEW_0 As RegisterClass 'LP Index1  VR slew 00 setting for active phases
        Public LP1_WP_SLEW_1 As RegisterClass 'LP Index1  VR slew 01 setting for active phases
        Public LP1_WP_SLEW_2 As RegisterClass 'LP Index1  VR slew 10 setting for active phases
        Public LP1_WP_SLEW_3 As RegisterClass 'LP Index1  VR slew 11 setting for active phases
        Public LP1_WP_SLEW_TT As RegisterClass 'LP Index1  VR slew control active
        Public LP1_ALLCALL_ACT As RegisterClass 'LP Index1  
        Public LP1_IOFFSET As RegisterClass 'LP Index1  Current Offset correction
        Public LP1_TOFFSET As RegisterClass 'LP Index1  Temperature Offset correction
        Public LP1_PHSHED_ACT As RegisterClass 'LP Index1  Active phase shedding count (0-based)
        Public LP1_NEGVREN_ACT As RegisterClass 'LP Index1  NEGVREN_ACT
        Public LP1_SET_REG_ADR As RegisterClass 'LP Index1  Set register address to data at following instruction
        Public LP1_SPARE_CRTL4 As RegisterClass 'LP Index1  SPARE BITS
        Public LP1_SPARE_CRTL3 As RegisterClass 'LP Index1  SPARE BITS
        Public LP1_SPARE_CRTL2 As RegisterClass 'LP Index1  SPARE BITS
        Public LP1_SPARE_CRTL1 As RegisterClass 'LP Index1  SPARE BITS
        Public LP1_SPARE_CRTL0 As RegisterClass 'LP Index1  SPARE BITS
        ''' <summary>
        ''' The 'LP Index2' test and trim-control block starts here. Most names are unprefixed, a
        ''' few use LP3_, and LP0_ and LP1_ TRAVELER and GAMER fields near the end also carry this
        ''' tag.
        ''' </summary>
        Public TS_TEST_TSADC_OFFS_EXPECTED As RegisterClass 'LP Index2  Expected TSADC offset
        Public TS_TEST_TSADC_GAIN_EXPECTED As RegisterClass 'LP Index2  Expected TSADC gain
        Public IS_TEST_DNL_MASK As RegisterClass 'LP Index2  Limit mask
        Public IS_TEST_EEC As RegisterClass 'LP Index2  IS test maximum allowed error
        Public MDAC_REF_DIG_FORCE_DIN As RegisterClass 'LP Index2  MDAC Static DIN
        Public RAMP_GEN_MIN_CNT As RegisterClass 'LP Index2  Ramp Counter Minimum Value
        Public IS_TEST_OFFS_EXPECTED As RegisterClass 'LP Index2  IS Expected Offset
        Public IS_TEST_GAIN_EXPECTED As RegisterClass 'LP Index2  IS Expected Gain
        ''' <summary>
        ''' These LP3_ send-byte fields are separate from the per-rail HILO and pin alert send-byte
        ''' fields.
        ''' </summary>
        Public LP3_HILO_RD_CLR_SEND_BYTE As RegisterClass 'LP Index2  HILO READ CLEAR COMMAND
        Public LP3_PIN_ALERT_RST_SEND_BYTE As RegisterClass 'LP Index2  Pin Alert Reset Command
        Public RAMP_DLY_TIME As RegisterClass 'LP Index2  Ramp time delay between consecutive DAC measures
        Public RAMP_GEN_MAX_CNT As RegisterClass 'LP Index2  Ramp Counter Maximum Value
        ''' <summary>
        ''' The test mux selectors are split. TMUXB_BLK and TMUXB_SUBBLK follow PI_FORCE_CHOP_ADC,
        ''' and TMUX_BLK_ANA, TMUXA_BLK and TMUXA_SUBBLK come much later.
        ''' </summary>
        Public TMUXA_SEL As RegisterClass 'LP Index2  Analog testmux select for output path A
        Public TMUXB_SEL As RegisterClass 'LP Index2  Analog testmux select for output path B
        Public TBUS_SEL As RegisterClass 'LP Index2  General PC controllable selection mux for block and subblock selection
        Public TBUS_SUBBLK As RegisterClass 'LP Index2  Subblock selection for TBUS_SEL
        Public TBUS_BLK As RegisterClass 'LP Index2  Block selection for TBUS_SEL
        Public I2C_CLK_50MHZ_EN As RegisterClass 'LP Index2  Turn on 50MHz CLK to I2C logic
        Public LP3_PWR_STATE As RegisterClass 'LP Index2  RSLT Power state cmd
        Public PI_FORCE_CHOP_CURR_MIR As RegisterClass 'LP Index2  PI_FORCE_CHOP_CURR_MIR
        Public PI_FORCE_CHOP_ADC As RegisterClass 'LP Index2  PI_FORCE_CHOP_ADC
        Public TMUXB_BLK As RegisterClass 'LP Index2  Analog testmux block select for output path B
        Public TMUXB_SUBBLK As RegisterClass 'LP Index2  Analog testmux subblock select for output path B
        ''' <summary>
        ''' FORCE_ALL_HI and FORCE_ALL_LO are declared further down.
        ''' </summary>
        Public FORCE_ALL_IN As RegisterClass 'LP Index2  Manual input override to all PWM/DRG outputs
        Public TS_TEST_TSADC_AZ As RegisterClass 'LP Index2  TSADC auto zero
        Public TMUX_SEL_ANA As RegisterClass 'LP Index2  TMUX SEL ANA
        Public RAMP_GEN_DWELL_CNT As RegisterClass 'LP Index2  Ramp dwell or stable counter
        Public VS_TEST_GAIN_LIMIT As RegisterClass 'LP Index2  VS TEST GAIN LIMIT
        Public VS_TEST_OFFS_LIMIT As RegisterClass 'LP Index2  VS TEST OFFS LIMIT
        Public DEGLITCH_BYPASS_IB As RegisterClass 'LP Index2  Ignore error
        Public VS_TEST_DAC_EN As RegisterClass 'LP Index2  test dac enable
        Public LP3_PIN_ALERT_THR As RegisterClass 'LP Index2  Pin Alert Threshold
        Public TS_TEST_TSADC_GAIN_LIMIT As RegisterClass 'LP Index2  Allowed Tsadc gain error
        Public TS_TEST_TSADC_OFFS_LIMIT As RegisterClass 'LP Index2  Allowed Tsadc offset error
        Public SP_CLK_FREQ As RegisterClass 'LP Index2  SP clk frequency setting
        Public VS_TEST_AVG_LEN As RegisterClass 'LP Index2  same as DNL avg length: not used for offset and gain
        Public VS_TEST_DNL_LIMIT As RegisterClass 'LP Index2  VS_TEST_DNL_LIMIT
        Public VS_TEST_DNL_CLK_SEL As RegisterClass 'LP Index2  Voltage Sense test dnl clk sel
        Public VS_TEST_MODE As RegisterClass 'LP Index2  SDM/SAR test select
        Public TMUX_ANA_MODE_3V3 As RegisterClass 'LP Index2  Enable 3.3V BIST
        Public IS_TEST_GAIN_AVG_LEN As RegisterClass 'LP Index2  IS DNL average length
        Public IS_TEST_DNL_LIMIT As RegisterClass 'LP Index2  Threshold for DNL ok
        Public IS_TEST_DNL_AVG_LEN As RegisterClass 'LP Index2  IS test dnl average length
        Public IS_TEST_COMP_SEL_IB As RegisterClass 'LP Index2  IDAC1/2 as current channel
        Public IS_TEST_COMP_EN As RegisterClass 'LP Index2  Current Sense test Comparator enable
        Public FORCE_ALL_HI As RegisterClass 'LP Index2  Force all output as high
        Public FORCE_ALL_LO As RegisterClass 'LP Index2  Force all output as low
        Public TS_TEST_TSADC_DNL_AVG_LEN As RegisterClass 'LP Index2  TSADC DNL average length
        Public TS_TSADC_MEAS_SEL As RegisterClass 'LP Index2  TSADC measure select
        Public TS_TEST_TSADC_GAIN_AVG_LEN As RegisterClass 'LP Index2  Tsadc gain average length
        Public TS_TEST_TSIDAC_DNL_AVG_LEN As RegisterClass 'LP Index2  TSIDAC DNL average length
        Public TS_TEST_TSADC_OFFS_AVG_LEN As RegisterClass 'LP Index2  TSADC average offset average length
        Public TS_TEST_TSIDAC_DNL_LIMIT As RegisterClass 'LP Index2  Allowed TSIDAC dnl error
        Public TS_TEST_TSADC_DNL_LIMIT As RegisterClass 'LP Index2  Allowed error for TSADC dnl
        Public TS_TEST_MODE As RegisterClass 'LP Index2  Testmode select
        Public TS_TEST_P1P2_SEL As RegisterClass 'LP Index2  Primary or secondary pulse for Tsadc
        Public DNL_MUX As RegisterClass 'LP Index2  
        Public SVIO_FORCE_CTRL As RegisterClass 'LP Index2  Overwrite the fix svid value with AC incoming
        Public XV_INMUX_TEST_SEL As RegisterClass 'LP Index2  PI IIN/VIN test mux select:
        Public IS_TEST_MODE As RegisterClass 'LP Index2  IS test mode
        Public IS_TEST_COMP_LIMIT As RegisterClass 'LP Index2  Minimum value for high
        Public TEST_IN_PROGRESS_SVI2 As RegisterClass 'LP Index2  BIST is active
        Public SET_REG_ADR As RegisterClass 'LP Index2  Set register address to data at following instruction
        Public REF_DIG_TARGET As RegisterClass 'LP Index2  Expected target diode count
        Public TEST_STEP As RegisterClass 'LP Index2  Force BIST test step
        Public TS_TEST_TSADC_EN As RegisterClass 'LP Index2  TEST TSADC EN
        Public TEST_STEP_EN As RegisterClass 'LP Index2  Force BIST test step enable
        Public SM_TEST_MODE As RegisterClass 'LP Index2  SM test mode
        Public XV_CONFIG_TEST_EN As RegisterClass 'LP Index2  Enable XV config test: SVIO_XV fixed
        Public RAMP_GEN_TYPE As RegisterClass 'LP Index2  Fast/Slow RAMP_GEN mode
        Public RAMP_GEN_START_MODE As RegisterClass 'LP Index2  RAMP_GEN_START_MODE
        Public IS_TEST_DAC_EN As RegisterClass 'LP Index2  DAC used as channel
        Public RAMP_GEN_START As RegisterClass 'LP Index2  Rst or start BIST trng blk
        Public RAMP_GEN_ONE_SHOT As RegisterClass 'LP Index2  One shot ramp
        Public VS_TEST_P1P2_SEL As RegisterClass 'LP Index2  Primary/secondary pulse
        Public TS_TEST_TSIDAC_EN As RegisterClass 'LP Index2  Enable tsidac during dnl test
        Public RAMP_GEN_ARM As RegisterClass 'LP Index2  Arm ramp active state
        Public PWMWIN_TRACK_TEST As RegisterClass 'LP Index2  PWMWIN_TRACK_TEST
        Public PWMWIN_TRACK_FORCE As RegisterClass 'LP Index2  GFX decode test mode force
        Public MDAC_REF_DIG_RAMP_SEL As RegisterClass 'LP Index2  MDAC REF DIG RAMP SEL
        Public MDAC_REF_DIG_FORCE_EN As RegisterClass 'LP Index2  Mdac force enable
        Public REG_PASSWORD As RegisterClass 'LP Index2  REG_PASSWORD
        Public TRIM_PASSWORD As RegisterClass 'LP Index2  TRIM_PASSWORD
        Public NVM_PASSWORD As RegisterClass 'LP Index2  NVM_PASSWORD
        Public SVID_PASSWORD As RegisterClass 'LP Index2  SVID_PASSWORD
        ''' <summary>
        ''' These are the global send-byte fields. The OTP send-byte fields are in the 'All LP'
        ''' block that follows.
        ''' </summary>
        Public CGEN_RESET_SEND_BYTE As RegisterClass 'LP Index2  CGEN_RESET
        Public CLR_FAULTS_SEND_BYTE As RegisterClass 'LP Index2  CLR_FAULTS
        Public ERR_FAULT_CLR_SEND_BYTE As RegisterClass 'LP Index2  ERR_FAULT_CLR
        Public PH_FAULT_CLR_SEND_BYTE As RegisterClass 'LP Index2  
        Public VS_INTEG_RESET_SEND_BYTE As RegisterClass 'LP Index2  VS_INTEG_RESET
        Public UPLOAD_SEND_BYTE As RegisterClass 'LP Index2  UPLOAD
        Public DOWNLOAD_SEND_BYTE As RegisterClass 'LP Index2  DOWNLOAD
        Public UPLOAD_TRIM_SEND_BYTE As RegisterClass 'LP Index2  UPLOAD_TRIM
        Public UPLOAD_CFG_SEND_BYTE As RegisterClass 'LP Index2  UPLOAD_CFG
        Public MCFG_GO_SEND_BYTE As RegisterClass 'LP Index2  MCFG_GO
        Public MCFG_UPLOAD_SEND_BYTE As RegisterClass 'LP Index2  MCFG_UPLOAD 
        Public PIP_START_SENSOR_CAL_SEND_BYTE As RegisterClass 'LP Index2  
        Public SEND_BYTE_SPARE_3 As RegisterClass 'LP Index2  SEND_BYTE_SPARE_3
        Public SEND_BYTE_SPARE_2 As RegisterClass 'LP Index2  SEND_BYTE_SPARE_2
        Public SEND_BYTE_SPARE_1 As RegisterClass 'LP Index2  SEND_BYTE_SPARE_1
        Public SEND_BYTE_SPARE_0 As RegisterClass 'LP Index2  SEND_BYTE_SPARE_0
        ''' <summary>
        ''' The two enables below have no label text, and they sit next to the offset value they go
        ''' with.
        ''' </summary>
        Public MCFG_DOWNLOAD_OFFSET As RegisterClass 'LP Index2  MCFG Download Offset value
        Public MCFG_ABS_DOWNLOAD_OFFSET_EN As RegisterClass 'LP Index2  
        Public MCFG_DOWNLOAD_OFFSET_EN As RegisterClass 'LP Index2  
        ''' <summary>
        ''' Each channel has separate HI and LO force fields. The HI fields run from CH1 to CH8 and
        ''' the LO fields follow.
        ''' </summary>
        Public CH1_PWM_FORCE_HI_BIF As RegisterClass 'LP Index2  FORCE PWM HI FOR CH1 VIA BIF
        Public CH2_PWM_FORCE_HI_BIF As RegisterClass 'LP Index2  FORCE PWM HI FOR CH2 VIA BIF
        Public CH3_PWM_FORCE_HI_BIF As RegisterClass 'LP Index2  FORCE PWM HI FOR CH3 VIA BIF
        Public CH4_PWM_FORCE_HI_BIF As RegisterClass 'LP Index2  FORCE PWM HI FOR CH4 VIA BIF
        Public CH5_PWM_FORCE_HI_BIF As RegisterClass 'LP Index2  FORCE PWM HI FOR CH5 VIA BIF
        Public CH6_PWM_FORCE_HI_BIF As RegisterClass 'LP Index2  FORCE PWM HI FOR CH6 VIA BIF
        Public CH7_PWM_FORCE_HI_BIF As RegisterClass 'LP Index2  FORCE PWM HI FOR CH7 VIA BIF
        Public CH8_PWM_FORCE_HI_BIF As RegisterClass 'LP Index2  FORCE PWM HI FOR CH8 VIA BIF
        Public CH1_PWM_FORCE_LO_BIF As RegisterClass 'LP Index2  FORCE PWM LO FOR CH1 VIA BIF
        Public CH2_PWM_FORCE_LO_BIF As RegisterClass 'LP Index2  FORCE PWM LO FOR CH2 VIA BIF
        Public CH3_PWM_FORCE_LO_BIF As RegisterClass 'LP Index2  FORCE PWM LO FOR CH3 VIA BIF
        Public CH4_PWM_FORCE_LO_BIF As RegisterClass 'LP Index2  FORCE PWM LO FOR CH4 VIA BIF
        Public CH5_PWM_FORCE_LO_BIF As RegisterClass 'LP Index2  FORCE PWM LO FOR CH5 VIA BIF
        Public CH6_PWM_FORCE_LO_BIF As RegisterClass 'LP Index2  FORCE PWM LO FOR CH6 VIA BIF
        Public CH7_PWM_FORCE_LO_BIF As RegisterClass 'LP Index2  FORCE PWM LO FOR CH7 VIA BIF
        Public CH8_PWM_FORCE_LO_BIF As RegisterClass 'LP Index2  FORCE PWM LO FOR CH8 VIA BIF
        Public TS_TEST_PIP_AVG_LEN As RegisterClass 'LP Index2  PIP Test average length
        ''' <summary>
        ''' PAD_FAULT1_CTRL_OVERRIDE and PAD_IMON_CTRL_OVERRIDE are declared further down in this
        ''' block.
        ''' </summary>
        Public PAD_GP0_CTRL_OVERRIDE As RegisterClass 'LP Index2  Override pad gp0 in svi2 test mode
        Public PAD_GP1_CTRL_OVERRIDE As RegisterClass 'LP Index2  Override pad gp1 in svi2 test mode
        Public IS_TEST_COMP_EXPECTED As RegisterClass 'LP Index2  IS test expected value
        Public IADC_SRC_SEL As RegisterClass 'LP Index2  IADC_SRC_SEL
        Public LPD_HILO_MARK_SEL As RegisterClass 'LP Index2  LPD_HILO_MARK_SEL
        Public ATE_SLAVE_ADDR_OVERRIDE As RegisterClass 'LP Index2  ATE SLAVE ADDR OVERRIDE
        Public ATE_SLAVE_ADDR As RegisterClass 'LP Index2  ALTERNATE SLAVE ADDR
        Public TMUX_BLK_ANA As RegisterClass 'LP Index2  TMUX_BLK_ANA
        Public TMUXA_BLK As RegisterClass 'LP Index2  Analog testmux block select for output path A
        Public TMUXA_SUBBLK As RegisterClass 'LP Index2  Analog testmux subblock select for output path A
        Public IS_TEST_GAIN_LIMIT As RegisterClass 'LP Index2  Maximum allowed gain error
        Public IS_TEST_OFFS_LIMIT As RegisterClass 'LP Index2  Maximum allowed offset error
        Public IS_TEST_OFFS_AVG_LEN As RegisterClass 'LP Index2  Offset average length
        Public VS_TEST_OFFS_EXPECTED As RegisterClass 'LP Index2  VS TEST OFFS EXPECTED
        Public VS_TEST_GAIN_EXPECTED As RegisterClass 'LP Index2  VS TEST GAIN EXPECTED
        Public VS_TEST_DNL_MASK As RegisterClass 'LP Index2  VS_TEST_DNL_MASK
        Public TS_TEST_TSADC_DNL_MASK As RegisterClass 'LP Index2  Tsadc DNL mask
        Public LO_CLK_TRIM_ERR_LIMIT As RegisterClass 'LP Index2  LO_CLK_TRIM_ERR_LIMIT
        Public LO_CLK_MEAS_EN As RegisterClass 'LP Index2  LO_CLK_MEAS_EN
        Public LO_CLK_TRIM_EN As RegisterClass 'LP Index2  LO_CLK_TRIM_EN
        Public LO_CLK_20MHZ_MEAS_EN As RegisterClass 'LP Index2  LO_CLK_20MHZ_MEAS_EN
        Public LO_CLK_20MHZ_TRIM_EN As RegisterClass 'LP Index2  LO_CLK_20MHZ_TRIM_EN
        Public IS_AUTO_CAL_EN As RegisterClass 'LP Index2  IS_AUTO_CAL_EN
        Public PAD_FAULT1_CTRL_OVERRIDE As RegisterClass 'LP Index2  Override pad for fault1 in svi2 test mode
        Public PAD_IMON_CTRL_OVERRIDE As RegisterClass 'LP Index2  Override pad for imon in svi2 test mode
        ''' <summary>
        ''' IS_TEST_ISEN_SRC_SEL and IS_TEST_ISEN_SRC_SEL_EN are separate fields and are tagged 'All
        ''' LP', not 'LP Index2'.
        ''' </summary>
        Public IS_TEST_ISEN_SRC_SEL_OLD As RegisterClass 'LP Index2  IS_TEST_ISEN_SRC_SEL_OLD
        ''' <summary>
        ''' The 'All LP' settings resume here after the 'LP Index2' block.
        ''' </summary>
        Public MDAC_MASK As RegisterClass 'All LP  MDAC Mask value
        Public IIN_10X_OFFS_LIMIT As RegisterClass 'All LP  IIN_10X_OFFS_LIMIT
        Public IIN_ADC_OFFS_LIMIT As RegisterClass 'All LP  IIN_ADC_OFFS_LIMIT
        Public IIN_ADC_RMUX_LIMIT As RegisterClass 'All LP  IIN_ADC_RMUX_LIMIT
        Public TS_TEST_PI_IIN_ROFF As RegisterClass 'All LP  Enable IIN R-off testing in TSADC test mode
        Public TS_TEST_PI_OFFS_SEL As RegisterClass 'All LP  TS_TEST_PI_OFFS_SEL
        Public LP3_PSYSC_DBC_CLR As RegisterClass 'All LP  PSYSC Direct Current Ifb
        Public LP3_PSYSC_DBC_SET As RegisterClass 'All LP  PSYSC Direct Current Voltage
        Public SPARE_EXTRA_CTRL0 As RegisterClass 'All LP  SPARE EXTRA CTRL0
        ''' <summary>
        ''' Each PSYS level is split into _L and _H fields that share one label.
        ''' </summary>
        Public LP3_PSYS_CR_LVL_L As RegisterClass 'All LP  Critical Level for Throttling
        Public LP3_PSYS_CR_LVL_H As RegisterClass 'All LP  Critical Level for Throttling
        Public LP3_PSYS_W2_LVL_L As RegisterClass 'All LP  Second Warning Level
        Public LP3_PSYS_W2_LVL_H As RegisterClass 'All LP  Second Warning Level
        Public LP3_PSYS_W1_LVL_L As RegisterClass 'All LP  First Warning Level
        Public LP3_PSYS_W1_LVL_H As RegisterClass 'All LP  First Warning Level
        Public LP3_PIN_ALERT_ADD As RegisterClass 'All LP  Pin Alert Add
        Public IOUT_ALERT_THRESH As RegisterClass 'All LP  IOUT_ALERT_THRESH
        Public IMAX_EVENT_EN As RegisterClass 'All LP  IMAX_EVENT_EN
        Public IOUT_ALERT_MASK As RegisterClass 'All LP  IOUT_ALERT_MASK
        Public IOUT_AVG_WINDOW As RegisterClass 'All LP  IOUT_AVG_WINDOW
        Public RESET_PASSWORD As RegisterClass 'All LP  RESET_PASSWORD
        ''' <summary>
        ''' This field is distinct from LPD_MULT_VR_CONF_OTP and from the per-rail MULT_VR_CONF
        ''' fields.
        ''' </summary>
        Public LPD_MULT_VR_CONF As RegisterClass 'All LP  Select giving LP0 single 4 phases or 2 system 2 phases each
        Public IS_TEST_ISEN_SRC_SEL_EN As RegisterClass 'All LP  IS_TEST_ISEN_SRC_SEL_EN
        Public IS_TEST_ISEN_SRC_SEL As RegisterClass 'All LP  IS_TEST_ISEN_SRC_SEL
        Public LP3_ALLCALL_ACT As RegisterClass 'All LP  SMB/SVID/Both Control
        Public REG_PASS_PROT_CHALL As RegisterClass 'All LP  Challenge password
        Public SPARE_EXTRA_CTRL1 As RegisterClass 'All LP  SPARE_EXTRA_CTRL1
        ''' <summary>
        ''' The ATE gain trims come as a GAIN1 run followed by a GAIN2 run, while the offset trims
        ''' further down alternate OFFSET1 and OFFSET2 per channel. The channel 9 trims sit apart,
        ''' after SPARE_EXTRA_TRIM5.
        ''' </summary>
        Public CH1_IADC_ATE_GAIN1 As RegisterClass 'All LP  Current Gain trim1 for Phase channel 1
        Public CH2_IADC_ATE_GAIN1 As RegisterClass 'All LP  Current Gain trim1 for Phase channel 2
        Public CH3_IADC_ATE_GAIN1 As RegisterClass 'All LP  Current Gain trim1 for Phase channel 3
        Public CH4_IADC_ATE_GAIN1 As RegisterClass 'All LP  Current Gain trim1 for Phase channel 4
        Public CH5_IADC_ATE_GAIN1 As RegisterClass 'All LP  Current Gain trim1 for Phase channel 5
        Public CH6_IADC_ATE_GAIN1 As RegisterClass 'All LP  Current Gain trim1 for Phase channel 6
        Public CH7_IADC_ATE_GAIN1 As RegisterClass 'All LP  Current Gain trim1 for Phase channel 7
        Public CH8_IADC_ATE_GAIN1 As RegisterClass 'All LP  Current Gain trim1 for Phase channel 8
        Public CH1_IADC_ATE_GAIN2 As RegisterClass 'All LP  Current Gain trim2 for Phase channel 1
        Public CH2_IADC_ATE_GAIN2 As RegisterClass 'All LP  Current Gain trim2 for Phase channel 2
        Public CH3_IADC_ATE_GAIN2 As RegisterClass 'All LP  Current Gain trim2 for Phase channel 3
        Public CH4_IADC_ATE_GAIN2 As RegisterClass 'All LP  Current Gain trim2 for Phase channel 4
        Public CH5_IADC_ATE_GAIN2 As RegisterClass 'All LP  Current Gain trim2 for Phase channel 5
        Public CH6_IADC_ATE_GAIN2 As RegisterClass 'All LP  Current Gain trim2 for Phase channel 6
        Public CH7_IADC_ATE_GAIN2 As RegisterClass 'All LP  Current Gain trim2 for Phase channel 7
        Public CH8_IADC_ATE_GAIN2 As RegisterClass 'All LP  Current Gain trim2 for Phase channel 8
        Public XV_GAIN_SCALE As RegisterClass 'All LP  Gain scale for SVIO XV
        Public SVID_RESET_EN As RegisterClass 'All LP  SVID RESET Enable
        Public LO_CLK_TRIM_COARSE_200MHZ As RegisterClass 'All LP  LO_CLK_TRIM_COARSE_200MHZ
        ''' <summary>
        ''' BTSEN_PTAT_ATE_GAIN is declared further down, not with these three.
        ''' </summary>
        Public ATSEN_PTAT_ATE_GAIN As RegisterClass 'All LP  ATSEN PTAT ATE GAIN
        Public ATSEN_PTAT_ATE_OFFSET As RegisterClass 'All LP  ATSEN PTAT ATE OFFSET
        Public BTSEN_PTAT_ATE_OFFSET As RegisterClass 'All LP  BTSEN PTAT ATE OFFSET
        ''' <summary>
        ''' The VS0 and VS1 offset trims and the *_OS_TRIM_BIF fields are interleaved with PI_
        ''' fields further down.
        ''' </summary>
        Public VS0_VS_ADC_GAIN_TRIM As RegisterClass 'All LP  VOUT SENSE of CH0: 1.8V mode gain trim
        Public VS1_VS_ADC_GAIN_TRIM As RegisterClass 'All LP  VOUT SENSE of CH1: 1.8V mode gain trim
        Public PI_IIN_ATE_OFFSET As RegisterClass 'All LP  PI_IIN_ATE_OFFSET
        Public PI_VIN_ATE_OFFSET As RegisterClass 'All LP  PI_VIN_ATE_OFFSET
        Public VIN_IIN_XV_ATE_OFFSET As RegisterClass 'All LP  VIN_IIN_XV_ATE_OFFSET
        Public BOND_OPTION_TRIM As RegisterClass 'All LP  BOND OPTION TRIM
        Public LO_PTAT_TRIM As RegisterClass 'All LP  LO PTAT TRIM
        Public VREF_TRIM As RegisterClass 'All LP  VREF TRIM
        ''' <summary>
        ''' These two fields carry rail prefixes but are tagged 'All LP'.
        ''' </summary>
        Public LP0_IS_CM_REFRESH As RegisterClass 'All LP  LP0_IS_CM_REFRESH
        Public LP1_IS_CM_REFRESH As RegisterClass 'All LP  LP1_IS_CM_REFRESH
        Public SVI2_ENABLE_TRIM As RegisterClass 'All LP  SVI2 ENABLE TRIM
        Public LO_CLK_TRIM_FINE As RegisterClass 'All LP  LO_CLK_TRIM_FINE
        Public SP_REG_LO_TRIM As RegisterClass 'All LP  SP_REG_LO_TRIM
        Public SP_REGA_TRIM As RegisterClass 'All LP  SP regA trim
        Public BG_NOTCH_EN As RegisterClass 'All LP  BG BG_NOTCH_EN
        Public BTSEN_PTAT_ATE_GAIN As RegisterClass 'All LP  BTSEN PATA ATE GAIN
        Public VS0_VS_ADC_OFFSET_TRIM As RegisterClass 'All LP  VOUT SENSE of CH0: 1.8V mode offset trim
        Public PI_IIN_ATE_GAIN As RegisterClass 'All LP  PI_IIN_ATE_GAIN
        Public VS1_VS_ADC_OFFSET_TRIM As RegisterClass 'All LP  VOUT SENSE of CH1: 1.8V mode offset trim
        Public VS0_OS_TRIM_BIF As RegisterClass 'All LP  VS OS TRIM BIF
        Public PI_VIN_ATE_GAIN As RegisterClass 'All LP  PI_VIN_ATE_GAIN
        Public VS1_OS_TRIM_BIF As RegisterClass 'All LP  VS1 OS TRIM BIF
        Public VIN_IIN_XV_ATE_GAIN As RegisterClass 'All LP  VIN_IIN_XV_ATE_GAIN
        Public SP_REG_VDD_LR_TRIM As RegisterClass 'All LP  SP REG VDD LR TRIM
        Public BG_VPTAT_TRIM As RegisterClass 'All LP  BG VPTAT TRIM
        Public SP_REG_VDD_SCR_TRIM As RegisterClass 'All LP  SP_REG_VDD_SCR_TRIM
        Public LO_CLK_TRIM_COARSE_20MHZ As RegisterClass 'All LP  LO_CLK_TRIM_COARSE_20MHZ
        ''' <summary>
        ''' This field is distinct from BRIVERIA_MODE in the 'LP Index2' block, and the suffix is
        ''' part of its name.
        ''' </summary>
        Public BRIVERIA_MODE_NOT_USED As RegisterClass 'All LP  BRIVERIA_MODE_NOT_USED
        Public XV_SADDR_BASE_TRIM As RegisterClass 'All LP  XV_SADDR_BASE_TRIM
        ''' <summary>
        ''' In these pairs the 31_16 piece is declared before the 15_0 piece, which is the opposite
        ''' of the mask fields above. Go by suffix, not by order.
        ''' </summary>
        Public MFR_DATE_31_16 As RegisterClass 'All LP  MFR_DATE_31_16
        Public MFR_DATE_15_0 As RegisterClass 'All LP  MFR_DATE_15_0
        Public IC_SERIAL_31_16 As RegisterClass 'All LP  IC_SERIAL_31_16
        Public IC_SERIAL_15_0 As RegisterClass 'All LP  IC_SERIAL_15_0
        Public VERSION_OPTION As RegisterClass 'All LP  VERSION OPTION
        ''' <summary>
        ''' The offset trims alternate OFFSET1 and OFFSET2 for each channel.
        ''' </summary>
        Public CH1_IADC_ATE_OFFSET1 As RegisterClass 'All LP  Current Offset trim1 for Phase channel 1
        Public CH1_IADC_ATE_OFFSET2 As RegisterClass 'All LP  Current Offset trim2 for Phase channel 1
        Public CH2_IADC_ATE_OFFSET1 As RegisterClass 'All LP  Current Offset trim1 for Phase channel 2
        Public CH2_IADC_ATE_OFFSET2 As RegisterClass 'All LP  Current Offset trim2 for Phase channel 2
        Public CH3_IADC_ATE_OFFSET1 As RegisterClass 'All LP  Current Offset trim1 for Phase channel 3
        Public CH3_IADC_ATE_OFFSET2 As RegisterClass 'All LP  Current Offset trim2 for Phase channel 3
        Public CH4_IADC_ATE_OFFSET1 As RegisterClass 'All LP  Current Offset trim1 for Phase channel 4
        Public CH4_IADC_ATE_OFFSET2 As RegisterClass 'All LP  Current Offset trim2 for Phase channel 4
        Public CH5_IADC_ATE_OFFSET1 As RegisterClass 'All LP  Current Offset trim1 for Phase channel 5
        Public CH5_IADC_ATE_OFFSET2 As RegisterClass 'All LP  Current Offset trim2 for Phase channel 5
        Public CH6_IADC_ATE_OFFSET1 As RegisterClass 'All LP  Current Offset trim1 for Phase channel 6
        Public CH6_IADC_ATE_OFFSET2 As RegisterClass 'All LP  Current Offset trim2 for Phase channel 6
        Public CH7_IADC_ATE_OFFSET1 As RegisterClass 'All LP  Current Offset trim1 for Phase channel 7
        Public CH7_IADC_ATE_OFFSET2 As RegisterClass 'All LP  Current Offset trim2 for Phase channel 7
        Public CH8_IADC_ATE_OFFSET1 As RegisterClass 'All LP  Current Offset trim1 for Phase channel 8
        Public CH8_IADC_ATE_OFFSET2 As RegisterClass 'All LP  Current Offset trim2 for Phase channel 8
        Public SW_REV As RegisterClass 'All LP  SW Revision
        Public TS_TSIDAC_TRIM As RegisterClass 'All LP  TSIDAC TRIM
        Public TS_PI_RES_SEL As RegisterClass 'All LP  TEST TS PI RES SEL
        Public SP_VDD_LR_EN_N As RegisterClass 'All LP  SP_VDD_LR_EN_N
        Public SP_VDD_SCR_EN_N As RegisterClass 'All LP  SP_VDD_SCR_EN_N
        Public SP_LR_V1P2_MODE_N As RegisterClass 'All LP  SP_LR_V1P2_MODE_N
        Public TIMESTAMP As RegisterClass 'All LP  Time Stamp
        Public SPARE_EXTRA_TRIM6 As RegisterClass 'All LP  SPARE EXTRA TRIM6
        Public SPARE_EXTRA_TRIM5 As RegisterClass 'All LP  SPARE EXTRA TRIM5
        ''' <summary>
        ''' These are the channel 9 trims. IADC_CH9_AVG and the IS9_TEST_* results likewise sit
        ''' after a gap, not with channels 1 to 8.
        ''' </summary>
        Public CH9_IADC_ATE_GAIN1 As RegisterClass 'All LP  
        Public CH9_IADC_ATE_GAIN2 As RegisterClass 'All LP  
        Public CH9_IADC_ATE_OFFSET1 As RegisterClass 'All LP  
        Public CH9_IADC_ATE_OFFSET2 As RegisterClass 'All LP  
        Public PMB_PAGE_EN As RegisterClass 'All LP  1 - Enable Upper Memory access: 0 - Disable Upper memory access
        Public PMBUS_REVISION As RegisterClass 'All LP  PMBUS_REVISION
        Public CONFIG_NUM As RegisterClass 'All LP  CONFIG_NUM
        Public SPARE_EXTRA_TRIM0 As RegisterClass 'All LP  SPARE_EXTRA_TRIM0 
        Public OTP_DA_ADDR As RegisterClass 'All LP  OTP DA ADDR
        Public OTP_DA_DATA As RegisterClass 'All LP  OTP DA DATA
        Public OTP_DA_INSTR As RegisterClass 'All LP  OTP_DA_INSTR
        Public BUCKET2_UPLOAD As RegisterClass 'All LP  BUCKET2 _UPLOAD value
        Public BUCKET2_DOWNLOAD As RegisterClass 'All LP  BUCKET2 _DOWNLOAD value
        Public I2C_MR_READ_VALUE As RegisterClass 'All LP  I2C_MR_READ_VALUE
        Public I2C_MRA_READ_VALUE As RegisterClass 'All LP  I2C_MRA_READ_VALUE
        Public I2C_MRB_READ_VALUE As RegisterClass 'All LP  I2C_MRB_READ_VALUE
        Public I2C_MR_READ_1_VALUE As RegisterClass 'All LP  I2C_MR_READ_1_VALUE
        Public I2C_MRA_READ_1_VALUE As RegisterClass 'All LP  I2C_MRA_READ_1_VALUE
        Public I2C_MRB_READ_1_VALUE As RegisterClass 'All LP  I2C_MRB_READ_1_VALUE
        Public I2C_MR_READ_2_VALUE As RegisterClass 'All LP  I2C_MR_READ_2_VALUE
        Public I2C_MRA_READ_2_VALUE As RegisterClass 'All LP  I2C_MRA_READ_2_VALUE
        Public I2C_MRB_READ_2_VALUE As RegisterClass 'All LP  I2C_MRB_READ_2_VALUE
        Public I2C_SOAK_MAXCNT_VALUE As RegisterClass 'All LP  I2C_SOAK_MAXCNT_VALUE
        Public I2C_TRP_ST_CNTTC_VALUE As RegisterClass 'All LP  I2C_TRP_ST_CNTTC_VALUE
        Public I2C_TPP1_CNTTC_VALUE As RegisterClass 'All LP  I2C_TPP1_CNTTC_VALUE
        Public I2C_TPP2_CNTTC_VALUE As RegisterClass 'All LP  I2C_TPP2_CNTTC_VALUE
        Public I2C_MR_ST_VALUE As RegisterClass 'All LP  I2C_MR_ST_VALUE
        Public I2C_MRA_ST_VALUE As RegisterClass 'All LP  I2C_MRA_ST_VALUE
        Public I2C_MRB_ST_VALUE As RegisterClass 'All LP  I2C_MRB_ST_VALUE
        Public I2C_MR_CA_VALUE As RegisterClass 'All LP  I2C_MR_CA_VALUE
        Public I2C_MRA_CA_VALUE As RegisterClass 'All LP  I2C_MRA_CA_VALUE
        Public I2C_MRB_CA_VALUE As RegisterClass 'All LP  I2C_MRB_CA_VALUE
        ''' <summary>
        ''' OTP_SEND_BYTE_3 to _7 follow three send-byte fields with other names.
        ''' </summary>
        Public OTP_DA_SEND_BYTE As RegisterClass 'All LP  OTP_DA_SEND_BYTE
        Public I2C_DA_CTRL_SEND_BYTE As RegisterClass 'All LP  I2C_DA_CTRL_SEND_BYTE
        Public OTP_DA_BIST_RESET_SEND_BYTE As RegisterClass 'All LP  OTP_DA_BIST_ RESET_SEND_BYTE
        Public OTP_SEND_BYTE_3 As RegisterClass 'All LP  OTP_SEND_BYTE_3
        Public OTP_SEND_BYTE_4 As RegisterClass 'All LP  OTP_SEND_BYTE_4
        Public OTP_SEND_BYTE_5 As RegisterClass 'All LP  OTP_SEND_BYTE_5
        Public OTP_SEND_BYTE_6 As RegisterClass 'All LP  OTP_SEND_BYTE_6
        Public OTP_SEND_BYTE_7 As RegisterClass 'All LP  OTP_SEND_BYTE_7
        ''' <summary>
        ''' Most OTP and APB names here end in _S, and a few end in _O or _T. Keep these suffixes
        ''' when referring to them. B0_WR_START_ADDR, B1_WR_START_ADDR, B0_RD_START_ADDR and
        ''' B1_RD_START_ADDR without _S are separate fields in the 'LP Index2' block.
        ''' </summary>
        Public RBM_DATA_S As RegisterClass 'All LP  RBM_DATA
        Public B0_MTP_S As RegisterClass 'All LP  B0_MTP
        Public B1_MTP_S As RegisterClass 'All LP  B1_MTP
        Public B2_MTP_S As RegisterClass 'All LP  B2_MTP
        Public B0_MTP_REM_S As RegisterClass 'All LP  B0_MTP_REM
        Public B1_MTP_REM_S As RegisterClass 'All LP  B1_MTP_REM
        Public B2_MTP_REM_S As RegisterClass 'All LP  B2_MTP_REM
        Public B0_NUM_WR_S As RegisterClass 'All LP  B0_NUM_WR
        Public B1_NUM_WR_S As RegisterClass 'All LP  B1_NUM_WR
        Public B2_NUM_WR_S As RegisterClass 'All LP  B2_NUM_WR
        Public B0_WR_START_ADDR_S As RegisterClass 'All LP  B0_WR_START_ADDR
        Public B1_WR_START_ADDR_S As RegisterClass 'All LP  B1_WR_START_ADDR
        Public B2_WR_START_ADDR_S As RegisterClass 'All LP  B2_WR_START_ADDR
        Public B0_RD_START_ADDR_S As RegisterClass 'All LP  B0_RD_START_ADDR
        Public B1_RD_START_ADDR_S As RegisterClass 'All LP  B1_RD_START_ADDR
        Public B2_RD_START_ADDR_S As RegisterClass 'All LP  B2_RD_START_ADDR
        ''' <summary>
        ''' B0_TAG and B1_TAG have three pieces each, and B2_TAG has four.
        ''' </summary>
        Public B0_TAG_S_0 As RegisterClass 'All LP  B0_TAG
        Public B0_TAG_S_1 As RegisterClass 'All LP  B0_TAG
        Public B0_TAG_S_2 As RegisterClass 'All LP  B0_TAG
        Public B1_TAG_S_0 As RegisterClass 'All LP  B1_TAG
        Public B1_TAG_S_1 As RegisterClass 'All LP  B1_TAG
        Public B1_TAG_S_2 As RegisterClass 'All LP  B1_TAG
        Public B2_TAG_S_0 As RegisterClass 'All LP  B2_TAG
        Public B2_TAG_S_1 As RegisterClass 'All LP  B2_TAG
        Public B2_TAG_S_2 As RegisterClass 'All LP  B2_TAG
        Public B2_TAG_S_3 As RegisterClass 'All LP  B2_TAG
        ''' <summary>
        ''' The size fields are declared from B2 down to B0.
        ''' </summary>
        Public B2_SIZE_S As RegisterClass 'All LP  B2_SIZE
        Public B1_SIZE_S As RegisterClass 'All LP  B1_SIZE
        Public B0_SIZE_S As RegisterClass 'All LP  B0_SIZE
        Public OTP_FLIP_EVEN_S As RegisterClass 'All LP  OTP_FLIP_EVEN
        Public OTP_FLIP_ODD_S As RegisterClass 'All LP  OTP_FLIP_ODD
        Public OTP_SIZE_EN_S As RegisterClass 'All LP  OTP_SIZE_EN
        Public ST_TAG_S As RegisterClass 'All LP  ST_TAG
        Public CA_TAG_S As RegisterClass 'All LP  CA_TAG
        Public I2C_DA_BUSY_O As RegisterClass 'All LP  I2C_DA_BUSY
        Public IO_BUSY_O As RegisterClass 'All LP  IO_BUSY
        Public PCH_STATUS_S As RegisterClass 'All LP  PCH_STATUS
        Public COMP_STATUS_S As RegisterClass 'All LP  COMP_STATUS
        ''' <summary>
        ''' OTP_D, OTP_Q, OTP_Q_RR and OTP_Q_SR each have eight pieces with suffixes 0 to 7.
        ''' </summary>
        Public OTP_D_S_0 As RegisterClass 'All LP  OTP_D
        Public OTP_D_S_1 As RegisterClass 'All LP  OTP_D
        Public OTP_D_S_2 As RegisterClass 'All LP  OTP_D
        Public OTP_D_S_3 As RegisterClass 'All LP  OTP_D
        Public OTP_D_S_4 As RegisterClass 'All LP  OTP_D
        Public OTP_D_S_5 As RegisterClass 'All LP  OTP_D
        Public OTP_D_S_6 As RegisterClass 'All LP  OTP_D
        Public OTP_D_S_7 As RegisterClass 'All LP  OTP_D
        Public OTP_D_MR_S As RegisterClass 'All LP  OTP_D_MR
        Public OTP_A_S As RegisterClass 'All LP  OTP_A
        Public OTP_Q_S_0 As RegisterClass 'All LP  OTP_Q
        Public OTP_Q_S_1 As RegisterClass 'All LP  OTP_Q
        Public OTP_Q_S_2 As RegisterClass 'All LP  OTP_Q
        Public OTP_Q_S_3 As RegisterClass 'All LP  OTP_Q
        Public OTP_Q_S_4 As RegisterClass 'All LP  OTP_Q
        Public OTP_Q_S_5 As RegisterClass 'All LP  OTP_Q
        Public OTP_Q_S_6 As RegisterClass 'All LP  OTP_Q
        Public OTP_Q_S_7 As RegisterClass 'All LP  OTP_Q
        Public OTP_Q_MR_S As RegisterClass 'All LP  OTP_Q_MR
        Public OTP_Q_MRA_S As RegisterClass 'All LP  OTP_Q_MRA
        Public OTP_Q_MRB_S As RegisterClass 'All LP  OTP_Q_MRB
        Public OTP_Q_RR_S_0 As RegisterClass 'All LP  OTP_Q_RR
        Public OTP_Q_RR_S_1 As RegisterClass 'All LP  OTP_Q_RR
        Public OTP_Q_RR_S_2 As RegisterClass 'All LP  OTP_Q_RR
        Public OTP_Q_RR_S_3 As RegisterClass 'All LP  OTP_Q_RR
        Public OTP_Q_RR_S_4 As RegisterClass 'All LP  OTP_Q_RR
        Public OTP_Q_RR_S_5 As RegisterClass 'All LP  OTP_Q_RR
        Public OTP_Q_RR_S_6 As RegisterClass 'All LP  OTP_Q_RR
        Public OTP_Q_RR_S_7 As RegisterClass 'All LP  OTP_Q_RR
        Public OTP_Q_SR_S_0 As RegisterClass 'All LP  OTP_Q_SR
        Public OTP_Q_SR_S_1 As RegisterClass 'All LP  OTP_Q_SR
        Public OTP_Q_SR_S_2 As RegisterClass 'All LP  OTP_Q_SR
        Public OTP_Q_SR_S_3 As RegisterClass 'All LP  OTP_Q_SR
        Public OTP_Q_SR_S_4 As RegisterClass 'All LP  OTP_Q_SR
        Public OTP_Q_SR_S_5 As RegisterClass 'All LP  OTP_Q_SR
        Public OTP_Q_SR_S_6 As RegisterClass 'All LP  OTP_Q_SR
        Public OTP_Q_SR_S_7 As RegisterClass 'All LP  OTP_Q_SR
        Public DA_CTRL0_S As RegisterClass 'All LP  DA_CTRL0
        Public DA_CTRL1_S As RegisterClass 'All LP  DA_CTRL1
        Public DA_CTRL2_S As RegisterClass 'All LP  DA_CTRL2
        Public DA_CTRL3_S As RegisterClass 'All LP  DA_CTRL3
        Public DA_CTRL4_S As RegisterClass 'All LP  DA_CTRL4
        Public DA_CTRL5_S As RegisterClass 'All LP  DA_CTRL5
        ''' <summary>
        ''' Each APB register is split into _S_0 and _S_1 fields that share one label.
        ''' </summary>
        Public APB_SR_S_0 As RegisterClass 'All LP  APB_SR
        Public APB_SR_S_1 As RegisterClass 'All LP  APB_SR
        Public APB_ADDR_S_0 As RegisterClass 'All LP  APB_ADDR
        Public APB_ADDR_S_1 As RegisterClass 'All LP  APB_ADDR
        Public APB_DATAW_S_0 As RegisterClass 'All LP  APB_DATAW
        Public APB_DATAW_S_1 As RegisterClass 'All LP  APB_DATAW
        Public APB_DATAR_S_0 As RegisterClass 'All LP  APB_DATAR
        Public APB_DATAR_S_1 As RegisterClass 'All LP  APB_DATAR
        Public APB_INSTR_S_0 As RegisterClass 'All LP  APB_INSTR
        Public APB_INSTR_S_1 As RegisterClass 'All LP  APB_INSTR
        Public APB_FAULTS_MASK_S_0 As RegisterClass 'All LP  APB_FAULTS_MASK 
        Public APB_FAULTS_MASK_S_1 As RegisterClass 'All LP  APB_FAULTS_MASK
        Public APB_FAULTS_LATCHED_S_0 As RegisterClass 'All LP  APB_FAULTS_LATCHED
        Public APB_FAULTS_LATCHED_S_1 As RegisterClass 'All LP  APB_FAULTS_LATCHED
        Public APB_WOC_S_0 As RegisterClass 'All LP  APB_WOC
        Public APB_WOC_S_1 As RegisterClass 'All LP  APB_WOC
        Public APB_REQ_S As RegisterClass 'All LP  APB_REQ
        Public APB_OTP_PWR_DOWN_S As RegisterClass 'All LP  APB_OTP_PWR_DOWN
        Public APB_OVERWRITE_S As RegisterClass 'All LP  APB_OVERWRITE
        Public APB_BUSY_O As RegisterClass 'All LP  APB_BUSY
        Public OTP_IRQ_O As RegisterClass 'All LP  OTP_IRQ
        Public BIST_SM_STATE_S As RegisterClass 'All LP  BIST_SM_STATE
        Public BIST_STATE_S As RegisterClass 'All LP  BIST_STATE
        Public MSM_STATE_S As RegisterClass 'All LP  MSM_STATE 
        Public APB_STATE_S As RegisterClass 'All LP  APB_STATE
        Public PROG_PROGWORD_STATE_S As RegisterClass 'All LP  PROG_PROGWORD_STATE
        Public PROG_READWORD_STATE_S As RegisterClass 'All LP  PROG_READWORD_STATE
        Public PROG_SETMODE_STATE_S As RegisterClass 'All LP  PROG_SETMODE_STATE
        Public PROG_STATE_S As RegisterClass 'All LP  PROG_STATE 
        Public READWORD_STATE_S As RegisterClass 'All LP  READWORD_STATE
        Public PROGWORD_STATE_S As RegisterClass 'All LP  PROGWORD_STATE
        Public COMP_STATE_S As RegisterClass 'All LP  COMP_STATE
        Public PCH_STATE_S As RegisterClass 'All LP  PCH_STATE 
        Public BOOT_STATE_S As RegisterClass 'All LP  BOOT_STATE 
        Public PROG_SOAK_CNT_S As RegisterClass 'All LP  PROG_SOAK_CNT
        Public PROGWORD_WORD_PULSE_CNT_S As RegisterClass 'All LP  PROGWORD_WORD_PULSE_CNT
        Public DA_STATE_S As RegisterClass 'All LP  DA_STATE 
        Public WRITEWORD_STATE_S As RegisterClass 'All LP  WRITEWORD_STATE
        Public IO_STATE_S As RegisterClass 'All LP  IO_STATE 
        ''' <summary>
        ''' The fail codes are declared from 2 down to 0.
        ''' </summary>
        Public BIST_FAILCODE2_S As RegisterClass 'All LP  BIST_FAILCODE2
        Public BIST_FAILCODE1_S As RegisterClass 'All LP  BIST_FAILCODE1
        Public BIST_FAILCODE0_S As RegisterClass 'All LP  BIST_FAILCODE0
        Public BIST_BUSY_T As RegisterClass 'All LP  BIST_BUSY
        Public BIST_ST_BUSY_T As RegisterClass 'All LP  BIST_ST_BUSY
        Public BIST_CA_BUSY_T As RegisterClass 'All LP  BIST_CA_BUSY
        Public BIST_MAIN_BUSY_T As RegisterClass 'All LP  BIST_MAIN_BUSY
        Public BIST_BOOT_BUSY_T As RegisterClass 'All LP  BIST_BOOT_BUSY
        Public BIST_RDNT_BUSY_T As RegisterClass 'All LP  BIST_RDNT_BUSY
        Public BIST_ACTIVE_T As RegisterClass 'All LP  BIST_ACTIVE
        Public PROG_PROGWORD_WORD_PULSE_CNT_S As RegisterClass 'All LP  PROG_PROGWORD_WORD_PULSE_CNT
        Public OUT_SEL_S As RegisterClass 'All LP  OUT_SEL 
        Public MSM_STATE_FAIL_S As RegisterClass 'All LP  MSM_STATE_FAIL
        Public BIST_STATE_FAIL_S As RegisterClass 'All LP  BIST_STATE_FAIL
        Public BIST_ADDR_FAIL_S As RegisterClass 'All LP  BIST_ADDR_FAIL
        Public MCFG_INDEX_PTR As RegisterClass 'All LP  MCFG_INDEX_PTR
        Public MCFG_INDEX_EN As RegisterClass 'All LP  MCFG_INDEX_EN
        Public BFD_SLAVE_ADDR_S As RegisterClass 'All LP  BIF slave address
        ''' <summary>
        ''' The rail 0 status block starts here. The rail 1 block beginning at LP1_FH_FAULT_0
        ''' repeats its names in the same order.
        ''' </summary>
        Public LP0_FH_FAULT_0 As RegisterClass 'LP Index0  FAULT HISTORY
        Public LP0_FH_FAULT_1 As RegisterClass 'LP Index0  FAULT HISTORY
        Public LP0_FH_FAULT_2 As RegisterClass 'LP Index0  FAULT HISTORY
        Public LP0_FH_FAULT_3 As RegisterClass 'LP Index0  FAULT HISTORY
        Public LP0_FH_FAULT_4 As RegisterClass 'LP Index0  FAULT HISTORY
        Public LP0_FH_FAULT_5 As RegisterClass 'LP Index0  FAULT HISTORY
        ''' <summary>
        ''' All nine fault history fields share one label. Tell them apart by name.
        ''' </summary>
        Public LP0_FH_FAULT_INT_0 As RegisterClass 'LP Index0  FAULT HISTORY
        Public LP0_FH_FAULT_INT_1 As RegisterClass 'LP Index0  FAULT HISTORY
        Public LP0_FH_FAULT_INT_2 As RegisterClass 'LP Index0  FAULT HISTORY
        Public LP0_DUTY_AVG As RegisterClass 'LP Index0  DUTY AVERAGE
        Public LP0_HI_MARK As RegisterClass 'LP Index0  HIGH MARK
        Public LP0_LO_MARK As RegisterClass 'LP Index0  LO MARK
        Public LP0_IOUT_FSW As RegisterClass 'LP Index0  RSLT IOUT_FSW
        Public LP0_IOUT_SLOW As RegisterClass 'LP Index0  RSLT IOUT_SLOW
        Public LP0_IOUT_BLKAVG As RegisterClass 'LP Index0  RSLT IOUT_BLKAVG
        Public LP0_IPH_SLOW As RegisterClass 'LP Index0  RSLT IPH_SLOW
        Public LP0_VOUT_FSW As RegisterClass 'LP Index0  RSLT VOUT_FSW
        Public LP0_VOUT_SLOW As RegisterClass 'LP Index0  RSLT VOUT_SLOW
        Public LP0_SV_TEMP As RegisterClass 'LP Index0  RSLT SV_TEMP
        Public LP0_TEMP_ZONE As RegisterClass 'LP Index0  RSLT temp zone
        ''' <summary>
        ''' LP0_STAT2 and LP0_LSTRD_STAT2 are separate fields even though both labels mention
        ''' LSTRD_STAT2.
        ''' </summary>
        Public LP0_STAT1 As RegisterClass 'LP Index0  LSTRD_STAT1
        Public LP0_STAT2 As RegisterClass 'LP Index0  LSTRD_STAT2
        Public LP0_LSTRD_STAT2 As RegisterClass 'LP Index0  LSTRD_STAT2 to I2C
        Public LP0_SV_OUTP_VOLT As RegisterClass 'LP Index0  RSLT SV_OUTP_VOLT
        Public LP0_DLY_WINDOW_ON As RegisterClass 'LP Index0  Delay window is active
        Public LP0_PREEMPT_ON As RegisterClass 'LP Index0  Premption activated
        Public LP0_SET_VID_FASTSLOW As RegisterClass 'LP Index0  Set VID target as fast or slow mode
        ''' <summary>
        ''' The *_WRITTEN flags are out of sequence. WP1 to WP4 are here, WP0 follows LP0_PS4, and
        ''' WP5 to WP7 come after LP0_TEMP.
        ''' </summary>
        Public LP0_WP1_WRITTEN As RegisterClass 'LP Index0  PSI2 register was written
        Public LP0_WP2_WRITTEN As RegisterClass 'LP Index0  PSI2 register was written
        Public LP0_WP3_WRITTEN As RegisterClass 'LP Index0  PSI2 register was written
        Public LP0_WP4_WRITTEN As RegisterClass 'LP Index0  PSI2 register was written
        Public LP0_PIN_ALERT_ON_COMPARE As RegisterClass 'LP Index0  RSLT pin alert on compare
        Public LP0_PIN_ALERT_OFF_COMPARE As RegisterClass 'LP Index0  RSLT pin alert off compare
        ''' <summary>
        ''' LP0_SETPS0_1 is separate from the per-state flags LP0_PS0 to LP0_PS4 that follow it.
        ''' </summary>
        Public LP0_SETPS0_1 As RegisterClass 'LP Index0  Set PS1 / PS0 for LP3
        Public LP0_PS0 As RegisterClass 'LP Index0  Is power state = 0
        Public LP0_PS1 As RegisterClass 'LP Index0  Is power state = 1
        Public LP0_PS2 As RegisterClass 'LP Index0  Is power state = 2
        Public LP0_PS3 As RegisterClass 'LP Index0  Is power state = 3
        Public LP0_PS4 As RegisterClass 'LP Index0  Is power state = 4
        Public LP0_WP0_WRITTEN As RegisterClass 'LP Index0  PSI2 register was written
        Public LP0_XV_SVADDR As RegisterClass 'LP Index0  RSLT XV_SVADDR
        Public LP0_PS3_ANALOG_RDY As RegisterClass 'LP Index0  RSLT PS3 ANALOG RDY
        Public LP0_PS4_ANALOG_RDY As RegisterClass 'LP Index0  RSLT PS4 ANALOG RDY
        Public LP0_DVID_SR_SLOW As RegisterClass 'LP Index0  DVID SR Slow
        Public LP0_TEMP As RegisterClass 'LP Index0  Temperature
        Public LP0_WP5_WRITTEN As RegisterClass 'LP Index0  PSI2 register was written
        Public LP0_WP6_WRITTEN As RegisterClass 'LP Index0  PSI2 register was written
        Public LP0_WP7_WRITTEN As RegisterClass 'LP Index0  PSI2 register was written
        Public LP0_VAUX_INST As RegisterClass 'LP Index0  Vaux value
        Public LP0_VAUX_ON As RegisterClass 'LP Index0  RSLT VAUX_ON
        Public LP0_POUT_FSW As RegisterClass 'LP Index0  RSLT POUT_FSW
        Public LP0_POUT_SLOW As RegisterClass 'LP Index0  RSLT POUT_SLOW
        Public LP0_SV_INP_CURR As RegisterClass 'LP Index0  RSLT SV_INP_CURR
        Public LP0_SV_INP_VOLT As RegisterClass 'LP Index0  RSLT SV_INP_VOLT
        Public LP0_SV_INP_POWER As RegisterClass 'LP Index0  RSLT SV_INP_POWER
        Public LP0_SV_OUTP_POWER As RegisterClass 'LP Index0  RSLT SV_OUTP_POWER
        Public LP0_SV_OUTP_CURR As RegisterClass 'LP Index0  RSLT SV_OUTP_CURR
        ''' <summary>
        ''' The *_ACT fields are separate from the configured LP0_VOUT_MAX, LP0_ICC_MAX and
        ''' LP0_DVID_SR_FAST fields.
        ''' </summary>
        Public LP0_VOUT_MAX_ACT As RegisterClass 'LP Index0  VOUT max active
        Public LP0_ICC_MAX_ACT As RegisterClass 'LP Index0  ICC max active
        Public LP0_DVID_SR_FAST_ACT As RegisterClass 'LP Index0  DVID SR FAST ACTIVE
        Public LP0_SV_TEMP_RDBK As RegisterClass 'LP Index0  RSLT SV_TEMP_RDBK
        Public LP0_SV_IOUT_RDBK As RegisterClass 'LP Index0  RSLT SV_IOUT_RDBK
        Public LP0_MANUAL_MODE As RegisterClass 'LP Index0  LPx_MANUAL_MODE
        Public LP0_SUM_OFFSET As RegisterClass 'LP Index0  LPx_SUM_OFFSET
        Public LP0_VID_I2C_SEL_INT As RegisterClass 'LP Index0  LPx_VID_I2C_SEL_INT
        Public LP0_SR_MODE_SEL As RegisterClass 'LP Index0  LPx_SR_MODE_SEL
        Public LP0_VID_SEL As RegisterClass 'LP Index0  LPx_VID_SEL
        Public LP0_OFFSET_SEL As RegisterClass 'LP Index0  LPx_OFFSET_SEL
        ''' <summary>
        ''' The matching masks are the LP0_SMB_STAT_*_MASK fields in the control block.
        ''' </summary>
        Public LP0_STATUS_BYTE As RegisterClass 'LP Index0  LPx_STATUS_BYTE 
        Public LP0_STATUS_CML As RegisterClass 'LP Index0  LPx_STATUS_CML 
        Public LP0_STATUS_INPUT As RegisterClass 'LP Index0  LPx_STATUS_INPUT 
        Public LP0_STATUS_IOUT As RegisterClass 'LP Index0  LPx_STATUS_IOUT 
        Public LP0_STATUS_MFR_SPECIFIC As RegisterClass 'LP Index0  LPx_STATUS_MFR_SPECIFIC 
        Public LP0_STATUS_OTHER As RegisterClass 'LP Index0  LPx_STATUS_OTHER
        Public LP0_STATUS_TEMPERATURE As RegisterClass 'LP Index0  LPx_STATUS_TEMPERATURE
        Public LP0_STATUS_VOUT As RegisterClass 'LP Index0  LPx_STATUS_VOUT
        Public LP0_STATUS_WORD As RegisterClass 'LP Index0  LPx_STATUS_WORD
        ''' <summary>
        ''' LP0_HILO_MARK_SEL and LP0_HILO_RD_CLR_SEND_BYTE are in the control block. LP0_HI_MARK
        ''' and LP0_LO_MARK near the top of this block, and TELEM_LPD_HI_MARK and TELEM_LPD_LO_MARK,
        ''' are separate fields.
        ''' </summary>
        Public LP0_VOUT_MIN_HILO As RegisterClass 'LP Index0  LPx_VOUT_MIN_HILO
        Public LP0_VOUT_MAX_HILO As RegisterClass 'LP Index0  LPx_VOUT_MAX_HILO
        Public LP0_VOUT_AT_IOUT_MAX_HILO As RegisterClass 'LP Index0  LPx_VOUT_AT_IOUT_MAX_HILO
        Public LP0_HC_ACTIVE As RegisterClass 'LP Index0
        Public LP0_STATUS_SPARE1 As RegisterClass 'LP Index0  Status Spare bit
        Public LP0_STATUS_SPARE0 As RegisterClass 'LP Index0  Status Spare bit
        ''' <summary>
        ''' This is the rail 1 status block, which repeats the rail 0 names in the same order.
        ''' </summary>
        Public LP1_FH_FAULT_0 As RegisterClass 'LP Index1  FAULT HISTORY
        Public LP1_FH_FAULT_1 As RegisterClass 'LP Index1  FAULT HISTORY
        Public LP1_FH_FAULT_2 As RegisterClass 'LP Index1  FAULT HISTORY
        Public LP1_FH_FAULT_3 As RegisterClass 'LP Index1  FAULT HISTORY
        Public LP1_FH_FAULT_4 As RegisterClass 'LP Index1  FAULT HISTORY
        Public LP1_FH_FAULT_5 As RegisterClass 'LP Index1  FAULT HISTORY
        Public LP1_FH_FAULT_INT_0 As RegisterClass 'LP Index1  FAULT HISTORY
        Public LP1_FH_FAULT_INT_1 As RegisterClass 'LP Index1  FAULT HISTORY
        Public LP1_FH_FAULT_INT_2 As RegisterClass 'LP Index1  FAULT HISTORY
        Public LP1_DUTY_AVG As RegisterClass 'LP Index1  DUTY AVERAGE
        Public LP1_HI_MARK As RegisterClass 'LP Index1  HIGH MARK
        Public LP1_LO_MARK As RegisterClass 'LP Index1  LO MARK
        Public LP1_IOUT_FSW As RegisterClass 'LP Index1  RSLT IOUT_FSW
        Public LP1_IOUT_SLOW As RegisterClass 'LP Index1  RSLT IOUT_SLOW
        Public LP1_IOUT_BLKAVG As RegisterClass 'LP Index1  RSLT IOUT_BLKAVG
        Public LP1_IPH_SLOW As RegisterClass 'LP Index1  RSLT IPH_SLOW
        Public LP1_VOUT_FSW As RegisterClass 'LP Index1  RSLT VOUT_FSW
        Public LP1_VOUT_SLOW As RegisterClass 'LP Index1  RSLT VOUT_SLOW
        Public LP1_SV_TEMP As RegisterClass 'LP Index1  RSLT SV_TEMP
        Public LP1_TEMP_ZONE As RegisterClass 'LP Index1  RSLT temp zone
        Public LP1_STAT1 As RegisterClass 'LP Index1  LSTRD_STAT1
        Public LP1_STAT2 As RegisterClass 'LP Index1  LSTRD_STAT2
        Public LP1_LSTRD_STAT2 As RegisterClass 'LP Index1  LSTRD_STAT2 to I2C
        Public LP1_SV_OUTP_VOLT As RegisterClass 'LP Index1  RSLT SV_OUTP_VOLT
        Public LP1_DLY_WINDOW_ON As RegisterClass 'LP Index1  Delay window is active
        Public LP1_PREEMPT_ON As RegisterClass 'LP Index1  Premption activated
        Public LP1_SET_VID_FASTSLOW As RegisterClass 'LP Index1  Set VID target as fast or slow mode
        Public LP1_WP1_WRITTEN As RegisterClass 'LP Index1  PSI2 register was written
        Public LP1_WP2_WRITTEN As RegisterClass 'LP Index1  PSI2 register was written
        Public LP1_WP3_WRITTEN As RegisterClass 'LP Index1  PSI2 register was written
        Public LP1_WP4_WRITTEN As RegisterClass 'LP Index1  PSI2 register was written
        Public LP1_PIN_ALERT_ON_COMPARE As RegisterClass 'LP Index1  RSLT pin alert on compare
        Public LP1_PIN_ALERT_OFF_COMPARE As RegisterClass 'LP Index1  RSLT pin alert off compare
        Public LP1_SETPS0_1 As RegisterClass 'LP Index1  Set PS1 / PS0 for LP3
        Public LP1_PS0 As RegisterClass 'LP Index1  Is power state = 0
        Public LP1_PS1 As RegisterClass 'LP Index1  Is power state = 1
        Public LP1_PS2 As RegisterClass 'LP Index1  Is power state = 2
        Public LP1_PS3 As RegisterClass 'LP Index1  Is power state = 3
        Public LP1_PS4 As RegisterClass 'LP Index1  Is power state = 4
        Public LP1_WP0_WRITTEN As RegisterClass 'LP Index1  PSI2 register was written
        Public LP1_XV_SVADDR As RegisterClass 'LP Index1  RSLT XV_SVADDR
        Public LP1_PS3_ANALOG_RDY As RegisterClass 'LP Index1  RSLT PS3 ANALOG RDY
        Public LP1_PS4_ANALOG_RDY As RegisterClass 'LP Index1  RSLT PS4 ANALOG RDY
        Public LP1_DVID_SR_SLOW As RegisterClass 'LP Index1  DVID SR Slow
        Public LP1_TEMP As RegisterClass 'LP Index1  Temperature
        Public LP1_WP5_WRITTEN As RegisterClass 'LP Index1  PSI2 register was written
        Public LP1_WP6_WRITTEN As RegisterClass 'LP Index1  PSI2 register was written
        Public LP1_WP7_WRITTEN As RegisterClass 'LP Index1  PSI2 register was written
        Public LP1_VAUX_INST As RegisterClass 'LP Index1  Vaux value
        Public LP1_VAUX_ON As RegisterClass 'LP Index1  RSLT VAUX_ON
        Public LP1_POUT_FSW As RegisterClass 'LP Index1  RSLT POUT_FSW
        Public LP1_POUT_SLOW As RegisterClass 'LP Index1  RSLT POUT_SLOW
        Public LP1_SV_INP_CURR As RegisterClass 'LP Index1  RSLT SV_INP_CURR
        Public LP1_SV_INP_VOLT As RegisterClass 'LP Index1  RSLT SV_INP_VOLT
        Public LP1_SV_INP_POWER As RegisterClass 'LP Index1  RSLT SV_INP_POWER
        Public LP1_SV_OUTP_POWER As RegisterClass 'LP Index1  RSLT SV_OUTP_POWER
        Public LP1_SV_OUTP_CURR As RegisterClass 'LP Index1  RSLT SV_OUTP_CURR
        Public LP1_VOUT_MAX_ACT As RegisterClass 'LP Index1  VOUT max active
        Public LP1_ICC_MAX_ACT As RegisterClass 'LP Index1  ICC max active
        Public LP1_DVID_SR_FAST_ACT As RegisterClass 'LP Index1  DVID SR FAST ACTIVE
        Public LP1_SV_TEMP_RDBK As RegisterClass 'LP Index1  RSLT SV_TEMP_RDBK
        Public LP1_SV_IOUT_RDBK As RegisterClass 'LP Index1  RSLT SV_IOUT_RDBK
        Public LP1_MANUAL_MODE As RegisterClass 'LP Index1  LPx_MANUAL_MODE
        Public LP1_SUM_OFFSET As RegisterClass 'LP Index1  LPx_SUM_OFFSET
        Public LP1_VID_I2C_SEL_INT As RegisterClass 'LP Index1  LPx_VID_I2C_SEL_INT
        Public LP1_SR_MODE_SEL As RegisterClass 'LP Index1  LPx_SR_MODE_SEL
        Public LP1_VID_SEL As RegisterClass 'LP Index1  LPx_VID_SEL
        Public LP1_OFFSET_SEL As RegisterClass 'LP Index1  LPx_OFFSET_SEL
        Public LP1_STATUS_BYTE As RegisterClass 'LP Index1  LPx_STATUS_BYTE 
        Public LP1_STATUS_CML As RegisterClass 'LP Index1  LPx_STATUS_CML 
        Public LP1_STATUS_INPUT As RegisterClass 'LP Index1  LPx_STATUS_INPUT 
        Public LP1_STATUS_IOUT As RegisterClass 'LP Index1  LPx_STATUS_IOUT 
        Public LP1_STATUS_MFR_SPECIFIC As RegisterClass 'LP Index1  LPx_STATUS_MFR_SPECIFIC 
        Public LP1_STATUS_OTHER As RegisterClass 'LP Index1  LPx_STATUS_OTHER
        Public LP1_STATUS_TEMPERATURE As RegisterClass 'LP Index1  LPx_STATUS_TEMPERATURE
        Public LP1_STATUS_VOUT As RegisterClass 'LP Index1  LPx_STATUS_VOUT
        Public LP1_STATUS_WORD As RegisterClass 'LP Index1  LPx_STATUS_WORD
        Public LP1_VOUT_MIN_HILO As RegisterClass 'LP Index1  LPx_VOUT_MIN_HILO
        Public LP1_VOUT_MAX_HILO As RegisterClass 'LP Index1  LPx_VOUT_MAX_HILO
        Public LP1_VOUT_AT_IOUT_MAX_HILO As RegisterClass 'LP Index1  LPx_VOUT_AT_IOUT_MAX_HILO
        Public LP1_HC_ACTIVE As RegisterClass 'LP Index1
        Public LP1_STATUS_SPARE1 As RegisterClass 'LP Index1  Status Spare bit
        Public LP1_STATUS_SPARE0 As RegisterClass 'LP Index1  Status Spare bit
        ''' <summary>
        ''' The channel number sits mid-name in the average fields and at the end in the valid
        ''' fields. A name built by pattern must follow each form separately.
        ''' </summary>
        Public IADC_CH1_AVG As RegisterClass 'LP Index2  Channel1  Current average
        Public IADC_AVG_VALID1 As RegisterClass 'LP Index2  Channel1 Current average valid
        Public IADC_CH2_AVG As RegisterClass 'LP Index2  Channel2  Current average
        Public IADC_AVG_VALID2 As RegisterClass 'LP Index2  Channel2 Current average valid
        Public IADC_CH3_AVG As RegisterClass 'LP Index2  Channel3  Current average
        Public IADC_AVG_VALID3 As RegisterClass 'LP Index2  Channel3 Current average valid
        Public IADC_CH4_AVG As RegisterClass 'LP Index2  Channel4  Current average
        Public IADC_AVG_VALID4 As RegisterClass 'LP Index2  Channel4 Current average valid
        Public IADC_CH5_AVG As RegisterClass 'LP Index2  Channel5  Current average
        Public IADC_AVG_VALID5 As RegisterClass 'LP Index2  Channel5 Current average valid
        Public IADC_CH6_AVG As RegisterClass 'LP Index2  Channel6  Current average
        Public IADC_AVG_VALID6 As RegisterClass 'LP Index2  Channel6 Current average valid
        Public IADC_CH7_AVG As RegisterClass 'LP Index2  Channel7  Current average
        Public IADC_AVG_VALID7 As RegisterClass 'LP Index2  Channel7 Current average valid
        Public IADC_CH8_AVG As RegisterClass 'LP Index2  Channel8  Current average
        Public IADC_AVG_VALID8 As RegisterClass 'LP Index2  Channel8 Current average valid
        ''' <summary>
        ''' Each IS test family (COMP, DNL, GAIN and OFFS) has a value and an _ERR field per
        ''' channel, plus one shared *_COMPLETE field placed after channel 1's pair.
        ''' </summary>
        Public IS1_TEST_COMP As RegisterClass 'LP Index2  IS1 comparison result
        Public IS1_TEST_COMP_ERR As RegisterClass 'LP Index2  IS1 max error
        Public IS_TEST_COMP_COMPLETE As RegisterClass 'LP Index2  Current sense gain test complete status
        Public IS2_TEST_COMP As RegisterClass 'LP Index2  IS2 Comparison Result
        Public IS2_TEST_COMP_ERR As RegisterClass 'LP Index2  IS2 max error
        Public IS3_TEST_COMP As RegisterClass 'LP Index2  IS3 comparison result
        Public IS3_TEST_COMP_ERR As RegisterClass 'LP Index2  IS3 max error
        Public IS4_TEST_COMP As RegisterClass 'LP Index2  IS4 comparison result
        Public IS4_TEST_COMP_ERR As RegisterClass 'LP Index2  IS4 max error
        Public IS5_TEST_COMP As RegisterClass 'LP Index2  IS5 comparison result
        Public IS5_TEST_COMP_ERR As RegisterClass 'LP Index2  IS5 max error
        Public IS6_TEST_COMP As RegisterClass 'LP Index2  IS6 comparison result
        Public IS6_TEST_COMP_ERR As RegisterClass 'LP Index2  IS6 max error
        Public IS7_TEST_COMP As RegisterClass 'LP Index2  IS7 comparison result
        Public IS7_TEST_COMP_ERR As RegisterClass 'LP Index2  IS7 max error
        Public IS8_TEST_COMP As RegisterClass 'LP Index2  IS8 comparison result
        Public IS8_TEST_COMP_ERR As RegisterClass 'LP Index2  IS8 max error
        Public IS1_TEST_DNL As RegisterClass 'LP Index2  DNL result
        Public IS1_TEST_DNL_ERR As RegisterClass 'LP Index2  Max error of the latest complete test
        Public IS_TEST_DNL_COMPLETE As RegisterClass 'LP Index2  Current sense dnl test complete status
        Public IS2_TEST_DNL As RegisterClass 'LP Index2  DNL result
        Public IS2_TEST_DNL_ERR As RegisterClass 'LP Index2  Max error of the latest complete test
        Public IS3_TEST_DNL As RegisterClass 'LP Index2  DNL result
        Public IS3_TEST_DNL_ERR As RegisterClass 'LP Index2  Max error of the latest complete test
        Public IS4_TEST_DNL As RegisterClass 'LP Index2  DNL result
        Public IS4_TEST_DNL_ERR As RegisterClass 'LP Index2  Max error of the latest complete test
        Public IS5_TEST_DNL As RegisterClass 'LP Index2  DNL result
        Public IS5_TEST_DNL_ERR As RegisterClass 'LP Index2  Max error of the latest complete test
        Public IS6_TEST_DNL As RegisterClass 'LP Index2  DNL result
        Public IS6_TEST_DNL_ERR As RegisterClass 'LP Index2  Max error of the latest complete test
        Public IS7_TEST_DNL As RegisterClass 'LP Index2  DNL result
        Public IS7_TEST_DNL_ERR As RegisterClass 'LP Index2  Max error of the latest complete test
        Public IS8_TEST_DNL As RegisterClass 'LP Index2  DNL result
        Public IS8_TEST_DNL_ERR As RegisterClass 'LP Index2  Max error of the latest complete test
        Public IS1_TEST_GAIN_COMP As RegisterClass 'LP Index2  IS1 Comparison Result
        Public IS1_TEST_GAIN_ERR As RegisterClass 'LP Index2  Max error SINGLE ENDED GAIN
        Public IS_TEST_GAIN_COMPLETE As RegisterClass 'LP Index2  Current sense gain test complete status
        Public IS2_TEST_GAIN_COMP As RegisterClass 'LP Index2  IS2 Comparison Result
        Public IS2_TEST_GAIN_ERR As RegisterClass 'LP Index2  Max error SINGLE ENDED GAIN
        Public IS3_TEST_GAIN_COMP As RegisterClass 'LP Index2  IS3 Comparison Result
        Public IS3_TEST_GAIN_ERR As RegisterClass 'LP Index2  Max error SINGLE ENDED GAIN
        Public IS4_TEST_GAIN_COMP As RegisterClass 'LP Index2  IS4 Comparison Result
        Public IS4_TEST_GAIN_ERR As RegisterClass 'LP Index2  Max error SINGLE ENDED GAIN
        Public IS5_TEST_GAIN_COMP As RegisterClass 'LP Index2  IS5 Comparison Result
        Public IS5_TEST_GAIN_ERR As RegisterClass 'LP Index2  Max error SINGLE ENDED GAIN
        Public IS6_TEST_GAIN_COMP As RegisterClass 'LP Index2  IS6 Comparison Result
        Public IS6_TEST_GAIN_ERR As RegisterClass 'LP Index2  Max error SINGLE ENDED GAIN
        Public IS7_TEST_GAIN_COMP As RegisterClass 'LP Index2  IS7 Comparison Result
        Public IS7_TEST_GAIN_ERR As RegisterClass 'LP Index2  Max error SINGLE ENDED GAIN
        Public IS8_TEST_GAIN_COMP As RegisterClass 'LP Index2  IS8 Comparison Result
        Public IS8_TEST_GAIN_ERR As RegisterClass 'LP Index2  Max error SINGLE ENDED GAIN
        Public IS1_TEST_OFFS As RegisterClass 'LP Index2  IS1 Offset
        Public IS1_TEST_OFFS_ERR As RegisterClass 'LP Index2  Max error SINGLE ENDED OFFSET
        Public IS_TEST_OFFS_COMPLETE As RegisterClass 'LP Index2  Current sense offset test complete status
        Public IS2_TEST_OFFS As RegisterClass 'LP Index2  IS2 Offset
        Public IS2_TEST_OFFS_ERR As RegisterClass 'LP Index2  Max error SINGLE ENDED OFFSET
        Public IS3_TEST_OFFS As RegisterClass 'LP Index2  IS3 Offset
        Public IS3_TEST_OFFS_ERR As RegisterClass 'LP Index2  Max error SINGLE ENDED OFFSET
        Public IS4_TEST_OFFS As RegisterClass 'LP Index2  IS4 Offset
        Public IS4_TEST_OFFS_ERR As RegisterClass 'LP Index2  Max error SINGLE ENDED OFFSET
        Public IS5_TEST_OFFS As RegisterClass 'LP Index2  IS5 Offset
        Public IS5_TEST_OFFS_ERR As RegisterClass 'LP Index2  Max error SINGLE ENDED OFFSET
        Public IS6_TEST_OFFS As RegisterClass 'LP Index2  IS6 Offset
        Public IS6_TEST_OFFS_ERR As RegisterClass 'LP Index2  Max error SINGLE ENDED OFFSET
        Public IS7_TEST_OFFS As RegisterClass 'LP Index2  IS7 Offset
        Public IS7_TEST_OFFS_ERR As RegisterClass 'LP Index2  Max error SINGLE ENDED OFFSET
        Public IS8_TEST_OFFS As RegisterClass 'LP Index2  IS8 Offset
        Public IS8_TEST_OFFS_ERR As RegisterClass 'LP Index2  Max error SINGLE ENDED OFFSET
        Public TADC_AVG As RegisterClass 'LP Index2  TADC average result
        Public TADC_AVG_VALID As RegisterClass 'LP Index2  TADC average valid
        Public TS_TEST_TSADC_GAIN_COMP As RegisterClass 'LP Index2  Tsadc gain comp result
        Public TS_TEST_TSADC_GAIN_ERR As RegisterClass 'LP Index2  Max error
        Public TS_TEST_TSADC_GAIN_COMPLETE As RegisterClass 'LP Index2  Tsadc gain test complete status
        Public TS_TEST_TSADC_DNL As RegisterClass 'LP Index2  DNL result
        Public TS_TEST_TSADC_DNL_ERR As RegisterClass 'LP Index2  Max error of the latest complete test
        Public TS_TEST_TSADC_DNL_COMPLETE As RegisterClass 'LP Index2  Test result
        Public TS_TEST_TSADC_OFFS As RegisterClass 'LP Index2  TSADC average offset
        Public TS_TEST_TSADC_OFFS_ERR As RegisterClass 'LP Index2  Max error
        Public TS_TEST_TSADC_OFFS_COMPLETE As RegisterClass 'LP Index2  Tsadc offs test complete status
        Public TS_TEST_TSIDAC_DNL As RegisterClass 'LP Index2  IDAC DNL result
        Public TS_TEST_TSIDAC_DNL_ERR As RegisterClass 'LP Index2  Max error of the latest complete test
        Public TS_TEST_TSIDAC_DNL_COMPLETE As RegisterClass 'LP Index2  Test result
        ''' <summary>
        ''' The VS_TEST_*_COMPLETE fields sit inside the VS0 group but are unprefixed. The VS1 group
        ''' has no completion field of its own.
        ''' </summary>
        Public VADC_CH0_AVG As RegisterClass 'LP Index2  ADC Average Result Vout Sense
        Public VADC_CH1_AVG As RegisterClass 'LP Index2  ADC Average Result Vout Sense
        Public VS0_OS_TRIM_AVG As RegisterClass 'LP Index2  VS OS TRIM RESULT
        Public VS0_OS_TRIM_TM As RegisterClass 'LP Index2
        Public ADC_AVG_VALID_VS0 As RegisterClass 'LP Index2  ADC is converging and output is valid
        Public VS0_TEST_DNL As RegisterClass 'LP Index2  VS_DNL OF 1.8V CHANNEL
        Public VS0_TEST_DNL_ERR As RegisterClass 'LP Index2  Max error of the latest complete test
        Public VS_TEST_DNL_COMPLETE As RegisterClass 'LP Index2  Test result 1.8V channel
        Public VS0_TEST_GAIN_COMP As RegisterClass 'LP Index2  Vout comparison result 0.8 CHANNEL
        Public VS0_TEST_GAIN_ERR As RegisterClass 'LP Index2  Max error of the latest complete test
        Public VS_TEST_GAIN_COMPLETE As RegisterClass 'LP Index2  Test result 1.8 channel
        Public VS0_TEST_OFFS As RegisterClass 'LP Index2  VS OFFSET OF 0.8V CHANNEL
        Public VS0_TEST_OFFS_ERR As RegisterClass 'LP Index2  Max error of the latest complete test
        Public VS_TEST_OFFS_COMPLETE As RegisterClass 'LP Index2  Test result 1.8V channel
        Public VS1_OS_TRIM_AVG As RegisterClass 'LP Index2  VS OS TRIM RESULT
        Public VS1_OS_TRIM_TM As RegisterClass 'LP Index2
        Public ADC_AVG_VALID_VS1 As RegisterClass 'LP Index2  ADC is converging and output is valid
        Public VS1_TEST_DNL As RegisterClass 'LP Index2  DNL OF 0.8CHANNEL
        Public VS1_TEST_DNL_ERR As RegisterClass 'LP Index2  Max error of the latest complete test
        Public VS1_TEST_GAIN_COMP As RegisterClass 'LP Index2  Comparison result 0.8V channel
        Public VS1_TEST_GAIN_ERR As RegisterClass 'LP Index2  Max error of the latest complete test
        Public VS1_TEST_OFFS As RegisterClass 'LP Index2  VS OFFSET OF 0.8V CHANNEL
        Public VS1_TEST_OFFS_ERR As RegisterClass 'LP Index2  Max error of the latest complete test
        Public ATSEN_ADC_COMP As RegisterClass 'LP Index2  Temp sense Comparison result
        Public BTSEN_ADC_COMP As RegisterClass 'LP Index2  Temp sense Comparison result
        Public XV_ADC_COMP As RegisterClass 'LP Index2  SVIO XV Comparison result
        Public IIN_ADC_COMP As RegisterClass 'LP Index2  IIN_ADC_COMP
        Public VIN_ADC_COMP As RegisterClass 'LP Index2  VIN_ADC_COMP
        Public LO_CLK_20MHZ_ERR_AVG_VALID As RegisterClass 'LP Index2  LO_CLK_20MHZ_ERR_AVG_VALID
        Public LO_CLK_20MHZ_TRIM_COARSE_OVR As RegisterClass 'LP Index2  LO_CLK_20MHZ_TRIM_COARSE_OVR
        Public LO_CLK_20MHZ_TRIM_COMPLETE As RegisterClass 'LP Index2  LO_CLK_20MHZ_TRIM_COMPLETE
        Public STATE_AT_SHUT As RegisterClass 'LP Index2  STATE_AT_SHUT
        Public LO_CLK_20MHZ_ERR_AVG As RegisterClass 'LP Index2  LO_CLK_20MHZ_ERR_AVG
        Public TEST_TBUS As RegisterClass 'LP Index2  TEST_TBUS
        Public I2C_FORCE_MR_EN As RegisterClass 'LP Index2  I2C_FORCE_MR_EN
        Public CSM_UPLOADING As RegisterClass 'LP Index2  UPLOADING CONFIGURATION
        Public CSM_DOWNLOADING As RegisterClass 'LP Index2  DOWNLOADING CONFIGURATION
        Public CONFIG_BYPASS As RegisterClass 'LP Index2  CONFIG_BYPASS
        Public TRIM_UPLOAD_BUSY As RegisterClass 'LP Index2  TRIM_UPLOAD_BUSY
        Public CONFIG_0_UPLOAD_BUSY As RegisterClass 'LP Index2  CONFIG_0_UPLOAD_BUSY
        Public TRIM_DOWNLOAD_BUSY As RegisterClass 'LP Index2  TRIM_DOWNLOAD_BUSY
        Public CONFIG_0_DOWNLOAD_BUSY As RegisterClass 'LP Index2  CONFIG_0_DOWNLOAD_BUSY
        Public ST_RESET As RegisterClass 'LP Index2  ST_RESET
        Public ST_CONFIG As RegisterClass 'LP Index2  ST_CONFIG
        Public TMUXA_STAT As RegisterClass 'LP Index2  TMUXA_STAT
        Public TMUXB_STAT As RegisterClass 'LP Index2  TMUXB_STAT
        Public TELEM_LPD_HI_MARK As RegisterClass 'LP Index2  TELEM_LPD_HI_MARK
        Public TELEM_LPD_LO_MARK As RegisterClass 'LP Index2  TELEM_LPD_LO_MARK
        ''' <summary>
        ''' Both CRC pieces share one label and differ only by suffix, as do the DOWNLOAD_TRIM_CRC
        ''' pieces below.
        ''' </summary>
        Public DOWNLOAD_CONFIG_0_CRC_0 As RegisterClass 'LP Index2  DOWNLOAD_CONFIG_0_CRC
        Public DOWNLOAD_CONFIG_0_CRC_1 As RegisterClass 'LP Index2  DOWNLOAD_CONFIG_0_CRC
        Public LP3_XV_SVADDR As RegisterClass 'LP Index2  LP3_XV_SVADDR
        Public I2C_SADDR As RegisterClass 'LP Index2  I2C_SADDR
        Public MCFG_STATUS As RegisterClass 'LP Index2
        Public DOWNLOAD_TRIM_CRC_0 As RegisterClass 'LP Index2  DOWNLOAD_TRIM_CRC
        Public DOWNLOAD_TRIM_CRC_1 As RegisterClass 'LP Index2  DOWNLOAD_TRIM_CRC
        Public LP3_IIN_LPF As RegisterClass 'LP Index2  LP3_IIN_LPF
        Public LP3_IIN_BLKAVG As RegisterClass 'LP Index2  LP3_IIN_BLKAVG
        Public OTP1_B0_CRC_ERROR As RegisterClass 'LP Index2  OTP1_B0_CRC_ERROR
        Public OTP1_B1_CRC_ERROR As RegisterClass 'LP Index2  OTP1_B1_CRC_ERROR
        Public XV_SADDR As RegisterClass 'LP Index2  XV_SADDR
        Public XV_SADDR_BASE_MUXED As RegisterClass 'LP Index2  XV_SADDR_BASE_MUXED
        Public LP3_VIN_LPF As RegisterClass 'LP Index2  
        ''' <summary>
        ''' These LP3_ fields share stems with LP0_STAT1, LP0_STAT2 and LP0_LSTRD_STAT2 but are
        ''' separate fields.
        ''' </summary>
        Public LP3_STAT1 As RegisterClass 'LP Index2  LSTRD_STAT1
        Public LP3_STAT2 As RegisterClass 'LP Index2  LSTRD_STAT2
        Public LP3_LSTRD_STAT2 As RegisterClass 'LP Index2  LSTRD_STAT2 to I2C
        Public LO_CLK_TRIM_COARSE_20MHZ_BIST As RegisterClass 'LP Index2  LO_CLK_TRIM_COARSE_20MHZ_BIST
        Public LO_CLK_20MHZ_TRIM_ERR As RegisterClass 'LP Index2  LO_CLK_20MHZ_TRIM_ERR
        ''' <summary>
        ''' This field is distinct from LP3_PIN_BLKAVG further down. The _DUPLICATE suffix is part
        ''' of the name.
        ''' </summary>
        Public LP3_PIN_BLKAVG_DUPLICATE As RegisterClass 'LP Index2  Block average of atse, btse and iin 
        Public LP3_PIN_ALERT_ON_COMPARE As RegisterClass 'LP Index2  RSLT PIN ALERT ON COMPARE
        Public LP3_PIN_ALERT_OFF_COMPARE As RegisterClass 'LP Index2  RSLT PIN ALERT OFF COMPARE
        Public LP3_PIN_SLOW As RegisterClass 'LP Index2  LP3_PIN_SLOW
        Public LO_CLK_ERR_AVG As RegisterClass 'LP Index2  LO_CLK_ERR_AVG
        Public LO_CLK_ERR_AVG_VALID As RegisterClass 'LP Index2  LO_CLK_ERR_AVG_VALID
        Public LO_CLK_TRIM_COARSE_OVR As RegisterClass 'LP Index2  LO_CLK_TRIM_COARSE_OVR
        Public LO_CLK_TRIM_FINE_OVR As RegisterClass 'LP Index2  LO_CLK_TRIM_FINE_OVR
        Public LO_CLK_TRIM_COMPLETE As RegisterClass 'LP Index2  LO_CLK_TRIM_COMPLETE
        Public LO_CLK_TRIM_COARSE_200MHZ_BIST As RegisterClass 'LP Index2  LO_CLK_TRIM_COARSE_200MHZ_BIST
        Public LO_CLK_TRIM_FINE_BIST As RegisterClass 'LP Index2  LO_CLK_TRIM_FINE_BIST
        Public LO_CLK_TRIM_ERR As RegisterClass 'LP Index2  LO_CLK_TRIM_ERR
        Public LP3_SV_INP_POWER As RegisterClass 'LP Index2
        Public MCFG_BLOCK1_JUMP As RegisterClass 'LP Index2  MCFG_BLOCK1_JUMP
        ''' <summary>
        ''' B1_RD_START_ADDR_INT, B1_RD_START_ADDR and B1_RD_START_ADDR_S are three separate fields.
        ''' </summary>
        Public B1_RD_START_ADDR_INT As RegisterClass 'LP Index2  B1_RD_START_ADDR_INT
        Public MCFG_BLOCK1_OFFSET As RegisterClass 'LP Index2  MCFG_BLOCK1_OFFSET
        Public B1_TEST_RD_ADDR_ABS As RegisterClass 'LP Index2  B1_TEST_RD_ADDR_ABS
        Public MCFG_RD_OFFSET_TEST As RegisterClass 'LP Index2  MCFG_RD_OFFSET_TEST
        Public B1_RD_ADDR_ABS As RegisterClass 'LP Index2  B1_RD_ADDR_ABS
        Public B1_RD_START_ADDR As RegisterClass 'LP Index2  B1_RD_START_ADDR
        Public BIF_EXTRA_RD As RegisterClass 'LP Index2  BIF_EXTRA_RD
        Public IADC_CH9_AVG As RegisterClass 'LP Index2  CHANNEL 9 AVERAGE CURRENT
        Public IADC_AVG_VALID9 As RegisterClass 'LP Index2  Channel 9 average valid
        Public IS9_TEST_COMP As RegisterClass 'LP Index2  
        Public IS9_TEST_COMP_ERR As RegisterClass 'LP Index2  
        Public IS9_TEST_DNL As RegisterClass 'LP Index2  
        Public IS9_TEST_DNL_ERR As RegisterClass 'LP Index2  
        Public IS9_TEST_GAIN_COMP As RegisterClass 'LP Index2  
        Public IS9_TEST_GAIN_ERR As RegisterClass 'LP Index2  
        Public IS9_TEST_OFFS As RegisterClass 'LP Index2  
        Public IS9_TEST_OFFS_ERR As RegisterClass 'LP Index2  
        ''' <summary>
        ''' The PI_ADC valid and completion flags are numbered 0 to 3 and interleaved with the value
        ''' fields.
        ''' </summary>
        Public PI_ADC_AVG As RegisterClass 'LP Index2  PI_ADC_AVG
        Public PI_ADC_AVG_VALID_0 As RegisterClass 'LP Index2  PI_ADC_AVG_VALID_0
        Public PI_IIN_10X_OFFS_OVR As RegisterClass 'LP Index2  PI_IIN_10X_OFFS_OVR
        Public PI_TS_TEST_ADC_OFFS_OVR As RegisterClass 'LP Index2  PI_TS_TEST_ADC_OFFS_OVR
        Public PI_TS_TEST_ADC_RMUX_OVR As RegisterClass 'LP Index2  PI_TS_TEST_ADC_RMUX_OVR
        Public PI_AUTO_MEAS_COMPLETE_0 As RegisterClass 'LP Index2  PI_AUTO_MEAS_COMPLETE_0
        Public VIN_VSYS As RegisterClass 'LP Index2  VIN_VSYS
        Public PI_IIN_10X_OFFS As RegisterClass 'LP Index2  PI_IIN_10X_OFFS
        Public PI_ADC_AVG_VALID_1 As RegisterClass 'LP Index2  PI_ADC_AVG_VALID_1
        Public PI_AUTO_MEAS_COMPLETE_1 As RegisterClass 'LP Index2  PI_AUTO_MEAS_COMPLETE_1
        Public GBL_STATUS_SPARE1 As RegisterClass 'LP Index2  LSTRD_GBL_STAT2
        Public PI_ADC_RANGE_ERR As RegisterClass 'LP Index2  PI_ADC_RANGE_ERR
        Public PI_ADC_AVG_VALID_2 As RegisterClass 'LP Index2  PI_ADC_AVG_VALID_2
        Public PI_TS_TEST_ADC_OFFS As RegisterClass 'LP Index2  PI_TS_TEST_ADC_OFFS
        Public PI_AUTO_MEAS_COMPLETE_2 As RegisterClass 'LP Index2  PI_AUTO_MEAS_COMPLETE_2
        Public PI_ADC_RMUX As RegisterClass 'LP Index2  PI_ADC_RMUX
        Public PI_ADC_AVG_VALID_3 As RegisterClass 'LP Index2  PI_ADC_AVG_VALID_3
        Public PI_TS_TEST_ADC_RMUX As RegisterClass 'LP Index2  PI_TS_TEST_ADC_RMUX
        Public PI_AUTO_MEAS_COMPLETE_3 As RegisterClass 'LP Index2  PI_AUTO_MEAS_COMPLETE_3
        Public B0_WR_START_ADDR As RegisterClass 'LP Index2
        Public DRIVER_ID As RegisterClass 'LP Index2  DRIVER_ID
        Public REG_PROT_PASS_WR_CNT As RegisterClass 'LP Index2  REG_PROT_PASS_WR_CNT
        Public REG_PROT_PASS_WR_LOCKOUT As RegisterClass 'LP Index2  REG_PROT_PASS_WR_LOCKOUT
        Public B1_WR_START_ADDR As RegisterClass 'LP Index2  B1_WR_START_ADDR
        Public B0_RD_START_ADDR As RegisterClass 'LP Index2  B0_RD_START_ADDR
        Public LP3_PIN_BLKAVG As RegisterClass 'LP Index2  LP3_PIN_BLKAVG
        Public LP3_PSYS_WARN1_CNT As RegisterClass 'LP Index2  LP3_PSYS_WARN1_CNT
        Public LP3_PSYS_WARN2_CNT As RegisterClass 'LP Index2  LP3_PSYS_WARN2_CNT
        Public PIN_PSYS As RegisterClass 'LP Index2  PIN_PSYS
        Public TMS_EN As RegisterClass 'LP Index2  TMS_EN
        ''' <summary>
        ''' These PWM_VID_ fields are separate from the PWM_VID_EN, PWM_VID_MODE and slope fields in
        ''' the 'All LP' block.
        ''' </summary>
        Public PWM_VID_OFFSET As RegisterClass 'LP Index2  PWM_VID_OFFSET
        Public CLEAR_FAULT As RegisterClass 'LP Index2  Clear Fault
        Public PWM_VID_SR_MODE As RegisterClass 'LP Index2  PWM_VID_SR_MODE
        Public PWM_VID_PWR_STATE As RegisterClass 'LP Index2  PWM_VID_PWR_STATE
        Public PWM_VID_SETTING As RegisterClass 'LP Index2  PWM_VID_SETTING
        Public PG70_READ_WRITE_07_ADDR As RegisterClass 'LP Index2  PG70_READ_WRITE_07_ADDR
        Public PG70_STATUS_08_ADDR As RegisterClass 'LP Index2  PG70_STATUS_08_ADDR
        Public PG70_STATUS_09_ADDR As RegisterClass 'LP Index2  PG70_STATUS_09_ADDR
        Public PG70_STATUS_0A_ADDR As RegisterClass 'LP Index2  PG70_STATUS_0A_ADDR
        Public PG70_STATUS_0B_ADDR As RegisterClass 'LP Index2  PG70_STATUS_0B_ADDR
        Public PG70_STATUS_0C_ADDR As RegisterClass 'LP Index2  PG70_STATUS_0C_ADDR
        Public PG70_STATUS_0D_ADDR As RegisterClass 'LP Index2  PG70_STATUS_0D_ADDR
        Public PG70_STATUS_0E_ADDR As RegisterClass 'LP Index2  PG70_STATUS_0E_ADDR
        Public PG70_STATUS_0F_ADDR As RegisterClass 'LP Index2  PG70_STATUS_0F_ADDR
        ''' <summary>
        ''' These fields carry LP0_ and LP1_ prefixes but are tagged 'LP Index2'. The two rails are
        ''' interleaved here, not split into blocks, and BRIVERIA_MODE sits among them.
        ''' </summary>
        Public LP0_TRAVELER As RegisterClass 'LP Index2  LP0_TRAVELER
        Public LP1_TRAVELER As RegisterClass 'LP Index2  LP1_TRAVELER
        Public LP0_GAMER_PIN_EN As RegisterClass 'LP Index2  Gamer Pin Enable
        Public LP0_GAMER_PS_EN As RegisterClass 'LP Index2  Gamer Power State Enable
        Public LP1_GAMER_PIN_EN As RegisterClass 'LP Index2  Gamer Pin Enable
        Public LP1_GAMER_PS_EN As RegisterClass 'LP Index2  Gamer Power State Enable
        Public BRIVERIA_MODE As RegisterClass 'LP Index2  BRIVERIA_MODE
        Public LP0_GAMER_VID As RegisterClass 'LP Index2  LP0_GAMER_VID
        Public LP0_GAMER_OFFSET As RegisterClass 'LP Index2  LP0_GAMER_OFFSET
        Public LP1_GAMER_VID As RegisterClass 'LP Index2  LP1_GAMER_VID
        Public LP1_GAMER_OFFSET As RegisterClass 'LP Index2  LP1_GAMER_OFFSET
        Public LP0_GAMER_MODE As RegisterClass 'LP Index2  Gamer MODE
        Public LP0_GAMER_VID_LATCH As RegisterClass 'LP Index2  Gamer VID latch
        Public LP0_GAMER_OFFSET_LATCH As RegisterClass 'LP Index2  Gamer Offset Latch
        Public LP1_GAMER_MODE As RegisterClass 'LP Index2  Gamer MODE
        Public LP1_GAMER_VID_LATCH As RegisterClass 'LP Index2  Gamer VID latch
        Public LP1_GAMER_OFFSET_LATCH As RegisterClass 'LP Index2  Gamer Offset Latch
        Public GIG_PWM_FAN_SEL As RegisterClass 'LP Index2
        Public GIG_PWM_FAN_SS_EN As RegisterClass 'LP Index2
        Public GIG_PWM_FAN_IMAX As RegisterClass 'LP Index2
    End Class
End Module
