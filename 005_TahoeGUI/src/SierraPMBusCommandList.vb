''' <summary>
''' Holds a fixed table of PMBus command descriptors, each built by one call to the
''' GlobalVariables.stPMBusCommand constructor with the command name, its code, a byte count, an
''' access string, further numeric, unit, format, group and scope arguments, and a description text.
''' The same commands are listed twice, once by ascending command code and once alphabetically by
''' name, and a count is taken from the code-ordered list. Nothing here computes or changes data at
''' run time; the arrays are public fields that other code reads. Module fields are initialized in
''' declaration order, so the count relies on the code-ordered array coming first.
''' </summary>
Module SierraPMBusCommandList

    ''' <summary>
    ''' Code-ordered table of 83 entries whose second argument rises strictly from &amp;H1 to
    ''' &amp;HFC, so no code appears twice and PAGE (&amp;H0) is absent here. In each entry the
    ''' digit after the underscore in the fourth argument matches the third argument, as "SEND_0"
    ''' with 0, "RW_1" with 1 and "R_2" with 2, while "BR" and "BRW" entries carry their own counts,
    ''' such as 5 for MFR_MODEL. In several entries the eighth argument equals the sixth times the
    ''' top raw count named in the description: VIN_ON gives 0.25 × 63 = 15.75 and MFR_SPECIFIC_05
    ''' gives 5 × 127 = 635, with 5 × -128 = -640 as its ninth.
    ''' </summary>
    Public SierraPMBusCommandByCode() As GlobalVariables.stPMBusCommand = {
        New GlobalVariables.stPMBusCommand("OPERATION", &H1I, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Varies", "", "loop", _
            "The OPERATION command us used to turn the unit on and off in conjunction " & _
            "with the input from the CONTROL (VR_ENABLE) pin. OPERATION[7:0] = 00XXXXXX Unit " & _
            "OFF. OPERATION[7:0] = 1000XXXX Vout = VOUT_COMMAND OPERATION[7:0] = 100101XX " & _
            "Vout = VOUT_MARGIN_LOW, Ignore Faults During Transition OPERATION[7:0] = 100110XX " & _
            "Vout = VOUT_MARGIN_LOW, Act On Faults During Transition OPERATION[7:0] = 101001XX " & _
            "Vout = VOUT_MARGIN_HIGH, Ignore Faults During Transition OPERATION[7:0] = 101010XX " & _
            "Vout = VOUT_MARGIN_HIGH, Act On Faults During Transition All other combinations " & _
            "are not defined."),
        New GlobalVariables.stPMBusCommand("ON_OFF_CONFIG", &H2I, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Varies", "", "loop", _
            "(The ON_OFF_CONFIG command configures the combination of CONTROL (VR_ENABLE) " & _
            " pin input and serial bus commands needed to turn the unit on and off. ON_OFF_CONFIG[7:5] = " & _
            "000b - Reserved for future use.  ON_OFF_CONFIG[4]    1 = Requires CONTROL pin AND " & _
            "OPERATION command for power-up.    0 = Unit powers up any time power is present (CONTROL pin = Don’t Care).  " & _
            "ON_OFF_CONFIG[3]    1 = Normal operation    0 = Ignores On/Off portion of OPERATION command.  " & _
            "ON_OFF_CONFIG[2]    1 = Normal operation    0 = Ignores CONTROL pin. ON_OFF_CONFIG[1]    1 = CONTROL " & _
            "pin active high.    0 = CONTROL pin active low. ON_OFF_CONFIG[0]    1 = Shutdown is HOT upon control " & _
            "pin deassertion (High-Z power stage upon during shutdown)    0 = Not supported.)"),
        New GlobalVariables.stPMBusCommand("CLEAR_FAULTS", &H3I, 0, "SEND_0", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Send Byte", "", "global", _
            "This command is used to clear any fault bits that have been set. This commands clears all faults on any page"),
        New GlobalVariables.stPMBusCommand("WRITE_PROTECT", &H10I, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Varies", "", "global", _
            "The WRITE_PROTECT is used to control writing to the PMBus device. Data Byte Value: 0x80h, Disable all " & _
            "writes except the WRITE_PROTECT command. Data Byte Value: 0x40h, Disable all writes except the WRITE_PROTECT, " & _
            "OPERATION, and PAGE commands. Data Byte Value: 0x20h, Disable all writes except the WRITE_PROTECT, " & _
            "OPERATION, PAGE, ON_OFF_CONFIG, and VOUT_COMMAND commands. Data Byte Value: 0x00, Enable writes to all commands."),
        New GlobalVariables.stPMBusCommand("STORE_USER_ALL", &H15I, 0, "SEND_0", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Send Byte", "", "global", _
            "This command is used to start a Global Upload. During upload, all PMBus writes/reads are NACKed."),
        New GlobalVariables.stPMBusCommand("RESTORE_USER_ALL", &H16I, 0, "SEND_0", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Send Byte", "", "global", _
            "This command is used to start a Global Download. During download, all PMBus writes/reads are NACKed."),
        New GlobalVariables.stPMBusCommand("CAPABILITY", &H19I, 1, "R_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Varies", "", "global", _
            "The CAPABILITY command provides a way for the host system to determine some key capabilities of a " & _
            "PMBus device. CAPABILITY[7]:    " & vbTab & "Logic 1 = Packet Error checking is supported.    " & _
            vbTab & "Logic 0 = Packet Error checking not supported. CAPABILITY[6:5]:    " & vbTab & "Logic 11 = " & _
            "Reserved for future use.    " & vbTab & "Logic 10 = Reserved for future use    " & vbTab & "Logic 01 = Maximum " & _
            "supported bus speed is 400 KHz    " & vbTab & "Logic 00 = Maximum supported bus speed is 100 KHz. " & _
            "CAPABILITY[4]:    " & vbTab & "Logic 1 = The device does have a SMBALERT# pin and does " & _
            "support the SMBus Alert Response protocol.    " & vbTab & "Logic 0 = The device does not have a SMBALERT# pin " & _
            "and does not support the SMBus Alert Response protocol. CAPABILITY[3:0]:    " & vbTab & "Logic XXXX = " & _
            "Reserved for future use."),
        New GlobalVariables.stPMBusCommand("VOUT_MODE", &H20I, 1, "R_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Varies", "", "loop", _
            "The VOUT_MODE command, used for commanding and reading output voltage, consists of a " & _
            "three-bit Mode and a five-bit Parameter.  Supports VID mode only. Bits 4:0 return value from " & _
            "global config 0x203F [4:0], programmable. VR mode is encoded in bits 4:0 .  VOUT_MODE[7:5] " & _
            "001 = VID Mode supported only  VOUT_MODE[4:0] 00001 = VR12 VID Table " & _
            "00010 = VR12.5 VID Table others = illegal setting  PMBus write is ACKed, but no write occurs."),
        New GlobalVariables.stPMBusCommand("VOUT_COMMAND", &H21I, 2, "RW_2", False, 1.0F, 0.0F, 255.0F, 0.0F, 3, "V", "VID Table", "", "loop", _
            "The VOUT_COMMAND is used to set the output Voltage of the unit, when OPERATION is set to ON, " & _
            "without margining. VID format. VOUT_COMMAND register is shared between SVID and PMBus VID sources " & _
            "(see lpX_vid_setting).  Reset: VOUT_COMMAND is reset to 0 when VR_EN (a.k.a. CONTROL pin) is asserted, " & _
            "and upon shutdown.  PMBus Mode (svid_pmbus_sel=1): when VR_EN is asserted, Vout ramps to Vboot and " & _
            "stays there until VOUT_COMMAND is written. When VOUT_COMMAND is written, OPERATION command is executed."),
        New GlobalVariables.stPMBusCommand("VOUT_MAX", &H24I, 2, "RW_2", False, 1.0F, 0.0F, 255.0F, 0.0F, 3, "V", "VID Table", "", "loop", _
            "The VOUT_MAX command sets an upper limit on the output voltage the unit can command regardless " & _
            "of any other commands or combinations. VID format. Reset value: 0xFB. When VR_EN is asserted, " & _
            "or upon Shutdown, VOUT_MAX is loaded with its OTP value, stored in lpX_vout_max_otp[7:0].  " & _
            "Internal format: lpX_vout_max[7:0]"),
        New GlobalVariables.stPMBusCommand("VOUT_MARGIN_HIGH", &H25I, 2, "RW_2", False, 1.0F, 0.0F, 255.0F, 0.0F, 3, "V", "VID Table", "", "loop", _
            "The VOUT_MARGIN_HIGH command loads the unit with the voltage to which the output is to be changed " & _
            "when OPERATION is set to Margin High. VID format."),
        New GlobalVariables.stPMBusCommand("VOUT_MARGIN_LOW", &H26I, 2, "RW_2", False, 1.0F, 0.0F, 255.0F, 0.0F, 3, "V", "VID Table", "", "loop", _
            "The VOUT_MARGIN_LOW command loads the unit with the voltage to which the output is to be changed " & _
            "when OPERATION is set to Margin Low. VID format."),
        New GlobalVariables.stPMBusCommand("VOUT_TRANSITION_RATE", &H27I, 2, "RW_2", False, 1.0F, 0.0F, 50.0F, 1.0F, Nothing, "mV/us", "Linear Format", "", "loop", _
            "The VOUT_TRANSITION_RATE command sets the rate in mV per usec at which the output should change " & _
            "voltage. This command rate of change does not apply when the unit is commanded to turn-on or turn-off.  " & _
            "The vout transition rate, in mV per usec, is calculated from the equation:  " & _
            "VOUT_TRANSITION_RATE = TRAN_RATE * 2^N  Where:  TRAN_RATE is a 11-bit signed binary integer (vout_transition_rate[10:0]); " & _
            "and N is a 5-bit signed binary integer (vout_transition_rate[15:11])  Internal OTP Format: lpX_dvid_sr_fast[7:0] -PMB lsb= 1mV/us" & _
            " -range 0 to 50mV/us -internal format: 8-bits unsigned integer U8.0,  lpX_dvid_sr_fast[7:0]; " & _
            "internal lsb = 1mV/us  Read exponent = 0 (fixed)."),
        New GlobalVariables.stPMBusCommand("VOUT_DROOP", &H28I, 2, "RW_2", False, 0.009765625F, 0.0F, 19.99023F, 0.0F, 3, "mOhm", "Linear Format", "", "loop", _
            "The VOUT_DROOP sets the rate at which the output voltage decreases, in mOhm (Literal Format) " & _
            "with increasing current.  The load-line resistance, in mOhm, is calculated from the equation: " & _
            "VOUT_DROOP = R * 2^N, where: " & vbTab & "R is a 11-bit signed binary integer (vout_droop[10:0]); and " & _
            vbTab & "N is a 5-bit signed binary integer (vout_droop[15:11]) Internal OTP Format: lpX_kavp[10:0] This is the default Loadline slope resistance.   " & _
            "Data Format: U0.11 LSB = 0.009765625mOhm Range = 0.0 To 19.990mOhm  -read exponent " & _
            "N=auto (-13, -9, -5, depeding on VOUT_DROOP range) " & _
            "-exp=-5, rdroop=2…20mOhm -exp=-9, rdroop=1.25…1.9998mOhm -exp=-13, rdroop=0…1.248mOhm"),
        New GlobalVariables.stPMBusCommand("MAX_DUTY", &H32I, 2, "RW_2", False, 6.25F, 6.25F, 100.0F, 6.25F, 2, "%", "Linear Format", "", "loop", _
            "The MAX_DUTY command set the maximum duty cycle, in % (Literal Format), of the unit’s power " & _
            "conversion stage. Maximum duty cycle, in %, is calculated from the equation: " & _
            "MAX_DUTY = M * 2^N, where: " & vbTab & "M is a 11-bit signed binary integer (max_duty[10:0]); and " & vbTab & "N " & _
            "is a 5-bit signed binary integer (max_duty[15:11]) Internal OTP Format: lpX_duty_limit[3:0]" & _
            " Maximum duty cycle : Internal LSB = 6.25% (1/16) Range = 6.25 … 100% (16/16)  Read exponent  = -3 (fixed)."),
        New GlobalVariables.stPMBusCommand("VIN_ON", &H35I, 2, "RW_2", False, 0.25F, 0.0F, 15.75F, 0.0F, 2, "V", "Linear Format", "", "global", _
            "The VIN_ON command sets the input voltage, in Volts (Literal Format) at which the unit " & _
            "should start power conversion. The input voltage, in Volts, is calculated from the " & _
            "equation: VIN = V * 2^N, where: " & vbTab & "V is a 11-bit signed binary integer (vin_on[10:0]); " & _
            "and " & vbTab & "N is a 5-bit signed binary integer (vin_on[15:11]) Internal OTP Format: lpd_vin_on_thr[5:0]" & _
            "  V12 reference ON hysteresis voltage LSB Step-size:250.0mV  Data Format: U4.2 Range: 0V " & _
            "(0) to 15.75V (63)  " & vbTab & "vin_on_thre[5] = MSB  " & vbTab & "vin_on_thresh[0] = LSB  Read exponent  = -2 (fixed)."),
        New GlobalVariables.stPMBusCommand("VIN_OFF", &H36I, 2, "R_2", False, 0.25F, 0.0F, 15.75F, 0.0F, 2, "V", "Linear Format", "", "global", _
            "The VIN_OFF command sets the input voltage, in Volts (Literal Format) at which the unit " & _
            "should stop power conversion. The input voltage, in Volts, is calculated from the " & _
            "equation: VIN = V * 2^N, where: " & vbTab & "V is a 11-bit signed binary integer (vin_off[10:0]); " & _
            "and " & vbTab & "N is a 5-bit signed binary integer (vin_off[15:11]) Internal OTP Format: lpX_vin_iuvp_thr[5:0] " & _
            " V12 reference OFF hysteresis voltage LSB Step-size:250.0mV  Data Format: U4.2 Range: " & _
            "0V (0) to 15.75V (63)  " & vbTab & "vin_off_thresh[5] = MSB  " & vbTab & "vin_off_thresh[0] = LSB  Read exponent  = -2 (fixed)."),
        New GlobalVariables.stPMBusCommand("IOUT_CAL_OFFSET", &H39I, 2, "RW_2", True, 0.25F, 0.0F, 15.75F, -16.0F, 2, "A", "Linear Format", "", "loop", _
            "The IOUT_CAL_OFFSET command is used to null out any offsets in the current, in Amps (Literal Format), " & _
            "sensing the output current. The output current, in Amps, is calculated from the equation: " & _
            "Iout = I * 2^N, where: " & vbTab & "I is a 11-bit signed binary integer (iout_cal_offset_pmb[10:0]); " & _
            "and " & vbTab & "N is a 5-bit signed binary integer (iout_cal_offset_pmb[15:11]) Internal OTP Format: lpX_ioffset_ps0[6:0] " & _
            "Active high, offset current adjust.  LSB Step-size: 250.0mA  Data Format: S4.2   Range: " & _
            "-16.00 Amps (-64) to 15.75 Amps (63) lpX_ioffset_ps0[6] = MSB  lpX_ioffset_ps0[0] = LSB     " & _
            "Read exponent = -2 (fixed)."),
        New GlobalVariables.stPMBusCommand("VOUT_OV_FAULT_LIMIT", &H40I, 2, "RW_2", False, 1.0F, 1.2F, 3.45F, 1.2F, Nothing, "V", "Varies", "", "loop", _
            "The VOUT_OV_FAULT_LIMIT command sets the value of the average sensed output voltage, in " & _
            "Volts (Literal Format) that causes an over-voltage fault. The output voltage, in Volts, " & _
            "is calculated from the equation: Vout = V * 2^N, where: " & vbTab & "V is a 11-bit signed binary " & _
            "integer (vout_ov_fault_limit[10:0]); and " & vbTab & "N is a 5-bit signed binary integer (vout_ov_fault_limit[15:11]) " & _
            "Internal OTP Format: lpX_oovp_fixed_thr[2:0] Fixed OOVP Window Comparator Threshold  " & _
            "Supported Thresholds - higher precision bits truncated 1.2V 1.5V 1.8V 2.1V 2.4V 2.8V " & _
            "3.1V 3.45V  Read exponent = -8 (fixed)."),
        New GlobalVariables.stPMBusCommand("VOUT_OV_FAULT_RESPONSE", &H41I, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Varies", "", "global", _
            "The VOUT_OV_FAULT_RESPONSE command sets the response type to an output " & _
            "over-voltage fault.  Valid values: b00_xxx_xxx = no shutdown b10_000_000 = latched " & _
            "shutdown b10_111_001 = hiccup shutdown  Invalid values will trigger an outofrange_pmb2lo1 fault. " & _
            " Internal OTP Format: hiccup_shutdown_mask[7], shutdown_mask[7] "),
        New GlobalVariables.stPMBusCommand("VOUT_UV_FAULT_LIMIT", &H44I, 2, "RW_2", False, 0.1F, 0.1F, 0.8F, 0.1F, Nothing, "V", "Varies", "", "loop", _
            "The VOUT_UV_FAULT_LIMIT command sets the value of the average sensed output " & _
            "voltage, in Volts (Literal Format), that causes an under-voltage fault. The output " & _
            "voltage, in Volts, is calculated from the equation: Vout = V * 2^N, where: " & vbTab & "V is a " & _
            "11-bit signed binary integer (vout_uv_fault_limit[10:0]); and " & vbTab & "N is a 5-bit signed " & _
            "binary integer (vout_uv_fault_limit[15:11]) Internal OTP Format: lpX_ouvp_fixed_thr[2:0] " & _
            "OUVP Window Comparator Threshold  Read exponent = -8 (fixed)."),
        New GlobalVariables.stPMBusCommand("VOUT_UV_FAULT_RESPONSE", &H45I, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Varies", "", "global", _
            "The VOUT_UV_FAULT_RESPONSE command sets the response type to an output " & _
            "under-voltage fault. Valid values: " & vbTab & "b00_xxx_xxx = no shutdown " & vbTab & "b10_000_000 = latched shutdown " & _
            vbTab & "b10_111_001 = hiccup shutdown Invalid values will trigger an outofrange_pmb2lo1 fault. Internal OTP Format: " & _
            "hiccup_shutdown_mask[8], shutdown_mask[8] "),
        New GlobalVariables.stPMBusCommand("IOUT_OC_FAULT_LIMIT", &H46I, 2, "RW_2", False, 1.0F, 0.0F, 1023.0F, 0.0F, Nothing, "A", "Linear Format", "", "loop", _
            "The IOUT_OC_FAULT_LIMIT command sets the value of the averaged sensed total output " & _
            "current, in Amps (Literal Format), that causes an over-current fault. The output " & _
            "current, in Amps, is calculated from the equation: Iout = I * 2^N, where: I is a 11-bit " & _
            "signed binary integer (iout_oc_fault_limit[10:0]); and N is a 5-bit signed binary " & _
            "integer (iout_oc_fault_limit[15:11])  Internal OTP Format: lpX_ocp_itot_fsw_ps0[9:0] " & _
            "Average current detect fault threshold. LSB Step-size: 1.00A Data Format: U10.0 Range:" & _
            " 0Amps (0) to 1023 Amps (1023)     lpX_ocp_itot_fsw_ps0[9] = MSB      lpX_ocp_itot_fsw_ps0[0] = LSB  Read exponent = 0 (fixed)."),
        New GlobalVariables.stPMBusCommand("IOUT_OC_FAULT_RESPONSE", &H47I, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Varies", "", "global", _
            "The IOUT_OC _FAULT_RESPONSE command sets the response type to an over-voltage fault. " & _
            " Valid values: b00_XXX_XXX = no shutdown b11_000_000 = latched shutdown b11_111_001 = " & _
            "hiccup shutdown  Invalid values will trigger an outofrange_pmb2lo1 fault.  Internal OTP " & _
            "Format: hiccup_shutdown_mask[4], shutdown_mask[4] "),
        New GlobalVariables.stPMBusCommand("IOUT_OC_WARN_LIMIT", &H4AI, 2, "RW_2", False, 1.0F, 0.0F, 1023.0F, 0.0F, Nothing, "A", "Linear Format", "", "loop", _
            "The IOUT_OC_WARN_LIMIT command sets the value of the averaged sensed total output " & _
            "current, in Amps (Literal Format), that causes an over-current warning The output " & _
            "current, in Amps, is calculated from the equation: Iout = I * 2^N, where: I is a 11-bit " & _
            "signed binary integer (iout_oc_warn_limit[10:0]); and N is a 5-bit signed binary " & _
            "integer (iout_oc_warn_limit[15:11])  Internal OTP Format: lpX_ocp_itot_warn_ps0[9:0] " & _
            "Average current detect fault threshold. LSB Step-size: 1.00A Data Format: U10.0 Range:" & _
            " 0Amps (0) to 1023 Amps (1023)     lpX_ocp_itot_warn_ps0[9] = MSB      lpX_ocp_itot_warn_ps0[0] = LSB  Read exponent = 0 (fixed)."),
        New GlobalVariables.stPMBusCommand("OT_FAULT_LIMIT", &H4FI, 2, "RW_2", False, 1.0F, 0.0F, 255.0F, 0.0F, 0, "C", "Linear Format", "", "loop", _
            "The  OT_FAULT_LIMIT command sets the value of the external sense temperature, in °C " & _
            "(Literal Format), that causes an over-temperature fault. The temperature, in (C, is " & _
            "calculated from the equation: Tempearture = TEMP * 2^N, where: " & vbTab & "TEMP is a 11-bit " & _
            "signed binary integer (ot_fault_limit[10:0]); and " & vbTab & "N is a 5-bit signed binary integer (ot_fault_limit[15:11]) " & _
            "Internal OTP Format: lpX_temp_shut_thr[7:0] External Temperature Shutdown Fault " & _
            "Threshold LSB Step-size:1.0(C Data Format: U8.0 Range: 0(C (0) to 255(C (255)     lpX_temp_shut_thr[7] = " & _
            "MSB      lpX_temp_shut_thr[0] = LSB  Read exponent = 0 (fixed)."),
        New GlobalVariables.stPMBusCommand("OT_FAULT_RESPONSE", &H50I, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Varies", "", "global", _
            "The OT_FAULT_RESPONSE command instructs the device on what action to take in " & _
            "response to an over temperature fault  Valid values: b00_xxx_xxx = no shutdown b10_000_000 " & _
            "= latched shutdown b10_111_001 = hiccup shutdown Invalid values will trigger an " & _
            "outofrange_pmb2lo1 fault. Internal OTP Format: hiccup_shutdown_mask[1], shutdown_mask[1] "),
        New GlobalVariables.stPMBusCommand("OT_WARN_LIMIT", &H51I, 2, "RW_2", False, 1.0F, 0.0F, 255.0F, 0.0F, Nothing, "C", "Linear Format", "", "loop", _
            "The  OT_WARN_LIMIT command sets the value of the external sense temperature, in °C (Literal Format), " & _
            " that causes an over-temperature warning.  The temperature, in °C, is calculated from the " & _
            "equation:  Tempearture = TEMP * 2^N  Where:  TEMP is a 11-bit signed binary integer (ot_warn_limit[10:0]); and N is a 5-bit signed " & _
            "binary integer (ot_warn_limit[15:11])  Internal OTP Format: lpX_tmax[7:0] " & _
            "External Temperature Shutdown Fault Threshold LSB Step-size:1.0(C Data Format: U8.0 Range: 0(C (0) to 255(C (255)     " & _
            "lpX_tmax[7] = MSB      lpX_tmax[0] = LSB  Read exponent = 0 (fixed)."),
        New GlobalVariables.stPMBusCommand("VIN_OV_FAULT_LIMIT", &H55I, 2, "RW_2", False, 0.5F, 0.0F, 31.5F, 0.0F, 1, "V", "Linear Format", "", "loop", _
            "The VIN_OV_FAULT_LIMIT command sets the value of the measured input voltage, in Volts " & _
            "(Literal Format) that causes an input over-voltage fault. The input voltage, in Volts, " & _
            "is calculated from the equation: VIN = V * 2^N, where: " & vbTab & "V is a 11-bit signed binary " & _
            "integer (vin_ov_fault_limit[10:0]); and " & vbTab & "N is a 5-bit signed binary integer (vin_ov_fault_limit[15:11]) " & _
            "Internal OTP Format:lpX_vin_iovp_thr[5:0] IOVP Threshold Voltage  LSB Step-size:500.0mV  " & _
            "Data Format: U5.1   Range: 0V (0) to 31.5V (63)   Read exponent = -1 (fixed)."),
        New GlobalVariables.stPMBusCommand("VIN_OV_FAULT_RESPONSE", &H56I, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Varies", "", "global", _
            "The VIN_OV_FAULT_RESPONSE command sets the response type to an input over-voltage fault. " & _
            "Valid values: b00_xxx_xxx = no shutdown b10_000_000 = latched shutdown b10_111_001 = " & _
            "hiccup shutdown Invalid values will trigger an outofrange_pmb2lo1 fault. " & _
            "Internal OTP Format: hiccup_shutdown_mask[13], shutdown_mask[13]"),
        New GlobalVariables.stPMBusCommand("VIN_UV_FAULT_LIMIT", &H59I, 2, "R_2", False, 0.25F, 0.0F, 15.75F, 0.0F, 2, "V", "Linear Format", "", "loop", _
            "The VIN_UV_FAULT_LIMIT command sets the value of the measured input voltage, in " & _
            "Volts (Literal Format), that causes an input under-voltage fault. The input voltage, " & _
            "in Volts, is calculated from the equation: VIN = V * 2^N, where: " & vbTab & "V is a 11-bit signed " & _
            "binary integer (vin_uv_fault_limit[10:0]); and " & vbTab & "N is a 5-bit signed binary integer (vin_uv_fault_limit[15:11]) " & _
            "Internal OTP Format:lpX_vin_iuvp_thr[5:0] IUVP Threshold Voltage  LSB Step-size:250.0mV  " & _
            "Data Format: U4.2   Range: 0V (0) to 15.75V (63)   Read exponent = -2 (fixed)."),
        New GlobalVariables.stPMBusCommand("VIN_UV_FAULT_RESPONSE", &H5AI, 1, "R_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Varies", "", "global", _
            "The VIN_UV_FAULT_RESPONSE command sets the response type to an input under-voltage fault. " & _
            "Values: Read Only returns 0xF8 b11_111_000 = hiccup forever"),
        New GlobalVariables.stPMBusCommand("IIN_OC_WARN_LIMIT", &H5DI, 2, "RW_2", False, 0.5F, 0.0F, 127.5F, 0.0F, 1, "A", "Linear Format", "", "global", _
            "The IIN_OC_WARN_LIMIT command sets the value of the averaged sensed total output " & _
            "current, in Amps (Literal Format), that causes an over-current warning The output " & _
            "current, in Amps, is calculated from the equation: Iout = I * 2^N, where: I is a 11-bit " & _
            "signed binary integer (iin_oc_warn_limit[10:0]); and N is a 5-bit signed binary integer (iin_oc_warn_limit[15:11])  " & _
            "Internal OTP Format: lpd_iin_iocp_thr[7:0] Average current detect fault threshold. " & _
            "LSB Step-size: 0.5A Data Format: U7.1 Range: 0 Amps (0) to 127.5 Amps (255)     lpd_iin_iocp_thr[7] " & _
            "= MSB      lpd_iin_iocp_thr[0] = LSB  Read exponent = -1 (fixed)."),
        New GlobalVariables.stPMBusCommand("TON_DELAY", &H60I, 2, "RW_2", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Varies", "", "loop", _
            "The TON_DELAY command sets the time, in msec (Literal Format), from when a start " & _
            "condition is received until the output voltage starts to rise. The turn-on delay, in " & _
            "mSec, is calculated from the equation: TON_DELAY = DELAY * 2^N, where: " & vbTab & "DELAY is " & _
            "a 11-bit signed binary integer (ton_delay[10:0]); and " & vbTab & "N is a 5-bit signed binary integer " & _
            "(ton_delay[15:11]) Internal OTP Format: lpX_ton_delay[4:0] Data Format: U5.0 Index (3-Bit " & _
            "EXP, 2-Bit Mantissa) Start voltage ramp turn-on propagation delay.  LSB = multiple, " & _
            "0.2msec + per count Data Format: Special - U5.0 Index Range: 0msec (0) to 89.6msec " & _
            "(31) Values greater than 89.6ms are clamped.  No range detection. Read exponent " & _
            "= -3 (fixed).   0 -> ton_delay (computed) 0.0 us  1 -> ton_delay (computed) 200.0 us  " & _
            "2 -> ton_delay (computed) 400.0 us  3 -> ton_delay (computed) 600.0 us  4 -> ton_delay " & _
            "(computed) 800.0 us  5 -> ton_delay (computed) 1000.0 us  6 -> ton_delay " & _
            "(computed) 1200.0 us  7 -> ton_delay (computed) 1400.0 us  8 -> ton_delay (computed) " & _
            "1600.0 us  9 -> ton_delay (computed) 2000.0 us 10 -> ton_delay (computed) 2400.0 us " & _
            "11 -> ton_delay (computed) 2800.0 us 12 -> ton_delay (computed) 3200.0 us 13 -> ton_delay " & _
            "(computed) 4000.0 us 14 -> ton_delay (computed) 4800.0 us 15 -> ton_delay (computed) 5600.0 us 16 -> ton_delay " & _
            "(computed) 6400.0 us 17 -> ton_delay (computed) 8000.0 us 18 -> ton_delay (computed) 9600.0 us 19 -> ton_delay " & _
            "(computed) 11200.0 us 20 -> ton_delay (computed) 12800.0 us 21 -> ton_delay (computed) 16000.0 " & _
            "us 22 -> ton_delay (computed) 19200.0 us 23 -> ton_delay (computed) 22400.0 us 24 -> ton_delay " & _
            "(computed) 25600.0 us 25 -> ton_delay (computed) 32000.0 us 26 -> ton_delay (computed) 38400.0 us " & _
            "27 -> ton_delay (computed) 44800.0 us 28 -> ton_delay (computed) 51200.0 us 29 -> ton_delay " & _
            "(computed) 64000.0 us 30 -> ton_delay (computed) 76800.0 us 31 -> ton_delay (computed) 89600.0 us " & _
            "21 -> ton_delay (computed) 16000.000 us 22 -> ton_delay (computed) 19200.000 us 23 -> ton_delay " & _
            "(computed) 22400.000 us 24 -> ton_delay (computed) 25600.000 us 25 -> ton_delay (computed) 32000.000 us " & _
            "26 -> ton_delay (computed) 38400.000 us 27 -> ton_delay (computed) 44800.000 us 28 -> ton_delay " & _
            "(computed) 51200.000 us 29 -> ton_delay (computed) 64000.000 us 30 -> ton_delay (computed) 76800.000 us " & _
            "31 -> ton_delay (computed) 89600.000 us "),
        New GlobalVariables.stPMBusCommand("STATUS_BYTE", &H78I, 1, "R_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Status Byte", "", "loop", _
            "The STATUS_BYTE command returns one byte of information with a summary of the most " & _
            "critical faults.     status_byte[7] = 0    status_byte[6] = This bit is asserted if " & _
            "the unit is not providing power to the output.    status_byte[5] = An OOVP fault has " & _
            "occurred.    status_byte[4] = An OCP fault has occurred.    status_byte[3] = An IUVP " & _
            "fault has occurred.    status_byte[2] = A temperature fault or warning has occurred.    " & _
            "status_byte[1] = A communication, memory, or logic fault has occurred.    status_byte[0] = " & _
            "A fault or warning not listed in bits[7:1] has occurred."),
        New GlobalVariables.stPMBusCommand("STATUS_WORD", &H79I, 2, "R_2", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Status Word", "", "loop", _
            "The STATUS_WORD command returns two bytes of information with a summary of the units " & _
            "fault condition. High Byte    status_word[15] = An output voltage fault or warning has " & _
            "occurred.    status_word[14] = An output current fault or warning has occurred.    " & _
            "status_word[13] = An input voltage fault or warning has occurred.    status_word[12] " & _
            "= A manufacturer specific fault has occurred.    status_word[11] = The POWER_GOOD " & _
            "signal, if present, is negated.    status_word[10] = 0    status_word[9] = 0     status_word[8] = 0 Low " & _
            "Byte    status_word[7] = 0    status_word[6] = This bit is asserted if the unit is not providing " & _
            "power to the output.    status_word[5] = An OOVP fault has occurred.    status_word[4] " & _
            "= An OCP fault has occurred.    status_word[3] = An IUVP fault has occurred.    status_word[2] " & _
            "= A temperature fault has occurred.    status_word[1] = A communication, memory, or logic " & _
            "fault has occurred.    status_word[0] = A fault or warning not listed in bits[7:1] has occurred."),
        New GlobalVariables.stPMBusCommand("STATUS_VOUT", &H7AI, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Status Byte", "", "loop", _
            "The STATUS_VOUT commands returns one byte with the contents as follows:    " & _
            "status_vout[7] = Vout Over-voltage Fault.    status_vout[6] = 0    status_vout[5] " & _
            "= 0    status_vout[4] = Vout Under-voltage Fault..    status_vout[3] = VOUT_MAX " & _
            "warning (An attempt has been made to set the output voltage to value higher than allowed).    " & _
            "status_vout[2] = 0    status_vout[1] = 0    status_vout[0] = 0"),
        New GlobalVariables.stPMBusCommand("STATUS_IOUT", &H7BI, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Status Byte", "", "loop", _
            "The STATUS_IOUT commands returns one byte with the contents as follows:    status_iout[7] = " & _
            "IOUT Over-current Fault    status_iout[6] = 0    status_iout[5] =  IOUT_OC_WARNING [Output OverCurrent Warning]    " & _
            "status_iout[4] = 0    status_iout[3] = Current Share Fault [Phase current imbalance " & _
            "> set limit of 2A-10A]    status_iout[2] = 0    status_iout[1] = 0    status_iout[0] = 0"),
        New GlobalVariables.stPMBusCommand("STATUS_INPUT", &H7CI, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Status Byte", "", "loop", _
            "The STATUS_INPUT commands returns one byte with the contents as follows:    status_input[7] = " & _
            "IOVP Fault    status_input[6] = 0    status_input[5] = 0    status_input[4] = IUVP " & _
            "Fault    status_input[3] = Unit Off For Low Input Voltage    status_input[2] = 0    " & _
            "status_input[1] = IIN_OC_WARNING [Input Overcurrent Warning]    status_input[0] = 0"),
        New GlobalVariables.stPMBusCommand("STATUS_TEMPERATURE", &H7DI, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Status Byte", "", "loop", _
            "The STATUS_TEMPERATURE commands returns one byte with the contents as follows:    " & _
            "status_temperature[7] = Over Temperature  Fault    status_temperature[6] = Over Temperature  " & _
            "Warning.    status_temperature[5] = 0    status_temperature[4] = 0    status_temperature[3] = 0 - " & _
            "Reserved    status_temperature[2] = 0 - Reserved    status_temperature[1] = 0 - Reserved    " & _
            "status_temperature[0] = 0 - Reserved."),
        New GlobalVariables.stPMBusCommand("STATUS_CML", &H7EI, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Status Byte", "", "loop", _
            "The STATUS_CML commands returns one byte with the contents as follows:    status_cml[7] = " & _
            "Invalid or Unsupported Command Received.    status_cml[6] = Range error on data.    " & _
            "status_cml[5] = Packet error check fault detected.    status_cml[4] = Memory Fault Detected – CRC " & _
            "or OTP fault    status_cml[3] = 0    status_cml[2] = 0 - Reserved    status_cml[1] = " & _
            "OTP busy, password fault, BFD fault, or upload/download in progress while " & _
            "I2C attempted wr/rd    status_cml[0] = 0"),
        New GlobalVariables.stPMBusCommand("STATUS_MFR_SPECIFIC", &H80I, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Status Byte", "", "loop", _
            "The STATUS_MFR_SPECIFIC commands returns one byte with the contents as follows:    " & _
            "status_mfr_specific[7] = 0    status_mfr_specific[6] = 0    status_mfr_specific[5] = " & _
            "0    status_mfr_specific[4] = 0    status_mfr_specific[3] = 0    status_mfr_specific[2] = " & _
            "0    status_mfr_specific[1] = Driver Fault    status_mfr_specific[0] = 0"),
        New GlobalVariables.stPMBusCommand("READ_VIN", &H88I, 2, "R_2", False, 0.0625F, 0.0F, 31.9375F, 0.0F, 3, "V", "Linear Format", "", "global", _
            "The READ_VIN command returns the input voltage in Volts (Literal Format)  The input " & _
            "voltage, in Volts, is calculated from the equation: VIN = V * 2^N, where: " & vbTab & "V is a 11-bit " & _
            "signed binary integer (read_vin[10:0]); and " & vbTab & "N is a 5-bit signed binary integer (read_vin[15:11])  " & _
            "Internal Register Format: lp3_vin_lpf[8:0] VIN monitor voltage.  LSB = 62.5mV Data Format: " & _
            "U5.4 Range: 0.000V (0) to 31.9375V (511)  Read exponent = -4 (fixed)."),
        New GlobalVariables.stPMBusCommand("READ_IIN", &H89I, 2, "R_2", False, 0.0625F, 0.0F, 127.9375F, 0.0F, 3, "A", "Linear Format", "", "global", _
            "The READ_IIN command returns the input current in Amps (Literal Format)  The input " & _
            "current, in Amps, is calculated from the equation: VIN = V * 2^N, where: " & vbTab & "V is a 11-bit " & _
            "signed binary integer (read_vin[10:0]); and " & vbTab & "N is a 5-bit signed binary integer (read_vin[15:11])  " & _
            "Internal Register Format: lp3_iin_blkavg[10:0] VIN monitor voltage.  LSB = 62.5mA Data Format: " & _
            "U7.4 Range: 0.000A (0) to 127.9375A (2047)  Read exponent = -4 (fixed)."),
        New GlobalVariables.stPMBusCommand("READ_VOUT", &H8BI, 2, "R_2", False, 0.005F, 0.245F, 1.52F, 0.25F, 3, "V", "VID Table", "", "loop", _
            "The READ_VOUT command returns the actual measured output voltage in the same format " & _
            "as set by the VOUT_MODE command (VID format). Internal Register Format: lpX_sv_outp_volt[7:0] " & _
            "VOUT monitor voltage.  LSB = 5.0mV (VR12) LSB = 10.0mV (VR12.5) Data Format: U8.0 Range: " & _
            "250mV (1) to 1520mV (255) (VR12) Range: 500mV (1) to 3040mV (255) (VR12.5)  "),
        New GlobalVariables.stPMBusCommand("READ_IOUT", &H8CI, 2, "R_2", True, 1.0F, 0.0F, 1023.0F, -1024.0F, Nothing, "A", "Linear Format", "", "loop", _
            "The READ_IOUT command returns the average total output current in Amps (Literal " & _
            "Format)  The output current, in Amps, is calculated from the equation: Iout = I * " & _
            "2^N, where: " & vbTab & "I is a 11-bit signed binary integer (read_iout[10:0]); and " & vbTab & "N is a 5-bit " & _
            "signed binary integer (read_iout[15:11]) Internal Register Format: lpX_iout_blkavg[14:4] " & _
            "IOUT average sensed total current LSB = 1A Data Format: S10.0 Range: -1024.0A (-1024) " & _
            "to +1023A (1023)  Read exponent = 0 (fixed)."),
        New GlobalVariables.stPMBusCommand("READ_TEMPERATURE_1", &H8DI, 2, "R_2", True, 1.0F, 0.0F, 255.0F, -256.0F, 0, "C", "Linear Format", "", "loop", _
            "The READ_TEMPERATURE_1 command returns the temperature in °C (Literal Format) of the " & _
            "external sense element. The external temperature, in °C, is calculated from the equation: " & _
            "Temperature1 = TEMP1 * 2^N, where: TEMP1 is a 11-bit signed binary integer (read_temperature1[10:0]); " & _
            "and N is a 5-bit signed binary integer (read_temperature1[15:11])  Internal Register Format: " & _
            "lpX_temp[11:3]] External controller temperature LSB = 1°C Data Format: S8.0 Range: -256°C " & _
            "(-256) to 255°C (255)  Read exponent = 0 (fixed)."),
        New GlobalVariables.stPMBusCommand("READ_DUTY_CYCLE", &H94I, 2, "R_2", False, 0.048828125F, 0.0F, 99.95117F, 0.0F, 3, "%", "Linear Format", "", "loop", _
            "The READ_DUTY_CYCLE command returns the duty cycle of controller in % (Literal Format) " & _
            "The duty cycle, in %, is calculated from the equation: READ_DUTY_CYCLE = M * 2^N, " & _
            "where: " & vbTab & "M is a 11-bit signed binary integer (read_temperature2[10:0]); and " & vbTab & "N is a 5-bit " & _
            "signed binary integer (read_temperature2[15:11]) Internal Register Format: lpX_duty_avg[11:1] " & _
            "External controller temperature LSB = 1/2048 Data Format: U0.11 Range: 0…2046/2047  " & _
            "Read exponent = -3 (fixed)."),
        New GlobalVariables.stPMBusCommand("READ_POUT", &H96I, 2, "R_2", False, 0.5F, 0.0F, 511.5F, 0.0F, 1, "W", "Linear Format", "", "loop", _
            "The READ_POUT command returns the power being delivered to the load in Watts (Literal " & _
            "Format). The output power is calculated from the equation: POUT = P * 2^N, where: " & _
            vbTab & "P is a 11-bit signed binary integer (read_pout[10:0]); and " & vbTab & "N is a 5-bit signed binary " & _
            "integer (read_pout[15:11])  Internal Register Format: lpX_pout_fsw[13:0] Pout Telemetry " & _
            "Output LSB = 31.25mW Data Format: U9.5 Range: 0.0W (0) to 511.9998W (16383)  Read exponent " & _
            "= -1 (fixed)."),
        New GlobalVariables.stPMBusCommand("READ_PIN", &H97I, 2, "R_2", False, 2.0F, 0.0F, 2046.0F, 0.0F, 0, "W", "Linear Format", "", "global", _
            "The READ_PIN command returns the power being delivered to the power stage in Watts " & _
            "(Literal Format). The output power is calculated from the equation: PIN = P * 2^N, " & _
            "where: " & vbTab & "P is a 11-bit signed binary integer (read_pin[10:0]); and " & vbTab & "N is a 5-bit signed " & _
            "binary integer (read_pin[15:11])  Internal Register Format:pin_pmbus[13:0] Pin Telemetry " & _
            "Output LSB = 40mW Data Format: U16.+2 Range: 0.0W (0) to 655.32W (16383)  Read exponent " & _
            "= 0 (fixed)."),
        New GlobalVariables.stPMBusCommand("PMBUS_REVISION", &H98I, 1, "R_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "CommonTxt", "", "global", _
            "The PMBUS_REVISION command stores or reads the revision of the PMBus to which " & _
            "the device is compliant.  Part I Revision pmbus_revision[7:5] = b0001 (rev 1.1)  " & _
            "Part II Revision pmbus_revision[4:0] = b0001 (rev 1.1)"),
        New GlobalVariables.stPMBusCommand("MFR_ID", &H99I, 2, "BRW", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "CommonTxt", "", "global", _
            "The MFR_ID command loads the unit with ASCII characters that contain the " & _
            "manufacturer’s ID."),
        New GlobalVariables.stPMBusCommand("MFR_MODEL", &H9AI, 5, "BRW", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "CommonTxt", "", "global", _
            "The MFR_MODEL command loads the unit with ASCII characters that contain the " & _
            "manufacturer’s model number."),
        New GlobalVariables.stPMBusCommand("MFR_REVISION", &H9BI, 1, "BRW", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "CommonTxt", "", "global", _
            "The MFR_REVISION command loads the unit with ASCII characters that contain " & _
            "the manufacturer’s revision number."),
        New GlobalVariables.stPMBusCommand("MFR_LOCATION", &H9CI, 1, "BRW", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "CommonTxt", "", "global", _
            "The MFR_LOCATION command loads the unit with ASCII characters that identify " & _
            "the facility that manufactured the unit."),
        New GlobalVariables.stPMBusCommand("MFR_DATE", &H9DI, 4, "BRW", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "CommonTxt", "", "global", _
            "The MFR_DATE command loads the unit with a time-stamp that identify the units date " & _
            "of manufacture."),
        New GlobalVariables.stPMBusCommand("IC_DEVICE_ID", &HADI, 2, "BR", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "read only", "", "global", _
            "IC_DEVICE_ID - rev_reserved - spare_extra_trim5"),
        New GlobalVariables.stPMBusCommand("IC_DEVICE_REV", &HAEI, 2, "BR", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "read only", "", "global", _
            "IC_DEVICE_REV - hardwired -  ic_version"),
        New GlobalVariables.stPMBusCommand("USER_DATA0", &HB0I, 2, "RW_2", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "TextBox", "", "loop", _
            "user data0 - spare"),
        New GlobalVariables.stPMBusCommand("USER_DATA1", &HB1I, 2, "RW_2", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "TextBox", "", "loop", _
            "user data1 - spare"),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_00", &HD0I, 2, "BRW", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "CommonTxt", "BRIRARA", "global", _
            "The MFR_SPECIFIC_00 command loads the unit with manufacturer configuration number. " & _
            "    mfr_specific_00[15:0] = Configuration number, config_num[15:0]"),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_01", &HD1I, 2, "BRW", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "CommonTxt", "BRIRARA", "global", _
            "The MFR_SPECIFIC_01 command provides access control for configuration register writes, " & _
            "reg_password[15;0].  "),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_03", &HD3I, 4, "BR", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "CommonTxt", "BRIRARA", "global", _
            "The MFR_SPECIFIC_03 command contains the device serial number, in binary format, " & _
            "ic_serial[31:0]."),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_04", &HD4I, 2, "R_2", False, 0.00195F, 0.0F, 5.119141F, 0.0F, 3, "V", "Linear Format", "TORRITIX", "loop", _
            "vout_telemetry " & _
            "ULINEAR-16 The MFR_SPECIFIC_04 command returns the output voltage in unsigned " & _
            "Linear-16 data format, fixed exponent n= -9 The output voltage is calculated from the " & _
            "equation: VOUT = P * 2^N, where:  P is a 16-bit unsigned binary integer(vout[15:0]); " & _
            "and  N is fixed at -9   Internal Register Format: vout_fsw[11:0]  Voltage Output LSB = " & _
            "1.25mV Data Format: U11.1 Range: 0.0V (0) to 5.11875V (4095) "),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_05", &HD5I, 1, "RW_1", True, 5.0F, 0.0F, 635.0F, -640.0F, Nothing, "mV", "Direct", "TORRITIX", "loop", _
            "vout_trim[7:0] Trims VR output voltage.  Extends Vout limit range beyond VR12's " & _
            "1.52V. Format is signed 2's complement, Units are volts. LSB resolution is 5mV. Default " & _
            "is 0. h80 = -640 mV h7F = 635 mV "),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_08", &HD8I, 1, "RW_1", False, 0.0F, 0.0F, 100.0F, 0.0F, Nothing, "percent", "Varies", "TORRITIX", "loop", _
            "load line scaling The MFR_SPECIFIC_08 command sets the loadline scale.   x = modulo(loadline_scale[7:0],8) " & _
            "Scale(x) =  % of loadline 0 = 0% 1 = 20% 2 = 40% 3 = 50% 4 = 70% 5 = 85%  6 =  90% " & _
            "7 =  100%"),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_10", &HDAI, 2, "RW_2", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Varies", "TORRITIX", "loop", _
            "iout trip event - MFR_SPECIFIC 10 command contains bits below { 1’b0, iout_acg_window[2:0], iout_alert_mask, imax_event_en, iout_alert_thresh[9:0]}"),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_11", &HDBI, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Control Bits", "BRIRARA", "loop", _
            "pmbus status byte smbalert mask"),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_12", &HDCI, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Control Bits", "BRIRARA", "loop", _
            "pmbus status cml smbalert mask"),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_13", &HDDI, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Control Bits", "BRIRARA", "loop", _
            "pmbus status input smbalert mask"),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_14", &HDEI, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Control Bits", "BRIRARA", "loop", _
            "pmbus status iout smbalert mask"),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_15", &HDFI, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Control Bits", "BRIRARA", "loop", _
            "pmbus status mfr smbalert mask"),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_16", &HE0I, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Control Bits", "BRIRARA", "loop", _
            "pmbus status other smbalert mask"),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_17", &HE1I, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Control Bits", "BRIRARA", "loop", _
            "pmbus status temp smbalert mask"),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_18", &HE2I, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Control Bits", "BRIRARA", "loop", _
            "pmbus status vout smbalert mask"),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_19", &HE3I, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Control Bits", "BRIRARA", "loop", _
            "pmbus status word smbalert mask - upper byte only"),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_38", &HF6I, 2, "R_2", False, 0.0019531F, 0.0F, 5.119141F, 0.0F, 3, "Volts", "Linear Format", "TORRITIX", "loop", _
            "vout peak value - hilo marker read " & _
            "Reports the peak output voltage value in unsigned Linear-16 data format, " & _
            "fixed exponent n= -9. Units are Volts..  Resets upon read."),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_39", &HF7I, 2, "R_2", False, 0.0019531F, 0.0F, 5.119141F, 0.0F, 3, "Volts", "Linear Format", "TORRITIX", "loop", _
            "vout low value - hilo marker read " & _
            "Reports the minimum output voltage value in unsigned Linear-16 data format, " & _
            "fixed exponent n= -9. Units are Volts..  Resets upon read."),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_40", &HF8I, 2, "R_2", False, 1.0F, 0.0F, 1023.0F, 0.0F, Nothing, "Amps", "Linear Format", "TORRITIX", "loop", _
            "iout peak value - hilo marker " & _
            "Reports the peak output current.  Units are in amperes.  Resets upon read."),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_41", &HF9I, 1, "RW_1", True, 1.0F, 0.0F, 127.0F, -128.0F, Nothing, "Amps", "Direct", "TORRITIX", "loop", _
            "SVID iout offset " & _
            "2's complement byte representing an offset to the Iout value in the VR's SVID address space - register 15h. " & _
            " This offset value is applied to the actual current prior to ICC_MAX scaling."),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_42", &HFAI, 1, "RW_1", True, 1.0F, 0.0F, 127.0F, -128.0F, Nothing, "Watts", "Direct", "TORRITIX", "loop", _
            "SVID Input power offset " & _
            "2's complement byte representing an offset to the Input Power value in the VR's SVID address space - register 1Bh. " & _
            " This offset value is applied to the actual input power prior to scaling."),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_43", &HFBI, 1, "R_1", False, 1.0F, 0.0F, 4.0F, 0.0F, Nothing, "", "CommonTxt", "TORRITIX", "global", _
            "Power stage vendor ID"),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_44", &HFCI, 4, "BR", False, 1.0F, 0.0F, 4.0F, 0.0F, Nothing, "", "CommonTxt", "TORRITIX", "loop", _
            "peak iout with vout " & _
            "Register stores the peak Iout current value in real-time.  For every update of this register, " & _
            "the corresponding output voltage, Vout, at that moment in time is stored.  Both values are Linear-11 16-bit values. " & _
            "A read of this register produces the Iout peak followed by the corresponding Vout value.  mfr_specific_44[31:0] - Block Read 4 bytes" & _
            " mfr_specific_44[15:0] =  IOUT L11 mfr_specific_44[31:16] = VOUT L11  Sierra A11 JIRA Sierra-183 " & _
            "mfr_specific_44[31:16] = VOUT Linear is L16 with a fixed exp = -9.  " & _
            "A read resets register to 0")
        }
    ''' <summary>
    ''' Enumerable.Count on an array returns its length, 83 here. VB runs module field initializers
    ''' in the order they are declared, so this must stay below SierraPMBusCommandByCode; placed
    ''' above it, the array would still be Nothing and Count would throw ArgumentNullException. The
    ''' value is computed once during initialization and, as a plain public field, does not follow
    ''' any later reassignment of either array. The name-ordered array also has 83 entries, but not
    ''' the same set: it holds PAGE and lacks CAPABILITY.
    ''' </summary>
    Public SierraPMBusCommandCount As Integer = SierraPMBusCommandByCode.Count
    ''' <summary>
    ''' Name-ordered table: entries are sorted ascending by their first argument, from CLEAR_FAULTS
    ''' to WRITE_PROTECT, so a new command has to go in at its alphabetical place to keep that
    ''' order. It holds 83 entries, including PAGE (&amp;H0), whose description lists the page
    ''' values, and it omits CAPABILITY (&amp;H19), which only the code-ordered array carries. Each
    ''' entry is a separate New call, so editing a command here leaves its namesake in
    ''' SierraPMBusCommandByCode untouched; both entries have to be edited to keep them alike.
    ''' </summary>
    Public SierraPMBusCommandByName() As GlobalVariables.stPMBusCommand = {
        New GlobalVariables.stPMBusCommand("CLEAR_FAULTS", &H3I, 0, "SEND_0", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Send Byte", "", "global", _
            "This command is used to clear any fault bits that have been set. This commands clears all faults on any page"),
        New GlobalVariables.stPMBusCommand("IC_DEVICE_ID", &HADI, 2, "BR", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "read only", "", "global", _
            "IC_DEVICE_ID - rev_reserved - spare_extra_trim5"),
        New GlobalVariables.stPMBusCommand("IC_DEVICE_REV", &HAEI, 2, "BR", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "TextBox", "", "global", _
            "IC_DEVICE_REV - hardwired -  ic_version"),
        New GlobalVariables.stPMBusCommand("IIN_OC_WARN_LIMIT", &H5DI, 2, "RW_2", False, 0.5F, 0.0F, 127.5F, 0.0F, 1, "A", "Linear Format", "", "global", _
            "The IIN_OC_WARN_LIMIT command sets the value of the averaged sensed total output " & _
            "current, in Amps (Literal Format), that causes an over-current warning The output " & _
            "current, in Amps, is calculated from the equation: Iout = I * 2^N, where: I is a 11-bit " & _
            "signed binary integer (iin_oc_warn_limit[10:0]); and N is a 5-bit signed binary integer (iin_oc_warn_limit[15:11])  " & _
            "Internal OTP Format: lpd_iin_iocp_thr[7:0] Average current detect fault threshold. " & _
            "LSB Step-size: 0.5A Data Format: U7.1 Range: 0 Amps (0) to 127.5 Amps (255)     lpd_iin_iocp_thr[7] " & _
            "= MSB      lpd_iin_iocp_thr[0] = LSB  Read exponent = -1 (fixed)."),
        New GlobalVariables.stPMBusCommand("IOUT_CAL_OFFSET", &H39I, 2, "RW_2", True, 0.25F, 0.0F, 15.75F, -16.0F, 2, "A", "Linear Format", "", "loop", _
            "The IOUT_CAL_OFFSET command is used to null out any offsets in the current, in Amps (Literal Format), " & _
            "sensing the output current. The output current, in Amps, is calculated from the equation: " & _
            "Iout = I * 2^N, where: " & vbTab & "I is a 11-bit signed binary integer (iout_cal_offset_pmb[10:0]); " & _
            "and " & vbTab & "N is a 5-bit signed binary integer (iout_cal_offset_pmb[15:11]) Internal OTP Format: lpX_ioffset_ps0[6:0] " & _
            "Active high, offset current adjust.  LSB Step-size: 250.0mA  Data Format: S4.2   Range: " & _
            "-16.00 Amps (-64) to 15.75 Amps (63) lpX_ioffset_ps0[6] = MSB  lpX_ioffset_ps0[0] = LSB     " & _
            "Read exponent = -2 (fixed)."),
        New GlobalVariables.stPMBusCommand("IOUT_OC_FAULT_LIMIT", &H46I, 2, "RW_2", False, 1.0F, 0.0F, 1023.0F, 0.0F, Nothing, "A", "Linear Format", "", "loop", _
            "The IOUT_OC_FAULT_LIMIT command sets the value of the averaged sensed total output " & _
            "current, in Amps (Literal Format), that causes an over-current fault. The output " & _
            "current, in Amps, is calculated from the equation: Iout = I * 2^N, where: I is a 11-bit " & _
            "signed binary integer (iout_oc_fault_limit[10:0]); and N is a 5-bit signed binary " & _
            "integer (iout_oc_fault_limit[15:11])  Internal OTP Format: lpX_ocp_itot_fsw_ps0[9:0] " & _
            "Average current detect fault threshold. LSB Step-size: 1.00A Data Format: U10.0 Range:" & _
            " 0Amps (0) to 1023 Amps (1023)     lpX_ocp_itot_fsw_ps0[9] = MSB      lpX_ocp_itot_fsw_ps0[0] = LSB  Read exponent = 0 (fixed)."),
        New GlobalVariables.stPMBusCommand("IOUT_OC_FAULT_RESPONSE", &H47I, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Varies", "", "global", _
            "The IOUT_OC _FAULT_RESPONSE command sets the response type to an over-voltage fault. " & _
            " Valid values: b00_XXX_XXX = no shutdown b11_000_000 = latched shutdown b11_111_001 = " & _
            "hiccup shutdown  Invalid values will trigger an outofrange_pmb2lo1 fault.  Internal OTP " & _
            "Format: hiccup_shutdown_mask[4], shutdown_mask[4] "),
        New GlobalVariables.stPMBusCommand("IOUT_OC_WARN_LIMIT", &H4AI, 2, "RW_2", False, 1.0F, 0.0F, 1023.0F, 0.0F, Nothing, "A", "Linear Format", "", "loop", _
            "The IOUT_OC_WARN_LIMIT command sets the value of the averaged sensed total output " & _
            "current, in Amps (Literal Format), that causes an over-current warning The output " & _
            "current, in Amps, is calculated from the equation: Iout = I * 2^N, where: I is a 11-bit " & _
            "signed binary integer (iout_oc_warn_limit[10:0]); and N is a 5-bit signed binary " & _
            "integer (iout_oc_warn_limit[15:11])  Internal OTP Format: lpX_ocp_itot_warn_ps0[9:0] " & _
            "Average current detect fault threshold. LSB Step-size: 1.00A Data Format: U10.0 Range:" & _
            " 0Amps (0) to 1023 Amps (1023)     lpX_ocp_itot_warn_ps0[9] = MSB      lpX_ocp_itot_warn_ps0[0] = LSB  Read exponent = 0 (fixed)."),
        New GlobalVariables.stPMBusCommand("MAX_DUTY", &H32I, 2, "RW_2", False, 6.25F, 6.25F, 100.0F, 6.25F, 2, "%", "Linear Format", "", "loop", _
            "The MAX_DUTY command set the maximum duty cycle, in % (Literal Format), of the unit’s power " & _
            "conversion stage. Maximum duty cycle, in %, is calculated from the equation: " & _
            "MAX_DUTY = M * 2^N, where: " & vbTab & "M is a 11-bit signed binary integer (max_duty[10:0]); and " & vbTab & "N " & _
            "is a 5-bit signed binary integer (max_duty[15:11]) Internal OTP Format: lpX_duty_limit[7:0]" & _
            " Maximum duty cycle : Internal LSB = 6.25% (1/16) Range = 6.25 … 100% (16/16)  Read exponent  = -3 (fixed)."),
        New GlobalVariables.stPMBusCommand("MFR_DATE", &H9DI, 4, "BRW", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "read only", "", "global", _
            "The MFR_DATE command loads the unit with a time-stamp that identify the units date " & _
            "of manufacture."),
        New GlobalVariables.stPMBusCommand("MFR_ID", &H99I, 2, "BRW", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "CommonTxt", "", "global", _
            "The MFR_ID command loads the unit with ASCII characters that contain the " & _
            "manufacturer’s ID."),
        New GlobalVariables.stPMBusCommand("MFR_LOCATION", &H9CI, 1, "BRW", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "CommonTxt", "", "global", _
            "The MFR_LOCATION command loads the unit with ASCII characters that identify " & _
            "the facility that manufactured the unit."),
        New GlobalVariables.stPMBusCommand("MFR_MODEL", &H9AI, 5, "BRW", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "CommonTxt", "", "global", _
            "The MFR_MODEL command loads the unit with ASCII characters that contain the " & _
            "manufacturer’s model number."),
        New GlobalVariables.stPMBusCommand("MFR_REVISION", &H9BI, 1, "BRW", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "CommonTxt", "", "global", _
            "The MFR_REVISION command loads the unit with ASCII characters that contain " & _
            "the manufacturer’s revision number."),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_00", &HD0I, 2, "BRW", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "CommonTxt", "BRIRARA", "global", _
            "The MFR_SPECIFIC_00 command loads the unit with manufacturer configuration number. " & _
            "    mfr_specific_00[15:0] = Configuration number, config_num[15:0]"),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_01", &HD1I, 2, "BRW", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "CommonTxt", "BRIRARA", "global", _
            "The MFR_SPECIFIC_01 command provides access control for configuration register writes, " & _
            "reg_password[15;0].  "),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_03", &HD3I, 4, "BR", False, 0.00195F, 0.0F, 5.119141F, 0.0F, 3, "V", "Linear Format", "BRIRARA", "global", _
            "The MFR_SPECIFIC_03 command contains the device serial number, in binary format, " & _
            "ic_serial[31:0]."),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_04", &HD4I, 2, "R_2", False, 5.0F, 0.0F, 635.0F, -640.0F, 0, "mV", "Direct", "TORRITIX", "loop", _
            "vout_telemetry " & _
            "ULINEAR-16 The MFR_SPECIFIC_04 command returns the output voltage in unsigned " & _
            "Linear-16 data format, fixed exponent n= -9 The output voltage is calculated from the " & _
            "equation: VOUT = P * 2^N, where:  P is a 16-bit unsigned binary integer(vout[15:0]); " & _
            "and  N is fixed at -9   Internal Register Format: vout_fsw[11:0]  Voltage Output LSB = " & _
            "1.25mV Data Format: U11.1 Range: 0.0V (0) to 5.11875V (4095)"),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_05", &HD5I, 1, "RW_1", True, 0.0F, 0.0F, 100.0F, 0.0F, Nothing, "percent", "Varies", "TORRITIX", "loop", _
            "vout_trim[7:0] Trims VR output voltage.  Extends Vout limit range beyond VR12's " & _
            "1.52V. Format is signed 2's complement, Units are volts. LSB resolution is 5mV. Default " & _
            "is 0. h80 = -640 mV h7F = 635 mV "),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_08", &HD8I, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Varies", "TORRITIX", "loop", _
            "load line scaling " & _
            "The MFR_SPECIFIC_08 command sets the loadline scale.   x = modulo(loadline_scale[7:0],8) " & _
            "Scale(x) =  % of loadline 0 = 0% 1 = 20% 2 = 40% 3 = 50% 4 = 70% 5 = 85%  6 =  90% " & _
            "7 =  100%"),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_10", &HDAI, 2, "RW_2", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Control Bits", "TORRITIX", "loop", _
            "LOOP 0 only"),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_11", &HDBI, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Control Bits", "BRIRARA", "loop", _
            "pmbus status byte smbalert mask"),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_12", &HDCI, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Control Bits", "BRIRARA", "loop", _
            "pmbus status cml smbalert mask"),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_13", &HDDI, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Control Bits", "BRIRARA", "loop", _
            "pmbus status input smbalert mask"),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_14", &HDEI, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Control Bits", "BRIRARA", "loop", _
            "pmbus status iout smbalert mask"),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_15", &HDFI, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Control Bits", "BRIRARA", "loop", _
            "pmbus status mfr smbalert mask"),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_16", &HE0I, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Control Bits", "BRIRARA", "loop", _
            "pmbus status other smbalert mask"),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_17", &HE1I, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Control Bits", "BRIRARA", "loop", _
            "pmbus status temp smbalert mask"),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_18", &HE2I, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Control Bits", "BRIRARA", "loop", _
            "pmbus status vout smbalert mask"),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_19", &HE3I, 1, "RW_1", False, 0.0019531F, 0.0F, 5.119141F, 0.0F, 3, "Volts", "Linear Format", "BRIRARA", "loop", _
            "pmbus status word smbalert mask - upper byte only"),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_38", &HF6I, 2, "R_2", False, 0.0019531F, 0.0F, 5.119141F, 0.0F, 3, "Volts", "Linear Format", "TORRITIX", "loop", _
            "vout peak value - hilo marker read " & _
            "Reports the peak output voltage value in unsigned Linear-16 data format, " & _
            "fixed exponent n= -9. Units are Volts..  Resets upon read."),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_39", &HF7I, 2, "R_2", False, 1.0F, 0.0F, 1023.0F, 0.0F, Nothing, "Amps", "Linear Format", "TORRITIX", "loop", _
            "vout low value - hilo marker read " & _
            "Reports the minimum output voltage value in unsigned Linear-16 data format, " & _
            "fixed exponent n= -9. Units are Volts..  Resets upon read."),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_40", &HF8I, 2, "R_2", False, 1.0F, 0.0F, 127.0F, -128.0F, Nothing, "Amps", "Direct", "TORRITIX", "loop", _
            "iout peak value - hilo marker " & _
            "Reports the peak output current.  Units are in amperes.  Resets upon read."),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_41", &HF9I, 1, "RW_1", True, 1.0F, 0.0F, 127.0F, -128.0F, Nothing, "Watts", "Direct", "TORRITIX", "loop", _
            "SVID iout offset " & _
            "2's complement byte representing an offset to the Iout value in the VR's SVID address space - register 15h. " & _
            " This offset value is applied to the actual current prior to ICC_MAX scaling."),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_42", &HFAI, 1, "RW_1", True, 1.0F, 0.0F, 4.0F, 0.0F, Nothing, "", "CommonTxt", "TORRITIX", "loop", _
            "SVID Input power offset"),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_43", &HFBI, 1, "R_1", False, 1.0F, 0.0F, 4.0F, 0.0F, Nothing, "", "CommonTxt", "TORRITIX", "global", _
            "Power stage vendor ID"),
        New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_44", &HFCI, 4, "BR", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "read only", "TORRITIX", "loop", _
            "peak iout with vout " & _
            "Register stores the peak Iout current value in real-time.  For every update of this register, " & _
            "the corresponding output voltage, Vout, at that moment in time is stored.  Both values are Linear-11 16-bit values. " & _
            "A read of this register produces the Iout peak followed by the corresponding Vout value.  mfr_specific_44[31:0] - Block Read 4 bytes" & _
            " mfr_specific_44[15:0] =  IOUT L11 mfr_specific_44[31:16] = VOUT L11  Sierra A11 JIRA Sierra-183 " & _
            "mfr_specific_44[31:16] = VOUT Linear is L16 with a fixed exp = -9.  " & _
            "A read resets register to 0"),
        New GlobalVariables.stPMBusCommand("ON_OFF_CONFIG", &H2I, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Varies", "", "loop", _
            "(The ON_OFF_CONFIG command configures the combination of CONTROL (VR_ENABLE) " & _
            " pin input and serial bus commands needed to turn the unit on and off. ON_OFF_CONFIG[7:5] = " & _
            "000b - Reserved for future use.  ON_OFF_CONFIG[4]    1 = Requires CONTROL pin AND " & _
            "OPERATION command for power-up.    0 = Unit powers up any time power is present (CONTROL pin = Don’t Care).  " & _
            "ON_OFF_CONFIG[3]    1 = Normal operation    0 = Ignores On/Off portion of OPERATION command.  " & _
            "ON_OFF_CONFIG[2]    1 = Normal operation    0 = Ignores CONTROL pin. ON_OFF_CONFIG[1]    1 = CONTROL " & _
            "pin active high.    0 = CONTROL pin active low. ON_OFF_CONFIG[0]    1 = Shutdown is HOT upon control " & _
            "pin deassertion (High-Z power stage upon during shutdown)    0 = Not supported.)"),
        New GlobalVariables.stPMBusCommand("OPERATION", &H1I, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Varies", "", "loop", _
            "The OPERATION command us used to turn the unit on and off in conjunction " & _
            "with the input from the CONTROL (VR_ENABLE) pin. OPERATION[7:0] = 00XXXXXX Unit " & _
            "OFF. OPERATION[7:0] = 1000XXXX Vout = VOUT_COMMAND OPERATION[7:0] = 100101XX " & _
            "Vout = VOUT_MARGIN_LOW, Ignore Faults During Transition OPERATION[7:0] = 100110XX " & _
            "Vout = VOUT_MARGIN_LOW, Act On Faults During Transition OPERATION[7:0] = 101001XX " & _
            "Vout = VOUT_MARGIN_HIGH, Ignore Faults During Transition OPERATION[7:0] = 101010XX " & _
            "Vout = VOUT_MARGIN_HIGH, Act On Faults During Transition All other combinations " & _
            "are not defined."),
        New GlobalVariables.stPMBusCommand("OT_FAULT_LIMIT", &H4FI, 2, "RW_2", False, 1.0F, 0.0F, 255.0F, 0.0F, 0, "C", "Linear Format", "", "loop", _
            "The  OT_FAULT_LIMIT command sets the value of the external sense temperature, in °C " & _
            "(Literal Format), that causes an over-temperature fault. The temperature, in (C, is " & _
            "calculated from the equation: Tempearture = TEMP * 2^N, where: " & vbTab & "TEMP is a 11-bit " & _
            "signed binary integer (ot_fault_limit[10:0]); and " & vbTab & "N is a 5-bit signed binary integer (ot_fault_limit[15:11]) " & _
            "Internal OTP Format: lpX_temp_shut_thr[7:0] External Temperature Shutdown Fault " & _
            "Threshold LSB Step-size:1.0(C Data Format: U8.0 Range: 0(C (0) to 255(C (255)     lpX_temp_shut_thr[7] = " & _
            "MSB      lpX_temp_shut_thr[0] = LSB  Read exponent = 0 (fixed)."),
        New GlobalVariables.stPMBusCommand("OT_FAULT_RESPONSE", &H50I, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Varies", "", "global", _
            "The OT_FAULT_RESPONSE command instructs the device on what action to take in " & _
            "response to an over temperature fault  Valid values: b00_xxx_xxx = no shutdown b10_000_000 " & _
            "= latched shutdown b10_111_001 = hiccup shutdown Invalid values will trigger an " & _
            "outofrange_pmb2lo1 fault. Internal OTP Format: hiccup_shutdown_mask[1], shutdown_mask[1] "),
        New GlobalVariables.stPMBusCommand("OT_WARN_LIMIT", &H51I, 2, "RW_2", False, 1.0F, 0.0F, 255.0F, 0.0F, Nothing, "C", "Linear Format", "", "loop", _
            "The  OT_WARN_LIMIT command sets the value of the external sense temperature, in °C (Literal Format), " & _
            " that causes an over-temperature warning.  The temperature, in °C, is calculated from the " & _
            "equation:  Tempearture = TEMP * 2^N  Where:  TEMP is a 11-bit signed binary integer (ot_warn_limit[10:0]); and N is a 5-bit signed " & _
            "binary integer (ot_warn_limit[15:11])  Internal OTP Format: lpX_tmax[7:0] " & _
            "External Temperature Shutdown Fault Threshold LSB Step-size:1.0(C Data Format: U8.0 Range: 0(C (0) to 255(C (255)     " & _
            "lpX_tmax[7] = MSB      lpX_tmax[0] = LSB  Read exponent = 0 (fixed)."),
        New GlobalVariables.stPMBusCommand("PAGE", &H0I, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Control Byte", "", "global", _
            "The PAGE command provides the ability to configure, control, and monitor the operating " & _
            "memory for each output device. PAGE[7:0] = 0x00 PMBus specific commands,  loop0 " & _
            "PAGE[7:0] = 0x01 PMBus specific commands,  loop1 PAGE[7:0] = 0x02 PMBus specific " & _
            "commands,  loop2 PAGE[7:0] =0x20 I2C R/W configuration registers - loop0 PAGE[7:0] =0x21 I2C R/W configuration registers - loop1 " & _
            "PAGE[7:0] =0x22 I2C R/W configuration registers - loop2 PAGE[7:0] =0x23 I2C R/W configuration registers - loop3 PAGE[7:0] =0x2f I2C R/W configuration registers - global " & _
            "PAGE[7:0] =0x30 I2C R/W control registers - loop0 PAGE[7:0] =0x31 I2C R/W control registers - loop1 PAGE[7:0] =0x32 I2C R/W control registers - loop2 PAGE[7:0] =0x33 I2C R/W control registers - loop3 " & _
            "PAGE[7:0] =0x3f I2C R/W control registers - global PAGE[7:0] =0x4f I2C R/W trim registers - global PAGE[7:0] = 0x50 OTP1 R/W registers and Status Read Registers " & _
            "PAGE[7:0] = 0x51 OTP2 R/W registers and Status Read Registers " & _
            "PAGE[7:0] =0x60 I2C R/W status registers - loop0 PAGE[7:0] =0x61 I2C R/W status registers - loop1 PAGE[7:0] =0x62 I2C R/W status registers - loop2 " & _
            "PAGE[7:0] =0x63 I2C R/W status registers - loop3 " & _
            "PAGE[7:0] =0x6f I2C R/W status registers - global PAGE[7:0] =0x8X I2C R/W FW registers  All other combinations are not defined."),
        New GlobalVariables.stPMBusCommand("PMBUS_REVISION", &H98I, 1, "R_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "CommonTxt", "", "global", _
            "The PMBUS_REVISION command stores or reads the revision of the PMBus to which " & _
            "the device is compliant.  Part I Revision pmbus_revision[7:5] = b0001 (rev 1.1)  " & _
            "Part II Revision pmbus_revision[4:0] = b0001 (rev 1.1)"),
        New GlobalVariables.stPMBusCommand("READ_DUTY_CYCLE", &H94I, 2, "R_2", False, 0.5F, 0.0F, 511.5F, 0.0F, 1, "W", "Linear Format", "", "loop", _
            "The READ_DUTY_CYCLE command returns the duty cycle of controller in % (Literal Format) " & _
            "The duty cycle, in %, is calculated from the equation: READ_DUTY_CYCLE = M * 2^N, " & _
            "where: " & vbTab & "M is a 11-bit signed binary integer (read_temperature2[10:0]); and " & vbTab & "N is a 5-bit " & _
            "signed binary integer (read_temperature2[15:11]) Internal Register Format: lpX_duty_avg[11:1] " & _
            "External controller temperature LSB = 1/2048 Data Format: U0.11 Range: 0…2046/2047  " & _
            "Read exponent = -3 (fixed)."),
        New GlobalVariables.stPMBusCommand("READ_IIN", &H89I, 2, "R_2", False, 0.005F, 0.245F, 1.52F, 0.25F, 3, "V", "VID Table", "", "global", _
            "The READ_IIN command returns the input current in Amps (Literal Format)  The input " & _
            "current, in Amps, is calculated from the equation: VIN = V * 2^N, where: " & vbTab & "V is a 11-bit " & _
            "signed binary integer (read_vin[10:0]); and " & vbTab & "N is a 5-bit signed binary integer (read_vin[15:11])  " & _
            "Internal Register Format: lp3_iin_blkavg[10:0] VIN monitor voltage.  LSB = 62.5mA Data Format: " & _
            "U7.4 Range: 0.000A (0) to 127.9375A (1023)  Read exponent = -4 (fixed)."),
        New GlobalVariables.stPMBusCommand("READ_IOUT", &H8CI, 2, "R_2", True, 1.0F, 0.0F, 255.0F, -256.0F, Nothing, "C", "Linear Format", "", "loop", _
            "The READ_IOUT command returns the average total output current in Amps (Literal " & _
            "Format)  The output current, in Amps, is calculated from the equation: Iout = I * " & _
            "2^N, where: " & vbTab & "I is a 11-bit signed binary integer (read_iout[10:0]); and " & vbTab & "N is a 5-bit " & _
            "signed binary integer (read_iout[15:11]) Internal Register Format: lpX_iout_blkavg[14:4] " & _
            "IOUT average sensed total current LSB = 1A Data Format: S10.0 Range: -1024.0A (-1024) " & _
            "to +1023A (1023)  Read exponent = 0 (fixed)."),
        New GlobalVariables.stPMBusCommand("READ_PIN", &H97I, 2, "R_2", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "CommonTxt", "", "global", _
            "The READ_PIN command returns the power being delivered to the power stage in Watts " & _
            "(Literal Format). The output power is calculated from the equation: PIN = P * 2^N, " & _
            "where: " & vbTab & "P is a 11-bit signed binary integer (read_pin[10:0]); and " & vbTab & "N is a 5-bit signed " & _
            "binary integer (read_pin[15:11])  Internal Register Format:pin_pmbus[13:0] Pin Telemetry " & _
            "Output LSB = 40mW Data Format: U16.+2 Range: 0.0W (0) to 655.32W (16383)  Read exponent " & _
            "= 0 (fixed)."),
        New GlobalVariables.stPMBusCommand("READ_POUT", &H96I, 2, "R_2", False, 2.0F, 0.0F, 2046.0F, 0.0F, 0, "W", "Linear Format", "", "loop", _
            "The READ_POUT command returns the power being delivered to the load in Watts (Literal " & _
            "Format). The output power is calculated from the equation: POUT = P * 2^N, where: " & _
            vbTab & "P is a 11-bit signed binary integer (read_pout[10:0]); and " & vbTab & "N is a 5-bit signed binary " & _
            "integer (read_pout[15:11])  Internal Register Format: lpX_pout_fsw[13:0] Pout Telemetry " & _
            "Output LSB = 31.25mW Data Format: U9.5 Range: 0.0W (0) to 511.9998W (16383)  Read exponent " & _
            "= -1 (fixed)."),
        New GlobalVariables.stPMBusCommand("READ_TEMPERATURE_1", &H8DI, 2, "R_2", True, 0.048828125F, 0.0F, 99.95117F, 0.0F, 3, "%", "Linear Format", "", "loop", _
            "The READ_TEMPERATURE_1 command returns the temperature in °C (Literal Format) " & _
            "of the external sense element. The external temperature, in °C, is calculated from the " & _
            "equation: Temperature1 = TEMP1 * 2^N, where: TEMP1 is a 11-bit signed binary " & _
            "integer (read_temperature1[10:0]); and N is a 5-bit signed binary integer (read_temperature1[15:11])  " & _
            "Internal Register Format: lpX_temp[11:3]] External controller temperature LSB = 1°C Data Format: " & _
            "S8.0 Range: -256°C (-256) to 255°C (255)  Read exponent = 0 (fixed)."),
        New GlobalVariables.stPMBusCommand("READ_VIN", &H88I, 2, "R_2", False, 0.0625F, 0.0F, 127.9375F, 0.0F, 3, "A", "Linear Format", "", "global", _
            "The READ_VIN command returns the input voltage in Volts (Literal Format)  The input " & _
            "voltage, in Volts, is calculated from the equation: VIN = V * 2^N, where: " & vbTab & "V is a 11-bit " & _
            "signed binary integer (read_vin[10:0]); and " & vbTab & "N is a 5-bit signed binary integer (read_vin[15:11])  " & _
            "Internal Register Format: lp3_vin_lpf[8:0] VIN monitor voltage.  LSB = 62.5mV Data Format: " & _
            "U5.4 Range: 0.000V (0) to 31.9375V (511)  Read exponent = -4 (fixed)."),
        New GlobalVariables.stPMBusCommand("READ_VOUT", &H8BI, 2, "R_2", False, 1.0F, 0.0F, 1023.0F, -1024.0F, Nothing, "A", "Linear Format", "", "loop", _
            "The READ_VOUT command returns the actual measured output voltage in the same format " & _
            "as set by the VOUT_MODE command (VID format). Internal Register Format: lpX_sv_outp_volt[7:0] " & _
            "VOUT monitor voltage.  LSB = 5.0mV (VR12) LSB = 10.0mV (VR12.5) Data Format: U8.0 Range: " & _
            "250mV (1) to 1520mV (255) (VR12) Range: 500mV (1) to 3040mV (255) (VR12.5)  "),
        New GlobalVariables.stPMBusCommand("RESTORE_USER_ALL", &H16I, 0, "SEND_0", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Send Byte", "", "global", _
            "This command is used to start a Global Download. During download, all PMBus writes/reads are NACKed."),
        New GlobalVariables.stPMBusCommand("STATUS_BYTE", &H78I, 1, "R_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Status Word", "", "loop", _
            "The STATUS_BYTE command returns one byte of information with a summary of the most " & _
            "critical faults.     status_byte[7] = 0    status_byte[6] = This bit is asserted if " & _
            "the unit is not providing power to the output.    status_byte[5] = An OOVP fault has " & _
            "occurred.    status_byte[4] = An OCP fault has occurred.    status_byte[3] = An IUVP " & _
            "fault has occurred.    status_byte[2] = A temperature fault or warning has occurred.    " & _
            "status_byte[1] = A communication, memory, or logic fault has occurred.    status_byte[0] = " & _
            "A fault or warning not listed in bits[7:1] has occurred."),
        New GlobalVariables.stPMBusCommand("STATUS_CML", &H7EI, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Status Byte", "", "loop", _
            "The STATUS_CML commands returns one byte with the contents as follows:    status_cml[7] = " & _
            "Invalid or Unsupported Command Received.    status_cml[6] = Range error on data.    " & _
            "status_cml[5] = Packet error check fault detected.    status_cml[4] = Memory Fault Detected – CRC " & _
            "or OTP fault    status_cml[3] = 0    status_cml[2] = 0 - Reserved    status_cml[1] = " & _
            "OTP busy, password fault, BFD fault, or upload/download in progress while " & _
            "I2C attempted wr/rd    status_cml[0] = 0"),
        New GlobalVariables.stPMBusCommand("STATUS_INPUT", &H7CI, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Status Byte", "", "loop", _
            "The STATUS_INPUT commands returns one byte with the contents as follows:    status_input[7] = " & _
            "IOVP Fault    status_input[6] = 0    status_input[5] = 0    status_input[4] = IUVP " & _
            "Fault    status_input[3] = Unit Off For Low Input Voltage    status_input[2] = 0    " & _
            "status_input[1] = IIN_OC_WARNING [Input Overcurrent Warning]    status_input[0] = 0"),
        New GlobalVariables.stPMBusCommand("STATUS_IOUT", &H7BI, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Status Byte", "", "loop", _
            "The STATUS_IOUT commands returns one byte with the contents as follows:    status_iout[7] = " & _
            "IOUT Over-current Fault    status_iout[6] = 0    status_iout[5] =  IOUT_OC_WARNING [Output OverCurrent Warning]    " & _
            "status_iout[4] = 0    status_iout[3] = Current Share Fault [Phase current imbalance " & _
            "> set limit of 2A-10A]    status_iout[2] = 0    status_iout[1] = 0    status_iout[0] = 0"),
        New GlobalVariables.stPMBusCommand("STATUS_MFR_SPECIFIC", &H80I, 1, "RW_1", False, 0.0625F, 0.0F, 31.9375F, 0.0F, 3, "V", "Linear Format", "", "loop", _
            "The STATUS_MFR_SPECIFIC commands returns one byte with the contents as follows:    " & _
            "status_mfr_specific[7] = 0    status_mfr_specific[6] = 0    status_mfr_specific[5] = " & _
            "0    status_mfr_specific[4] = 0    status_mfr_specific[3] = 0    status_mfr_specific[2] = " & _
            "0    status_mfr_specific[1] = Driver Fault    status_mfr_specific[0] = 0"),
        New GlobalVariables.stPMBusCommand("STATUS_TEMPERATURE", &H7DI, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Status Byte", "", "loop", _
            "The STATUS_TEMPERATURE commands returns one byte with the contents as follows:    " & _
            "status_temperature[7] = Over Temperature  Fault    status_temperature[6] = Over Temperature  " & _
            "Warning.    status_temperature[5] = 0    status_temperature[4] = 0    status_temperature[3] = 0 - " & _
            "Reserved    status_temperature[2] = 0 - Reserved    status_temperature[1] = 0 - Reserved    " & _
            "status_temperature[0] = 0 - Reserved."),
        New GlobalVariables.stPMBusCommand("STATUS_VOUT", &H7AI, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Status Byte", "", "loop", _
            "The STATUS_VOUT commands returns one byte with the contents as follows:    " & _
            "status_vout[7] = Vout Over-voltage Fault.    status_vout[6] = 0    status_vout[5] " & _
            "= 0    status_vout[4] = Vout Under-voltage Fault..    status_vout[3] = VOUT_MAX " & _
            "warning (An attempt has been made to set the output voltage to value higher than allowed).    " & _
            "status_vout[2] = 0    status_vout[1] = 0    status_vout[0] = 0"),
        New GlobalVariables.stPMBusCommand("STATUS_WORD", &H79I, 2, "R_2", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Status Byte", "", "loop", _
            "The STATUS_WORD command returns two bytes of information with a summary of the units " & _
            "fault condition. High Byte    status_word[15] = An output voltage fault or warning has " & _
            "occurred.    status_word[14] = An output current fault or warning has occurred.    " & _
            "status_word[13] = An input voltage fault or warning has occurred.    status_word[12] " & _
            "= A manufacturer specific fault has occurred.    status_word[11] = The POWER_GOOD " & _
            "signal, if present, is negated.    status_word[10] = 0    status_word[9] = 0     status_word[8] = 0 Low " & _
            "Byte    status_word[7] = 0    status_word[6] = This bit is asserted if the unit is not providing " & _
            "power to the output.    status_word[5] = An OOVP fault has occurred.    status_word[4] " & _
            "= An OCP fault has occurred.    status_word[3] = An IUVP fault has occurred.    status_word[2] " & _
            "= A temperature fault has occurred.    status_word[1] = A communication, memory, or logic " & _
            "fault has occurred.    status_word[0] = A fault or warning not listed in bits[7:1] has occurred."),
        New GlobalVariables.stPMBusCommand("STORE_USER_ALL", &H15I, 0, "SEND_0", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Send Byte", "", "global", _
            "This command is used to start a Global Upload. During upload, all PMBus writes/reads are NACKed."),
        New GlobalVariables.stPMBusCommand("TON_DELAY", &H60I, 2, "RW_2", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Status Byte", "", "loop", _
            "The TON_DELAY command sets the time, in msec (Literal Format), from when a start " & _
            "condition is received until the output voltage starts to rise. The turn-on delay, in " & _
            "mSec, is calculated from the equation: TON_DELAY = DELAY * 2^N, where: " & vbTab & "DELAY is " & _
            "a 11-bit signed binary integer (ton_delay[10:0]); and " & vbTab & "N is a 5-bit signed binary integer " & _
            "(ton_delay[15:11]) Internal OTP Format: lpX_ton_delay[4:0] Data Format: U5.0 Index (3-Bit " & _
            "EXP, 2-Bit Mantissa) Start voltage ramp turn-on propagation delay.  LSB = multiple, " & _
            "0.2msec+ per count Data Format: Special - U5.0 Index Range: 0msec (0) to 89.6msec " & _
            "(31) Values greater than 89.6ms are clamped.  No range detection. Read exponent " & _
            "= -3 (fixed).   0 -> ton_delay (computed) 0.0 us  1 -> ton_delay (computed) 200.0 us  " & _
            "2 -> ton_delay (computed) 400.0 us  3 -> ton_delay (computed) 600.0 us  4 -> ton_delay " & _
            "(computed) 800.0 us  5 -> ton_delay (computed) 1000.0 us  6 -> ton_delay " & _
            "(computed) 1200.0 us  7 -> ton_delay (computed) 1400.0 us  8 -> ton_delay (computed) " & _
            "1600.0 us  9 -> ton_delay (computed) 2000.0 us 10 -> ton_delay (computed) 2400.0 us " & _
            "11 -> ton_delay (computed) 2800.0 us 12 -> ton_delay (computed) 3200.0 us 13 -> ton_delay " & _
            "(computed) 4000.0 us 14 -> ton_delay (computed) 4800.0 us 15 -> ton_delay (computed) 5600.0 us 16 -> ton_delay " & _
            "(computed) 6400.0 us 17 -> ton_delay (computed) 8000.0 us 18 -> ton_delay (computed) 9600.0 us 19 -> ton_delay " & _
            "(computed) 11200.0 us 20 -> ton_delay (computed) 12800.0 us 21 -> ton_delay (computed) 16000.0 " & _
            "us 22 -> ton_delay (computed) 19200.0 us 23 -> ton_delay (computed) 22400.0 us 24 -> ton_delay " & _
            "(computed) 25600.0 us 25 -> ton_delay (computed) 32000.0 us 26 -> ton_delay (computed) 38400.0 us " & _
            "27 -> ton_delay (computed) 44800.0 us 28 -> ton_delay (computed) 51200.0 us 29 -> ton_delay " & _
            "(computed) 64000.0 us 30 -> ton_delay (computed) 76800.0 us 31 -> ton_delay (computed) 89600.0 us"),
        New GlobalVariables.stPMBusCommand("USER_DATA0", &HB0I, 2, "RW_2", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "TextBox", "", "loop", _
            "user data0 - spare"),
        New GlobalVariables.stPMBusCommand("USER_DATA1", &HB1I, 2, "RW_2", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "CommonTxt", "", "loop", _
            "user data1 - spare"),
        New GlobalVariables.stPMBusCommand("VIN_OFF", &H36I, 2, "RW_2", False, 0.25F, 0.0F, 15.75F, 0.0F, 2, "V", "Linear Format", "", "global", _
            "The VIN_OFF command sets the input voltage, in Volts (Literal Format) at which the unit " & _
            "should stop power conversion. The input voltage, in Volts, is calculated from the " & _
            "equation: VIN = V * 2^N, where: " & vbTab & "V is a 11-bit signed binary integer (vin_off[10:0]); " & _
            "and " & vbTab & "N is a 5-bit signed binary integer (vin_off[15:11]) Internal OTP Format: lpX_vin_iuvp_thr[5:0] " & _
            " V12 reference OFF hysteresis voltage LSB Step-size:250.0mV  Data Format: U4.2 Range: " & _
            "0V (0) to 15.75V (63)  " & vbTab & "vin_off_thresh[5] = MSB  " & vbTab & "vin_off_thresh[0] = LSB  Read exponent  = -2 (fixed)."),
        New GlobalVariables.stPMBusCommand("VIN_ON", &H35I, 2, "RW_2", False, 0.25F, 0.0F, 15.75F, 0.0F, 2, "V", "Linear Format", "", "global", _
            "The VIN_ON command sets the input voltage, in Volts (Literal Format) at which the unit " & _
            "should start power conversion. The input voltage, in Volts, is calculated from the " & _
            "equation: VIN = V * 2^N, where: " & vbTab & "V is a 11-bit signed binary integer (vin_on[10:0]); " & _
            "and " & vbTab & "N is a 5-bit signed binary integer (vin_on[15:11]) Internal OTP Format: lpd_vin_on_thr[5:0]" & _
            "  V12 reference ON hysteresis voltage LSB Step-size:250.0mV  Data Format: U4.2 Range: 0V " & _
            "(0) to 15.75V (63)  " & vbTab & "vin_on_thresh[5] = MSB  " & vbTab & "vin_on_thresh[0] = LSB  Read exponent  = -2 (fixed)."),
        New GlobalVariables.stPMBusCommand("VIN_OV_FAULT_LIMIT", &H55I, 2, "RW_2", False, 0.5F, 0.0F, 31.5F, 0.0F, 1, "V", "Linear Format", "", "loop", _
            "The VIN_OV_FAULT_LIMIT command sets the value of the measured input voltage, in Volts " & _
            "(Literal Format) that causes an input over-voltage fault. The input voltage, in Volts, " & _
            "is calculated from the equation: VIN = V * 2^N, where: " & vbTab & "V is a 11-bit signed binary " & _
            "integer (vin_ov_fault_limit[10:0]); and " & vbTab & "N is a 5-bit signed binary integer (vin_ov_fault_limit[15:11]) " & _
            "Internal OTP Format:lpX_vin_iovp_thr[5:0] IOVP Threshold Voltage  LSB Step-size:500.0mV  " & _
            "Data Format: U5.1   Range: 0V (0) to 31.5V (255)   Read exponent = -1 (fixed)."),
        New GlobalVariables.stPMBusCommand("VIN_OV_FAULT_RESPONSE", &H56I, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Varies", "", "global", _
            "The VIN_OV_FAULT_RESPONSE command sets the response type to an input over-voltage fault. " & _
            "Valid values: b00_xxx_xxx = no shutdown b10_000_000 = latched shutdown b10_111_001 = " & _
            "hiccup shutdown Invalid values will trigger an outofrange_pmb2lo1 fault. " & _
            "Internal OTP Format: hiccup_shutdown_mask[13], shutdown_mask[13]"),
        New GlobalVariables.stPMBusCommand("VIN_UV_FAULT_LIMIT", &H59I, 2, "R_2", False, 0.25F, 0.0F, 15.75F, 0.0F, 2, "V", "Linear Format", "", "loop", _
            "The VIN_UV_FAULT_LIMIT command sets the value of the measured input voltage, in " & _
            "Volts (Literal Format), that causes an input under-voltage fault. The input voltage, " & _
            "in Volts, is calculated from the equation: VIN = V * 2^N, where: " & vbTab & "V is a 11-bit signed " & _
            "binary integer (vin_uv_fault_limit[10:0]); and " & vbTab & "N is a 5-bit signed binary integer (vin_uv_fault_limit[15:11]) " & _
            "Internal OTP Format:lpX_vin_iuvp_thr[5:0] IUVP Threshold Voltage  LSB Step-size:250.0mV  " & _
            "Data Format: U4.2   Range: 0V (0) to 15.75V (63)   Read exponent = -2 (fixed)."),
        New GlobalVariables.stPMBusCommand("VIN_UV_FAULT_RESPONSE", &H5AI, 1, "R_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Varies", "", "global", _
            "The VIN_UV_FAULT_RESPONSE command sets the response type to an input under-voltage fault. " & _
            "Values: Read Only returns 0xF8 b11_111_000 = hiccup forever"),
        New GlobalVariables.stPMBusCommand("VOUT_COMMAND", &H21I, 2, "RW_2", False, 1.0F, 0.0F, 255.0F, 0.0F, 3, "V", "VID Table", "", "loop", _
            "The VOUT_COMMAND is used to set the output Voltage of the unit, when OPERATION is set to ON, " & _
            "without margining. VID format. VOUT_COMMAND register is shared between SVID and PMBus VID sources " & _
            "(see lpX_vid_setting).  Reset: VOUT_COMMAND is reset to 0 when VR_EN (a.k.a. CONTROL pin) is asserted, " & _
            "and upon shutdown.  PMBus Mode (svid_pmbus_sel=1): when VR_EN is asserted, Vout ramps to Vboot and " & _
            "stays there until VOUT_COMMAND is written. When VOUT_COMMAND is written, OPERATION command is executed."),
        New GlobalVariables.stPMBusCommand("VOUT_DROOP", &H28I, 2, "RW_2", False, 0.009765625F, 0.0F, 19.99023F, 0.0F, 3, "mOhm", "Linear Format", "", "loop", _
            "The VOUT_DROOP sets the rate at which the output voltage decreases, in mOhm (Literal Format) " & _
            "with increasing current.  The load-line resistance, in mOhm, is calculated from the equation: " & _
            "VOUT_DROOP = R * 2^N, where: " & vbTab & "R is a 11-bit signed binary integer (vout_droop[10:0]); and " & _
            vbTab & "N is a 5-bit signed binary integer (vout_droop[15:11]) Internal OTP Format: lpX_kavp[10:0] " & _
            "This is the default Loadline slope resistance.   Data Format: U0.11 LSB = 0.009765625mOhm " & _
            "Range = 0.0 To 19.990mOhm  -read exponent N=auto (-13, -9, -5, depeding on VOUT_DROOP range) " & _
            "-exp=-5, rdroop=2…20mOhm -exp=-9, rdroop=1.25…1.9998mOhm -exp=-13, rdroop=0…1.248mOhm"),
        New GlobalVariables.stPMBusCommand("VOUT_MARGIN_HIGH", &H25I, 2, "RW_2", False, 1.0F, 0.0F, 255.0F, 0.0F, 3, "V", "VID Table", "", "loop", _
            "The VOUT_MARGIN_HIGH command loads the unit with the voltage to which the output is to be changed " & _
            "when OPERATION is set to Margin High. VID format."),
        New GlobalVariables.stPMBusCommand("VOUT_MARGIN_LOW", &H26I, 2, "RW_2", False, 1.0F, 0.0F, 255.0F, 0.0F, 3, "V", "VID Table", "", "loop", _
            "The VOUT_MARGIN_LOW command loads the unit with the voltage to which the output is to be changed " & _
            "when OPERATION is set to Margin Low. VID format."),
        New GlobalVariables.stPMBusCommand("VOUT_MAX", &H24I, 2, "RW_2", False, 1.0F, 0.0F, 255.0F, 0.0F, 3, "V", "VID Table", "", "loop", _
            "The VOUT_MAX command sets an upper limit on the output voltage the unit can command regardless " & _
            "of any other commands or combinations. VID format. Reset value: 0xFB. When VR_EN is asserted, " & _
            "or upon Shutdown, VOUT_MAX is loaded with its OTP value, stored in lpX_vout_max_otp[7:0].  " & _
            "Internal format: lpX_vout_max[7:0]"),
        New GlobalVariables.stPMBusCommand("VOUT_MODE", &H20I, 1, "R_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Varies", "", "loop", _
            "The VOUT_MODE command, used for commanding and reading output voltage, consists of a " & _
            "three-bit Mode and a five-bit Parameter.  Supports VID mode only. Bits 4:0 return value from " & _
            "global config 0x213f [4:0], programmable. VR mode is encoded in bits 4:0 .  VOUT_MODE[7:5] " & _
            "001 = VID Mode supported only  VOUT_MODE[4:0] 00001 = VR12 VID Table " & _
            "00010 = VR12.5 VID Table others = illegal setting  PMBus write is ACKed, but no write occurs."),
        New GlobalVariables.stPMBusCommand("VOUT_OV_FAULT_LIMIT", &H40I, 2, "RW_2", False, 1.0F, 1.2F, 3.45F, 1.2F, Nothing, "V", "Varies", "", "loop", _
            "The VOUT_OV_FAULT_LIMIT command sets the value of the average sensed output voltage, in " & _
            "Volts (Literal Format) that causes an over-voltage fault. The output voltage, in Volts, " & _
            "is calculated from the equation: Vout = V * 2^N, where: " & vbTab & "V is a 11-bit signed binary " & _
            "integer (vout_ov_fault_limit[10:0]); and " & vbTab & "N is a 5-bit signed binary integer (vout_ov_fault_limit[15:11]) " & _
            "Internal OTP Format: lpX_oovp_fixed_thr[2:0] Fixed OOVP Window Comparator Threshold  " & _
            "Supported Thresholds - higher precision bits truncated 1.2V 1.5V 1.8V 2.1V 2.4V 2.8V " & _
            "3.1V 3.45V  Read exponent = -8 (fixed)."),
        New GlobalVariables.stPMBusCommand("VOUT_OV_FAULT_RESPONSE", &H41I, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Varies", "", "global", _
            "The VOUT_OV_FAULT_RESPONSE command sets the response type to an output " & _
            "over-voltage fault.  Valid values: b00_xxx_xxx = no shutdown b10_000_000 = latched " & _
            "shutdown b10_111_001 = hiccup shutdown  Invalid values will trigger an outofrange_pmb2lo1 fault. " & _
            " Internal OTP Format: hiccup_shutdown_mask[7], shutdown_mask[7] "),
        New GlobalVariables.stPMBusCommand("VOUT_TRANSITION_RATE", &H27I, 2, "RW_2", False, 1.0F, 0.0F, 50.0F, 1.0F, Nothing, "mV/us", "Linear Format", "", "loop", _
            "The VOUT_TRANSITION_RATE command sets the rate in mV per usec at which the output should change " & _
            "voltage. This command rate of change does not apply when the unit is commanded to turn-on or turn-off.  " & _
            "The vout transition rate, in mV per usec, is calculated from the equation:  " & _
            "VOUT_TRANSITION_RATE = TRAN_RATE * 2^N  Where:  TRAN_RATE is a 11-bit signed binary integer (vout_transition_rate[10:0]); " & _
            "and N is a 5-bit signed binary integer (vout_transition_rate[15:11])  Internal OTP Format: lpX_dvid_sr_fast[7:0] -PMB lsb= 1mV/us" & _
            " -range 0 to 50mV/us -internal format: 8-bits unsigned integer U8.0,  lpX_dvid_sr_fast[7:0]; " & _
            "internal lsb = 1mV/us  Read exponent = 0 (fixed)."),
        New GlobalVariables.stPMBusCommand("VOUT_UV_FAULT_LIMIT", &H44I, 2, "RW_2", False, 0.1F, 0.1F, 0.8F, 0.1F, Nothing, "V", "Varies", "", "loop", _
            "The VOUT_UV_FAULT_LIMIT command sets the value of the average sensed output " & _
            "voltage, in Volts (Literal Format), that causes an under-voltage fault. The output " & _
            "voltage, in Volts, is calculated from the equation: Vout = V * 2^N, where: " & vbTab & "V is a " & _
            "11-bit signed binary integer (vout_uv_fault_limit[10:0]); and " & vbTab & "N is a 5-bit signed " & _
            "binary integer (vout_uv_fault_limit[15:11]) Internal OTP Format: lpX_ouvp_fixed_thr[2:0] " & _
            "OUVP Window Comparator Threshold  Read exponent = -8 (fixed)."),
        New GlobalVariables.stPMBusCommand("VOUT_UV_FAULT_RESPONSE", &H45I, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Varies", "", "global", _
            "The VOUT_UV_FAULT_RESPONSE command sets the response type to an output " & _
            "under-voltage fault. Valid values: " & vbTab & "b00_xxx_xxx = no shutdown " & vbTab & "b10_000_000 = latched shutdown " & _
            vbTab & "b10_111_001 = hiccup shutdown Invalid values will trigger an outofrange_pmb2lo1 fault. Internal OTP Format: " & _
            "hiccup_shutdown_mask[8], shutdown_mask[8] "),
        New GlobalVariables.stPMBusCommand("WRITE_PROTECT", &H10I, 1, "RW_1", False, 1.0F, 0.0F, 0.0F, 0.0F, Nothing, "", "Varies", "", "global", _
            "The WRITE_PROTECT is used to control writing to the PMBus device. Data Byte Value: 0x80h, Disable all " & _
            "writes except the WRITE_PROTECT command. Data Byte Value: 0x40h, Disable all writes except the WRITE_PROTECT, " & _
            "OPERATION, and PAGE commands. Data Byte Value: 0x20h, Disable all writes except the WRITE_PROTECT, " & _
            "OPERATION, PAGE, ON_OFF_CONFIG, and VOUT_COMMAND commands. Data Byte Value: 0x00, Enable writes to all commands.")
        }

End Module
