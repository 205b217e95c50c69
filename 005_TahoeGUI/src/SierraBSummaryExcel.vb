Imports System.IO
Imports System.Reflection
Imports Microsoft.Office.Interop

''' <summary>
''' A form whose OK button reads register values from the selected device through UsbCommandModule
''' and writes them to a new Excel workbook, one row per dialog field. Cancel closes the form and
''' does nothing else. The two register-name tables and the radio buttons decide which registers get
''' rows. DictGroup carries the chosen table into the write loop. xlApp carries the Excel instance
''' from GenerateSummary to the click handler that shows it. All work happens synchronously inside
''' the OK click, and the form closes after one run.
''' </summary>
Public Class SierraBSummaryExcel
    ''' <summary>
    ''' Binds PostMessage to the ANSI export PostMessageA in user32. ExactSpelling stops the runtime
    ''' from trying other name variants, so the entry point must match exactly. SetLastError lets
    ''' Marshal.GetLastWin32Error report the Windows error after a zero return. PostMessage puts a
    ''' message on a queue and returns at once, without waiting for it to be handled. A nonzero
    ''' result means the message was queued.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("user32", EntryPoint:="PostMessageA", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)>
    Public Shared Function PostMessage(ByVal hwnd As Integer, ByVal wMsg As Integer,
ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

    ''' <summary>
    ''' &amp;H12 is 18, the Windows message number of WM_QUIT. GetMessage returns zero when it
    ''' retrieves this message, which is how a thread's message loop knows to stop.
    ''' </summary>
    Const WM_QUIT = &H12
    ''' <summary>
    ''' Maps a register name from column 0 of the chosen table to its [dialog name, field label]
    ''' pairs. GenerateSummary fills it and nothing clears it. A second run on the same form
    ''' instance would call Add with keys already present and throw, so the form allows only one run
    ''' before it closes.
    ''' </summary>
    Private DictGroup As New Dictionary(Of String, List(Of List(Of String)))
    ''' <summary>
    ''' Register table from SierraBRegisterModule. Columns used here: 0 name, 1 page, 2 page index
    ''' into strLoops, 3 address, 4 start bit, 5 length, 9 signed, 10 delta, 11 offset, 12 max, 13
    ''' min, 14 unit, 15 customer tag. The row count in GenerateSummary assumes exactly 16 columns.
    ''' </summary>
    Dim regArrays(,) As String = SierraBRegisterModule.SierraBRegisterArray
    ''' <summary>
    ''' Holds the Excel application object between the two steps of a run. GenerateSummary creates
    ''' it and leaves it hidden, and the OK handler sets Visible afterwards. It stays Nothing after
    ''' Cancel. If GenerateSummary throws before creating Excel, the handler never reaches the
    ''' Visible line, because the exception leaves the handler first.
    ''' </summary>
    Private xlApp As Excel.Application
    ''' <summary>
    ''' Starts as an empty 0 by 0 array. GenerateSummary replaces it with one of the two tables
    ''' before reading it.
    ''' </summary>
    Dim GroupArrays(,) As String = New String(-1, -1) {}
    ''' <summary>
    ''' Rows are {register name, dialog name, field label}. A register name must match column 0 of
    ''' the register table exactly to produce a row, and all rows for one name must be adjacent.
    ''' This table drives the "GUI Display Registers only" option.
    ''' </summary>
    Dim GUIDisplayRegistersArray(,) As String = New String(,) _
        {{"alt_vboot_en", "SVID\MISC", "Enabled Vboot is 0.8V when VADDR is tied to GND"},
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
        {"lp0_ocwarn_fsw_ncount", "Output Settings\Loop A\Iout Protection", "Assertion Filter"},
        {"lp0_ocwarn_min_on_time", "Output Settings\Loop A\Iout Protection", "Assertion Min On Time"},
        {"lp0_on_off_config", "PMBus Configuration\Loop A", "Start-up Logic"},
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
        {"lp0_pwm_min_thiz", "Misc\Driver", "Min Hi-Z - Loop A"},
        {"lp0_pwm_min_toff", "Misc\Driver", "Min Toff time for next Pulse - Loop A"},
        {"lp0_pwm_min_ton", "Misc\Driver", "Min Pulse Width - Loop A"},
        {"lp0_pwmcnt_adj", "Current Sense\Loop A", "Sampling Position Adjust"},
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
        {"lp0_traveler", "Current Sense\Loop A", "PowerStage"},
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
        {"lp1_ocwarn_fsw_ncount", "Output Settings\Loop B\Iout Protection", "Assertion Filter"},
        {"lp1_ocwarn_min_on_time", "Output Settings\Loop B\Iout Protection", "Assertion Min On Time"},
        {"lp1_on_off_config", "PMBus Configuration\Loop B", "Start-up Logic"},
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
        {"lp1_pwm_min_thiz", "Misc\Driver", "Min Hi-Z - Loop B"},
        {"lp1_pwm_min_toff", "Misc\Driver", "Min Toff time for next Pulse - Loop B"},
        {"lp1_pwm_min_ton", "Misc\Driver", "Min Pulse Width - Loop B"},
        {"lp1_pwmcnt_adj", "Current Sense\Loop B", "Sampling Position Adjust"},
        {"lp1_spare_cfg5", "Phase and Frequency", "Operation Mode"},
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
        {"lp1_traveler", "Current Sense\Loop B", "PowerStage"},
        {"lp1_vboot", "SVID\Loop B\Platform Performances & Identification Register", "Vboot"},
        {"lp1_vid_table", "SVID\Loop B\Platform Performances & Identification Register", "VID Table"},
        {"lp1_vid_vmax_reject_en", "SVID\Loop B\Platform Performances & Identification Register", "Enabled VID reject if VID+offset higher than Vout max"},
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
    ''' Same layout as the GUI table, used for the "All Registers" option and as the fallback.
    ''' Entries with empty dialog and field names still produce rows, with blank Dialog Name and
    ''' Dialog Field Name cells.
    ''' </summary>
    Dim AllRegistersArray(,) As String = New String(,) _
    {{"alt_vboot_en", "SVID\MISC", "Enabled Vboot is 0.8V when VADDR is tied to GND"},
{"lanletra_ocp_en", "", ""},
{"apc_alt", "Torritix", "Isen gain:"},
{"apc_alt_lp1", "Torritix", "Isen gain: - Loop B"},
{"atsen_meas_en", "Temp Settings", "TSEN1 Sense Method"},
{"atsen_temp_source_type", "Temp Settings", "TSEN1 Sense Method"},
{"atsen_temp_trim", "Temp Settings", "Temp Offset - TSEN1"},
{"auto_cal_en", "", ""},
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
{"dr_nl_gain_alt_lp1", "", ""},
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
{"fault1_mask_35_30", "", ""},
{"fault1_mask_lp", "Multi Function\Fault Signal", "Loop A selected - Fault 1"},
{"fault1_pad_sel", "Multi Function\Pin Settings", "Function - MP_FAULT1"},
{"fault1_sel", "Multi Function\Fault Signal", "Persistence - Fault 1"},
{"fault2_drive_en", "Multi Function\Pin Settings", "Drive - MP_FAULT2"},
{"fault2_flip", "Multi Function\Pin Settings", "Polarity - MP_FAULT2"},
{"fault2_mask_15_0", "Multi Function\Fault Signal", "Signal Mapping - Fault 2"},
{"fault2_mask_29_16", "Multi Function\Fault Signal", "Signal Mapping - Fault 2"},
{"fault2_mask_35_30", "", ""},
{"fault2_mask_lp", "Multi Function\Fault Signal", "Loop A selected - Fault 2"},
{"fault2_pad_sel", "Multi Function\Pin Settings", "Function - MP_FAULT2"},
{"fault2_sel", "Multi Function\Fault Signal", "Persistence - Fault 2"},
{"force_duty_qual", "", ""},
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
{"is_se_en", "", ""},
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
{"lp0_bif_vs_step", "", ""},
{"lp0_bif_vs_step_en", "", ""},
{"lp0_bif_vs_step_lim", "", ""},
{"lp0_bif_vs_step_lim_en", "", ""},
{"lp0_capability", "SVID\Loop A\Platform Performances & Identification Register", "Capability (06h) (1 byte) (in HEX)"},
{"lp0_dcr_mode", "Current Sense\Loop A", "Current Sense Type"},
{"lp0_dcr_tcomp", "Current Sense\Loop A", "Isen Gain TC"},
{"lp0_decay_offset", "Nonlinear\Loop A\DVID", "Voffset for Decay operation"},
{"lp0_dkavp_pfm", "Power State Transition\Loop A\PFM", "Loadline in PFM"},
{"lp0_doubler_mode_n_cfg", "Phase and Frequency", "Use Doubler Driver - Loop A"},
{"lp0_drfault_en", "", ""},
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
{"lp0_en_to_svid_rdy_latency", "", ""},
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
{"lp0_gamer_ps_en", "", ""},
{"lp0_hc_support", "SVID\Loop A\Platform Performances & Identification Register", "VR13.HC Support (2Ah : b7)"},
{"lp0_hiz_shutdown_en", "On/Off Settings\Loop A", "Hi-Z Shutdown"},
{"lp0_hss_ilimit", "Output Settings\Loop A\Iout Protection", "Threshold - P2CL"},
{"lp0_ibal_2ph_mode_en", "", ""},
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
{"lp0_icc_max_ovrclk", "", ""},
{"lp0_icc_max_scale", "", ""},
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
{"lp0_kslope_corr", "", ""},
{"lp0_kslope_didv", "", ""},
{"lp0_kslope_didv_smalll", "", ""},
{"lp0_ktrack_hiz", "", ""},
{"lp0_ktrack_off", "", ""},
{"lp0_ktrack_on", "", ""},
{"lp0_ktrack_tr", "", ""},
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
{"lp0_ocp_itot_avg_ps0", "", ""},
{"lp0_ocp_itot_fsw_ps0", "", ""},
{"lp0_ocp_itot_warn_ps0", "", ""},
{"lp0_ocwarn_fsw_ncount", "Output Settings\Loop A\Iout Protection", "Assertion Filter"},
{"lp0_ocwarn_min_on_time", "Output Settings\Loop A\Iout Protection", "Assertion Min On Time"},
{"lp0_on_off_config", "PMBus Configuration\Loop A", "Start-up Logic"},
{"lp0_one_over_l", "", ""},
{"lp0_oovp_fixed_en", "Output Settings\Loop A\Vout Protection", "Fixed OOVP"},
{"lp0_oovp_fixed_thr", "Output Settings\Loop A\Vout Protection", "Fixed OOVP Threshold"},
{"lp0_oovp_track_en", "Output Settings\Loop A\Vout Protection", "Tracking OOVP"},
{"lp0_oovp_track_thr", "Output Settings\Loop A\Vout Protection", "Tracking OOVP Threshold"},
{"lp0_operation", "PMBus Configuration\Loop A", "Operation Command"},
{"lp0_osp_duty_limit", "Misc\OSP", "Max duty during OSP Detection - Loop A"},
{"lp0_osp_en", "Misc\OSP", "OSP Function - Loop A"},
{"lp0_osp_en_ton_delay", "", ""},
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
{"lp0_pfm_ton_scale_en", "", ""},
{"lp0_ph_fault_di", "Output Settings\Loop A\Iout Protection", "Threshold @ Vout=1.76V - Phase Fault"},
{"lp0_phshed_act_otp", "Power State Transition\Loop A\PS0-PS4", "Auto Phasing"},
{"lp0_pid_nph_scale_strength", "Feedback Loop\Loop A\PID", "PID Scaling Weight"},
{"lp0_pid_scale_vin_en", "Feedback Loop\Loop A\PID", "Vin_scale_enabled"},
{"lp0_pin_alert_clr_sel", "", ""},
{"lp0_prot_id", "SVID\Loop A\Platform Performances & Identification Register", "Protocol ID"},
{"lp0_psys_enable", "", ""},
{"lp0_pwm_blank_less10ns", "", ""},
{"lp0_pwm_enforce_disable", "", ""},
{"lp0_pwm_min_thiz", "Misc\Driver", "Min Hi-Z - Loop A"},
{"lp0_pwm_min_toff", "Misc\Driver", "Min Toff time for next Pulse - Loop A"},
{"lp0_pwm_min_ton", "Misc\Driver", "Min Pulse Width - Loop A"},
{"lp0_pwm_min_ton_disable", "", ""},
{"lp0_pwmcnt_adj", "Current Sense\Loop A", "Sampling Position Adjust"},
{"lp0_pwmwin_dly", "", ""},
{"lp0_pwmwin_tr_dly", "", ""},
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
{"lp0_traveler", "Current Sense\Loop A", "PowerStage"},
{"lp0_vboot", "SVID\Loop A\Platform Performances & Identification Register", "Vboot"},
{"lp0_verr_big_thr", "", ""},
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
{"lp0_vout_offset_ll", "", ""},
{"lp0_vr_en_sel", "Multi Function\Pin Settings", "Loop A VR_EN Selection"},
{"lp0_vr_tol", "SVID\Loop A\Platform Performances & Identification Register", "Tolerance"},
{"lp0_vstart", "", ""},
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
{"lp1_bif_vs_step", "", ""},
{"lp1_bif_vs_step_en", "", ""},
{"lp1_bif_vs_step_lim", "", ""},
{"lp1_bif_vs_step_lim_en", "", ""},
{"lp1_capability", "SVID\Loop B\Platform Performances & Identification Register", "Capability (06h) (1 byte) (in HEX)"},
{"lp1_dcr_mode", "Current Sense\Loop B", "Current Sense Type"},
{"lp1_dcr_tcomp", "Current Sense\Loop B", "Isen Gain TC"},
{"lp1_decay_offset", "Nonlinear\Loop B\DVID", "Voffset for Decay operation"},
{"lp1_dkavp_pfm", "Power State Transition\Loop B\PFM", "Loadline in PFM"},
{"lp1_doubler_mode_n_cfg", "Phase and Frequency", "Use Doubler Driver - Loop B"},
{"lp1_drfault_en", "", ""},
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
{"lp1_en_to_svid_rdy_latency", "", ""},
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
{"lp1_fsw_hop_blank", "", ""},
{"lp1_fsw_spectrum_delay", "Overclocking\Loop B", "Fsw spectrum sweep duration"},
{"lp1_fsw_spectrum_en", "Overclocking\Loop B", "Enable Fsw spread spectrum"},
{"lp1_hiz_shutdown_en", "On/Off Settings\Loop B", "Hi-Z Shutdown"},
{"lp1_hss_ilimit", "Output Settings\Loop B\Iout Protection", "Threshold - P2CL"},
{"lp1_ibal_2ph_mode_en", "", ""},
{"lp1_ibal_ki_index", "Current Balance\Loop B", "Ki"},
{"lp1_ibal_kp", "Current Balance\Loop B", "Kp"},
{"lp1_ibal_kp_fatr", "Nonlinear\Loop B\FATR", "FATR Ibal Kp"},
{"lp1_ibal_nfsw_cycle_detect", "", ""},
{"lp1_ibal_offset_pct_ph2", "Current Balance\Loop B", "Ph2"},
{"lp1_ibal_offset_pct_ph3", "Current Balance\Loop B", "Ph3"},
{"lp1_ibal_offset_pct_ph4", "Current Balance\Loop B", "Ph4"},
{"lp1_ibal_osrate_delta", "", ""},
{"lp1_icc_max", "SVID\Loop B\Platform Performances & Identification Register", "ICC Max"},
{"lp1_icc_max_add", "SVID\Loop B\Platform Performances & Identification Register", "ICC Max Add (50h)"},
{"lp1_icc_max_ovrclk", "", ""},
{"lp1_icc_max_scale", "", ""},
{"lp1_icur_scale", "SVID\Loop B\Platform Performances & Identification Register", "Iout scaling"},
{"lp1_ioffset_delta_vout_scale", "Current Sense\Loop B", "Ioffset Adjust by Vout"},
{"lp1_ioffset_ps0", "Current Sense\Loop B", "PS0 Ioffset"},
{"lp1_ioffset_ps1", "Current Sense\Loop B", "PS1 Ioffset"},
{"lp1_ioffset_ps2", "Current Sense\Loop B", "PS2 Ioffset"},
{"lp1_ioffset_ps3", "Current Sense\Loop B", "PS3 Ioffset"},
{"lp1_iph_imbalance_thr", "", ""},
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
{"lp1_kmid_avp", "", ""},
{"lp1_kp_avp_delta_atr", "Nonlinear\Loop B\ATR", "ATR Kp(AVP)"},
{"lp1_kp_avp_index_1ph", "Feedback Loop\Loop B\PID", "Kp(AVP)"},
{"lp1_kp_avp_index_pfm", "Power State Transition\Loop B\PFM", "Kp(AVP)"},
{"lp1_kp_delta_fatr", "Nonlinear\Loop B\FATR", "Kp"},
{"lp1_kp_esr_index", "Nonlinear\Loop B\DVID", "ESR Compensation Index"},
{"lp1_kp_ff_lpf", "Feedback Loop\Loop B\PID", "FeedForward Kp"},
{"lp1_kp_index_1ph", "Feedback Loop\Loop B\PID", "Kp"},
{"lp1_kpid_delta_ss", "Feedback Loop\Loop B\Soft Start", "PID reduction"},
{"lp1_kslope_corr", "", ""},
{"lp1_kslope_didv", "", ""},
{"lp1_kslope_didv_smalll", "", ""},
{"lp1_ktrack_hiz", "", ""},
{"lp1_ktrack_off", "", ""},
{"lp1_ktrack_on", "", ""},
{"lp1_ktrack_tr", "", ""},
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
{"lp1_ocp_itot_avg_ps0", "", ""},
{"lp1_ocp_itot_fsw_ps0", "", ""},
{"lp1_ocp_itot_warn_ps0", "", ""},
{"lp1_ocwarn_fsw_ncount", "Output Settings\Loop B\Iout Protection", "Assertion Filter"},
{"lp1_ocwarn_min_on_time", "Output Settings\Loop B\Iout Protection", "Assertion Min On Time"},
{"lp1_on_off_config", "PMBus Configuration\Loop B", "Start-up Logic"},
{"lp1_one_over_l", "", ""},
{"lp1_oovp_fixed_en", "Output Settings\Loop B\Vout Protection", "Fixed OOVP"},
{"lp1_oovp_fixed_thr", "Output Settings\Loop B\Vout Protection", "Fixed OOVP Threshold"},
{"lp1_oovp_track_en", "Output Settings\Loop B\Vout Protection", "Tracking OOVP"},
{"lp1_oovp_track_thr", "Output Settings\Loop B\Vout Protection", "Tracking OOVP Threshold"},
{"lp1_operation", "PMBus Configuration\Loop B", "Operation Command"},
{"lp1_osp_duty_limit", "Misc\OSP", "Max duty during OSP Detection - Loop B"},
{"lp1_osp_en", "Misc\OSP", "OSP Function - Loop B"},
{"lp1_osp_en_ton_delay", "", ""},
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
{"lp1_pfm_ton_scale_en", "", ""},
{"lp1_ph_fault_di", "Output Settings\Loop B\Iout Protection", "Threshold @ Vout=1.76V - Phase Fault"},
{"lp1_phshed_act_otp", "Power State Transition\Loop B\PS0-PS4", "Auto Phasing"},
{"lp1_pid_nph_scale_strength", "Feedback Loop\Loop B\PID", "PID Scaling Weight"},
{"lp1_pid_scale_vin_en", "Feedback Loop\Loop B\PID", "Vin_scale_enabled"},
{"lp1_pin_alert_clr_sel", "", ""},
{"lp1_prot_id", "SVID\Loop B\Platform Performances & Identification Register", "Protocol ID"},
{"lp1_psys_enable", "", ""},
{"lp1_pwm_blank_less10ns", "", ""},
{"lp1_pwm_enforce_disable", "", ""},
{"lp1_pwm_min_thiz", "Misc\Driver", "Min Hi-Z - Loop B"},
{"lp1_pwm_min_toff", "Misc\Driver", "Min Toff time for next Pulse - Loop B"},
{"lp1_pwm_min_ton", "Misc\Driver", "Min Pulse Width - Loop B"},
{"lp1_pwm_min_ton_disable", "", ""},
{"lp1_pwmcnt_adj", "Current Sense\Loop B", "Sampling Position Adjust"},
{"lp1_pwmwin_dly", "", ""},
{"lp1_pwmwin_tr_dly", "", ""},
{"lp1_spare_cfg5", "Phase and Frequency", "Operation Mode"},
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
{"lp1_track_mode_vin_eq_vddq", "", ""},
{"lp1_tracking_mode_enable", "", ""},
{"lp1_traveler", "Current Sense\Loop B", "PowerStage"},
{"lp1_vboot", "SVID\Loop B\Platform Performances & Identification Register", "Vboot"},
{"lp1_verr_big_thr", "", ""},
{"lp1_vid_table", "SVID\Loop B\Platform Performances & Identification Register", "VID Table"},
{"lp1_vid_vmax_reject_en", "SVID\Loop B\Platform Performances & Identification Register", "Enabled VID reject if VID+offset higher than Vout max"},
{"lp1_vout_command", "", ""},
{"lp1_vout_margin_high", "PMBus Configuration\Loop B", "Margin High Voltage"},
{"lp1_vout_margin_low", "PMBus Configuration\Loop B", "Margin Low Voltage"},
{"lp1_vout_max_otp", "SVID\Loop B\Platform Performances & Identification Register", "Vout max"},
{"lp1_vout_max_ovrclk", "Overclocking\Loop B", "Vout max (30h)"},
{"lp1_vout_mode", "SVID\Loop B\Platform Performances & Identification Register", "VID Table"},
{"lp1_vout_offset", "Output Settings\Loop B\Vout", "Offset"},
{"lp1_vout_offset_ll", "", ""},
{"lp1_vr_en_sel", "Multi Function\Pin Settings", "Loop B VR_EN Selection"},
{"lp1_vr_tol", "SVID\Loop B\Platform Performances & Identification Register", "Tolerance"},
{"lp1_vr14_enable", "", ""},
{"lp1_xv_modulo_shift", "SVID\SVID Address and Input Power Sensor", "SVID Address setting"},
{"lp1_xv_vaddr_base", "SVID\SVID Address and Input Power Sensor", "Loop B Addr base"},
{"lp1_zload_offset_ps0", "Nonlinear\Loop B\FATR", "Offset Voltage in PS0 state"},
{"lp1_zload_offset_ps1", "Nonlinear\Loop B\FATR", "Offset Voltage in PS1 state"},
{"lp3_allcall_sel", "SVID\SVID Address and Input Power Sensor", "All call selection"},
{"lp3_high_pwr", "", ""},
{"lp3_pin_alert_clr_sel", "", ""},
{"lp3_prot_id", "SVID\SVID Address and Input Power Sensor", "Protocol ID (05h)  (1 byte)"},
{"lp3_psys_input_is_isys", "Input Settings\Iin Sense/Input Power", "Source"},
{"lpd_iin_iocp_thr", "Input Settings\Iin Sense/Input Power", "Iin Warning Threshold"},
{"lpd_pin_catfault_limit", "Input Settings\Iin Sense/Input Power", "PwrIn Protection Threshold"},
{"lpd_vin_iovp_thr", "Input Settings\Vin Sense", "Vin OVP"},
{"lpd_vin_iuvp_thr", "Input Settings\Vin Sense", "Vin UVP"},
{"lpd_vin_on_thr", "Input Settings\Vin Sense", "Vin On"},
{"mask_vboot_alert_en", "SVID\MISC", "SVID Alert behavior at Vboot"},
{"mcfg_en", "", ""},
{"mdac_en", "", ""},
{"mdac_imon_sel", "", ""},
{"mdac_in_unsigned_format", "", ""},
{"mdac_neg_ignore", "", ""},
{"mdac_offset", "", ""},
{"mdac_out_sign_format", "", ""},
{"mdac_shift", "", ""},
{"mfr_id", "MFR Info", "MFR ID"},
{"mfr_location", "MFR Info", "MFR Location"},
{"mfr_model_15_0", "MFR Info", "MFR MODEL"},
{"mfr_model_31_16", "MFR Info", "MFR MODEL"},
{"mfr_model_39_32", "MFR Info", "MFR MODEL"},
{"mfr_revision", "MFR Info", "MFR Revision"},
{"mode_shutdown_fault", "On/Off Settings\Loop A", "VR Shutdown on fault"},
{"nvm_pmb_saddr", "Misc\i2c/PMBus Address", "NVM I2C/PMBus Address"},
{"oovp_protect_en", "", ""},
{"overclock_en", "", ""},
{"page", "", ""},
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
{"pin_alert_psys_sel", "", ""},
{"pin_max", "SVID\Loop A\Platform Performances & Identification Register", "Max input power (2Eh)"},
{"pin_max_add", "SVID\Loop A\Platform Performances & Identification Register", "Max input power Add (51h)"},
{"pin_pwl_offset", "SVID\Psys", "Offset"},
{"pin_pwl_slope", "SVID\Psys", "Gain"},
{"pin_src_sel", "", ""},
{"pip_cal_bypass", "Input Settings\Iin Sense/Input Power", "Calibration"},
{"pip_iin_didv", "", ""},
{"pip_rmux_cal_en", "Input Settings\Iin Sense/Input Power", "Source"},
{"pm_lp_override_15_0", "Input Settings\Iin Sense/Input Power", "Source"},
{"pmb_capability", "", ""},
{"pmb_torritix_en", "", ""},
{"prod_date_code", "SVID\MISC", "Date bode (03h) (1 byte)"},
{"prod_id", "", ""},
{"prod_rev", "", ""},
{"ps4_out_loop_en", "Multi Function\Pin Settings", "Loop A Selected"},
{"ps4_rdy_mode_sel", "SVID\MISC", "VR_READY Behavior in PS4"},
{"psys_2p0_src_sel", "SVID\Psys", "Psys Source"},
{"psys_enable", "SVID\SVID Address and Input Power Sensor", "Input power sensor SVID Addr"},
{"pwm_vid_en", "Phase and Frequency", "Operation Mode"},
{"pwm_vid_mode", "PWM VID", "Dynamic Voltage Control"},
{"pwm_vid_slope", "PWM VID", "Vout (Duty Cycle = 100%)"},
{"pwm_vid_v12_aux_en", "PWM VID", "Enabled Low Performance Mode"},
{"reg_pass_prot", "", ""},
{"reg_pass_prot_rd", "", ""},
{"reg_pass_prot_wr", "", ""},
{"saddr_base", "Misc\i2c/PMBus Address", "I2C/PMBus Based Address"},
{"saddr_shift", "", ""},
{"shutdown_mask_15_0", "Input Settings\Vin Sense", "Vin OVP response"},
{"shutdown_mask_23_16", "Input Settings\Iin Sense/Input Power", "PwrIn Protection Response"},
{"smb_alert_drive_en", "Multi Function\Pin Settings", "Drive - MP_SMBALERT#"},
{"smb_alert_flip", "Multi Function\Pin Settings", "Polarity - MP_SMBALERT#"},
{"smb_alert_pad_sel", "Multi Function\Pin Settings", "Function - MP_SMBALERT#"},
{"svi2_deglitch_bypass", "", ""},
{"svi2_enable_cfg", "Phase and Frequency", "Operation Mode"},
{"svi2_gamer_en", "", ""},
{"svi2_swap_lp0_lp1_addr", "SVI2", "Header Setting"},
{"svi2_vid_down_decay_en", "SVI2", "Vout Margin Down Behavior"},
{"temp_zone_en", "", ""},
{"ts_atsen_short", "", ""},
{"ts_btsen_short", "", ""},
{"ts_drid_short", "", ""},
{"ts_iinsen_short", "", ""},
{"ts_pi_offs_sel", "", ""},
{"ts_vaux_src_sel", "Input Settings\Vaux Sense", "Vaux source"},
{"ts_vinsen_short", "", ""},
{"ts_xv1_short", "", ""},
{"ts_xv2_short", "", ""},
{"ts_zion_vinsen_sel", "", ""},
{"ts_zion_vinsen_short", "", ""},
{"use_lp0_vr_en", "SVID\SVID Address and Input Power Sensor", "SVID register reload/reset Condition"},
{"use_trim_xv_saddr", "", ""},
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
{"vr_hot_drive_en", "", ""},
{"vr_hot_flip", "", ""},
{"vr_hot_sel", "", ""},
{"vr_rdy_mode_sel", "On/Off Settings\Loop A", "VR_READY Asserts at"},
{"vr_rdy_out_sel", "On/Off Settings\Loop A", "VR_READY Asserts for"},
{"vr_ready_pad_sel", "", ""},
{"vrhotn_pad_sel", "", ""},
{"vs0_auto_zero", "", ""},
{"vs1_auto_zero", "", ""},
{"wdt_cfg", "", ""},
{"xv_mode", "", ""},
{"xv_override_en", "", ""},
{"xv_pinset1_meas", "", ""},
{"xv_pinset2_meas", "", ""},
{"xv_pinset3_meas", "", ""},
{"xv_saddr_override", "Misc\i2c/PMBus Address", "I2C Address Selection"},
{"xv_sps_addr1", "SVID\SVID Address and Input Power Sensor", "Input power sensor SVID Addr"},
{"xv_sps_addr2", "SVID\SVID Address and Input Power Sensor", "Input power sensor SVID Addr"},
{"xv_sps_addr3", "SVID\SVID Address and Input Power Sensor", "Input power sensor SVID Addr"},
{"xv_vaddr_modulo", "SVID\SVID Address and Input Power Sensor", "SVID Address setting"},
{"xv_vaddr_offset", "SVID\SVID Address and Input Power Sensor", "SVID Address setting"}}

    ''' <summary>
    ''' Reads every register on pages 32 to 34 tagged General or General_B, decodes it, and writes
    ''' one sheet row per table entry for that register. It then formats, filters, sorts and saves
    ''' the workbook. Columns: A dialog name, B loop, C field label, D decoded value, E register
    ''' name, F page, G address and bit range, H raw data. Device reads and Excel calls all run on
    ''' the calling thread.
    ''' </summary>
    Private Sub GenerateSummary()
        ' Row cursor for the sheet, turned into cell addresses by string concatenation such as "A"
        ' & row. If no register passes all the filters, it never moves past 1, and the border,
        ' filter and sort ranges built from it then end on the header row.
        Dim intFile As Integer
        ' Used in two phases. While DictGroup is built, it points at the list for the name being
        ' collected. In the register loop it is pointed at a list already stored in DictGroup. The
        ' second use refers to the stored list itself, so adding to it there would change the
        ' dictionary entry.
        Dim listVariables As List(Of List(Of String))
        ' One table row reduced to two strings: index 0 is the dialog name from column 1 and index
        ' 1 is the field label from column 2. The write loop reads them back by those indices, so
        ' the order of the two Add calls must stay the same in both branches.
        Dim varInfo As List(Of String)

        ' The empty string means no group is open yet.
        Dim strGroup As String = ""
        ' One RegisterClass instance is reused as the descriptor for every register in the loop.
        ' Only the properties assigned inside the loop change from row to row. The others keep
        ' these constructor values for the whole run.
        Dim regField As New RegisterClass("", 32, 0, 0, 0, 0, "RW_2", 0, "", False, 0.0!, 0.0!, 0.0!, 0.0!, "", "")
        ' Register name from column 0 of the register table. In one pass it serves three purposes:
        ' it is the argument to IsTorritixRegister, the key looked up in DictGroup, and the text
        ' in column E. The dictionary lookup uses the default string comparer, so the name must
        ' match the chosen table character for character, including case.
        Dim strRegName As String
        ' Value returned by UsbCommandModule.GetRegisterValue for the current field. The same
        ' number goes to the decoder, which turns it into display text, and to Hex, which gives
        ' the raw form for column H, so those two columns always describe the same read.
        Dim intRegData As Integer
        ' Page text for column F. It is built once per register and copied into every row written
        ' for that register.
        Dim strSection As String
        ' Address and bit-range text for column G. Like the other per-register strings, it is
        ' computed before the row loop and reused for each dialog field of the register.
        Dim strRegAddress As String
        ' Raw read value in hex for column H. It is assigned from intRegData, not from the page.
        Dim strRegPage As String
        ' Decoder output for column D. All rows for the same register show this one decoded value,
        ' even when their field labels differ.
        Dim strRegValue As String
        ' Dialog name of the pair being written. It is checked against the two Current Balance
        ' names before the row is kept.
        Dim strVarName As String
        ' Field label of the pair being written. It is read only for rows that pass the filter.
        Dim strVarDisp As String
        ' Indexed by the page-index column (column 2): 0 is Loop A, 1 is Loop B, 2 is Common. The
        ' Loop B rule in the row filter compares against this text, so the spelling here matters.
        Dim strLoops() As String = {"Loop A", "Loop B", "Common"}
        ' The filter below compares this value only with 1, so any value of 2 or more keeps every
        ' Current Balance\Loop A row. Example: if LP0_NPH_MAX reads 6 and LP1_NPH_MAX reads 0, the
        ' Loop A Current Balance rows stay and every Loop B row is dropped.
        Dim intProtID0 As Integer
        ' Drives two tests. A value of 0 removes every row whose register has page index 1. A
        ' value of 0 or 1 also removes rows whose dialog name is Current Balance\Loop B. Example:
        ' a value of 1 keeps the other page-index-1 rows but drops that dialog's rows.
        Dim intProtID1 As Integer

        ' intProtID0 holds the value read for LP0_NPH_MAX and intProtID1 the value for
        ' LP1_NPH_MAX, both for the selected group and device. They are read once, before the
        ' register loop, and every row is filtered against these same two values.
        intProtID0 = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NPH_MAX)
        ' Both reads happen before Excel is created, so if either call throws, the exception
        ' leaves GenerateSummary before any Excel process has started. Their order does not affect
        ' the result, because both values are only compared later.
        intProtID1 = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_MAX)
        ' Folder that holds the running assembly. The workbook is written there, not to a location
        ' the user picks.
        Dim strAppPath As String

        ' The workbook created for this run. It is saved at the end and left open, so the user
        ' finds it already loaded when Excel is shown.
        Dim xlBook As Excel.Workbook
        ' The only worksheet that receives the header and the data rows. No other sheet of the
        ' workbook is written.
        Dim xlSheet As Excel.Worksheet
        ' Timestamp text added to the file name, so that runs in different seconds produce
        ' different files.
        Dim strDate As String
        ' Full output path. It is chosen together with the register table by the radio buttons
        ' below and passed to SaveAs at the end.
        Dim strFilename As String

        ' Location is the full path of the file that contains this code. GetDirectoryName drops
        ' the file name and leaves no trailing backslash, which is why each file name below starts
        ' with a backslash before it is appended.
        strAppPath = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)

        ' intFile counts sheet rows, not files. Starting it at 1 reserves row 1 for the header.
        intFile = 1
        ' Timestamp for the file name, in the form " YYYY_MMDD_HHMMSS": a leading space, the year,
        ' an underscore, two-digit month and day, another underscore, then two-digit 24-hour hour,
        ' minute and second. The prefix already ends with "_", so file names contain "_ " before
        ' the stamp. Two runs in the same second get the same name, and because alerts are
        ' switched off before SaveAs, the later file replaces the earlier one without a prompt.
        strDate = " " + Now.Year.ToString() + "_" + Now.Month.ToString().PadLeft(2, "0"c) + Now.Day.ToString().PadLeft(2, "0"c) + "_" + Now.Hour.ToString().PadLeft(2, "0"c) + Now.Minute.ToString().PadLeft(2, "0"c) + Now.Second.ToString().PadLeft(2, "0"c)
        ' Picks the output file name and the table that decides which registers get rows. The
        ' designer checks the full option by default. The final Else branch is reached only if
        ' neither button is checked, and then behaves like the full option.
        If radFullRegistersConfig.Checked Then
            ' The resulting path is the program folder followed by a file named in the form
            ' Config_Summary_All_Registers_ YYYY_MMDD_HHMMSS.xlsx.
            strFilename = strAppPath + "\Config_Summary_All_Registers_" + strDate + ".xlsx"
            ' GroupArrays takes a reference to the table, not a copy. It is only read afterwards.
            GroupArrays = AllRegistersArray
        ElseIf radGUIRegistersConfig.Checked Then
            ' Same pattern with GUI_Display_Registers in place of All_Registers, so the file name
            ' shows which option produced the workbook.
            strFilename = strAppPath + "\Config_Summary_GUI_Display_Registers_" + strDate + ".xlsx"
            ' Only registers named in this shorter table can get rows, because the row loop writes
            ' nothing for a register that has no key in DictGroup.
            GroupArrays = GUIDisplayRegistersArray
        Else
            ' The fallback repeats the full option exactly, both path and table, so a form with no
            ' radio button checked still produces a complete summary.
            strFilename = strAppPath + "\Config_Summary_All_Registers_" + strDate + ".xlsx"
            ' Assigning a table here also means GroupArrays never stays the empty 0 by 0 array.
            ' That array would leave DictGroup empty and the sheet with only a header.
            GroupArrays = AllRegistersArray
        End If

        'create excel object
        xlApp = New Excel.Application
        ' The Excel instance created just above is kept in the xlApp field because the OK handler
        ' makes it visible after this method returns. It is never quit here, so Excel stays
        ' running with the saved workbook open.
        xlBook = xlApp.Workbooks.Add()
        ' Relies on the new workbook's first sheet having the default name Sheet1; Excel looks up
        ' sheet names without regard to case.
        xlSheet = xlBook.Sheets("sheet1")

        ' Format Column
        xlSheet.Range("A:H").NumberFormat = "@"

        ' Columns A to H were set to text format just above, so hex strings and decoded values are
        ' stored as written rather than turned into numbers or dates by Excel. The header takes
        ' row 1.
        xlSheet.Range("A1").Value = "Dialog Name"
        ' Column B shows the strLoops text chosen by the register's page index: Loop A, Loop B or
        ' Common.
        xlSheet.Range("B1").Value = "Loop"
        ' Column C holds the field label, the second string of each pair stored in DictGroup.
        xlSheet.Range("C1").Value = "Dialog Field Name"
        ' Column D holds the text from SierraBRegisterDecoder, so its format depends on the
        ' decoder and on the scaling values copied into regField.
        xlSheet.Range("D1").Value = "Dialog Field Value"
        ' Column E holds the register name exactly as it appears in column 0 of the register
        ' table.
        xlSheet.Range("E1").Value = "Register"
        ' Column F holds the page as two hex digits, for example 0x21 for page 33.
        xlSheet.Range("F1").Value = "Page"
        ' Column G holds the address in hex followed by the bit range, high bit first.
        xlSheet.Range("G1").Value = "Address"
        ' Column H holds the raw value returned by the device read, in unpadded hex.
        xlSheet.Range("H1").Value = "Data"

        ' i walks the rows of the chosen table while DictGroup is built, and then the rows of the
        ' register table. j walks the pairs stored for one register.
        Dim i, j As Integer

        ' Builds DictGroup from the chosen table. Each run of consecutive rows with the same
        ' register name in column 0 becomes one key, whose value lists the [dialog name, field
        ' label] pairs in table order. All rows for one register must therefore be adjacent. If a
        ' name appears again after a different one, Dictionary.Add throws ArgumentException for
        ' the duplicate key.
        For i = 0 To GroupArrays.GetUpperBound(0) Step 1
            ' A change of name closes the current group and opens a new one. For the first row
            ' there is nothing to close, because strGroup starts as the empty string.
            If GroupArrays(i, 0) <> strGroup Then
                ' strGroup is empty only before the first row, provided no table row has an empty
                ' register name. If the very first name were empty, it would equal strGroup and
                ' the Else branch would run with listVariables still Nothing. Adding to it would
                ' then throw NullReferenceException.
                If strGroup <> "" Then
                    ' At this point listVariables still refers to the list built for the previous
                    ' name. This call stores that finished group before the variable is pointed at
                    ' a new list below.
                    DictGroup.Add(strGroup, listVariables)
                End If

                ' The new name becomes the group being collected. The Else branch below keeps
                ' adding to it until a different name appears.
                strGroup = GroupArrays(i, 0)
                ' Each group gets a new list. Reusing one list would make every key share the same
                ' entries.
                listVariables = New List(Of List(Of String))

                ' The first pair of a group is built the same way as later pairs, so a group with
                ' one row and a group with many rows are stored in the same shape.
                varInfo = New List(Of String)
                ' Column 1, then column 2, in that order. An empty string from the full table is
                ' stored as is and later written as a blank cell.
                varInfo.Add(GroupArrays(i, 1))
                varInfo.Add(GroupArrays(i, 2))

                ' The list grows before it is stored in DictGroup. Storing happens only when a
                ' different name or the end of the table is reached.
                listVariables.Add(varInfo)

            Else
                ' The name is the same as the previous row's, so the pair joins the open group.
                ' Example: adjacent rows {"x", "D1", "F1"} and {"x", "D2", "F2"} give key "x" two
                ' pairs. Register x then gets two sheet rows, one under D1 and one under D2.
                varInfo = New List(Of String)

                ' Column 1 first and column 2 second, the same order as the first pair of the
                ' group, so indices 0 and 1 mean the same thing in every pair.
                varInfo.Add(GroupArrays(i, 1))
                varInfo.Add(GroupArrays(i, 2))
                ' listVariables is still the list created when this name first appeared, so the
                ' pair lands in the right group.
                listVariables.Add(varInfo)

            End If
        Next

        ' The loop stores a group only when the next name differs, so the last group is stored
        ' here. An empty table leaves strGroup empty, and nothing is added.
        If strGroup <> "" Then
            ' After this, DictGroup holds one key per distinct name in the chosen table, and it is
            ' not changed again during the run.
            DictGroup.Add(strGroup, listVariables)
        End If

        ' The next statement overwrites this with the index of the last table row, not the row
        ' count.
        Dim intNumRegs As Integer = 0

        ' regArrays is a two-dimensional table, so Length counts every cell, not every row.
        ' Dividing by 16 gives the row count only while the table has exactly 16 columns, indices
        ' 0 to 15, the last being the customer tag read below. With 300 rows, Length is 4800 and
        ' the loop runs from 0 to 4800 / 16 - 1 = 299. With any other column count the loop either
        ' stops before the last rows or runs past the end of the table.
        intNumRegs = CInt(regArrays.Length / 16 - 1)

        ' Visits every row of the register table in order. The sheet is sorted by dialog name at
        ' the end, so this order does not decide where rows appear.
        For i = 0 To intNumRegs
            ' Page is assigned before any filter, so regField.Page always belongs to the current
            ' row. The other fields keep the values of the last row that passed every check.
            regField.Page = CByte(regArrays(i, 1))

            ' Only pages 32 to 34 are summarised, shown as 0x20 to 0x22 in the Page column. Rows
            ' on other pages are neither read nor written. CByte above throws if the page cell
            ' holds text or a value above 255.
            If regField.Page >= 32 And regField.Page <= 34 Then
                ' Customer is set only for rows on pages 32 to 34. Rows on other pages leave it at
                ' the value from the last such row, and nothing reads it for them.
                regField.Customer = regArrays(i, 15)

                ' Column 15 is the customer tag. Only rows tagged "General" or "General_B" go on
                ' to the board check.
                If regField.Customer = "General" Or regField.Customer = "General_B" Then

                    ' The name is taken only after the page and customer checks pass, and it is
                    ' used right away for the board check.
                    strRegName = regArrays(i, 0)

                    ' On a Torritix board every register passes this test. On any other board, the
                    ' names listed in IsTorritixRegister are left out entirely. They are not read
                    ' from the device and get no row.
                    If ((GlobalVariables.Board.Customer = "Torritix") Or ((GlobalVariables.Board.Customer <> "Torritix") And IsTorritixRegister(strRegName) = False)) Then

                        ' These values are copied from the table into the same regField object on
                        ' every pass. They must all be set before the read and decode calls below,
                        ' which receive regField as a whole.
                        regField.PageIndex = CInt(regArrays(i, 2))
                        ' CByte raises OverflowException for an address above 255. The exception
                        ' leaves the method partway through the sheet, with Excel still hidden and
                        ' the workbook unsaved.
                        regField.Address = CByte(regArrays(i, 3))
                        ' Register repeats the name already held in strRegName. The read and
                        ' decode calls see this copy through regField.
                        regField.Register = regArrays(i, 0)
                        ' Start and Length together give the bit range in column G, where the high
                        ' bit is Start + Length - 1. Start 0 with Length 8 gives [7:0], and Start
                        ' 3 with Length 1 gives [3:3].
                        regField.Start = CInt(regArrays(i, 4))
                        regField.Length = CInt(regArrays(i, 5))
                        ' CBool accepts True or False text, and numeric text where 0 means False
                        ' and any other number means True.
                        regField.Signed = CBool(regArrays(i, 9))
                        ' Delta, Offset, Max and Min are parsed as Single from the table text. The
                        ' decoder applies them, not this method.
                        regField.Delta = CSng(regArrays(i, 10))
                        regField.Offset = CSng(regArrays(i, 11))
                        regField.Max = CSng(regArrays(i, 12))
                        ' Max and Min travel to the decoder with the other fields. This method
                        ' never checks intRegData against them.
                        regField.Min = CSng(regArrays(i, 13))
                        ' The unit text is copied unchanged. It can reach the sheet only through
                        ' the decoder's output.
                        regField.Unit = regArrays(i, 14)
                        ' Address and bit range for column G, high bit first. For Address 0x3C,
                        ' Start 8 and Length 4 this gives "0x3C [11:8]". Hex does not pad, so
                        ' address 5 shows as "0x5".
                        strRegAddress = "0x" + Hex(regField.Address) + " [" + (regField.Start + regField.Length - 1).ToString + ":" + regField.Start.ToString + "]"

                        ' The device is read for every register that passes the page, customer and
                        ' Torritix checks. This happens even when the chosen table has no entry
                        ' for that register and no row is written.
                        intRegData = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, regField)
                        ' strSection holds the page for the Page column (F), padded to two hex
                        ' digits: page 32 becomes "0x20".
                        strSection = "0x" + Hex(regField.Page).PadLeft(2, "0"c)
                        ' strRegPage holds the raw field value for the Data column (H), unpadded.
                        ' Hex of a negative Integer gives the 32-bit two's-complement form, so -1
                        ' shows as "0xFFFFFFFF".
                        strRegPage = "0x" + Hex(intRegData)
                        ' Decoded text for the Dialog Field Value column (D). The decoder receives
                        ' regField, including the sign, delta, offset, limits and unit copied from
                        ' the table above.
                        strRegValue = SierraBModule.SierraBRegisterDecoder(regField, intRegData)

                        ' A register with no entry in the chosen table produces no row. That is
                        ' the only difference between the two options: the GUI table lists fewer
                        ' names, so fewer registers reach the sheet.
                        If DictGroup.ContainsKey(strRegName) Then
                            ' The list comes straight from DictGroup, so it is the same object
                            ' built earlier. This loop only reads it.
                            listVariables = DictGroup(strRegName)

                            ' One sheet row is written for each [dialog name, field label] pair
                            ' stored for this register. All of those rows share the same page,
                            ' address and data.
                            For j = 0 To listVariables.Count - 1 Step 1
                                ' Index 0 is the dialog name from column 1 of the chosen table.
                                ' The filter below uses it together with the page index and the
                                ' two loop values.
                                strVarName = listVariables(j)(0)

                                ' The empty Then branch drops the row. Every Loop B row (page
                                ' index 1) is hidden when the LP1_NPH_MAX value is 0. Rows whose
                                ' dialog name is exactly "Current Balance\Loop A" or "Current
                                ' Balance\Loop B" are hidden when that loop's value is 0 or 1. The
                                ' test compares the whole dialog name, so only those two exact
                                ' strings are filtered. A page index other than 0, 1 or 2 throws
                                ' IndexOutOfRangeException on strLoops here.
                                If (strLoops(regField.PageIndex) = "Loop B" And intProtID1 = 0) Or (strVarName = "Current Balance\Loop A" And intProtID0 <= 1) Or (strVarName = "Current Balance\Loop B" And intProtID1 <= 1) Then

                                Else
                                    ' Read only for rows that are kept. A dropped row never
                                    ' touches the sheet or intFile.
                                    strVarDisp = listVariables(j)(1)
                                    ' intFile always holds the last written row. It is incremented
                                    ' before the writes, so with the header on row 1 the first
                                    ' data row is 2. After the loop it is the last data row, which
                                    ' the border, filter and sort ranges below rely on.
                                    intFile = intFile + 1
                                    ' Each of these eight assignments is a separate automation
                                    ' call into Excel, which runs in its own process, so writing
                                    ' time grows with the number of rows. Example: 500 kept rows
                                    ' mean 4000 cell writes. ToString of a positive Integer has no
                                    ' leading space, so LTrim leaves the row number unchanged.
                                    xlSheet.Range("A" & LTrim(intFile.ToString)).Value = strVarName
                                    ' The loop text comes from the register's page index,
                                    ' independently of the dialog name written in column A.
                                    xlSheet.Range("B" & LTrim(intFile.ToString)).Value = strLoops(regField.PageIndex)
                                    ' The field label is the pair's second string. It is blank for
                                    ' full-table entries that have no dialog field.
                                    xlSheet.Range("C" & LTrim(intFile.ToString)).Value = strVarDisp
                                    ' The same decoded text is written for every pair of this
                                    ' register.
                                    xlSheet.Range("D" & LTrim(intFile.ToString)).Value = strRegValue
                                    ' A register with several pairs appears once per pair, so
                                    ' column E lets those dialog rows be traced back to one
                                    ' register after sorting.
                                    xlSheet.Range("E" & LTrim(intFile.ToString)).Value = strRegName
                                    ' The page and address texts are shared by all rows of the
                                    ' register. Together with column E, they identify the source
                                    ' of each row.
                                    xlSheet.Range("F" & LTrim(intFile.ToString)).Value = strSection
                                    xlSheet.Range("G" & LTrim(intFile.ToString)).Value = strRegAddress
                                    ' The raw hex lets a reader check the decoded value in column
                                    ' D against the bits actually read.
                                    xlSheet.Range("H" & LTrim(intFile.ToString)).Value = strRegPage
                                End If

                            Next
                        End If

                    End If
                End If
            End If
        Next

        ' AutoFit runs after all data is written, so widths fit the longest text in each column,
        ' header included. EntireColumn extends A1:H1 to the whole of columns A to H.
        xlSheet.Range("A1:H1").EntireColumn.AutoFit()
        ' This selection does not last, because the Select on the data range below replaces it.
        xlSheet.Range("A1").Select()
        ' Centering, vertical here and horizontal on the next line, applies to whole columns A to
        ' H. Cells the user fills in later below the data take the same alignment.
        xlSheet.Range("A:H").VerticalAlignment = Excel.Constants.xlCenter ' Insert vertical alignment center
        xlSheet.Range("A:H").HorizontalAlignment = Excel.Constants.xlCenter ' Insert horizontal alignment Center
        ' Only row 1 is bolded. The sort below starts at row 2, so the header keeps its place and
        ' its bold text.
        xlSheet.Range("A1:H1").Font.Bold() = True ' Insert bold for header row
        ' Borders cover the header and every data row up to intFile.
        xlSheet.Range("A1:H" & LTrim(intFile.ToString)).Cells.Borders.LineStyle = Excel.XlLineStyle.xlContinuous ' draw line

        ' Field 1 with no criteria adds the filter drop-downs over the header and data without
        ' hiding any row. The final True keeps the drop-down visible.
        xlSheet.Range("A1:H" & LTrim(intFile.ToString)).AutoFilter(1, Type.Missing, Excel.XlAutoFilterOperator.xlAnd, Type.Missing, True)

        ' Sorts the data rows only, leaving the header in row 1. The single sort key is column A
        ' (Dialog Name), ascending. The second and third order arguments have no key and do not
        ' change the result. Rows from the full table with an empty dialog name sort after the
        ' named rows, because Excel puts blank cells last.
        With xlSheet.Range("A2:H" & LTrim(intFile.ToString))
            ' Leaves the data rows selected when the method returns, which is what the user sees
            ' once Excel is made visible.
            .Select()
            ' xlNo tells Excel the range has no header row. That holds because the range starts at
            ' row 2.
            .Sort(.Range("A2"), Excel.XlSortOrder.xlAscending, Type.Missing, Type.Missing, Excel.XlSortOrder.xlAscending, Type.Missing, Excel.XlSortOrder.xlAscending, Excel.XlYesNoGuess.xlNo, Type.Missing, Type.Missing, Excel.XlSortOrientation.xlSortColumns,
                     Excel.XlSortMethod.xlPinYin, Excel.XlSortDataOption.xlSortNormal, Excel.XlSortDataOption.xlSortNormal, Excel.XlSortDataOption.xlSortNormal)
        End With

        ' Switches off Excel prompts for the SaveAs below, including the overwrite question when a
        ' file of that name exists. Excel is still hidden at this point, so a prompt would leave
        ' the automation call waiting with nothing on screen.
        xlApp.Application.DisplayAlerts = False

        ' Saves under the timestamped path chosen earlier. The workbook stays open in the Excel
        ' instance for the user.
        xlBook.SaveAs(strFilename)

        ' Reached only when every step above has succeeded, including the save. The OK handler
        ' then shows Excel and closes the form.
        btnOK.Enabled = True

    End Sub

    ''' <summary>
    ''' Returns True when the register name is in the fixed list below. Array.IndexOf compares with
    ''' String.Equals, so the match is exact and case-sensitive. A name that differs only in case
    ''' counts as not listed.
    ''' </summary>
    Private Function IsTorritixRegister(ByVal register As String) As Boolean

        ' Besides the *_alt registers, this list holds lp0_kavp, lp1_kavp and the imon pin
        ' settings, whose dialog names are not under "Torritix". On a board whose customer is not
        ' Torritix, those rows vanish from the summary. Adding a name here removes it from every
        ' such summary.
        Dim arrlist() As String = {"lp0_loadline_scale", "lp1_loadline_scale", "drid_meas_en", "drid_sel", "dcr_tcomp_alt", "apc_alt", "ioffset_alt", "dr_nl_knee_alt", "dr_nl_gain_alt", "lp0_kavp", "lp1_kavp",
                                   "dr_nl_knee_alt_lp1", "dr_nl_gain_alt_lp1", "dcr_tcomp_alt_lp1", "apc_alt_lp1", "ioffset_alt_lp1", "imon_pad_sel", "imon_flip", "imon_drive_en"}

        ' IndexOf returns -1 when no element equals the name. A Nothing argument matches no entry
        ' in this list, so it also gives -1 and the result is False.
        If Array.IndexOf(arrlist, register) <> -1 Then
            ' Assigning to the function name sets the return value. Either branch then falls
            ' through to End Function.
            IsTorritixRegister = True
        Else
            IsTorritixRegister = False
        End If

    End Function

    ''' <summary>
    ''' Runs the whole summary on the UI thread. Both buttons are disabled first, so the dialog
    ''' offers no action while the run is in progress.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Set just before the long synchronous call. The form keeps this text until
        ' GenerateSummary returns and Close runs.
        Label1.Text = "Processing ...please wait"
        ' Both buttons are disabled before the run, so neither can start a second action. At its
        ' end, GenerateSummary re-enables only OK.
        btnCancel.Enabled = False
        btnOK.Enabled = False
        ' Everything from the device reads to SaveAs happens inside this call.
        GenerateSummary()
        ' Excel is shown only after the save succeeds. If GenerateSummary throws, this line and
        ' the Close are skipped and the exception leaves the handler. Any Excel instance already
        ' started then stays hidden.
        xlApp.Visible = True
        ' Closing after one run also keeps DictGroup from being filled a second time.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel closes the dialog without reading the device or starting Excel.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Neither the device nor Excel is touched on this path.
        Me.Close()
    End Sub

End Class
