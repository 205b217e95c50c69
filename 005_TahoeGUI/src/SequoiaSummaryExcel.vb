Imports System.IO
Imports System.Runtime.InteropServices

''' <summary>
''' Confirmation dialog. On OK it reads the controller's registers, writes a sorted, filtered Excel
''' summary, shows it in Excel and closes.
''' </summary>
Public Class SequoiaSummaryExcel
    ''' <summary>
    ''' The value &amp;H12 is 18, the Windows message number for WM_QUIT, given a name here so it
    ''' can be passed as the wMsg argument of the PostMessage declaration below.
    ''' </summary>
    Private Const WM_QUIT = &H12
    ''' <summary>
    ''' Maps a register name to its list of dialog path and field label pairs. It is filled with
    ''' Add, so GenerateSummary can run only once per form instance; a second run would add the same
    ''' keys again.
    ''' </summary>
    Private DictGroup As New Dictionary(Of String, List(Of List(Of String)))
    ''' <summary>
    ''' Register table taken from SequoiaRegisterModule at construction. Each row describes one
    ''' register field. GenerateSummary reads column 0 for the name, 1 for the page, 2 for the page
    ''' index, 3 for the address, 4 for the start bit, 5 for the length, 9 to 14 for signed, delta,
    ''' offset, max, min and unit, and 15 for the customer tag. Columns 6 to 8 are not read in this
    ''' class.
    ''' </summary>
    Private regArrays As String(,) = SequoiaRegisterModule.SequoiaRegisterArray
    ''' <summary>
    ''' Excel instance kept as a field, not a local, because GenerateSummary creates it and
    ''' Button1_Click later makes it visible after GenerateSummary has returned. Only the OK path
    ''' assigns it.
    ''' </summary>
    Private xlApp As Microsoft.Office.Interop.Excel.Application

    ''' <summary>
    ''' Column 0 is the register name, column 1 the dialog path with sub-dialogs split by "\", and
    ''' column 2 the field label written to column C. Several registers can share one field label,
    ''' as ch1_apc to ch8_apc do with "Isen Gain". All rows of one register must stay adjacent for
    ''' the grouping loop.
    ''' </summary>
    Private GroupArrays As String(,) = { _
        {"alt_vboot_en", "SVID\MISC", "Enabled Vboot is 0.8V when VADDR is tied to GND"}, _
        {"apc_alt", "Torritix", "Isen gain:"}, _
        {"apc_alt_lp1", "Torritix", "Isen gain: - Loop B"}, _
        {"atsen_meas_en", "Temp Settings", "TSEN1 Sense Method"}, _
        {"atsen_temp_source_type", "Temp Settings", "TSEN1 Sense Method"}, _
        {"atsen_temp_trim", "Temp Settings", "Temp Offset - TSEN1"}, _
        {"auto_ph_detect_en", "Phase and Frequency", "Enable Auto Phase Detect"}, _
        {"btsen_meas_en", "Temp Settings", "TSEN2 Sense Method"}, _
        {"btsen_temp_source_type", "Temp Settings", "TSEN2 Sense Method"}, _
        {"btsen_temp_trim", "Temp Settings", "Temp Offset - TSEN2"}, _
        {"capability", "SVID\SVID Address and Input Power Sensor", "Capability (06h) (1 byte) (in HEX)"}, _
        {"ch1_apc", "Current Sense\Loop A", "Isen Gain"}, _
        {"ch1_ioffset", "Current Sense\Channel Ioffset", "Phase 1 Ioffset - Loop A"}, _
        {"ch2_apc", "Current Sense\Loop A", "Isen Gain"}, _
        {"ch2_ioffset", "Current Sense\Channel Ioffset", "Phase 2 Ioffset - Loop A"}, _
        {"ch3_apc", "Current Sense\Loop A", "Isen Gain"}, _
        {"ch3_ioffset", "Current Sense\Channel Ioffset", "Phase 3 Ioffset - Loop A"}, _
        {"ch4_apc", "Current Sense\Loop A", "Isen Gain"}, _
        {"ch4_ioffset", "Current Sense\Channel Ioffset", "Phase 4 Ioffset - Loop A"}, _
        {"ch5_apc", "Current Sense\Loop A", "Isen Gain"}, _
        {"ch5_ioffset", "Current Sense\Channel Ioffset", "Phase 5 Ioffset - Loop A"}, _
        {"ch6_apc", "Current Sense\Loop A", "Isen Gain"}, _
        {"ch6_ioffset", "Current Sense\Channel Ioffset", "Phase 6 Ioffset - Loop A"}, _
        {"ch7_apc", "Current Sense\Loop A", "Isen Gain"}, _
        {"ch7_ioffset", "Current Sense\Channel Ioffset", "Phase 7 Ioffset - Loop A"}, _
        {"ch8_apc", "Current Sense\Loop A", "Isen Gain"}, _
        {"ch8_ioffset", "Current Sense\Channel Ioffset", "Phase 8 Ioffset - Loop A"}, _
        {"config_delay", "On/Off Settings\Loop A", "Config delay"}, _
        {"dcr_tcomp_alt", "Torritix", "Isen Gain TC"}, _
        {"dcr_tcomp_alt_lp1", "Torritix", "Isen Gain TC - Loop B"}, _
        {"decay_exit_ps", "Nonlinear\Loop A\DVID", "PowerState After Decay"}, _
        {"dr_nl_gain", "Current Sense\Loop A", "Gain Adjust"}, _
        {"dr_nl_gain_alt", "Torritix", "Gain adjust"}, _
        {"dr_nl_gain_lp1", "Current Sense\Loop B", "Gain Adjust"}, _
        {"dr_nl_knee", "Current Sense\Loop A", "Condition"}, _
        {"dr_nl_knee_alt", "Torritix", "Condition"}, _
        {"dr_nl_knee_alt_lp1", "Torritix", "Condition - Loop B"}, _
        {"dr_nl_knee_lp1", "Current Sense\Loop B", "Condition"}, _
        {"drid_meas_en", "Torritix", "Enabled Driver ID function"}, _
        {"drid_sel", "Torritix", "0V (ID=1)"}, _
        {"driver_hiz_type_sel", "Misc\Driver", "Controller PWM Tri-state type"}, _
        {"driver_id_en", "Torritix", "Enabled Driver ID function"}, _
        {"fast_num_avg", "Telemetry\Filter", "Filter - Input"}, _
        {"fault1_drive_en", "Multi Function\Pin Settings", "Drive - MP_FAULT1"}, _
        {"fault1_flip", "Multi Function\Pin Settings", "Polarity - MP_FAULT1"}, _
        {"fault1_mask_15_0", "Multi Function\Fault Signal", "Signal Mapping - Fault 1"}, _
        {"fault1_mask_29_16", "Multi Function\Fault Signal", "Signal Mapping - Fault 1"}, _
        {"fault1_mask_lp", "Multi Function\Fault Signal", "Loop A selected - Fault 1"}, _
        {"fault1_pad_sel", "Multi Function\Pin Settings", "Function - MP_FAULT1"}, _
        {"fault1_sel", "Multi Function\Fault Signal", "Persistence - Fault 1"}, _
        {"fault2_drive_en", "Multi Function\Pin Settings", "Drive - MP_FAULT2"}, _
        {"fault2_flip", "Multi Function\Pin Settings", "Polarity - MP_FAULT2"}, _
        {"fault2_mask_15_0", "Multi Function\Fault Signal", "Signal Mapping - Fault 2"}, _
        {"fault2_mask_29_16", "Multi Function\Fault Signal", "Signal Mapping - Fault 2"}, _
        {"fault2_mask_lp", "Multi Function\Fault Signal", "Loop A selected - Fault 2"}, _
        {"fault2_pad_sel", "Multi Function\Pin Settings", "Function - MP_FAULT2"}, _
        {"fault2_sel", "Multi Function\Fault Signal", "Persistence - Fault 2"}, _
        {"gig_pwm_fan_imax", "Kestrel Boards", "Max Current"}, _
        {"gig_pwm_fan_sel", "Kestrel Boards", "Fan Frequency"}, _
        {"gig_pwm_fan_ss_en", "Kestrel Boards", "30% Duty Cycle during Start Up"}, _
        {"gp0_drive_en", "Multi Function\Pin Settings", "Drive - MP_BVRRDY"}, _
        {"gp0_flip", "Multi Function\Pin Settings", "Polarity - MP_BVRRDY"}, _
        {"gp0_pad_sel", "Multi Function\Pin Settings", "Function - MP_BVRRDY"}, _
        {"gp1_drive_en", "Multi Function\Pin Settings", "Drive - MP_BVREN"}, _
        {"gp1_flip", "Multi Function\Pin Settings", "Polarity - MP_BVREN"}, _
        {"gp1_pad_sel", "Multi Function\Pin Settings", "Function - MP_BVREN"}, _
        {"hiccup_shutdown_mask_15_0", "Input Settings\Vin Sense", "Vin OVP response"}, _
        {"hiccup_shutdown_mask_23_16", "Input Settings\Iin Sense/Input Power", "PwrIn Protection Response"}, _
        {"iin_est_alpha", "Input Settings\Iin Sense/Input Power", "Gain"}, _
        {"iin_est_en", "Input Settings\Iin Sense/Input Power", "Source"}, _
        {"iin_est_offset", "Input Settings\Iin Sense/Input Power", "Offset"}, _
        {"iin_meas_en", "Input Settings\Iin Sense/Input Power", "Source"}, _
        {"iin_pwl_slope", "Input Settings\Iin Sense/Input Power", "Iin Sen Gain"}, _
        {"iin_trim", "Input Settings\Iin Sense/Input Power", "Iin Offset"}, _
        {"imon_drive_en", "Multi Function\Pin Settings", "Drive - MP_IMON"}, _
        {"imon_flip", "Multi Function\Pin Settings", "Polarity - MP_IMON"}, _
        {"imon_pad_sel", "Multi Function\Pin Settings", "Function - MP_IMON"}, _
        {"ioffset_alt", "Torritix", "Ioffset"}, _
        {"ioffset_alt_lp1", "Torritix", "Ioffset - Loop B"}, _
        {"isys_src_sel", "Input Settings\Iin Sense/Input Power", "Source"}, _
        {"loop_mode", "Phase and Frequency", "Bonding Selection"}, _
        {"lot_code", "SVID\MISC", "Lot bode (04h) (1 byte)"}, _
        {"lp0_allcall_sel", "SVID\Loop A\Platform Performances & Identification Register", "All call selection"}, _
        {"lp0_apc_delta_vout_scale", "Current Sense\Loop A", "Isen Gain Adjust by Vout"}, _
        {"lp0_atr_ps1_en", "Power State Transition\Loop A\PS0-PS4", "In PS1 Mode"}, _
        {"lp0_atr_ps2_en", "Power State Transition\Loop A\PS0-PS4", "In PS2 Mode"}, _
        {"lp0_atrh_en", "Nonlinear\Loop A\ATR", "ATRH1 Control"}, _
        {"lp0_atrh1_gain", "Nonlinear\Loop A\ATR", "ATRH1 Control"}, _
        {"lp0_atrh1_ps01_thr", "Nonlinear\Loop A\ATR", "ATRH1 Threshold"}, _
        {"lp0_atrh3_ps01_thr", "Nonlinear\Loop A\ATR", "ATRH2 Threshold"}, _
        {"lp0_atrh3_toff", "Nonlinear\Loop A\ATR", "Off Time"}, _
        {"lp0_atrh3_ton", "Nonlinear\Loop A\ATR", "On Time"}, _
        {"lp0_atrl_en", "Nonlinear\Loop A\ATR", "Control Method"}, _
        {"lp0_atrl_hiz_imin_ph", "Nonlinear\Loop A\ATR", "Min Current for ATRL Hi-Z"}, _
        {"lp0_atrl1_ps01_thr", "Nonlinear\Loop A\ATR", "ATRL Hysteresis"}, _
        {"lp0_atrl2_ps01_thr", "Nonlinear\Loop A\ATR", "ATRL on Threshold"}, _
        {"lp0_atrlz_en", "Nonlinear\Loop A\ATR", "Control Method"}, _
        {"lp0_atrlz_tmin", "Nonlinear\Loop A\ATR", "Min Ton Time for ATRL Hi-Z"}, _
        {"lp0_atrlz_toff", "Nonlinear\Loop A\ATR", "Min Off Time"}, _
        {"lp0_atrlz_ton", "Nonlinear\Loop A\ATR", "Max On Time"}, _
        {"lp0_autophase_startup", "Misc\Driver", "No Start-up if phase is missing when Auto phase detect is enabled - Loop A"}, _
        {"lp0_capability", "SVID\Loop A\Platform Performances & Identification Register", "Capability (06h) (1 byte) (in HEX)"}, _
        {"lp0_dcr_mode", "Current Sense\Loop A", "Current Sense Type"}, _
        {"lp0_dcr_tcomp", "Current Sense\Loop A", "Isen Gain TC"}, _
        {"lp0_decay_offset", "Nonlinear\Loop A\DVID", "Voffset for Decay operation"}, _
        {"lp0_dkavp_pfm", "Power State Transition\Loop A\PFM", "Loadline in PFM"}, _
        {"lp0_doubler_mode_n_cfg", "Phase and Frequency", "Use Doubler Driver - Loop A"}, _
        {"lp0_drfault_en", "Temp Settings", "TSEN1 Sense Method"}, _
        {"lp0_duty_limit", "Phase and Frequency", "Max duty cycle - Loop A"}, _
        {"lp0_dvid_fall_post_hold", "Nonlinear\Loop A\DVID", "Duration for Voffset - NEG"}, _
        {"lp0_dvid_fall_post_offset", "Nonlinear\Loop A\DVID", "Voffset - NEG"}, _
        {"lp0_dvid_k_dn", "Nonlinear\Loop A\DVID", "CAP Current Gain - NEG"}, _
        {"lp0_dvid_k_up", "Nonlinear\Loop A\DVID", "CAP Current Gain - POS"}, _
        {"lp0_dvid_rise_post_hold", "Nonlinear\Loop A\DVID", "Duration for Voffset - POS"}, _
        {"lp0_dvid_rise_post_offset", "Nonlinear\Loop A\DVID", "Voffset - POS"}, _
        {"lp0_dvid_sr_boost", "SVID\Loop A\Platform Performances & Identification Register", "SR-Fast"}, _
        {"lp0_dvid_sr_fast", "SVID\Loop A\Platform Performances & Identification Register", "SR-Fast"}, _
        {"lp0_dvid_sr_fast_ovrclk", "Overclocking\Loop A", "SR-fast (24h)"}, _
        {"lp0_fast_num_avg", "Telemetry\Filter", "Filter - Loop A"}, _
        {"lp0_fatr_atrh_sel", "Nonlinear\Loop A\FATR", "Disabled ATRH"}, _
        {"lp0_fatr_atrli_sel", "Nonlinear\Loop A\FATR", "Dsiabled Int.ATRL"}, _
        {"lp0_fatr_ibal_sel", "Nonlinear\Loop A\FATR", "Switch Ibal  Coefficient"}, _
        {"lp0_fatr_offset_sel", "Nonlinear\Loop A\FATR", "Offset Vout"}, _
        {"lp0_fatr_pd_sel", "Nonlinear\Loop A\FATR", "Disabled Auto Phasing"}, _
        {"lp0_fatr_pid_sel", "Nonlinear\Loop A\FATR", "Adjust PID  Coefficient"}, _
        {"lp0_fatr1_tmax", "Nonlinear\Loop A\FATR", "Min Freq_detector1"}, _
        {"lp0_fatr1_window", "Nonlinear\Loop A\FATR", "Verror Threshold_detector1"}, _
        {"lp0_fatr2_tmax", "Nonlinear\Loop A\FATR", "Min Freq_detector2"}, _
        {"lp0_fatr2_window", "Nonlinear\Loop A\FATR", "Verror Threshold_detector2"}, _
        {"lp0_fsw_hop_blank", "Current Balance\Loop A", "Blank time for condition detector after Fsw change"}, _
        {"lp0_fsw_spectrum_delay", "Overclocking\Loop A", "Fsw spectrum sweep duration"}, _
        {"lp0_fsw_spectrum_en", "Overclocking\Loop A", "Enable Fsw spread spectrum"}, _
        {"lp0_gamer_pin_en", "BRIVERIA", "Enable Gamer Pin - Loop A"}, _
        {"lp0_hc_support", "SVID\Loop A\Platform Performances & Identification Register", "VR13.HC Support (2Ah : b7)"}, _
        {"lp0_hiz_shutdown_en", "On/Off Settings\Loop A", "Hi-Z Shutdown"}, _
        {"lp0_hss_ilimit", "Output Settings\Loop A\Iout Protection", "Threshold - P2CL"}, _
        {"lp0_ibal_ki_index", "Current Balance\Loop A", "Ki"}, _
        {"lp0_ibal_kp", "Current Balance\Loop A", "Kp"}, _
        {"lp0_ibal_kp_fatr", "Nonlinear\Loop A\FATR", "FATR Ibal Kp"}, _
        {"lp0_ibal_nfsw_cycle_detect", "Current Balance\Loop A", "Current Imbalance Detection Duration"}, _
        {"lp0_ibal_offset_pct_ph2", "Current Balance\Loop A", "Ph2"}, _
        {"lp0_ibal_offset_pct_ph3", "Current Balance\Loop A", "Ph3"}, _
        {"lp0_ibal_offset_pct_ph4", "Current Balance\Loop A", "Ph4"}, _
        {"lp0_ibal_offset_pct_ph5", "Current Balance\Loop A", "Ph5"}, _
        {"lp0_ibal_offset_pct_ph6", "Current Balance\Loop A", "Ph6"}, _
        {"lp0_ibal_offset_pct_ph7", "Current Balance\Loop A", "Ph7"}, _
        {"lp0_ibal_offset_pct_ph8", "Current Balance\Loop A", "Ph8"}, _
        {"lp0_ibal_osrate_delta", "Current Balance\Loop A", "New Fsw"}, _
        {"lp0_icc_max", "SVID\Loop A\Platform Performances & Identification Register", "ICC Max"}, _
        {"lp0_icc_max_add", "SVID\Loop A\Platform Performances & Identification Register", "ICC Max Add (50h)"}, _
        {"lp0_icc_max_ovrclk", "SVID\Loop A\Platform Performances & Identification Register", "ICC Max"}, _
        {"lp0_icur_scale", "SVID\Loop A\Platform Performances & Identification Register", "Iout scaling"}, _
        {"lp0_ioffset_delta_vout_scale", "Current Sense\Loop A", "Ioffset Adjust by Vout"}, _
        {"lp0_ioffset_ps0", "Current Sense\Ioffset Calibration", "Total PS0 - Loop A_reg"}, _
        {"lp0_ioffset_ps1", "Current Sense\Ioffset Calibration", "Total PS1 - Loop A_reg"}, _
        {"lp0_ioffset_ps2", "Current Sense\Ioffset Calibration", "Total PS2 - Loop A_reg"}, _
        {"lp0_ioffset_ps3", "Current Sense\Ioffset Calibration", "Total PS3 - Loop A_reg"}, _
        {"lp0_iph_imbalance_thr", "Current Balance\Loop A", "Current Imbalance Threshold"}, _
        {"lp0_k_dvid_esr_dn", "Nonlinear\Loop A\DVID", "ESR Voltage Gain - NEG"}, _
        {"lp0_k_dvid_esr_up", "Nonlinear\Loop A\DVID", "ESR Voltage Gain - POS"}, _
        {"lp0_kavp", "Output Settings\Loop A\Vout", "Slope"}, _
        {"lp0_kavp_ovrclk", "Overclocking\Loop A", "Lodline in Overclocking Mode"}, _
        {"lp0_kd_delta_fatr", "Nonlinear\Loop A\FATR", "Kd"}, _
        {"lp0_kd_index_1ph", "Feedback Loop\Loop A\PID", "Kd"}, _
        {"lp0_kfp_slow_index", "Telemetry\Filter", "Slow Telemetry Filter - Loop A"}, _
        {"lp0_kfp1_delta_fatr", "Nonlinear\Loop A\FATR", "Kfp1"}, _
        {"lp0_kfp1_index_1ph", "Feedback Loop\Loop A\PID", "Kfp1"}, _
        {"lp0_kfp2_avp", "Nonlinear\Loop A\Non-Linear Ki/AC Loadline", "Kp_AVP_F2"}, _
        {"lp0_kfp2_delta_fatr", "Nonlinear\Loop A\FATR", "Kfp2"}, _
        {"lp0_kfp2_index_1ph", "Feedback Loop\Loop A\PID", "Kfp2"}, _
        {"lp0_ki_delta_atrl", "Nonlinear\Loop A\ATR", "Ki (ATRL)"}, _
        {"lp0_ki_delta_nl_neg", "Nonlinear\Loop A\Non-Linear Ki/AC Loadline", "Ki-NEG"}, _
        {"lp0_ki_delta_nl_neg_thr", "Nonlinear\Loop A\Non-Linear Ki/AC Loadline", "Negative Verror"}, _
        {"lp0_ki_delta_nl_pos", "Nonlinear\Loop A\Non-Linear Ki/AC Loadline", "Ki-POS"}, _
        {"lp0_ki_delta_nl_pos_thr", "Nonlinear\Loop A\Non-Linear Ki/AC Loadline", "Positive Verror"}, _
        {"lp0_ki_index_1ph", "Feedback Loop\Loop A\PID", "Ki"}, _
        {"lp0_klow_avp", "Nonlinear\Loop A\Non-Linear Ki/AC Loadline", "AC Loadline"}, _
        {"lp0_kmid_avp", "Nonlinear\Loop A\Non-Linear Ki/AC Loadline", "AC Loadline"}, _
        {"lp0_kp_avp_delta_atr", "Nonlinear\Loop A\ATR", "ATR Kp(AVP)"}, _
        {"lp0_kp_avp_index_1ph", "Feedback Loop\Loop A\PID", "Kp(AVP)"}, _
        {"lp0_kp_avp_index_pfm", "Power State Transition\Loop A\PFM", "Kp(AVP)"}, _
        {"lp0_kp_delta_fatr", "Nonlinear\Loop A\FATR", "Kp"}, _
        {"lp0_kp_esr_index", "Nonlinear\Loop A\DVID", "ESR Compensation Index"}, _
        {"lp0_kp_ff_lpf", "Feedback Loop\Loop A\PID", "FeedForward Kp"}, _
        {"lp0_kp_index_1ph", "Feedback Loop\Loop A\PID", "Kp"}, _
        {"lp0_kpid_delta_ss", "Feedback Loop\Loop A\Soft Start", "PID reduction"}, _
        {"lp0_kslope_corr", "Current Sense\Loop A", "Isen Gain"}, _
        {"lp0_kslope_didv", "Current Sense\Loop A", "Isen Gain"}, _
        {"lp0_kslope_didv_smallL", "Current Sense\Loop A", "Isen Gain"}, _
        {"lp0_ktrack_hiz", "Current Sense\Loop A", "PowerStage"}, _
        {"lp0_ktrack_off", "Current Sense\Loop A", "PowerStage"}, _
        {"lp0_ktrack_on", "Current Sense\Loop A", "PowerStage"}, _
        {"lp0_ktrack_tr", "Current Sense\Loop A", "PowerStage"}, _
        {"lp0_l_div_tclk", "Feedback Loop\Loop A\Model", "L"}, _
        {"lp0_loadline_scale", "Torritix", "Scaling_Config - Loop A"}, _
        {"lp0_manual_vid_clamp_en", "Overclocking\Loop A", "Manual min VID type"}, _
        {"lp0_manual_vid_type", "Overclocking\Loop A", "Manual VID type"}, _
        {"lp0_max_osrate_delta", "Overclocking\Loop A", "Max delta Fsw for Fsw spread spectrum"}, _
        {"lp0_mult_vr_conf_otp", "SVID\Loop A\Platform Performances & Identification Register", "b0: when set VID 0.0V"}, _
        {"lp0_ncl_en", "Output Settings\Loop A\Iout Protection", "NCP Enabled"}, _
        {"lp0_ncl_ilimit", "Output Settings\Loop A\Iout Protection", "Threshold - NCL"}, _
        {"lp0_ncl_tmin", "Output Settings\Loop A\Iout Protection", "Min Hi-Z For NCP"}, _
        {"lp0_negvren_act_otp", "On/Off Settings\Loop A", "Hi-Z Shutdown"}, _
        {"lp0_nph_max", "Phase and Frequency", "Maximum - Loop A"}, _
        {"lp0_nph_ps0_max", "Phase and Frequency", "PS0 State - Loop A"}, _
        {"lp0_nph_ps1_max", "Phase and Frequency", "PS1 State - Loop A"}, _
        {"lp0_nph_ps2_max", "Phase and Frequency", "PS2 State - Loop A"}, _
        {"lp0_nph_ps3_max", "Phase and Frequency", "PS3 State - Loop A"}, _
        {"lp0_oc_iout_telem_scale", "Overclocking\Loop A", "Iout Scaling in Overclocking Mode"}, _
        {"lp0_oc_temp_telem_scale", "Overclocking\Loop A", "Temp Scaling in Overclocking Mode"}, _
        {"lp0_oc_vmax", "Overclocking\Loop A", "Max Vout in Overclocking Mode"}, _
        {"lp0_ocp_iph_avg_delta_ps0_auto", "Output Settings\Loop A\Iout Protection", "Threshold - Avg"}, _
        {"lp0_ocp_iph_fsw_ps0_auto", "Output Settings\Loop A\Iout Protection", "Threshold - Inst."}, _
        {"lp0_ocp_iph_warn_delta_ps0_auto", "Output Settings\Loop A\Iout Protection", "Threshold - Warning"}, _
        {"lp0_ocp_itot_avg_ps0", "Phase and Frequency", "Maximum - Loop A"}, _
        {"lp0_ocp_itot_fsw_ps0", "Phase and Frequency", "Maximum - Loop A"}, _
        {"lp0_ocp_itot_warn_ps0", "Phase and Frequency", "Maximum - Loop A"}, _
        {"lp0_ocwarn_fsw_ncount", "Output Settings\Loop A\Iout Protection", "Assertion Filter"}, _
        {"lp0_ocwarn_min_on_time", "Output Settings\Loop A\Iout Protection", "Assertion Min On Time"}, _
        {"lp0_on_off_config", "PMBus Configuration\Loop A", "Start-up Logic"}, _
        {"lp0_one_over_l", "Feedback Loop\Loop A\Model", "L"}, _
        {"lp0_oovp_fixed_en", "Output Settings\Loop A\Vout Protection", "Fixed OOVP"}, _
        {"lp0_oovp_fixed_thr", "Output Settings\Loop A\Vout Protection", "Fixed OOVP Threshold"}, _
        {"lp0_oovp_track_en", "Output Settings\Loop A\Vout Protection", "Tracking OOVP"}, _
        {"lp0_oovp_track_thr", "Output Settings\Loop A\Vout Protection", "Tracking OOVP Threshold"}, _
        {"lp0_operation", "PMBus Configuration\Loop A", "Operation Command"}, _
        {"lp0_osp_duty_limit", "Misc\OSP", "Max duty during OSP Detection - Loop A"}, _
        {"lp0_osp_en", "Misc\OSP", "OSP Function - Loop A"}, _
        {"lp0_osp_thr", "Misc\OSP", "OSP Threshold - Loop A"}, _
        {"lp0_osp_timeout", "Misc\OSP", "OSP Timeout - Loop A"}, _
        {"lp0_osrate", "Phase and Frequency", "Fsw - Loop A"}, _
        {"lp0_ouvp_fixed_en", "Output Settings\Loop A\Vout Protection", "Fixed OUVP"}, _
        {"lp0_ouvp_fixed_thr", "Output Settings\Loop A\Vout Protection", "Fixed OUVP threshold"}, _
        {"lp0_ouvp_track_en", "Output Settings\Loop A\Vout Protection", "Tracking OUVP"}, _
        {"lp0_ouvp_track_thr", "Output Settings\Loop A\Vout Protection", "Tracking OUVP threshold"}, _
        {"lp0_pcl_lim_upper", "Output Settings\Loop A\Iout Protection", "Threshold - P2CL"}, _
        {"lp0_pd_add_hyst", "Power State Transition\Loop A\Auto Phasing", "Hysteresis For Phase Adding"}, _
        {"lp0_pd_drop_dly", "Power State Transition\Loop A\Auto Phasing", "Auto Phase Drop Delay"}, _
        {"lp0_pd_drop_ibal_dly", "Power State Transition\Loop A\PS0-PS4", "Current Rebalancing Time before Phase Dropping"}, _
        {"lp0_pd_en_autophase", "Power State Transition\Loop A\PS0-PS4", "PS0 Auto Phasing"}, _
        {"lp0_pd_en_pfm", "Power State Transition\Loop A\PS0-PS4", "PS0 Auto Phasing"}, _
        {"lp0_pd_exit_thr", "Power State Transition\Loop A\Auto Phasing", "Phase Adding Verror threshold"}, _
        {"lp0_pfm_entry_thresh", "Power State Transition\Loop A\PFM", "Current threshold Entry PFM"}, _
        {"lp0_pfm_exit_thr", "Power State Transition\Loop A\PFM", "Vdrop threshold Exit PFM"}, _
        {"lp0_pfm_exit_thresh", "Power State Transition\Loop A\PFM", "Current threshold Exit PFM"}, _
        {"lp0_pfm_iload_trim", "Power State Transition\Loop A\PFM", "Current reading Gain Adjust"}, _
        {"lp0_pfm_offset", "Power State Transition\Loop A\PFM", "Offset Vout"}, _
        {"lp0_pfm_thiz_thresh", "Power State Transition\Loop A\PFM", "Min Hi-Z Duration For Exit PFM"}, _
        {"lp0_pfm_toff_adj", "Power State Transition\Loop A\PFM", "Hi-Z Delay Compensation"}, _
        {"lp0_pfm_ton_pw", "Power State Transition\Loop A\PFM", "Ton Pulse Width"}, _
        {"lp0_ph_fault_di", "Output Settings\Loop A\Iout Protection", "Threshold @ Vout=1.76V - Phase Fault"}, _
        {"lp0_phshed_act_otp", "Power State Transition\Loop A\PS0-PS4", "Auto Phasing"}, _
        {"lp0_pid_nph_scale_strength", "Feedback Loop\Loop A\PID", "PID Scaling Weight"}, _
        {"lp0_pid_scale_vin_en", "Feedback Loop\Loop A\PID", "Vin_scale_enabled"}, _
        {"lp0_prot_id", "SVID\Loop A\Platform Performances & Identification Register", "Protocol ID"}, _
        {"lp0_pwm_blank_less10ns", "Misc\Driver", "Min pulse width Behavior - Loop B"}, _
        {"lp0_pwm_enforce_disable", "Misc\Driver", "Min pulse width Behavior - Loop B"}, _
        {"lp0_pwm_min_thiz", "Misc\Driver", "Min Hi-Z - Loop A"}, _
        {"lp0_pwm_min_toff", "Misc\Driver", "Min Toff time for next Pulse - Loop A"}, _
        {"lp0_pwm_min_ton", "Misc\Driver", "Min Pulse Width - Loop A"}, _
        {"lp0_pwm_min_ton_disable", "Misc\Driver", "Min pulse width Behavior - Loop B"}, _
        {"lp0_pwmcnt_adj", "Current Sense\Loop A", "Sampling Position Adjust"}, _
        {"lp0_pwmwin_dly", "Current Sense\Loop A", "Isen Gain"}, _
        {"lp0_pwmwin_tr_dly", "Current Sense\Loop A", "Isen Gain"}, _
        {"lp0_spare_cfg5", "Phase and Frequency", "Operation Mode"}, _
        {"lp0_sr_slow_sel_otp", "SVID\Loop A\Platform Performances & Identification Register", "SR-Slow setting (25h)"}, _
        {"lp0_ss_rate", "On/Off Settings\Loop A", "Start-up/Shutdown rate index"}, _
        {"lp0_ss_sr_slow_sel", "On/Off Settings\Loop A", "Start-up rate Selection"}, _
        {"lp0_svi2_dvid_delay", "SVI2", "VOTFC Delay - Loop A"}, _
        {"lp0_svi2_offset_otp", "SVI2", "Default SVI2 Offset - Loop A"}, _
        {"lp0_svi2_vboot_only", "SVI2", "Vboot Selection - Loop A"}, _
        {"lp0_temp_shut_thr", "Temp Settings", "External OTP Shutdown - Loop A"}, _
        {"lp0_temp_src", "Temp Settings", "Temp Source - Loop A"}, _
        {"lp0_tmax", "SVID\Loop A\Platform Performances & Identification Register", "Temp max"}, _
        {"lp0_toff_delay", "On/Off Settings\Loop A", "Turn off delay"}, _
        {"lp0_ton_delay", "On/Off Settings\Loop A", "Turn on delay"}, _
        {"lp0_vboot", "SVID\Loop A\Platform Performances & Identification Register", "Vboot"}, _
        {"lp0_vid_table", "SVID\Loop A\Platform Performances & Identification Register", "VID Table"}, _
        {"lp0_vid_vmax_reject_en", "SVID\Loop A\Platform Performances & Identification Register", "Enabled VID reject if VID+offset higher than Vout max"}, _
        {"lp0_vidomax_h_capa", "SVID\Loop A\Platform Performances & Identification Register", "VID Table"}, _
        {"lp0_vidomax_l", "SVID\Loop A\Platform Performances & Identification Register", "VID Table"}, _
        {"lp0_vout_command", "PMBus Configuration\Loop A", "Vout Command"}, _
        {"lp0_vout_margin_high", "PMBus Configuration\Loop A", "Margin High Voltage"}, _
        {"lp0_vout_margin_low", "PMBus Configuration\Loop A", "Margin Low Voltage"}, _
        {"lp0_vout_max_otp", "SVID\Loop A\Platform Performances & Identification Register", "Vout max"}, _
        {"lp0_vout_max_ovrclk", "Overclocking\Loop A", "Vout max (30h)"}, _
        {"lp0_vout_mode", "SVID\Loop A\Platform Performances & Identification Register", "VID Table"}, _
        {"lp0_vout_offset", "Output Settings\Loop A\Vout", "Offset"}, _
        {"lp0_vr_en_sel", "Multi Function\Pin Settings", "Loop A VR_EN Selection"}, _
        {"lp0_vr_tol", "SVID\Loop A\Platform Performances & Identification Register", "Tolerance"}, _
        {"lp0_xv_modulo_shift", "SVID\SVID Address and Input Power Sensor", "SVID Address setting"}, _
        {"lp0_xv_vaddr_base", "SVID\SVID Address and Input Power Sensor", "Loop A Addr base"}, _
        {"lp0_zload_offset_ps0", "Nonlinear\Loop A\FATR", "Offset Voltage in PS0 state"}, _
        {"lp0_zload_offset_ps1", "Nonlinear\Loop A\FATR", "Offset Voltage in PS1 state"}, _
        {"lp1_allcall_sel", "SVID\Loop B\Platform Performances & Identification Register", "All call selection"}, _
        {"lp1_apc_delta_vout_scale", "Current Sense\Loop B", "Isen Gain Adjust by Vout"}, _
        {"lp1_atr_ps1_en", "Power State Transition\Loop B\PS0-PS4", "In PS1 Mode"}, _
        {"lp1_atr_ps2_en", "Power State Transition\Loop B\PS0-PS4", "In PS2 Mode"}, _
        {"lp1_atrh_en", "Nonlinear\Loop B\ATR", "ATRH1 Control"}, _
        {"lp1_atrh1_gain", "Nonlinear\Loop B\ATR", "ATRH1 Control"}, _
        {"lp1_atrh1_ps01_thr", "Nonlinear\Loop B\ATR", "ATRH1 Threshold"}, _
        {"lp1_atrh3_ps01_thr", "Nonlinear\Loop B\ATR", "ATRH2 Threshold"}, _
        {"lp1_atrh3_toff", "Nonlinear\Loop B\ATR", "Off Time"}, _
        {"lp1_atrh3_ton", "Nonlinear\Loop B\ATR", "On Time"}, _
        {"lp1_atrl_en", "Nonlinear\Loop B\ATR", "Control Method"}, _
        {"lp1_atrl_hiz_imin_ph", "Nonlinear\Loop B\ATR", "Min Current for ATRL Hi-Z"}, _
        {"lp1_atrl1_ps01_thr", "Nonlinear\Loop B\ATR", "ATRL Hysteresis"}, _
        {"lp1_atrl2_ps01_thr", "Nonlinear\Loop B\ATR", "ATRL on Threshold"}, _
        {"lp1_atrlz_en", "Nonlinear\Loop B\ATR", "Control Method"}, _
        {"lp1_atrlz_tmin", "Nonlinear\Loop B\ATR", "Min Ton Time for ATRL Hi-Z"}, _
        {"lp1_atrlz_toff", "Nonlinear\Loop B\ATR", "Min Off Time"}, _
        {"lp1_atrlz_ton", "Nonlinear\Loop B\ATR", "Max On Time"}, _
        {"lp1_autophase_startup", "Misc\Driver", "No Start-up if phase is missing when Auto phase detect is enabled - Loop B"}, _
        {"lp1_capability", "SVID\Loop B\Platform Performances & Identification Register", "Capability (06h) (1 byte) (in HEX)"}, _
        {"lp1_dcr_mode", "Current Sense\Loop B", "Current Sense Type"}, _
        {"lp1_dcr_tcomp", "Current Sense\Loop B", "Isen Gain TC"}, _
        {"lp1_decay_offset", "Nonlinear\Loop B\DVID", "Voffset for Decay operation"}, _
        {"lp1_dkavp_pfm", "Power State Transition\Loop B\PFM", "Loadline in PFM"}, _
        {"lp1_doubler_mode_n_cfg", "Phase and Frequency", "Use Doubler Driver - Loop B"}, _
        {"lp1_drfault_en", "Temp Settings", "TSEN1 Sense Method"}, _
        {"lp1_duty_limit", "Phase and Frequency", "Max duty cycle - Loop B"}, _
        {"lp1_dvid_fall_post_hold", "Nonlinear\Loop B\DVID", "Duration for Voffset - NEG"}, _
        {"lp1_dvid_fall_post_offset", "Nonlinear\Loop B\DVID", "Voffset - NEG"}, _
        {"lp1_dvid_k_dn", "Nonlinear\Loop B\DVID", "CAP Current Gain - NEG"}, _
        {"lp1_dvid_k_up", "Nonlinear\Loop B\DVID", "CAP Current Gain - POS"}, _
        {"lp1_dvid_rise_post_hold", "Nonlinear\Loop B\DVID", "Duration for Voffset - POS"}, _
        {"lp1_dvid_rise_post_offset", "Nonlinear\Loop B\DVID", "Voffset - POS"}, _
        {"lp1_dvid_sr_boost", "SVID\Loop B\Platform Performances & Identification Register", "SR-Fast"}, _
        {"lp1_dvid_sr_fast", "SVID\Loop B\Platform Performances & Identification Register", "SR-Fast"}, _
        {"lp1_dvid_sr_fast_ovrclk", "Overclocking\Loop B", "SR-fast (24h)"}, _
        {"lp1_fast_num_avg", "Telemetry\Filter", "Filter - Loop B"}, _
        {"lp1_fatr_atrh_sel", "Nonlinear\Loop B\FATR", "Disabled ATRH"}, _
        {"lp1_fatr_atrli_sel", "Nonlinear\Loop B\FATR", "Dsiabled Int.ATRL"}, _
        {"lp1_fatr_ibal_sel", "Nonlinear\Loop B\FATR", "Switch Ibal  Coefficient"}, _
        {"lp1_fatr_offset_sel", "Nonlinear\Loop B\FATR", "Offset Vout"}, _
        {"lp1_fatr_pd_sel", "Nonlinear\Loop B\FATR", "Disabled Auto Phasing"}, _
        {"lp1_fatr_pid_sel", "Nonlinear\Loop B\FATR", "Adjust PID  Coefficient"}, _
        {"lp1_fatr1_tmax", "Nonlinear\Loop B\FATR", "Min Freq_detector1"}, _
        {"lp1_fatr1_window", "Nonlinear\Loop B\FATR", "Verror Threshold_detector1"}, _
        {"lp1_fatr2_tmax", "Nonlinear\Loop B\FATR", "Min Freq_detector2"}, _
        {"lp1_fatr2_window", "Nonlinear\Loop B\FATR", "Verror Threshold_detector2"}, _
        {"lp1_fsw_spectrum_delay", "Overclocking\Loop B", "Fsw spectrum sweep duration"}, _
        {"lp1_fsw_spectrum_en", "Overclocking\Loop B", "Enable Fsw spread spectrum"}, _
        {"lp1_gamer_pin_en", "BRIVERIA", "Enable Gamer Pin - Loop B"}, _
        {"lp1_hc_support", "SVID\Loop B\Platform Performances & Identification Register", "VR13.HC Support (2Ah : b7)"}, _
        {"lp1_hiz_shutdown_en", "On/Off Settings\Loop B", "Hi-Z Shutdown"}, _
        {"lp1_hss_ilimit", "Output Settings\Loop B\Iout Protection", "Threshold - P2CL"}, _
        {"lp1_ibal_ki_index", "Current Balance\Loop B", "Ki"}, _
        {"lp1_ibal_kp", "Current Balance\Loop B", "Kp"}, _
        {"lp1_ibal_kp_fatr", "Nonlinear\Loop B\FATR", "FATR Ibal Kp"}, _
        {"lp1_ibal_offset_pct_ph2", "Current Balance\Loop B", "Ph2"}, _
        {"lp1_ibal_offset_pct_ph3", "Current Balance\Loop B", "Ph3"}, _
        {"lp1_ibal_offset_pct_ph4", "Current Balance\Loop B", "Ph4"}, _
        {"lp1_icc_max", "SVID\Loop B\Platform Performances & Identification Register", "ICC Max"}, _
        {"lp1_icc_max_add", "SVID\Loop B\Platform Performances & Identification Register", "ICC Max Add (50h)"}, _
        {"lp1_icc_max_ovrclk", "SVID\Loop B\Platform Performances & Identification Register", "ICC Max"}, _
        {"lp1_icur_scale", "SVID\Loop B\Platform Performances & Identification Register", "Iout scaling"}, _
        {"lp1_ioffset_delta_vout_scale", "Current Sense\Loop B", "Ioffset Adjust by Vout"}, _
        {"lp1_ioffset_ps0", "Current Sense\Loop B", "PS0 Ioffset"}, _
        {"lp1_ioffset_ps1", "Current Sense\Loop B", "PS1 Ioffset"}, _
        {"lp1_ioffset_ps2", "Current Sense\Loop B", "PS2 Ioffset"}, _
        {"lp1_ioffset_ps3", "Current Sense\Loop B", "PS3 Ioffset"}, _
        {"lp1_k_dvid_esr_dn", "Nonlinear\Loop B\DVID", "ESR Voltage Gain - NEG"}, _
        {"lp1_k_dvid_esr_up", "Nonlinear\Loop B\DVID", "ESR Voltage Gain - POS"}, _
        {"lp1_kavp", "Output Settings\Loop B\Vout", "Slope"}, _
        {"lp1_kavp_ovrclk", "Overclocking\Loop B", "Loadline in Overclocking Mode"}, _
        {"lp1_kd_delta_fatr", "Nonlinear\Loop B\FATR", "Kd"}, _
        {"lp1_kd_index_1ph", "Feedback Loop\Loop B\PID", "Kd"}, _
        {"lp1_kfp_slow_index", "Telemetry\Filter", "Slow Telemetry Filter - Loop B"}, _
        {"lp1_kfp1_delta_fatr", "Nonlinear\Loop B\FATR", "Kfp1"}, _
        {"lp1_kfp1_index_1ph", "Feedback Loop\Loop B\PID", "Kfp1"}, _
        {"lp1_kfp2_avp", "Nonlinear\Loop B\Non-Linear Ki/AC Loadline", "Kp_AVP_F2"}, _
        {"lp1_kfp2_delta_fatr", "Nonlinear\Loop B\FATR", "Kfp2"}, _
        {"lp1_kfp2_index_1ph", "Feedback Loop\Loop B\PID", "Kfp2"}, _
        {"lp1_ki_delta_atrl", "Nonlinear\Loop B\ATR", "Ki (ATRL)"}, _
        {"lp1_ki_delta_nl_neg", "Nonlinear\Loop B\Non-Linear Ki/AC Loadline", "Ki-NEG"}, _
        {"lp1_ki_delta_nl_neg_thr", "Nonlinear\Loop B\Non-Linear Ki/AC Loadline", "Negative Verror"}, _
        {"lp1_ki_delta_nl_pos", "Nonlinear\Loop B\Non-Linear Ki/AC Loadline", "Ki-POS"}, _
        {"lp1_ki_delta_nl_pos_thr", "Nonlinear\Loop B\Non-Linear Ki/AC Loadline", "Positive Verror"}, _
        {"lp1_ki_index_1ph", "Feedback Loop\Loop B\PID", "Ki"}, _
        {"lp1_klow_avp", "Nonlinear\Loop B\Non-Linear Ki/AC Loadline", "AC Loadline"}, _
        {"lp1_kp_avp_delta_atr", "Nonlinear\Loop B\ATR", "ATR Kp(AVP)"}, _
        {"lp1_kp_avp_index_1ph", "Feedback Loop\Loop B\PID", "Kp(AVP)"}, _
        {"lp1_kp_avp_index_pfm", "Power State Transition\Loop B\PFM", "Kp(AVP)"}, _
        {"lp1_kp_delta_fatr", "Nonlinear\Loop B\FATR", "Kp"}, _
        {"lp1_kp_esr_index", "Nonlinear\Loop B\DVID", "ESR Compensation Index"}, _
        {"lp1_kp_ff_lpf", "Feedback Loop\Loop B\PID", "FeedForward Kp"}, _
        {"lp1_kp_index_1ph", "Feedback Loop\Loop B\PID", "Kp"}, _
        {"lp1_kpid_delta_ss", "Feedback Loop\Loop B\Soft Start", "PID reduction"}, _
        {"lp1_kslope_corr", "Current Sense\Loop B", "Isen Gain"}, _
        {"lp1_kslope_didv", "Current Sense\Loop B", "Isen Gain"}, _
        {"lp1_kslope_didv_smallL", "Current Sense\Loop B", "Isen Gain"}, _
        {"lp1_ktrack_hiz", "Current Sense\Loop B", "PowerStage"}, _
        {"lp1_ktrack_off", "Current Sense\Loop B", "PowerStage"}, _
        {"lp1_ktrack_on", "Current Sense\Loop B", "PowerStage"}, _
        {"lp1_ktrack_tr", "Current Sense\Loop B", "PowerStage"}, _
        {"lp1_l_div_tclk", "Feedback Loop\Loop B\Model", "L"}, _
        {"lp1_loadline_scale", "Torritix", "Scaling_Config - Loop B"}, _
        {"lp1_manual_vid_clamp_en", "Overclocking\Loop B", "Manual min VID type"}, _
        {"lp1_manual_vid_type", "Overclocking\Loop B", "Manual VID type"}, _
        {"lp1_max_osrate_delta", "Overclocking\Loop B", "Max delta Fsw for Fsw spread spectrum"}, _
        {"lp1_mult_vr_conf_otp", "SVID\Loop B\Platform Performances & Identification Register", "b0: when set VID 0.0V"}, _
        {"lp1_ncl_en", "Output Settings\Loop B\Iout Protection", "NCP Enabled"}, _
        {"lp1_ncl_ilimit", "Output Settings\Loop B\Iout Protection", "Threshold - NCL"}, _
        {"lp1_ncl_tmin", "Output Settings\Loop B\Iout Protection", "Min Hi-Z For NCP"}, _
        {"lp1_negvren_act_otp", "On/Off Settings\Loop B", "Hi-Z Shutdown"}, _
        {"lp1_nph_max", "Phase and Frequency", "Maximum - Loop B"}, _
        {"lp1_nph_ps0_max", "Phase and Frequency", "PS0 State - Loop B"}, _
        {"lp1_nph_ps1_max", "Phase and Frequency", "PS1 State - Loop B"}, _
        {"lp1_nph_ps2_max", "Phase and Frequency", "PS2 State - Loop B"}, _
        {"lp1_nph_ps3_max", "Phase and Frequency", "PS3 State - Loop B"}, _
        {"lp1_oc_iout_telem_scale", "Overclocking\Loop B", "Iout Scaling in Overclocking Mode"}, _
        {"lp1_oc_temp_telem_scale", "Overclocking\Loop B", "Temp Scaling in Overclocking Mode"}, _
        {"lp1_oc_vmax", "Overclocking\Loop B", "Max Vout in Overclocking Mode"}, _
        {"lp1_ocp_iph_avg_delta_ps0_auto", "Output Settings\Loop B\Iout Protection", "Threshold - Avg"}, _
        {"lp1_ocp_iph_fsw_ps0_auto", "Output Settings\Loop B\Iout Protection", "Threshold - Inst."}, _
        {"lp1_ocp_iph_warn_delta_ps0_auto", "Output Settings\Loop B\Iout Protection", "Threshold - Warning"}, _
        {"lp1_ocp_itot_avg_ps0", "Phase and Frequency", "Maximum - Loop B"}, _
        {"lp1_ocp_itot_fsw_ps0", "Phase and Frequency", "Maximum - Loop B"}, _
        {"lp1_ocp_itot_warn_ps0", "Phase and Frequency", "Maximum - Loop B"}, _
        {"lp1_ocwarn_fsw_ncount", "Output Settings\Loop B\Iout Protection", "Assertion Filter"}, _
        {"lp1_ocwarn_min_on_time", "Output Settings\Loop B\Iout Protection", "Assertion Min On Time"}, _
        {"lp1_on_off_config", "PMBus Configuration\Loop B", "Start-up Logic"}, _
        {"lp1_one_over_l", "Feedback Loop\Loop B\Model", "L"}, _
        {"lp1_oovp_fixed_en", "Output Settings\Loop B\Vout Protection", "Fixed OOVP"}, _
        {"lp1_oovp_fixed_thr", "Output Settings\Loop B\Vout Protection", "Fixed OOVP Threshold"}, _
        {"lp1_oovp_track_en", "Output Settings\Loop B\Vout Protection", "Tracking OOVP"}, _
        {"lp1_oovp_track_thr", "Output Settings\Loop B\Vout Protection", "Tracking OOVP Threshold"}, _
        {"lp1_operation", "PMBus Configuration\Loop B", "Operation Command"}, _
        {"lp1_osp_duty_limit", "Misc\OSP", "Max duty during OSP Detection - Loop B"}, _
        {"lp1_osp_en", "Misc\OSP", "OSP Function - Loop B"}, _
        {"lp1_osp_thr", "Misc\OSP", "OSP Threshold - Loop B"}, _
        {"lp1_osp_timeout", "Misc\OSP", "OSP Timeout - Loop B"}, _
        {"lp1_osrate", "Phase and Frequency", "Fsw - Loop B"}, _
        {"lp1_ouvp_fixed_en", "Output Settings\Loop B\Vout Protection", "Fixed OUVP"}, _
        {"lp1_ouvp_fixed_thr", "Output Settings\Loop B\Vout Protection", "Fixed OUVP threshold"}, _
        {"lp1_ouvp_track_en", "Output Settings\Loop B\Vout Protection", "Tracking OUVP"}, _
        {"lp1_ouvp_track_thr", "Output Settings\Loop B\Vout Protection", "Tracking OUVP threshold"}, _
        {"lp1_pcl_lim_upper", "Output Settings\Loop B\Iout Protection", "Threshold - P2CL"}, _
        {"lp1_pd_add_hyst", "Power State Transition\Loop B\Auto Phasing", "Hysteresis For Phase Adding"}, _
        {"lp1_pd_drop_dly", "Power State Transition\Loop B\Auto Phasing", "Auto Phase Drop Delay"}, _
        {"lp1_pd_drop_ibal_dly", "Power State Transition\Loop B\PS0-PS4", "Current Rebalancing Time before Phase Dropping"}, _
        {"lp1_pd_en_autophase", "Power State Transition\Loop B\PS0-PS4", "PS0 Auto Phasing"}, _
        {"lp1_pd_en_pfm", "Power State Transition\Loop B\PS0-PS4", "PS0 Auto Phasing"}, _
        {"lp1_pd_exit_thr", "Power State Transition\Loop B\Auto Phasing", "Phase Adding Verror threshold"}, _
        {"lp1_pfm_entry_thresh", "Power State Transition\Loop B\PFM", "Current threshold Entry PFM"}, _
        {"lp1_pfm_exit_thr", "Power State Transition\Loop B\PFM", "Vdrop threshold Exit PFM"}, _
        {"lp1_pfm_exit_thresh", "Power State Transition\Loop B\PFM", "Current threshold Exit PFM"}, _
        {"lp1_pfm_iload_trim", "Power State Transition\Loop B\PFM", "Current reading Gain Adjust"}, _
        {"lp1_pfm_offset", "Power State Transition\Loop B\PFM", "Offset Vout"}, _
        {"lp1_pfm_thiz_thresh", "Power State Transition\Loop B\PFM", "Min Hi-Z Duration For Exit PFM"}, _
        {"lp1_pfm_toff_adj", "Power State Transition\Loop B\PFM", "Hi-Z Delay Compensation"}, _
        {"lp1_pfm_ton_pw", "Power State Transition\Loop B\PFM", "Ton Pulse Width"}, _
        {"lp1_ph_fault_di", "Output Settings\Loop B\Iout Protection", "Threshold @ Vout=1.76V - Phase Fault"}, _
        {"lp1_phshed_act_otp", "Power State Transition\Loop B\PS0-PS4", "Auto Phasing"}, _
        {"lp1_pid_nph_scale_strength", "Feedback Loop\Loop B\PID", "PID Scaling Weight"}, _
        {"lp1_pid_scale_vin_en", "Feedback Loop\Loop B\PID", "Vin_scale_enabled"}, _
        {"lp1_prot_id", "SVID\Loop B\Platform Performances & Identification Register", "Protocol ID"}, _
        {"lp1_pwm_blank_less10ns", "Misc\Driver", "Min pulse width Behavior - Loop A"}, _
        {"lp1_pwm_enforce_disable", "Misc\Driver", "Min pulse width Behavior - Loop A"}, _
        {"lp1_pwm_min_thiz", "Misc\Driver", "Min Hi-Z - Loop B"}, _
        {"lp1_pwm_min_toff", "Misc\Driver", "Min Toff time for next Pulse - Loop B"}, _
        {"lp1_pwm_min_ton", "Misc\Driver", "Min Pulse Width - Loop B"}, _
        {"lp1_pwm_min_ton_disable", "Misc\Driver", "Min pulse width Behavior - Loop A"}, _
        {"lp1_pwmcnt_adj", "Current Sense\Loop B", "Sampling Position Adjust"}, _
        {"lp1_pwmwin_dly", "Current Sense\Loop B", "Isen Gain"}, _
        {"lp1_pwmwin_tr_dly", "Current Sense\Loop B", "Isen Gain"}, _
        {"lp1_sr_slow_sel_otp", "SVID\Loop B\Platform Performances & Identification Register", "SR-Slow setting (25h)"}, _
        {"lp1_ss_rate", "On/Off Settings\Loop B", "Start-up/Shutdown rate index"}, _
        {"lp1_ss_sr_slow_sel", "On/Off Settings\Loop B", "Start-up rate Selection"}, _
        {"lp1_svi2_dvid_delay", "SVI2", "VOTFC Delay - Loop B"}, _
        {"lp1_svi2_offset_otp", "SVI2", "Default SVI2 Offset - Loop B"}, _
        {"lp1_svi2_vboot_only", "SVI2", "Vboot Selection - Loop B"}, _
        {"lp1_temp_shut_thr", "Temp Settings", "External OTP Shutdown - Loop B"}, _
        {"lp1_temp_src", "Temp Settings", "Temp Source - Loop B"}, _
        {"lp1_tmax", "SVID\Loop B\Platform Performances & Identification Register", "Temp max"}, _
        {"lp1_toff_delay", "On/Off Settings\Loop B", "Turn off delay"}, _
        {"lp1_ton_delay", "On/Off Settings\Loop B", "Turn on delay"}, _
        {"lp1_vboot", "SVID\Loop B\Platform Performances & Identification Register", "Vboot"}, _
        {"lp1_vid_table", "SVID\Loop B\Platform Performances & Identification Register", "VID Table"}, _
        {"lp1_vid_vmax_reject_en", "SVID\Loop B\Platform Performances & Identification Register", "Enabled VID reject if VID+offset higher than Vout max"}, _
        {"lp1_vidomax_h_capa", "SVID\Loop B\Platform Performances & Identification Register", "VID Table"}, _
        {"lp1_vidomax_l", "SVID\Loop B\Platform Performances & Identification Register", "VID Table"}, _
        {"lp1_vout_margin_high", "PMBus Configuration\Loop B", "Margin High Voltage"}, _
        {"lp1_vout_margin_low", "PMBus Configuration\Loop B", "Margin Low Voltage"}, _
        {"lp1_vout_max_otp", "SVID\Loop B\Platform Performances & Identification Register", "Vout max"}, _
        {"lp1_vout_max_ovrclk", "Overclocking\Loop B", "Vout max (30h)"}, _
        {"lp1_vout_mode", "SVID\Loop B\Platform Performances & Identification Register", "VID Table"}, _
        {"lp1_vout_offset", "Output Settings\Loop B\Vout", "Offset"}, _
        {"lp1_vr_en_sel", "Multi Function\Pin Settings", "Loop B VR_EN Selection"}, _
        {"lp1_vr_tol", "SVID\Loop B\Platform Performances & Identification Register", "Tolerance"}, _
        {"lp1_xv_modulo_shift", "SVID\SVID Address and Input Power Sensor", "SVID Address setting"}, _
        {"lp1_xv_vaddr_base", "SVID\SVID Address and Input Power Sensor", "Loop B Addr base"}, _
        {"lp1_zload_offset_ps0", "Nonlinear\Loop B\FATR", "Offset Voltage in PS0 state"}, _
        {"lp1_zload_offset_ps1", "Nonlinear\Loop B\FATR", "Offset Voltage in PS1 state"}, _
        {"lp3_allcall_sel", "SVID\SVID Address and Input Power Sensor", "All call selection"}, _
        {"lp3_prot_id", "SVID\SVID Address and Input Power Sensor", "Protocol ID (05h)  (1 byte)"}, _
        {"lp3_psys_input_is_isys", "Input Settings\Iin Sense/Input Power", "Source"}, _
        {"lpd_iin_iocp_thr", "Input Settings\Iin Sense/Input Power", "Iin Warning Threshold"}, _
        {"lpd_pin_catfault_limit", "Input Settings\Iin Sense/Input Power", "PwrIn Protection Threshold"}, _
        {"lpd_vin_iovp_thr", "Input Settings\Vin Sense", "Vin OVP"}, _
        {"lpd_vin_iuvp_thr", "Input Settings\Vin Sense", "Vin UVP"}, _
        {"lpd_vin_on_thr", "Input Settings\Vin Sense", "Vin On"}, _
        {"mask_vboot_alert_en", "SVID\MISC", "SVID Alert behavior at Vboot"}, _
        {"mfr_id", "MFR Info", "MFR ID"}, _
        {"mfr_location", "MFR Info", "MFR Location"}, _
        {"mfr_model_15_0", "MFR Info", "MFR MODEL"}, _
        {"mfr_model_31_16", "MFR Info", "MFR MODEL"}, _
        {"mfr_model_39_32", "MFR Info", "MFR MODEL"}, _
        {"mfr_revision", "MFR Info", "MFR Revision"}, _
        {"mode_shutdown_fault", "On/Off Settings\Loop A", "VR Shutdown on fault"}, _
        {"nvm_pmb_saddr", "Misc\i2c/PMBus Address", "NVM I2C/PMBus Address"}, _
        {"pd_drop_thresh1", "Power State Transition\Loop A\Auto Phasing", "Current Threshold - phase drop - 1ph"}, _
        {"pd_drop_thresh2", "Power State Transition\Loop A\Auto Phasing", "Current Threshold - phase drop - 2ph"}, _
        {"pd_drop_thresh3", "Power State Transition\Loop A\Auto Phasing", "Current Threshold - phase drop - 3ph"}, _
        {"pd_drop_thresh4", "Power State Transition\Loop A\Auto Phasing", "Current Threshold - phase drop - 4ph"}, _
        {"pd_drop_thresh5", "Power State Transition\Loop A\Auto Phasing", "Current Threshold - phase drop - 5ph"}, _
        {"pd_drop_thresh6", "Power State Transition\Loop A\Auto Phasing", "Current Threshold - phase drop - 6ph"}, _
        {"pd_drop_thresh7", "Power State Transition\Loop A\Auto Phasing", "Current Threshold - phase drop - 7ph"}, _
        {"pd_ignore_ps", "Power State Transition\Loop A\PS0-PS4", "No phase count change by set PowerState Command"}, _
        {"pi_cal_time_sel", "Input Settings\Iin Sense/Input Power", "Calibration"}, _
        {"pi_cal_temp_delta_sel", "Input Settings\Iin Sense/Input Power", "Calibration"}, _
        {"pi_iin_pwl_slope", "Input Settings\Iin Sense/Input Power", "Iin Sen Gain - PI"}, _
        {"pi_meas_en", "Input Settings\Iin Sense/Input Power", "Source"}, _
        {"pi_vin_pwl_offset", "Input Settings\Iin Sense/Input Power", "Vin Offset - PI"}, _
        {"pi_vin_pwl_slope", "Input Settings\Iin Sense/Input Power", "Vin Sen Gain - PI"}, _
        {"pin_alert_drive_en", "Multi Function\Pin Settings", "Drive - MP_PINALERT#"}, _
        {"pin_alert_flip", "Multi Function\Pin Settings", "Polarity - MP_PINALERT#"}, _
        {"pin_alert_pad_sel", "Multi Function\Pin Settings", "Function - MP_PINALERT#"}, _
        {"pin_max", "SVID\Loop A\Platform Performances & Identification Register", "Max input power (2Eh)"}, _
        {"pin_max_add", "SVID\Loop A\Platform Performances & Identification Register", "Max input power Add (51h)"}, _
        {"pin_max_scale", "Overclocking\Loop A", "Max Input Power Resolujtion"}, _
        {"pin_pwl_offset", "SVID\Psys", "Offset"}, _
        {"pin_pwl_slope", "SVID\Psys", "Gain"}, _
        {"pip_cal_bypass", "Input Settings\Iin Sense/Input Power", "Calibration"}, _
        {"pip_rmux_cal_en", "Input Settings\Iin Sense/Input Power", "Source"}, _
        {"pm_lp_override_15_0", "Input Settings\Iin Sense/Input Power", "Source"}, _
        {"prod_date_code", "SVID\MISC", "Date bode (03h) (1 byte)"}, _
        {"ps4_out_loop_en", "Multi Function\Pin Settings", "Loop A Selected"}, _
        {"ps4_rdy_mode_sel", "SVID\MISC", "VR_READY Behavior in PS4"}, _
        {"psys_2p0_src_sel", "SVID\Psys", "Psys Source"}, _
        {"psys_enable", "SVID\SVID Address and Input Power Sensor", "Input power sensor SVID Addr"}, _
        {"pwm_vid_en", "Phase and Frequency", "Operation Mode"}, _
        {"pwm_vid_mode", "PWM VID", "Dynamic Voltage Control"}, _
        {"pwm_vid_slope", "PWM VID", "Vout (Duty Cycle = 100%)"}, _
        {"pwm_vid_v12_aux_en", "PWM VID", "Enabled Low Performance Mode"}, _
        {"saddr_base", "Misc\i2c/PMBus Address", "I2C/PMBus Based Address"}, _
        {"shutdown_mask_15_0", "Input Settings\Vin Sense", "Vin OVP response"}, _
        {"shutdown_mask_23_16", "Input Settings\Iin Sense/Input Power", "PwrIn Protection Response"}, _
        {"smb_alert_drive_en", "Multi Function\Pin Settings", "Drive - MP_SMBALERT#"}, _
        {"smb_alert_flip", "Multi Function\Pin Settings", "Polarity - MP_SMBALERT#"}, _
        {"smb_alert_pad_sel", "Multi Function\Pin Settings", "Function - MP_SMBALERT#"}, _
        {"svi2_enable_cfg", "Phase and Frequency", "Operation Mode"}, _
        {"svi2_swap_lp0_lp1_addr", "SVI2", "Header Setting"}, _
        {"svi2_vid_down_decay_en", "SVI2", "Vout Margin Down Behavior"}, _
        {"ts_vaux_src_sel", "Input Settings\Vaux Sense", "Vaux source"}, _
        {"use_lp0_vr_en", "SVID\SVID Address and Input Power Sensor", "SVID register reload/reset Condition"}, _
        {"user_data0", "MFR Info", "User Data0"}, _
        {"user_data1", "MFR Info", "User Data1"}, _
        {"vaux_iuvp_thr", "Input Settings\Vaux Sense", "Vaux UVP"}, _
        {"vaux_loop_en", "Input Settings\Vaux Sense", "Vaux enabled for"}, _
        {"vaux_meas_en", "Input Settings\Vaux Sense", "Vaux enabled for"}, _
        {"vaux_on_thr", "Input Settings\Vaux Sense", "Vaux On"}, _
        {"vaux_pwl_slope", "Input Settings\Vaux Sense", "Vin sense gain"}, _
        {"vaux_trim", "Input Settings\Vaux Sense", "Vaux reading offset"}, _
        {"vaux_vid_stdby", "PWM VID", "Vout in Standby Mode"}, _
        {"vid_dac_high_en", "SVID\MISC", "VID DAC HIGH Function"}, _
        {"vin_clear_faults_en", "Input Settings\Vin Sense", "Clear fault when Vin Toggle"}, _
        {"vin_fix", "Input Settings\Vin Sense", "Vin Fixed"}, _
        {"vin_fullscale_h", "SVID\Loop A\Platform Performances & Identification Register", "Vin Full Scale (0Bh/0Ch)"}, _
        {"vin_fullscale_l", "SVID\Loop A\Platform Performances & Identification Register", "Vin Full Scale (0Bh/0Ch)"}, _
        {"vin_pwl_slope", "Input Settings\Vin Sense", "Vin Sense Gain"}, _
        {"vin_src_sel", "Input Settings\Vin Sense", "Vin Source"}, _
        {"vin_trim", "Input Settings\Vin Sense", "Vin Reading Offset"}, _
        {"vout_vid_vmin", "PWM VID", "Vout (Duty Cycle = 0%)"}, _
        {"vr_rdy_mode_sel", "On/Off Settings\Loop A", "VR_READY Asserts at"}, _
        {"vr_rdy_out_sel", "On/Off Settings\Loop A", "VR_READY Asserts for"}, _
        {"xv_saddr_override", "Misc\i2c/PMBus Address", "I2C Address Selection"}, _
        {"xv_sps_addr1", "SVID\SVID Address and Input Power Sensor", "Input power sensor SVID Addr"}, _
        {"xv_sps_addr2", "SVID\SVID Address and Input Power Sensor", "Input power sensor SVID Addr"}, _
        {"xv_sps_addr3", "SVID\SVID Address and Input Power Sensor", "Input power sensor SVID Addr"}, _
        {"xv_vaddr_modulo", "SVID\SVID Address and Input Power Sensor", "SVID Address setting"}, _
        {"xv_vaddr_offset", "SVID\SVID Address and Input Power Sensor", "SVID Address setting"} _
        }

    ''' <summary>
    ''' Declares the Win32 PostMessageA entry point in user32 with ANSI marshalling. PostMessage
    ''' puts a message in a window's queue and returns without waiting for it to be handled. It
    ''' returns nonzero on success. Handle, message and both parameters are passed as 32-bit
    ''' Integers.
    ''' </summary>
    Public Declare Ansi Function PostMessage Lib "user32" Alias "PostMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    ''' <summary>
    ''' Builds the register-to-dialog map and reads every General register on pages 32 to 34. It
    ''' writes one row per mapped dialog field, then formats, sorts and saves the workbook under the
    ''' program's own folder (the assembly's Location), using a timestamped name.
    ''' </summary>
    Private Sub GenerateSummary()
        ' One counter serves two loops that run one after the other: first over the GroupArrays
        ' rows while the dictionary is built, then over the regArrays rows while the sheet is
        ' written. The loops never nest, so sharing it does not disturb either one.
        Dim i As Integer
        ' While the dictionary is built this holds the open list for the current register name.
        ' During the write loop it is pointed at the list stored in DictGroup for the register
        ' being written. It has no value until the first GroupArrays row creates one.
        Dim list As List(Of List(Of String))
        ' A new List is made for each GroupArrays row. Stored pairs therefore never share storage,
        ' and changing one entry cannot affect another.
        Dim item As List(Of String)
        ' "" means no group has started yet, so no register name in GroupArrays may be empty.
        Dim preGroup As String = ""
        ' One RegisterClass is reused for every row. Every field used by the read and the decoder
        ' must be overwritten on each pass, or it carries over from the previous register.
        Dim r As New RegisterClass("", 32, 0, 0, 0, 0, "RW_2", 0, "", False, 0.0, 0.0, 0.0, 0.0, "", "")
        ' Raw register content returned by GetRegisterValue for the current row. It is formatted
        ' into column H as hex and also handed to the decoder for column D.
        Dim value As Integer
        ' Page number text for column F, built from r.Page.
        Dim val1 As String
        ' Raw value text for column H.
        Dim val2 As String
        ' Decoded value text for column D. It comes from SequoiaRegisterDecoder and is written
        ' exactly as returned.
        Dim val3 As String
        ' Address and bit-range text for column G. It is rebuilt for every register that passes
        ' the filters, before the register is read.
        Dim OS As String
        ' Declared once and assigned just before each row is written. It always holds the label of
        ' the row currently being written.
        Dim sCustomer As String
        ' Indexed by the page index from column 2 of regArrays: 0 is Loop A, 1 is Loop B, 2 is
        ' Common. Any other index throws IndexOutOfRangeException.
        Dim Loops() As String = {"Loop A", "Loop B", "Common"}
        ' Dialog path of the field being written. It goes into column A and is the only input to
        ' the two Current Balance tests in the row filter.
        Dim FootPrint As String
        ' Phase counts are read once, before the loop. They are used only to drop Loop B and
        ' Current Balance rows in the filter below.
        Dim lpAPhase As Integer = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_NPH_MAX)
        ' Read with the same group and device indexes as every per-register read in the loop, so
        ' both phase counts describe the device being summarized. A count of 0 here removes all
        ' rows whose page index maps to Loop B.
        Dim lpBPhase As Integer = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_MAX)
        ' Output folder, derived from the running assembly's path.
        Dim strPath As String
        ' Timestamp suffix, built once. Every part comes from separate Now calls, so a second
        ' boundary crossed between calls can mix values from two moments.
        Dim str1 As String
        ' Full output path handed to SaveAs.
        Dim strPath1 As String

        ' Workbook created in the new Excel instance. It is filled, sorted and then saved under
        ' strPath1.
        Dim wb As Microsoft.Office.Interop.Excel.Workbook
        ' The single worksheet that receives the header, the data rows, the formatting, the filter
        ' and the sort.
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet
        ' Last worksheet row written. It starts at header row 1 and is incremented before each
        ' write, so data begins at row 2. After the loop it bounds the border, filter and sort
        ' ranges.
        Dim nCount As Integer = 1
        ' Data rows only, from row 2 down to nCount. It is used to select and sort without moving
        ' the header.
        Dim rangeIndex As Microsoft.Office.Interop.Excel.Range
        ' GetDirectoryName removes the file name from the assembly's full path and leaves its
        ' folder. SaveAs later writes into that folder, so the folder must be writable by the user
        ' running the program.
        strPath = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
        ' The suffix has the form " yyyy_MMdd_HHmmss" with a leading space, so the file name holds
        ' "Config_Summary_ " followed by the stamp. Two runs in the same second produce the same
        ' name.
        str1 = " " & Now.Year.ToString & "_" & Now.Month.ToString.PadLeft(2, "0") & Now.Day.ToString.PadLeft(2, "0") & "_" & _
                Now.Hour.ToString.PadLeft(2, "0") & Now.Minute.ToString.PadLeft(2, "0") & Now.Second.ToString.PadLeft(2, "0")
        ' The folder and file name are joined with a backslash, and the extension .xlsx is part of
        ' the string itself. The result has the pattern <folder>\Config_Summary_
        ' yyyy_MMdd_HHmmss.xlsx, with the space from str1 placed after the underscore.
        strPath1 = strPath & "\Config_Summary_" & str1 & ".xlsx"
        ' Creating Excel.Application through COM starts a separate Excel process. It stays
        ' invisible until Visible is set, which happens only in Button1_Click after the save, so
        ' the user never sees the sheet while it is being filled.
        xlApp = New Microsoft.Office.Interop.Excel.Application
        ' Workbooks.Add with no template argument creates a new blank workbook with Excel's
        ' default sheets. One of those must be the Sheet1 looked up next.
        wb = xlApp.Workbooks.Add
        ' Looks up the default sheet by name, so the new workbook must contain a sheet called
        ' Sheet1. The lookup ignores case.
        ws = wb.Sheets("sheet1")

        ' Text format is set before any write so page, address, raw and decoded strings stay
        ' exactly as written and Excel does not convert them to numbers.
        ws("A:H").NumberFormat = "@"

        ' The header row fixes the column order that every data row follows: dialog path, loop,
        ' field label, decoded value, register name, page, address with bit range, and raw data.
        ws("A1").Value() = "Dialog Name"
        ws("B1").Value() = "Loop"
        ws("C1").Value() = "Dialog Field Name"
        ws("D1").Value() = "Dialog Field Value"
        ' Columns E to H identify the register and its raw content. When one register maps to
        ' several dialog fields, these four cells repeat on each of its rows while A to D differ.
        ws("E1").Value() = "Register"
        ws("F1").Value() = "Page"
        ws("G1").Value() = "Address"
        ws("H1").Value() = "Data"

        'Generating dictionary
        For i = 0 To GroupArrays.GetUpperBound(0)
            ' All rows of one register must be adjacent in GroupArrays. A new name flushes the
            ' previous list into DictGroup, so a name that reappears after another name makes
            ' Dictionary.Add throw ArgumentException.
            If GroupArrays(i, 0) <> preGroup Then
                ' Skipped on the first GroupArrays row. At that point nothing has been collected
                ' yet, and adding a "" key would put an empty group in the dictionary.
                If preGroup <> "" Then
                    ' list is always set here, because preGroup is non-empty only after a list has
                    ' been created for it.
                    DictGroup.Add(preGroup, list)
                End If
                ' Records the new name so the following rows can be compared with it. The current
                ' row becomes the first path and label pair of its list.
                preGroup = GroupArrays(i, 0)
                ' Each item holds exactly two strings: the dialog path at index 0 and the field
                ' label at index 1, read back by those indexes below.
                list = New List(Of List(Of String))
                ' First pair of the new group: dialog path from column 1, field label from column
                ' 2.
                item = New List(Of String)
                item.Add(GroupArrays(i, 1))
                item.Add(GroupArrays(i, 2))
                list.Add(item)
            Else
                ' Reached when a row repeats the register name of the row before it. The pair is
                ' appended to the open list, so that register maps to more than one dialog field
                ' and produces more than one spreadsheet row.
                item = New List(Of String)
                item.Add(GroupArrays(i, 1))
                item.Add(GroupArrays(i, 2))
                list.Add(item)
            End If
        Next
        ' The last run of names is never flushed inside the loop, so it is added here. If
        ' GroupArrays is empty, preGroup stays "" and nothing is added.
        If preGroup <> "" AndAlso Not DictGroup.ContainsKey(preGroup) Then
            ' Stores the list that was still open when the loop ended, keyed by the last register
            ' name in GroupArrays.
            DictGroup.Add(preGroup, list)
        End If

        ' The row count assumes exactly 16 columns per row of regArrays. Length / 16 is a Double,
        ' so 800 elements give rows 0 to 49. The columns read below are 0 to 5 and 9 to 15.
        For i = 0 To (regArrays.Length / 16) - 1
            ' CByte throws on a page string that is not numeric or lies outside 0 to 255.
            r.Page = CByte(regArrays(i, 1))
            ' Only pages 32 to 34 are summarized. This And evaluates both sides.
            If r.Page >= 32 And r.Page <= 34 Then
                ' Customer tag from column 15, taken before the tag test below. The decoder call
                ' later sees it as part of r.
                r.Customer = regArrays(i, 15)
                ' Only rows tagged General or General_B are summarized; rows for other customers
                ' are left out.
                If r.Customer = "General" Or r.Customer = "General_B" Then
                    ' From here preGroup holds the current register name; its grouping role ended
                    ' when the dictionary was built.
                    preGroup = regArrays(i, 0)   'register
                    ' A register passes when the board customer is Torritix or the register is not
                    ' in the Torritix list. That list is kept apart from the dialog column of
                    ' GroupArrays: lp0_kavp maps to Output Settings\Loop A\Vout, yet it is still
                    ' left out for other customers.
                    If (GlobalVariables.Board.Customer = "Torritix") Or _
                        ((GlobalVariables.Board.Customer <> "Torritix") And IsTorritixRegister(preGroup) = False) Then
                        ' Page index 0, 1 or 2 picks "Loop A", "Loop B" or "Common" from Loops.
                        ' The value feeds column B and the Loop B phase filter.
                        r.PageIndex = CInt(regArrays(i, 2))
                        ' CByte throws on an address outside 0 to 255 or on text that is not
                        ' numeric. Hex below prints the value without padding.
                        r.Address = CByte(regArrays(i, 3))  'Address
                        ' Register name stored in r so the read and the decoder see the current
                        ' register, not the previous one.
                        r.Register = regArrays(i, 0)        'description
                        ' Lowest bit of the field. Together with Length it gives the bit range in
                        ' column G and is available to the read and the decoder through r.
                        r.Start = CInt(regArrays(i, 4))    'start
                        ' Field width in bits. The top bit shown in column G is Start + Length -
                        ' 1, so a one-bit field at bit 3 shows "[3:3]".
                        r.Length = CInt(regArrays(i, 5))   'length
                        ' CBool converts the table text to Boolean. This must happen every pass,
                        ' because r is shared across registers.
                        r.Signed = CBool(regArrays(i, 9))  'Signed
                        ' CSng, used here and on the next three lines, parses with the current
                        ' culture. The table's number text must therefore use the decimal
                        ' separator of that culture.
                        r.Delta = CSng(regArrays(i, 10))
                        r.Offset = CSng(regArrays(i, 11))
                        r.Max = CSng(regArrays(i, 12))
                        r.Min = CSng(regArrays(i, 13))
                        ' Unit text is copied as is, with no conversion.
                        r.Unit = regArrays(i, 14)
                        ' preGroup is the key for the DictGroup lookup and also the text written
                        ' to column E.
                        preGroup = regArrays(i, 0)

                        ' Address and bit field, high bit first: address 26, Start 4 and Length 3
                        ' give "0x1A [6:4]". The address is not zero-padded, so address 5 gives
                        ' "0x5".
                        OS = "0x" & Hex(r.Address) & " [" & (r.Start + r.Length - 1).ToString & ":" & r.Start.ToString & "]"
                        ' Every register that passes the page, customer and Torritix checks is
                        ' read, even one with no GroupArrays entry, which then produces no row.
                        value = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, r)
                        ' Pages are 32 to 34 here, so this is always "0x20" to "0x22".
                        val1 = "0x" & Hex(r.Page).PadLeft(2, "0")
                        ' Not padded: 0 gives "0x0". A negative Integer gives eight hex digits, so
                        ' -1 gives "0xFFFFFFFF".
                        val2 = "0x" & Hex(value)
                        ' The decoder receives the shared r with every field set above for this
                        ' register, plus the raw value. Whatever text it returns goes to column D
                        ' unchanged.
                        val3 = SequoiaModule.SequoiaRegisterDecoder(r, value)
                        ' A register that passed every filter but has no GroupArrays entry has
                        ' already been read, but it writes nothing.
                        If DictGroup.ContainsKey(preGroup) = True Then
                            ' Item returns the stored List object itself. The loop below only
                            ' reads it, so the dictionary is left unchanged for later registers.
                            list = DictGroup.Item(preGroup)
                            ' One spreadsheet row is written for each dialog field mapped to this
                            ' register. These rows share the same register, page, address and
                            ' values.
                            For iLoop As Integer = 0 To list.Count - 1
                                ' Index 0 of each pair is the dialog path, one or more levels
                                ' joined by "\". It is compared as whole text in the filter below.
                                FootPrint = list(iLoop)(0)
                                ' And binds tighter than Or. A row is dropped when the register's
                                ' page belongs to Loop B and Loop B has no phases, or when the
                                ' dialog is Current Balance of a loop with at most one phase. The
                                ' first test uses the page's loop; the other two compare the
                                ' dialog path text, which must match GroupArrays exactly. Example:
                                ' lpAPhase 1 and lpBPhase 0 drop every Loop B row and every
                                ' Current Balance\Loop A row.
                                If Not (Loops(r.PageIndex) = "Loop B" And lpBPhase = 0 Or _
                                    ((FootPrint = "Current Balance\Loop A") And lpAPhase <= 1) Or _
                                    ((FootPrint = "Current Balance\Loop B") And lpBPhase <= 1)) Then

                                    ' sCustomer receives the dialog field label for column C.
                                    sCustomer = list(iLoop)(1)
                                    ' The increment comes first, so the first data row is 2 and
                                    ' the header in row 1 stays intact.
                                    nCount = nCount + 1
                                    ' Each cell is addressed by column letter plus row number. For
                                    ' nCount 5 this gives "A5". All eight writes of one row use
                                    ' the same nCount, so the row's cells stay aligned.
                                    ws("A" & LTrim(nCount.ToString())).Value() = FootPrint     'Write the dialog name to the worksheet
                                    ws("B" & LTrim(nCount.ToString())).Value() = Loops(r.PageIndex)     'Write the Loop to the worksheet
                                    ws("C" & LTrim(nCount.ToString())).Value() = sCustomer     'Write the dialog field name to the worksheet
                                    ' The decoded text lands in a column already formatted as
                                    ' text, so a decoded result that looks like a number stays a
                                    ' string.
                                    ws("D" & LTrim(nCount.ToString())).Value() = val3   'Write the decoded value to the worksheet
                                    ws("E" & LTrim(nCount.ToString())).Value() = preGroup   'Write the register name to the worksheet
                                    ' Page text such as "0x21", stored as text because of the
                                    ' earlier column format.
                                    ws("F" & LTrim(nCount.ToString())).Value() = val1     'Write the register page number to the worksheet
                                    ' Bit-field text built before the read, for example "0x1A
                                    ' [6:4]". It is the same for every row written for this
                                    ' register.
                                    ws("G" & LTrim(nCount.ToString())).Value() = OS     'Write the register address to the worksheet
                                    ' Raw value in hex without padding, so equal values in
                                    ' different rows always show identical text.
                                    ws("H" & LTrim(nCount.ToString())).Value() = val2     'Write the register value to the worksheet
                                End If
                            Next
                        End If
                    End If
                End If
            End If
        Next
        ' EntireColumn turns the header cells into whole columns A to H. Widths are fitted to the
        ' header and data written so far, before alignment and bold are applied.
        ws("A1:H1").EntireColumn.AutoFit()  'Autofit columns

        ' Moves the selection to A1. The later rangeIndex.Select replaces it, so the data rows are
        ' what appears selected when Excel is shown.
        ws("A1").Select()
        ' Vertical centering applies to whole columns A to H, including rows beyond nCount.
        ws("A:H").VerticalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
        ' Horizontal centering, also on whole columns, so every cell in the header and data rows
        ' is centered.
        ws("A:H").HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
        ' Only the header row is bold, which is how it stays distinct after the data rows below it
        ' are sorted.
        ws("A1:H1").Font.Bold = True    'Bold the Field name
        ' Borders cover the header and data rows, 1 through nCount.
        ws("A1:H" & LTrim(nCount.ToString())).Cells.Borders.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
        ' The text format is applied again to whole columns A to H after the writes and
        ' formatting. It matches the format set before the first write.
        ws("A:H").NumberFormat = "@"
        ' Field 1 with no criteria keeps every row visible; the call only adds drop-down buttons
        ' to the header cells.
        ws("A1:H" & LTrim(nCount.ToString())).AutoFilter(1, , Microsoft.Office.Interop.Excel.XlAutoFilterOperator.xlAnd, , True)
        ' The range starts at row 2 so the sort leaves the header row in place.
        rangeIndex = ws("A2:H" & LTrim(nCount.ToString()))
        ' Selects the data block that is about to be sorted. This selection is still there when
        ' the saved workbook is shown.
        rangeIndex.Select()
        ' The key is relative to rangeIndex, so "A2" here is sheet cell A3; only its column, A,
        ' matters. Only Key1 is passed, so rows are ordered by dialog name alone, and Order2 and
        ' Order3 have no key to apply to. xlNo fits rangeIndex, which starts below the header.
        rangeIndex.Sort(rangeIndex.Range("A2"), Microsoft.Office.Interop.Excel.XlSortOrder.xlAscending, , , Microsoft.Office.Interop.Excel.XlSortOrder.xlAscending, , Microsoft.Office.Interop.Excel.XlSortOrder.xlAscending, _
                        Microsoft.Office.Interop.Excel.XlYesNoGuess.xlNo, , , Microsoft.Office.Interop.Excel.XlSortOrientation.xlSortColumns, Microsoft.Office.Interop.Excel.XlSortMethod.xlPinYin, Microsoft.Office.Interop.Excel.XlSortDataOption.xlSortNormal, Microsoft.Office.Interop.Excel.XlSortDataOption.xlSortNormal, Microsoft.Office.Interop.Excel.XlSortDataOption.xlSortNormal)
        ' Excel prompts are turned off before SaveAs, so an existing file of the same name is
        ' replaced without asking.
        xlApp.Application.DisplayAlerts = False
        ' SaveAs writes to the full path built earlier. The workbook stays open in xlApp
        ' afterwards, so the same sheet is what the user sees when Button1_Click sets Visible.
        wb.SaveAs(strPath1)  'Save file as xlsx format
        ' Re-enabled only after a successful save. If any earlier step throws, this line is not
        ' reached and OK stays disabled.
        btnOK.Enabled = True
    End Sub

    ''' <summary>
    ''' Exact, case-sensitive match against register names as they appear in column 0 of regArrays.
    ''' </summary>
    Private Function IsTorritixRegister(ByVal register As String) As Boolean
        ' Register names left out of the summary when the board customer is not Torritix. The list
        ' is rebuilt on every call. Names must match column 0 of regArrays character for character
        ' to be found.
        Dim TorritixRegs() As String = {"lp0_loadline_scale", "lp1_loadline_scale", "drid_meas_en", "drid_sel", "dcr_tcomp_alt", "apc_alt", _
                                    "ioffset_alt", "dr_nl_knee_alt", "dr_nl_gain_alt", "lp0_kavp", "lp1_kavp", "dr_nl_knee_alt_lp1", _
                                    "dr_nl_gain_altLlp1", "dcr_tcomp_alt_lp1", "apc_alt_lp1", "ioffset_alt_lp1", "imon_pad_sel", _
                                    "imon_flip", "imon_drive_en"}
        ' Array.IndexOf returns -1 when no element equals the argument. For example, "lp0_kavp" is
        ' found at index 9, which gives True, while "LP0_KAVP" is not found and gives False.
        If Array.IndexOf(TorritixRegs, register) <> -1 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The Handles clause ties this method to btnOK's Click event despite its name. It is the only
    ''' path that fills the workbook and shows Excel.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The label text is the only progress feedback. Because the work that follows blocks the
        ' UI thread, the text may not be painted before the work ends.
        Label1.Text = "Processing ...please wait"
        ' Cancel is disabled first, so the form cannot be closed through that button while the
        ' sheet is being built.
        btnCancel.Enabled = False
        ' Disabling OK blocks a second click on the same form instance. A second GenerateSummary
        ' would call DictGroup.Add with keys that already exist, and would also start another
        ' Excel instance.
        btnOK.Enabled = False
        ' GenerateSummary runs on the UI thread, so the form does not repaint until it returns.
        ' Nothing here catches an exception from it; on failure both buttons stay disabled and
        ' Excel is not made visible.
        GenerateSummary()
        ' Excel stays hidden while the sheet is built and is shown only after the save. It stays
        ' open after this form closes.
        xlApp.Visible = True
        ' Closes the dialog. xlApp is never told to quit, so the Excel process and the saved
        ' workbook stay open for the user after the form is gone.
        Close()
    End Sub

    ''' <summary>
    ''' Closes without starting Excel, so xlApp stays Nothing.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Only closes the form. No register is read and no file is written on this path.
        Close()
    End Sub
End Class
