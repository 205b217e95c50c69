''' <summary>
''' Builds, at module initialization, two public tables of GlobalVariables.stPMBusCommand entries
''' for the commands of a PMBus device, and a count taken from the first table. Each entry passes
''' fifteen positional arguments: the name, a SierraPMBusCommands code, an integer that matches the
''' digit of the access tag after it where the tag has one (RW_2 with 2, SEND_0 with 0), that tag, a
''' boolean, five numbers, a unit, a format label, another tag, a loop or global scope, and a
''' description. In the first table, the eighth argument often equals the sixth times the top raw
''' count its description gives, as in VIN_ON: 0.25 × 63 = 15.75.
''' </summary>
Module SierraBPMBusCommandList

    'scale exponent (n above) should be defined from the LSB of the data object not the binary value being read. n is needed later to convert the
    'binary value into an actual number in the user units as stated in the BMR or PMBUS spec. 
    'When using internal regiser format, scale exponent must be defined from format of PMbus read/write voltage response. LSB of PMBus register is different than internal register
    ' need to know both MIN and MAX to be complete (for example temperature is signed number. Min value then would be - 128deg
    'linear16 values are always positive only
    'linmode2 values are always negative only
    '[ScaleExp]- Set Exponent for Linear Mode VOUT_MODE value when read back from PMbus
    '[vout_mode]- VOUT mode + exponent. This is what is written to global register. It is always negative not 2's complement
    '[ConvertLinear] value64 = scaleM * ((value)/(2 ^ -lm.ScaleExp)) 
    '[DisplayLinear] long value = (long)((((value64 + offset)/resol)*10^dec)/radj);
    Public SierraBPMBusCommandByCode() As GlobalVariables.stPMBusCommand = { _
     New GlobalVariables.stPMBusCommand("OPERATION", _
                                CInt(SierraPMBusCommands.OPERATION), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Varies", _
                                "", _
                                "loop", _
                                "The OPERATION command us used to turn the unit on and off in conjunction with the input from the CONTROL (VR_ENABLE) pin. OPERATION[7:0] = 00XXXXXX Unit OFF. OPERATION[7:0] = 1000XXXX Vout = VOUT_COMMAND OPERATION[7:0] = 100101XX Vout = VOUT_MARGIN_LOW, Ignore Faults During Transition OPERATION[7:0] = 100110XX Vout = VOUT_MARGIN_LOW, Act On Faults During Transition OPERATION[7:0] = 101001XX Vout = VOUT_MARGIN_HIGH, Ignore Faults During Transition OPERATION[7:0] = 101010XX Vout = VOUT_MARGIN_HIGH, Act On Faults During Transition All other combinations are not defined."), _
     New GlobalVariables.stPMBusCommand("ON_OFF_CONFIG", _
                                CInt(SierraPMBusCommands.ON_OFF_CONFIG), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Varies", _
                                "", _
                                "loop", _
                                "(The ON_OFF_CONFIG command configures the combination of CONTROL (VR_ENABLE)  pin input and serial bus commands needed to turn the unit on and off. ON_OFF_CONFIG[7:5] = 000b - Reserved for future use.  ON_OFF_CONFIG[4]    1 = Requires CONTROL pin AND OPERATION command for power-up.    0 = Unit powers up any time power is present (CONTROL pin = Don’t Care).  ON_OFF_CONFIG[3]    1 = Normal operation    0 = Ignores On/Off portion of OPERATION command.  ON_OFF_CONFIG[2]    1 = Normal operation    0 = Ignores CONTROL pin. ON_OFF_CONFIG[1]    1 = CONTROL pin active high.    0 = CONTROL pin active low. ON_OFF_CONFIG[0]    1 = Shutdown is HOT upon control pin deassertion (High-Z power stage upon during shutdown)    0 = Not supported.)"), _
     New GlobalVariables.stPMBusCommand("CLEAR_FAULTS", _
                                CInt(SierraPMBusCommands.CLEAR_FAULTS), _
                                0, _
                                "SEND_0", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Send Byte", _
                                "", _
                                "global", _
                                "This command is used to clear any fault bits that have been set. This commands clears all faults on any page"), _
     New GlobalVariables.stPMBusCommand("WRITE_PROTECT", _
                                CInt(SierraPMBusCommands.WRITE_PROTECT), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Varies", _
                                "", _
                                "global", _
                                "The WRITE_PROTECT is used to control writing to the PMBus device. Data Byte Value: 0x80h, Disable all writes except the WRITE_PROTECT command. Data Byte Value: 0x40h, Disable all writes except the WRITE_PROTECT, OPERATION, and PAGE commands. Data Byte Value: 0x20h, Disable all writes except the WRITE_PROTECT, OPERATION, PAGE, ON_OFF_CONFIG, and VOUT_COMMAND commands. Data Byte Value: 0x00, Enable writes to all commands."), _
     New GlobalVariables.stPMBusCommand("STORE_USER_ALL", _
                                CInt(SierraPMBusCommands.STORE_USER_ALL), _
                                0, _
                                "SEND_0", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Send Byte", _
                                "", _
                                "global", _
                                "This command is used to start a Global Upload. During upload, all PMBus writes/reads are NACKed."), _
     New GlobalVariables.stPMBusCommand("RESTORE_USER_ALL", _
                                CInt(SierraPMBusCommands.RESTORE_USER_ALL), _
                                0, _
                                "SEND_0", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Send Byte", _
                                "", _
                                "global", _
                                "This command is used to start a Global Download. During download, all PMBus writes/reads are NACKed."), _
     New GlobalVariables.stPMBusCommand("CAPABILITY", _
                                CInt(SierraPMBusCommands.CAPABILITY), _
                                1, _
                                "R_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Varies", _
                                "", _
                                "global", _
                                "The CAPABILITY command provides a way for the host system to determine some key capabilities of a PMBus device. CAPABILITY[7]:    	Logic 1 = Packet Error checking is supported.    	Logic 0 = Packet Error checking not supported. CAPABILITY[6:5]:    	Logic 11 = Reserved for future use.    	Logic 10 = Reserved for future use    	Logic 01 = Maximum supported bus speed is 400 KHz    	Logic 00 = Maximum supported bus speed is 100 KHz. CAPABILITY[4]:    	Logic 1 = The device does have a SMBALERT# pin and does support the SMBus Alert Response protocol.    	Logic 0 = The device does not have a SMBALERT# pin and does not support the SMBus Alert Response protocol. CAPABILITY[3:0]:    	Logic XXXX = Reserved for future use."), _
     New GlobalVariables.stPMBusCommand("VOUT_MODE", _
                                CInt(SierraPMBusCommands.VOUT_MODE), _
                                1, _
                                "R_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Varies", _
                                "", _
                                "loop", _
                                "The VOUT_MODE command, used for commanding and reading output voltage, consists of a three-bit Mode and a five-bit Parameter.  Supports VID mode only. Bits 4:0 return value from global config 0x203F [4:0], programmable. VR mode is encoded in bits 4:0 .  VOUT_MODE[7:5] 001 = VID Mode supported only  VOUT_MODE[4:0] 00001 = VR12 VID Table 00010 = VR12.5 VID Table others = illegal setting  PMBus write is ACKed, but no write occurs."), _
     New GlobalVariables.stPMBusCommand("VOUT_COMMAND", _
                                CInt(SierraPMBusCommands.VOUT_COMMAND), _
                                2, _
                                "RW_2", _
                                False, _
                                1.0, _
                                0, _
                                255, _
                                0, _
                                3, _
                                "V", _
                                "VID Table", _
                                "", _
                                "loop", _
                                "The VOUT_COMMAND is used to set the output Voltage of the unit, when OPERATION is set to ON, without margining. VID format. VOUT_COMMAND register is shared between SVID and PMBus VID sources (see lpX_vid_setting).  Reset: VOUT_COMMAND is reset to 0 when VR_EN (a.k.a. CONTROL pin) is asserted, and upon shutdown.  PMBus Mode (svid_pmbus_sel=1): when VR_EN is asserted, Vout ramps to Vboot and stays there until VOUT_COMMAND is written. When VOUT_COMMAND is written, OPERATION command is executed."), _
     New GlobalVariables.stPMBusCommand("VOUT_MAX", _
                                CInt(SierraPMBusCommands.VOUT_MAX), _
                                2, _
                                "RW_2", _
                                False, _
                                1.0, _
                                0, _
                                255, _
                                0, _
                                3, _
                                "V", _
                                "VID Table", _
                                "", _
                                "loop", _
                                "The VOUT_MAX command sets an upper limit on the output voltage the unit can command regardless of any other commands or combinations. VID format. Reset value: 0xFB. When VR_EN is asserted, or upon Shutdown, VOUT_MAX is loaded with its OTP value, stored in lpX_vout_max_otp[7:0].  Internal format: lpX_vout_max[7:0]"), _
     New GlobalVariables.stPMBusCommand("VOUT_MARGIN_HIGH", _
                                CInt(SierraPMBusCommands.VOUT_MARGIN_HIGH), _
                                2, _
                                "RW_2", _
                                False, _
                                1.0, _
                                0, _
                                255, _
                                0, _
                                3, _
                                "V", _
                                "VID Table", _
                                "", _
                                "loop", _
                                "The VOUT_MARGIN_HIGH command loads the unit with the voltage to which the output is to be changed when OPERATION is set to Margin High. VID format."), _
     New GlobalVariables.stPMBusCommand("VOUT_MARGIN_LOW", _
                                CInt(SierraPMBusCommands.VOUT_MARGIN_LOW), _
                                2, _
                                "RW_2", _
                                False, _
                                1.0, _
                                0, _
                                255, _
                                0, _
                                3, _
                                "V", _
                                "VID Table", _
                                "", _
                                "loop", _
                                "The VOUT_MARGIN_LOW command loads the unit with the voltage to which the output is to be changed when OPERATION is set to Margin Low. VID format."), _
     New GlobalVariables.stPMBusCommand("VOUT_TRANSITION_RATE", _
                                CInt(SierraPMBusCommands.VOUT_TRANSITION_RATE), _
                                2, _
                                "RW_2", _
                                False, _
                                1.0, _
                                0, _
                                50, _
                                1, _
                                0, _
                                "mV/us", _
                                "Linear Format", _
                                "", _
                                "loop", _
                                "The VOUT_TRANSITION_RATE command sets the rate in mV per usec at which the output should change voltage. This command rate of change does not apply when the unit is commanded to turn-on or turn-off.  The vout transition rate, in mV per usec, is calculated from the equation:  VOUT_TRANSITION_RATE = TRAN_RATE * 2^N  Where:  TRAN_RATE is a 11-bit signed binary integer (vout_transition_rate[10:0]); and N is a 5-bit signed binary integer (vout_transition_rate[15:11])  Internal OTP Format: lpX_dvid_sr_fast[7:0] -PMB lsb= 1mV/us -range 0 to 50mV/us -internal format: 8-bits unsigned integer U8.0,  lpX_dvid_sr_fast[7:0]; internal lsb = 1mV/us  Read exponent = 0 (fixed)."), _
     New GlobalVariables.stPMBusCommand("VOUT_DROOP", _
                                CInt(SierraPMBusCommands.VOUT_DROOP), _
                                2, _
                                "RW_2", _
                                False, _
                                0.009765625, _
                                0, _
                                19.99023, _
                                0, _
                                3, _
                                "mOhm", _
                                "Linear Format", _
                                "", _
                                "loop", _
                                "The VOUT_DROOP sets the rate at which the output voltage decreases, in mOhm (Literal Format) with increasing current.  The load-line resistance, in mOhm, is calculated from the equation: VOUT_DROOP = R * 2^N, where: 	R is a 11-bit signed binary integer (vout_droop[10:0]); and 	N is a 5-bit signed binary integer (vout_droop[15:11]) Internal OTP Format: lpX_kavp[10:0] This is the default Loadline slope resistance.   Data Format: U0.11 LSB = 0.009765625mOhm Range = 0.0 To 19.990mOhm  -read exponent N=auto (-13, -9, -5, depeding on VOUT_DROOP range) -exp=-5, rdroop=2…20mOhm -exp=-9, rdroop=1.25…1.9998mOhm -exp=-13, rdroop=0…1.248mOhm"), _
     New GlobalVariables.stPMBusCommand("MAX_DUTY", _
                                CInt(SierraPMBusCommands.MAX_DUTY), _
                                2, _
                                "RW_2", _
                                False, _
                                6.25, _
                                6.25, _
                                100, _
                                6.25, _
                                2, _
                                "%", _
                                "Linear Format", _
                                "", _
                                "loop", _
                                "The MAX_DUTY command set the maximum duty cycle, in % (Literal Format), of the unit’s power conversion stage. Maximum duty cycle, in %, is calculated from the equation: MAX_DUTY = M * 2^N, where: 	M is a 11-bit signed binary integer (max_duty[10:0]); and 	N is a 5-bit signed binary integer (max_duty[15:11]) Internal OTP Format: lpX_duty_limit[3:0] Maximum duty cycle : Internal LSB = 6.25% (1/16) Range = 6.25 … 100% (16/16)  Read exponent  = -3 (fixed)."), _
     New GlobalVariables.stPMBusCommand("VIN_ON", _
                                CInt(SierraPMBusCommands.VIN_ON), _
                                2, _
                                "RW_2", _
                                False, _
                                0.25, _
                                0, _
                                15.75, _
                                0, _
                                2, _
                                "V", _
                                "Linear Format", _
                                "", _
                                "global", _
                                "The VIN_ON command sets the input voltage, in Volts (Literal Format) at which the unit should start power conversion. The input voltage, in Volts, is calculated from the equation: VIN = V * 2^N, where: 	V is a 11-bit signed binary integer (vin_on[10:0]); and 	N is a 5-bit signed binary integer (vin_on[15:11]) Internal OTP Format: lpd_vin_on_thr[5:0]  V12 reference ON hysteresis voltage LSB Step-size:250.0mV  Data Format: U4.2 Range: 0V (0) to 15.75V (63)  	vin_on_thre[5] = MSB  	vin_on_thresh[0] = LSB  Read exponent  = -2 (fixed)."), _
     New GlobalVariables.stPMBusCommand("VIN_OFF", _
                                CInt(SierraPMBusCommands.VIN_OFF), _
                                2, _
                                "R_2", _
                                False, _
                                0.25, _
                                0, _
                                15.75, _
                                0, _
                                2, _
                                "V", _
                                "Linear Format", _
                                "", _
                                "global", _
                                "The VIN_OFF command sets the input voltage, in Volts (Literal Format) at which the unit should stop power conversion. The input voltage, in Volts, is calculated from the equation: VIN = V * 2^N, where: 	V is a 11-bit signed binary integer (vin_off[10:0]); and 	N is a 5-bit signed binary integer (vin_off[15:11]) Internal OTP Format: lpX_vin_iuvp_thr[5:0]  V12 reference OFF hysteresis voltage LSB Step-size:250.0mV  Data Format: U4.2 Range: 0V (0) to 15.75V (63)  	vin_off_thresh[5] = MSB  	vin_off_thresh[0] = LSB  Read exponent  = -2 (fixed)."), _
     New GlobalVariables.stPMBusCommand("IOUT_CAL_OFFSET", _
                                CInt(SierraPMBusCommands.IOUT_CAL_OFFSET), _
                                2, _
                                "RW_2", _
                                True, _
                                0.25, _
                                0, _
                                15.75, _
                                -16, _
                                2, _
                                "A", _
                                "Linear Format", _
                                "", _
                                "loop", _
                                "The IOUT_CAL_OFFSET command is used to null out any offsets in the current, in Amps (Literal Format), sensing the output current. The output current, in Amps, is calculated from the equation: Iout = I * 2^N, where: 	I is a 11-bit signed binary integer (iout_cal_offset_pmb[10:0]); and 	N is a 5-bit signed binary integer (iout_cal_offset_pmb[15:11]) Internal OTP Format: lpX_ioffset_ps0[6:0] Active high, offset current adjust.  LSB Step-size: 250.0mA  Data Format: S4.2   Range: -16.00 Amps (-64) to 15.75 Amps (63) lpX_ioffset_ps0[6] = MSB  lpX_ioffset_ps0[0] = LSB     Read exponent = -2 (fixed)."), _
     New GlobalVariables.stPMBusCommand("VOUT_OV_FAULT_LIMIT", _
                                CInt(SierraPMBusCommands.VOUT_OV_FAULT_LIMIT), _
                                2, _
                                "RW_2", _
                                False, _
                                1.0, _
                                1.2, _
                                3.45, _
                                1.2, _
                                0, _
                                "V", _
                                "Varies", _
                                "", _
                                "loop", _
                                "The VOUT_OV_FAULT_LIMIT command sets the value of the average sensed output voltage, in Volts (Literal Format) that causes an over-voltage fault. The output voltage, in Volts, is calculated from the equation: Vout = V * 2^N, where: 	V is a 11-bit signed binary integer (vout_ov_fault_limit[10:0]); and 	N is a 5-bit signed binary integer (vout_ov_fault_limit[15:11]) Internal OTP Format: lpX_oovp_fixed_thr[2:0] Fixed OOVP Window Comparator Threshold  Supported Thresholds - higher precision bits truncated 1.2V 1.5V 1.8V 2.1V 2.4V 2.8V 3.1V 3.45V  Read exponent = -8 (fixed)."), _
     New GlobalVariables.stPMBusCommand("VOUT_OV_FAULT_RESPONSE", _
                                CInt(SierraPMBusCommands.VOUT_OV_FAULT_RESPONSE), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Varies", _
                                "", _
                                "global", _
                                "The VOUT_OV_FAULT_RESPONSE command sets the response type to an output over-voltage fault.  Valid values: b00_xxx_xxx = no shutdown b10_000_000 = latched shutdown b10_111_001 = hiccup shutdown  Invalid values will trigger an outofrange_pmb2lo1 fault.  Internal OTP Format: hiccup_shutdown_mask[7], shutdown_mask[7] "), _
     New GlobalVariables.stPMBusCommand("VOUT_UV_FAULT_LIMIT", _
                                CInt(SierraPMBusCommands.VOUT_UV_FAULT_LIMIT), _
                                2, _
                                "RW_2", _
                                False, _
                                0.1, _
                                0.1, _
                                0.8, _
                                0.1, _
                                0, _
                                "V", _
                                "Varies", _
                                "", _
                                "loop", _
                                "The VOUT_UV_FAULT_LIMIT command sets the value of the average sensed output voltage, in Volts (Literal Format), that causes an under-voltage fault. The output voltage, in Volts, is calculated from the equation: Vout = V * 2^N, where: 	V is a 11-bit signed binary integer (vout_uv_fault_limit[10:0]); and 	N is a 5-bit signed binary integer (vout_uv_fault_limit[15:11]) Internal OTP Format: lpX_ouvp_fixed_thr[2:0] OUVP Window Comparator Threshold  Read exponent = -8 (fixed)."), _
     New GlobalVariables.stPMBusCommand("VOUT_UV_FAULT_RESPONSE", _
                                CInt(SierraPMBusCommands.VOUT_UV_FAULT_RESPONSE), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Varies", _
                                "", _
                                "global", _
                                "The VOUT_UV_FAULT_RESPONSE command sets the response type to an output under-voltage fault. Valid values: 	b00_xxx_xxx = no shutdown 	b10_000_000 = latched shutdown 	b10_111_001 = hiccup shutdown Invalid values will trigger an outofrange_pmb2lo1 fault. Internal OTP Format: hiccup_shutdown_mask[8], shutdown_mask[8] "), _
     New GlobalVariables.stPMBusCommand("IOUT_OC_FAULT_LIMIT", _
                                CInt(SierraPMBusCommands.IOUT_OC_FAULT_LIMIT), _
                                2, _
                                "RW_2", _
                                False, _
                                1.0, _
                                0, _
                                1023, _
                                0, _
                                0, _
                                "A", _
                                "Linear Format", _
                                "", _
                                "loop", _
                                "The IOUT_OC_FAULT_LIMIT command sets the value of the averaged sensed total output current, in Amps (Literal Format), that causes an over-current fault. The output current, in Amps, is calculated from the equation: Iout = I * 2^N, where: I is a 11-bit signed binary integer (iout_oc_fault_limit[10:0]); and N is a 5-bit signed binary integer (iout_oc_fault_limit[15:11])  Internal OTP Format: lpX_ocp_itot_fsw_ps0[9:0] Average current detect fault threshold. LSB Step-size: 1.00A Data Format: U10.0 Range: 0Amps (0) to 1023 Amps (1023)     lpX_ocp_itot_fsw_ps0[9] = MSB      lpX_ocp_itot_fsw_ps0[0] = LSB  Read exponent = 0 (fixed)."), _
     New GlobalVariables.stPMBusCommand("IOUT_OC_FAULT_RESPONSE", _
                                CInt(SierraPMBusCommands.IOUT_OC_FAULT_RESPONSE), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Varies", _
                                "", _
                                "global", _
                                "The IOUT_OC _FAULT_RESPONSE command sets the response type to an over-voltage fault.  Valid values: b00_XXX_XXX = no shutdown b11_000_000 = latched shutdown b11_111_001 = hiccup shutdown  Invalid values will trigger an outofrange_pmb2lo1 fault.  Internal OTP Format: hiccup_shutdown_mask[4], shutdown_mask[4] "), _
     New GlobalVariables.stPMBusCommand("IOUT_OC_WARN_LIMIT", _
                                CInt(SierraPMBusCommands.IOUT_OC_WARN_LIMIT), _
                                2, _
                                "RW_2", _
                                False, _
                                1.0, _
                                0, _
                                1023, _
                                0, _
                                0, _
                                "A", _
                                "Linear Format", _
                                "", _
                                "loop", _
                                "The IOUT_OC_WARN_LIMIT command sets the value of the averaged sensed total output current, in Amps (Literal Format), that causes an over-current warning The output current, in Amps, is calculated from the equation: Iout = I * 2^N, where: I is a 11-bit signed binary integer (iout_oc_warn_limit[10:0]); and N is a 5-bit signed binary integer (iout_oc_warn_limit[15:11])  Internal OTP Format: lpX_ocp_itot_warn_ps0[9:0] Average current detect fault threshold. LSB Step-size: 1.00A Data Format: U10.0 Range: 0Amps (0) to 1023 Amps (1023)     lpX_ocp_itot_warn_ps0[9] = MSB      lpX_ocp_itot_warn_ps0[0] = LSB  Read exponent = 0 (fixed)."), _
     New GlobalVariables.stPMBusCommand("OT_FAULT_LIMIT", _
                                CInt(SierraPMBusCommands.OT_FAULT_LIMIT), _
                                2, _
                                "RW_2", _
                                False, _
                                1.0, _
                                0, _
                                255, _
                                0, _
                                0, _
                                "C", _
                                "Linear Format", _
                                "", _
                                "loop", _
                                "The  OT_FAULT_LIMIT command sets the value of the external sense temperature, in °C (Literal Format), that causes an over-temperature fault. The temperature, in (C, is calculated from the equation: Tempearture = TEMP * 2^N, where: 	TEMP is a 11-bit signed binary integer (ot_fault_limit[10:0]); and 	N is a 5-bit signed binary integer (ot_fault_limit[15:11]) Internal OTP Format: lpX_temp_shut_thr[7:0] External Temperature Shutdown Fault Threshold LSB Step-size:1.0(C Data Format: U8.0 Range: 0(C (0) to 255(C (255)     lpX_temp_shut_thr[7] = MSB      lpX_temp_shut_thr[0] = LSB  Read exponent = 0 (fixed)."), _
     New GlobalVariables.stPMBusCommand("OT_FAULT_RESPONSE", _
                                CInt(SierraPMBusCommands.OT_FAULT_RESPONSE), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Varies", _
                                "", _
                                "global", _
                                "The OT_FAULT_RESPONSE command instructs the device on what action to take in response to an over temperature fault  Valid values: b00_xxx_xxx = no shutdown b10_000_000 = latched shutdown b10_111_001 = hiccup shutdown Invalid values will trigger an outofrange_pmb2lo1 fault. Internal OTP Format: hiccup_shutdown_mask[1], shutdown_mask[1] "), _
     New GlobalVariables.stPMBusCommand("OT_WARN_LIMIT", _
                                CInt(SierraPMBusCommands.OT_WARN_LIMIT), _
                                2, _
                                "RW_2", _
                                False, _
                                1.0, _
                                0, _
                                255, _
                                0, _
                                0, _
                                "C", _
                                "Linear Format", _
                                "", _
                                "loop", _
                                "The  OT_WARN_LIMIT command sets the value of the external sense temperature, in °C (Literal Format),  that causes an over-temperature warning.  The temperature, in °C, is calculated from the equation:  Tempearture = TEMP * 2^N  Where:  TEMP is a 11-bit signed binary integer (ot_warn_limit[10:0]); and N is a 5-bit signed binary integer (ot_warn_limit[15:11])  Internal OTP Format: lpX_tmax[7:0] External Temperature Shutdown Fault Threshold LSB Step-size:1.0(C Data Format: U8.0 Range: 0(C (0) to 255(C (255)     lpX_tmax[7] = MSB      lpX_tmax[0] = LSB  Read exponent = 0 (fixed)."), _
     New GlobalVariables.stPMBusCommand("VIN_OV_FAULT_LIMIT", _
                                CInt(SierraPMBusCommands.VIN_OV_FAULT_LIMIT), _
                                2, _
                                "RW_2", _
                                False, _
                                0.5, _
                                0, _
                                31.5, _
                                0, _
                                1, _
                                "V", _
                                "Linear Format", _
                                "", _
                                "loop", _
                                "The VIN_OV_FAULT_LIMIT command sets the value of the measured input voltage, in Volts (Literal Format) that causes an input over-voltage fault. The input voltage, in Volts, is calculated from the equation: VIN = V * 2^N, where: 	V is a 11-bit signed binary integer (vin_ov_fault_limit[10:0]); and 	N is a 5-bit signed binary integer (vin_ov_fault_limit[15:11]) Internal OTP Format:lpX_vin_iovp_thr[5:0] IOVP Threshold Voltage  LSB Step-size:500.0mV  Data Format: U5.1   Range: 0V (0) to 31.5V (63)   Read exponent = -1 (fixed)."), _
     New GlobalVariables.stPMBusCommand("VIN_OV_FAULT_RESPONSE", _
                                CInt(SierraPMBusCommands.VIN_OV_FAULT_RESPONSE), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Varies", _
                                "", _
                                "global", _
                                "The VIN_OV_FAULT_RESPONSE command sets the response type to an input over-voltage fault. Valid values: b00_xxx_xxx = no shutdown b10_000_000 = latched shutdown b10_111_001 = hiccup shutdown Invalid values will trigger an outofrange_pmb2lo1 fault. Internal OTP Format: hiccup_shutdown_mask[13], shutdown_mask[13]"), _
     New GlobalVariables.stPMBusCommand("VIN_UV_FAULT_LIMIT", _
                                CInt(SierraPMBusCommands.VIN_UV_FAULT_LIMIT), _
                                2, _
                                "R_2", _
                                False, _
                                0.25, _
                                0, _
                                15.75, _
                                0, _
                                2, _
                                "V", _
                                "Linear Format", _
                                "", _
                                "loop", _
                                "The VIN_UV_FAULT_LIMIT command sets the value of the measured input voltage, in Volts (Literal Format), that causes an input under-voltage fault. The input voltage, in Volts, is calculated from the equation: VIN = V * 2^N, where: 	V is a 11-bit signed binary integer (vin_uv_fault_limit[10:0]); and 	N is a 5-bit signed binary integer (vin_uv_fault_limit[15:11]) Internal OTP Format:lpX_vin_iuvp_thr[5:0] IUVP Threshold Voltage  LSB Step-size:250.0mV  Data Format: U4.2   Range: 0V (0) to 15.75V (63)   Read exponent = -2 (fixed)."), _
     New GlobalVariables.stPMBusCommand("VIN_UV_FAULT_RESPONSE", _
                                CInt(SierraPMBusCommands.VIN_UV_FAULT_RESPONSE), _
                                1, _
                                "R_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Varies", _
                                "", _
                                "global", _
                                "The VIN_UV_FAULT_RESPONSE command sets the response type to an input under-voltage fault. Valid values: b00_xxx_xxx = no shutdown b10_000_000 = latched shutdown b10_111_001 = hiccup shutdown Invalid values will trigger an outofrange_pmb2lo1 fault. Internal OTP Format: hiccup_shutdown_mask[0], shutdown_mask[0]"), _
     New GlobalVariables.stPMBusCommand("IIN_OC_WARN_LIMIT", _
                                CInt(SierraPMBusCommands.IIN_OC_WARN_LIMIT), _
                                2, _
                                "RW_2", _
                                False, _
                                0.5, _
                                0, _
                                127.5, _
                                0, _
                                1, _
                                "A", _
                                "Linear Format", _
                                "", _
                                "global", _
                                "The IIN_OC_WARN_LIMIT command sets the value of the averaged sensed total output current, in Amps (Literal Format), that causes an over-current warning The output current, in Amps, is calculated from the equation: Iout = I * 2^N, where: I is a 11-bit signed binary integer (iin_oc_warn_limit[10:0]); and N is a 5-bit signed binary integer (iin_oc_warn_limit[15:11])  Internal OTP Format: lpd_iin_iocp_thr[7:0] Average current detect fault threshold. LSB Step-size: 0.5A Data Format: U7.1 Range: 0 Amps (0) to 127.5 Amps (255)     lpd_iin_iocp_thr[7] = MSB      lpd_iin_iocp_thr[0] = LSB  Read exponent = -1 (fixed)."), _
     New GlobalVariables.stPMBusCommand("TON_DELAY", _
                                CInt(SierraPMBusCommands.TON_DELAY), _
                                2, _
                                "RW_2", _
                                False, _
                                0, _
                                0, _
                                89.6, _
                                0, _
                                0, _
                                "ms", _
                                "Varies", _
                                "", _
                                "loop", _
                                "The TON_DELAY command sets the time, in msec (Literal Format), from when a start condition is received until the output voltage starts to rise. The turn-on delay, in mSec, is calculated from the equation: TON_DELAY = DELAY * 2^N, where: 	DELAY is a 11-bit signed binary integer (ton_delay[10:0]); and 	N is a 5-bit signed binary integer (ton_delay[15:11]) Internal OTP Format: lpX_ton_delay[4:0] Data Format: U5.0 Index (3-Bit EXP, 2-Bit Mantissa) Start voltage ramp turn-on propagation delay.  LSB = multiple, 0.2msec + per count Data Format: Special - U5.0 Index Range: 0msec (0) to 89.6msec (31) Values greater than 89.6ms are clamped.  No range detection. Read exponent = -3 (fixed).   0 -> ton_delay (computed) 0.0 us  1 -> ton_delay (computed) 200.0 us  2 -> ton_delay (computed) 400.0 us  3 -> ton_delay (computed) 600.0 us  4 -> ton_delay (computed) 800.0 us  5 -> ton_delay (computed) 1000.0 us  6 -> ton_delay (computed) 1200.0 us  7 -> ton_delay (computed) 1400.0 us  8 -> ton_delay (computed) 1600.0 us  9 -> ton_delay (computed) 2000.0 us 10 -> ton_delay (computed) 2400.0 us 11 -> ton_delay (computed) 2800.0 us 12 -> ton_delay (computed) 3200.0 us 13 -> ton_delay (computed) 4000.0 us 14 -> ton_delay (computed) 4800.0 us 15 -> ton_delay (computed) 5600.0 us 16 -> ton_delay (computed) 6400.0 us 17 -> ton_delay (computed) 8000.0 us 18 -> ton_delay (computed) 9600.0 us 19 -> ton_delay (computed) 11200.0 us 20 -> ton_delay (computed) 12800.0 us 21 -> ton_delay (computed) 16000.0 us 22 -> ton_delay (computed) 19200.0 us 23 -> ton_delay (computed) 22400.0 us 24 -> ton_delay (computed) 25600.0 us 25 -> ton_delay (computed) 32000.0 us 26 -> ton_delay (computed) 38400.0 us 27 -> ton_delay (computed) 44800.0 us 28 -> ton_delay (computed) 51200.0 us 29 -> ton_delay (computed) 64000.0 us 30 -> ton_delay (computed) 76800.0 us 31 -> ton_delay (computed) 89600.0 us 21 -> ton_delay (computed) 16000.000 us 22 -> ton_delay (computed) 19200.000 us 23 -> ton_delay (computed) 22400.000 us 24 -> ton_delay (computed) 25600.000 us 25 -> ton_delay (computed) 32000.000 us 26 -> ton_delay (computed) 38400.000 us 27 -> ton_delay (computed) 44800.000 us 28 -> ton_delay (computed) 51200.000 us 29 -> ton_delay (computed) 64000.000 us 30 -> ton_delay (computed) 76800.000 us 31 -> ton_delay (computed) 89600.000 us "), _
     New GlobalVariables.stPMBusCommand("STATUS_BYTE", _
                                CInt(SierraPMBusCommands.STATUS_BYTE), _
                                1, _
                                "R_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Status Byte", _
                                "", _
                                "loop", _
                                "The STATUS_BYTE command returns one byte of information with a summary of the most critical faults.     status_byte[7] = 0    status_byte[6] = This bit is asserted if the unit is not providing power to the output.    status_byte[5] = An OOVP fault has occurred.    status_byte[4] = An OCP fault has occurred.    status_byte[3] = An IUVP fault has occurred.    status_byte[2] = A temperature fault or warning has occurred.    status_byte[1] = A communication, memory, or logic fault has occurred.    status_byte[0] = A fault or warning not listed in bits[7:1] has occurred."), _
     New GlobalVariables.stPMBusCommand("STATUS_WORD", _
                                CInt(SierraPMBusCommands.STATUS_WORD), _
                                2, _
                                "R_2", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Status Word", _
                                "", _
                                "loop", _
                                "The STATUS_WORD command returns two bytes of information with a summary of the units fault condition. High Byte    status_word[15] = An output voltage fault or warning has occurred.    status_word[14] = An output current fault or warning has occurred.    status_word[13] = An input voltage fault or warning has occurred.    status_word[12] = A manufacturer specific fault has occurred.    status_word[11] = The POWER_GOOD signal, if present, is negated.    status_word[10] = 0    status_word[9] = 0     status_word[8] = 0 Low Byte    status_word[7] = 0    status_word[6] = This bit is asserted if the unit is not providing power to the output.    status_word[5] = An OOVP fault has occurred.    status_word[4] = An OCP fault has occurred.    status_word[3] = An IUVP fault has occurred.    status_word[2] = A temperature fault has occurred.    status_word[1] = A communication, memory, or logic fault has occurred.    status_word[0] = A fault or warning not listed in bits[7:1] has occurred."), _
     New GlobalVariables.stPMBusCommand("STATUS_VOUT", _
                                CInt(SierraPMBusCommands.STATUS_VOUT), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Status Byte", _
                                "", _
                                "loop", _
                                "The STATUS_VOUT commands returns one byte with the contents as follows:    status_vout[7] = Vout Over-voltage Fault.    status_vout[6] = 0    status_vout[5] = 0    status_vout[4] = Vout Under-voltage Fault..    status_vout[3] = VOUT_MAX warning (An attempt has been made to set the output voltage to value higher than allowed).    status_vout[2] = 0    status_vout[1] = 0    status_vout[0] = 0"), _
     New GlobalVariables.stPMBusCommand("STATUS_IOUT", _
                                CInt(SierraPMBusCommands.STATUS_IOUT), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Status Byte", _
                                "", _
                                "loop", _
                                "The STATUS_IOUT commands returns one byte with the contents as follows:    status_iout[7] = IOUT Over-current Fault    status_iout[6] = 0    status_iout[5] =  IOUT_OC_WARNING [Output OverCurrent Warning]    status_iout[4] = 0    status_iout[3] = Current Share Fault [Phase current imbalance > set limit of 2A-10A]    status_iout[2] = 0    status_iout[1] = 0    status_iout[0] = 0"), _
     New GlobalVariables.stPMBusCommand("STATUS_INPUT", _
                                CInt(SierraPMBusCommands.STATUS_INPUT), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Status Byte", _
                                "", _
                                "loop", _
                                "The STATUS_INPUT commands returns one byte with the contents as follows:    status_input[7] = IOVP Fault    status_input[6] = 0    status_input[5] = 0    status_input[4] = IUVP Fault    status_input[3] = 0    status_input[2] = 0    status_input[1] = IIN_OC_WARNING [Input Overcurrent Warning]    status_input[0] = 0"), _
     New GlobalVariables.stPMBusCommand("STATUS_TEMPERATURE", _
                                CInt(SierraPMBusCommands.STATUS_TEMPERATURE), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Status Byte", _
                                "", _
                                "loop", _
                                "The STATUS_TEMPERATURE commands returns one byte with the contents as follows:    status_temperature[7] = Over Temperature  Fault    status_temperature[6] = Over Temperature  Warning.    status_temperature[5] = 0    status_temperature[4] = 0    status_temperature[3] = 0 - Reserved    status_temperature[2] = 0 - Reserved    status_temperature[1] = 0 - Reserved    status_temperature[0] = 0 - Reserved."), _
     New GlobalVariables.stPMBusCommand("STATUS_CML", _
                                CInt(SierraPMBusCommands.STATUS_CML), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Status Byte", _
                                "", _
                                "loop", _
                                "The STATUS_CML commands returns one byte with the contents as follows:    status_cml[7] = Invalid or Unsupported Command Received.    status_cml[6] = Range error on data.    status_cml[5] = Packet error check fault detected.    status_cml[4] = Memory Fault Detected – CRC or OTP fault    status_cml[3] = 0    status_cml[2] = 0 - Reserved    status_cml[1] = OTP busy, password fault, BFD fault, or upload/download in progress while I2C attempted wr/rd    status_cml[0] = 0"), _
     New GlobalVariables.stPMBusCommand("STATUS_OTHER", _
                                CInt(SierraPMBusCommands.STATUS_OTHER), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Status Bits", _
                                "", _
                                "loop", _
                                "The STATUS_OTHER commands returns one byte with the contents as follows:    status_other[7] = 0    status_other[6] = 0    status_other[5] = 0    status_other[4] = 0    status_other[3] = 0    status_other[2] = 0    status_other[1] = 0    status_other[0] = First To Assert SMBALERT#"), _
     New GlobalVariables.stPMBusCommand("STATUS_MFR_SPECIFIC", _
                                CInt(SierraPMBusCommands.STATUS_MFR_SPECIFIC), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Status Byte", _
                                "", _
                                "loop", _
                                "The STATUS_MFR_SPECIFIC commands returns one byte with the contents as follows:    status_mfr_specific[7] = 0    status_mfr_specific[6] = 0    status_mfr_specific[5] = 0    status_mfr_specific[4] = 0    status_mfr_specific[3] = 0    status_mfr_specific[2] = 0    status_mfr_specific[1] = Driver Fault    status_mfr_specific[0] = 0"), _
     New GlobalVariables.stPMBusCommand("READ_VIN", _
                                CInt(SierraPMBusCommands.READ_VIN), _
                                2, _
                                "R_2", _
                                False, _
                                0.0625, _
                                0, _
                                31.9375, _
                                0, _
                                3, _
                                "V", _
                                "Linear Format", _
                                "", _
                                "global", _
                                "The READ_VIN command returns the input voltage in Volts (Literal Format)  The input voltage, in Volts, is calculated from the equation: VIN = V * 2^N, where: 	V is a 11-bit signed binary integer (read_vin[10:0]); and 	N is a 5-bit signed binary integer (read_vin[15:11])  Internal Register Format: lp3_vin_lpf[8:0] VIN monitor voltage.  LSB = 62.5mV Data Format: U5.4 Range: 0.000V (0) to 31.9375V (511)  Read exponent = -4 (fixed)."), _
     New GlobalVariables.stPMBusCommand("READ_IIN", _
                                CInt(SierraPMBusCommands.READ_IIN), _
                                2, _
                                "R_2", _
                                False, _
                                0.0625, _
                                0, _
                                127.9375, _
                                0, _
                                3, _
                                "A", _
                                "Linear Format", _
                                "", _
                                "global", _
                                "The READ_IIN command returns the input current in Amps (Literal Format)  The input current, in Amps, is calculated from the equation: VIN = V * 2^N, where: 	V is a 11-bit signed binary integer (read_vin[10:0]); and 	N is a 5-bit signed binary integer (read_vin[15:11])  Internal Register Format: lp3_iin_blkavg[10:0] VIN monitor voltage.  LSB = 62.5mA Data Format: U7.4 Range: 0.000A (0) to 127.9375A (2047)  Read exponent = -4 (fixed)."), _
     New GlobalVariables.stPMBusCommand("READ_VOUT", _
                                CInt(SierraPMBusCommands.READ_VOUT), _
                                2, _
                                "R_2", _
                                False, _
                                0.005, _
                                0.245, _
                                1.52, _
                                0.25, _
                                3, _
                                "V", _
                                "VID Table", _
                                "", _
                                "loop", _
                                "The READ_VOUT command returns the actual measured output voltage in the same format as set by the VOUT_MODE command (VID format). Internal Register Format: lpX_sv_outp_volt[7:0] VOUT monitor voltage.  LSB = 5.0mV (VR12) LSB = 10.0mV (VR12.5) Data Format: U8.0 Range: 250mV (1) to 1520mV (255) (VR12) Range: 500mV (1) to 3040mV (255) (VR12.5)  "), _
     New GlobalVariables.stPMBusCommand("READ_IOUT", _
                                CInt(SierraPMBusCommands.READ_IOUT), _
                                2, _
                                "R_2", _
                                False, _
                                1, _
                                0, _
                                1023, _
                                -1024, _
                                0, _
                                "A", _
                                "Linear Format", _
                                "", _
                                "loop", _
                                "The READ_IOUT command returns the average total output current in Amps (Literal Format)  The output current, in Amps, is calculated from the equation: Iout = I * 2^N, where: 	I is a 11-bit signed binary integer (read_iout[10:0]); and 	N is a 5-bit signed binary integer (read_iout[15:11]) Internal Register Format: lpX_iout_blkavg[14:4] IOUT average sensed total current LSB = 1A Data Format: S10.0 Range: -1024.0A (-1024) to +1023A (1023)  Read exponent = 0 (fixed)."), _
     New GlobalVariables.stPMBusCommand("READ_TEMPERATURE_1", _
                                CInt(SierraPMBusCommands.READ_TEMPERATURE_1), _
                                2, _
                                "R_2", _
                                True, _
                                1, _
                                0, _
                                255, _
                                -256, _
                                0, _
                                "C", _
                                "Linear Format", _
                                "", _
                                "loop", _
                                "The READ_TEMPERATURE_1 command returns the temperature in °C (Literal Format) of the external sense element. The external temperature, in °C, is calculated from the equation: Temperature1 = TEMP1 * 2^N, where: TEMP1 is a 11-bit signed binary integer (read_temperature1[10:0]); and N is a 5-bit signed binary integer (read_temperature1[15:11])  Internal Register Format: lpX_temp[11:3]] External controller temperature LSB = 1°C Data Format: S8.0 Range: -256°C (-256) to 255°C (255)  Read exponent = 0 (fixed)."), _
     New GlobalVariables.stPMBusCommand("READ_DUTY_CYCLE", _
                                CInt(SierraPMBusCommands.READ_DUTY_CYCLE), _
                                2, _
                                "R_2", _
                                True, _
                                0.048828125, _
                                0, _
                                99.95117, _
                                0, _
                                3, _
                                "%", _
                                "Linear Format", _
                                "", _
                                "loop", _
                                "The READ_DUTY_CYCLE command returns the duty cycle of controller in % (Literal Format) The duty cycle, in %, is calculated from the equation: READ_DUTY_CYCLE = M * 2^N, where: 	M is a 11-bit signed binary integer (read_temperature2[10:0]); and 	N is a 5-bit signed binary integer (read_temperature2[15:11]) Internal Register Format: lpX_duty_avg[11:1] External controller temperature LSB = 1/2048 Data Format: U0.11 Range: 0…2046/2047  Read exponent = -3 (fixed)."), _
     New GlobalVariables.stPMBusCommand("READ_POUT", _
                                CInt(SierraPMBusCommands.READ_POUT), _
                                2, _
                                "R_2", _
                                False, _
                                0.5, _
                                0, _
                                511.5, _
                                0, _
                                1, _
                                "W", _
                                "Linear Format", _
                                "", _
                                "loop", _
                                "The READ_POUT command returns the power being delivered to the load in Watts (Literal Format). The output power is calculated from the equation: POUT = P * 2^N, where: 	P is a 11-bit signed binary integer (read_pout[10:0]); and 	N is a 5-bit signed binary integer (read_pout[15:11])  Internal Register Format: lpX_pout_fsw[13:0] Pout Telemetry Output LSB = 31.25mW Data Format: U10.5 Range: 0.0W (0) to 1023.96875W   Read exponent = 0 (fixed)."), _
     New GlobalVariables.stPMBusCommand("READ_PIN", _
                                CInt(SierraPMBusCommands.READ_PIN), _
                                2, _
                                "R_2", _
                                False, _
                                2, _
                                0, _
                                2046, _
                                0, _
                                0, _
                                "W", _
                                "Linear Format", _
                                "", _
                                "global", _
                                "The READ_PIN command returns the power being delivered to the power stage in Watts (Literal Format). The output power is calculated from the equation: PIN = P * 2^N, where: 	P is a 11-bit signed binary integer (read_pin[10:0]); and 	N is a 5-bit signed binary integer (read_pin[15:11])  Internal Register Format:pin_pmbus[13:0] Pin Telemetry Output LSB = 40mW Data Format: U16.+2 Range: 0.0W (0) to 655.32W (16383)  Read exponent = 0 (fixed)."), _
     New GlobalVariables.stPMBusCommand("PMBUS_REVISION", _
                                CInt(SierraPMBusCommands.PMBUS_REVISION), _
                                1, _
                                "R_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "CommonTxt", _
                                "", _
                                "global", _
                                "The PMBUS_REVISION command stores or reads the revision of the PMBus to which the device is compliant.  Part I Revision pmbus_revision[7:5] = b0001 (rev 1.1)  Part II Revision pmbus_revision[4:0] = b0001 (rev 1.1)"), _
     New GlobalVariables.stPMBusCommand("MFR_ID", _
                                CInt(SierraPMBusCommands.MFR_ID), _
                                2, _
                                "BRW", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "CommonTxt", _
                                "", _
                                "global", _
                                "The MFR_ID command loads the unit with ASCII characters that contain the manufacturer’s ID."), _
     New GlobalVariables.stPMBusCommand("MFR_MODEL", _
                                CInt(SierraPMBusCommands.MFR_MODEL), _
                                5, _
                                "BRW", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "CommonTxt", _
                                "", _
                                "global", _
                                "The MFR_MODEL command loads the unit with ASCII characters that contain the manufacturer’s model number."), _
     New GlobalVariables.stPMBusCommand("MFR_REVISION", _
                                CInt(SierraPMBusCommands.MFR_REVISION), _
                                1, _
                                "BRW", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "CommonTxt", _
                                "", _
                                "global", _
                                "The MFR_REVISION command loads the unit with ASCII characters that contain the manufacturer’s revision number."), _
     New GlobalVariables.stPMBusCommand("MFR_LOCATION", _
                                CInt(SierraPMBusCommands.MFR_LOCATION), _
                                1, _
                                "BRW", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "CommonTxt", _
                                "", _
                                "global", _
                                "The MFR_LOCATION command loads the unit with ASCII characters that identify the facility that manufactured the unit."), _
     New GlobalVariables.stPMBusCommand("MFR_DATE", _
                                CInt(SierraPMBusCommands.MFR_DATE), _
                                4, _
                                "BRW", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "CommonTxt", _
                                "", _
                                "global", _
                                "The MFR_DATE command loads the unit with a time-stamp that identify the units date of manufacture."), _
     New GlobalVariables.stPMBusCommand("IC_DEVICE_ID", _
                                CInt(SierraPMBusCommands.IC_DEVICE_ID), _
                                2, _
                                "BR", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "read only", _
                                "", _
                                "global", _
                                "IC_DEVICE_ID - rev_reserved - spare_extra_trim5"), _
     New GlobalVariables.stPMBusCommand("IC_DEVICE_REV", _
                                CInt(SierraPMBusCommands.IC_DEVICE_REV), _
                                2, _
                                "BR", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "read only", _
                                "", _
                                "global", _
                                "IC_DEVICE_REV - hardwired -  ic_version"), _
     New GlobalVariables.stPMBusCommand("USER_DATA0", _
                                CInt(SierraPMBusCommands.USER_DATA0), _
                                2, _
                                "RW_2", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "TextBox", _
                                "", _
                                "loop", _
                                "user data0 - spare"), _
     New GlobalVariables.stPMBusCommand("USER_DATA1", _
                                CInt(SierraPMBusCommands.USER_DATA1), _
                                2, _
                                "RW_2", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "TextBox", _
                                "", _
                                "loop", _
                                "user data1 - spare"), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_00", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_00), _
                                2, _
                                "BRW", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "CommonTxt", _
                                "BRIRARA", _
                                "global", _
                                "The MFR_SPECIFIC_00 command loads the unit with manufacturer configuration number.     mfr_specific_00[15:0] = Configuration number, config_num[15:0]"), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_01", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_01), _
                                2, _
                                "BRW", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "CommonTxt", _
                                "BRIRARA", _
                                "global", _
                                "The MFR_SPECIFIC_01 command provides access control for configuration register writes, reg_password[15;0].  "), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_03", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_03), _
                                4, _
                                "BR", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "CommonTxt", _
                                "BRIRARA", _
                                "global", _
                                "The MFR_SPECIFIC_03 command contains the device serial number, in binary format, ic_serial[31:0]."), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_04", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_04), _
                                2, _
                                "R_2", _
                                False, _
                                0.00195, _
                                0, _
                                5.119141, _
                                0, _
                                3, _
                                "V", _
                                "Linear Format", _
                                "TORRITIX", _
                                "loop", _
                                "vout_telemetry ULINEAR-16 The MFR_SPECIFIC_04 command returns the output voltage in unsigned Linear-16 data format, fixed exponent n= -9 The output voltage is calculated from the equation: VOUT = P * 2^N, where:  P is a 16-bit unsigned binary integer(vout[15:0]); and  N is fixed at -9   Internal Register Format: vout_fsw[11:0]  Voltage Output LSB = 1.25mV Data Format: U11.1 Range: 0.0V (0) to 5.11875V (4095) "), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_05", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_05), _
                                1, _
                                "RW_1", _
                                False, _
                                5, _
                                0, _
                                635, _
                                -640, _
                                0, _
                                "mV", _
                                "Direct", _
                                "TORRITIX", _
                                "loop", _
                                "vout_trim[7:0] Trims VR output voltage.  Extends Vout limit range beyond VR12's 1.52V. Format is signed 2's complement, Units are volts. LSB resolution is 5mV. Default is 0. h80 = -640 mV h7F = 635 mV "), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_08", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_08), _
                                1, _
                                "RW_1", _
                                True, _
                                0, _
                                0, _
                                100, _
                                0, _
                                0, _
                                "percent", _
                                "Varies", _
                                "TORRITIX", _
                                "loop", _
                                "load line scaling The MFR_SPECIFIC_08 command sets the loadline scale.   x = modulo(loadline_scale[7:0],8) Scale(x) =  % of loadline 0 = 0% 1 = 20% 2 = 40% 3 = 50% 4 = 70% 5 = 85%  6 =  90% 7 =  100%"), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_10", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_10), _
                                2, _
                                "RW_2", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Varies", _
                                "TORRITIX", _
                                "loop", _
                                "iout trip event - MFR_SPECIFIC 10 command contains bits below { 1’b0, iout_acg_window[2:0], iout_alert_mask, imax_event_en, iout_alert_thresh[9:0]}"), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_11", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_11), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Control Bits", _
                                "BRIRARA", _
                                "loop", _
                                "pmbus status byte smbalert mask"), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_12", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_12), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Control Bits", _
                                "BRIRARA", _
                                "loop", _
                                "pmbus status cml smbalert mask"), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_13", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_13), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Control Bits", _
                                "BRIRARA", _
                                "loop", _
                                "pmbus status input smbalert mask"), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_14", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_14), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Control Bits", _
                                "BRIRARA", _
                                "loop", _
                                "pmbus status iout smbalert mask"), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_15", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_15), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Control Bits", _
                                "BRIRARA", _
                                "loop", _
                                "pmbus status mfr smbalert mask"), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_16", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_16), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Control Bits", _
                                "BRIRARA", _
                                "loop", _
                                "pmbus status other smbalert mask"), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_17", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_17), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Control Bits", _
                                "BRIRARA", _
                                "loop", _
                                "pmbus status temp smbalert mask"), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_18", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_18), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Control Bits", _
                                "BRIRARA", _
                                "loop", _
                                "pmbus status vout smbalert mask"), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_19", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_19), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Control Bits", _
                                "BRIRARA", _
                                "loop", _
                                "pmbus status word smbalert mask - upper byte only"), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_20", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_20), _
                                2, _
                                "RW_2", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Control Bits", _
                                "NVIDIA", _
                                "loop", _
                                "{manual offset, manual vid}"), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_38", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_38), _
                                2, _
                                "R_2", _
                                False, _
                                0.0019531, _
                                0, _
                                5.119141, _
                                0, _
                                3, _
                                "Volts", _
                                "Linear Format", _
                                "TORRITIX", _
                                "loop", _
                                "vout peak value - hilo marker read Reports the peak output voltage value in unsigned Linear-16 data format, fixed exponent n= -9. Units are Volts..  Resets upon read."), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_39", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_39), _
                                2, _
                                "R_2", _
                                False, _
                                0.0019531, _
                                0, _
                                5.119141, _
                                0, _
                                3, _
                                "Volts", _
                                "Linear Format", _
                                "TORRITIX", _
                                "loop", _
                                "vout low value - hilo marker read Reports the minimum output voltage value in unsigned Linear-16 data format, fixed exponent n= -9. Units are Volts..  Resets upon read."), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_40", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_40), _
                                2, _
                                "R_2", _
                                False, _
                                1, _
                                0, _
                                1023, _
                                0, _
                                0, _
                                "Amps", _
                                "Linear Format", _
                                "TORRITIX", _
                                "loop", _
                                "iout peak value - hilo marker Reports the peak output current.  Units are in amperes.  Resets upon read."), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_41", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_41), _
                                1, _
                                "RW_1", _
                                False, _
                                1, _
                                0, _
                                127, _
                                -128, _
                                0, _
                                "Amps", _
                                "Direct", _
                                "TORRITIX", _
                                "loop", _
                                "SVID iout offset 2's complement byte representing an offset to the Iout value in the VR's SVID address space - register 15h.  This offset value is applied to the actual current prior to ICC_MAX scaling."), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_42", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_42), _
                                1, _
                                "RW_1", _
                                True, _
                                1, _
                                0, _
                                127, _
                                -128, _
                                0, _
                                "Watts", _
                                "Direct", _
                                "TORRITIX", _
                                "loop", _
                                "SVID Input power offset 2's complement byte representing an offset to the Input Power value in the VR's SVID address space - register 1Bh.  This offset value is applied to the actual input power prior to scaling."), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_43", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_43), _
                                1, _
                                "R_1", _
                                True, _
                                1, _
                                0, _
                                4, _
                                0, _
                                0, _
                                "", _
                                "CommonTxt", _
                                "TORRITIX", _
                                "global", _
                                "Power stage vendor ID"), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_44", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_44), _
                                4, _
                                "BR", _
                                False, _
                                1, _
                                0, _
                                4, _
                                0, _
                                0, _
                                "", _
                                "CommonTxt", _
                                "TORRITIX", _
                                "loop", _
                                "peak iout with vout Register stores the peak Iout current value in real-time.  For every update of this register, the corresponding output voltage, Vout, at that moment in time is stored.  Both values are Linear-11 16-bit values. A read of this register produces the Iout peak followed by the corresponding Vout value.  mfr_specific_44[31:0] - Block Read 4 bytes mfr_specific_44[15:0] =  IOUT L11 mfr_specific_44[31:16] = VOUT L11  Sierra A11 JIRA Sierra-183 mfr_specific_44[31:16] = VOUT Linear is L16 with a fixed exp = -9.  A read resets register to 0") _
    }
    ''' <summary>
    ''' Computed once, during module initialization, with the LINQ Count extension over the array
    ''' above. VB initializes module fields in textual order, so moving this line above
    ''' SierraBPMBusCommandByCode would make Count run on Nothing and fail. The value does not
    ''' follow later changes to the array, because it is a plain public field that nothing here
    ''' recomputes. As written, both arrays hold 85 entries, with CAPABILITY in the first where the
    ''' second has PAGE, so this number also matches SierraBPMBusCommandByName. Adding an entry to
    ''' only one array breaks that match.
    ''' </summary>
    Public SierraBPMBusCommandCount As Integer = SierraBPMBusCommandByCode.Count

    ''' <summary>
    ''' Holds the same command set as SierraBPMBusCommandByCode, with PAGE in place of CAPABILITY,
    ''' but its entries are in ascending ordinal order of the name argument: CLEAR_FAULTS is first,
    ''' MFR_SPECIFIC_44 comes before ON_OFF_CONFIG, and WRITE_PROTECT is last. Each name appears
    ''' once in each array, yet the other arguments for a name are not always the same in both.
    ''' VIN_ON carries 0.25, 0, 15.75 and Linear Format in the first array but 1.0, 0, 0 and Status
    ''' Byte here, and the boolean for READ_DUTY_CYCLE is True there and False here. Editing an
    ''' entry leaves its counterpart in the other array unchanged, and new entries keep their place
    ''' in name order.
    ''' </summary>
    Public SierraBPMBusCommandByName() As GlobalVariables.stPMBusCommand = { _
    New GlobalVariables.stPMBusCommand("CLEAR_FAULTS", _
                                CInt(SierraPMBusCommands.CLEAR_FAULTS), _
                                0, _
                                "SEND_0", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Varies", _
                                "", _
                                "global", _
                                "This command is used to clear any fault bits that have been set. This commands clears all faults on any page"), _
     New GlobalVariables.stPMBusCommand("IC_DEVICE_ID", _
                                CInt(SierraPMBusCommands.IC_DEVICE_ID), _
                                2, _
                                "BR", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Control Bits", _
                                "", _
                                "global", _
                                "IC_DEVICE_ID - rev_reserved - spare_extra_trim5"), _
     New GlobalVariables.stPMBusCommand("IC_DEVICE_REV", _
                                CInt(SierraPMBusCommands.IC_DEVICE_REV), _
                                2, _
                                "BR", _
                                False, _
                                0.0019531, _
                                0, _
                                5.119141, _
                                0, _
                                3, _
                                "Volts", _
                                "Linear Format", _
                                "", _
                                "global", _
                                "IC_DEVICE_REV - hardwired -  ic_version"), _
     New GlobalVariables.stPMBusCommand("IIN_OC_WARN_LIMIT", _
                                CInt(SierraPMBusCommands.IIN_OC_WARN_LIMIT), _
                                2, _
                                "RW_2", _
                                False, _
                                0.5, _
                                0, _
                                127.5, _
                                0, _
                                1, _
                                "A", _
                                "Linear Format", _
                                "", _
                                "global", _
                                "The IIN_OC_WARN_LIMIT command sets the value of the averaged sensed total output current, in Amps (Literal Format), that causes an over-current warning The output current, in Amps, is calculated from the equation: Iout = I * 2^N, where: I is a 11-bit signed binary integer (iin_oc_warn_limit[10:0]); and N is a 5-bit signed binary integer (iin_oc_warn_limit[15:11])  Internal OTP Format: lpd_iin_iocp_thr[7:0] Average current detect fault threshold. LSB Step-size: 0.5A Data Format: U7.1 Range: 0 Amps (0) to 127.5 Amps (255)     lpd_iin_iocp_thr[7] = MSB      lpd_iin_iocp_thr[0] = LSB  Read exponent = -1 (fixed)."), _
     New GlobalVariables.stPMBusCommand("IOUT_CAL_OFFSET", _
                                CInt(SierraPMBusCommands.IOUT_CAL_OFFSET), _
                                2, _
                                "RW_2", _
                                True, _
                                0.25, _
                                0, _
                                15.75, _
                                -16, _
                                2, _
                                "A", _
                                "Linear Format", _
                                "", _
                                "loop", _
                                "The IOUT_CAL_OFFSET command is used to null out any offsets in the current, in Amps (Literal Format), sensing the output current. The output current, in Amps, is calculated from the equation: Iout = I * 2^N, where: 	I is a 11-bit signed binary integer (iout_cal_offset_pmb[10:0]); and 	N is a 5-bit signed binary integer (iout_cal_offset_pmb[15:11]) Internal OTP Format: lpX_ioffset_ps0[6:0] Active high, offset current adjust.  LSB Step-size: 250.0mA  Data Format: S4.2   Range: -16.00 Amps (-64) to 15.75 Amps (63) lpX_ioffset_ps0[6] = MSB  lpX_ioffset_ps0[0] = LSB     Read exponent = -2 (fixed)."), _
     New GlobalVariables.stPMBusCommand("IOUT_OC_FAULT_LIMIT", _
                                CInt(SierraPMBusCommands.IOUT_OC_FAULT_LIMIT), _
                                2, _
                                "RW_2", _
                                False, _
                                1.0, _
                                0, _
                                1023, _
                                0, _
                                0, _
                                "A", _
                                "Linear Format", _
                                "", _
                                "loop", _
                                "The IOUT_OC_FAULT_LIMIT command sets the value of the averaged sensed total output current, in Amps (Literal Format), that causes an over-current fault. The output current, in Amps, is calculated from the equation: Iout = I * 2^N, where: I is a 11-bit signed binary integer (iout_oc_fault_limit[10:0]); and N is a 5-bit signed binary integer (iout_oc_fault_limit[15:11])  Internal OTP Format: lpX_ocp_itot_fsw_ps0[9:0] Average current detect fault threshold. LSB Step-size: 1.00A Data Format: U10.0 Range: 0Amps (0) to 1023 Amps (1023)     lpX_ocp_itot_fsw_ps0[9] = MSB      lpX_ocp_itot_fsw_ps0[0] = LSB  Read exponent = 0 (fixed)."), _
     New GlobalVariables.stPMBusCommand("IOUT_OC_FAULT_RESPONSE", _
                                CInt(SierraPMBusCommands.IOUT_OC_FAULT_RESPONSE), _
                                1, _
                                "RW_1", _
                                False, _
                                0.0625, _
                                0, _
                                127.9375, _
                                0, _
                                3, _
                                "A", _
                                "Linear Format", _
                                "", _
                                "global", _
                                "The IOUT_OC _FAULT_RESPONSE command sets the response type to an over-voltage fault.  Valid values: b00_XXX_XXX = no shutdown b11_000_000 = latched shutdown b11_111_001 = hiccup shutdown  Invalid values will trigger an outofrange_pmb2lo1 fault.  Internal OTP Format: hiccup_shutdown_mask[4], shutdown_mask[4] "), _
     New GlobalVariables.stPMBusCommand("IOUT_OC_WARN_LIMIT", _
                                CInt(SierraPMBusCommands.IOUT_OC_WARN_LIMIT), _
                                2, _
                                "RW_2", _
                                False, _
                                1.0, _
                                0, _
                                1023, _
                                0, _
                                0, _
                                "A", _
                                "Linear Format", _
                                "", _
                                "loop", _
                                "The IOUT_OC_WARN_LIMIT command sets the value of the averaged sensed total output current, in Amps (Literal Format), that causes an over-current warning The output current, in Amps, is calculated from the equation: Iout = I * 2^N, where: I is a 11-bit signed binary integer (iout_oc_warn_limit[10:0]); and N is a 5-bit signed binary integer (iout_oc_warn_limit[15:11])  Internal OTP Format: lpX_ocp_itot_warn_ps0[9:0] Average current detect fault threshold. LSB Step-size: 1.00A Data Format: U10.0 Range: 0Amps (0) to 1023 Amps (1023)     lpX_ocp_itot_warn_ps0[9] = MSB      lpX_ocp_itot_warn_ps0[0] = LSB  Read exponent = 0 (fixed)."), _
     New GlobalVariables.stPMBusCommand("MAX_DUTY", _
                                CInt(SierraPMBusCommands.MAX_DUTY), _
                                2, _
                                "RW_2", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Status Word", _
                                "", _
                                "loop", _
                                "The MAX_DUTY command set the maximum duty cycle, in % (Literal Format), of the unit’s power conversion stage. Maximum duty cycle, in %, is calculated from the equation: MAX_DUTY = M * 2^N, where: 	M is a 11-bit signed binary integer (max_duty[10:0]); and 	N is a 5-bit signed binary integer (max_duty[15:11]) Internal OTP Format: lpX_duty_limit[7:0] Maximum duty cycle : Internal LSB = 6.25% (1/16) Range = 6.25 … 100% (16/16)  Read exponent  = -3 (fixed)."), _
     New GlobalVariables.stPMBusCommand("MFR_DATE", _
                                CInt(SierraPMBusCommands.MFR_DATE), _
                                4, _
                                "BRW", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Control Bits", _
                                "", _
                                "global", _
                                "The MFR_DATE command loads the unit with a time-stamp that identify the units date of manufacture."), _
     New GlobalVariables.stPMBusCommand("MFR_ID", _
                                CInt(SierraPMBusCommands.MFR_ID), _
                                2, _
                                "BRW", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Control Bits", _
                                "", _
                                "global", _
                                "The MFR_ID command loads the unit with ASCII characters that contain the manufacturer’s ID."), _
     New GlobalVariables.stPMBusCommand("MFR_LOCATION", _
                                CInt(SierraPMBusCommands.MFR_LOCATION), _
                                1, _
                                "BRW", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Control Bits", _
                                "", _
                                "global", _
                                "The MFR_LOCATION command loads the unit with ASCII characters that identify the facility that manufactured the unit."), _
     New GlobalVariables.stPMBusCommand("MFR_MODEL", _
                                CInt(SierraPMBusCommands.MFR_MODEL), _
                                5, _
                                "BRW", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Control Bits", _
                                "", _
                                "global", _
                                "The MFR_MODEL command loads the unit with ASCII characters that contain the manufacturer’s model number."), _
     New GlobalVariables.stPMBusCommand("MFR_REVISION", _
                                CInt(SierraPMBusCommands.MFR_REVISION), _
                                1, _
                                "BRW", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Control Bits", _
                                "", _
                                "global", _
                                "The MFR_REVISION command loads the unit with ASCII characters that contain the manufacturer’s revision number."), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_00", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_00), _
                                2, _
                                "BRW", _
                                False, _
                                1.0, _
                                0, _
                                127, _
                                -128, _
                                0, _
                                "Amps", _
                                "Direct", _
                                "BRIRARA", _
                                "global", _
                                "The MFR_SPECIFIC_00 command loads the unit with manufacturer configuration number.     mfr_specific_00[15:0] = Configuration number, config_num[15:0]"), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_01", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_01), _
                                2, _
                                "BRW", _
                                True, _
                                1.0, _
                                0, _
                                127, _
                                -128, _
                                0, _
                                "Watts", _
                                "Direct", _
                                "BRIRARA", _
                                "global", _
                                "The MFR_SPECIFIC_01 command provides access control for configuration register writes, reg_password[15;0].  "), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_03", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_03), _
                                4, _
                                "BR", _
                                False, _
                                1.0, _
                                0, _
                                4, _
                                0, _
                                0, _
                                "", _
                                "CommonTxt", _
                                "BRIRARA", _
                                "global", _
                                "The MFR_SPECIFIC_03 command contains the device serial number, in binary format, ic_serial[31:0]."), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_04", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_04), _
                                2, _
                                "R_2", _
                                False, _
                                0.00195, _
                                0, _
                                5.119141, _
                                0, _
                                0, _
                                "V", _
                                "Control Bits", _
                                "TORRITIX", _
                                "loop", _
                                "vout_telemetry ULINEAR-16 The MFR_SPECIFIC_04 command returns the output voltage in unsigned Linear-16 data format, fixed exponent n= -9 The output voltage is calculated from the equation: VOUT = P * 2^N, where:  P is a 16-bit unsigned binary integer(vout[15:0]); and  N is fixed at -9   Internal Register Format: vout_fsw[11:0]  Voltage Output LSB = 1.25mV Data Format: U11.1 Range: 0.0V (0) to 5.11875V (4095)"), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_05", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_05), _
                                1, _
                                "RW_1", _
                                True, _
                                5, _
                                0, _
                                635, _
                                -640, _
                                0, _
                                "mV", _
                                "Control Bits", _
                                "TORRITIX", _
                                "loop", _
                                "vout_trim[7:0] Trims VR output voltage.  Extends Vout limit range beyond VR12's 1.52V. Format is signed 2's complement, Units are volts. LSB resolution is 5mV. Default is 0. h80 = -640 mV h7F = 635 mV "), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_08", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_08), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                7, _
                                0, _
                                0, _
                                "", _
                                "Control Bits", _
                                "TORRITIX", _
                                "loop", _
                                "load line scaling The MFR_SPECIFIC_08 command sets the loadline scale.   x = modulo(loadline_scale[7:0],8) Scale(x) =  % of loadline 0 = 0% 1 = 20% 2 = 40% 3 = 50% 4 = 70% 5 = 85%  6 =  90% 7 =  100%"), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_10", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_10), _
                                2, _
                                "RW_2", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Control Bits", _
                                "TORRITIX", _
                                "loop", _
                                "LOOP 0 only"), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_11", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_11), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Control Bits", _
                                "BRIRARA", _
                                "loop", _
                                "pmbus status byte smbalert mask"), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_12", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_12), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Control Bits", _
                                "BRIRARA", _
                                "loop", _
                                "pmbus status cml smbalert mask"), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_13", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_13), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Control Bits", _
                                "BRIRARA", _
                                "loop", _
                                "pmbus status input smbalert mask"), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_14", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_14), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Control Bits", _
                                "BRIRARA", _
                                "loop", _
                                "pmbus status iout smbalert mask"), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_15", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_15), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Control Bits", _
                                "BRIRARA", _
                                "loop", _
                                "pmbus status mfr smbalert mask"), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_16", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_16), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Control Bits", _
                                "BRIRARA", _
                                "loop", _
                                "pmbus status other smbalert mask"), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_17", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_17), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Control Bits", _
                                "BRIRARA", _
                                "loop", _
                                "pmbus status temp smbalert mask"), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_18", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_18), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Control Bits", _
                                "BRIRARA", _
                                "loop", _
                                "pmbus status vout smbalert mask"), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_19", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_19), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Control Bits", _
                                "BRIRARA", _
                                "loop", _
                                "pmbus status word smbalert mask - upper byte only"), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_20", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_20), _
                                2, _
                                "RW_2", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Control Bits", _
                                "NVIDIA", _
                                "loop", _
                                "{manual offset, manual vid}"), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_38", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_38), _
                                2, _
                                "R_2", _
                                False, _
                                0.0019531, _
                                0, _
                                5.119141, _
                                0, _
                                0, _
                                "Volts", _
                                "read only", _
                                "TORRITIX", _
                                "loop", _
                                "vout peak value - hilo marker read Reports the peak output voltage value in unsigned Linear-16 data format, fixed exponent n= -9. Units are Volts..  Resets upon read."), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_39", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_39), _
                                2, _
                                "R_2", _
                                False, _
                                0.0019531, _
                                0, _
                                5.119141, _
                                0, _
                                0, _
                                "Volts", _
                                "read only", _
                                "TORRITIX", _
                                "loop", _
                                "vout low value - hilo marker read Reports the minimum output voltage value in unsigned Linear-16 data format, fixed exponent n= -9. Units are Volts..  Resets upon read."), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_40", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_40), _
                                2, _
                                "R_2", _
                                False, _
                                1.0, _
                                0, _
                                1023, _
                                0, _
                                0, _
                                "Amps", _
                                "read only", _
                                "TORRITIX", _
                                "loop", _
                                "iout peak value - hilo marker Reports the peak output current.  Units are in amperes.  Resets upon read."), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_41", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_41), _
                                1, _
                                "RW_1", _
                                True, _
                                1.0, _
                                0, _
                                127, _
                                -128, _
                                0, _
                                "Amps", _
                                "Control Bits", _
                                "TORRITIX", _
                                "loop", _
                                "SVID iout offset 2's complement byte representing an offset to the Iout value in the VR's SVID address space - register 15h.  This offset value is applied to the actual current prior to ICC_MAX scaling."), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_42", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_42), _
                                1, _
                                "RW_1", _
                                True, _
                                1.0, _
                                0, _
                                127, _
                                -128, _
                                0, _
                                "Watts", _
                                "Control Bits", _
                                "TORRITIX", _
                                "loop", _
                                "SVID Input power offset"), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_43", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_43), _
                                1, _
                                "R_1", _
                                False, _
                                1.0, _
                                0, _
                                4, _
                                0, _
                                0, _
                                "", _
                                "read only", _
                                "TORRITIX", _
                                "global", _
                                "Power stage vendor ID"), _
     New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_44", _
                                CInt(SierraPMBusCommands.MFR_SPECIFIC_44), _
                                4, _
                                "BR", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "read only", _
                                "TORRITIX", _
                                "loop", _
                                "peak iout with vout Register stores the peak Iout current value in real-time.  For every update of this register, the corresponding output voltage, Vout, at that moment in time is stored.  Both values are Linear-11 16-bit values. A read of this register produces the Iout peak followed by the corresponding Vout value.  mfr_specific_44[31:0] - Block Read 4 bytes mfr_specific_44[15:0] =  IOUT L11 mfr_specific_44[31:16] = VOUT L11  Sierra A11 JIRA Sierra-183 mfr_specific_44[31:16] = VOUT Linear is L16 with a fixed exp = -9.  A read resets register to 0"), _
     New GlobalVariables.stPMBusCommand("ON_OFF_CONFIG", _
                                CInt(SierraPMBusCommands.ON_OFF_CONFIG), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                1023, _
                                0, _
                                0, _
                                "A", _
                                "Linear Format", _
                                "", _
                                "loop", _
                                "(The ON_OFF_CONFIG command configures the combination of CONTROL (VR_ENABLE)  pin input and serial bus commands needed to turn the unit on and off. ON_OFF_CONFIG[7:5] = 000b - Reserved for future use.  ON_OFF_CONFIG[4]    1 = Requires CONTROL pin AND OPERATION command for power-up.    0 = Unit powers up any time power is present (CONTROL pin = Don’t Care).  ON_OFF_CONFIG[3]    1 = Normal operation    0 = Ignores On/Off portion of OPERATION command.  ON_OFF_CONFIG[2]    1 = Normal operation    0 = Ignores CONTROL pin. ON_OFF_CONFIG[1]    1 = CONTROL pin active high.    0 = CONTROL pin active low. ON_OFF_CONFIG[0]    1 = Shutdown is HOT upon control pin deassertion (High-Z power stage upon during shutdown)    0 = Not supported.)"), _
     New GlobalVariables.stPMBusCommand("OPERATION", _
                                CInt(SierraPMBusCommands.OPERATION), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Varies", _
                                "", _
                                "loop", _
                                "The OPERATION command us used to turn the unit on and off in conjunction with the input from the CONTROL (VR_ENABLE) pin. OPERATION[7:0] = 00XXXXXX Unit OFF. OPERATION[7:0] = 1000XXXX Vout = VOUT_COMMAND OPERATION[7:0] = 100101XX Vout = VOUT_MARGIN_LOW, Ignore Faults During Transition OPERATION[7:0] = 100110XX Vout = VOUT_MARGIN_LOW, Act On Faults During Transition OPERATION[7:0] = 101001XX Vout = VOUT_MARGIN_HIGH, Ignore Faults During Transition OPERATION[7:0] = 101010XX Vout = VOUT_MARGIN_HIGH, Act On Faults During Transition All other combinations are not defined."), _
     New GlobalVariables.stPMBusCommand("OT_FAULT_LIMIT", _
                                CInt(SierraPMBusCommands.OT_FAULT_LIMIT), _
                                2, _
                                "RW_2", _
                                False, _
                                1.0, _
                                0, _
                                255, _
                                0, _
                                0, _
                                "C", _
                                "Linear Format", _
                                "", _
                                "loop", _
                                "The  OT_FAULT_LIMIT command sets the value of the external sense temperature, in °C (Literal Format), that causes an over-temperature fault. The temperature, in (C, is calculated from the equation: Tempearture = TEMP * 2^N, where: 	TEMP is a 11-bit signed binary integer (ot_fault_limit[10:0]); and 	N is a 5-bit signed binary integer (ot_fault_limit[15:11]) Internal OTP Format: lpX_temp_shut_thr[7:0] External Temperature Shutdown Fault Threshold LSB Step-size:1.0(C Data Format: U8.0 Range: 0(C (0) to 255(C (255)     lpX_temp_shut_thr[7] = MSB      lpX_temp_shut_thr[0] = LSB  Read exponent = 0 (fixed)."), _
     New GlobalVariables.stPMBusCommand("OT_FAULT_RESPONSE", _
                                CInt(SierraPMBusCommands.OT_FAULT_RESPONSE), _
                                1, _
                                "RW_1", _
                                True, _
                                1.0, _
                                0, _
                                255, _
                                -256, _
                                0, _
                                "C", _
                                "Linear Format", _
                                "", _
                                "global", _
                                "The OT_FAULT_RESPONSE command instructs the device on what action to take in response to an over temperature fault  Valid values: b00_xxx_xxx = no shutdown b10_000_000 = latched shutdown b10_111_001 = hiccup shutdown Invalid values will trigger an outofrange_pmb2lo1 fault. Internal OTP Format: hiccup_shutdown_mask[1], shutdown_mask[1] "), _
     New GlobalVariables.stPMBusCommand("OT_WARN_LIMIT", _
                                CInt(SierraPMBusCommands.OT_WARN_LIMIT), _
                                2, _
                                "RW_2", _
                                False, _
                                1.0, _
                                0, _
                                255, _
                                0, _
                                0, _
                                "C", _
                                "Linear Format", _
                                "", _
                                "loop", _
                                "The  OT_WARN_LIMIT command sets the value of the external sense temperature, in °C (Literal Format),  that causes an over-temperature warning.  The temperature, in °C, is calculated from the equation:  Tempearture = TEMP * 2^N  Where:  TEMP is a 11-bit signed binary integer (ot_warn_limit[10:0]); and N is a 5-bit signed binary integer (ot_warn_limit[15:11])  Internal OTP Format: lpX_tmax[7:0] External Temperature Shutdown Fault Threshold LSB Step-size:1.0(C Data Format: U8.0 Range: 0(C (0) to 255(C (255)     lpX_tmax[7] = MSB      lpX_tmax[0] = LSB  Read exponent = 0 (fixed)."), _
     New GlobalVariables.stPMBusCommand("PAGE", _
                                CInt(SierraPMBusCommands.PAGE), _
                                1, _
                                "RW_1", _
                                False, _
                                0.1, _
                                0.1, _
                                0.8, _
                                0.1, _
                                0, _
                                "V", _
                                "Varies", _
                                "", _
                                "global", _
                                "The PAGE command provides the ability to configure, control, and monitor the operating memory for each output device. PAGE[7:0] = 0x00 PMBus specific commands,  loop0 PAGE[7:0] = 0x01 PMBus specific commands,  loop1 PAGE[7:0] = 0x02 PMBus specific commands,  loop2 PAGE[7:0] =0x20 I2C R/W configuration registers - loop0 PAGE[7:0] =0x21 I2C R/W configuration registers - loop1 PAGE[7:0] =0x22 I2C R/W configuration registers - loop2 PAGE[7:0] =0x23 I2C R/W configuration registers - loop3 PAGE[7:0] =0x2f I2C R/W configuration registers - global PAGE[7:0] =0x30 I2C R/W control registers - loop0 PAGE[7:0] =0x31 I2C R/W control registers - loop1 PAGE[7:0] =0x32 I2C R/W control registers - loop2 PAGE[7:0] =0x33 I2C R/W control registers - loop3 PAGE[7:0] =0x3f I2C R/W control registers - global PAGE[7:0] =0x4f I2C R/W trim registers - global PAGE[7:0] = 0x50 OTP1 R/W registers and Status Read Registers PAGE[7:0] = 0x51 OTP2 R/W registers and Status Read Registers PAGE[7:0] =0x60 I2C R/W status registers - loop0 PAGE[7:0] =0x61 I2C R/W status registers - loop1 PAGE[7:0] =0x62 I2C R/W status registers - loop2 PAGE[7:0] =0x63 I2C R/W status registers - loop3 PAGE[7:0] =0x6f I2C R/W status registers - global PAGE[7:0] =0x8X I2C R/W FW registers  All other combinations are not defined."), _
     New GlobalVariables.stPMBusCommand("PMBUS_REVISION", _
                                CInt(SierraPMBusCommands.PMBUS_REVISION), _
                                1, _
                                "R_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Control Bits", _
                                "", _
                                "global", _
                                "The PMBUS_REVISION command stores or reads the revision of the PMBus to which the device is compliant.  Part I Revision pmbus_revision[7:5] = b0001 (rev 1.1)  Part II Revision pmbus_revision[4:0] = b0001 (rev 1.1)"), _
     New GlobalVariables.stPMBusCommand("READ_DUTY_CYCLE", _
                                CInt(SierraPMBusCommands.READ_DUTY_CYCLE), _
                                  2, _
                                  "R_2", _
                                  False, _
                                  1.0, _
                                  0, _
                                  0, _
                                  0, _
                                  0, _
                                  "", _
                                  "Control Bits", _
                                  "", _
                                  "loop", _
                                  "The READ_DUTY_CYCLE command returns the duty cycle of controller in % (Literal Format) The duty cycle, in %, is calculated from the equation: READ_DUTY_CYCLE = M * 2^N, where: 	M is a 11-bit signed binary integer (read_temperature2[10:0]); and 	N is a 5-bit signed binary integer (read_temperature2[15:11]) Internal Register Format: lpX_duty_avg[11:1] External controller temperature LSB = 1/2048 Data Format: U0.11 Range: 0…2046/2047  Read exponent = -3 (fixed)."), _
     New GlobalVariables.stPMBusCommand("READ_IIN", _
                                CInt(SierraPMBusCommands.READ_IIN), _
                                2, _
                                "R_2", _
                                False, _
                                0.0625, _
                                0, _
                                127.9375, _
                                0, _
                                3, _
                                "A", _
                                "Linear Format", _
                                "", _
                                "global", _
                                "The READ_IIN command returns the input current in Amps (Literal Format)  The input current, in Amps, is calculated from the equation: VIN = V * 2^N, where: 	V is a 11-bit signed binary integer (read_vin[10:0]); and 	N is a 5-bit signed binary integer (read_vin[15:11])  Internal Register Format: lp3_iin_blkavg[10:0] VIN monitor voltage.  LSB = 62.5mA Data Format: U7.4 Range: 0.000A (0) to 127.9375A (1023)  Read exponent = -4 (fixed)."), _
     New GlobalVariables.stPMBusCommand("READ_IOUT", _
                                CInt(SierraPMBusCommands.READ_IOUT), _
                                2, _
                                "R_2", _
                                False, _
                                1, _
                                0, _
                                1023, _
                                -1024, _
                                0, _
                                "A", _
                                "Linear Format", _
                                "", _
                                "loop", _
                                "The READ_IOUT command returns the average total output current in Amps (Literal Format)  The output current, in Amps, is calculated from the equation: Iout = I * 2^N, where: 	I is a 11-bit signed binary integer (read_iout[10:0]); and 	N is a 5-bit signed binary integer (read_iout[15:11]) Internal Register Format: lpX_iout_blkavg[14:4] IOUT average sensed total current LSB = 1A Data Format: S10.0 Range: -1024.0A (-1024) to +1023A (1023)  Read exponent = 0 (fixed)."), _
     New GlobalVariables.stPMBusCommand("READ_PIN", _
                                CInt(SierraPMBusCommands.READ_PIN), _
                                2, _
                                "R_2", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Control Bits", _
                                "", _
                                "global", _
                                "The READ_PIN command returns the power being delivered to the power stage in Watts (Literal Format). The output power is calculated from the equation: PIN = P * 2^N, where: 	P is a 11-bit signed binary integer (read_pin[10:0]); and 	N is a 5-bit signed binary integer (read_pin[15:11])  Internal Register Format:pin_pmbus[13:0] Pin Telemetry Output LSB = 40mW Data Format: U16.+2 Range: 0.0W (0) to 655.32W (16383)  Read exponent = 0 (fixed)."), _
     New GlobalVariables.stPMBusCommand("READ_POUT", _
                                CInt(SierraPMBusCommands.READ_POUT), _
                                2, _
                                "R_2", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Control Bits", _
                                "", _
                                "loop", _
                                "The READ_POUT command returns the power being delivered to the load in Watts (Literal Format). The output power is calculated from the equation: POUT = P * 2^N, where: 	P is a 11-bit signed binary integer (read_pout[10:0]); and 	N is a 5-bit signed binary integer (read_pout[15:11])  Internal Register Format: lpX_pout_fsw[13:0] Pout Telemetry Output LSB = 31.25mW Data Format: U10.5 Range: 0.0W (0) to 1023.96875W   Read exponent = 0 (fixed)."), _
     New GlobalVariables.stPMBusCommand("READ_TEMPERATURE_1", _
                                CInt(SierraPMBusCommands.READ_TEMPERATURE_1), _
                                2, _
                                "R_2", _
                                True, _
                                1.0, _
                                0, _
                                255, _
                                -256, _
                                0, _
                                "C", _
                                "Linear Format", _
                                "", _
                                "loop", _
                                "The READ_TEMPERATURE_1 command returns the temperature in °C (Literal Format) of the external sense element. The external temperature, in °C, is calculated from the equation: Temperature1 = TEMP1 * 2^N, where: TEMP1 is a 11-bit signed binary integer (read_temperature1[10:0]); and N is a 5-bit signed binary integer (read_temperature1[15:11])  Internal Register Format: lpX_temp[11:3]] External controller temperature LSB = 1°C Data Format: S8.0 Range: -256°C (-256) to 255°C (255)  Read exponent = 0 (fixed)."), _
     New GlobalVariables.stPMBusCommand("READ_VIN", _
                                CInt(SierraPMBusCommands.READ_VIN), _
                                   2, _
                                   "R_2", _
                                   False, _
                                   1.0, _
                                   0, _
                                   0, _
                                   0, _
                                   0, _
                                   "", _
                                   "CommonTxt", _
                                   "", _
                                   "global", _
                                   "The READ_VIN command returns the input voltage in Volts (Literal Format)  The input voltage, in Volts, is calculated from the equation: VIN = V * 2^N, where: 	V is a 11-bit signed binary integer (read_vin[10:0]); and 	N is a 5-bit signed binary integer (read_vin[15:11])  Internal Register Format: lp3_vin_lpf[8:0] VIN monitor voltage.  LSB = 62.5mV Data Format: U5.4 Range: 0.000V (0) to 31.9375V (511)  Read exponent = -4 (fixed)."), _
     New GlobalVariables.stPMBusCommand("READ_VOUT", _
                                CInt(SierraPMBusCommands.READ_VOUT), _
                                2, _
                                "R_2", _
                                False, _
                                0.005, _
                                0.245, _
                                1.52, _
                                0.25, _
                                3, _
                                "V", _
                                "VID Table", _
                                "", _
                                "loop", _
                                "The READ_VOUT command returns the actual measured output voltage in the same format as set by the VOUT_MODE command (VID format). Internal Register Format: lpX_sv_outp_volt[7:0] VOUT monitor voltage.  LSB = 5.0mV (VR12) LSB = 10.0mV (VR12.5) Data Format: U8.0 Range: 250mV (1) to 1520mV (255) (VR12) Range: 500mV (1) to 3040mV (255) (VR12.5)  "), _
     New GlobalVariables.stPMBusCommand("RESTORE_USER_ALL", _
                                CInt(SierraPMBusCommands.RESTORE_USER_ALL), _
                                0, _
                                "SEND_0", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Varies", _
                                "", _
                                "global", _
                                "This command is used to start a Global Download. During download, all PMBus writes/reads are NACKed."), _
     New GlobalVariables.stPMBusCommand("STATUS_BYTE", _
                                CInt(SierraPMBusCommands.STATUS_BYTE), _
                                1, _
                                "R_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "CommonTxt", _
                                "", _
                                "loop", _
                                "The STATUS_BYTE command returns one byte of information with a summary of the most critical faults.     status_byte[7] = 0    status_byte[6] = This bit is asserted if the unit is not providing power to the output.    status_byte[5] = An OOVP fault has occurred.    status_byte[4] = An OCP fault has occurred.    status_byte[3] = An IUVP fault has occurred.    status_byte[2] = A temperature fault or warning has occurred.    status_byte[1] = A communication, memory, or logic fault has occurred.    status_byte[0] = A fault or warning not listed in bits[7:1] has occurred."), _
     New GlobalVariables.stPMBusCommand("STATUS_CML", _
                                CInt(SierraPMBusCommands.STATUS_CML), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "CommonTxt", _
                                "", _
                                "loop", _
                                "The STATUS_CML commands returns one byte with the contents as follows:    status_cml[7] = Invalid or Unsupported Command Received.    status_cml[6] = Range error on data.    status_cml[5] = Packet error check fault detected.    status_cml[4] = Memory Fault Detected – CRC or OTP fault    status_cml[3] = 0    status_cml[2] = 0 - Reserved    status_cml[1] = OTP busy, password fault, BFD fault, or upload/download in progress while I2C attempted wr/rd    status_cml[0] = 0"), _
     New GlobalVariables.stPMBusCommand("STATUS_INPUT", _
                                CInt(SierraPMBusCommands.STATUS_INPUT), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "TextBox", _
                                "", _
                                "loop", _
                                "The STATUS_INPUT commands returns one byte with the contents as follows:    status_input[7] = IOVP Fault    status_input[6] = 0    status_input[5] = 0    status_input[4] = IUVP Fault    status_input[3] = 0    status_input[2] = 0    status_input[1] = IIN_OC_WARNING [Input Overcurrent Warning]    status_input[0] = 0"), _
     New GlobalVariables.stPMBusCommand("STATUS_IOUT", _
                                CInt(SierraPMBusCommands.STATUS_IOUT), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "read only", _
                                "", _
                                "loop", _
                                "The STATUS_IOUT commands returns one byte with the contents as follows:    status_iout[7] = IOUT Over-current Fault    status_iout[6] = 0    status_iout[5] =  IOUT_OC_WARNING [Output OverCurrent Warning]    status_iout[4] = 0    status_iout[3] = Current Share Fault [Phase current imbalance > set limit of 2A-10A]    status_iout[2] = 0    status_iout[1] = 0    status_iout[0] = 0"), _
     New GlobalVariables.stPMBusCommand("STATUS_MFR_SPECIFIC", _
                                CInt(SierraPMBusCommands.STATUS_MFR_SPECIFIC), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "CommonTxt", _
                                "", _
                                "loop", _
                                "The STATUS_MFR_SPECIFIC commands returns one byte with the contents as follows:    status_mfr_specific[7] = 0    status_mfr_specific[6] = 0    status_mfr_specific[5] = 0    status_mfr_specific[4] = 0    status_mfr_specific[3] = 0    status_mfr_specific[2] = 0    status_mfr_specific[1] = Driver Fault    status_mfr_specific[0] = 0"), _
     New GlobalVariables.stPMBusCommand("STATUS_OTHER", _
                                CInt(SierraPMBusCommands.STATUS_OTHER), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "CommonTxt", _
                                "", _
                                "loop", _
                                "The STATUS_OTHER commands returns one byte with the contents as follows:    status_other[7] = 0    status_other[6] = 0    status_other[5] = 0    status_other[4] = 0    status_other[3] = 0    status_other[2] = 0    status_other[1] = 0    status_other[0] = First To Assert SMBALERT#"), _
     New GlobalVariables.stPMBusCommand("STATUS_TEMPERATURE", _
                                CInt(SierraPMBusCommands.STATUS_TEMPERATURE), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "TextBox", _
                                "", _
                                "loop", _
                                "The STATUS_TEMPERATURE commands returns one byte with the contents as follows:    status_temperature[7] = Over Temperature  Fault    status_temperature[6] = Over Temperature  Warning.    status_temperature[5] = 0    status_temperature[4] = 0    status_temperature[3] = 0 - Reserved    status_temperature[2] = 0 - Reserved    status_temperature[1] = 0 - Reserved    status_temperature[0] = 0 - Reserved."), _
     New GlobalVariables.stPMBusCommand("STATUS_VOUT", _
                                CInt(SierraPMBusCommands.STATUS_VOUT), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "read only", _
                                "", _
                                "loop", _
                                "The STATUS_VOUT commands returns one byte with the contents as follows:    status_vout[7] = Vout Over-voltage Fault.    status_vout[6] = 0    status_vout[5] = 0    status_vout[4] = Vout Under-voltage Fault..    status_vout[3] = VOUT_MAX warning (An attempt has been made to set the output voltage to value higher than allowed).    status_vout[2] = 0    status_vout[1] = 0    status_vout[0] = 0"), _
     New GlobalVariables.stPMBusCommand("STATUS_WORD", _
                                CInt(SierraPMBusCommands.STATUS_WORD), _
                                2, _
                                "R_2", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "CommonTxt", _
                                "", _
                                "loop", _
                                "The STATUS_WORD command returns two bytes of information with a summary of the units fault condition. High Byte    status_word[15] = An output voltage fault or warning has occurred.    status_word[14] = An output current fault or warning has occurred.    status_word[13] = An input voltage fault or warning has occurred.    status_word[12] = A manufacturer specific fault has occurred.    status_word[11] = The POWER_GOOD signal, if present, is negated.    status_word[10] = 0    status_word[9] = 0     status_word[8] = 0 Low Byte    status_word[7] = 0    status_word[6] = This bit is asserted if the unit is not providing power to the output.    status_word[5] = An OOVP fault has occurred.    status_word[4] = An OCP fault has occurred.    status_word[3] = An IUVP fault has occurred.    status_word[2] = A temperature fault has occurred.    status_word[1] = A communication, memory, or logic fault has occurred.    status_word[0] = A fault or warning not listed in bits[7:1] has occurred."), _
     New GlobalVariables.stPMBusCommand("STORE_USER_ALL", _
                                CInt(SierraPMBusCommands.STORE_USER_ALL), _
                                0, _
                                "SEND_0", _
                                False, _
                                1.0, _
                                0, _
                                255, _
                                0, _
                                0, _
                                "C", _
                                "Linear Format", _
                                "", _
                                "global", _
                                "This command is used to start a Global Upload. During upload, all PMBus writes/reads are NACKed."), _
    New GlobalVariables.stPMBusCommand("TON_DELAY", _
                                CInt(SierraPMBusCommands.TON_DELAY), _
                                2, _
                                "RW_2", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "CommonTxt", _
                                "", _
                                "loop", _
                                "The TON_DELAY command sets the time, in msec (Literal Format), from when a start condition is received until the output voltage starts to rise. The turn-on delay, in mSec, is calculated from the equation: TON_DELAY = DELAY * 2^N, where: 	DELAY is a 11-bit signed binary integer (ton_delay[10:0]); and 	N is a 5-bit signed binary integer (ton_delay[15:11]) Internal OTP Format: lpX_ton_delay[4:0] Data Format: U5.0 Index (3-Bit EXP, 2-Bit Mantissa) Start voltage ramp turn-on propagation delay.  LSB = multiple, 0.2msec+ per count Data Format: Special - U5.0 Index Range: 0msec (0) to 89.6msec (31) Values greater than 89.6ms are clamped.  No range detection. Read exponent = -3 (fixed).   0 -> ton_delay (computed) 0.0 us  1 -> ton_delay (computed) 200.0 us  2 -> ton_delay (computed) 400.0 us  3 -> ton_delay (computed) 600.0 us  4 -> ton_delay (computed) 800.0 us  5 -> ton_delay (computed) 1000.0 us  6 -> ton_delay (computed) 1200.0 us  7 -> ton_delay (computed) 1400.0 us  8 -> ton_delay (computed) 1600.0 us  9 -> ton_delay (computed) 2000.0 us 10 -> ton_delay (computed) 2400.0 us 11 -> ton_delay (computed) 2800.0 us 12 -> ton_delay (computed) 3200.0 us 13 -> ton_delay (computed) 4000.0 us 14 -> ton_delay (computed) 4800.0 us 15 -> ton_delay (computed) 5600.0 us 16 -> ton_delay (computed) 6400.0 us 17 -> ton_delay (computed) 8000.0 us 18 -> ton_delay (computed) 9600.0 us 19 -> ton_delay (computed) 11200.0 us 20 -> ton_delay (computed) 12800.0 us 21 -> ton_delay (computed) 16000.0 us 22 -> ton_delay (computed) 19200.0 us 23 -> ton_delay (computed) 22400.0 us 24 -> ton_delay (computed) 25600.0 us 25 -> ton_delay (computed) 32000.0 us 26 -> ton_delay (computed) 38400.0 us 27 -> ton_delay (computed) 44800.0 us 28 -> ton_delay (computed) 51200.0 us 29 -> ton_delay (computed) 64000.0 us 30 -> ton_delay (computed) 76800.0 us 31 -> ton_delay (computed) 89600.0 us"), _
     New GlobalVariables.stPMBusCommand("USER_DATA0", _
                                CInt(SierraPMBusCommands.USER_DATA0), _
                                2, _
                                "RW_2", _
                                False, _
                                0.0019531, _
                                0, _
                                5.119141, _
                                0, _
                                3, _
                                "Volts", _
                                "Linear Format", _
                                "", _
                                "loop", _
                                "user data0 - spare"), _
     New GlobalVariables.stPMBusCommand("USER_DATA1", _
                                CInt(SierraPMBusCommands.USER_DATA1), _
                                2, _
                                "RW_2", _
                                False, _
                                1.0, _
                                0, _
                                1023, _
                                0, _
                                0, _
                                "Amps", _
                                "Linear Format", _
                                "", _
                                "loop", _
                                "user data1 - spare"), _
     New GlobalVariables.stPMBusCommand("VIN_OFF", _
                                CInt(SierraPMBusCommands.VIN_OFF), _
                                2, _
                                "RW_2", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Status Byte", _
                                "", _
                                "global", _
                                "The VIN_OFF command sets the input voltage, in Volts (Literal Format) at which the unit should stop power conversion. The input voltage, in Volts, is calculated from the equation: VIN = V * 2^N, where: 	V is a 11-bit signed binary integer (vin_off[10:0]); and 	N is a 5-bit signed binary integer (vin_off[15:11]) Internal OTP Format: lpX_vin_iuvp_thr[5:0]  V12 reference OFF hysteresis voltage LSB Step-size:250.0mV  Data Format: U4.2 Range: 0V (0) to 15.75V (63)  	vin_off_thresh[5] = MSB  	vin_off_thresh[0] = LSB  Read exponent  = -2 (fixed)."), _
     New GlobalVariables.stPMBusCommand("VIN_ON", _
                                CInt(SierraPMBusCommands.VIN_ON), _
                                2, _
                                "RW_2", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Status Byte", _
                                "", _
                                "global", _
                                "The VIN_ON command sets the input voltage, in Volts (Literal Format) at which the unit should start power conversion. The input voltage, in Volts, is calculated from the equation: VIN = V * 2^N, where: 	V is a 11-bit signed binary integer (vin_on[10:0]); and 	N is a 5-bit signed binary integer (vin_on[15:11]) Internal OTP Format: lpd_vin_on_thr[5:0]  V12 reference ON hysteresis voltage LSB Step-size:250.0mV  Data Format: U4.2 Range: 0V (0) to 15.75V (63)  	vin_on_thresh[5] = MSB  	vin_on_thresh[0] = LSB  Read exponent  = -2 (fixed)."), _
     New GlobalVariables.stPMBusCommand("VIN_OV_FAULT_LIMIT", _
                                CInt(SierraPMBusCommands.VIN_OV_FAULT_LIMIT), _
                                  2, _
                                  "RW_2", _
                                  False, _
                                  0.5, _
                                  0, _
                                  31.5, _
                                  0, _
                                  1, _
                                  "V", _
                                  "Linear Format", _
                                  "", _
                                  "loop", _
                                  "The VIN_OV_FAULT_LIMIT command sets the value of the measured input voltage, in Volts (Literal Format) that causes an input over-voltage fault. The input voltage, in Volts, is calculated from the equation: VIN = V * 2^N, where: 	V is a 11-bit signed binary integer (vin_ov_fault_limit[10:0]); and 	N is a 5-bit signed binary integer (vin_ov_fault_limit[15:11]) Internal OTP Format:lpX_vin_iovp_thr[5:0] IOVP Threshold Voltage  LSB Step-size:500.0mV  Data Format: U5.1   Range: 0V (0) to 31.5V (255)   Read exponent = -1 (fixed)."), _
     New GlobalVariables.stPMBusCommand("VIN_OV_FAULT_RESPONSE", _
                                CInt(SierraPMBusCommands.VIN_OV_FAULT_RESPONSE), _
                                1, _
                                "RW_1", _
                                False, _
                                2, _
                                0, _
                                2046, _
                                0, _
                                0, _
                                "W", _
                                "Linear Format", _
                                "", _
                                "global", _
                                "The VIN_OV_FAULT_RESPONSE command sets the response type to an input over-voltage fault. Valid values: b00_xxx_xxx = no shutdown b10_000_000 = latched shutdown b10_111_001 = hiccup shutdown Invalid values will trigger an outofrange_pmb2lo1 fault. Internal OTP Format: hiccup_shutdown_mask[13], shutdown_mask[13]"), _
      New GlobalVariables.stPMBusCommand("VIN_UV_FAULT_LIMIT", _
                                CInt(SierraPMBusCommands.VIN_UV_FAULT_LIMIT), _
                                2, _
                                "R_2", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "CommonTxt", _
                                "", _
                                "loop", _
                                "The VIN_UV_FAULT_LIMIT command sets the value of the measured input voltage, in Volts (Literal Format), that causes an input under-voltage fault. The input voltage, in Volts, is calculated from the equation: VIN = V * 2^N, where: 	V is a 11-bit signed binary integer (vin_uv_fault_limit[10:0]); and 	N is a 5-bit signed binary integer (vin_uv_fault_limit[15:11]) Internal OTP Format:lpX_vin_iuvp_thr[5:0] IUVP Threshold Voltage  LSB Step-size:250.0mV  Data Format: U4.2   Range: 0V (0) to 15.75V (63)   Read exponent = -2 (fixed)."), _
     New GlobalVariables.stPMBusCommand("VIN_UV_FAULT_RESPONSE", _
                                CInt(SierraPMBusCommands.VIN_UV_FAULT_RESPONSE), _
                                1, _
                                "R_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "CommonTxt", _
                                "", _
                                "global", _
                                "The VIN_UV_FAULT_RESPONSE command sets the response type to an input under-voltage fault. Valid values: b00_xxx_xxx = no shutdown b10_000_000 = latched shutdown b10_111_001 = hiccup shutdown Invalid values will trigger an outofrange_pmb2lo1 fault. Internal OTP Format: hiccup_shutdown_mask[0], shutdown_mask[0]"), _
      New GlobalVariables.stPMBusCommand("VOUT_COMMAND", _
                                CInt(SierraPMBusCommands.VOUT_COMMAND), _
                                2, _
                                "RW_2", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Varies", _
                                "", _
                                "loop", _
                                "The VOUT_COMMAND is used to set the output Voltage of the unit, when OPERATION is set to ON, without margining. VID format. VOUT_COMMAND register is shared between SVID and PMBus VID sources (see lpX_vid_setting).  Reset: VOUT_COMMAND is reset to 0 when VR_EN (a.k.a. CONTROL pin) is asserted, and upon shutdown.  PMBus Mode (svid_pmbus_sel=1): when VR_EN is asserted, Vout ramps to Vboot and stays there until VOUT_COMMAND is written. When VOUT_COMMAND is written, OPERATION command is executed."), _
      New GlobalVariables.stPMBusCommand("VOUT_DROOP", _
                                CInt(SierraPMBusCommands.VOUT_DROOP), _
                                2, _
                                "RW_2", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Status Byte", _
                                "", _
                                "loop", _
                                "The VOUT_DROOP sets the rate at which the output voltage decreases, in mOhm (Literal Format) with increasing current.  The load-line resistance, in mOhm, is calculated from the equation: VOUT_DROOP = R * 2^N, where: 	R is a 11-bit signed binary integer (vout_droop[10:0]); and 	N is a 5-bit signed binary integer (vout_droop[15:11]) Internal OTP Format: lpX_kavp[10:0] This is the default Loadline slope resistance.   Data Format: U0.11 LSB = 0.009765625mOhm Range = 0.0 To 19.990mOhm  -read exponent N=auto (-13, -9, -5, depeding on VOUT_DROOP range) -exp=-5, rdroop=2…20mOhm -exp=-9, rdroop=1.25…1.9998mOhm -exp=-13, rdroop=0…1.248mOhm"), _
     New GlobalVariables.stPMBusCommand("VOUT_MARGIN_HIGH", _
                                CInt(SierraPMBusCommands.VOUT_MARGIN_HIGH), _
                                2, _
                                "RW_2", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Varies", _
                                "", _
                                "loop", _
                                "The VOUT_MARGIN_HIGH command loads the unit with the voltage to which the output is to be changed when OPERATION is set to Margin High. VID format."), _
     New GlobalVariables.stPMBusCommand("VOUT_MARGIN_LOW", _
                                CInt(SierraPMBusCommands.VOUT_MARGIN_LOW), _
                                2, _
                                "RW_2", _
                                False, _
                                1.0, _
                                0, _
                                255, _
                                0, _
                                3, _
                                "V", _
                                "VID Table", _
                                "", _
                                "loop", _
                                "The VOUT_MARGIN_LOW command loads the unit with the voltage to which the output is to be changed when OPERATION is set to Margin Low. VID format."), _
     New GlobalVariables.stPMBusCommand("VOUT_MAX", _
                                CInt(SierraPMBusCommands.VOUT_MAX), _
                                2, _
                                "RW_2", _
                                False, _
                                1.0, _
                                0, _
                                255, _
                                0, _
                                3, _
                                "V", _
                                "VID Table", _
                                "", _
                                "loop", _
                                "The VOUT_MAX command sets an upper limit on the output voltage the unit can command regardless of any other commands or combinations. VID format. Reset value: 0xFB. When VR_EN is asserted, or upon Shutdown, VOUT_MAX is loaded with its OTP value, stored in lpX_vout_max_otp[7:0].  Internal format: lpX_vout_max[7:0]"), _
     New GlobalVariables.stPMBusCommand("VOUT_MODE", _
                                CInt(SierraPMBusCommands.VOUT_MODE), _
                                1, _
                                "R_1", _
                                False, _
                                0.5, _
                                0, _
                                31.5, _
                                0, _
                                1, _
                                "V", _
                                "Linear Format", _
                                "", _
                                "loop", _
                                "The VOUT_MODE command, used for commanding and reading output voltage, consists of a three-bit Mode and a five-bit Parameter.  Supports VID mode only. Bits 4:0 return value from global config 0x213f [4:0], programmable. VR mode is encoded in bits 4:0 .  VOUT_MODE[7:5] 001 = VID Mode supported only  VOUT_MODE[4:0] 00001 = VR12 VID Table 00010 = VR12.5 VID Table others = illegal setting  PMBus write is ACKed, but no write occurs."), _
     New GlobalVariables.stPMBusCommand("VOUT_OV_FAULT_LIMIT", _
                                CInt(SierraPMBusCommands.VOUT_OV_FAULT_LIMIT), _
                                2, _
                                "RW_2", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Status Byte", _
                                "", _
                                "loop", _
                                "The VOUT_OV_FAULT_LIMIT command sets the value of the average sensed output voltage, in Volts (Literal Format) that causes an over-voltage fault. The output voltage, in Volts, is calculated from the equation: Vout = V * 2^N, where: 	V is a 11-bit signed binary integer (vout_ov_fault_limit[10:0]); and 	N is a 5-bit signed binary integer (vout_ov_fault_limit[15:11]) Internal OTP Format: lpX_oovp_fixed_thr[2:0] Fixed OOVP Window Comparator Threshold  Supported Thresholds - higher precision bits truncated 1.2V 1.5V 1.8V 2.1V 2.4V 2.8V 3.1V 3.45V  Read exponent = -8 (fixed)."), _
     New GlobalVariables.stPMBusCommand("VOUT_OV_FAULT_RESPONSE", _
                                CInt(SierraPMBusCommands.VOUT_OV_FAULT_RESPONSE), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Status Byte", _
                                "", _
                                "global", _
                                "The VOUT_OV_FAULT_RESPONSE command sets the response type to an output over-voltage fault.  Valid values: b00_xxx_xxx = no shutdown b10_000_000 = latched shutdown b10_111_001 = hiccup shutdown  Invalid values will trigger an outofrange_pmb2lo1 fault.  Internal OTP Format: hiccup_shutdown_mask[7], shutdown_mask[7] "), _
     New GlobalVariables.stPMBusCommand("VOUT_TRANSITION_RATE", _
                                CInt(SierraPMBusCommands.VOUT_TRANSITION_RATE), _
                                2, _
                                "RW_2", _
                                False, _
                                1.0, _
                                0, _
                                50, _
                                1, _
                                0, _
                                "mV/us", _
                                "Linear Format", _
                                "", _
                                "loop", _
                                "The VOUT_TRANSITION_RATE command sets the rate in mV per usec at which the output should change voltage. This command rate of change does not apply when the unit is commanded to turn-on or turn-off.  The vout transition rate, in mV per usec, is calculated from the equation:  VOUT_TRANSITION_RATE = TRAN_RATE * 2^N  Where:  TRAN_RATE is a 11-bit signed binary integer (vout_transition_rate[10:0]); and N is a 5-bit signed binary integer (vout_transition_rate[15:11])  Internal OTP Format: lpX_dvid_sr_fast[7:0] -PMB lsb= 1mV/us -range 0 to 50mV/us -internal format: 8-bits unsigned integer U8.0,  lpX_dvid_sr_fast[7:0]; internal lsb = 1mV/us  Read exponent = 0 (fixed)."), _
     New GlobalVariables.stPMBusCommand("VOUT_UV_FAULT_LIMIT", _
                                CInt(SierraPMBusCommands.VOUT_UV_FAULT_LIMIT), _
                                2, _
                                "RW_2", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Status Bits", _
                                "", _
                                "loop", _
                                "The VOUT_UV_FAULT_LIMIT command sets the value of the average sensed output voltage, in Volts (Literal Format), that causes an under-voltage fault. The output voltage, in Volts, is calculated from the equation: Vout = V * 2^N, where: 	V is a 11-bit signed binary integer (vout_uv_fault_limit[10:0]); and 	N is a 5-bit signed binary integer (vout_uv_fault_limit[15:11]) Internal OTP Format: lpX_ouvp_fixed_thr[2:0] OUVP Window Comparator Threshold  Read exponent = -8 (fixed)."), _
      New GlobalVariables.stPMBusCommand("VOUT_UV_FAULT_RESPONSE", _
                                CInt(SierraPMBusCommands.VOUT_UV_FAULT_RESPONSE), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", _
                                "Status Byte", _
                                "", _
                                "global", _
                                "The VOUT_UV_FAULT_RESPONSE command sets the response type to an output under-voltage fault. Valid values: 	b00_xxx_xxx = no shutdown 	b10_000_000 = latched shutdown 	b10_111_001 = hiccup shutdown Invalid values will trigger an outofrange_pmb2lo1 fault. Internal OTP Format: hiccup_shutdown_mask[8], shutdown_mask[8] "), _
      New GlobalVariables.stPMBusCommand("WRITE_PROTECT", _
                                CInt(SierraPMBusCommands.WRITE_PROTECT), _
                                1, _
                                "RW_1", _
                                False, _
                                1.0, _
                                0, _
                                1023, _
                                0, _
                                0, _
                                "A", _
                                "Linear Format", _
                                "", _
                                "global", _
                                "The WRITE_PROTECT is used to control writing to the PMBus device. Data Byte Value: 0x80h, Disable all writes except the WRITE_PROTECT command. Data Byte Value: 0x40h, Disable all writes except the WRITE_PROTECT, OPERATION, and PAGE commands. Data Byte Value: 0x20h, Disable all writes except the WRITE_PROTECT, OPERATION, PAGE, ON_OFF_CONFIG, and VOUT_COMMAND commands. Data Byte Value: 0x00, Enable writes to all commands.") _
    }

End Module
