Imports System.IO
Imports System.Runtime.InteropServices.Marshal
''' <summary>
''' This form lists the page 32 to 34 registers of the selected device, grouped by category and
''' decoded, and exports them to CSV. The list view is built at run time, not in the designer.
''' </summary>
Public Class SierraBSummary

    ''' <summary>
    ''' Every row of this table has 16 string cells. Column 0 is the register name, 1 the page, 2
    ''' the page index, 3 the address, 4 the start bit and 5 the bit length. Column 9 is the signed
    ''' flag, 10 to 13 are delta, offset, max and min, 14 is the unit and 15 is the customer tag.
    ''' Columns 6 to 8 are not read here.
    ''' </summary>
    Dim regArray(,) As String = SierraBRegisterModule.SierraBRegisterArray
    ''' <summary>
    ''' Only the VisibleChanged handler reads this flag. While it holds False, showing the form
    ''' again keeps the rows already in the list, and the list is rebuilt only through Load and the
    ''' "SierraB" property event. While it holds True, every time the form becomes visible the list
    ''' is rebuilt from the current global selection, which costs one register read per listed row.
    ''' </summary>
    Dim FormLoaded As Boolean = False
    ''' <summary>
    ''' Because this is a WithEvents field, RegisterUpdate_Event is attached to the PropertyChanged
    ''' event of whatever object this field holds. Assigning a different form to it moves the
    ''' subscription to that object.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    ''' <summary>
    ''' This index and the group index below stay 0 until RefreshForm copies the global selection.
    ''' Both the list and the export read them as they were last set.
    ''' </summary>
    Dim SelectedDeviceIndex As Integer = 0
    ''' <summary>
    ''' Both ListRegisters and the export pass this index to GetRegisterValue as the first argument,
    ''' ahead of the device index. Because it is a copy, a change to the global group selection
    ''' affects neither the list nor the export until RefreshForm runs again.
    ''' </summary>
    Dim SelectedGroupIndex As Integer = 0
    ''' <summary>
    ''' This maps a register name to the category path used as its group heading.
    ''' MakeCategoryDictionary fills it and ListRegisters reads it. The export never consults it,
    ''' which is why the CSV has no group column. The dictionary uses the default string comparer,
    ''' so "lp0_Kavp" would not find the "lp0_kavp" entry.
    ''' </summary>
    Dim RegCategory As New Dictionary(Of String, String)
    ''' <summary>
    ''' When non-empty, this must be a full path. Its folder and file name seed the save dialog.
    ''' </summary>
    Dim recentlyLoadedExcel As String

    ''' <summary>
    ''' PropertyChanged comes from the form held in RegisterUpdate, so this runs whenever that form
    ''' reports a change. The property name is the only thing examined, and the sender is ignored.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Only a change named "SierraB" relists the registers, and every other property name is
        ' ignored. Each relist reads the current global device and group selection.
        If e.PropertyName = "SierraB" Then
            ' RefreshForm ends in ListRegisters, which clears and fills lvwSummary. The event must
            ' therefore arrive only after Load has run GenerateListView, because before that the
            ' field has no list assigned to it.
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' This handler runs on every visibility change, both when the form is shown and when it is
    ''' hidden. The Me.Visible test keeps a hide from doing any work.
    ''' </summary>
    Private Sub TahoeTempSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' The list is reloaded on becoming visible only once FormLoaded is True. While it is
        ' False, showing the form keeps the rows from the last listing.
        If Me.Visible = True And FormLoaded Then
            ' Going through RefreshForm instead of calling ListRegisters directly means a device
            ' or group chosen elsewhere while the form was hidden is picked up here before the
            ' list is rebuilt.
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' The order matters here. The category dictionary must be filled before ListRegisters groups
    ''' rows, and GenerateListView must create lvwSummary before ListRegisters clears and fills it.
    ''' The first listing goes through RefreshForm, so it uses the current global device and group
    ''' selection.
    ''' </summary>
    Private Sub SierraB_Summary_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Names that are already keys are skipped, so if this ran a second time on the same
        ' instance the dictionary would keep its first contents and would not throw.
        MakeCategoryDictionary()
        ' Each call creates a new ListView and adds it to Controls. Calling it once per Load is
        ' what keeps the form down to a single list.
        GenerateListView()
        ' RefreshForm runs last because it needs both the filled dictionary and the created list.
        ' It is also the only place in Load that reads the global selection.
        RefreshForm()
    End Sub

    ''' <summary>
    ''' The global selection is copied into the form's fields first, so the listing and any later
    ''' export read the same device and group.
    ''' </summary>
    Private Sub RefreshForm()
        ' The device index is copied before the listing starts. Every GetRegisterValue call in the
        ' loop that follows then reads the same device, even if the global value changes partway
        ' through.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        ' The group index is copied together with the device index, so the pair always comes from
        ' the same moment in time.
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        ' ListRegisters reads the two fields above and never the globals. Calling it without
        ' RefreshForm would list the device and group from the previous refresh.
        ListRegisters()
    End Sub

    ''' <summary>
    ''' This builds the map from register name to the category path used as the group heading. It
    ''' runs once per Load.
    ''' </summary>
    Private Sub MakeCategoryDictionary()

        ' Each row pairs a register name, as it appears in column 0 of the register array, with a
        ' category path. The path text becomes the group heading and is sorted as a plain string,
        ' so groups appear in alphabetical order, not in the order written here. Name matching is
        ' exact and case-sensitive.
        Dim userInt(,) As String = {{"mode_shutdown_fault", "On/Off Settings\Loop A"},
                                    {"config_delay", "On/Off Settings\Loop A"},
                                {"lp0_ton_delay", "On/Off Settings\Loop A"},
                                {"lp0_ss_rate", "On/Off Settings\Loop A"},
                                {"lp0_ss_sr_slow_sel", "On/Off Settings\Loop A"},
                                {"lp0_vr_en_flip", "On/Off Settings\Loop A"},
                                {"lp0_toff_delay", "On/Off Settings\Loop A"},
                                {"lp0_hiz_shutdown_en", "On/Off Settings\Loop A"},
                                {"lp0_hiz_shutdown_en", "On/Off Settings\Loop A"},
                                {"vr_rdy_mode_sel", "On/Off Settings\Loop A"},
                                {"vr_rdy_out_sel", "On/Off Settings\Loop A"},
                                {"lp1_ton_delay", "On/Off Settings\Loop B"},
                                {"lp1_ss_rate", "On/Off Settings\Loop B"},
                                {"lp1_ss_sr_slow_sel", "On/Off Settings\Loop B"},
                                {"lp1_vr_en_flip", "On/Off Settings\Loop B"},
                                {"lp1_toff_delay", "On/Off Settings\Loop B"},
                                {"lp1_hiz_shutdown_en", "On/Off Settings\Loop B"},
                                {"lp1_hiz_shutdown_en", "On/Off Settings\Loop B"},
                                {"lp0_xv_svaddr", "SVID\Loop A\Telemetry"},
                                {"lp0_stat2", "SVID\Loop A\Telemetry"},
                                {"lp0_stat2", "SVID\Loop A\Telemetry"},
                                {"lp0_stat1", "SVID\Loop A\Telemetry"},
                                {"lp0_stat1", "SVID\Loop A\Telemetry"},
                                {"lp0_stat1", "SVID\Loop A\Telemetry"},
                                {"lp0_sv_temp", "SVID\Loop A\Telemetry"},
                                {"lp0_sv_temp", "SVID\Loop A\Telemetry"},
                                {"lp0_temp_zone", "SVID\Loop A\Telemetry"},
                                {"lp0_sv_outp_curr", "SVID\Loop A\Telemetry"},
                                {"lp0_sv_outp_curr", "SVID\Loop A\Telemetry"},
                                {"lp0_sv_inp_power", "SVID\Loop A\Telemetry"},
                                {"lp0_sv_inp_power", "SVID\Loop A\Telemetry"},
                                {"lp0_dvid_sr_slow", "SVID\Loop A\Telemetry"},
                                {"lp0_en_to_svid_rdy_latency", "SVID\Loop A\Telemetry"},
                                {"lp1_xv_svaddr", "SVID\Loop B\Telemetry"},
                                {"lp1_stat2", "SVID\Loop B\Telemetry"},
                                {"lp1_stat2", "SVID\Loop B\Telemetry"},
                                {"lp1_stat1", "SVID\Loop B\Telemetry"},
                                {"lp1_stat1", "SVID\Loop B\Telemetry"},
                                {"lp1_stat1", "SVID\Loop B\Telemetry"},
                                {"lp1_sv_temp", "SVID\Loop B\Telemetry"},
                                {"lp1_sv_temp", "SVID\Loop B\Telemetry"},
                                {"lp1_temp_zone", "SVID\Loop B\Telemetry"},
                                {"lp1_sv_outp_curr", "SVID\Loop B\Telemetry"},
                                {"lp1_sv_outp_curr", "SVID\Loop B\Telemetry"},
                                {"lp1_sv_inp_power", "SVID\Loop B\Telemetry"},
                                {"lp1_sv_inp_power", "SVID\Loop B\Telemetry"},
                                {"lp1_dvid_sr_slow", "SVID\Loop B\Telemetry"},
                                {"lp1_en_to_svid_rdy_latency", "SVID\Loop B\Telemetry"},
                                {"lp0_dvid_sr_fast", "SVID\Loop A\Platform Performances & Identification Register"},
                                {"lp0_sr_slow_sel_otp", "SVID\Loop A\Platform Performances & Identification Register"},
                                {"lp0_icc_max", "SVID\Loop A\Platform Performances & Identification Register"},
                                {"lp0_icc_max_add", "SVID\Loop A\Platform Performances & Identification Register"},
                                {"lp0_tmax", "SVID\Loop A\Platform Performances & Identification Register"},
                                {"lp0_vr_tol", "SVID\Loop A\Platform Performances & Identification Register"},
                                {"lp0_vboot", "SVID\Loop A\Platform Performances & Identification Register"},
                                {"lp0_vout_max_otp", "SVID\Loop A\Platform Performances & Identification Register"},
                                {"lp0_kavp", "SVID\Loop A\Platform Performances & Identification Register"},
                                {"pin_max", "SVID\Loop A\Platform Performances & Identification Register"},
                                {"pin_max_add", "SVID\Loop A\Platform Performances & Identification Register"},
                                {"lp0_hc_support", "SVID\Loop A\Platform Performances & Identification Register"},
                                {"vin_fullscale_l", "SVID\Loop A\Platform Performances & Identification Register"},
                                {"vin_fullscale_h", "SVID\Loop A\Platform Performances & Identification Register"},
                                {"lp0_prot_id", "SVID\Loop A\Platform Performances & Identification Register"},
                                {"lp0_mult_vr_conf_otp", "SVID\Loop A\Platform Performances & Identification Register"},
                                {"lp0_mult_vr_conf_otp", "SVID\Loop A\Platform Performances & Identification Register"},
                                {"lp0_vid_table", "SVID\Loop A\Platform Performances & Identification Register"},
                                {"lp0_allcall_sel", "SVID\Loop A\Platform Performances & Identification Register"},
                                {"lp0_icur_scale", "SVID\Loop A\Platform Performances & Identification Register"},
                                {"lp0_vid_vmax_reject_en", "SVID\Loop A\Platform Performances & Identification Register"},
                                {"lp0_capability[7:0]", "SVID\Loop A\Platform Performances & Identification Register"},
                                {"lp1_dvid_sr_fast", "SVID\Loop B\Platform Performances & Identification Register"},
                                {"lp1_sr_slow_sel_otp", "SVID\Loop B\Platform Performances & Identification Register"},
                                {"lp1_icc_max", "SVID\Loop B\Platform Performances & Identification Register"},
                                {"lp1_icc_max_add", "SVID\Loop B\Platform Performances & Identification Register"},
                                {"lp1_tmax", "SVID\Loop B\Platform Performances & Identification Register"},
                                {"lp1_vr_tol", "SVID\Loop B\Platform Performances & Identification Register"},
                                {"lp1_vboot", "SVID\Loop B\Platform Performances & Identification Register"},
                                {"lp1_vout_max_otp", "SVID\Loop B\Platform Performances & Identification Register"},
                                {"lp1_kavp", "SVID\Loop B\Platform Performances & Identification Register"},
                                {"pin_max", "SVID\Loop B\Platform Performances & Identification Register"},
                                {"lp0_hc_support", "SVID\Loop B\Platform Performances & Identification Register"},
                                {"pin_max_add", "SVID\Loop B\Platform Performances & Identification Register"},
                                {"vin_fullscale_l", "SVID\Loop B\Platform Performances & Identification Register"},
                                {"vin_fullscale_h", "SVID\Loop B\Platform Performances & Identification Register"},
                                {"lp1_prot_id", "SVID\Loop B\Platform Performances & Identification Register"},
                                {"lp1_mult_vr_conf_otp", "SVID\Loop B\Platform Performances & Identification Register"},
                                {"lp1_mult_vr_conf_otp", "SVID\Loop B\Platform Performances & Identification Register"},
                                {"lp1_vid_table", "SVID\Loop B\Platform Performances & Identification Register"},
                                {"lp1_allcall_sel", "SVID\Loop B\Platform Performances & Identification Register"},
                                {"lp1_icur_scale", "SVID\Loop B\Platform Performances & Identification Register"},
                                {"lp1_vid_vmax_reject_en", "SVID\Loop B\Platform Performances & Identification Register"},
                                {"lp0_capability[7:0]", "SVID\Loop B\Platform Performances & Identification Register"},
                                {"lp0_vid_setting", "SVID\Loop A\SVID Emulator Through I2C"},
                                {"lp0_dvid_sr_slow_sel", "SVID\Loop A\SVID Emulator Through I2C"},
                                {"lp0_vout_max", "SVID\Loop A\SVID Emulator Through I2C"},
                                {"lp0_pwr_state", "SVID\Loop A\SVID Emulator Through I2C"},
                                {"lp0_offset", "SVID\Loop A\SVID Emulator Through I2C"},
                                {"lp0_pin_alert_thr", "SVID\Loop A\SVID Emulator Through I2C"},
                                {"lp0_pin_alert_add", "SVID\Loop A\SVID Emulator Through I2C"},
                                {"lp0_mult_vr_conf", "SVID\Loop A\SVID Emulator Through I2C"},
                                {"lp0_mult_vr_conf", "SVID\Loop A\SVID Emulator Through I2C"},
                                {"lp0_wp0", "SVID\Loop A\SVID Emulator Through I2C"},
                                {"lp0_wp1", "SVID\Loop A\SVID Emulator Through I2C"},
                                {"lp0_wp2", "SVID\Loop A\SVID Emulator Through I2C"},
                                {"lp0_wp3", "SVID\Loop A\SVID Emulator Through I2C"},
                                {"lp0_wp4", "SVID\Loop A\SVID Emulator Through I2C"},
                                {"lp1_vid_setting", "SVID\Loop B\SVID Emulator Through I2C"},
                                {"lp1_dvid_sr_slow_sel", "SVID\Loop B\SVID Emulator Through I2C"},
                                {"lp1_vout_max", "SVID\Loop B\SVID Emulator Through I2C"},
                                {"lp1_pwr_state", "SVID\Loop B\SVID Emulator Through I2C"},
                                {"lp1_offset", "SVID\Loop B\SVID Emulator Through I2C"},
                                {"lp1_pin_alert_thr", "SVID\Loop B\SVID Emulator Through I2C"},
                                {"lp1_pin_alert_add", "SVID\Loop B\SVID Emulator Through I2C"},
                                {"lp1_mult_vr_conf", "SVID\Loop B\SVID Emulator Through I2C"},
                                {"lp1_mult_vr_conf", "SVID\Loop B\SVID Emulator Through I2C"},
                                {"lp1_wp0", "SVID\Loop B\SVID Emulator Through I2C"},
                                {"lp1_wp1", "SVID\Loop B\SVID Emulator Through I2C"},
                                {"lp1_wp2", "SVID\Loop B\SVID Emulator Through I2C"},
                                {"lp1_wp3", "SVID\Loop B\SVID Emulator Through I2C"},
                                {"lp1_wp4", "SVID\Loop B\SVID Emulator Through I2C"},
                                {"vid_dac_high_en", "SVID\MISC"},
                                {"mask_vboot_alert_en", "SVID\MISC"},
                                {"ps4_rdy_mode_sel", "SVID\MISC"},
                                {"alt_vboot_en", "SVID\MISC"},
                                {"prod_id", "SVID\MISC"},
                                {"prod_rev", "SVID\MISC"},
                                {"prod_date_code", "SVID\MISC"},
                                {"lot_code", "SVID\MISC"},
                                {"lp0_xv_vaddr_base", "SVID\SVID Address and Input Power Sensor"},
                                {"lp1_xv_vaddr_base", "SVID\SVID Address and Input Power Sensor"},
                                {"xv_sps_addr1", "SVID\SVID Address and Input Power Sensor"},
                                {"xv_sps_addr2", "SVID\SVID Address and Input Power Sensor"},
                                {"xv_sps_addr3", "SVID\SVID Address and Input Power Sensor"},
                                {"pin_max", "SVID\SVID Address and Input Power Sensor"},
                                {"pin_max_add", "SVID\SVID Address and Input Power Sensor"},
                                {"lp3_prot_id", "SVID\SVID Address and Input Power Sensor"},
                                {"lp3_allcall_sel", "SVID\SVID Address and Input Power Sensor"},
                                {"lp3_pwr_state", "SVID\SVID Address and Input Power Sensor"},
                                {"lp3_pin_alert_thr", "SVID\SVID Address and Input Power Sensor"},
                                {"lp3_pin_alert_add", "SVID\SVID Address and Input Power Sensor"},
                                {"use_lp0_vr_en", "SVID\SVID Address and Input Power Sensor"},
                                {"capability", "SVID\SVID Address and Input Power Sensor"},
                                {"psys_2p0_src_sel", "SVID\Psys"},
                                {"pin_pwl_slope", "SVID\Psys"},
                                {"pin_pwl_offset", "SVID\Psys"},
                                {"lp3_psys_cr_lvl_h", "SVID\Psys"},
                                {"lp3_psys_w1_lvl_h", "SVID\Psys"},
                                {"lp3_psys_w2_lvl_h", "SVID\Psys"},
                                {"lp3_psys_warn1_cnt", "SVID\Psys"},
                                {"lp3_psys_warn2_cnt", "SVID\Psys"},
                                {"lp3_psysc_dbc_set", "SVID\Psys"},
                                {"lp3_psysc_dbc_clr", "SVID\Psys"},
                                {"lp0_nph_max", "Phase and Frequency"},
                                {"lp0_nph_ps0_max", "Phase and Frequency"},
                                {"lp0_nph_ps1_max", "Phase and Frequency"},
                                {"lp0_nph_ps2_max", "Phase and Frequency"},
                                {"lp0_nph_ps3_max", "Phase and Frequency"},
                                {"lp0_osrate", "Phase and Frequency"},
                                {"lp0_duty_limit", "Phase and Frequency"},
                                {"lp1_nph_max", "Phase and Frequency"},
                                {"lp1_nph_ps0_max", "Phase and Frequency"},
                                {"lp1_nph_ps1_max", "Phase and Frequency"},
                                {"lp1_nph_ps2_max", "Phase and Frequency"},
                                {"lp1_nph_ps3_max", "Phase and Frequency"},
                                {"lp1_osrate", "Phase and Frequency"},
                                {"lp1_duty_limit", "Phase and Frequency"},
                                {"loop_mode", "Phase and Frequency"},
                                {"pwm_vid_en", "Phase and Frequency"},
                                {"svi2_enable_cfg", "Phase and Frequency"},
                                {"lp0_spare_cfg5[14:15]", "Phase and Frequency"},
                                {"auto_ph_detect_en", "Phase and Frequency"},
                                {"lp0_doubler_mode_n_cfg", "Phase and Frequency"},
                                {"lp1_doubler_mode_n_cfg", "Phase and Frequency"},
                                {"vin_src_sel", "Input Settings\Vin Sense"},
                                {"vin_fix", "Input Settings\Vin Sense"},
                                {"vin_pwl_slope", "Input Settings\Vin Sense"},
                                {"vin_trim", "Input Settings\Vin Sense"},
                                {"vin_clear_faults_en", "Input Settings\Vin Sense"},
                                {"lpd_vin_iovp_thr", "Input Settings\Vin Sense"},
                                {"lpd_vin_on_thr", "Input Settings\Vin Sense"},
                                {"lpd_vin_iuvp_thr", "Input Settings\Vin Sense"},
                                {"vin_fullscale_h", "Input Settings\Vin Sense"},
                                {"vin_fullscale_l", "Input Settings\Vin Sense"},
                                {"vaux_meas_en", "Input Settings\Vaux Sense"},
                                {"vaux_loop_en", "Input Settings\Vaux Sense"},
                                {"ts_vaux_src_sel", "Input Settings\Vaux Sense"},
                                {"vaux_pwl_slope", "Input Settings\Vaux Sense"},
                                {"vaux_trim", "Input Settings\Vaux Sense"},
                                {"vaux_on_thr", "Input Settings\Vaux Sense"},
                                {"vaux_iuvp_thr", "Input Settings\Vaux Sense"},
                                {"isys_src_sel", "Input Settings\Iin Sense/Input Power"},
                                {"iin_est_en", "Input Settings\Iin Sense/Input Power"},
                                {"pi_meas_en", "Input Settings\Iin Sense/Input Power"},
                                {"iin_trim", "Input Settings\Iin Sense/Input Power"},
                                {"iin_pwl_slope", "Input Settings\Iin Sense/Input Power"},
                                {"pi_iin_pwl_slope", "Input Settings\Iin Sense/Input Power"},
                                {"pi_vin_pwl_slope", "Input Settings\Iin Sense/Input Power"},
                                {"pi_vin_pwl_offset", "Input Settings\Iin Sense/Input Power"},
                                {"pip_cal_bypass", "Input Settings\Iin Sense/Input Power"},
                                {"pi_cal_time_sel", "Input Settings\Iin Sense/Input Power"},
                                {"lpd_iin_iocp_thr", "Input Settings\Iin Sense/Input Power"},
                                {"lpd_pin_catfault_limit", "Input Settings\Iin Sense/Input Power"},
                                {"iin_est_alpha", "Input Settings\Iin Sense/Input Power"},
                                {"iin_est_offset", "Input Settings\Iin Sense/Input Power"},
                                {"pin_pwl_slope", "Input Settings\Iin Sense/Input Power"},
                                {"lp0_temp_src", "Temp Settings"},
                                {"lp1_temp_src", "Temp Settings"},
                                {"lp0_temp_shut_thr", "Temp Settings"},
                                {"lp0_tmax", "Temp Settings"},
                                {"lp1_temp_shut_thr", "Temp Settings"},
                                {"lp1_tmax", "Temp Settings"},
                                {"atsen_meas_en", "Temp Settings"},
                                {"atsen_temp_source_type", "Temp Settings"},
                                {"atsen_temp_trim", "Temp Settings"},
                                {"btsen_meas_en", "Temp Settings"},
                                {"btsen_temp_source_type", "Temp Settings"},
                                {"btsen_temp_trim", "Temp Settings"},
                                {"lp3_vin_lpf", "Telemetry\Telemetry"},
                                {"lp3_iin_lpf", "Telemetry\Telemetry"},
                                {"lp3_pin_slow", "Telemetry\Telemetry"},
                                {"lp0_vout_slow", "Telemetry\Telemetry"},
                                {"lp0_iout_slow", "Telemetry\Telemetry"},
                                {"lp0_pout_slow", "Telemetry\Telemetry"},
                                {"lp0_temp", "Telemetry\Telemetry"},
                                {"lp0_vaux_inst", "Telemetry\Telemetry"},
                                {"lp0_iph_slow", "Telemetry\Telemetry"},
                                {"lp0_iph_phase_sel", "Telemetry\Telemetry"},
                                {"lp0_iph_slow", "Telemetry\Telemetry"},
                                {"lp0_iph_phase_sel", "Telemetry\Telemetry"},
                                {"lp0_iph_slow", "Telemetry\Telemetry"},
                                {"lp0_iph_phase_sel", "Telemetry\Telemetry"},
                                {"lp0_iph_slow", "Telemetry\Telemetry"},
                                {"lp0_iph_phase_sel", "Telemetry\Telemetry"},
                                {"lp0_iph_slow", "Telemetry\Telemetry"},
                                {"lp0_iph_phase_sel", "Telemetry\Telemetry"},
                                {"lp0_iph_slow", "Telemetry\Telemetry"},
                                {"lp0_iph_phase_sel", "Telemetry\Telemetry"},
                                {"lp0_iph_slow", "Telemetry\Telemetry"},
                                {"lp0_iph_phase_sel", "Telemetry\Telemetry"},
                                {"lp1_vout_slow", "Telemetry\Telemetry"},
                                {"lp1_iout_slow", "Telemetry\Telemetry"},
                                {"lp1_pout_slow", "Telemetry\Telemetry"},
                                {"lp1_temp", "Telemetry\Telemetry"},
                                {"lp1_vaux_inst", "Telemetry\Telemetry"},
                                {"lp1_iph_slow", "Telemetry\Telemetry"},
                                {"lp1_iph_phase_sel", "Telemetry\Telemetry"},
                                {"lp1_iph_slow", "Telemetry\Telemetry"},
                                {"lp1_iph_phase_sel", "Telemetry\Telemetry"},
                                {"lp1_iph_slow", "Telemetry\Telemetry"},
                                {"lp1_iph_phase_sel", "Telemetry\Telemetry"},
                                {"lp1_iph_slow", "Telemetry\Telemetry"},
                                {"lp1_iph_phase_sel", "Telemetry\Telemetry"},
                                {"lp0_fh_fault", "Telemetry\Telemetry"},
                                {"lp1_fh_fault", "Telemetry\Telemetry"},
                                {"clr_faults_send_byte", "Telemetry\Telemetry"},
                                {"lp0_kfp_slow_index", "Telemetry\Filter"},
                                {"lp1_kfp_slow_index", "Telemetry\Filter"},
                                {"lp0_fast_num_avg", "Telemetry\Filter"},
                                {"lp1_fast_num_avg", "Telemetry\Filter"},
                                {"fast_num_avg", "Telemetry\Filter"},
                                {"lpd_hilo_mark_sel", "Telemetry\Envelop Detector"},
                                {"lp3_hilo_rd_clr_send_byte", "Telemetry\Envelop Detector"},
                                {"lp0_hi_mark", "Telemetry\Envelop Detector"},
                                {"lp0_lo_mark", "Telemetry\Envelop Detector"},
                                {"lp0_hilo_mark_sel", "Telemetry\Envelop Detector"},
                                {"lp0_iph_phase_sel", "Telemetry\Envelop Detector"},
                                {"lp0_hilo_rd_clr_send_byte", "Telemetry\Envelop Detector"},
                                {"lp1_hi_mark", "Telemetry\Envelop Detector"},
                                {"lp1_lo_mark", "Telemetry\Envelop Detector"},
                                {"lp1_hilo_mark_sel", "Telemetry\Envelop Detector"},
                                {"lp0_iph_phase_sel", "Telemetry\Envelop Detector"},
                                {"lp0_hilo_rd_clr_send_byte", "Telemetry\Envelop Detector"},
                                {"mfr_id", "MFR Info"},
                                {"mfr_model_15_0", "MFR Info"},
                                {"mfr_model_31_16", "MFR Info"},
                                {"mfr_model_39_32", "MFR Info"},
                                {"mfr_location", "MFR Info"},
                                {"mfr_revision", "MFR Info"},
                                {"mfr_date_15_0", "MFR Info"},
                                {"mfr_date_31_16", "MFR Info"},
                                {"ic_serial_15_0", "MFR Info"},
                                {"ic_serial_31_16", "MFR Info"},
                                {"user_data0", "MFR Info"},
                                {"user_data1", "MFR Info"},
                                {"download_config_0_crc", "MFR Info"},
                                {"lp0_force_duty", "Misc\Open Loop"},
                                {"lp0_force_duty", "Misc\Open Loop"},
                                {"driver_hiz_type_sel", "Misc\Driver"},
                                {"lp0_pwm_min_ton", "Misc\Driver"},
                                {"lp0_pwm_min_toff", "Misc\Driver"},
                                {"lp0_pwm_min_thiz", "Misc\Driver"},
                                {"lp1_pwm_min_ton", "Misc\Driver"},
                                {"lp1_pwm_min_toff", "Misc\Driver"},
                                {"lp1_pwm_min_thiz", "Misc\Driver"},
                                {"lp0_doubler_mode_n_cfg", "Misc\Driver"},
                                {"lp1_doubler_mode_n_cfg", "Misc\Driver"},
                                {"auto_ph_detect_en", "Misc\Driver"},
                                {"lp0_autophase_startup", "Misc\Driver"},
                                {"lp1_autophase_startup", "Misc\Driver"},
                                {"ch1_ioffset", "Current Sense\Channel Ioffset"},
                                {"ch2_ioffset", "Current Sense\Channel Ioffset"},
                                {"ch3_ioffset", "Current Sense\Channel Ioffset"},
                                {"ch4_ioffset", "Current Sense\Channel Ioffset"},
                                {"ch5_ioffset", "Current Sense\Channel Ioffset"},
                                {"ch6_ioffset", "Current Sense\Channel Ioffset"},
                                {"ch7_ioffset", "Current Sense\Channel Ioffset"},
                                {"ch8_ioffset", "Current Sense\Channel Ioffset"},
                                {"ch6_ioffset", "Current Sense\Channel Ioffset"},
                                {"ch5_ioffset", "Current Sense\Channel Ioffset"},
                                {"lp0_vid_table", "Output Settings\Loop A\Vout"},
                                {"lp0_kavp", "Output Settings\Loop A\Vout"},
                                {"lp0_vout_offset", "Output Settings\Loop A\Vout"},
                                {"lp0_dvid_sr_fast", "Output Settings\Loop A\Vout"},
                                {"lp0_sr_slow_sel_otp", "Output Settings\Loop A\Vout"},
                                {"lp0_vboot", "Output Settings\Loop A\Vout"},
                                {"lp0_offset_i2c", "Output Settings\Loop A\Vout"},
                                {"lp0_vid_setting_i2c", "Output Settings\Loop A\Vout"},
                                {"lp0_spare_cfg5[8]", "Output Settings\Loop A\Vout"},
                                {"lp1_vid_table", "Output Settings\Loop B\Vout"},
                                {"lp0_kavp", "Output Settings\Loop B\Vout"},
                                {"lp0_vout_offset", "Output Settings\Loop B\Vout"},
                                {"lp0_dvid_sr_fast", "Output Settings\Loop B\Vout"},
                                {"lp0_sr_slow_sel_otp", "Output Settings\Loop B\Vout"},
                                {"lp0_vboot", "Output Settings\Loop B\Vout"},
                                {"lp0_offset_i2c", "Output Settings\Loop B\Vout"},
                                {"lp0_vid_setting_i2c", "Output Settings\Loop B\Vout"},
                                {"lp1_spare_cfg5[8]", "Output Settings\Loop B\Vout"},
                                {"lp0_oovp_fixed_thr", "Output Settings\Loop A\Vout Protection"},
                                {"lp0_oovp_fixed_en", "Output Settings\Loop A\Vout Protection"},
                                {"lp0_oovp_track_thr", "Output Settings\Loop A\Vout Protection"},
                                {"lp0_oovp_track_en", "Output Settings\Loop A\Vout Protection"},
                                {"lp0_ouvp_fixed_thr", "Output Settings\Loop A\Vout Protection"},
                                {"lp0_ouvp_fixed_en", "Output Settings\Loop A\Vout Protection"},
                                {"lp0_ouvp_track_thr", "Output Settings\Loop A\Vout Protection"},
                                {"lp0_ouvp_track_en", "Output Settings\Loop A\Vout Protection"},
                                {"lp0_oovp_fixed_thr", "Output Settings\Loop B\Vout Protection"},
                                {"lp0_oovp_fixed_en", "Output Settings\Loop B\Vout Protection"},
                                {"lp0_oovp_track_thr", "Output Settings\Loop B\Vout Protection"},
                                {"lp0_oovp_track_en", "Output Settings\Loop B\Vout Protection"},
                                {"lp0_ouvp_fixed_thr", "Output Settings\Loop B\Vout Protection"},
                                {"lp0_ouvp_fixed_en", "Output Settings\Loop B\Vout Protection"},
                                {"lp0_ouvp_track_thr", "Output Settings\Loop B\Vout Protection"},
                                {"lp0_ouvp_track_en", "Output Settings\Loop B\Vout Protection"},
                                {"lp0_ocp_iph_fsw_ps0_auto", "Output Settings\Loop A\Iout Protection"},
                                {"lp0_l_div_tclk", "Output Settings\Loop A\Iout Protection"},
                                {"lp0_pcl_lim_upper", "Output Settings\Loop A\Iout Protection"},
                                {"lp0_ncl_ilimit", "Output Settings\Loop A\Iout Protection"},
                                {"lp0_ncl_en", "Output Settings\Loop A\Iout Protection"},
                                {"lp0_ncl_tmin", "Output Settings\Loop A\Iout Protection"},
                                {"lp0_ocp_iph_avg_delta_ps0_auto", "Output Settings\Loop A\Iout Protection"},
                                {"lp0_ocp_iph_warn_delta_ps0_auto", "Output Settings\Loop A\Iout Protection"},
                                {"lp0_ocwarn_fsw_ncount", "Output Settings\Loop A\Iout Protection"},
                                {"lp0_ocwarn_min_on_time", "Output Settings\Loop A\Iout Protection"},
                                {"lp0_ph_fault_di", "Output Settings\Loop A\Iout Protection"},
                                {"lp1_ocp_iph_fsw_ps0_auto", "Output Settings\Loop B\Iout Protection"},
                                {"lp1_l_div_tclk", "Output Settings\Loop B\Iout Protection"},
                                {"lp1_pcl_lim_upper", "Output Settings\Loop B\Iout Protection"},
                                {"lp1_ncl_ilimit", "Output Settings\Loop B\Iout Protection"},
                                {"lp1_ncl_en", "Output Settings\Loop B\Iout Protection"},
                                {"lp1_ncl_tmin", "Output Settings\Loop B\Iout Protection"},
                                {"lp1_ocp_iph_avg_delta_ps0_auto", "Output Settings\Loop B\Iout Protection"},
                                {"lp1_ocp_iph_warn_delta_ps0_auto", "Output Settings\Loop B\Iout Protection"},
                                {"lp1_ocwarn_fsw_ncount", "Output Settings\Loop B\Iout Protection"},
                                {"lp1_ocwarn_min_on_time", "Output Settings\Loop B\Iout Protection"},
                                {"lp1_ph_fault_di", "Output Settings\Loop B\Iout Protection"},
                                {"lp0_dcr_mode", "Current Sense\Loop A"},
                                {"lp0_dcr_tcomp", "Current Sense\Loop A"},
                                {"chX_apc", "Current Sense\Loop A"},
                                {"lp0_ioffset_ps0", "Current Sense\Loop A"},
                                {"lp0_ioffset_ps1", "Current Sense\Loop A"},
                                {"lp0_ioffset_ps2", "Current Sense\Loop A"},
                                {"lp0_ioffset_ps3", "Current Sense\Loop A"},
                                {"dr_nl_knee", "Current Sense\Loop A"},
                                {"dr_nl_gain", "Current Sense\Loop A"},
                                {"lp0_apc_delta_vout_scale", "Current Sense\Loop A"},
                                {"lp0_ioffset_delta_vout_scale", "Current Sense\Loop A"},
                                {"lpX_traveler", "Current Sense\Loop A"},
                                {"lpX_pwmcnt_adj", "Current Sense\Loop A"},
                                {"lp1_dcr_mode", "Current Sense\Loop B"},
                                {"lp1_dcr_tcomp", "Current Sense\Loop B"},
                                {"chX_apc", "Current Sense\Loop B"},
                                {"lp1_ioffset_ps0", "Current Sense\Loop B"},
                                {"lp1_ioffset_ps1", "Current Sense\Loop B"},
                                {"lp1_ioffset_ps2", "Current Sense\Loop B"},
                                {"lp1_ioffset_ps3", "Current Sense\Loop B"},
                                {"dr_nl_knee_lp1", "Current Sense\Loop B"},
                                {"dr_nl_gain_lp1", "Current Sense\Loop B"},
                                {"lp1_apc_delta_vout_scale", "Current Sense\Loop B"},
                                {"lp1_ioffset_delta_vout_scale", "Current Sense\Loop B"},
                                {"lpX_traveler", "Current Sense\Loop B"},
                                {"lpX_pwmcnt_adj", "Current Sense\Loop B"},
                                {"lp0_pd_cal_mask[0]", "Current Sense\Ioffset Calibration"},
                                {"ch1_ioffset", "Current Sense\Ioffset Calibration"},
                                {"ch1_apc", "Current Sense\Ioffset Calibration"},
                                {"lp0_pd_cal_mask[1]", "Current Sense\Ioffset Calibration"},
                                {"ch2_ioffset", "Current Sense\Ioffset Calibration"},
                                {"ch2_apc", "Current Sense\Ioffset Calibration"},
                                {"lp0_pd_cal_mask[2]", "Current Sense\Ioffset Calibration"},
                                {"ch3_ioffset", "Current Sense\Ioffset Calibration"},
                                {"ch3_apc", "Current Sense\Ioffset Calibration"},
                                {"lp0_pd_cal_mask[3]", "Current Sense\Ioffset Calibration"},
                                {"ch4_ioffset", "Current Sense\Ioffset Calibration"},
                                {"ch4_apc", "Current Sense\Ioffset Calibration"},
                                {"lp0_pd_cal_mask[4]", "Current Sense\Ioffset Calibration"},
                                {"ch5_ioffset", "Current Sense\Ioffset Calibration"},
                                {"ch5_apc", "Current Sense\Ioffset Calibration"},
                                {"lp0_pd_cal_mask[5]", "Current Sense\Ioffset Calibration"},
                                {"ch6_ioffset", "Current Sense\Ioffset Calibration"},
                                {"ch6_apc", "Current Sense\Ioffset Calibration"},
                                {"lp0_pd_cal_mask[6]", "Current Sense\Ioffset Calibration"},
                                {"ch7_ioffset", "Current Sense\Ioffset Calibration"},
                                {"ch7_apc", "Current Sense\Ioffset Calibration"},
                                {"lp0_pd_cal_mask[7]", "Current Sense\Ioffset Calibration"},
                                {"ch8_ioffset", "Current Sense\Ioffset Calibration"},
                                {"ch8_apc", "Current Sense\Ioffset Calibration"},
                                {"lp0_ioffset_ps0", "Current Sense\Ioffset Calibration"},
                                {"lp0_ioffset_ps1", "Current Sense\Ioffset Calibration"},
                                {"lp0_ioffset_ps2", "Current Sense\Ioffset Calibration"},
                                {"lp0_ioffset_ps3", "Current Sense\Ioffset Calibration"},
                                {"lp1_pd_cal_mask[0]", "Current Sense\Ioffset Calibration"},
                                {"Action 69-6", "Current Sense\Ioffset Calibration"},
                                {"Action 69-8", "Current Sense\Ioffset Calibration"},
                                {"lp1_pd_cal_mask[1]", "Current Sense\Ioffset Calibration"},
                                {"Action 69-7", "Current Sense\Ioffset Calibration"},
                                {"Action 69-9", "Current Sense\Ioffset Calibration"},
                                {"lp1_pd_cal_mask[2]", "Current Sense\Ioffset Calibration"},
                                {"ch6_ioffset", "Current Sense\Ioffset Calibration"},
                                {"ch6_apc", "Current Sense\Ioffset Calibration"},
                                {"lp1_pd_cal_mask[3]", "Current Sense\Ioffset Calibration"},
                                {"ch5_ioffset", "Current Sense\Ioffset Calibration"},
                                {"ch5_apc", "Current Sense\Ioffset Calibration"},
                                {"lp1_ioffset_ps0", "Current Sense\Ioffset Calibration"},
                                {"lp1_ioffset_ps1", "Current Sense\Ioffset Calibration"},
                                {"lp1_ioffset_ps2", "Current Sense\Ioffset Calibration"},
                                {"lp1_ioffset_ps3", "Current Sense\Ioffset Calibration"},
                                {"lp0_l_div_tclk", "Feedback Loop\Loop A\Model"},
                                {"lp1_l_div_tclk", "Feedback Loop\Loop B\Model"},
                                {"lp0_nph_max", "Feedback Loop\Loop A\PID"},
                                {"lp0_pid_nph_scale_strength", "Feedback Loop\Loop A\PID"},
                                {"lp0_pid_scale_vin_en", "Feedback Loop\Loop A\PID"},
                                {"lp0_kp_index_1ph", "Feedback Loop\Loop A\PID"},
                                {"lp0_ki_index_1ph", "Feedback Loop\Loop A\PID"},
                                {"lp0_kd_index_1ph", "Feedback Loop\Loop A\PID"},
                                {"lp0_kfp1_index_1ph", "Feedback Loop\Loop A\PID"},
                                {"lp0_kfp2_index_1ph", "Feedback Loop\Loop A\PID"},
                                {"lp0_kp_avp_index_1ph", "Feedback Loop\Loop A\PID"},
                                {"lp0_kp_ff_lpf", "Feedback Loop\Loop A\PID"},
                                {"lp1_nph_max", "Feedback Loop\Loop B\PID"},
                                {"lp1_pid_nph_scale_strength", "Feedback Loop\Loop B\PID"},
                                {"lp1_pid_scale_vin_en", "Feedback Loop\Loop B\PID"},
                                {"lp1_kp_index_1ph", "Feedback Loop\Loop B\PID"},
                                {"lp1_ki_index_1ph", "Feedback Loop\Loop B\PID"},
                                {"lp1_kd_index_1ph", "Feedback Loop\Loop B\PID"},
                                {"lp1_kfp1_index_1ph", "Feedback Loop\Loop B\PID"},
                                {"lp1_kfp2_index_1ph", "Feedback Loop\Loop B\PID"},
                                {"lp1_kp_avp_index_1ph", "Feedback Loop\Loop B\PID"},
                                {"lp0_kp_ff_lpf", "Feedback Loop\Loop B\PID"},
                                {"lp0_kpid_delta_ss", "Feedback Loop\Loop A\Soft Start"},
                                {"lp0_kp_index_1ph", "Feedback Loop\Loop A\Soft Start"},
                                {"lp0_ki_index_1ph", "Feedback Loop\Loop A\Soft Start"},
                                {"lp0_kd_index_1ph", "Feedback Loop\Loop A\Soft Start"},
                                {"lp1_kpid_delta_ss", "Feedback Loop\Loop B\Soft Start"},
                                {"lp1_kp_index_1ph", "Feedback Loop\Loop B\Soft Start"},
                                {"lp1_ki_index_1ph", "Feedback Loop\Loop B\Soft Start"},
                                {"lp1_kd_index_1ph", "Feedback Loop\Loop B\Soft Start"},
                                {"pd_ignore_ps", "Power State Transition\Loop A\PS0-PS4"},
                                {"lp0_pd_en_autophase", "Power State Transition\Loop A\PS0-PS4"},
                                {"lp0_pd_en_pfm", "Power State Transition\Loop A\PS0-PS4"},
                                {"lp0_pd_en_autophase", "Power State Transition\Loop A\PS0-PS4"},
                                {"lp0_pd_en_pfm", "Power State Transition\Loop A\PS0-PS4"},
                                {"lp0_pd_en_autophase", "Power State Transition\Loop A\PS0-PS4"},
                                {"lp0_pd_en_pfm", "Power State Transition\Loop A\PS0-PS4"},
                                {"lp0_pd_en_autophase", "Power State Transition\Loop A\PS0-PS4"},
                                {"lp0_pd_en_pfm", "Power State Transition\Loop A\PS0-PS4"},
                                {"lp0_pd_drop_ibal_dly", "Power State Transition\Loop A\PS0-PS4"},
                                {"lp0_atr_ps1_en", "Power State Transition\Loop A\PS0-PS4"},
                                {"lp0_atr_ps2_en", "Power State Transition\Loop A\PS0-PS4"},
                                {"lp0_phshed_act_otp", "Power State Transition\Loop A\PS0-PS4"},
                                {"lp0_pd_en_pfm[0]", "Power State Transition\Loop A\PS0-PS4"},
                                {"lp0_pd_en_pfm[1]", "Power State Transition\Loop A\PS0-PS4"},
                                {"lp0_pd_en_pfm[2]", "Power State Transition\Loop A\PS0-PS4"},
                                {"lp0_pd_en_pfm[3]", "Power State Transition\Loop A\PS0-PS4"},
                                {"pd_ignore_ps", "Power State Transition\Loop B\PS0-PS4"},
                                {"lp1_pd_en_autophase", "Power State Transition\Loop B\PS0-PS4"},
                                {"lp1_pd_en_pfm", "Power State Transition\Loop B\PS0-PS4"},
                                {"lp1_pd_en_autophase", "Power State Transition\Loop B\PS0-PS4"},
                                {"lp1_pd_en_pfm", "Power State Transition\Loop B\PS0-PS4"},
                                {"lp1_pd_en_autophase", "Power State Transition\Loop B\PS0-PS4"},
                                {"lp1_pd_en_pfm", "Power State Transition\Loop B\PS0-PS4"},
                                {"lp1_pd_en_autophase", "Power State Transition\Loop B\PS0-PS4"},
                                {"lp1_pd_en_pfm", "Power State Transition\Loop B\PS0-PS4"},
                                {"lp1_pd_drop_ibal_dly", "Power State Transition\Loop B\PS0-PS4"},
                                {"lp1_atr_ps1_en", "Power State Transition\Loop B\PS0-PS4"},
                                {"lp1_atr_ps2_en", "Power State Transition\Loop B\PS0-PS4"},
                                {"lp1_phshed_act_otp", "Power State Transition\Loop B\PS0-PS4"},
                                {"lp1_pd_en_pfm[0]", "Power State Transition\Loop B\PS0-PS4"},
                                {"lp1_pd_en_pfm[1]", "Power State Transition\Loop B\PS0-PS4"},
                                {"lp1_pd_en_pfm[2]", "Power State Transition\Loop B\PS0-PS4"},
                                {"lp1_pd_en_pfm[3]", "Power State Transition\Loop B\PS0-PS4"},
                                {"pd_drop_thresh1", "Power State Transition\Loop A\Auto Phasing"},
                                {"pd_drop_thresh2", "Power State Transition\Loop A\Auto Phasing"},
                                {"pd_drop_thresh3", "Power State Transition\Loop A\Auto Phasing"},
                                {"pd_drop_thresh4", "Power State Transition\Loop A\Auto Phasing"},
                                {"pd_drop_thresh5", "Power State Transition\Loop A\Auto Phasing"},
                                {"pd_drop_thresh6", "Power State Transition\Loop A\Auto Phasing"},
                                {"pd_drop_thresh7", "Power State Transition\Loop A\Auto Phasing"},
                                {"lp0_pd_add_hyst", "Power State Transition\Loop A\Auto Phasing"},
                                {"lp0_pd_drop_dly", "Power State Transition\Loop A\Auto Phasing"},
                                {"lp0_pd_exit_thr", "Power State Transition\Loop A\Auto Phasing"},
                                {"pd_drop_thresh7", "Power State Transition\Loop B\Auto Phasing"},
                                {"pd_drop_thresh6", "Power State Transition\Loop B\Auto Phasing"},
                                {"pd_drop_thresh5", "Power State Transition\Loop B\Auto Phasing"},
                                {"lp1_pd_add_hyst", "Power State Transition\Loop B\Auto Phasing"},
                                {"lp1_pd_drop_dly", "Power State Transition\Loop B\Auto Phasing"},
                                {"lp1_pd_exit_thr", "Power State Transition\Loop B\Auto Phasing"},
                                {"lp0_pfm_iload_trim", "Power State Transition\Loop A\PFM"},
                                {"lp0_pfm_toff_adj", "Power State Transition\Loop A\PFM"},
                                {"lp0_dkavp_pfm", "Power State Transition\Loop A\PFM"},
                                {"lp0_pfm_offset", "Power State Transition\Loop A\PFM"},
                                {"lp0_kp_avp_index_pfm", "Power State Transition\Loop A\PFM"},
                                {"lp0_l_div_tclk", "Power State Transition\Loop A\PFM"},
                                {"lp0_pfm_entry_thresh", "Power State Transition\Loop A\PFM"},
                                {"lp0_pfm_exit_thresh", "Power State Transition\Loop A\PFM"},
                                {"lp0_pfm_exit_thr", "Power State Transition\Loop A\PFM"},
                                {"lp0_pfm_thiz_thresh", "Power State Transition\Loop A\PFM"},
                                {"lp0_pfm_ton_pw", "Power State Transition\Loop A\PFM"},
                                {"lp1_pfm_iload_trim", "Power State Transition\Loop B\PFM"},
                                {"lp1_pfm_toff_adj", "Power State Transition\Loop B\PFM"},
                                {"lp1_dkavp_pfm", "Power State Transition\Loop B\PFM"},
                                {"lp1_pfm_offset", "Power State Transition\Loop B\PFM"},
                                {"lp1_kp_avp_index_pfm", "Power State Transition\Loop B\PFM"},
                                {"lp1_l_div_tclk", "Power State Transition\Loop B\PFM"},
                                {"lp1_pfm_entry_thresh", "Power State Transition\Loop B\PFM"},
                                {"lp1_pfm_exit_thresh", "Power State Transition\Loop B\PFM"},
                                {"lp1_pfm_exit_thr", "Power State Transition\Loop B\PFM"},
                                {"lp1_pfm_thiz_thresh", "Power State Transition\Loop B\PFM"},
                                {"lp1_pfm_ton_pw", "Power State Transition\Loop B\PFM"},
                                {"lp0_ibal_offset_pct_ph2", "Current Balance\Loop A"},
                                {"lp0_ibal_offset_pct_ph3", "Current Balance\Loop A"},
                                {"lp0_ibal_offset_pct_ph4", "Current Balance\Loop A"},
                                {"lp0_ibal_offset_pct_ph5", "Current Balance\Loop A"},
                                {"lp0_ibal_offset_pct_ph6", "Current Balance\Loop A"},
                                {"lp0_ibal_offset_pct_ph7", "Current Balance\Loop A"},
                                {"lp0_ibal_offset_pct_ph8", "Current Balance\Loop A"},
                                {"lp0_ibal_kp", "Current Balance\Loop A"},
                                {"lp0_ibal_ki_index", "Current Balance\Loop A"},
                                {"lp0_ibal_osrate_delta", "Current Balance\Loop A"},
                                {"lp0_iph_imbalance_thr", "Current Balance\Loop A"},
                                {"lp0_ibal_nfsw_cycle_detect", "Current Balance\Loop A"},
                                {"lp0_fsw_hop_blank", "Current Balance\Loop A"},
                                {"lp0_fsw_hop_blank", "Current Balance\Loop A"},
                                {"lp1_ibal_offset_pct_ph2", "Current Balance\Loop B"},
                                {"lp1_ibal_offset_pct_ph3", "Current Balance\Loop B"},
                                {"lp1_ibal_offset_pct_ph4", "Current Balance\Loop B"},
                                {"lp1_ibal_kp", "Current Balance\Loop B"},
                                {"lp1_ibal_ki_index", "Current Balance\Loop B"},
                                {"lp1_ibal_osrate_delta", "Current Balance\Loop B"},
                                {"lp1_iph_imbalance_thr", "Current Balance\Loop B"},
                                {"lp1_ibal_nfsw_cycle_detect", "Current Balance\Loop B"},
                                {"lp1_fsw_hop_blank", "Current Balance\Loop B"},
                                {"lp0_atrh_en", "Nonlinear\Loop A\ATR"},
                                {"lp0_atrh1_gain", "Nonlinear\Loop A\ATR"},
                                {"lp0_atrh1_ps01_thr", "Nonlinear\Loop A\ATR"},
                                {"lp0_atrh_en", "Nonlinear\Loop A\ATR"},
                                {"lp0_atrh3_ps01_thr", "Nonlinear\Loop A\ATR"},
                                {"lp0_atrh3_toff", "Nonlinear\Loop A\ATR"},
                                {"lp0_atrh3_ton", "Nonlinear\Loop A\ATR"},
                                {"lp0_ki_delta_atrl", "Nonlinear\Loop A\ATR"},
                                {"lp0_ki_index_1ph", "Nonlinear\Loop A\ATR"},
                                {"lp0_kp_avp_delta_atr", "Nonlinear\Loop A\ATR"},
                                {"lp0_atrl2_ps01_thr", "Nonlinear\Loop A\ATR"},
                                {"lp0_atrl1_ps01_thr", "Nonlinear\Loop A\ATR"},
                                {"lp0_atrlz_en", "Nonlinear\Loop A\ATR"},
                                {"lp0_atrl_en", "Nonlinear\Loop A\ATR"},
                                {"lp0_atrlz_ton", "Nonlinear\Loop A\ATR"},
                                {"lp0_atrlz_toff", "Nonlinear\Loop A\ATR"},
                                {"lp0_atrl_hiz_imin_ph", "Nonlinear\Loop A\ATR"},
                                {"lp0_atrlz_tmin", "Nonlinear\Loop A\ATR"},
                                {"lp1_atrh_en", "Nonlinear\Loop B\ATR"},
                                {"lp1_atrh1_gain", "Nonlinear\Loop B\ATR"},
                                {"lp1_atrh1_ps01_thr", "Nonlinear\Loop B\ATR"},
                                {"lp1_atrh_en", "Nonlinear\Loop B\ATR"},
                                {"lp1_atrh3_ps01_thr", "Nonlinear\Loop B\ATR"},
                                {"lp1_atrh3_toff", "Nonlinear\Loop B\ATR"},
                                {"lp1_atrh3_ton", "Nonlinear\Loop B\ATR"},
                                {"lp1_ki_delta_atrl", "Nonlinear\Loop B\ATR"},
                                {"lp1_ki_index_1ph", "Nonlinear\Loop B\ATR"},
                                {"lp1_kp_avp_delta_atr", "Nonlinear\Loop B\ATR"},
                                {"lp1_atrl2_ps01_thr", "Nonlinear\Loop B\ATR"},
                                {"lp1_atrl1_ps01_thr", "Nonlinear\Loop B\ATR"},
                                {"lp1_atrlz_en", "Nonlinear\Loop B\ATR"},
                                {"lp1_atrl_en", "Nonlinear\Loop B\ATR"},
                                {"lp1_atrlz_ton", "Nonlinear\Loop B\ATR"},
                                {"lp1_atrlz_toff", "Nonlinear\Loop B\ATR"},
                                {"lp1_atrl_hiz_imin_ph", "Nonlinear\Loop B\ATR"},
                                {"lp1_atrlz_tmin", "Nonlinear\Loop B\ATR"},
                                {"lp0_dvid_sr_fast", "Nonlinear\Loop A\DVID"},
                                {"lp0_sr_slow_sel_otp", "Nonlinear\Loop A\DVID"},
                                {"lp0_kp_esr_index", "Nonlinear\Loop A\DVID"},
                                {"lp0_dvid_k_up", "Nonlinear\Loop A\DVID"},
                                {"lp0_k_dvid_esr_up", "Nonlinear\Loop A\DVID"},
                                {"lp0_dvid_k_dn", "Nonlinear\Loop A\DVID"},
                                {"lp0_k_dvid_esr_dn", "Nonlinear\Loop A\DVID"},
                                {"lp0_dvid_rise_post_hold", "Nonlinear\Loop A\DVID"},
                                {"lp0_dvid_rise_post_offset", "Nonlinear\Loop A\DVID"},
                                {"lp0_dvid_fall_post_hold", "Nonlinear\Loop A\DVID"},
                                {"lp0_dvid_fall_post_offset", "Nonlinear\Loop A\DVID"},
                                {"lp0_decay_offset", "Nonlinear\Loop A\DVID"},
                                {"decay_exit_ps", "Nonlinear\Loop A\DVID"},
                                {"lp1_dvid_sr_fast", "Nonlinear\Loop B\DVID"},
                                {"lp1_sr_slow_sel_otp", "Nonlinear\Loop B\DVID"},
                                {"lp1_kp_esr_index", "Nonlinear\Loop B\DVID"},
                                {"lp1_dvid_k_up", "Nonlinear\Loop B\DVID"},
                                {"lp1_k_dvid_esr_up", "Nonlinear\Loop B\DVID"},
                                {"lp1_dvid_k_dn", "Nonlinear\Loop B\DVID"},
                                {"lp1_k_dvid_esr_dn", "Nonlinear\Loop B\DVID"},
                                {"lp1_dvid_rise_post_hold", "Nonlinear\Loop B\DVID"},
                                {"lp1_dvid_rise_post_offset", "Nonlinear\Loop B\DVID"},
                                {"lp1_dvid_fall_post_hold", "Nonlinear\Loop B\DVID"},
                                {"lp1_dvid_fall_post_offset", "Nonlinear\Loop B\DVID"},
                                {"lp1_decay_offset", "Nonlinear\Loop B\DVID"},
                                {"decay_exit_ps", "Nonlinear\Loop B\DVID"},
                                {"lp0_ki_delta_nl_pos_thr", "Nonlinear\Loop A\Non-Linear Ki/AC Loadline"},
                                {"lp0_ki_delta_nl_neg_thr", "Nonlinear\Loop A\Non-Linear Ki/AC Loadline"},
                                {"lp0_ki_delta_nl_pos", "Nonlinear\Loop A\Non-Linear Ki/AC Loadline"},
                                {"lp0_ki_index_1ph", "Nonlinear\Loop A\Non-Linear Ki/AC Loadline"},
                                {"lp0_ki_delta_nl_neg", "Nonlinear\Loop A\Non-Linear Ki/AC Loadline"},
                                {"lp0_ki_index_1ph", "Nonlinear\Loop A\Non-Linear Ki/AC Loadline"},
                                {"lp0_kavp", "Nonlinear\Loop A\Non-Linear Ki/AC Loadline"},
                                {"lp0_kp_avp_index_1ph", "Nonlinear\Loop A\Non-Linear Ki/AC Loadline"},
                                {"lp0_kfp2_avp", "Nonlinear\Loop A\Non-Linear Ki/AC Loadline"},
                                {"lp1_ki_delta_nl_pos_thr", "Nonlinear\Loop B\Non-Linear Ki/AC Loadline"},
                                {"lp1_ki_delta_nl_neg_thr", "Nonlinear\Loop B\Non-Linear Ki/AC Loadline"},
                                {"lp1_ki_delta_nl_pos", "Nonlinear\Loop B\Non-Linear Ki/AC Loadline"},
                                {"lp1_ki_index_1ph", "Nonlinear\Loop B\Non-Linear Ki/AC Loadline"},
                                {"lp1_ki_delta_nl_neg", "Nonlinear\Loop B\Non-Linear Ki/AC Loadline"},
                                {"lp1_ki_index_1ph", "Nonlinear\Loop B\Non-Linear Ki/AC Loadline"},
                                {"lp1_kavp", "Nonlinear\Loop B\Non-Linear Ki/AC Loadline"},
                                {"lp1_kp_avp_index_1ph", "Nonlinear\Loop B\Non-Linear Ki/AC Loadline"},
                                {"lp1_kfp2_avp", "Nonlinear\Loop B\Non-Linear Ki/AC Loadline"},
                                {"lp0_fatr1_tmax", "Nonlinear\Loop A\FATR"},
                                {"lp0_fatr1_window", "Nonlinear\Loop A\FATR"},
                                {"lp0_fatr2_tmax", "Nonlinear\Loop A\FATR"},
                                {"lp0_fatr2_window", "Nonlinear\Loop A\FATR"},
                                {"lp0_fatr_atrh_sel", "Nonlinear\Loop A\FATR"},
                                {"lp0_fatr_atrli_sel", "Nonlinear\Loop A\FATR"},
                                {"lp0_fatr_pd_sel", "Nonlinear\Loop A\FATR"},
                                {"lp0_fatr_pid_sel", "Nonlinear\Loop A\FATR"},
                                {"lp0_kp_delta_fatr", "Nonlinear\Loop A\FATR"},
                                {"lp0_kd_delta_fatr", "Nonlinear\Loop A\FATR"},
                                {"lp0_kfp1_delta_fatr", "Nonlinear\Loop A\FATR"},
                                {"lp0_kfp2_delta_fatr", "Nonlinear\Loop A\FATR"},
                                {"lp0_kp_index_1ph", "Nonlinear\Loop A\FATR"},
                                {"lp0_kd_index_1ph", "Nonlinear\Loop A\FATR"},
                                {"lp0_kfp1_index_1ph", "Nonlinear\Loop A\FATR"},
                                {"lp0_kfp2_index_1ph", "Nonlinear\Loop A\FATR"},
                                {"lp0_fatr_ibal_sel", "Nonlinear\Loop A\FATR"},
                                {"lp0_ibal_kp_fatr", "Nonlinear\Loop A\FATR"},
                                {"lpX_fatr_offset_sel", "Nonlinear\Loop A\FATR"},
                                {"lpX_zload_offset_ps0", "Nonlinear\Loop A\FATR"},
                                {"lpX_zload_offset_ps1", "Nonlinear\Loop A\FATR"},
                                {"lp1_fatr1_tmax", "Nonlinear\Loop B\FATR"},
                                {"lp1_fatr1_window", "Nonlinear\Loop B\FATR"},
                                {"lp1_fatr2_tmax", "Nonlinear\Loop B\FATR"},
                                {"lp1_fatr2_window", "Nonlinear\Loop B\FATR"},
                                {"lp1_fatr_atrh_sel", "Nonlinear\Loop B\FATR"},
                                {"lp1_fatr_atrli_sel", "Nonlinear\Loop B\FATR"},
                                {"lp1_fatr_pd_sel", "Nonlinear\Loop B\FATR"},
                                {"lp1_fatr_pid_sel", "Nonlinear\Loop B\FATR"},
                                {"lp1_kp_delta_fatr", "Nonlinear\Loop B\FATR"},
                                {"lp1_kd_delta_fatr", "Nonlinear\Loop B\FATR"},
                                {"lp1_kfp1_delta_fatr", "Nonlinear\Loop B\FATR"},
                                {"lp1_kfp2_delta_fatr", "Nonlinear\Loop B\FATR"},
                                {"lp1_kp_index_1ph", "Nonlinear\Loop B\FATR"},
                                {"lp1_kd_index_1ph", "Nonlinear\Loop B\FATR"},
                                {"lp1_kfp1_index_1ph", "Nonlinear\Loop B\FATR"},
                                {"lp1_kfp2_index_1ph", "Nonlinear\Loop B\FATR"},
                                {"lp1_fatr_ibal_sel", "Nonlinear\Loop B\FATR"},
                                {"lp1_ibal_kp_fatr", "Nonlinear\Loop B\FATR"},
                                {"lpX_fatr_offset_sel", "Nonlinear\Loop B\FATR"},
                                {"lpX_zload_offset_ps0", "Nonlinear\Loop B\FATR"},
                                {"lpX_zload_offset_ps1", "Nonlinear\Loop B\FATR"},
                                {"gp0_pad_sel", "Multi Function\Pin Settings"},
                                {"gp0_flip", "Multi Function\Pin Settings"},
                                {"gp0_drive_en", "Multi Function\Pin Settings"},
                                {"gp1_pad_sel", "Multi Function\Pin Settings"},
                                {"gp1_flip", "Multi Function\Pin Settings"},
                                {"gp1_drive_en", "Multi Function\Pin Settings"},
                                {"lp0_vr_en_sel", "Multi Function\Pin Settings"},
                                {"lp1_vr_en_sel", "Multi Function\Pin Settings"},
                                {"fault2_pad_sel", "Multi Function\Pin Settings"},
                                {"fault2_flip", "Multi Function\Pin Settings"},
                                {"fault2_drive_en", "Multi Function\Pin Settings"},
                                {"fault1_pad_sel", "Multi Function\Pin Settings"},
                                {"fault1_flip", "Multi Function\Pin Settings"},
                                {"fault1_drive_en", "Multi Function\Pin Settings"},
                                {"ps4_out_loop_en", "Multi Function\Pin Settings"},
                                {"ps4_out_loop_en", "Multi Function\Pin Settings"},
                                {"imon_pad_sel", "Multi Function\Pin Settings"},
                                {"imon_flip", "Multi Function\Pin Settings"},
                                {"imon_drive_en", "Multi Function\Pin Settings"},
                                {"pin_alert_pad_sel", "Multi Function\Pin Settings"},
                                {"pin_alert_flip", "Multi Function\Pin Settings"},
                                {"pin_alert_drive_en", "Multi Function\Pin Settings"},
                                {"smb_alert_pad_sel", "Multi Function\Pin Settings"},
                                {"smb_alert_flip", "Multi Function\Pin Settings"},
                                {"smb_alert_drive_en", "Multi Function\Pin Settings"},
                                {"fault1_sel", "Multi Function\Fault Signal"},
                                {"fault1_mask_15_0", "Multi Function\Fault Signal"},
                                {"fault1_mask_29_16", "Multi Function\Fault Signal"},
                                {"fault2_sel", "Multi Function\Fault Signal"},
                                {"fault2_mask_15_0", "Multi Function\Fault Signal"},
                                {"fault2_mask_29_16", "Multi Function\Fault Signal"},
                                {"fault1_mask_lp", "Multi Function\Fault Signal"},
                                {"fault1_mask_lp", "Multi Function\Fault Signal"},
                                {"fault2_mask_lp", "Multi Function\Fault Signal"},
                                {"fault2_mask_lp", "Multi Function\Fault Signal"},
                                {"lp0_loadline_scale", "Customer A"},
                                {"lp1_loadline_scale", "Customer A"},
                                {"drid_meas_en", "Customer A"},
                                {"drid_sel[0]", "Customer A"},
                                {"drid_sel[1]", "Customer A"},
                                {"drid_sel[2]", "Customer A"},
                                {"drid_sel[3]", "Customer A"},
                                {"dcr_tcomp_alt", "Customer A"},
                                {"apc_alt", "Customer A"},
                                {"ioffset_alt", "Customer A"},
                                {"dr_nl_knee_alt", "Customer A"},
                                {"dr_nl_gain_alt", "Customer A"},
                                {"lp0_kavp", "Customer A"},
                                {"lp0_ll_scale_pmb", "Customer A"},
                                {"lp0_kavp_pmb", "Customer A"},
                                {"lp1_kavp", "Customer A"},
                                {"lp1_ll_scale_pmb", "Customer A"},
                                {"lp1_kavp_pmb", "Customer A"},
                                {"driver_id", "Customer A"},
                                {"dr_nl_knee_alt_lp1", "Customer A"},
                                {"dr_nl_gain_altLlp1", "Customer A"},
                                {"dcr_tcomp_alt_lp1", "Customer A"},
                                {"apc_alt_lp1", "Customer A"},
                                {"ioffset_alt_lp1", "Customer A"},
                                {"gig_pwm_fan_sel", "Customer B"},
                                {"gig_pwm_fan_ss_en", "Customer B"},
                                {"gig_pwm_fan_imax", "Customer B"},
                                {"pwm_vid_mode", "PWM VID"},
                                {"pwm_vid_slope", "PWM VID"},
                                {"vout_vid_vmin", "PWM VID"},
                                {"vaux_vid_stdby", "PWM VID"},
                                {"pwm_vid_v12_aux_en", "PWM VID"},
                                {"lp0_nph_ps3_max", "PWM VID"},
                                {"lp1_nph_ps3_max", "PWM VID"},
                                {"svi2_swap_lp0_lp1_addr", "SVI2"},
                                {"lp0_svi2_dvid_delay", "SVI2"},
                                {"lp0_svi2_offset_otp", "SVI2"},
                                {"lp0_icc_max", "SVI2"},
                                {"lp1_svi2_dvid_delay", "SVI2"},
                                {"lp1_svi2_offset_otp", "SVI2"},
                                {"lp1_icc_max", "SVI2"},
                                {"lp0_svi2_vboot_only", "SVI2"},
                                {"lp1_svi2_vboot_only", "SVI2"},
                                {"svi2_vid_down_decay_en", "SVI2"},
                                {"lp0_dvid_sr_fast", "SVI2"},
                                {"lp1_dvid_sr_fast", "SVI2"},
                                {"lp0_gamer_pin_en", "Customer C"},
                                {"lp0_gamer_ps_en", "Customer C"},
                                {"lp0_gamer_vid", "Customer C"},
                                {"lp0_gamer_offset", "Customer C"},
                                {"lp1_gamer_pin_en", "Customer C"},
                                {"lp1_gamer_ps_en", "Customer C"},
                                {"lp1_gamer_vid", "Customer C"},
                                {"lp1_gamer_offset", "Customer C"},
                                {"lp0_fsw_spectrum_en", "Overclocking\Loop A"},
                                {"lp0_fsw_spectrum_delay", "Overclocking\Loop A"},
                                {"lp0_max_osrate_delta", "Overclocking\Loop A"},
                                {"lp0_dvid_sr_fast_ovrclk", "Overclocking\Loop A"},
                                {"lp0_icc_max_ovrclk", "Overclocking\Loop A"},
                                {"lp0_vout_max_ovrclk", "Overclocking\Loop A"},
                                {"lp0_oc_iout_telem_scale", "Overclocking\Loop A"},
                                {"lp0_oc_temp_telem_scale", "Overclocking\Loop A"},
                                {"lp0_oc_vmax", "Overclocking\Loop A"},
                                {"lp0_manual_vid_type", "Overclocking\Loop A"},
                                {"lp0_manual_vid_clamp_en", "Overclocking\Loop A"},
                                {"lp0_icc_max_scale", "Overclocking\Loop A"},
                                {"pin_max_scale", "Overclocking\Loop A"},
                                {"lp0_offset_i2c", "Overclocking\Loop A"},
                                {"lp0_vid_setting_i2c", "Overclocking\Loop A"},
                                {"lp0_kavp_ovrclk", "Overclocking\Loop A"},
                                {"lp1_fsw_spectrum_en", "Overclocking\Loop B"},
                                {"lp1_fsw_spectrum_delay", "Overclocking\Loop B"},
                                {"lp1_max_osrate_delta", "Overclocking\Loop B"},
                                {"lp1_dvid_sr_fast_ovrclk", "Overclocking\Loop B"},
                                {"lp1_icc_max_ovrclk", "Overclocking\Loop B"},
                                {"lp1_vout_max_ovrclk", "Overclocking\Loop B"},
                                {"lp1_oc_iout_telem_scale", "Overclocking\Loop B"},
                                {"lp1_oc_temp_telem_scale", "Overclocking\Loop B"},
                                {"lp1_oc_vmax", "Overclocking\Loop B"},
                                {"lp1_manual_vid_type", "Overclocking\Loop B"},
                                {"lp1_manual_vid_clamp_en", "Overclocking\Loop B"},
                                {"lp1_icc_max_scale", "Overclocking\Loop B"},
                                {"pin_max_scale", "Overclocking\Loop B"},
                                {"lp1_offset_i2c", "Overclocking\Loop B"},
                                {"lp1_vid_setting_i2c", "Overclocking\Loop B"},
                                {"lp0_kavp_ovrclk", "Overclocking\Loop B"},
                                {"lp0_vout_mode", "PMBus Configuration\Loop A"},
                                {"lp0_vout_margin_high", "PMBus Configuration\Loop A"},
                                {"lp0_vout_margin_low", "PMBus Configuration\Loop A"},
                                {"lp0_operation", "PMBus Configuration\Loop A"},
                                {"lp0_on_off_config", "PMBus Configuration\Loop A"},
                                {"lp0_on_off_config", "PMBus Configuration\Loop A"},
                                {"lp0_vout_command", "PMBus Configuration\Loop A"},
                                {"lp1_vout_mode", "PMBus Configuration\Loop B"},
                                {"lp1_vout_margin_high", "PMBus Configuration\Loop B"},
                                {"lp1_vout_margin_low", "PMBus Configuration\Loop B"},
                                {"lp1_operation", "PMBus Configuration\Loop B"},
                                {"lp1_on_off_config", "PMBus Configuration\Loop B"},
                                {"lp1_on_off_config", "PMBus Configuration\Loop B"},
                                {"lp0_vout_command", "PMBus Configuration\Loop B"},
                                {"lp0_osp_en", "Misc\OSP"},
                                {"lp0_osp_duty_limit", "Misc\OSP"},
                                {"lp0_osp_thr", "Misc\OSP"},
                                {"lp0_osp_timeout", "Misc\OSP"},
                                {"lp1_osp_en", "Misc\OSP"},
                                {"lp1_osp_duty_limit", "Misc\OSP"},
                                {"lp1_osp_thr", "Misc\OSP"},
                                {"lp1_osp_timeout", "Misc\OSP"},
                                {"lp0_dvid_sr_fast", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lp0_sr_slow_sel_otp", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lp0_icc_max", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lp0_icc_max_scale", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lp0_tmax", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lp0_vr_tol", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lp0_vboot", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lp0_vout_max_otp", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lp0_kavp", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lp0_vout_fullscale_l", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lp1_vout_fullscale_h", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lp0_pout_scale", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lp0_mult_vr_conf_otp", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lp0_mult_vr_conf_otp", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lp0_prot_id", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lp0_capability", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lp0_vidomax_h_capa", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lp0_high_pwr", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lp0_exp_accuracy", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lp0_pwrstate_sup", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lp0_phshed_sup", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lp0_phshed_act_otp", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lp0_negvren_sup", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lp0_negvren_act_otp", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lp0_vid0_decay_only_n", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lp0_vid_fast_to_slow", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lp0_vid_setting_plus_offset", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lp0_vid_vmax_reject_en", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lp0_sv_vout_slow_sel", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lp0_sv_iout_slow_sel", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lp0_sv_pout_slow_sel", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lp0_vid_table", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lp0_allcall_sel", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lp0_icur_scale", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lpX_vidomax_l", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lpX_vidomax_h_capa[0]", "VR14 SVID\Loop A\Platform Performance Register & Indentification Register"},
                                {"lp1_dvid_sr_fast", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lp1_sr_slow_sel_otp", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lp1_icc_max", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lp0_icc_max_scale", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lp1_tmax", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lp1_vr_tol", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lp1_vboot", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lp1_vout_max_otp", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lp1_kavp", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lp1_vout_fullscale_l", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lp1_vout_fullscale_h", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lp1_pout_scale", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lp1_mult_vr_conf_otp", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lp1_mult_vr_conf_otp", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lp1_prot_id", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lp1_capability", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lp1_vidomax_h_capa", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lp1_high_pwr", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lp1_exp_accuracy", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lp1_pwrstate_sup", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lp1_phshed_sup", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lp1_phshed_act_otp", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lp1_negvren_sup", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lp1_negvren_act_otp", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lp0_vid0_decay_only_n", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lp1_vid_fast_to_slow", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lp1_vid_setting_plus_offset", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lp1_vid_vmax_reject_en", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lp1_sv_vout_slow_sel", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lp1_sv_iout_slow_sel", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lp1_sv_pout_slow_sel", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lp1_vid_table", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lp1_allcall_sel", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lp1_icur_scale", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lpX_vidomax_l", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lpX_vidomax_h_capa[0]", "VR14 SVID\Loop B\Platform Performance Register & Indentification Register"},
                                {"lp0_vid_setting", "VR14 SVID\Loop A\SVID emulator through I2C"},
                                {"lp0_dvid_sr_slow_sel", "VR14 SVID\Loop A\SVID emulator through I2C"},
                                {"lp0_vout_max", "VR14 SVID\Loop A\SVID emulator through I2C"},
                                {"lp0_pwr_state", "VR14 SVID\Loop A\SVID emulator through I2C"},
                                {"lp0_offset", "VR14 SVID\Loop A\SVID emulator through I2C"},
                                {"lp0_allcall_act", "VR14 SVID\Loop A\SVID emulator through I2C"},
                                {"lp0_phshed_act", "VR14 SVID\Loop A\SVID emulator through I2C"},
                                {"lp0_negvren_act", "VR14 SVID\Loop A\SVID emulator through I2C"},
                                {"lp0_mult_vr_conf", "VR14 SVID\Loop A\SVID emulator through I2C"},
                                {"lp0_mult_vr_conf", "VR14 SVID\Loop A\SVID emulator through I2C"},
                                {"lp1_vid_setting", "VR14 SVID\Loop B\SVID emulator through I2C"},
                                {"lp1_dvid_sr_slow_sel", "VR14 SVID\Loop B\SVID emulator through I2C"},
                                {"lp1_vout_max", "VR14 SVID\Loop B\SVID emulator through I2C"},
                                {"lp1_pwr_state", "VR14 SVID\Loop B\SVID emulator through I2C"},
                                {"lp1_offset", "VR14 SVID\Loop B\SVID emulator through I2C"},
                                {"lp1_allcall_act", "VR14 SVID\Loop B\SVID emulator through I2C"},
                                {"lp1_phshed_act", "VR14 SVID\Loop B\SVID emulator through I2C"},
                                {"lp1_negvren_act", "VR14 SVID\Loop B\SVID emulator through I2C"},
                                {"lp1_mult_vr_conf", "VR14 SVID\Loop B\SVID emulator through I2C"},
                                {"lp1_mult_vr_conf", "VR14 SVID\Loop B\SVID emulator through I2C"},
                                {"lp0_wp0", "VR14 SVID\Loop A\SVID emulator through I2C for Work Point"},
                                {"lp0_wp_slew_0", "VR14 SVID\Loop A\SVID emulator through I2C for Work Point"},
                                {"lp0_wp_slew_0", "VR14 SVID\Loop A\SVID emulator through I2C for Work Point"},
                                {"lp0_wp1", "VR14 SVID\Loop A\SVID emulator through I2C for Work Point"},
                                {"lp0_wp_slew_0", "VR14 SVID\Loop A\SVID emulator through I2C for Work Point"},
                                {"lp0_wp_slew_0", "VR14 SVID\Loop A\SVID emulator through I2C for Work Point"},
                                {"lp0_wp2", "VR14 SVID\Loop A\SVID emulator through I2C for Work Point"},
                                {"lp0_wp_slew_1", "VR14 SVID\Loop A\SVID emulator through I2C for Work Point"},
                                {"lp0_wp_slew_1", "VR14 SVID\Loop A\SVID emulator through I2C for Work Point"},
                                {"lp0_wp3", "VR14 SVID\Loop A\SVID emulator through I2C for Work Point"},
                                {"lp0_wp_slew_1", "VR14 SVID\Loop A\SVID emulator through I2C for Work Point"},
                                {"lp0_wp_slew_1", "VR14 SVID\Loop A\SVID emulator through I2C for Work Point"},
                                {"lp0_wp4", "VR14 SVID\Loop A\SVID emulator through I2C for Work Point"},
                                {"lp0_wp_slew_2", "VR14 SVID\Loop A\SVID emulator through I2C for Work Point"},
                                {"lp0_wp_slew_2", "VR14 SVID\Loop A\SVID emulator through I2C for Work Point"},
                                {"lp0_wp5", "VR14 SVID\Loop A\SVID emulator through I2C for Work Point"},
                                {"lp0_wp_slew_2", "VR14 SVID\Loop A\SVID emulator through I2C for Work Point"},
                                {"lp0_wp_slew_2", "VR14 SVID\Loop A\SVID emulator through I2C for Work Point"},
                                {"lp0_wp6", "VR14 SVID\Loop A\SVID emulator through I2C for Work Point"},
                                {"lp0_wp_slew_3", "VR14 SVID\Loop A\SVID emulator through I2C for Work Point"},
                                {"lp0_wp_slew_3", "VR14 SVID\Loop A\SVID emulator through I2C for Work Point"},
                                {"lp0_wp7", "VR14 SVID\Loop A\SVID emulator through I2C for Work Point"},
                                {"lp0_wp_slew_3", "VR14 SVID\Loop A\SVID emulator through I2C for Work Point"},
                                {"lp0_wp_slew_3", "VR14 SVID\Loop A\SVID emulator through I2C for Work Point"},
                                {"lp0_wp_slew_tt[7:6]", "VR14 SVID\Loop A\SVID emulator through I2C for Work Point"},
                                {"lp0_wp_slew_tt[5:4]", "VR14 SVID\Loop A\SVID emulator through I2C for Work Point"},
                                {"lp0_wp_slew_tt[3:2]", "VR14 SVID\Loop A\SVID emulator through I2C for Work Point"},
                                {"lp0_wp_slew_tt[1:0]", "VR14 SVID\Loop A\SVID emulator through I2C for Work Point"},
                                {"lp1_wp0", "VR14 SVID\Loop B\SVID emulator through I2C for Work Point"},
                                {"lp1_wp_slew_0", "VR14 SVID\Loop B\SVID emulator through I2C for Work Point"},
                                {"lp1_wp_slew_0", "VR14 SVID\Loop B\SVID emulator through I2C for Work Point"},
                                {"lp1_wp1", "VR14 SVID\Loop B\SVID emulator through I2C for Work Point"},
                                {"lp1_wp_slew_0", "VR14 SVID\Loop B\SVID emulator through I2C for Work Point"},
                                {"lp1_wp_slew_0", "VR14 SVID\Loop B\SVID emulator through I2C for Work Point"},
                                {"lp1_wp2", "VR14 SVID\Loop B\SVID emulator through I2C for Work Point"},
                                {"lp1_wp_slew_1", "VR14 SVID\Loop B\SVID emulator through I2C for Work Point"},
                                {"lp1_wp_slew_1", "VR14 SVID\Loop B\SVID emulator through I2C for Work Point"},
                                {"lp1_wp3", "VR14 SVID\Loop B\SVID emulator through I2C for Work Point"},
                                {"lp1_wp_slew_1", "VR14 SVID\Loop B\SVID emulator through I2C for Work Point"},
                                {"lp1_wp_slew_1", "VR14 SVID\Loop B\SVID emulator through I2C for Work Point"},
                                {"lp1_wp4", "VR14 SVID\Loop B\SVID emulator through I2C for Work Point"},
                                {"lp1_wp_slew_2", "VR14 SVID\Loop B\SVID emulator through I2C for Work Point"},
                                {"lp1_wp_slew_2", "VR14 SVID\Loop B\SVID emulator through I2C for Work Point"},
                                {"lp1_wp5", "VR14 SVID\Loop B\SVID emulator through I2C for Work Point"},
                                {"lp1_wp_slew_2", "VR14 SVID\Loop B\SVID emulator through I2C for Work Point"},
                                {"lp1_wp_slew_2", "VR14 SVID\Loop B\SVID emulator through I2C for Work Point"},
                                {"lp1_wp6", "VR14 SVID\Loop B\SVID emulator through I2C for Work Point"},
                                {"lp1_wp_slew_3", "VR14 SVID\Loop B\SVID emulator through I2C for Work Point"},
                                {"lp1_wp_slew_3", "VR14 SVID\Loop B\SVID emulator through I2C for Work Point"},
                                {"lp1_wp7", "VR14 SVID\Loop B\SVID emulator through I2C for Work Point"},
                                {"lp1_wp_slew_3", "VR14 SVID\Loop B\SVID emulator through I2C for Work Point"},
                                {"lp1_wp_slew_3", "VR14 SVID\Loop B\SVID emulator through I2C for Work Point"},
                                {"lp1_wp_slew_tt[7:6]", "VR14 SVID\Loop B\SVID emulator through I2C for Work Point"},
                                {"lp1_wp_slew_tt[5:4]", "VR14 SVID\Loop B\SVID emulator through I2C for Work Point"},
                                {"lp1_wp_slew_tt[3:2]", "VR14 SVID\Loop B\SVID emulator through I2C for Work Point"},
                                {"lp1_wp_slew_tt[1:0]", "VR14 SVID\Loop B\SVID emulator through I2C for Work Point"},
                                {"mask_vboot_alert_en", "VR14 SVID\MISC"},
                                {"ps4_rdy_mode_sel", "VR14 SVID\MISC"},
                                {"alt_vboot_en", "VR14 SVID\MISC"},
                                {"prod_id", "VR14 SVID\MISC"},
                                {"prod_rev", "VR14 SVID\MISC"},
                                {"prod_date_code", "VR14 SVID\MISC"},
                                {"lot_code", "VR14 SVID\MISC"},
                                {"cfg_file_id", "VR14 SVID\MISC"},
                                {"lp0_xv_vaddr_base", "VR14 SVID\Slave Address"},
                                {"lp1_xv_vaddr_base", "VR14 SVID\Slave Address"},
                                {"xv_sps_addr1", "VR14 SVID\Slave Address"},
                                {"xv_sps_addr2", "VR14 SVID\Slave Address"},
                                {"xv_sps_addr3", "VR14 SVID\Slave Address"},
                                {"psys_2p0_src_sel", "VR14 SVID\Psys Rail"},
                                {"lpd_mult_vr_conf_otp", "VR14 SVID\Psys Rail"},
                                {"lp3_vr14_enable", "VR14 SVID\Psys Rail"},
                                {"use_lp0_vr_en", "VR14 SVID\Psys Rail"},
                                {"pin_max", "VR14 SVID\Psys Rail"},
                                {"pin_max_scale", "VR14 SVID\Psys Rail"},
                                {"icc_in_max", "VR14 SVID\Psys Rail"},
                                {"iccin_max_scale", "VR14 SVID\Psys Rail"},
                                {"lp3_prot_id", "VR14 SVID\Psys Rail"},
                                {"lp3_allcall_sel", "VR14 SVID\Psys Rail"},
                                {"capability", "VR14 SVID\Psys Rail"},
                                {"lp3_vidomax_h_capa", "VR14 SVID\Psys Rail"},
                                {"lp3_high_pwr", "VR14 SVID\Psys Rail"},
                                {"lp3_exp_accuracy", "VR14 SVID\Psys Rail"},
                                {"lp3_pwrstate_sup", "VR14 SVID\Psys Rail"},
                                {"sv_vin_slow_sel", "VR14 SVID\Psys Rail"},
                                {"sv_iin_slow_sel", "VR14 SVID\Psys Rail"},
                                {"sv_pin_slow_sel", "VR14 SVID\Psys Rail"},
                                {"lp3_psys_cr_lvl_h", "VR14 SVID\Psys Rail"},
                                {"lp3_psys_cr_lvl_l", "VR14 SVID\Psys Rail"},
                                {"lp3_psys_w1_lvl_h", "VR14 SVID\Psys Rail"},
                                {"lp3_psys_w1_lvl_l", "VR14 SVID\Psys Rail"},
                                {"lp3_psys_w2_lvl_h", "VR14 SVID\Psys Rail"},
                                {"lp3_psys_w2_lvl_l", "VR14 SVID\Psys Rail"},
                                {"lp3_psys_warn1_cnt", "VR14 SVID\Psys Rail"},
                                {"lp3_psys_warn2_cnt", "VR14 SVID\Psys Rail"},
                                {"lp3_psysc_dbc_set", "VR14 SVID\Psys Rail"},
                                {"lp3_psysc_dbc_clr", "VR14 SVID\Psys Rail"},
                                {"vin_fullscale_l", "VR14 SVID\Psys Rail"},
                                {"vin_fullscale_h", "VR14 SVID\Psys Rail"},
                                {"saddr_base", "Misc\i2c/PMBus Address"},
                                {"xv_saddr_override", "Misc\i2c/PMBus Address"},
                                {"nvm_pmb_saddr[6:0]", "Misc\i2c/PMBus Address"}}
        ' GetUpperBound(0) is the last row index, so every name and category pair is visited.
        For i As Integer = 0 To userInt.GetUpperBound(0)
            ' Many names are listed more than once with different categories, and only the first
            ' pair is kept. For example, pin_max first appears under "SVID\Loop A\Platform
            ' Performances & Identification Register", so its later Loop B, Input Power Sensor and
            ' VR14 Psys Rail entries never apply. Likewise lp0_tmax stays in the SVID group, not
            ' "Temp Settings". Reordering the table can therefore move registers between groups.
            ' The check also stops Add from throwing on a repeated key if this runs again.
            If Not RegCategory.ContainsKey(userInt(i, 0)) Then
                ' The stored value is the category path exactly as written, backslashes included,
                ' and ListRegisters shows it unchanged as a heading. For example, "vin_src_sel"
                ' maps to "Input Settings\Vin Sense", and that whole string becomes the yellow
                ' heading text.
                RegCategory.Add(userInt(i, 0), userInt(i, 1))
            End If
        Next
    End Sub

    ''' <summary>
    ''' This creates the list view in code and stores it in lvwSummary, which the designer declares
    ''' but never instantiates. It must run before anything touches lvwSummary.
    ''' </summary>
    Private Sub GenerateListView()
        ' A fresh ListView is built here, and nothing refers to it until it is assigned to
        ' lvwSummary further down.
        Dim newList As New ListView
        ' The list starts at y 5 with a height of 470, so it ends at y 475, above the export
        ' button at y 485.
        newList.Size = New Size(740, 470)

        ' Together the five widths are 150 + 60 + 75 + 60 + 200 = 545 pixels inside a 740-pixel
        ' list, so the columns leave room on the right. All headers are centered.
        newList.Columns.Add("Register Name", 150, HorizontalAlignment.Center)
        ' The Page column holds text such as "0x20", which fits in 60 pixels.
        newList.Columns.Add("Page", 60, HorizontalAlignment.Center)
        ' Despite its header, this column holds the address together with its bit range, for
        ' example "0x3A [6:4]". It is the second subitem of each data row.
        newList.Columns.Add("Address", 75, HorizontalAlignment.Center)
        ' The raw value printed in hex goes here, for example "0x5". It is not padded, so its
        ' width varies with the value.
        newList.Columns.Add("Data", 60, HorizontalAlignment.Center)
        ' This is the widest column. It receives the text RegisterDecoder returns for each
        ' register.
        newList.Columns.Add("Meaning", 200, HorizontalAlignment.Center)
        ' The list sits 5 pixels in from the top-left corner of the form. The anchor set below
        ' keeps that margin as the form is resized.
        newList.Location = New Point(5, 5)
        ' This sets the control's Name string. The code in this class reaches the list only
        ' through the lvwSummary field, not by looking it up by name.
        newList.Name = "lvwSummary"
        ' Grid lines are drawn only in Details view, which ListRegisters switches on before it
        ' adds any rows.
        newList.GridLines = True

        ' The headers cannot be clicked to re-sort. Row order comes only from the DataView sort in
        ' ListRegisters.
        newList.HeaderStyle = ColumnHeaderStyle.Nonclickable

        ' AliceBlue shows only in the area below the last row. Data rows paint their own white or
        ' green backgrounds, and heading rows are yellow.
        newList.BackColor = Color.AliceBlue
        ' ListRegisters only reaches the control through this field, so it must be assigned before
        ' any listing.
        lvwSummary = newList
        ' The control becomes visible and takes part in layout only once it is in the form's
        ' Controls collection.
        Me.Controls.Add(newList)
        ' Anchoring on all four sides makes the list grow and shrink with the form.
        newList.Anchor = (AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right)
    End Sub

    ''' <summary>
    ''' This rebuilds the whole list. It filters the register table, reads and decodes each register
    ''' for the selected device, sorts by group, page and register, then adds one heading per group
    ''' and alternates row shading.
    ''' </summary>
    Private Sub ListRegisters()
        ' This single instance is reused for every row. Only the fields assigned below are
        ' refreshed per row, and any other field keeps its constructor value. The constructor
        ' arguments are only starting values.
        Dim regTempA As New RegisterClass("", 32, 0, 0, 0, 0, "RW_2", 0, "", False, 0, 0, 0, 0, "", "")

        ' Length counts every cell, so this assumes exactly 16 columns per row. Example: 300 rows
        ' give 4800 / 16 - 1 = 299, the last row index. With 17 columns the same 300 rows would
        ' give 5100 / 16 - 1 = 317.75, which is rounded to 318 when stored and would index past
        ' the last row. An empty array gives -1, so the loop body never runs and the list ends up
        ' empty.
        Dim areaCount As Integer = regArray.Length / 16 - 1
        ' This holds the raw register value returned by GetRegisterValue. The same number is
        ' printed in hex and passed to RegisterDecoder, so the Data and Meaning columns always
        ' describe the same read.
        Dim newData As Integer

        ' This one variable is reused for spacer rows, heading rows and data rows. It always
        ' points at the row most recently added to lvwSummary.
        Dim newElement As ListViewItem
        ' In the filtering loop this holds the category chosen for the current register. In the
        ' display loop it holds the group read back from the sorted view.
        Dim newGroup As String
        ' The two colors are used for alternating data rows: white, then light green.
        Dim lvwBKcolor() As Color = {Color.White, Color.FromArgb(222, 252, 222)}

        ' Starting at 0 makes the first data row in the list white. From then on the index flips
        ' after every data row.
        Dim bkColorIndex As Integer = 0

        ' These hold one row's text before it is stored in the DataTable. They are overwritten for
        ' every register that passes the filter.
        Dim register, address, page, data, meaning As String

        ' This table exists only so the rows can be sorted before they are shown.
        Dim orderedTable As New DataTable
        ' The display loop reads the columns by position, 0 through 5. Group must stay first, and
        ' the other five must stay in this order, or the headings and cells will come out shifted.
        orderedTable.Columns.Add("Group", GetType(String))
        ' Register names are stored as text, so the sort below compares them as strings.
        orderedTable.Columns.Add("Register", GetType(String))
        ' Page is stored as padded hex text such as "0x21", and the sort relies on that padding.
        orderedTable.Columns.Add("Page", GetType(String))
        ' The address cell keeps its bit-range suffix. Because the sort never uses it, two
        ' registers in the same byte are ordered only by name.
        orderedTable.Columns.Add("Address", GetType(String))
        ' Data is stored as text, so the table never needs to know the numeric type that
        ' GetRegisterValue returned.
        orderedTable.Columns.Add("Data", GetType(String))
        ' The decoded meaning is the last column, and the display loop reads it at index 5.
        orderedTable.Columns.Add("Meaning", GetType(String))


        ' The view is taken from the table only after every row has been added, so its sort covers
        ' all of them.
        Dim regview As DataView
        ' This holds the last group that got a heading. It starts empty so the first row always
        ' opens a group.
        Dim regPageRegmap As String

        ' Every row of the register array is visited. The filter inside the loop decides which
        ' ones are read from the device, so rows on other pages cost only three cell reads each.
        For i As Integer = 0 To areaCount
            ' Register, Customer and Page are set before the filter because the filter reads
            ' Customer and Page. Page is converted from the string cell, so that cell must be
            ' numeric for every row, not only for rows that pass the filter.
            regTempA.Register = regArray(i, 0)
            ' Column 15 holds the customer tag, and the filter below compares it with exact,
            ' case-sensitive string equality.
            regTempA.Customer = regArray(i, 15)
            ' Column 1 holds the page number. The filter compares it numerically against 32 and
            ' 34, so for example "33" passes and "35" does not.
            regTempA.Page = regArray(i, 1)
            ' Only rows on pages 32 to 34 (shown as 0x20 to 0x22) whose customer column is
            ' "General" or "General_B" are listed. The export uses the same filter, so the screen
            ' and the CSV hold the same rows. And/Or do not
            ' short-circuit here, so every operand is evaluated for every row.
            If (regTempA.Page >= 32 And regTempA.Page <= 34 And (regTempA.Customer = "General" Or regTempA.Customer = "General_B")) Then
                ' Column 2 is converted with CInt, so text that is not numeric throws and stops
                ' the listing. A listed row must therefore carry a number here even if nothing on
                ' screen shows it.
                regTempA.PageIndex = CInt(regArray(i, 2))
                ' CByte throws an OverflowException for addresses above 255 and an
                ' InvalidCastException for non-numeric text. Every listed row must therefore hold
                ' an address from 0 to 255.
                regTempA.Address = CByte(regArray(i, 3))
                ' Column 0 is the name used by the dictionary lookup and shown in the first list
                ' column. The lookup compares it exactly, so stray spaces in the cell send the
                ' register to "Miscellaneous".
                regTempA.Register = regArray(i, 0)
                ' Column 4 is the lowest bit of the field within its byte. It is the right-hand
                ' number in the bit range shown in the Address column.
                regTempA.Start = CInt(regArray(i, 4))
                ' Column 5 is the field width in bits. The high bit shown is Start + Length - 1,
                ' so start 2 with length 6 gives "[7:2]", and a length of 0 would show "[1:2]".
                regTempA.Length = CInt(regArray(i, 5))
                ' The signed cell must read "True" or "False", or be a number, where 0 means False
                ' and any other number means True. Any other text throws.
                regTempA.Signed = CBool(regArray(i, 9))
                ' The delta, offset, max and min cells must be numeric for every listed row. An
                ' empty cell or text makes CSng throw, which aborts the whole listing.
                regTempA.Delta = CSng(regArray(i, 10))
                ' The offset, like the delta before it, is converted to Single. A cell such as
                ' "1.5" is read according to the current culture's number format.
                regTempA.Offset = CSng(regArray(i, 11))
                ' Max is converted only for this register object, and nothing in this method
                ' compares the raw value against it.
                regTempA.Max = CSng(regArray(i, 12))
                ' Min is converted in the same way as Max, and a text cell here throws just as it
                ' would for Max.
                regTempA.Min = CSng(regArray(i, 13))
                ' The unit is copied as plain text with no conversion, so an empty cell is
                ' accepted here.
                regTempA.Unit = regArray(i, 14)

                ' The name is taken from the register object, which holds column 0 of this row, so
                ' the table's Register column matches the name used for the category lookup.
                register = regTempA.Register
                ' The bit range is printed high bit first. For example, address 0x3A, start 4 and
                ' length 3 give "0x3A [6:4]", and a length of 1 gives "[4:4]". The address is not
                ' padded, so address 5 prints as "0x5".
                address = "0x" & Hex(regTempA.Address) & " [" & (regTempA.Start + regTempA.Length - 1).ToString() & ":" & regTempA.Start.ToString() & "]"
                ' The group index is passed before the device index.
                newData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regTempA)

                ' The page is padded to two hex digits, so page 32 shows as "0x20". This padding
                ' is also what keeps the page sort in numeric order.
                page = "0x" & Hex(regTempA.Page).PadLeft(2, "0")
                ' The raw value is not padded, so 5 prints as "0x5". A negative Integer prints in
                ' two's-complement form, for example -1 prints as "0xFFFFFFFF".
                data = "0x" & Hex(newData)

                ' The decoder receives the register object as filled for this row, together with
                ' the raw value read just above. Its return text is stored unchanged as the
                ' Meaning cell.
                meaning = RegisterDecoder(regTempA, newData)

                ' The lookup is exact and case-sensitive. Registers with no category entry are
                ' grouped under "Miscellaneous" instead of being dropped.
                If RegCategory.ContainsKey(regTempA.Register) Then
                    ' Item is read only after ContainsKey has confirmed the key exists, so this
                    ' lookup cannot throw.
                    newGroup = RegCategory.Item(regTempA.Register)
                Else
                    ' "Miscellaneous" is then sorted as an ordinary group string among the
                    ' category paths, so it does not necessarily come last in the list.
                    newGroup = "Miscellaneous"
                End If

                ' The values must be given in the same order as the six columns added above.
                orderedTable.Rows.Add(newGroup, register, page, address, data, meaning)

            End If
        Next


        ' The previous-group marker is set to empty just before the display loop. Because no group
        ' string is ever empty, the first comparison always starts a new heading.
        regPageRegmap = ""

        ' DefaultView belongs to the table. Setting its Sort reorders what the view returns
        ' without moving the rows in orderedTable itself.
        regview = orderedTable.DefaultView
        ' Page, address and data are all stored as strings. Page is zero-padded to two hex digits,
        ' so its string order matches numeric order for 0x20 to 0x22. Register names sort
        ' alphabetically, not by address. Because the DataTable is not case-sensitive by default,
        ' the sort ignores letter case.
        regview.Sort = "Group ASC, Page ASC, Register ASC"
        ' Clearing first keeps a refresh from appending a second copy of every row. The columns
        ' are left in place.
        lvwSummary.Items.Clear()
        ' Details view is needed for the five columns and their subitems to appear. Other views
        ' show only the first cell of each item.
        lvwSummary.View = View.Details
        ' No ListViewGroup objects are created. The group headings are ordinary rows: a blank
        ' spacer row followed by a yellow row carrying the category text.
        lvwSummary.ShowGroups = True
        ' With FullRowSelect on, clicking any cell highlights the whole row, including its
        ' address, data and meaning cells.
        lvwSummary.FullRowSelect = True


        ' The view is walked in sorted order. When no register passed the filter, Count is 0, this
        ' loop does nothing, and the list stays empty after the clear above.
        For i As Integer = 0 To regview.Count - 1

            'This goes row by Row
            newGroup = regview(i).Item(0)
            ' Rows arrive sorted by group, so each group gets exactly one heading when its first
            ' row is reached. Every group string is either a dictionary value or "Miscellaneous"
            ' and is never empty, so the very first row always starts a heading.
            If (newGroup <> regPageRegmap) Then
                ' The marker is updated before the heading rows are added, so data rows that
                ' follow in the same group do not add another heading.
                regPageRegmap = newGroup
                'create "Page" row
                newElement = lvwSummary.Items.Add("")
                ' This is a blank spacer row, five cells wide, placed before each group heading.
                newElement.SubItems.Add("")
                ' Together with the subitem added just above, these give the spacer one cell for
                ' each of the five columns.
                newElement.SubItems.Add("")
                ' The spacer cells hold empty text, so the row shows as a blank line with grid
                ' lines between groups.
                newElement.SubItems.Add("")
                ' This is the fifth and last cell of the spacer row, lining up with the Meaning
                ' column.
                newElement.SubItems.Add("")
                'create the new line
                newElement = lvwSummary.Items.Add(newGroup)
                ' Only the heading row is yellow, and it carries the category text in its first
                ' cell.
                newElement.BackColor = Color.Yellow
                ' The heading carries the category text only in its first cell, under the Register
                ' Name column. These empty cells fill out the rest of the row.
                newElement.SubItems.Add("")
                ' This empty cell lines up with the Address column of the heading row.
                newElement.SubItems.Add("")
                ' This empty cell lines up with the Data column of the heading row.
                newElement.SubItems.Add("")
                ' The last empty cell completes the heading row at five cells, the same as the
                ' spacer and data rows.
                newElement.SubItems.Add("")
            End If

            ' Each data row fills the first five columns in this order: register name, page,
            ' address with bit range, raw data, and decoded meaning. The group column is not
            ' repeated on the row; it only appears in the heading.
            newElement = lvwSummary.Items.Add(regview(i)(1))
            ' View column 2 is the padded page text, for example "0x20", and it becomes the second
            ' cell of the row.
            newElement.SubItems.Add(regview(i)(2))
            ' View column 3 is the address together with its bit range, placed under the Address
            ' header.
            newElement.SubItems.Add(regview(i)(3))
            ' View column 4 is the unpadded hex value read from the device.
            newElement.SubItems.Add(regview(i)(4))
            ' View column 5 is the decoder text and goes into the widest column.
            newElement.SubItems.Add(regview(i)(5))

            ' The shading index is not reset at headings, so the white and green alternation
            ' carries on across groups. Spacer and heading rows do not take part in it.
            newElement.BackColor = lvwBKcolor(bkColorIndex)
            ' SubItems.Item(0) is the row's own first cell, the register name. It is given the
            ' same color as the row.
            newElement.SubItems.Item(0).BackColor = lvwBKcolor(bkColorIndex)
            ' Item(1) is the page cell, and it takes the same shade as the first cell of the row.
            newElement.SubItems.Item(1).BackColor = lvwBKcolor(bkColorIndex)
            ' The index alternates between 0 and 1 across the two colors.
            bkColorIndex = (bkColorIndex + 1) Mod 2

        Next

    End Sub

    ''' <summary>
    ''' This writes the filtered registers to a CSV file. Rows stay in register-array order, with no
    ''' sorting and no group column, and use the device and group selection last copied by
    ''' RefreshForm.
    ''' </summary>
    Private Sub btnExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportExcel.Click
        ' A new dialog is created on every click and disposed at the end of this handler, so no
        ' dialog state carries over from one export to the next.
        Dim saveDialog As New SaveFileDialog
        ' The export fills its own register object rather than the one in ListRegisters. It starts
        ' from the same constructor values, and only the fields assigned in the loop below change.
        Dim regTempA As New RegisterClass("", 32, 0, 0, 0, 0, "RW_2", 0, "", False, 0, 0, 0, 0, "", "")

        ' All dialog settings are applied before ShowDialog, which is the point at which they take
        ' effect.
        With saveDialog
            ' When the user types a name without an extension, the dialog appends ".csv", because
            ' AddExtension is left at its default of True.
            .DefaultExt = "csv"
            ' FilterIndex is 1-based, so 1 selects the CSV filter.
            .Filter = "Comma Separated Vaule (*.csv)|*.csv|All files (*.*)|*.*"
            ' Index 1 is the first filter pair in the string above, so the dialog opens showing
            ' only .csv files, and the user can switch to all files.
            .FilterIndex = 1
            ' The user is asked before an existing file is replaced.
            .OverwritePrompt = True
            ' This sets only the text in the caption bar and has no effect on where the file is
            ' saved.
            .Title = "Save File"
            ' An unassigned string compares equal to "" in Visual Basic, so Nothing also skips
            ' this block. For example, "C:\data\regs.csv" gives the folder "C:\data" and the file
            ' name "regs.csv".
            If recentlyLoadedExcel <> "" Then
                ' GetDirectoryName returns the folder part of the stored path, so the dialog opens
                ' in the folder of that file.
                .InitialDirectory = Path.GetDirectoryName(recentlyLoadedExcel)
                ' Only the file name part is placed in the name box, and the user may change it
                ' before saving.
                .FileName = Path.GetFileName(recentlyLoadedExcel)
            End If
        End With

        ' Both are declared before the dialog is shown but used only after OK, inside the export
        ' loop.
        Dim areaCount, NewData As Integer
        ' The four strings are rebuilt for every exported row, and header is written only once.
        Dim newLine, header, newMeaning, newInfo As String
        ' The writer exists only when the user confirms the dialog, and it is created inside the
        ' OK branch.
        Dim write As StreamWriter

        ' On Cancel, no file is created or touched.
        If saveDialog.ShowDialog = DialogResult.OK Then
            ' This constructor creates the file or overwrites an existing one, writing UTF-8 text.
            write = New StreamWriter(saveDialog.FileName)
            ' The header has five fields, matching the five fields of each data line.
            header = "Register,PAge,Address,Data,Meaning"
            ' The header is written before any row is filtered, so a file with no matching
            ' registers still holds this single line.
            write.WriteLine(header)

            ' This uses the same 16-cells-per-row rule as the list: Length / 16 - 1 is the last
            ' row index only when every row has exactly 16 columns. An empty array gives -1, so
            ' only the header line is written.
            areaCount = (regArray.Length / 16) - 1
            ' Each row of the register array is checked in array order. The CSV is therefore not
            ' sorted the way the on-screen list is, and no heading or spacer lines are written.
            For i As Integer = 0 To areaCount
                ' The name comes from column 0, exactly as it does for the list.
                regTempA.Register = regArray(i, 0)
                ' The customer tag comes from column 15, and the filter below uses it the same way
                ' the list does.
                regTempA.Customer = regArray(i, 15)
                ' Column 1 is converted for the page filter. A value that is not numeric stops the
                ' export after the header has already been written.
                regTempA.Page = regArray(i, 1)
                ' This filter accepts "General" or "General_B" on pages 32 to 34, the same as the
                ' on-screen list.
                If regTempA.Page >= 32 And regTempA.Page <= 34 And (regTempA.Customer = "General" Or regTempA.Customer = "General_B") Then
                    ' Column 2 is converted with CInt, as in the list, so a row that fails here
                    ' would also fail when listed.
                    regTempA.PageIndex = CInt(regArray(i, 2))
                    ' CByte applies the same 0 to 255 range as the list. An address of 256 in the
                    ' array throws here.
                    regTempA.Address = CByte(regArray(i, 3))
                    ' The name is taken again from column 0, and it becomes the first field of the
                    ' CSV line.
                    regTempA.Register = regArray(i, 0)
                    ' The start bit is the low end of the bit range written in the address field.
                    regTempA.Start = CInt(regArray(i, 4))
                    ' The length sets the high end of the range. Start 0 with length 8 gives
                    ' "[7:0]".
                    regTempA.Length = CInt(regArray(i, 5))
                    ' The signed cell goes through CBool under the same rules as in the list, so
                    ' "True", "False" or a number is accepted.
                    regTempA.Signed = CBool(regArray(i, 9))
                    ' Delta, like the other numeric cells, must convert to Single, or the export
                    ' stops partway through the file.
                    regTempA.Delta = CSng(regArray(i, 10))
                    ' The offset is converted the same way as in the list, so both views decode
                    ' with the same value.
                    regTempA.Offset = CSng(regArray(i, 11))
                    ' Max is converted to Single and stored on the object alongside the other
                    ' fields.
                    regTempA.Max = CSng(regArray(i, 12))
                    ' Min is converted to Single in the same way, and a text cell here throws just
                    ' as it would for Max.
                    regTempA.Min = CSng(regArray(i, 13))
                    ' The unit is copied as text, and an empty cell is accepted.
                    regTempA.Unit = regArray(i, 14)

                    ' The address and bit range share one CSV cell, separated by a space, for
                    ' example "0x3A [6:4]".
                    newInfo = "0x" & Hex(regTempA.Address) & " " & _
                        "[" & (regTempA.Start + regTempA.Length - 1).ToString() & ":" & regTempA.Start.ToString() & "]"
                    ' The export uses the same selection indexes as the on-screen list. It does
                    ' not re-read the global selection.
                    NewData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regTempA)

                    ' The same decoder and the same raw value are used as in the list, so for the
                    ' same selection and device state a CSV meaning matches the on-screen one.
                    newMeaning = RegisterDecoder(regTempA, NewData)

                    ' A line looks like "name,0x20,0x3A [6:4],0x5,meaning". The page is padded to
                    ' two hex digits, and the data is not padded.
                    newLine = regTempA.Register & _
                        ",0x" & Hex(regTempA.Page).PadLeft(2, "0") & _
                        "," & newInfo & _
                        ",0x" & Hex(NewData) & _
                        "," & newMeaning

                    ' WriteLine ends each record with the platform line terminator, which is a
                    ' carriage return and line feed on Windows. Each register therefore takes
                    ' exactly one line.
                    write.WriteLine(newLine)
                End If
            Next

            ' Closing flushes the buffered lines. Without it, the end of the file can be missing.
            write.Close()
        End If

        ' The dialog is disposed whether or not a file was saved.
        saveDialog.Dispose()
        ' The variable is cleared after disposal, so the disposed dialog can no longer be reached
        ' through it for the rest of the handler.
        saveDialog = Nothing
    End Sub

End Class
