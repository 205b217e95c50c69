' Declares, inside a partial module, a partial class whose instances hold public fields: twelve
' Integer bounds set out as six Start/End pairs, a long run of MalibuModule.MalibuRegisterClass
' references grouped by blank lines, a list of integers and a dictionary from integer keys to
' strings. No field has an initializer, so each starts at its language default, 0 for the integers
' and Nothing for the others, and must be assigned before it is read. These are instance fields,
' not Shared ones, so each MalibuRegister object carries its own set even though the class is
' nested in a module. Because every field is Public, any caller can read or replace any entry at
' any time, in any order.
Partial Module MalibuRegisterModule

    Partial Public Class MalibuRegister
        ''' <summary>
        ''' The six Start/End pairs (Cnfg, Trim, User, RO, RW, UserRO) are linked only by their
        ''' names. The class stores whatever two numbers it is given and checks no relation between
        ''' them. Until they are assigned, both members of a pair are 0. A loop such as For i =
        ''' ComCnfgStart To ComCnfgEnd over unset bounds therefore runs once with i = 0, because VB
        ''' For bounds are inclusive at both ends.
        ''' </summary>
        Public ComCnfgStart As Integer
        Public ComCnfgEnd As Integer
        Public ComTrimStart As Integer
        Public ComTrimEnd As Integer
        Public ComUserStart As Integer
        Public ComUserEnd As Integer
        ''' <summary>
        ''' The RO and RW pairs are separate Integer fields. Nothing here makes their ranges
        ''' disjoint or adjacent, so code that relies on that has to set the values that way.
        ''' </summary>
        Public ComROStart As Integer
        Public ComROEnd As Integer
        Public ComRWStart As Integer
        Public ComRWEnd As Integer
        ''' <summary>
        ''' ComUserROStart and ComUserROEnd are independent of both the User pair and the RO pair.
        ''' Assigning any one of these pairs leaves the other pairs unchanged.
        ''' </summary>
        Public ComUserROStart As Integer
        Public ComUserROEnd As Integer

        ''' <summary>
        ''' Each MalibuRegisterClass field here holds Nothing until an object is assigned to it.
        ''' Reading a member through it before then raises a NullReferenceException.
        ''' </summary>
        Public CNFG_FIRST_USER_IMAGE As MalibuModule.MalibuRegisterClass
        Public CNFG_NUM_USER_CONFIGS As MalibuModule.MalibuRegisterClass
        Public CNFG_GPR_0 As MalibuModule.MalibuRegisterClass

        ''' <summary>
        ''' Blank lines and declaration order have no meaning to the compiler, so these groups are
        ''' visual only. Nothing in the class ties a group to one of the Com Start/End ranges; any
        ''' such link exists only in the code that assigns the values.
        ''' </summary>
        Public PACKAGE_CONFIG As MalibuModule.MalibuRegisterClass
        Public BG_CC_X2_TRIM As MalibuModule.MalibuRegisterClass
        Public BG_CHOP_EN As MalibuModule.MalibuRegisterClass
        Public BG_NOTCH_EN As MalibuModule.MalibuRegisterClass
        Public BG_AMP2_CHOP_EN As MalibuModule.MalibuRegisterClass
        Public BG_AMP2_NOTCH_EN As MalibuModule.MalibuRegisterClass
        Public BG_CC_EN As MalibuModule.MalibuRegisterClass
        Public BANDGAP_TRIM As MalibuModule.MalibuRegisterClass
        Public BG_BUFF_TRIM As MalibuModule.MalibuRegisterClass
        Public BG_CC_TRIM As MalibuModule.MalibuRegisterClass
        Public CSA_INP_GAIN_TRIM As MalibuModule.MalibuRegisterClass
        Public CSA_INP_OFFSET_TRIM As MalibuModule.MalibuRegisterClass
        Public CSA_ZCD_TRIM As MalibuModule.MalibuRegisterClass
        Public CSA_SLOPE_CORR As MalibuModule.MalibuRegisterClass
        Public CSA_GAIN_ADJUST As MalibuModule.MalibuRegisterClass
        Public CSA_TRIM_IOUTFLT As MalibuModule.MalibuRegisterClass
        Public CSA_TRIM_TIMING As MalibuModule.MalibuRegisterClass
        Public DTC_HL_SEL As MalibuModule.MalibuRegisterClass
        Public DTC_LH_SEL As MalibuModule.MalibuRegisterClass
        Public COT_EN_CHOP_AMP As MalibuModule.MalibuRegisterClass
        Public COT_EN_CHOP_MIR As MalibuModule.MalibuRegisterClass
        Public COT_FLOOR_PARK_TRIM As MalibuModule.MalibuRegisterClass
        Public COT_OFFS_CORR_EN As MalibuModule.MalibuRegisterClass
        Public COT_VID_VOS As MalibuModule.MalibuRegisterClass
        Public COT_TON_TRIM As MalibuModule.MalibuRegisterClass
        Public OCP_TMP_COMP As MalibuModule.MalibuRegisterClass
        Public IBIAS_EXT_TRIM As MalibuModule.MalibuRegisterClass
        Public D2A_IIN_OFFSET As MalibuModule.MalibuRegisterClass
        Public D2A_IIN_GAIN As MalibuModule.MalibuRegisterClass
        Public OCP_GAIN_TRIM As MalibuModule.MalibuRegisterClass
        Public OCP_OFFSET_TRIM As MalibuModule.MalibuRegisterClass
        Public DRV_SLICE_EN_HS As MalibuModule.MalibuRegisterClass
        Public OSC_TCC_MODE As MalibuModule.MalibuRegisterClass
        Public OSC_TCC_SEL As MalibuModule.MalibuRegisterClass
        Public OSC_TCC_EN As MalibuModule.MalibuRegisterClass
        Public OSC_FINE_SEL As MalibuModule.MalibuRegisterClass
        Public OSC_COARSE_SEL As MalibuModule.MalibuRegisterClass
        Public AFE_DIG_GAIN_TRIM As MalibuModule.MalibuRegisterClass
        Public AFE_DIG_OFFSET_TRIM As MalibuModule.MalibuRegisterClass
        Public TEMP_GAIN_TRIM_DIG As MalibuModule.MalibuRegisterClass
        Public IOUT_OFFSET_TRIM As MalibuModule.MalibuRegisterClass
        Public IOUT_GAIN_TRIM As MalibuModule.MalibuRegisterClass
        Public IOUT_TEMP_COMPENSATION_A As MalibuModule.MalibuRegisterClass
        Public IOUT_TEMP_COMPENSATION_B As MalibuModule.MalibuRegisterClass
        Public RDSON_TC As MalibuModule.MalibuRegisterClass
        Public TEMP_OFFSET_TRIM_DIG As MalibuModule.MalibuRegisterClass
        Public VOUT_GND_TELEM_TRIM As MalibuModule.MalibuRegisterClass
        Public VS_A As MalibuModule.MalibuRegisterClass
        Public AFE_STARTUP_PULSE_WIDTH As MalibuModule.MalibuRegisterClass
        Public AFE_CHOP_FREQ As MalibuModule.MalibuRegisterClass
        Public VS_B As MalibuModule.MalibuRegisterClass
        Public VS_C As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' LDO_TRIM is a separate field from LDO_TRIM_USER further down. Setting one does not set
        ''' the other.
        ''' </summary>
        Public LDO_TRIM As MalibuModule.MalibuRegisterClass
        Public VS_D As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' The MISC_ADC_CH0 to CH5 GAIN/OFFSET entries are twelve separate named fields, not an
        ''' array. Code that walks the channels has to name each field, and adding a channel means
        ''' declaring two more fields.
        ''' </summary>
        Public MISC_ADC_CH0_GAIN As MalibuModule.MalibuRegisterClass
        Public MISC_ADC_CH0_OFFSET As MalibuModule.MalibuRegisterClass
        Public MISC_ADC_CH1_GAIN As MalibuModule.MalibuRegisterClass
        Public MISC_ADC_CH1_OFFSET As MalibuModule.MalibuRegisterClass
        Public MISC_ADC_CH2_GAIN As MalibuModule.MalibuRegisterClass
        Public MISC_ADC_CH2_OFFSET As MalibuModule.MalibuRegisterClass
        Public MISC_ADC_CH3_GAIN As MalibuModule.MalibuRegisterClass
        Public MISC_ADC_CH3_OFFSET As MalibuModule.MalibuRegisterClass
        Public MISC_ADC_CH4_GAIN As MalibuModule.MalibuRegisterClass
        Public MISC_ADC_CH4_OFFSET As MalibuModule.MalibuRegisterClass
        Public MISC_ADC_CH5_GAIN As MalibuModule.MalibuRegisterClass
        Public MISC_ADC_CH5_OFFSET As MalibuModule.MalibuRegisterClass
        Public GPR_TRIM_0 As MalibuModule.MalibuRegisterClass
        Public PRODUCT_ID_TRIM As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' TRIM_PASSWORD is held like every other register reference. The class keeps no
        ''' comparison, check or state of its own for it.
        ''' </summary>
        Public TRIM_PASSWORD As MalibuModule.MalibuRegisterClass

        ''' <summary>
        ''' The entries from here through I2C_INPUT_LEVEL_SEL are plain public references. Replacing
        ''' one with a new object does not update any other reference that pointed at the old
        ''' object.
        ''' </summary>
        Public I2C_DEVICE_ADDR As MalibuModule.MalibuRegisterClass
        Public PMB_DEVICE_ADDR As MalibuModule.MalibuRegisterClass
        Public PMB_PAGE_PLUS_LATCH_NEW_PAGE As MalibuModule.MalibuRegisterClass
        Public PMB_NO_CML_ON_BUS_SCAN As MalibuModule.MalibuRegisterClass
        Public PMB_NAK_WHILE_NVM_BUSY As MalibuModule.MalibuRegisterClass
        Public PMB_SALERT_DISABLE As MalibuModule.MalibuRegisterClass
        Public PMB_TIMEOUT_DISABLE As MalibuModule.MalibuRegisterClass
        Public PMB_PEC_MODE As MalibuModule.MalibuRegisterClass
        Public I2C_INPUT_DLY_SEL As MalibuModule.MalibuRegisterClass
        Public I2C_DISABLE_ADDR_OFFSET As MalibuModule.MalibuRegisterClass
        Public I2C_ADD_DOUT_HOLD As MalibuModule.MalibuRegisterClass
        Public I2C_ADD_DIN_HOLD As MalibuModule.MalibuRegisterClass
        Public I2C_SCL_DEGLITCH_EN As MalibuModule.MalibuRegisterClass
        Public I2C_SDA_DEGLITCH_EN As MalibuModule.MalibuRegisterClass
        Public SVID_MODE As MalibuModule.MalibuRegisterClass
        Public SVID_VID_RES As MalibuModule.MalibuRegisterClass
        Public SVID_RES_OVERRIDE_PIN As MalibuModule.MalibuRegisterClass
        Public SVID_PROTOCOL_ID As MalibuModule.MalibuRegisterClass
        Public VR13_HC_SUPPORT As MalibuModule.MalibuRegisterClass
        Public VR13_HC_ACTIVE As MalibuModule.MalibuRegisterClass
        Public SVID_SLEW_RATE_SLOW As MalibuModule.MalibuRegisterClass
        Public SVID_EN_TO_VRRDY_LATENCY As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' SVID_SLEW_RATE_SLOW_DFLT is a separate field from SVID_SLEW_RATE_SLOW two lines above.
        ''' Assigning either one leaves the other untouched.
        ''' </summary>
        Public SVID_SLEW_RATE_SLOW_DFLT As MalibuModule.MalibuRegisterClass
        Public SVID_SLEW_RATE_FAST As MalibuModule.MalibuRegisterClass
        Public SVID_LOCAL_ADDRESS As MalibuModule.MalibuRegisterClass
        Public SVID_ADDR_OVERRIDE_PIN As MalibuModule.MalibuRegisterClass
        Public SVID_ALLCALL_ACT As MalibuModule.MalibuRegisterClass
        Public SVID_VBOOT As MalibuModule.MalibuRegisterClass
        Public SVID_MULTI_VR_CFG As MalibuModule.MalibuRegisterClass
        Public SVID_VID_MAX As MalibuModule.MalibuRegisterClass
        Public SVID_VID_OFFSET As MalibuModule.MalibuRegisterClass
        Public SVID_ICC_MAX As MalibuModule.MalibuRegisterClass
        Public SVID_PWR_IN_MAX As MalibuModule.MalibuRegisterClass
        Public SVID_PIN_ALERT_THRESH As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' SVID_PIN_ALERT_THRESH_ADD is its own field, distinct from SVID_PIN_ALERT_THRESH. The
        ''' class performs no arithmetic between them.
        ''' </summary>
        Public SVID_PIN_ALERT_THRESH_ADD As MalibuModule.MalibuRegisterClass
        Public SVID_DECAY_STEP_SIZE As MalibuModule.MalibuRegisterClass
        Public SVID_TEMP_MAX As MalibuModule.MalibuRegisterClass
        Public SVID_TIMEOUT_VALUE As MalibuModule.MalibuRegisterClass
        Public SVID_VOUT_PG_OFFSET_SEL As MalibuModule.MalibuRegisterClass
        Public SVID_IIN_OFFSET As MalibuModule.MalibuRegisterClass
        Public SVID_PHSHED_ACT As MalibuModule.MalibuRegisterClass
        Public SVID_PHSHED_SUP As MalibuModule.MalibuRegisterClass
        Public SVID_NEGVREN_ACT As MalibuModule.MalibuRegisterClass
        Public SVID_NEGVREN_SUP As MalibuModule.MalibuRegisterClass
        Public SVID_CFG_FILE_ID As MalibuModule.MalibuRegisterClass
        Public PS4_ENABLE As MalibuModule.MalibuRegisterClass
        Public PS4_DVID_OR_DECAY As MalibuModule.MalibuRegisterClass
        Public SVID_ALERT_IN_DECAY As MalibuModule.MalibuRegisterClass
        Public SVID_ALERT_ON_0V As MalibuModule.MalibuRegisterClass
        Public SVID_AUTO_ALERT As MalibuModule.MalibuRegisterClass
        Public SVID_HYSTERESIS_EN As MalibuModule.MalibuRegisterClass
        Public SVID_SETTLED_AFTER_DECAY_0V As MalibuModule.MalibuRegisterClass
        Public SVID_V12_LOW_CLEAR_REGS_EN As MalibuModule.MalibuRegisterClass
        Public SVID_VRRDY_DELAY As MalibuModule.MalibuRegisterClass
        Public SVID_ALERT_DELAY As MalibuModule.MalibuRegisterClass
        Public SVID_TCO_DELAY_MODE As MalibuModule.MalibuRegisterClass
        Public SVID_GLITCH_EATER_DEL As MalibuModule.MalibuRegisterClass
        Public SVID_DELAY_SEL As MalibuModule.MalibuRegisterClass
        Public SVID_FILTER_CORNER As MalibuModule.MalibuRegisterClass
        Public PS3_EXIT_LATENCY As MalibuModule.MalibuRegisterClass
        Public PS4_ACK_RESPONSE As MalibuModule.MalibuRegisterClass
        Public SVID_DISABLE_PS_IN_DVID As MalibuModule.MalibuRegisterClass
        Public SVID_PS_OVERRIDE As MalibuModule.MalibuRegisterClass
        Public SVID_PS_OVERRIDE_VAL As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' Both SVID_ and I2C_ drive-strength and input-level entries exist as four separate
        ''' fields. A change intended for both families must be made to each field.
        ''' </summary>
        Public SVID_DRIVE_STRENGTH_CONTROL As MalibuModule.MalibuRegisterClass
        Public SVID_INPUT_LEVEL_SEL As MalibuModule.MalibuRegisterClass
        Public I2C_DRIVE_STRENGTH_CONTROL As MalibuModule.MalibuRegisterClass
        Public I2C_INPUT_LEVEL_SEL As MalibuModule.MalibuRegisterClass

        ''' <summary>
        ''' The entries from here through LOW_POWER_WHEN_ENABLE_OFF follow the same rule: Nothing
        ''' until assigned, and replaceable by any caller.
        ''' </summary>
        Public INPUT_CURRENT_SENSE_MODE As MalibuModule.MalibuRegisterClass
        Public CHIP_ENABLE_DEBOUNCE_DELAY As MalibuModule.MalibuRegisterClass
        Public FCCM_MODE As MalibuModule.MalibuRegisterClass
        Public VID_DAC_HIGH_RES As MalibuModule.MalibuRegisterClass
        Public RELATIVE_OVP_THRESH_EN As MalibuModule.MalibuRegisterClass
        Public RELATIVE_OVP_THRESH As MalibuModule.MalibuRegisterClass
        Public RELATIVE_UVP_THRESH_EN As MalibuModule.MalibuRegisterClass
        Public RELATIVE_UVP_THRESH As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' The *_OVERRIDE_PIN fields from ROVP_OVERRIDE_PIN through ILIM_DOCP_OVERRIDE_PIN are
        ''' eight independent references. No grouping or collection of them is built here.
        ''' </summary>
        Public ROVP_OVERRIDE_PIN As MalibuModule.MalibuRegisterClass
        Public FOVP_OVERRIDE_PIN As MalibuModule.MalibuRegisterClass
        Public FCCM_OVERRIDE_PIN As MalibuModule.MalibuRegisterClass
        Public TON_OVERRIDE_PIN As MalibuModule.MalibuRegisterClass
        Public VBOOT_OVERRIDE_PIN As MalibuModule.MalibuRegisterClass
        Public LCF_ZERO_OVERRIDE_PIN As MalibuModule.MalibuRegisterClass
        Public ILIM_AOCP_OVERRIDE_PIN As MalibuModule.MalibuRegisterClass
        Public ILIM_DOCP_OVERRIDE_PIN As MalibuModule.MalibuRegisterClass
        Public DISABLE_RELATIVE_OVP As MalibuModule.MalibuRegisterClass
        Public DISABLE_RELATIVE_UVP As MalibuModule.MalibuRegisterClass
        Public BLANK_OV_SEL As MalibuModule.MalibuRegisterClass
        Public BLANK_UV_SEL As MalibuModule.MalibuRegisterClass
        Public BLANK_OC_SEL As MalibuModule.MalibuRegisterClass
        Public DISABLE_DIGITAL_OCP As MalibuModule.MalibuRegisterClass
        Public AOCP_THRESH_SEL As MalibuModule.MalibuRegisterClass
        Public DOCP_FROM_AOCP As MalibuModule.MalibuRegisterClass
        Public FIXED_OVP_THRESH As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' LOOP_COMPENSATION_FILTER_ZERO_4 down to _0 are five separate fields declared in
        ''' descending index order. They cannot be indexed by number, so code must name each one.
        ''' </summary>
        Public LOOP_COMPENSATION_FILTER_ZERO_4 As MalibuModule.MalibuRegisterClass
        Public LOOP_COMPENSATION_FILTER_ZERO_3 As MalibuModule.MalibuRegisterClass
        Public LOOP_COMPENSATION_FILTER_ZERO_2 As MalibuModule.MalibuRegisterClass
        Public LOOP_COMPENSATION_FILTER_ZERO_1 As MalibuModule.MalibuRegisterClass
        Public LOOP_COMPENSATION_FILTER_ZERO_0 As MalibuModule.MalibuRegisterClass
        Public LOW_POWER_WHEN_ENABLE_OFF As MalibuModule.MalibuRegisterClass


        ''' <summary>
        ''' The entries from here through USER_PASSWORD form the next visual group. Their position
        ''' gives them no link to ComUserStart or ComUserEnd beyond what assigning code sets up.
        ''' </summary>
        Public GPR_USR_0 As MalibuModule.MalibuRegisterClass
        Public UVP_REL_DB_SEL As MalibuModule.MalibuRegisterClass
        Public OVP_REL_DB_SEL As MalibuModule.MalibuRegisterClass
        Public OVP_FIXED_DB_SEL As MalibuModule.MalibuRegisterClass
        Public COT_DEM_FAST_EXIT As MalibuModule.MalibuRegisterClass
        Public COT_MINTOFF_SEL As MalibuModule.MalibuRegisterClass
        Public ENABLE_FOR_ATE As MalibuModule.MalibuRegisterClass
        Public IIN_PD As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' VID_DIRECT_CLR_ON_0V_VID is separate from VID_DIRECT_MODE and VID_DIRECT_VALUE, which
        ''' are declared later. Each of the three is assigned independently.
        ''' </summary>
        Public VID_DIRECT_CLR_ON_0V_VID As MalibuModule.MalibuRegisterClass
        Public NVM_MRX_FROM_RMAP As MalibuModule.MalibuRegisterClass
        Public READ_PROTECT_SECTION As MalibuModule.MalibuRegisterClass
        Public WRITE_PROTECT_SECTION As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' The PMB_MFR_ entries are four separate references. The class holds no text or values for
        ''' them itself.
        ''' </summary>
        Public PMB_MFR_ID As MalibuModule.MalibuRegisterClass
        Public PMB_MFR_DATE As MalibuModule.MalibuRegisterClass
        Public PMB_MFR_MODEL As MalibuModule.MalibuRegisterClass
        Public PMB_MFR_REVISION As MalibuModule.MalibuRegisterClass
        Public USER_PASSWORD As MalibuModule.MalibuRegisterClass

        ''' <summary>
        ''' FAIL_CODE_NONSTICK and FAIL_CODE_STICKY are two distinct fields. Any clearing or copying
        ''' between them happens outside this class.
        ''' </summary>
        Public FAIL_CODE_NONSTICK As MalibuModule.MalibuRegisterClass
        Public FAIL_CODE_STICKY As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' TRIM_PASSWORD_CORRECT and USER_PASSWORD_CORRECT are separate fields from TRIM_PASSWORD,
        ''' USER_PASSWORD and the *_TRY_PASSWORD entries. The class compares none of them.
        ''' </summary>
        Public TRIM_PASSWORD_CORRECT As MalibuModule.MalibuRegisterClass
        Public USER_PASSWORD_CORRECT As MalibuModule.MalibuRegisterClass

        ''' <summary>
        ''' The A2D_ group from here to A2D_UVP_REL_DB sits apart from the *_DB_SEL fields declared
        ''' earlier. Each name is its own reference.
        ''' </summary>
        Public A2D_DRV_TST_EN_2ND_COND As MalibuModule.MalibuRegisterClass
        Public A2D_DRV_TST_UVLO_HV As MalibuModule.MalibuRegisterClass
        Public A2D_OVP_FIXED_DB As MalibuModule.MalibuRegisterClass
        Public A2D_OVP_REL_DB As MalibuModule.MalibuRegisterClass
        Public A2D_UVP_REL_DB As MalibuModule.MalibuRegisterClass

        ''' <summary>
        ''' The fault and status references from here to OT_WARN are each Nothing until assigned,
        ''' like every register field in the class.
        ''' </summary>
        Public VIN_OV_FAULT As MalibuModule.MalibuRegisterClass
        Public DRV_HIGH_SIDE_SHORT As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' DRV_HIGH_SIDE_SHORT_RAW is a different field from DRV_HIGH_SIDE_SHORT. Nothing here
        ''' derives one from the other.
        ''' </summary>
        Public DRV_HIGH_SIDE_SHORT_RAW As MalibuModule.MalibuRegisterClass
        Public VCC_GOOD As MalibuModule.MalibuRegisterClass
        Public VIN_GOOD As MalibuModule.MalibuRegisterClass
        Public VOUT_OV_FAULT As MalibuModule.MalibuRegisterClass
        Public IOUT_OC_FAULT As MalibuModule.MalibuRegisterClass
        Public OT_FAULT As MalibuModule.MalibuRegisterClass
        Public OT_WARN As MalibuModule.MalibuRegisterClass

        ''' <summary>
        ''' The entries from here to TEMPERATURE are only references. This class stores no units,
        ''' scaling or cached readings for them.
        ''' </summary>
        Public OUTPUT_VOLTAGE As MalibuModule.MalibuRegisterClass
        Public OUTPUT_CURRENT As MalibuModule.MalibuRegisterClass
        Public INPUT_CURRENT As MalibuModule.MalibuRegisterClass
        Public TEMPERATURE As MalibuModule.MalibuRegisterClass

        ''' <summary>
        ''' CURRENT_OUT_MAX, VOLTAGE_OUT_MAX and TEMPERATURE_MAX are separate from OUTPUT_CURRENT,
        ''' OUTPUT_VOLTAGE and TEMPERATURE. The class does no comparison or tracking between them.
        ''' </summary>
        Public CURRENT_OUT_MAX As MalibuModule.MalibuRegisterClass
        Public VOLTAGE_OUT_MAX As MalibuModule.MalibuRegisterClass
        Public TEMPERATURE_MAX As MalibuModule.MalibuRegisterClass

        ''' <summary>
        ''' The entries from here to GND_F are a further visual group with no behaviour of their
        ''' own.
        ''' </summary>
        Public ENABLE_ANY As MalibuModule.MalibuRegisterClass
        Public PS_DAC As MalibuModule.MalibuRegisterClass
        Public VDAC_VALUE As MalibuModule.MalibuRegisterClass
        Public VIN_FINAL As MalibuModule.MalibuRegisterClass
        Public VCC_FINAL As MalibuModule.MalibuRegisterClass
        Public VOUT_F As MalibuModule.MalibuRegisterClass
        Public GND_F As MalibuModule.MalibuRegisterClass

        ''' <summary>
        ''' The PIN_CALC_ and *_PIN_VALUE entries are independent fields. Nothing in the class
        ''' computes one from another.
        ''' </summary>
        Public MISC_ADC_OUTPUT_S1 As MalibuModule.MalibuRegisterClass
        Public DVID_ACTIVE As MalibuModule.MalibuRegisterClass
        Public PIN_CALC_SVID_PROTOCOL_ID As MalibuModule.MalibuRegisterClass
        Public MISC_ADC_OUTPUT_GAIN_OFFSET As MalibuModule.MalibuRegisterClass
        Public ADDR_PIN_VALUE As MalibuModule.MalibuRegisterClass
        Public ILIM_PIN_VALUE As MalibuModule.MalibuRegisterClass
        Public TON_PIN_VALUE As MalibuModule.MalibuRegisterClass
        Public VBOOT_PIN_VALUE As MalibuModule.MalibuRegisterClass
        Public PIN_CALC_VOUT_COMMAND As MalibuModule.MalibuRegisterClass
        Public PIN_CALC_SVID_VBOOT As MalibuModule.MalibuRegisterClass
        Public PIN_CALC_SVID_VID_STEP_SEL As MalibuModule.MalibuRegisterClass
        Public PIN_CALC_D2A_OVP_THRESH As MalibuModule.MalibuRegisterClass
        Public PIN_CALC_D2A_UVP_THRESH As MalibuModule.MalibuRegisterClass
        Public PIN_CALC_D2A_FIXED_OVP_THRESH As MalibuModule.MalibuRegisterClass
        Public PIN_CALC_FCCM_MODE As MalibuModule.MalibuRegisterClass
        Public PIN_CALC_D2A_TON_SELECT As MalibuModule.MalibuRegisterClass
        Public PIN_CALC_D2A_OCP_CONTROL As MalibuModule.MalibuRegisterClass
        Public PIN_CALC_D2A_LCF_ZERO As MalibuModule.MalibuRegisterClass

        ''' <summary>
        ''' The entries from here through NVM_MRB are individual references.
        ''' </summary>
        Public NVM_TEST_OP_ERR As MalibuModule.MalibuRegisterClass
        Public NVM_ARRAY_CLEAN_FAIL As MalibuModule.MalibuRegisterClass
        Public NVM_SENSE_AMP_FAIL As MalibuModule.MalibuRegisterClass
        Public NVM_BAD_PROG_PIN_VALUE As MalibuModule.MalibuRegisterClass
        Public NVM_READ_NO_IMAGE As MalibuModule.MalibuRegisterClass
        Public NVM_RETRY_ACTIVE As MalibuModule.MalibuRegisterClass
        Public NVM_RETRY_CNT As MalibuModule.MalibuRegisterClass
        Public NVM_USER_LOADED As MalibuModule.MalibuRegisterClass
        Public NVM_TRIM_LOADED As MalibuModule.MalibuRegisterClass
        Public NVM_CNFG_LOADED As MalibuModule.MalibuRegisterClass
        Public NVM_PROGRAM_INVALID_IMAGE As MalibuModule.MalibuRegisterClass
        Public NVM_PROGRAM_FAIL As MalibuModule.MalibuRegisterClass
        Public NVM_PROGRAM_SOAK_CNT As MalibuModule.MalibuRegisterClass
        Public NVM_PROGRAM_SOAK_TOTAL As MalibuModule.MalibuRegisterClass
        Public NVM_USER_IMAGE_SEL As MalibuModule.MalibuRegisterClass
        Public NVM_CRC_ERR As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' NVM_CRC_CALC_MSB and NVM_CRC_CALC_LSB are stored as two separate fields, as are
        ''' NVM_PTR_USER_MSB and NVM_PTR_USER_LSB. Any combined value has to be built by the reader
        ''' from both halves.
        ''' </summary>
        Public NVM_CRC_CALC_MSB As MalibuModule.MalibuRegisterClass
        Public NVM_CRC_CALC_LSB As MalibuModule.MalibuRegisterClass
        Public NVM_VPP_MON As MalibuModule.MalibuRegisterClass
        Public NVM_NUM_USER_IMAGES As MalibuModule.MalibuRegisterClass
        Public NVM_PTR_CNFG As MalibuModule.MalibuRegisterClass
        Public NVM_PTR_TRIM As MalibuModule.MalibuRegisterClass
        Public NVM_PTR_USER_MSB As MalibuModule.MalibuRegisterClass
        Public NVM_PTR_USER_LSB As MalibuModule.MalibuRegisterClass
        Public NVM_MR As MalibuModule.MalibuRegisterClass
        Public NVM_MRA As MalibuModule.MalibuRegisterClass
        Public NVM_MRB As MalibuModule.MalibuRegisterClass


        ''' <summary>
        ''' FPGA_RO_0 is separate from FPGA_RW_0 through FPGA_RW_3 declared below. The RO and RW
        ''' parts of the names are not enforced by the class; each field accepts any assignment.
        ''' </summary>
        Public FPGA_RO_0 As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' The FORCE_ entries from here to FORCE_FLOOR_UNPARK are plain references. The class
        ''' triggers no action when one is assigned or read.
        ''' </summary>
        Public FORCE_FAULTS As MalibuModule.MalibuRegisterClass
        Public CLEAR_STICKY_CODES As MalibuModule.MalibuRegisterClass
        Public FORCE_ADDR_IEXT_EN As MalibuModule.MalibuRegisterClass
        Public FORCE_ILIM_IEXT_EN As MalibuModule.MalibuRegisterClass
        Public FORCE_TONMODE_IEXT_EN As MalibuModule.MalibuRegisterClass
        Public FORCE_VBOOT_IEXT_EN As MalibuModule.MalibuRegisterClass
        Public FORCE_COT_DEM_SOFT_RESET As MalibuModule.MalibuRegisterClass
        Public FORCE_INIT_DONE_OFF As MalibuModule.MalibuRegisterClass
        Public FORCE_VIN_GOOD As MalibuModule.MalibuRegisterClass
        Public FORCE_NVM_USER_LOADED As MalibuModule.MalibuRegisterClass
        Public FORCE_NVM_TRIM_LOADED As MalibuModule.MalibuRegisterClass
        Public FORCE_SS_DONE As MalibuModule.MalibuRegisterClass
        Public FORCE_FLOOR_UNPARK As MalibuModule.MalibuRegisterClass

        ''' <summary>
        ''' POR_TESTMODE, TEST_IN_PROGRESS_RMAP and SOFT_RESET are stored like any other field.
        ''' Assigning them here has no side effect.
        ''' </summary>
        Public POR_TESTMODE As MalibuModule.MalibuRegisterClass
        Public TEST_IN_PROGRESS_RMAP As MalibuModule.MalibuRegisterClass
        Public SOFT_RESET As MalibuModule.MalibuRegisterClass

        'regs in rmap block
        Public SVID_TEST_CURRENT_RATIO As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' The fields from here through SCAN_ESCHEW_EXT_CHAINS_EN follow the same default-Nothing
        ''' rule as the rest of the class.
        ''' </summary>
        Public SVID_TEST_CURRENT_EN As MalibuModule.MalibuRegisterClass
        Public SCAN_CLK_ENABLES_EN As MalibuModule.MalibuRegisterClass
        Public EDT_BYPASS_EN As MalibuModule.MalibuRegisterClass
        Public SCAN_SPEED_MODE_EN As MalibuModule.MalibuRegisterClass
        Public IDDQ_MODE_EN As MalibuModule.MalibuRegisterClass
        Public SCAN_MODE_EN As MalibuModule.MalibuRegisterClass
        Public SCAN_ESCHEW_EXT_CHAINS_EN As MalibuModule.MalibuRegisterClass

        ''' <summary>
        ''' BOOT_REFRESH_PULSE_DISABLE and TELEM_ADC_DISABLE form a two-field visual group.
        ''' </summary>
        Public BOOT_REFRESH_PULSE_DISABLE As MalibuModule.MalibuRegisterClass
        Public TELEM_ADC_DISABLE As MalibuModule.MalibuRegisterClass

        ''' <summary>
        ''' The long run from here through VID_DIRECT_VALUE continues under the same visual heading.
        ''' Each entry is an independent public reference.
        ''' </summary>
        Public BG_CC_USE_TR_1U As MalibuModule.MalibuRegisterClass
        Public BG_AMP_ENABLE As MalibuModule.MalibuRegisterClass
        Public CSA_INT_CLK_EN As MalibuModule.MalibuRegisterClass
        Public CSA_DISABLE As MalibuModule.MalibuRegisterClass
        Public CSA_CORR_DIS As MalibuModule.MalibuRegisterClass
        Public CSA_CONTROL As MalibuModule.MalibuRegisterClass
        Public AFEA_DISABLE As MalibuModule.MalibuRegisterClass
        Public COT_ENGINE_DISABLE As MalibuModule.MalibuRegisterClass
        Public OCP_ZCD_DISABLE As MalibuModule.MalibuRegisterClass
        Public IMON_DIODE_EMULATION_DIS As MalibuModule.MalibuRegisterClass
        Public ENABLE_ALTERNATE_VDD_1P2 As MalibuModule.MalibuRegisterClass
        Public IBIAS_EXT_EN As MalibuModule.MalibuRegisterClass
        Public IBIAS_INT_EN As MalibuModule.MalibuRegisterClass
        Public IIN_EN_100MV_OFFSET As MalibuModule.MalibuRegisterClass
        Public PWM_DTC_EN As MalibuModule.MalibuRegisterClass
        Public DRV_HSS_DET_EN As MalibuModule.MalibuRegisterClass
        Public DRV_UVLO_BOOT_EN As MalibuModule.MalibuRegisterClass
        Public DRV_LS_TRISTATE As MalibuModule.MalibuRegisterClass
        Public DRV_TST_UVLO_VDDHS As MalibuModule.MalibuRegisterClass
        Public DRV_TST_UVLO_VSSH As MalibuModule.MalibuRegisterClass
        Public DRV_TEST_EN As MalibuModule.MalibuRegisterClass
        Public DRV_DISABLE As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' POWER_DOWNS is a single field, not a collection, despite its plural name.
        ''' </summary>
        Public POWER_DOWNS As MalibuModule.MalibuRegisterClass
        Public SVID_LOOPBACK_CLK_IN As MalibuModule.MalibuRegisterClass
        Public SVID_LOOPBACK_DAT_IN As MalibuModule.MalibuRegisterClass
        Public VDDD_BYPASS_EN As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' The TST_ entries from here to TST_Q1_AND_Q2_ACT are separate fields. The class keeps no
        ''' rule about which of them may be set together.
        ''' </summary>
        Public TST_DTC_HS As MalibuModule.MalibuRegisterClass
        Public TST_DTC_LS As MalibuModule.MalibuRegisterClass
        Public TST_PWM_LOGIC As MalibuModule.MalibuRegisterClass
        Public TST_FORCE_TRISTATE As MalibuModule.MalibuRegisterClass
        Public TST_FORCE_HS As MalibuModule.MalibuRegisterClass
        Public TST_FORCE_LS As MalibuModule.MalibuRegisterClass
        Public TST_Q1_AND_Q2_ACT As MalibuModule.MalibuRegisterClass
        Public DTB_SELECT As MalibuModule.MalibuRegisterClass
        Public DTB_EN As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' The MISC_ADC_ test and control entries here are distinct from the MISC_ADC_CH gain and
        ''' offset fields and from MISC_ADC_OUTPUT_S1. No mapping links these groups.
        ''' </summary>
        Public MISC_ADC_PVIN_DIV_EN As MalibuModule.MalibuRegisterClass
        Public MISC_ADC_AAF_BYPASS As MalibuModule.MalibuRegisterClass
        Public MISC_ADC_FREEZE As MalibuModule.MalibuRegisterClass
        Public MISC_ADC_TEST_BYPASS As MalibuModule.MalibuRegisterClass
        Public MISC_ADC_TEST_CHNR As MalibuModule.MalibuRegisterClass
        Public MISC_ADC_TEST_CYCNR As MalibuModule.MalibuRegisterClass
        Public MISC_ADC_TEST_SHNR As MalibuModule.MalibuRegisterClass
        Public ATB_MUX_SEL As MalibuModule.MalibuRegisterClass
        Public ATB_BLOCK_SEL As MalibuModule.MalibuRegisterClass
        Public AFED_DTB_SEL As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' LDO_TRIM_USER is a different field from LDO_TRIM. Updating one leaves the other as it
        ''' was.
        ''' </summary>
        Public LDO_TRIM_USER As MalibuModule.MalibuRegisterClass
        Public VID_DIRECT_MODE As MalibuModule.MalibuRegisterClass
        Public VID_DIRECT_VALUE As MalibuModule.MalibuRegisterClass


        'reg in lock
        Public FAULTS_DISABLE As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' The entries from here to PRODUCT_ID are the last register references in the class. They
        ''' follow the same rule: Nothing until assigned and replaceable by any caller.
        ''' </summary>
        Public I2C_PMB_ADDR_LOCK As MalibuModule.MalibuRegisterClass
        Public DEBUG_LOCK As MalibuModule.MalibuRegisterClass
        Public TRIM_LOCK As MalibuModule.MalibuRegisterClass
        Public NVM_COMMAND As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' TRIM_TRY_PASSWORD and USER_TRY_PASSWORD are plain references. The class does not compare
        ''' them with TRIM_PASSWORD or USER_PASSWORD.
        ''' </summary>
        Public TRIM_TRY_PASSWORD As MalibuModule.MalibuRegisterClass
        Public USER_TRY_PASSWORD As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' FPGA_RW_0 through FPGA_RW_3 are four named fields rather than an array. A fifth would
        ''' need a new declaration.
        ''' </summary>
        Public FPGA_RW_0 As MalibuModule.MalibuRegisterClass
        Public FPGA_RW_1 As MalibuModule.MalibuRegisterClass
        Public FPGA_RW_2 As MalibuModule.MalibuRegisterClass
        Public FPGA_RW_3 As MalibuModule.MalibuRegisterClass
        Public PMB_REVISION As MalibuModule.MalibuRegisterClass
        Public PMB_CAPABILITY As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' RTL_RELEASE_YMDD and RTL_RELEASE_HHMM are separate fields. Nothing here joins or formats
        ''' them.
        ''' </summary>
        Public RTL_RELEASE_YMDD As MalibuModule.MalibuRegisterClass
        Public RTL_RELEASE_HHMM As MalibuModule.MalibuRegisterClass
        Public SILICON_VER As MalibuModule.MalibuRegisterClass
        Public PRODUCT_ID As MalibuModule.MalibuRegisterClass

        ''' <summary>
        ''' isOTP is Nothing until a new List(Of Integer) is assigned, so calling Add or Contains
        ''' before that throws a NullReferenceException. A List keeps insertion order and accepts
        ''' duplicates, so a value added twice is stored twice, and Contains scans the items one by
        ''' one. The dictionary declared after it is also Nothing until created; unlike the list,
        ''' its Add rejects a duplicate key with an ArgumentException, and reading a missing key
        ''' through the indexer throws KeyNotFoundException.
        ''' </summary>
        Public isOTP As List(Of Integer)

        ''PMBus Registers

        Public dictPMBusOTPRegisters As Dictionary(Of Integer, String)

    End Class

End Module
