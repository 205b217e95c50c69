' Compares two register configurations of a single device and reports them in an Excel worksheet.
' Each configuration is held in a 12-by-256 grid of four-hex-digit words indexed by page slot and
' register address; the Load handler zero-fills both grids, and LoadConfig1 or LoadConfig2 refills
' one through LoadDeviceFile from a one-device .xsf file. On OK, CompareConfigFiles groups
' GroupArrays into DictGroup, walks the register table, pulls each field from both grids with
' GetConfigValue and decodes it with SequoiaComparatorDecoder. Rows with differing raw values are
' highlighted, the sheet is sorted, filtered and saved, and btnOK_Click then shows Excel.
Imports System
Imports System.Runtime.InteropServices

''' <summary>
''' All comparison state lives in form fields shared by the handlers: the two grids, the
''' deviceFileLoaded flag and the Excel instance. btnOK_Click decides whether both sides are ready
''' from the two path boxes alone.
''' </summary>
Public Class SequoiaComparatorExcel

    Private WithEvents compareSummary As New List(Of FlickerFreeListView)
    Private WithEvents comparisonTab As New TabControl

    Private config1Name As String
    Private config2Name As String

    ''' <summary>
    ''' Grid for the first configuration: rows 0 to 11 are page slots and columns 0 to 255 register
    ''' addresses, each cell a four-hex-digit word such as "1A2F". LoadDeviceFile puts page 0x20 in
    ''' row 0, 0x21 in row 1, 0x22 in row 2 and any other page in row 6; columns D and E of the
    ''' sheet come from here.
    ''' </summary>
    Private configBuffer1(11, 255) As String
    ''' <summary>
    ''' Second grid, laid out like configBuffer1; LoadConfig2 fills it and columns F and G of the
    ''' sheet are read from it.
    ''' </summary>
    Private configBuffer2(11, 255) As String

    Private configLoaded(1) As Boolean
    Private configAddedtoSets(1) As Boolean
    ' Set by LoadDeviceFile once the whole file has been read into the buffer.
    Private deviceFileLoaded As Boolean

    Private CONFIG_1_INDEX As Integer = 0
    Private CONFIG_2_INDEX As Integer = 1

    Private columnWidthCoefficient(5) As Single

    Private formLoaded As Boolean = False

    Private deviceCompareSets As New List(Of List(Of I2CConfigComapreSet))

    ''' <summary>
    ''' Refers to the same SequoiaRegisterModule.SequoiaRegisterArray as regArrays below; the
    ''' comparison loop reads regArrays.
    ''' </summary>
    Private regMap(,) As String = SequoiaRegisterModule.SequoiaRegisterArray

    ''' <summary>
    ''' Column positions within a row of the register table. CompareConfigFiles reads columns 0 to 5
    ''' and 9 to 15 of each row, some by these names and some by literal numbers, with column 15 as
    ''' the customer tag. REGISTER_NAME_INDEX is also used as column 0 of GroupArrays, DELTA_INDEX
    ''' as a character offset in LoadDeviceFile, and OFFSET_INDEX (11) as the last page slot of the
    ''' grids.
    ''' </summary>
    Private Const REGISTER_NAME_INDEX As Integer = 0
    Private Const PAGE_INDEX As Integer = 1
    Private Const PAGEINDEX_INDEX As Integer = 2
    Private Const ADDRESS_INDEX As Integer = 3
    Private Const START_INDEX As Integer = 4
    Private Const LENGTH_INDEX As Integer = 5
    Private Const SIGNED_INDEX As Integer = 9
    Private Const DELTA_INDEX As Integer = 10
    Private Const OFFSET_INDEX As Integer = 11
    Private Const MAX_INDEX As Integer = 12
    Private Const MIN_INDEX As Integer = 13
    Private Const UNIT_INDEX As Integer = 14

    ''' <summary>
    ''' The Windows WM_QUIT message code, 0x12, a value for the PostMessage declaration below.
    ''' </summary>
    Const WM_QUIT As Integer = &H12


    ''' <summary>
    ''' Maps a register name to its list of [dialog path, field label] pairs. CompareConfigFiles
    ''' fills it from GroupArrays at the start of a comparison and never clears it, so it only holds
    ''' the data of the one comparison the form runs before closing.
    ''' </summary>
    Dim DictGroup As New Dictionary(Of String, List(Of List(Of String)))

    ''' <summary>
    ''' The register table walked by CompareConfigFiles, one row per register field. Its row count
    ''' is taken as Length / 16, so each row is treated as having 16 columns.
    ''' </summary>
    Dim regArrays(,) As String = SequoiaRegisterModule.SequoiaRegisterArray

    ''' <summary>
    ''' Excel instance created by CompareConfigFiles; btnOK_Click makes it visible after the
    ''' workbook is saved, and nothing in this form closes or quits it.
    ''' </summary>
    Dim xlApp As Microsoft.Office.Interop.Excel.Application

    ''' <summary>
    ''' Places each register name on the configuration dialogs: column 0 the register name, column 1
    ''' a backslash-separated dialog path written as the sheet's Dialog Name, column 2 the field
    ''' label. A name listed here yields one sheet row per entry whether or not the two values
    ''' differ; a name missing from it is written only when the values differ, under
    ''' "zMiscellaneous". Entries with the same name must sit next to each other, because grouping
    ''' works on runs.
    ''' </summary>
    Dim GroupArrays As String(,) = {{"alt_vboot_en", "SVID\MISC", "Enabled Vboot is 0.8V when VADDR is tied to GND"},
{"apc_alt", "Torritix", "Isen gain:"},
{"apc_alt_lp1", "Torritix", "Isen gain: - Loop B"},
{"atsen_meas_en", "Temp Settings", "TSEN1 Sense Method"},
{"atsen_temp_source_type", "Temp Settings", "TSEN1 Sense Method"},
{"atsen_temp_trim", "Temp Settings", "Temp Offset - TSEN1"},
{"auto_ph_detect_en", "Phase and Frequency", "Enable Auto Phase Detect"},
{"btsen_meas_en", "Temp Settings", "TSEN2 Sense Method"},
{"btsen_temp_source_type", "Temp Settings", "TSEN2 Sense Method"},
{"btsen_temp_trim", "Temp Settings", "Temp Offset - TSEN2"},
{"capability", "SVID\SVID Address and Input Power Sensor", "Capability (06h) (1 byte) (in HEX)"},
{"ch1_apc", "Current Sense\Loop A", "Isen Gain"},
{"ch1_ioffset", "Current Sense\Channel Ioffset", "Phase 1 Ioffset - Loop A"},
{"ch2_apc", "Current Sense\Loop A", "Isen Gain"},
{"ch2_ioffset", "Current Sense\Channel Ioffset", "Phase 2 Ioffset - Loop A"},
{"ch3_apc", "Current Sense\Loop A", "Isen Gain"},
{"ch3_ioffset", "Current Sense\Channel Ioffset", "Phase 3 Ioffset - Loop A"},
{"ch4_apc", "Current Sense\Loop A", "Isen Gain"},
{"ch4_ioffset", "Current Sense\Channel Ioffset", "Phase 4 Ioffset - Loop A"},
{"ch5_apc", "Current Sense\Loop A", "Isen Gain"},
{"ch5_ioffset", "Current Sense\Channel Ioffset", "Phase 5 Ioffset - Loop A"},
{"ch6_apc", "Current Sense\Loop A", "Isen Gain"},
{"ch6_ioffset", "Current Sense\Channel Ioffset", "Phase 6 Ioffset - Loop A"},
{"ch7_apc", "Current Sense\Loop A", "Isen Gain"},
{"ch7_ioffset", "Current Sense\Channel Ioffset", "Phase 7 Ioffset - Loop A"},
{"ch8_apc", "Current Sense\Loop A", "Isen Gain"},
{"ch8_ioffset", "Current Sense\Channel Ioffset", "Phase 8 Ioffset - Loop A"},
{"config_delay", "On/Off Settings\Loop A", "Config delay"},
{"dcr_tcomp_alt", "Torritix", "Isen Gain TC"},
{"dcr_tcomp_alt_lp1", "Torritix", "Isen Gain TC - Loop B"},
{"decay_exit_ps", "Nonlinear\Loop A\DVID", "PowerState After Decay"},
{"dr_nl_gain", "Current Sense\Loop A", "Gain Adjust"},
{"dr_nl_gain_alt", "Torritix", "Gain adjust"},
{"dr_nl_gain_lp1", "Current Sense\Loop B", "Gain Adjust"},
{"dr_nl_knee", "Current Sense\Loop A", "Condition"},
{"dr_nl_knee_alt", "Torritix", "Condition"},
{"dr_nl_knee_alt_lp1", "Torritix", "Condition - Loop B"},
{"dr_nl_knee_lp1", "Current Sense\Loop B", "Condition"},
{"drid_meas_en", "Torritix", "Enabled Driver ID function"},
{"drid_sel", "Torritix", "0V (ID=1)"},
{"driver_hiz_type_sel", "Misc\Driver", "Controller PWM Tri-state type"},
{"driver_id_en", "Torritix", "Enabled Driver ID function"},
{"fast_num_avg", "Telemetry\Filter", "Filter - Input"},
{"fault1_drive_en", "Multi Function\Pin Settings", "Drive - MP_FAULT1"},
{"fault1_flip", "Multi Function\Pin Settings", "Polarity - MP_FAULT1"},
{"fault1_mask_15_0", "Multi Function\Fault Signal", "Signal Mapping - Fault 1"},
{"fault1_mask_29_16", "Multi Function\Fault Signal", "Signal Mapping - Fault 1"},
{"fault1_mask_lp", "Multi Function\Fault Signal", "Loop A selected - Fault 1"},
{"fault1_pad_sel", "Multi Function\Pin Settings", "Function - MP_FAULT1"},
{"fault1_sel", "Multi Function\Fault Signal", "Persistence - Fault 1"},
{"fault2_drive_en", "Multi Function\Pin Settings", "Drive - MP_FAULT2"},
{"fault2_flip", "Multi Function\Pin Settings", "Polarity - MP_FAULT2"},
{"fault2_mask_15_0", "Multi Function\Fault Signal", "Signal Mapping - Fault 2"},
{"fault2_mask_29_16", "Multi Function\Fault Signal", "Signal Mapping - Fault 2"},
{"fault2_mask_lp", "Multi Function\Fault Signal", "Loop A selected - Fault 2"},
{"fault2_pad_sel", "Multi Function\Pin Settings", "Function - MP_FAULT2"},
{"fault2_sel", "Multi Function\Fault Signal", "Persistence - Fault 2"},
{"gig_pwm_fan_imax", "Norrano", "Max Current"},
{"gig_pwm_fan_sel", "Norrano", "Fan Frequency"},
{"gig_pwm_fan_ss_en", "Norrano", "30% Duty Cycle during Start Up"},
{"gp0_drive_en", "Multi Function\Pin Settings", "Drive - MP_BVRRDY"},
{"gp0_flip", "Multi Function\Pin Settings", "Polarity - MP_BVRRDY"},
{"gp0_pad_sel", "Multi Function\Pin Settings", "Function - MP_BVRRDY"},
{"gp1_drive_en", "Multi Function\Pin Settings", "Drive - MP_BVREN"},
{"gp1_flip", "Multi Function\Pin Settings", "Polarity - MP_BVREN"},
{"gp1_pad_sel", "Multi Function\Pin Settings", "Function - MP_BVREN"},
{"hiccup_shutdown_mask_15_0", "Input Settings\Vin Sense", "Vin OVP response"},
{"hiccup_shutdown_mask_23_16", "Input Settings\Iin Sense/Input Power", "PwrIn Protection Response"},
{"iin_est_alpha", "Input Settings\Iin Sense/Input Power", "Gain"},
{"iin_est_en", "Input Settings\Iin Sense/Input Power", "Source"},
{"iin_est_offset", "Input Settings\Iin Sense/Input Power", "Offset"},
{"iin_meas_en", "Input Settings\Iin Sense/Input Power", "Source"},
{"iin_pwl_slope", "Input Settings\Iin Sense/Input Power", "Iin Sen Gain"},
{"iin_trim", "Input Settings\Iin Sense/Input Power", "Iin Offset"},
{"imon_drive_en", "Multi Function\Pin Settings", "Drive - MP_IMON"},
{"imon_flip", "Multi Function\Pin Settings", "Polarity - MP_IMON"},
{"imon_pad_sel", "Multi Function\Pin Settings", "Function - MP_IMON"},
{"ioffset_alt", "Torritix", "Ioffset"},
{"ioffset_alt_lp1", "Torritix", "Ioffset - Loop B"},
{"isys_src_sel", "Input Settings\Iin Sense/Input Power", "Source"},
{"loop_mode", "Phase and Frequency", "Bonding Selection"},
{"lot_code", "SVID\MISC", "Lot bode (04h) (1 byte)"},
{"lp0_allcall_sel", "SVID\Loop A\Platform Performances & Identification Register", "All call selection"},
{"lp0_apc_delta_vout_scale", "Current Sense\Loop A", "Isen Gain Adjust by Vout"},
{"lp0_atr_ps1_en", "Power State Transition\Loop A\PS0-PS4", "In PS1 Mode"},
{"lp0_atr_ps2_en", "Power State Transition\Loop A\PS0-PS4", "In PS2 Mode"},
{"lp0_atrh_en", "Nonlinear\Loop A\ATR", "ATRH1 Control"},
{"lp0_atrh1_gain", "Nonlinear\Loop A\ATR", "ATRH1 Control"},
{"lp0_atrh1_ps01_thr", "Nonlinear\Loop A\ATR", "ATRH1 Threshold"},
{"lp0_atrh3_ps01_thr", "Nonlinear\Loop A\ATR", "ATRH2 Threshold"},
{"lp0_atrh3_toff", "Nonlinear\Loop A\ATR", "Off Time"},
{"lp0_atrh3_ton", "Nonlinear\Loop A\ATR", "On Time"},
{"lp0_atrl_en", "Nonlinear\Loop A\ATR", "Control Method"},
{"lp0_atrl_hiz_imin_ph", "Nonlinear\Loop A\ATR", "Min Current for ATRL Hi-Z"},
{"lp0_atrl1_ps01_thr", "Nonlinear\Loop A\ATR", "ATRL Hysteresis"},
{"lp0_atrl2_ps01_thr", "Nonlinear\Loop A\ATR", "ATRL on Threshold"},
{"lp0_atrlz_en", "Nonlinear\Loop A\ATR", "Control Method"},
{"lp0_atrlz_tmin", "Nonlinear\Loop A\ATR", "Min Ton Time for ATRL Hi-Z"},
{"lp0_atrlz_toff", "Nonlinear\Loop A\ATR", "Min Off Time"},
{"lp0_atrlz_ton", "Nonlinear\Loop A\ATR", "Max On Time"},
{"lp0_autophase_startup", "Misc\Driver", "No Start-up if phase is missing when Auto phase detect is enabled - Loop A"},
{"lp0_capability", "SVID\Loop A\Platform Performances & Identification Register", "Capability (06h) (1 byte) (in HEX)"},
{"lp0_dcr_mode", "Current Sense\Loop A", "Current Sense Type"},
{"lp0_dcr_tcomp", "Current Sense\Loop A", "Isen Gain TC"},
{"lp0_decay_offset", "Nonlinear\Loop A\DVID", "Voffset for Decay operation"},
{"lp0_dkavp_pfm", "Power State Transition\Loop A\PFM", "Loadline in PFM"},
{"lp0_doubler_mode_n_cfg", "Phase and Frequency", "Use Doubler Driver - Loop A"},
{"lp0_drfault_en", "Temp Settings", "TSEN1 Sense Method"},
{"lp0_duty_limit", "Phase and Frequency", "Max duty cycle - Loop A"},
{"lp0_dvid_fall_post_hold", "Nonlinear\Loop A\DVID", "Duration for Voffset - NEG"},
{"lp0_dvid_fall_post_offset", "Nonlinear\Loop A\DVID", "Voffset - NEG"},
{"lp0_dvid_k_dn", "Nonlinear\Loop A\DVID", "CAP Current Gain - NEG"},
{"lp0_dvid_k_up", "Nonlinear\Loop A\DVID", "CAP Current Gain - POS"},
{"lp0_dvid_rise_post_hold", "Nonlinear\Loop A\DVID", "Duration for Voffset - POS"},
{"lp0_dvid_rise_post_offset", "Nonlinear\Loop A\DVID", "Voffset - POS"},
{"lp0_dvid_sr_boost", "SVID\Loop A\Platform Performances & Identification Register", "SR-Fast"},
{"lp0_dvid_sr_fast", "SVID\Loop A\Platform Performances & Identification Register", "SR-Fast"},
{"lp0_dvid_sr_fast_ovrclk", "Overclocking\Loop A", "SR-fast (24h)"},
{"lp0_fast_num_avg", "Telemetry\Filter", "Filter - Loop A"},
{"lp0_fatr_atrh_sel", "Nonlinear\Loop A\FATR", "Disabled ATRH"},
{"lp0_fatr_atrli_sel", "Nonlinear\Loop A\FATR", "Dsiabled Int.ATRL"},
{"lp0_fatr_ibal_sel", "Nonlinear\Loop A\FATR", "Switch Ibal  Coefficient"},
{"lp0_fatr_offset_sel", "Nonlinear\Loop A\FATR", "Offset Vout"},
{"lp0_fatr_pd_sel", "Nonlinear\Loop A\FATR", "Disabled Auto Phasing"},
{"lp0_fatr_pid_sel", "Nonlinear\Loop A\FATR", "Adjust PID  Coefficient"},
{"lp0_fatr1_tmax", "Nonlinear\Loop A\FATR", "Min Freq_detector1"},
{"lp0_fatr1_window", "Nonlinear\Loop A\FATR", "Verror Threshold_detector1"},
{"lp0_fatr2_tmax", "Nonlinear\Loop A\FATR", "Min Freq_detector2"},
{"lp0_fatr2_window", "Nonlinear\Loop A\FATR", "Verror Threshold_detector2"},
{"lp0_fsw_hop_blank", "Current Balance\Loop A", "Blank time for condition detector after Fsw change"},
{"lp0_fsw_spectrum_delay", "Overclocking\Loop A", "Fsw spectrum sweep duration"},
{"lp0_fsw_spectrum_en", "Overclocking\Loop A", "Enable Fsw spread spectrum"},
{"lp0_gamer_pin_en", "BRIVERIA", "Enable Gamer Pin - Loop A"},
{"lp0_hc_support", "SVID\Loop A\Platform Performances & Identification Register", "VR13.HC Support (2Ah : b7)"},
{"lp0_hiz_shutdown_en", "On/Off Settings\Loop A", "Hi-Z Shutdown"},
{"lp0_hss_ilimit", "Output Settings\Loop A\Iout Protection", "Threshold - P2CL"},
{"lp0_ibal_ki_index", "Current Balance\Loop A", "Ki"},
{"lp0_ibal_kp", "Current Balance\Loop A", "Kp"},
{"lp0_ibal_kp_fatr", "Nonlinear\Loop A\FATR", "FATR Ibal Kp"},
{"lp0_ibal_nfsw_cycle_detect", "Current Balance\Loop A", "Current Imbalance Detection Duration"},
{"lp0_ibal_offset_pct_ph2", "Current Balance\Loop A", "Ph2"},
{"lp0_ibal_offset_pct_ph3", "Current Balance\Loop A", "Ph3"},
{"lp0_ibal_offset_pct_ph4", "Current Balance\Loop A", "Ph4"},
{"lp0_ibal_offset_pct_ph5", "Current Balance\Loop A", "Ph5"},
{"lp0_ibal_offset_pct_ph6", "Current Balance\Loop A", "Ph6"},
{"lp0_ibal_offset_pct_ph7", "Current Balance\Loop A", "Ph7"},
{"lp0_ibal_offset_pct_ph8", "Current Balance\Loop A", "Ph8"},
{"lp0_ibal_osrate_delta", "Current Balance\Loop A", "New Fsw"},
{"lp0_icc_max", "SVID\Loop A\Platform Performances & Identification Register", "ICC Max"},
{"lp0_icc_max_add", "SVID\Loop A\Platform Performances & Identification Register", "ICC Max Add (50h)"},
{"lp0_icc_max_ovrclk", "SVID\Loop A\Platform Performances & Identification Register", "ICC Max"},
{"lp0_icur_scale", "SVID\Loop A\Platform Performances & Identification Register", "Iout scaling"},
{"lp0_ioffset_delta_vout_scale", "Current Sense\Loop A", "Ioffset Adjust by Vout"},
{"lp0_ioffset_ps0", "Current Sense\Ioffset Calibration", "Total PS0 - Loop A_reg"},
{"lp0_ioffset_ps1", "Current Sense\Ioffset Calibration", "Total PS1 - Loop A_reg"},
{"lp0_ioffset_ps2", "Current Sense\Ioffset Calibration", "Total PS2 - Loop A_reg"},
{"lp0_ioffset_ps3", "Current Sense\Ioffset Calibration", "Total PS3 - Loop A_reg"},
{"lp0_iph_imbalance_thr", "Current Balance\Loop A", "Current Imbalance Threshold"},
{"lp0_k_dvid_esr_dn", "Nonlinear\Loop A\DVID", "ESR Voltage Gain - NEG"},
{"lp0_k_dvid_esr_up", "Nonlinear\Loop A\DVID", "ESR Voltage Gain - POS"},
{"lp0_kavp", "Output Settings\Loop A\Vout", "Slope"},
{"lp0_kavp_ovrclk", "Overclocking\Loop A", "Lodline in Overclocking Mode"},
{"lp0_kd_delta_fatr", "Nonlinear\Loop A\FATR", "Kd"},
{"lp0_kd_index_1ph", "Feedback Loop\Loop A\PID", "Kd"},
{"lp0_kfp_slow_index", "Telemetry\Filter", "Slow Telemetry Filter - Loop A"},
{"lp0_kfp1_delta_fatr", "Nonlinear\Loop A\FATR", "Kfp1"},
{"lp0_kfp1_index_1ph", "Feedback Loop\Loop A\PID", "Kfp1"},
{"lp0_kfp2_avp", "Nonlinear\Loop A\Non-Linear Ki/AC Loadline", "Kp_AVP_F2"},
{"lp0_kfp2_delta_fatr", "Nonlinear\Loop A\FATR", "Kfp2"},
{"lp0_kfp2_index_1ph", "Feedback Loop\Loop A\PID", "Kfp2"},
{"lp0_ki_delta_atrl", "Nonlinear\Loop A\ATR", "Ki (ATRL)"},
{"lp0_ki_delta_nl_neg", "Nonlinear\Loop A\Non-Linear Ki/AC Loadline", "Ki-NEG"},
{"lp0_ki_delta_nl_neg_thr", "Nonlinear\Loop A\Non-Linear Ki/AC Loadline", "Negative Verror"},
{"lp0_ki_delta_nl_pos", "Nonlinear\Loop A\Non-Linear Ki/AC Loadline", "Ki-POS"},
{"lp0_ki_delta_nl_pos_thr", "Nonlinear\Loop A\Non-Linear Ki/AC Loadline", "Positive Verror"},
{"lp0_ki_index_1ph", "Feedback Loop\Loop A\PID", "Ki"},
{"lp0_klow_avp", "Nonlinear\Loop A\Non-Linear Ki/AC Loadline", "AC Loadline"},
{"lp0_kmid_avp", "Nonlinear\Loop A\Non-Linear Ki/AC Loadline", "AC Loadline"},
{"lp0_kp_avp_delta_atr", "Nonlinear\Loop A\ATR", "ATR Kp(AVP)"},
{"lp0_kp_avp_index_1ph", "Feedback Loop\Loop A\PID", "Kp(AVP)"},
{"lp0_kp_avp_index_pfm", "Power State Transition\Loop A\PFM", "Kp(AVP)"},
{"lp0_kp_delta_fatr", "Nonlinear\Loop A\FATR", "Kp"},
{"lp0_kp_esr_index", "Nonlinear\Loop A\DVID", "ESR Compensation Index"},
{"lp0_kp_ff_lpf", "Feedback Loop\Loop A\PID", "FeedForward Kp"},
{"lp0_kp_index_1ph", "Feedback Loop\Loop A\PID", "Kp"},
{"lp0_kpid_delta_ss", "Feedback Loop\Loop A\Soft Start", "PID reduction"},
{"lp0_kslope_corr", "Current Sense\Loop A", "Isen Gain"},
{"lp0_kslope_didv", "Current Sense\Loop A", "Isen Gain"},
{"lp0_kslope_didv_smallL", "Current Sense\Loop A", "Isen Gain"},
{"lp0_ktrack_hiz", "Current Sense\Loop A", "PowerStage"},
{"lp0_ktrack_off", "Current Sense\Loop A", "PowerStage"},
{"lp0_ktrack_on", "Current Sense\Loop A", "PowerStage"},
{"lp0_ktrack_tr", "Current Sense\Loop A", "PowerStage"},
{"lp0_l_div_tclk", "Feedback Loop\Loop A\Model", "L"},
{"lp0_loadline_scale", "Torritix", "Scaling_Config - Loop A"},
{"lp0_manual_vid_clamp_en", "Overclocking\Loop A", "Manual min VID type"},
{"lp0_manual_vid_type", "Overclocking\Loop A", "Manual VID type"},
{"lp0_max_osrate_delta", "Overclocking\Loop A", "Max delta Fsw for Fsw spread spectrum"},
{"lp0_mult_vr_conf_otp", "SVID\Loop A\Platform Performances & Identification Register", "b0: when set VID 0.0V"},
{"lp0_ncl_en", "Output Settings\Loop A\Iout Protection", "NCP Enabled"},
{"lp0_ncl_ilimit", "Output Settings\Loop A\Iout Protection", "Threshold - NCL"},
{"lp0_ncl_tmin", "Output Settings\Loop A\Iout Protection", "Min Hi-Z For NCP"},
{"lp0_negvren_act_otp", "On/Off Settings\Loop A", "Hi-Z Shutdown"},
{"lp0_nph_max", "Phase and Frequency", "Maximum - Loop A"},
{"lp0_nph_ps0_max", "Phase and Frequency", "PS0 State - Loop A"},
{"lp0_nph_ps1_max", "Phase and Frequency", "PS1 State - Loop A"},
{"lp0_nph_ps2_max", "Phase and Frequency", "PS2 State - Loop A"},
{"lp0_nph_ps3_max", "Phase and Frequency", "PS3 State - Loop A"},
{"lp0_oc_iout_telem_scale", "Overclocking\Loop A", "Iout Scaling in Overclocking Mode"},
{"lp0_oc_temp_telem_scale", "Overclocking\Loop A", "Temp Scaling in Overclocking Mode"},
{"lp0_oc_vmax", "Overclocking\Loop A", "Max Vout in Overclocking Mode"},
{"lp0_ocp_iph_avg_delta_ps0_auto", "Output Settings\Loop A\Iout Protection", "Threshold - Avg"},
{"lp0_ocp_iph_fsw_ps0_auto", "Output Settings\Loop A\Iout Protection", "Threshold - Inst."},
{"lp0_ocp_iph_warn_delta_ps0_auto", "Output Settings\Loop A\Iout Protection", "Threshold - Warning"},
{"lp0_ocp_itot_avg_ps0", "Phase and Frequency", "Maximum - Loop A"},
{"lp0_ocp_itot_fsw_ps0", "Phase and Frequency", "Maximum - Loop A"},
{"lp0_ocp_itot_warn_ps0", "Phase and Frequency", "Maximum - Loop A"},
{"lp0_ocwarn_fsw_ncount", "Output Settings\Loop A\Iout Protection", "Assertion Filter"},
{"lp0_ocwarn_min_on_time", "Output Settings\Loop A\Iout Protection", "Assertion Min On Time"},
{"lp0_on_off_config", "PMBus Configuration\Loop A", "Start-up Logic"},
{"lp0_one_over_l", "Feedback Loop\Loop A\Model", "L"},
{"lp0_oovp_fixed_en", "Output Settings\Loop A\Vout Protection", "Fixed OOVP"},
{"lp0_oovp_fixed_thr", "Output Settings\Loop A\Vout Protection", "Fixed OOVP Threshold"},
{"lp0_oovp_track_en", "Output Settings\Loop A\Vout Protection", "Tracking OOVP"},
{"lp0_oovp_track_thr", "Output Settings\Loop A\Vout Protection", "Tracking OOVP Threshold"},
{"lp0_operation", "PMBus Configuration\Loop A", "Operation Command"},
{"lp0_osp_duty_limit", "Misc\OSP", "Max duty during OSP Detection - Loop A"},
{"lp0_osp_en", "Misc\OSP", "OSP Function - Loop A"},
{"lp0_osp_thr", "Misc\OSP", "OSP Threshold - Loop A"},
{"lp0_osp_timeout", "Misc\OSP", "OSP Timeout - Loop A"},
{"lp0_osrate", "Phase and Frequency", "Fsw - Loop A"},
{"lp0_ouvp_fixed_en", "Output Settings\Loop A\Vout Protection", "Fixed OUVP"},
{"lp0_ouvp_fixed_thr", "Output Settings\Loop A\Vout Protection", "Fixed OUVP threshold"},
{"lp0_ouvp_track_en", "Output Settings\Loop A\Vout Protection", "Tracking OUVP"},
{"lp0_ouvp_track_thr", "Output Settings\Loop A\Vout Protection", "Tracking OUVP threshold"},
{"lp0_pcl_lim_upper", "Output Settings\Loop A\Iout Protection", "Threshold - P2CL"},
{"lp0_pd_add_hyst", "Power State Transition\Loop A\Auto Phasing", "Hysteresis For Phase Adding"},
{"lp0_pd_drop_dly", "Power State Transition\Loop A\Auto Phasing", "Auto Phase Drop Delay"},
{"lp0_pd_drop_ibal_dly", "Power State Transition\Loop A\PS0-PS4", "Current Rebalancing Time before Phase Dropping"},
{"lp0_pd_en_autophase", "Power State Transition\Loop A\PS0-PS4", "PS0 Auto Phasing"},
{"lp0_pd_en_pfm", "Power State Transition\Loop A\PS0-PS4", "PS0 Auto Phasing"},
{"lp0_pd_exit_thr", "Power State Transition\Loop A\Auto Phasing", "Phase Adding Verror threshold"},
{"lp0_pfm_entry_thresh", "Power State Transition\Loop A\PFM", "Current threshold Entry PFM"},
{"lp0_pfm_exit_thr", "Power State Transition\Loop A\PFM", "Vdrop threshold Exit PFM"},
{"lp0_pfm_exit_thresh", "Power State Transition\Loop A\PFM", "Current threshold Exit PFM"},
{"lp0_pfm_iload_trim", "Power State Transition\Loop A\PFM", "Current reading Gain Adjust"},
{"lp0_pfm_offset", "Power State Transition\Loop A\PFM", "Offset Vout"},
{"lp0_pfm_thiz_thresh", "Power State Transition\Loop A\PFM", "Min Hi-Z Duration For Exit PFM"},
{"lp0_pfm_toff_adj", "Power State Transition\Loop A\PFM", "Hi-Z Delay Compensation"},
{"lp0_pfm_ton_pw", "Power State Transition\Loop A\PFM", "Ton Pulse Width"},
{"lp0_ph_fault_di", "Output Settings\Loop A\Iout Protection", "Threshold @ Vout=1.76V - Phase Fault"},
{"lp0_phshed_act_otp", "Power State Transition\Loop A\PS0-PS4", "Auto Phasing"},
{"lp0_pid_nph_scale_strength", "Feedback Loop\Loop A\PID", "PID Scaling Weight"},
{"lp0_pid_scale_vin_en", "Feedback Loop\Loop A\PID", "Vin_scale_enabled"},
{"lp0_prot_id", "SVID\Loop A\Platform Performances & Identification Register", "Protocol ID"},
{"lp0_pwm_blank_less10ns", "Misc\Driver", "Min pulse width Behavior - Loop B"},
{"lp0_pwm_enforce_disable", "Misc\Driver", "Min pulse width Behavior - Loop B"},
{"lp0_pwm_min_thiz", "Misc\Driver", "Min Hi-Z - Loop A"},
{"lp0_pwm_min_toff", "Misc\Driver", "Min Toff time for next Pulse - Loop A"},
{"lp0_pwm_min_ton", "Misc\Driver", "Min Pulse Width - Loop A"},
{"lp0_pwm_min_ton_disable", "Misc\Driver", "Min pulse width Behavior - Loop B"},
{"lp0_pwmcnt_adj", "Current Sense\Loop A", "Sampling Position Adjust"},
{"lp0_pwmwin_dly", "Current Sense\Loop A", "Isen Gain"},
{"lp0_pwmwin_tr_dly", "Current Sense\Loop A", "Isen Gain"},
{"lp0_spare_cfg5", "Phase and Frequency", "Operation Mode"},
{"lp0_sr_slow_sel_otp", "SVID\Loop A\Platform Performances & Identification Register", "SR-Slow setting (25h)"},
{"lp0_ss_rate", "On/Off Settings\Loop A", "Start-up/Shutdown rate index"},
{"lp0_ss_sr_slow_sel", "On/Off Settings\Loop A", "Start-up rate Selection"},
{"lp0_svi2_dvid_delay", "SVI2", "VOTFC Delay - Loop A"},
{"lp0_svi2_offset_otp", "SVI2", "Default SVI2 Offset - Loop A"},
{"lp0_svi2_vboot_only", "SVI2", "Vboot Selection - Loop A"},
{"lp0_temp_shut_thr", "Temp Settings", "External OTP Shutdown - Loop A"},
{"lp0_temp_src", "Temp Settings", "Temp Source - Loop A"},
{"lp0_tmax", "SVID\Loop A\Platform Performances & Identification Register", "Temp max"},
{"lp0_toff_delay", "On/Off Settings\Loop A", "Turn off delay"},
{"lp0_ton_delay", "On/Off Settings\Loop A", "Turn on delay"},
{"lp0_vboot", "SVID\Loop A\Platform Performances & Identification Register", "Vboot"},
{"lp0_vid_table", "SVID\Loop A\Platform Performances & Identification Register", "VID Table"},
{"lp0_vid_vmax_reject_en", "SVID\Loop A\Platform Performances & Identification Register", "Enabled VID reject if VID+offset higher than Vout max"},
{"lp0_vidomax_h_capa", "SVID\Loop A\Platform Performances & Identification Register", "VID Table"},
{"lp0_vidomax_l", "SVID\Loop A\Platform Performances & Identification Register", "VID Table"},
{"lp0_vout_command", "PMBus Configuration\Loop A", "Vout Command"},
{"lp0_vout_margin_high", "PMBus Configuration\Loop A", "Margin High Voltage"},
{"lp0_vout_margin_low", "PMBus Configuration\Loop A", "Margin Low Voltage"},
{"lp0_vout_max_otp", "SVID\Loop A\Platform Performances & Identification Register", "Vout max"},
{"lp0_vout_max_ovrclk", "Overclocking\Loop A", "Vout max (30h)"},
{"lp0_vout_mode", "SVID\Loop A\Platform Performances & Identification Register", "VID Table"},
{"lp0_vout_offset", "Output Settings\Loop A\Vout", "Offset"},
{"lp0_vr_en_sel", "Multi Function\Pin Settings", "Loop A VR_EN Selection"},
{"lp0_vr_tol", "SVID\Loop A\Platform Performances & Identification Register", "Tolerance"},
{"lp0_xv_modulo_shift", "SVID\SVID Address and Input Power Sensor", "SVID Address setting"},
{"lp0_xv_vaddr_base", "SVID\SVID Address and Input Power Sensor", "Loop A Addr base"},
{"lp0_zload_offset_ps0", "Nonlinear\Loop A\FATR", "Offset Voltage in PS0 state"},
{"lp0_zload_offset_ps1", "Nonlinear\Loop A\FATR", "Offset Voltage in PS1 state"},
{"lp1_allcall_sel", "SVID\Loop B\Platform Performances & Identification Register", "All call selection"},
{"lp1_apc_delta_vout_scale", "Current Sense\Loop B", "Isen Gain Adjust by Vout"},
{"lp1_atr_ps1_en", "Power State Transition\Loop B\PS0-PS4", "In PS1 Mode"},
{"lp1_atr_ps2_en", "Power State Transition\Loop B\PS0-PS4", "In PS2 Mode"},
{"lp1_atrh_en", "Nonlinear\Loop B\ATR", "ATRH1 Control"},
{"lp1_atrh1_gain", "Nonlinear\Loop B\ATR", "ATRH1 Control"},
{"lp1_atrh1_ps01_thr", "Nonlinear\Loop B\ATR", "ATRH1 Threshold"},
{"lp1_atrh3_ps01_thr", "Nonlinear\Loop B\ATR", "ATRH2 Threshold"},
{"lp1_atrh3_toff", "Nonlinear\Loop B\ATR", "Off Time"},
{"lp1_atrh3_ton", "Nonlinear\Loop B\ATR", "On Time"},
{"lp1_atrl_en", "Nonlinear\Loop B\ATR", "Control Method"},
{"lp1_atrl_hiz_imin_ph", "Nonlinear\Loop B\ATR", "Min Current for ATRL Hi-Z"},
{"lp1_atrl1_ps01_thr", "Nonlinear\Loop B\ATR", "ATRL Hysteresis"},
{"lp1_atrl2_ps01_thr", "Nonlinear\Loop B\ATR", "ATRL on Threshold"},
{"lp1_atrlz_en", "Nonlinear\Loop B\ATR", "Control Method"},
{"lp1_atrlz_tmin", "Nonlinear\Loop B\ATR", "Min Ton Time for ATRL Hi-Z"},
{"lp1_atrlz_toff", "Nonlinear\Loop B\ATR", "Min Off Time"},
{"lp1_atrlz_ton", "Nonlinear\Loop B\ATR", "Max On Time"},
{"lp1_autophase_startup", "Misc\Driver", "No Start-up if phase is missing when Auto phase detect is enabled - Loop B"},
{"lp1_capability", "SVID\Loop B\Platform Performances & Identification Register", "Capability (06h) (1 byte) (in HEX)"},
{"lp1_dcr_mode", "Current Sense\Loop B", "Current Sense Type"},
{"lp1_dcr_tcomp", "Current Sense\Loop B", "Isen Gain TC"},
{"lp1_decay_offset", "Nonlinear\Loop B\DVID", "Voffset for Decay operation"},
{"lp1_dkavp_pfm", "Power State Transition\Loop B\PFM", "Loadline in PFM"},
{"lp1_doubler_mode_n_cfg", "Phase and Frequency", "Use Doubler Driver - Loop B"},
{"lp1_drfault_en", "Temp Settings", "TSEN1 Sense Method"},
{"lp1_duty_limit", "Phase and Frequency", "Max duty cycle - Loop B"},
{"lp1_dvid_fall_post_hold", "Nonlinear\Loop B\DVID", "Duration for Voffset - NEG"},
{"lp1_dvid_fall_post_offset", "Nonlinear\Loop B\DVID", "Voffset - NEG"},
{"lp1_dvid_k_dn", "Nonlinear\Loop B\DVID", "CAP Current Gain - NEG"},
{"lp1_dvid_k_up", "Nonlinear\Loop B\DVID", "CAP Current Gain - POS"},
{"lp1_dvid_rise_post_hold", "Nonlinear\Loop B\DVID", "Duration for Voffset - POS"},
{"lp1_dvid_rise_post_offset", "Nonlinear\Loop B\DVID", "Voffset - POS"},
{"lp1_dvid_sr_boost", "SVID\Loop B\Platform Performances & Identification Register", "SR-Fast"},
{"lp1_dvid_sr_fast", "SVID\Loop B\Platform Performances & Identification Register", "SR-Fast"},
{"lp1_dvid_sr_fast_ovrclk", "Overclocking\Loop B", "SR-fast (24h)"},
{"lp1_fast_num_avg", "Telemetry\Filter", "Filter - Loop B"},
{"lp1_fatr_atrh_sel", "Nonlinear\Loop B\FATR", "Disabled ATRH"},
{"lp1_fatr_atrli_sel", "Nonlinear\Loop B\FATR", "Dsiabled Int.ATRL"},
{"lp1_fatr_ibal_sel", "Nonlinear\Loop B\FATR", "Switch Ibal  Coefficient"},
{"lp1_fatr_offset_sel", "Nonlinear\Loop B\FATR", "Offset Vout"},
{"lp1_fatr_pd_sel", "Nonlinear\Loop B\FATR", "Disabled Auto Phasing"},
{"lp1_fatr_pid_sel", "Nonlinear\Loop B\FATR", "Adjust PID  Coefficient"},
{"lp1_fatr1_tmax", "Nonlinear\Loop B\FATR", "Min Freq_detector1"},
{"lp1_fatr1_window", "Nonlinear\Loop B\FATR", "Verror Threshold_detector1"},
{"lp1_fatr2_tmax", "Nonlinear\Loop B\FATR", "Min Freq_detector2"},
{"lp1_fatr2_window", "Nonlinear\Loop B\FATR", "Verror Threshold_detector2"},
{"lp1_fsw_spectrum_delay", "Overclocking\Loop B", "Fsw spectrum sweep duration"},
{"lp1_fsw_spectrum_en", "Overclocking\Loop B", "Enable Fsw spread spectrum"},
{"lp1_gamer_pin_en", "BRIVERIA", "Enable Gamer Pin - Loop B"},
{"lp1_hc_support", "SVID\Loop B\Platform Performances & Identification Register", "VR13.HC Support (2Ah : b7)"},
{"lp1_hiz_shutdown_en", "On/Off Settings\Loop B", "Hi-Z Shutdown"},
{"lp1_hss_ilimit", "Output Settings\Loop B\Iout Protection", "Threshold - P2CL"},
{"lp1_ibal_ki_index", "Current Balance\Loop B", "Ki"},
{"lp1_ibal_kp", "Current Balance\Loop B", "Kp"},
{"lp1_ibal_kp_fatr", "Nonlinear\Loop B\FATR", "FATR Ibal Kp"},
{"lp1_ibal_offset_pct_ph2", "Current Balance\Loop B", "Ph2"},
{"lp1_ibal_offset_pct_ph3", "Current Balance\Loop B", "Ph3"},
{"lp1_ibal_offset_pct_ph4", "Current Balance\Loop B", "Ph4"},
{"lp1_icc_max", "SVID\Loop B\Platform Performances & Identification Register", "ICC Max"},
{"lp1_icc_max_add", "SVID\Loop B\Platform Performances & Identification Register", "ICC Max Add (50h)"},
{"lp1_icc_max_ovrclk", "SVID\Loop B\Platform Performances & Identification Register", "ICC Max"},
{"lp1_icur_scale", "SVID\Loop B\Platform Performances & Identification Register", "Iout scaling"},
{"lp1_ioffset_delta_vout_scale", "Current Sense\Loop B", "Ioffset Adjust by Vout"},
{"lp1_ioffset_ps0", "Current Sense\Loop B", "PS0 Ioffset"},
{"lp1_ioffset_ps1", "Current Sense\Loop B", "PS1 Ioffset"},
{"lp1_ioffset_ps2", "Current Sense\Loop B", "PS2 Ioffset"},
{"lp1_ioffset_ps3", "Current Sense\Loop B", "PS3 Ioffset"},
{"lp1_k_dvid_esr_dn", "Nonlinear\Loop B\DVID", "ESR Voltage Gain - NEG"},
{"lp1_k_dvid_esr_up", "Nonlinear\Loop B\DVID", "ESR Voltage Gain - POS"},
{"lp1_kavp", "Output Settings\Loop B\Vout", "Slope"},
{"lp1_kavp_ovrclk", "Overclocking\Loop B", "Loadline in Overclocking Mode"},
{"lp1_kd_delta_fatr", "Nonlinear\Loop B\FATR", "Kd"},
{"lp1_kd_index_1ph", "Feedback Loop\Loop B\PID", "Kd"},
{"lp1_kfp_slow_index", "Telemetry\Filter", "Slow Telemetry Filter - Loop B"},
{"lp1_kfp1_delta_fatr", "Nonlinear\Loop B\FATR", "Kfp1"},
{"lp1_kfp1_index_1ph", "Feedback Loop\Loop B\PID", "Kfp1"},
{"lp1_kfp2_avp", "Nonlinear\Loop B\Non-Linear Ki/AC Loadline", "Kp_AVP_F2"},
{"lp1_kfp2_delta_fatr", "Nonlinear\Loop B\FATR", "Kfp2"},
{"lp1_kfp2_index_1ph", "Feedback Loop\Loop B\PID", "Kfp2"},
{"lp1_ki_delta_atrl", "Nonlinear\Loop B\ATR", "Ki (ATRL)"},
{"lp1_ki_delta_nl_neg", "Nonlinear\Loop B\Non-Linear Ki/AC Loadline", "Ki-NEG"},
{"lp1_ki_delta_nl_neg_thr", "Nonlinear\Loop B\Non-Linear Ki/AC Loadline", "Negative Verror"},
{"lp1_ki_delta_nl_pos", "Nonlinear\Loop B\Non-Linear Ki/AC Loadline", "Ki-POS"},
{"lp1_ki_delta_nl_pos_thr", "Nonlinear\Loop B\Non-Linear Ki/AC Loadline", "Positive Verror"},
{"lp1_ki_index_1ph", "Feedback Loop\Loop B\PID", "Ki"},
{"lp1_klow_avp", "Nonlinear\Loop B\Non-Linear Ki/AC Loadline", "AC Loadline"},
{"lp1_kp_avp_delta_atr", "Nonlinear\Loop B\ATR", "ATR Kp(AVP)"},
{"lp1_kp_avp_index_1ph", "Feedback Loop\Loop B\PID", "Kp(AVP)"},
{"lp1_kp_avp_index_pfm", "Power State Transition\Loop B\PFM", "Kp(AVP)"},
{"lp1_kp_delta_fatr", "Nonlinear\Loop B\FATR", "Kp"},
{"lp1_kp_esr_index", "Nonlinear\Loop B\DVID", "ESR Compensation Index"},
{"lp1_kp_ff_lpf", "Feedback Loop\Loop B\PID", "FeedForward Kp"},
{"lp1_kp_index_1ph", "Feedback Loop\Loop B\PID", "Kp"},
{"lp1_kpid_delta_ss", "Feedback Loop\Loop B\Soft Start", "PID reduction"},
{"lp1_kslope_corr", "Current Sense\Loop B", "Isen Gain"},
{"lp1_kslope_didv", "Current Sense\Loop B", "Isen Gain"},
{"lp1_kslope_didv_smallL", "Current Sense\Loop B", "Isen Gain"},
{"lp1_ktrack_hiz", "Current Sense\Loop B", "PowerStage"},
{"lp1_ktrack_off", "Current Sense\Loop B", "PowerStage"},
{"lp1_ktrack_on", "Current Sense\Loop B", "PowerStage"},
{"lp1_ktrack_tr", "Current Sense\Loop B", "PowerStage"},
{"lp1_l_div_tclk", "Feedback Loop\Loop B\Model", "L"},
{"lp1_loadline_scale", "Torritix", "Scaling_Config - Loop B"},
{"lp1_manual_vid_clamp_en", "Overclocking\Loop B", "Manual min VID type"},
{"lp1_manual_vid_type", "Overclocking\Loop B", "Manual VID type"},
{"lp1_max_osrate_delta", "Overclocking\Loop B", "Max delta Fsw for Fsw spread spectrum"},
{"lp1_mult_vr_conf_otp", "SVID\Loop B\Platform Performances & Identification Register", "b0: when set VID 0.0V"},
{"lp1_ncl_en", "Output Settings\Loop B\Iout Protection", "NCP Enabled"},
{"lp1_ncl_ilimit", "Output Settings\Loop B\Iout Protection", "Threshold - NCL"},
{"lp1_ncl_tmin", "Output Settings\Loop B\Iout Protection", "Min Hi-Z For NCP"},
{"lp1_negvren_act_otp", "On/Off Settings\Loop B", "Hi-Z Shutdown"},
{"lp1_nph_max", "Phase and Frequency", "Maximum - Loop B"},
{"lp1_nph_ps0_max", "Phase and Frequency", "PS0 State - Loop B"},
{"lp1_nph_ps1_max", "Phase and Frequency", "PS1 State - Loop B"},
{"lp1_nph_ps2_max", "Phase and Frequency", "PS2 State - Loop B"},
{"lp1_nph_ps3_max", "Phase and Frequency", "PS3 State - Loop B"},
{"lp1_oc_iout_telem_scale", "Overclocking\Loop B", "Iout Scaling in Overclocking Mode"},
{"lp1_oc_temp_telem_scale", "Overclocking\Loop B", "Temp Scaling in Overclocking Mode"},
{"lp1_oc_vmax", "Overclocking\Loop B", "Max Vout in Overclocking Mode"},
{"lp1_ocp_iph_avg_delta_ps0_auto", "Output Settings\Loop B\Iout Protection", "Threshold - Avg"},
{"lp1_ocp_iph_fsw_ps0_auto", "Output Settings\Loop B\Iout Protection", "Threshold - Inst."},
{"lp1_ocp_iph_warn_delta_ps0_auto", "Output Settings\Loop B\Iout Protection", "Threshold - Warning"},
{"lp1_ocp_itot_avg_ps0", "Phase and Frequency", "Maximum - Loop B"},
{"lp1_ocp_itot_fsw_ps0", "Phase and Frequency", "Maximum - Loop B"},
{"lp1_ocp_itot_warn_ps0", "Phase and Frequency", "Maximum - Loop B"},
{"lp1_ocwarn_fsw_ncount", "Output Settings\Loop B\Iout Protection", "Assertion Filter"},
{"lp1_ocwarn_min_on_time", "Output Settings\Loop B\Iout Protection", "Assertion Min On Time"},
{"lp1_on_off_config", "PMBus Configuration\Loop B", "Start-up Logic"},
{"lp1_one_over_l", "Feedback Loop\Loop B\Model", "L"},
{"lp1_oovp_fixed_en", "Output Settings\Loop B\Vout Protection", "Fixed OOVP"},
{"lp1_oovp_fixed_thr", "Output Settings\Loop B\Vout Protection", "Fixed OOVP Threshold"},
{"lp1_oovp_track_en", "Output Settings\Loop B\Vout Protection", "Tracking OOVP"},
{"lp1_oovp_track_thr", "Output Settings\Loop B\Vout Protection", "Tracking OOVP Threshold"},
{"lp1_operation", "PMBus Configuration\Loop B", "Operation Command"},
{"lp1_osp_duty_limit", "Misc\OSP", "Max duty during OSP Detection - Loop B"},
{"lp1_osp_en", "Misc\OSP", "OSP Function - Loop B"},
{"lp1_osp_thr", "Misc\OSP", "OSP Threshold - Loop B"},
{"lp1_osp_timeout", "Misc\OSP", "OSP Timeout - Loop B"},
{"lp1_osrate", "Phase and Frequency", "Fsw - Loop B"},
{"lp1_ouvp_fixed_en", "Output Settings\Loop B\Vout Protection", "Fixed OUVP"},
{"lp1_ouvp_fixed_thr", "Output Settings\Loop B\Vout Protection", "Fixed OUVP threshold"},
{"lp1_ouvp_track_en", "Output Settings\Loop B\Vout Protection", "Tracking OUVP"},
{"lp1_ouvp_track_thr", "Output Settings\Loop B\Vout Protection", "Tracking OUVP threshold"},
{"lp1_pcl_lim_upper", "Output Settings\Loop B\Iout Protection", "Threshold - P2CL"},
{"lp1_pd_add_hyst", "Power State Transition\Loop B\Auto Phasing", "Hysteresis For Phase Adding"},
{"lp1_pd_drop_dly", "Power State Transition\Loop B\Auto Phasing", "Auto Phase Drop Delay"},
{"lp1_pd_drop_ibal_dly", "Power State Transition\Loop B\PS0-PS4", "Current Rebalancing Time before Phase Dropping"},
{"lp1_pd_en_autophase", "Power State Transition\Loop B\PS0-PS4", "PS0 Auto Phasing"},
{"lp1_pd_en_pfm", "Power State Transition\Loop B\PS0-PS4", "PS0 Auto Phasing"},
{"lp1_pd_exit_thr", "Power State Transition\Loop B\Auto Phasing", "Phase Adding Verror threshold"},
{"lp1_pfm_entry_thresh", "Power State Transition\Loop B\PFM", "Current threshold Entry PFM"},
{"lp1_pfm_exit_thr", "Power State Transition\Loop B\PFM", "Vdrop threshold Exit PFM"},
{"lp1_pfm_exit_thresh", "Power State Transition\Loop B\PFM", "Current threshold Exit PFM"},
{"lp1_pfm_iload_trim", "Power State Transition\Loop B\PFM", "Current reading Gain Adjust"},
{"lp1_pfm_offset", "Power State Transition\Loop B\PFM", "Offset Vout"},
{"lp1_pfm_thiz_thresh", "Power State Transition\Loop B\PFM", "Min Hi-Z Duration For Exit PFM"},
{"lp1_pfm_toff_adj", "Power State Transition\Loop B\PFM", "Hi-Z Delay Compensation"},
{"lp1_pfm_ton_pw", "Power State Transition\Loop B\PFM", "Ton Pulse Width"},
{"lp1_ph_fault_di", "Output Settings\Loop B\Iout Protection", "Threshold @ Vout=1.76V - Phase Fault"},
{"lp1_phshed_act_otp", "Power State Transition\Loop B\PS0-PS4", "Auto Phasing"},
{"lp1_pid_nph_scale_strength", "Feedback Loop\Loop B\PID", "PID Scaling Weight"},
{"lp1_pid_scale_vin_en", "Feedback Loop\Loop B\PID", "Vin_scale_enabled"},
{"lp1_prot_id", "SVID\Loop B\Platform Performances & Identification Register", "Protocol ID"},
{"lp1_pwm_blank_less10ns", "Misc\Driver", "Min pulse width Behavior - Loop A"},
{"lp1_pwm_enforce_disable", "Misc\Driver", "Min pulse width Behavior - Loop A"},
{"lp1_pwm_min_thiz", "Misc\Driver", "Min Hi-Z - Loop B"},
{"lp1_pwm_min_toff", "Misc\Driver", "Min Toff time for next Pulse - Loop B"},
{"lp1_pwm_min_ton", "Misc\Driver", "Min Pulse Width - Loop B"},
{"lp1_pwm_min_ton_disable", "Misc\Driver", "Min pulse width Behavior - Loop A"},
{"lp1_pwmcnt_adj", "Current Sense\Loop B", "Sampling Position Adjust"},
{"lp1_pwmwin_dly", "Current Sense\Loop B", "Isen Gain"},
{"lp1_pwmwin_tr_dly", "Current Sense\Loop B", "Isen Gain"},
{"lp1_sr_slow_sel_otp", "SVID\Loop B\Platform Performances & Identification Register", "SR-Slow setting (25h)"},
{"lp1_ss_rate", "On/Off Settings\Loop B", "Start-up/Shutdown rate index"},
{"lp1_ss_sr_slow_sel", "On/Off Settings\Loop B", "Start-up rate Selection"},
{"lp1_svi2_dvid_delay", "SVI2", "VOTFC Delay - Loop B"},
{"lp1_svi2_offset_otp", "SVI2", "Default SVI2 Offset - Loop B"},
{"lp1_svi2_vboot_only", "SVI2", "Vboot Selection - Loop B"},
{"lp1_temp_shut_thr", "Temp Settings", "External OTP Shutdown - Loop B"},
{"lp1_temp_src", "Temp Settings", "Temp Source - Loop B"},
{"lp1_tmax", "SVID\Loop B\Platform Performances & Identification Register", "Temp max"},
{"lp1_toff_delay", "On/Off Settings\Loop B", "Turn off delay"},
{"lp1_ton_delay", "On/Off Settings\Loop B", "Turn on delay"},
{"lp1_vboot", "SVID\Loop B\Platform Performances & Identification Register", "Vboot"},
{"lp1_vid_table", "SVID\Loop B\Platform Performances & Identification Register", "VID Table"},
{"lp1_vid_vmax_reject_en", "SVID\Loop B\Platform Performances & Identification Register", "Enabled VID reject if VID+offset higher than Vout max"},
{"lp1_vidomax_h_capa", "SVID\Loop B\Platform Performances & Identification Register", "VID Table"},
{"lp1_vidomax_l", "SVID\Loop B\Platform Performances & Identification Register", "VID Table"},
{"lp1_vout_margin_high", "PMBus Configuration\Loop B", "Margin High Voltage"},
{"lp1_vout_margin_low", "PMBus Configuration\Loop B", "Margin Low Voltage"},
{"lp1_vout_max_otp", "SVID\Loop B\Platform Performances & Identification Register", "Vout max"},
{"lp1_vout_max_ovrclk", "Overclocking\Loop B", "Vout max (30h)"},
{"lp1_vout_mode", "SVID\Loop B\Platform Performances & Identification Register", "VID Table"},
{"lp1_vout_offset", "Output Settings\Loop B\Vout", "Offset"},
{"lp1_vr_en_sel", "Multi Function\Pin Settings", "Loop B VR_EN Selection"},
{"lp1_vr_tol", "SVID\Loop B\Platform Performances & Identification Register", "Tolerance"},
{"lp1_xv_modulo_shift", "SVID\SVID Address and Input Power Sensor", "SVID Address setting"},
{"lp1_xv_vaddr_base", "SVID\SVID Address and Input Power Sensor", "Loop B Addr base"},
{"lp1_zload_offset_ps0", "Nonlinear\Loop B\FATR", "Offset Voltage in PS0 state"},
{"lp1_zload_offset_ps1", "Nonlinear\Loop B\FATR", "Offset Voltage in PS1 state"},
{"lp3_allcall_sel", "SVID\SVID Address and Input Power Sensor", "All call selection"},
{"lp3_prot_id", "SVID\SVID Address and Input Power Sensor", "Protocol ID (05h)  (1 byte)"},
{"lp3_psys_input_is_isys", "Input Settings\Iin Sense/Input Power", "Source"},
{"lpd_iin_iocp_thr", "Input Settings\Iin Sense/Input Power", "Iin Warning Threshold"},
{"lpd_pin_catfault_limit", "Input Settings\Iin Sense/Input Power", "PwrIn Protection Threshold"},
{"lpd_vin_iovp_thr", "Input Settings\Vin Sense", "Vin OVP"},
{"lpd_vin_iuvp_thr", "Input Settings\Vin Sense", "Vin UVP"},
{"lpd_vin_on_thr", "Input Settings\Vin Sense", "Vin On"},
{"mask_vboot_alert_en", "SVID\MISC", "SVID Alert behavior at Vboot"},
{"mfr_id", "MFR Info", "MFR ID"},
{"mfr_location", "MFR Info", "MFR Location"},
{"mfr_model_15_0", "MFR Info", "MFR MODEL"},
{"mfr_model_31_16", "MFR Info", "MFR MODEL"},
{"mfr_model_39_32", "MFR Info", "MFR MODEL"},
{"mfr_revision", "MFR Info", "MFR Revision"},
{"mode_shutdown_fault", "On/Off Settings\Loop A", "VR Shutdown on fault"},
{"nvm_pmb_saddr", "Misc\i2c/PMBus Address", "NVM I2C/PMBus Address"},
{"pd_drop_thresh1", "Power State Transition\Loop A\Auto Phasing", "Current Threshold - phase drop - 1ph"},
{"pd_drop_thresh2", "Power State Transition\Loop A\Auto Phasing", "Current Threshold - phase drop - 2ph"},
{"pd_drop_thresh3", "Power State Transition\Loop A\Auto Phasing", "Current Threshold - phase drop - 3ph"},
{"pd_drop_thresh4", "Power State Transition\Loop A\Auto Phasing", "Current Threshold - phase drop - 4ph"},
{"pd_drop_thresh5", "Power State Transition\Loop A\Auto Phasing", "Current Threshold - phase drop - 5ph"},
{"pd_drop_thresh6", "Power State Transition\Loop A\Auto Phasing", "Current Threshold - phase drop - 6ph"},
{"pd_drop_thresh7", "Power State Transition\Loop A\Auto Phasing", "Current Threshold - phase drop - 7ph"},
{"pd_ignore_ps", "Power State Transition\Loop A\PS0-PS4", "No phase count change by set PowerState Command"},
{"pi_cal_time_sel", "Input Settings\Iin Sense/Input Power", "Calibration"},
{"pi_cal_temp_delta_sel", "Input Settings\Iin Sense/Input Power", "Calibration"},
{"pi_iin_pwl_slope", "Input Settings\Iin Sense/Input Power", "Iin Sen Gain - PI"},
{"pi_meas_en", "Input Settings\Iin Sense/Input Power", "Source"},
{"pi_vin_pwl_offset", "Input Settings\Iin Sense/Input Power", "Vin Offset - PI"},
{"pi_vin_pwl_slope", "Input Settings\Iin Sense/Input Power", "Vin Sen Gain - PI"},
{"pin_alert_drive_en", "Multi Function\Pin Settings", "Drive - MP_PINALERT#"},
{"pin_alert_flip", "Multi Function\Pin Settings", "Polarity - MP_PINALERT#"},
{"pin_alert_pad_sel", "Multi Function\Pin Settings", "Function - MP_PINALERT#"},
{"pin_max", "SVID\Loop A\Platform Performances & Identification Register", "Max input power (2Eh)"},
{"pin_max_add", "SVID\Loop A\Platform Performances & Identification Register", "Max input power Add (51h)"},
{"pin_max_scale", "Overclocking\Loop A", "Max Input Power Resolujtion"},
{"pin_pwl_offset", "SVID\Psys", "Offset"},
{"pin_pwl_slope", "SVID\Psys", "Gain"},
{"pip_cal_bypass", "Input Settings\Iin Sense/Input Power", "Calibration"},
{"pip_rmux_cal_en", "Input Settings\Iin Sense/Input Power", "Source"},
{"pm_lp_override_15_0", "Input Settings\Iin Sense/Input Power", "Source"},
{"prod_date_code", "SVID\MISC", "Date bode (03h) (1 byte)"},
{"ps4_out_loop_en", "Multi Function\Pin Settings", "Loop A Selected"},
{"ps4_rdy_mode_sel", "SVID\MISC", "VR_READY Behavior in PS4"},
{"psys_2p0_src_sel", "SVID\Psys", "Psys Source"},
{"psys_enable", "SVID\SVID Address and Input Power Sensor", "Input power sensor SVID Addr"},
{"pwm_vid_en", "Phase and Frequency", "Operation Mode"},
{"pwm_vid_mode", "PWM VID", "Dynamic Voltage Control"},
{"pwm_vid_slope", "PWM VID", "Vout (Duty Cycle = 100%)"},
{"pwm_vid_v12_aux_en", "PWM VID", "Enabled Low Performance Mode"},
{"saddr_base", "Misc\i2c/PMBus Address", "I2C/PMBus Based Address"},
{"shutdown_mask_15_0", "Input Settings\Vin Sense", "Vin OVP response"},
{"shutdown_mask_23_16", "Input Settings\Iin Sense/Input Power", "PwrIn Protection Response"},
{"smb_alert_drive_en", "Multi Function\Pin Settings", "Drive - MP_SMBALERT#"},
{"smb_alert_flip", "Multi Function\Pin Settings", "Polarity - MP_SMBALERT#"},
{"smb_alert_pad_sel", "Multi Function\Pin Settings", "Function - MP_SMBALERT#"},
{"svi2_enable_cfg", "Phase and Frequency", "Operation Mode"},
{"svi2_swap_lp0_lp1_addr", "SVI2", "Header Setting"},
{"svi2_vid_down_decay_en", "SVI2", "Vout Margin Down Behavior"},
{"ts_vaux_src_sel", "Input Settings\Vaux Sense", "Vaux source"},
{"use_lp0_vr_en", "SVID\SVID Address and Input Power Sensor", "SVID register reload/reset Condition"},
{"user_data0", "MFR Info", "User Data0"},
{"user_data1", "MFR Info", "User Data1"},
{"vaux_iuvp_thr", "Input Settings\Vaux Sense", "Vaux UVP"},
{"vaux_loop_en", "Input Settings\Vaux Sense", "Vaux enabled for"},
{"vaux_meas_en", "Input Settings\Vaux Sense", "Vaux enabled for"},
{"vaux_on_thr", "Input Settings\Vaux Sense", "Vaux On"},
{"vaux_pwl_slope", "Input Settings\Vaux Sense", "Vin sense gain"},
{"vaux_trim", "Input Settings\Vaux Sense", "Vaux reading offset"},
{"vaux_vid_stdby", "PWM VID", "Vout in Standby Mode"},
{"vid_dac_high_en", "SVID\MISC", "VID DAC HIGH Function"},
{"vin_clear_faults_en", "Input Settings\Vin Sense", "Clear fault when Vin Toggle"},
{"vin_fix", "Input Settings\Vin Sense", "Vin Fixed"},
{"vin_fullscale_h", "SVID\Loop A\Platform Performances & Identification Register", "Vin Full Scale (0Bh/0Ch)"},
{"vin_fullscale_l", "SVID\Loop A\Platform Performances & Identification Register", "Vin Full Scale (0Bh/0Ch)"},
{"vin_pwl_slope", "Input Settings\Vin Sense", "Vin Sense Gain"},
{"vin_src_sel", "Input Settings\Vin Sense", "Vin Source"},
{"vin_trim", "Input Settings\Vin Sense", "Vin Reading Offset"},
{"vout_vid_vmin", "PWM VID", "Vout (Duty Cycle = 0%)"},
{"vr_rdy_mode_sel", "On/Off Settings\Loop A", "VR_READY Asserts at"},
{"vr_rdy_out_sel", "On/Off Settings\Loop A", "VR_READY Asserts for"},
{"xv_saddr_override", "Misc\i2c/PMBus Address", "I2C Address Selection"},
{"xv_sps_addr1", "SVID\SVID Address and Input Power Sensor", "Input power sensor SVID Addr"},
{"xv_sps_addr2", "SVID\SVID Address and Input Power Sensor", "Input power sensor SVID Addr"},
{"xv_sps_addr3", "SVID\SVID Address and Input Power Sensor", "Input power sensor SVID Addr"},
{"xv_vaddr_modulo", "SVID\SVID Address and Input Power Sensor", "SVID Address setting"},
{"xv_vaddr_offset", "SVID\SVID Address and Input Power Sensor", "SVID Address setting"}}

    ''' <summary>
    ''' Win32 PostMessageA from user32, which places a message in a window's queue and returns
    ''' without waiting for it to be handled; wParam and lParam are passed as 32-bit integers.
    ''' </summary>
    Public Declare Ansi Function PostMessage Lib "user32" Alias "PostMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    ''' <summary>
    ''' Fills every cell of both grids with "0000" when the form opens, so a field whose address no
    ''' file ever sets decodes from zero. The outer bound OFFSET_INDEX is 11, the grids' last page
    ''' slot, so all 12 rows are covered.
    ''' </summary>
    Private Sub SequoiaComparatorExcel_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim index0 As Integer
        Dim index1 As Integer
        For index0 = 0 To OFFSET_INDEX
            For index1 = 0 To 255
                configBuffer1(index0, index1) = "0000"
                configBuffer2(index0, index1) = "0000"
            Next
        Next
    End Sub

    ''' <summary>
    ''' Closes the form without comparing; xlApp is created only by CompareConfigFiles, so no Excel
    ''' instance exists on this path.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    ''' <summary>
    ''' Runs the whole comparison synchronously on the UI thread: the controls are disabled first,
    ''' CompareConfigFiles builds and saves the workbook, then Excel is shown and the form closes.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Both path boxes must be non-empty. Within this form they are written only after a file
        ' load that set deviceFileLoaded, or by the read buttons; either one empty shows the
        ' prompt and nothing is compared.
        If (txtConfigPath1.Text <> "") And (txtConfigPath2.Text <> "") Then

            ' Disabling the load, read and OK buttons before the long comparison keeps the user
            ' from starting another load, read or comparison from this form while the grids are
            ' being read.
            btnCancel.Enabled = False
            btnOK.Enabled = False
            btnLoadConfig1.Enabled = False
            btnLoadConfig2.Enabled = False
            btnReadRegisters1.Enabled = False
            btnReadRegisters2.Enabled = False
            Label1.Text = "Processing ... please wait"

            ' xlApp is created inside CompareConfigFiles, so the Visible call must come after it;
            ' by then the workbook has already been saved to disk.
            CompareConfigFiles()
            xlApp.Visible = True
            ' The form closes right after Excel is shown; the workbook stays open in that Excel
            ' instance.
            Close()
        Else
            MsgBox("Please load a configuration file or read from a selected device.")
        End If
    End Sub

    Private Sub btnLoadConfig1_Click(sender As Object, e As EventArgs) Handles btnLoadConfig1.Click
        LoadConfig1()
    End Sub

    Private Sub btnLoadConfig2_Click(sender As Object, e As EventArgs) Handles btnLoadConfig2.Click
        LoadConfig2()
    End Sub


    ''' <summary>
    ''' Passes the globally selected group and device indexes, with True as the third argument, to
    ''' SequoiaModule.ReadSequoia, then writes that device's tree-node text into the first path box,
    ''' which is what btnOK_Click checks.
    ''' </summary>
    Private Sub btnReadRegisters1_Click(sender As Object, e As EventArgs) Handles btnReadRegisters1.Click
        SequoiaModule.ReadSequoia(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, True)
        ' The node path is root node 0, then the group node, then the device node, using the same
        ' two indexes passed to ReadSequoia.
        txtConfigPath1.Text = MainModule.frmMain.trvDeviceMgr.Nodes(0).Nodes(GlobalVariables.SelectedGroupIndex).Nodes(GlobalVariables.SelectedDeviceIndex).Text
    End Sub


    ''' <summary>
    ''' Same call with the same selected group and device as btnReadRegisters1_Click; only the path
    ''' box it fills differs.
    ''' </summary>
    Private Sub btnReadRegisters2_Click(sender As Object, e As EventArgs) Handles btnReadRegisters2.Click
        SequoiaModule.ReadSequoia(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, True)
        txtConfigPath2.Text = MainModule.frmMain.trvDeviceMgr.Nodes(0).Nodes(GlobalVariables.SelectedGroupIndex).Nodes(GlobalVariables.SelectedDeviceIndex).Text
    End Sub

    ''' <summary>
    ''' Lets the user pick a .xsf file for the first side, checks that it declares exactly one
    ''' device, then has LoadDeviceFile parse it into configBuffer1; the path box shows the file
    ''' name only when LoadDeviceFile set deviceFileLoaded.
    ''' </summary>
    Private Sub LoadConfig1()

        ' Filter index 1 puts the *.xsf filter first; CheckFileExists makes the dialog refuse a
        ' name that does not exist, so the StreamReader below opens an existing path.
        Dim openFileDlg As New OpenFileDialog
        openFileDlg.DefaultExt = "xsf"
        openFileDlg.Filter = "XDP System File (*.xsf)|*.xsf|All files (*.*)|*.*"
        openFileDlg.FilterIndex = 1
        openFileDlg.Title = "Open File"
        openFileDlg.CheckFileExists = True
        Dim sr As System.IO.StreamReader
        Dim line As String

        If openFileDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            sr = New System.IO.StreamReader(openFileDlg.FileName)
            line = sr.ReadLine
            ' Scans line by line for the "Number of Devices" header; reaching the end, where
            ' ReadLine returns Nothing, means the file lacks it and it is rejected as not an xsf
            ' file.
            Do Until line Is Nothing OrElse line.Contains("Number of Devices")
                line = sr.ReadLine
            Loop
            If line Is Nothing Then
                MsgBox("This is not a xsf file.")
                sr.Close()
                Exit Sub
            End If

            ' Takes the text two characters after the first colon, skipping the colon and one
            ' space. For "Number of Devices : 2" that is "2", which is rejected; only the exact
            ' text "1" passes.
            If line.Substring(line.IndexOf(":") + 2) <> "1" Then
                MsgBox("There are more than one device in this file.")
                sr.Close()
                Exit Sub
            End If

            ' LoadDeviceFile clears the buffer before it writes the file's words.
            LoadDeviceFile(openFileDlg.FileName, configBuffer1)

            ' deviceFileLoaded is a shared field that LoadDeviceFile resets to False on entry, so
            ' a CRC mismatch or a parse exception leaves the path box showing whatever it showed
            ' before.
            If deviceFileLoaded Then
                txtConfigPath1.Text = IO.Path.GetFileName(openFileDlg.FileName)
            End If

            openFileDlg.Dispose()
            openFileDlg = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Same flow as LoadConfig1 but fills configBuffer2 and txtConfigPath2; the two methods share
    ''' no code, so a change to the file checks has to be made in both.
    ''' </summary>
    Private Sub LoadConfig2()

        Dim openFileDlg As New OpenFileDialog
        openFileDlg.DefaultExt = "xsf"
        openFileDlg.Filter = "XDP System File (*.xsf)|*.xsf|All files (*.*)|*.*"
        openFileDlg.FilterIndex = 1
        openFileDlg.Title = "Open File"
        openFileDlg.CheckFileExists = True
        Dim sr As System.IO.StreamReader
        Dim line As String

        If openFileDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            sr = New System.IO.StreamReader(openFileDlg.FileName)
            line = sr.ReadLine
            Do Until line Is Nothing OrElse line.Contains("Number of Devices")
                line = sr.ReadLine
            Loop
            If line Is Nothing Then
                MsgBox("This is not a xsf file.")
                sr.Close()
                Exit Sub
            End If

            If line.Substring(line.IndexOf(":") + 2) <> "1" Then
                MsgBox("There are more than one device in this file.")
                sr.Close()
                Exit Sub
            End If

            ' Reached only after the single-device check passes; the grid is cleared inside
            ' LoadDeviceFile, and only once its CRC check succeeds.
            LoadDeviceFile(openFileDlg.FileName, configBuffer2)

            If deviceFileLoaded Then
                txtConfigPath2.Text = IO.Path.GetFileName(openFileDlg.FileName)
            End If

            openFileDlg.Dispose()
            openFileDlg = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Parses one .xsf file into the given grid in two passes over the same reader: the first
    ''' collects the lines after the CRC32 header up to "[End]" and checks their CRC32, the second
    ''' rewinds, reads the address format and copies every config data word into the grid. Any
    ''' exception is shown in a message box and leaves deviceFileLoaded False; the reader is closed
    ''' in Finally on every path. The array parameter refers to the caller's grid, so writes land
    ''' directly in configBuffer1 or configBuffer2.
    ''' </summary>
    Private Sub LoadDeviceFile(ByRef systemFile As String, ByRef configbuffer As String(,))
        Dim line As String
        Dim sr As System.IO.StreamReader
        ' Holds the lines covered by the CRC, from the line after the CRC32 header through "[End]"
        ' inclusive; it has 3001 slots, so a longer section raises an index exception that the
        ' Catch reports.
        Dim bArray(3000) As String

        Dim systemFileNameNoExt As String = System.IO.Path.GetFileNameWithoutExtension(systemFile)
        Dim linecount As Integer
        Dim crcStr32 As String
        Dim crcString As String

        Dim pgIndex As Integer
        Dim pgAdd As Integer
        Dim loopIndex As Integer
        Dim addStr As String

        sr = New System.IO.StreamReader(systemFile)
        ' Reset before anything is read, so every early exit and every exception leaves the flag
        ' False; only the last statement of the Try sets it True.
        deviceFileLoaded = False
        Try

            '//CRC32 :    12345678
            line = sr.ReadLine
            ' Looks for the "CRC32 :" header; if the stream ends first the file is rejected. An
            ' empty file makes the first ReadLine return Nothing, and the Contains call then
            ' throws into the Catch.
            Do Until line.Contains("CRC32 :")

                If sr.EndOfStream Then
                    MsgBox("This is not a xsf file.")
                    sr.Close()
                    Exit Sub
                End If

                line = sr.ReadLine
            Loop

            ' The stored CRC is everything from character position 10 of the header line onward
            ' (DELTA_INDEX is 10, used here as a plain offset), compared below as text against an
            ' eight-digit hex string.
            crcString = line.Substring(DELTA_INDEX)

            linecount = 0
            line = sr.ReadLine
            ' Copies each following line into bArray until the literal "[End]" line. A file with
            ' no "[End]" line keeps reading Nothing until bArray's bound is passed and the Catch
            ' reports the exception.
            Do Until line = "[End]"
                bArray(linecount) = line
                linecount = linecount + 1
                line = sr.ReadLine
            Loop

            ' The "[End]" line itself is part of the checked text, so linecount counts it too; for
            ' a section of 40 data lines plus "[End]", CalculateCRC32 is given 41 lines.
            bArray(linecount) = line
            linecount = linecount + 1
            ' Hex gives the checksum without leading zeros, so PadLeft restores eight digits
            ' before the text comparison; a checksum of 0xABC becomes "00000ABC".
            crcStr32 = Hex(UtilityModule.CalculateCRC32(bArray, linecount)).PadLeft(8, "0"c)

            ' A stored value of "00000000" passes without matching. On a mismatch the sub exits
            ' inside the Try, so Finally still closes the reader and deviceFileLoaded stays False.
            If (crcString <> crcStr32) And (crcString <> "00000000") Then
                MsgBox("Error: CRC32 verificatin failed.", MsgBoxStyle.Critical)
                Exit Sub
            End If

            ' The grid is cleared only after the CRC check passes, so a rejected file leaves the
            ' grid's earlier contents untouched; after clearing, any address the file does not
            ' list reads as "0000".
            For pgIndex = 0 To OFFSET_INDEX
                For pgAdd = 0 To 255
                    configbuffer(pgIndex, pgAdd) = "0000"
                Next
            Next

            '//i2c Address Format : 8-Bit
            sr.DiscardBufferedData()
            ' Together with DiscardBufferedData just above, moving the base stream to 0 restarts
            ' reading at the first line; without the discard the reader would keep handing back
            ' text it had already buffered from the old position.
            sr.BaseStream.Position = 0
            line = sr.ReadLine
            ' Skips to the "i2c Address Format" line; as in the CRC scan, a file without it ends
            ' in an exception from Contains on Nothing, reported by the Catch.
            Do Until line.Contains("i2c Address Format")
                line = sr.ReadLine
            Loop

            Dim addrFormat As String
            ' Only the exact text "8-Bit" after the colon and space selects 8-bit addressing;
            ' anything else is treated as 7-bit.
            If line.Substring(line.IndexOf(":") + 2) = "8-Bit" Then
                addrFormat = "8-Bit"
            Else
                addrFormat = "7-Bit"
            End If

            line = sr.ReadLine

            Dim deviceaddress As Byte
            ' Each pass of the outer loop handles one device block and ends on the line after "End
            ' Config Data"; the loop stops when that line is "[End]". The callers have already
            ' required exactly one device, but further blocks would all be written into the same
            ' grid.
            Do Until line = "[End]"
                ' Skips forward to the block's "//Device" header line.
                Do Until line.Contains("//Device")
                    line = sr.ReadLine
                Loop

                ' The device type is the text after the colon and a space on the header line; the
                ' address line is three reads further down.
                Dim DeviceType As String = line.Substring(line.IndexOf(":") + 2)

                line = sr.ReadLine
                line = sr.ReadLine
                line = sr.ReadLine

                ' The address is the last space-separated token with its first two characters
                ' dropped: for a line ending " 0xC0" the text "C0" becomes 192 through the "&H"
                ' prefix. CByte throws for anything above FF.
                deviceaddress = CByte(("&H" & line.Substring(line.LastIndexOf(" ") + 3)))

                ' In 8-bit format the byte is halved to the 7-bit address: 0xC0 (192) becomes 0x60
                ' (96). The division goes through a floating-point value, so an odd byte is
                ' rounded when converted back to Byte.
                If addrFormat = "8-Bit" Then
                    deviceaddress /= 2
                End If

                ' Three more lines are skipped, then everything up to "End User Properties"; the
                ' two reads after that leave line on the first config data row.
                line = sr.ReadLine
                line = sr.ReadLine
                line = sr.ReadLine

                Do Until line.Contains("End User Properties")
                    line = sr.ReadLine
                Loop

                line = sr.ReadLine
                line = sr.ReadLine

                ' Each config data row has the form "PPAA w0 w1 ... w15": two hex digits of page,
                ' two of starting address, then sixteen four-character words separated by single
                ' spaces. The block ends at the "End Config Data" line.
                Do Until line.Contains("End Config Data")

                    ' Maps the page to a grid row: 0x20 to 0, 0x21 to 1, 0x22 to 2; any other page
                    ' goes to row 6, so all such pages share that row and the last one written
                    ' wins.
                    If line.Substring(0, 2) = "20" Then
                        pgIndex = 0
                    ElseIf line.Substring(0, 2) = "21" Then
                        pgIndex = 1
                    ElseIf line.Substring(0, 2) = "22" Then
                        pgIndex = 2
                    Else
                        pgIndex = 6
                    End If

                    ' The starting address is the two hex digits after the page, so a row "2110
                    ' ..." fills grid row 1 from address 0x10 (16) to 0x1F (31).
                    pgAdd = CInt("&H" + line.Substring(2, 2))
                    ' Drops the "PPAA" token, leaving only the sixteen words.
                    line = line.Substring(line.IndexOf(" ") + 1)

                    ' Sixteen words per row, at addresses pgAdd to pgAdd+15. A starting address
                    ' above 0xF0 pushes the index past 255, and the resulting exception is
                    ' reported by the Catch with the grid partly filled.
                    For loopIndex = 0 To 15

                        ' Each word is the first four characters of what remains; for "1234 ----
                        ' 00FF ..." the first address gets "1234", the second is skipped and the
                        ' third gets "00FF".
                        addStr = line.Substring(0, 4)
                        ' A "----" word is skipped, so that address keeps the "0000" it was
                        ' cleared to.
                        If addStr <> "----" Then
                            configbuffer(pgIndex, pgAdd) = addStr
                        End If

                        ' Cuts the line after the next space; on the sixteenth word no space may
                        ' be left, IndexOf returns -1 and the whole remaining text is kept, which
                        ' the loop no longer reads.
                        line = line.Substring(line.IndexOf(" ") + 1)
                        pgAdd = pgAdd + 1

                    Next
                    line = sr.ReadLine
                Loop

                ' Moves past "End Config Data" to the line the outer loop tests for "[End]"; any
                ' other line sends the inner search on to the next "//Device" header.
                line = sr.ReadLine
            Loop
            deviceFileLoaded = True
        Catch ex As Exception
            ' Any exception from parsing, index bounds or conversion ends up here and is shown as
            ' its full text; the grid keeps whatever was written before the failure.
            MsgBox(ex.ToString)
        Finally
            ' Runs on every exit, including the Exit Sub paths inside the Try.
            sr.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds the comparison workbook: groups GroupArrays into DictGroup, then walks every register
    ''' table row, keeps those on pages 0x20 to 0x22 whose customer tag is "General" or "General_B",
    ''' reads the field from both grids and writes rows to the sheet. It then formats, sorts and
    ''' filters the sheet and saves it in the executable's directory. xlApp is created here and left
    ''' hidden; btnOK_Click shows it.
    ''' </summary>
    Private Sub CompareConfigFiles()

        Dim tempLoopOption As String = ""
        Dim TempList As List(Of List(Of String))
        Dim templist2 As List(Of String)

        ' One RegisterClass instance is reused for every table row; the loop overwrites the fields
        ' it needs before each GetConfigValue and SequoiaComparatorDecoder call.
        Dim tempRegister As New RegisterClass("", 32, 0, 0, 0, 0, "RW_2", 0, "", False, 0, 0, 0, 0, "", "")


        Dim pageIndex As Integer
        Dim pageAdd As Integer
        Dim loopIndex As Integer
        Dim loop0Str As String
        Dim loop1Str As String
        Dim intValue As Integer
        Dim data1 As String
        Dim data2 As String
        Dim intValue0 As Integer
        Dim intValue1 As Integer
        Dim hexValue0 As String
        Dim hexValue1 As String
        Dim decodedValue1 As String
        Dim decodedValue2 As String

        ' Column B text chosen by PageIndex: 0 gives "Loop A", 1 "Loop B", 2 "Common"; PageIndex
        ' must lie in 0 to 2 for this lookup.
        Dim Loops() As String = {"Loop A", "Loop B", "Common"}

        Dim wb As Microsoft.Office.Interop.Excel.Workbook
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet
        ' Directory of the running assembly; the workbook is saved there.
        Dim myCurrentDirectory As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)

        Dim xlRow As Integer = 1

        Dim date_String As String

        ' Timestamp suffix: a leading space, the four-digit year, an underscore, two-digit month
        ' and day, another underscore, then two-digit hour, minute and second, each padded with
        ' zeros. The leading space ends up inside the file name right after "Config_Comparison_".
        date_String = " " & Now.Year.ToString() & "_" & Now.Month.ToString().PadLeft(2, "0"c) & Now.Day.ToString().PadLeft(2, "0"c) & "_" & Now.Hour.ToString().PadLeft(2, "0"c) & Now.Minute.ToString().PadLeft(2, "0"c) & Now.Second.ToString().PadLeft(2, "0"c)

        Dim excelFileName As String = myCurrentDirectory & "\Config_Comparison_" & date_String & ".xlsx"

        ' Starts a new Excel instance; it stays invisible until btnOK_Click sets Visible.
        xlApp = New Microsoft.Office.Interop.Excel.Application
        wb = xlApp.Workbooks.Add
        ' The new workbook's first sheet is looked up by the name "sheet1".
        ws = wb.Sheets("sheet1")
        ' Text format for columns A to J keeps values such as "0x1A" and "0x1A [6:4]" exactly as
        ' written instead of letting Excel reinterpret them.
        ws.Range("A:J").NumberFormat = "@"

        ws.Range("A1").Value = "Dialog Name"
        ws.Range("B1").Value = "Loop"
        ws.Range("C1").Value = "Dialog Field Name"
        ws.Range("D1").Value = "Data 1"
        ' The header cells above the decoded values carry the two path-box texts on a second line,
        ' so the sheet names its two sources.
        ws.Range("E1").Value = "Config 1 Value" & vbCrLf & txtConfigPath1.Text
        ws.Range("F1").Value = "Data 2"
        ws.Range("G1").Value = "Config 2 Value" & vbCrLf & txtConfigPath2.Text
        ws.Range("H1").Value = "Register"
        ws.Range("I1").Value = "Page"
        ws.Range("J1").Value = "Address"

        ' Groups consecutive GroupArrays rows with the same register name into one list of [dialog
        ' path, field label] pairs; the current list is stored when the name changes and once more
        ' after the loop. Dictionary.Add requires each name to form one run and DictGroup to start
        ' empty, otherwise it throws.
        For index0 As Integer = 0 To GroupArrays.GetUpperBound(0)

            If GroupArrays(index0, REGISTER_NAME_INDEX) <> tempLoopOption Then
                If tempLoopOption <> "" Then
                    DictGroup.Add(tempLoopOption, TempList)
                End If

                tempLoopOption = GroupArrays(index0, REGISTER_NAME_INDEX)

                TempList = New List(Of List(Of String))
                templist2 = New List(Of String)
                templist2.Add(GroupArrays(index0, 1))
                templist2.Add(GroupArrays(index0, 2))

                TempList.Add(templist2)

            Else
                templist2 = New List(Of String)
                templist2.Add(GroupArrays(index0, 1))
                templist2.Add(GroupArrays(index0, 2))
                TempList.Add(templist2)

            End If
        Next

        ' Stores the last run, which the loop itself never flushes.
        If tempLoopOption <> "" Then
            DictGroup.Add(tempLoopOption, TempList)
        End If

        ' Row count from the total element count, assuming 16 columns per row: a table of 800 rows
        ' by 16 columns has Length 12800, giving 800 - 1 = 799 as the last row index.
        Dim raa As Integer = regArrays.Length / 16 - 1

        For index0 As Integer = 0 To raa

            ' Column 1 is the page; only 0x20, 0x21 and 0x22 go on, matching the three pages
            ' LoadDeviceFile maps to grid rows 0, 1 and 2.
            tempRegister.Page = regArrays(index0, 1)

            If (tempRegister.Page >= &H20) And (tempRegister.Page <= &H22) Then
                ' Column 15 is the customer tag; rows tagged other than "General" or "General_B"
                ' are skipped.
                tempRegister.Customer = regArrays(index0, 15)

                If (tempRegister.Customer = "General") Or (tempRegister.Customer = "General_B") Then

                    Dim stepName As String = regArrays(index0, 0)

                    ' On a board whose customer is not Torritix, registers named in
                    ' IsTorritixRegister are left out of the sheet entirely.
                    If (GlobalVariables.Board.Customer = "Torritix") Or ((GlobalVariables.Board.Customer <> "Torritix") And (Not IsTorritixRegister(stepName))) Then

                        ' The remaining descriptor fields come from the row: column 2 the grid
                        ' row, 3 the address within the page, 4 and 5 the lowest bit and bit
                        ' count, 9 the signed flag, then delta, offset, max, min and unit for the
                        ' decoder.
                        tempRegister.PageIndex = regArrays(index0, 2)
                        tempRegister.Address = regArrays(index0, 3)
                        tempRegister.Register = regArrays(index0, 0)
                        tempRegister.Start = regArrays(index0, 4)
                        tempRegister.Length = regArrays(index0, 5)
                        tempRegister.Signed = regArrays(index0, 9)
                        tempRegister.Delta = regArrays(index0, DELTA_INDEX)
                        tempRegister.Offset = regArrays(index0, OFFSET_INDEX)
                        tempRegister.Max = regArrays(index0, MAX_INDEX)
                        tempRegister.Min = regArrays(index0, MIN_INDEX)
                        tempRegister.Unit = regArrays(index0, UNIT_INDEX)

                        ' Address and bit range for column J, most significant bit first: address
                        ' 0x1A, Start 4 and Length 3 give "0x1A [6:4]".
                        data1 = "0x" & Hex(tempRegister.Address) & " [" + (tempRegister.Start + tempRegister.Length - 1).ToString + ":" & tempRegister.Start.ToString & "]"
                        ' The same descriptor reads the field from each grid; a field neither file
                        ' set reads as 0 because the grids start at "0000".
                        intValue0 = GetConfigValue(configBuffer1, tempRegister)
                        intValue1 = GetConfigValue(configBuffer2, tempRegister)

                        loop0Str = "0x" & Hex(tempRegister.Page).PadLeft(2, "0"c)

                        ' The raw values as hex text; these strings, not the decoded ones, decide
                        ' whether a row is highlighted.
                        hexValue0 = "0x" & Hex(intValue0)
                        hexValue1 = "0x" & Hex(intValue1)

                        ' Each side is decoded against its own grid, because several decodings
                        ' depend on other registers of the same configuration, such as phase count
                        ' and rate.
                        decodedValue1 = SequoiaComparatorDecoder(configBuffer1, tempRegister, intValue0)
                        decodedValue2 = SequoiaComparatorDecoder(configBuffer2, tempRegister, intValue1)

                        ' A register that has GroupArrays entries gets one row per entry,
                        ' highlighted or not; every other register gets a row only when its raw
                        ' values differ.
                        If DictGroup.ContainsKey(stepName) Then
                            Dim GroupList As New List(Of List(Of String))
                            Dim List1 As New List(Of String)
                            Dim List2 As New List(Of String)
                            GroupList = DictGroup(stepName)

                            ' One row per [dialog path, field label] pair; every row for this
                            ' register repeats the same values and location in columns D to J.
                            For index1 As Integer = 0 To GroupList.Count - 1
                                List1 = GroupList(index1)
                                List2 = List1

                                Dim DialogName As String = List2(0)
                                Dim Dialog_Field_Name As String = List2(1)

                                ' xlRow holds the last written row; it starts at 1 for the header,
                                ' so the first data row is 2.
                                xlRow += 1

                                ws.Range("A" & Microsoft.VisualBasic.Strings.LTrim(xlRow.ToString)).Value = DialogName
                                ws.Range("B" & Microsoft.VisualBasic.Strings.LTrim(xlRow.ToString)).Value = Loops(tempRegister.PageIndex)
                                ws.Range("C" & Microsoft.VisualBasic.Strings.LTrim(xlRow.ToString)).Value = Dialog_Field_Name
                                ws.Range("D" & Microsoft.VisualBasic.Strings.LTrim(xlRow.ToString)).Value = hexValue0
                                ws.Range("E" & Microsoft.VisualBasic.Strings.LTrim(xlRow.ToString)).Value = decodedValue1
                                ws.Range("F" & Microsoft.VisualBasic.Strings.LTrim(xlRow.ToString)).Value = hexValue1
                                ws.Range("G" & Microsoft.VisualBasic.Strings.LTrim(xlRow.ToString)).Value = decodedValue2
                                ws.Range("H" & Microsoft.VisualBasic.Strings.LTrim(xlRow.ToString)).Value = stepName
                                ws.Range("I" & Microsoft.VisualBasic.Strings.LTrim(xlRow.ToString)).Value = loop0Str
                                ws.Range("J" & Microsoft.VisualBasic.Strings.LTrim(xlRow.ToString)).Value = data1

                                ' Highlights the whole A to J row in light yellow when the raw hex
                                ' values differ; the final filter keys on this colour. Equal raw
                                ' values whose decoded text differs because of differing helper
                                ' registers are not highlighted.
                                If hexValue0 <> hexValue1 Then
                                    ws.Range("A" & Microsoft.VisualBasic.Strings.LTrim(xlRow.ToString) & ":J" & Microsoft.VisualBasic.Strings.LTrim(xlRow.ToString)).Interior.Color = Color.LightYellow
                                End If
                            Next
                        Else

                            ' Registers without a dialog entry are written only when their raw
                            ' values differ, and are then always highlighted.
                            If hexValue0 <> hexValue1 Then
                                ' The "zMiscellaneous" name sorts after the other dialog names in
                                ' the ascending sort on column A, so these rows end up at the
                                ' bottom; the field label is left empty.
                                Dim DialogName As String = "zMiscellaneous"
                                Dim Dialog_Field_Name As String = ""
                                xlRow += 1

                                ws.Range("A" & Microsoft.VisualBasic.Strings.LTrim(xlRow.ToString)).Value = DialogName
                                ws.Range("B" & Microsoft.VisualBasic.Strings.LTrim(xlRow.ToString)).Value = Loops(tempRegister.PageIndex)
                                ws.Range("C" & Microsoft.VisualBasic.Strings.LTrim(xlRow.ToString)).Value = Dialog_Field_Name
                                ws.Range("D" & Microsoft.VisualBasic.Strings.LTrim(xlRow.ToString)).Value = hexValue0
                                ws.Range("E" & Microsoft.VisualBasic.Strings.LTrim(xlRow.ToString)).Value = decodedValue1
                                ws.Range("F" & Microsoft.VisualBasic.Strings.LTrim(xlRow.ToString)).Value = hexValue1
                                ws.Range("G" & Microsoft.VisualBasic.Strings.LTrim(xlRow.ToString)).Value = decodedValue2
                                ws.Range("H" & Microsoft.VisualBasic.Strings.LTrim(xlRow.ToString)).Value = stepName
                                ws.Range("I" & Microsoft.VisualBasic.Strings.LTrim(xlRow.ToString)).Value = loop0Str
                                ws.Range("J" & Microsoft.VisualBasic.Strings.LTrim(xlRow.ToString)).Value = data1
                                ws.Range("A" & Microsoft.VisualBasic.Strings.LTrim(xlRow.ToString) & ":J" & Microsoft.VisualBasic.Strings.LTrim(xlRow.ToString)).Interior.Color = Color.LightYellow
                            End If


                        End If

                    End If
                End If
            End If

        Next


        ' Formatting is applied after all rows exist, so AutoFit sizes the columns to the data.
        ws.Range("A1:J1").EntireColumn.AutoFit()
        ws.Range("A1").Select()
        ws.Range("A:J").VerticalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
        ws.Range("A:J").HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
        ws.Range("A1:J1").Font.Bold = True
        ' Borders cover the header and every written row, down to xlRow.
        ws.Range("A1:J" & Microsoft.VisualBasic.Strings.LTrim(xlRow.ToString)).Cells.Borders.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
        ws.Range("A:J").NumberFormat = "@"

        ' Installs filter buttons on the header over the used range; the colour filter below works
        ' on the same columns.
        ws.Range("A1:J" & Microsoft.VisualBasic.Strings.LTrim(xlRow.ToString)).AutoFilter(1)

        ' Data rows only, from row 2 to xlRow, so the header stays on top during the sort.
        Dim sortRange As Microsoft.Office.Interop.Excel.Range = ws.Range("A2:J" & Microsoft.VisualBasic.Strings.LTrim(xlRow.ToString))
        sortRange.Select()
        ' The sort key lies in column A, so rows are ordered by dialog name.
        sortRange.Sort(sortRange.Range("A2"), Microsoft.Office.Interop.Excel.XlSortOrder.xlAscending)

        ' Filters column A by cell colour, leaving only the light-yellow rows, that is the
        ' registers whose raw values differ; the other rows stay in the sheet, hidden.
        sortRange.AutoFilter(Field:=1, Criteria1:=System.Drawing.Color.LightYellow, _
                                    Operator:=Microsoft.Office.Interop.Excel.XlAutoFilterOperator.xlFilterCellColor)


        ' Turns off Excel's prompts so SaveAs runs without stopping for a confirmation dialog.
        xlApp.Application.DisplayAlerts = False
        ' Saves under the timestamped name in the executable's directory; a failure here is not
        ' caught in this method.
        wb.SaveAs(excelFileName)

        ' Requests Excel's full-screen view; the window itself is shown by btnOK_Click.
        xlApp.DisplayFullScreen = True

    End Sub

    ''' <summary>
    ''' Tells whether a register name is in a fixed list of names that CompareConfigFiles leaves out
    ''' on boards whose customer is not Torritix. The match is exact and case-sensitive through
    ''' Array.IndexOf, which returns -1 when the name is absent; the list is built again on each
    ''' call.
    ''' </summary>
    Private Function IsTorritixRegister(register As String) As Boolean

        If Array.IndexOf(New String() {"lp0_loadline_scale", "lp1_loadline_scale",
                            "drid_meas_en", "drid_sel",
                            "dcr_tcomp_alt",
                            "apc_alt",
                            "ioffset_alt",
                            "dr_nl_knee_alt",
                            "dr_nl_gain_alt",
                            "lp0_kavp", "lp1_kavp",
                            "dr_nl_knee_alt_lp1",
                            "dr_nl_gain_altLlp1",
                            "dcr_tcomp_alt_lp1",
                            "apc_alt_lp1",
                            "ioffset_alt_lp1",
                            "imon_pad_sel",
                            "imon_flip",
                            "imon_drive_en"}, register) <> -1 Then

            Return True
        Else

            Return False

        End If

    End Function

    ''' <summary>
    ''' Pulls one bit field out of a grid word. The word at [PageIndex, Address] is turned into
    ''' binary text, and the substring arithmetic treats it as 16 characters with bit 15 first: for
    ''' word "1234", Start 4 and Length 4 the text is 0001001000110100, the substring starts at 16 -
    ''' 8 = 8, giving "0011" = 3, which is bits 7:4 of 0x1234.
    ''' </summary>
    Private Function GetConfigValue(ByRef configBuffer As String(,), register As RegisterClass) As Integer
        Dim regValue As Integer = 0
        ' Any failure, such as Start + Length above 16 giving a negative substring start, or a
        ' PageIndex or Address outside the grid, shows the exception text and returns 0, so the
        ' sheet then carries 0 for that side.
        Try
            regValue = Bin2Int(Hex2Bin(configBuffer(register.PageIndex, register.Address), 4).Substring(16 - (register.Start + register.Length), register.Length), False)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        Return regValue

    End Function

    ''' <summary>
    ''' Turns a raw field value into display text. Most fields use linear scaling, Delta times the
    ''' value plus Offset followed by the unit; a set of named registers use their own formulas or
    ''' lookup tables. Several formulas depend on other fields of the same configuration, so those
    ''' helper values are read from the grid passed in, through descriptors in
    ''' SierraBRegisterModule.SierraB.
    ''' </summary>
    Private Function SequoiaComparatorDecoder(ByRef configBuffer As String(,), register As RegisterClass, value As Integer) As String

        Dim intValue As Integer
        Dim decodedValue As String

        ' These eleven helper reads run on every call, whichever case is taken, and each goes
        ' through GetConfigValue's error handling.
        Dim reg_lp0_kfp_slow_index As Integer = GetConfigValue(configBuffer, SierraBRegisterModule.SierraB.LP0_KFP_SLOW_INDEX)
        Dim reg_lp1_kfp_slow_index As Integer = GetConfigValue(configBuffer, SierraBRegisterModule.SierraB.LP1_KFP_SLOW_INDEX)
        Dim reg_lp0_fast_num_avg As Integer = GetConfigValue(configBuffer, SierraBRegisterModule.SierraB.LP0_FAST_NUM_AVG)
        Dim reg_lp1_fast_num_avg As Integer = GetConfigValue(configBuffer, SierraBRegisterModule.SierraB.LP1_FAST_NUM_AVG)
        Dim reg_fast_num_avg As Integer = GetConfigValue(configBuffer, SierraBRegisterModule.SierraB.FAST_NUM_AVG)

        Dim lp0_nph_max As Integer = GetConfigValue(configBuffer, SierraBRegisterModule.SierraB.LP0_NPH_MAX)
        Dim lp1_nph_max As Integer = GetConfigValue(configBuffer, SierraBRegisterModule.SierraB.LP1_NPH_MAX)
        Dim lp0_osrate As Integer = GetConfigValue(configBuffer, SierraBRegisterModule.SierraB.LP0_OSRATE)
        Dim lp1_osrate As Integer = GetConfigValue(configBuffer, SierraBRegisterModule.SierraB.LP1_OSRATE)
        Dim lp0_icc_max_scale As Integer = GetConfigValue(configBuffer, SierraBRegisterModule.SierraB.LP0_ICC_MAX_SCALE)
        Dim lp1_icc_max_scale As Integer = GetConfigValue(configBuffer, SierraBRegisterModule.SierraB.LP1_ICC_MAX_SCALE)

        Dim ktgfp_slow As Single
        Dim slow_acos As Single
        Dim dcm_f_pointer1 As Integer
        Dim tempInt As Integer
        Dim tempInt1 As Integer

        ' A missing descriptor yields empty text; CompareConfigFiles always passes its reused
        ' instance.
        If register Is Nothing Then
            decodedValue = ""
        Else
            ' The case is chosen by register name; names not listed fall to the linear formula at
            ' the end.
            Select Case register.Register

                ' Slow telemetry filter for loop A. The field packs an exponent pointer in bits
                ' 4:2 and a mantissa in bits 1:0, which give a coefficient a; the result is k /
                ' 6.28318 times the arccosine of (4(1-a) - (1-a)^2 - 1) / (2(1-a)), shown in KHz,
                ' with k = 50000 / (phase count × rate).
                Case "lp0_kfp_slow_index"

                    ' Because / is floating-point division, a zero phase count or rate gives an
                    ' infinite k rather than an exception.
                    ktgfp_slow = 50000 / (lp0_nph_max * lp0_osrate)
                    ' Pointer 0 means a = mantissa / 1024; value 2 gives 2/1024.
                    If ((value \ 4) And 7) = 0 Then
                        slow_acos = (value And 3) / 1024
                    Else
                        ' Otherwise a = (4 + mantissa) × 2^(pointer - 1) / 1024: value 13 has
                        ' pointer 3 and mantissa 1, so a = 5 × 4 / 1024 = 20/1024.
                        dcm_f_pointer1 = (value \ 4) And 7
                        slow_acos = ((4 + value Mod 4) * 2 ^ (dcm_f_pointer1 - 1)) / 1024
                    End If

                    ' With a = 20/1024 the arccosine argument is about 0.9998 and the angle about
                    ' 0.0197 rad; with k = 500 (4 phases, rate 25) the result is about 1.57 KHz.
                    decodedValue = Format(ktgfp_slow / 6.28318 * Math.Acos((4 * (1 - slow_acos) - (1 - slow_acos) ^ 2 - 1) / (2 * (1 - slow_acos))), "0.0000 KHz")

                ' Same decoding for loop B, using loop B's phase count and rate.
                Case "lp1_kfp_slow_index"

                    ktgfp_slow = 50000 / (lp1_nph_max * lp1_osrate)
                    If ((value \ 4) And 7) = 0 Then
                        slow_acos = (value And 3) / 1024
                    Else
                        dcm_f_pointer1 = (value \ 4) And 7
                        slow_acos = ((4 + value Mod 4) * 2 ^ (dcm_f_pointer1 - 1)) / 1024
                    End If

                    decodedValue = Format(ktgfp_slow / 6.28318 * Math.Acos((4 * (1 - slow_acos) - (1 - slow_acos) ^ 2 - 1) / (2 * (1 - slow_acos))), "0.0000 KHz")

                ' Fast telemetry averaging window for loop A: 8 × 2^value divided by k, in ms;
                ' with k = 500 and value 3 this is 64 / 500 = 0.1280 ms.
                Case "lp0_fast_num_avg"
                    ktgfp_slow = 50000 / (lp0_nph_max * lp0_osrate)
                    decodedValue = Format(8 * 2 ^ (value) / ktgfp_slow, "0.0000 ms")

                Case "lp1_fast_num_avg"
                    ktgfp_slow = 50000 / (lp1_nph_max * lp1_osrate)
                    decodedValue = Format(8 * 2 ^ (value) / ktgfp_slow, "0.0000 ms")

                ' The common input filter uses a fixed divisor of 250: value 3 gives 64 / 250 =
                ' 0.256 ms.
                Case "fast_num_avg"
                    decodedValue = Format(8 * 2 ^ (value) / 250, "0.000 ms")

                ' Stored as the cycle count minus 2, so value 0 reads "2 Fsw cycles". Only the
                ' loop A name has this case.
                Case "lp0_ibal_nfsw_cycle_detect"
                    decodedValue = (value + 2).ToString + " Fsw cycles"

                ' Linear scaling shown in mV; the negative-threshold case below is the same with a
                ' "-" prefixed.
                Case "lp0_ki_delta_nl_pos_thr", "lp1_ki_delta_nl_pos_thr"
                    decodedValue = (value * register.Delta + register.Offset).ToString + " mV"

                Case "lp0_ki_delta_nl_neg_thr", "lp1_ki_delta_nl_neg_thr"
                    decodedValue = "-" + (value * register.Delta + register.Offset).ToString + " mV"

                ' The upper four bits are an exponent e and the lower four a mantissa m; the
                ' result is 1000000 / (40 × (m + 16) × 2^e) in KHz. Value 0x23 gives e = 2, m = 3,
                ' so 1000000 / (40 × 19 × 4) = 328.947KHz.
                Case "lp0_fatr1_tmax", "lp1_fatr1_tmax", "lp0_fatr2_tmax", "lp1_fatr2_tmax"

                    tempInt = value \ 16
                    tempInt1 = value Mod 16
                    decodedValue = Format(1000000 / (40 * (tempInt1 + 16) * 2 ^ tempInt), "0.000KHz")

                ' The tables in this and the following cases are indexed directly by the value,
                ' which must fall within the table: 0 to 7, or 0 to 3 for the tracking OOVP
                ' threshold.
                Case "lp0_atrlz_ton", "lp1_atrlz_ton"
                    '  Value: {0} = 200nS, {1} = 400nS, {2} = 600nS, {3} = 900nS, {4} = 1200nS, {5} = 1600nS, {6} = 2000nS, {7} = 2600nS
                    decodedValue = ({"200nS", "400nS", "600nS", "900nS", "1200nS", "1600nS", "2000nS", "2600nS"})(value)

                Case "lp0_atrlz_toff", "lp1_atrlz_toff"
                    '  Value: {0} = 200nS, {1} = 400nS, {2} = 600nS, {3} = 900nS, {4} = 1200nS, {5} = 1600nS, {6} = 2000nS, {7} = 2600nS
                    decodedValue = ({"200nS", "400nS", "600nS", "900nS", "1200nS", "1600nS", "2000nS", "2600nS"})(value)

                Case "lp0_atrl_hiz_imin_ph", "lp1_atrl_hiz_imin_ph"
                    '  Value: {0} = 0 A, {1} = 2 A, {2} = 4 A, {3} = 6 A, {4} = 8 A, {5} = 10 A, {6} = 12 A, {7} = 15 A
                    decodedValue = ({"0 A", "2 A", "4 A", "6 A", "8 A", "10 A", "12 A", "15 A"})(value)

                Case "lp0_atrh3_toff", "lp1_atrh3_toff"
                    '  Value:  {0} = 300nS, {1} = 400nS, {2} = 450nS, {3} = 500nS, {4} = 550nS, {5} = 600nS, {6} = 800nS, {7} = 1000nS
                    decodedValue = ({"300nS", "400nS", "450nS", "500nS", "550nS", "600nS", "800nS", "1000nS"})(value)

                Case "lp0_oovp_track_thr", "lp1_oovp_track_thr"
                    '  Value: {0} = 0.2V, {1} = 0.3V, {2} = 0.4V, {3} = 0.5V
                    decodedValue = ({"0.2V", "0.3V", "0.4V", "0.5V"})(value)

                Case "lp0_oovp_fixed_thr", "lp1_oovp_fixed_thr"
                    '  Value: {0} = 1.2V, {1} = 1.5V, {2} = 1.8V, {3} = 2.1V, {4} = 2.4V, {5} = 2.8V, {6} = 3.1V, {7} = 3.45V
                    decodedValue = ({"1.2V", "1.5V", "1.8V", "2.1V", "2.4V", "2.8V", "3.1V", "3.45V"})(value)

                Case "lp0_pd_add_hyst", "lp1_pd_add_hyst"
                    '  Values: {0} = 1A, {1} = 2A, {2} = 3A, {3} = 4A, {4} = 6A, {5} = 8A, {6} = 10A, {7} = 12A
                    decodedValue = ({"1A", "2A", "3A", "4A", "6A", "8A", "10A", "12A"})(value)

                ' Only the low 14 bits are used, so 0x4005 decodes as 5, and the text stays empty
                ' when the descriptor's Max is 0.
                Case "lp3_pin_slow"
                    intValue = value And &H3FFF
                    If register.Max <> 0 Then
                        decodedValue = (register.Delta * intValue + register.Offset) & " " & register.Unit
                    Else
                        decodedValue = ""
                    End If

                ' The stored value is scaled by a power of two from the loop's scale field: value
                ' 100 with scale 1 shows 200 and the unit.
                Case "lp0_icc_max"

                    ' The product is a Double, rounded when stored in the Integer.
                    intValue = value * 2 ^ lp0_icc_max_scale
                    decodedValue = intValue & " " & register.Unit

                Case "lp1_icc_max"
                    intValue = value * 2 ^ lp1_icc_max_scale
                    decodedValue = intValue & " " & register.Unit

                ' Power-on and power-off delays: bits 1:0 are a mantissa m and bits 4:2 an
                ' exponent e. Values up to 3 are linear, 0.2 × m ms; larger ones give 0.2 × (4 +
                ' m) × 2^(e - 1) ms, so value 9 (m = 1, e = 2) is 0.2 × 5 × 2 = 2.0 ms and value 2
                ' is 0.4 ms.
                Case "lp0_ton_delay", "lp1_ton_delay", "lp0_toff_delay", "lp1_toff_delay"
                    tempInt = value And 3
                    tempInt1 = (value \ 4) And 7
                    If value > 3 Then
                        decodedValue = Format(0.2 * (4 + tempInt) * 2 ^ (tempInt1 - 1), "0.0") & " ms"
                    Else
                        decodedValue = Format(0.2 * tempInt, "0.0") & " ms"

                    End If

                ' Linear scaling with a "-" prefix, so the limit reads as a negative value with
                ' its unit.
                Case "lp0_ncl_ilimit", "lp1_ncl_ilimit"
                    decodedValue = "-" + (value * register.Delta + register.Offset).ToString & " " & register.Unit

                ' An explicit chain instead of a table: values 0 to 3 map to 0.2 V up to 0.5 V,
                ' and any other value reads "0 V" rather than raising an exception.
                Case "lp0_ouvp_track_thr", "lp1_ouvp_track_thr"
                    If value = 0 Then
                        decodedValue = "0.2 V"
                    ElseIf value = 1 Then
                        decodedValue = "0.3 V"
                    ElseIf value = 2 Then
                        decodedValue = "0.4 V"
                    ElseIf value = 3 Then
                        decodedValue = "0.5 V"
                    Else
                        decodedValue = "0 V"
                    End If

                ' Default linear decoding: Delta × value + Offset, then a space and the unit. For
                ' a signed field the raw value and the field length first go through
                ' UtilityModule.UInt2Int.
                Case Else
                    If register.Signed = True Then
                        decodedValue = (UtilityModule.UInt2Int(value, register.Length) * register.Delta + register.Offset).ToString & " " & register.Unit
                    Else
                        decodedValue = (value * register.Delta + register.Offset).ToString & " " & register.Unit
                    End If

            End Select
        End If

        Return decodedValue

    End Function

End Class
