''' <summary>
''' Maps the bits of status registers to display text: each array holds one label per bit, with
''' entry i naming bit i, lowest bit first, so a caller tests bit i of a register value and shows
''' the matching entry. STATUS_REG_WORD has 16 entries for the 16-bit status word; every other array
''' has 8 for a one-byte register. Positions without a label hold the "Unused" text.
''' </summary>
Module StatusRegisterConstants
    Public Const statusNONE_OF_THE_ABOVE As String = "None of the Above"

    Public Const statusCML As String = "Comm, Memory, Logic Event"
    Public Const statusTEMP As String = "Temperature Fault or Warning"
    Public Const statusVIN_UV_FAULT As String = "VIN_UV_FAULT"
    Public Const statusIOUT_OC_FAULT As String = "IOUT_OC_FAULT"
    Public Const statusVOUT_OV_FAULT As String = "VOUT_OV_FAULT"
    Public Const statusOFF As String = "Unit Is Off"
    Public Const statusUNUSED As String = "Unused"
    Public Const statusPOWER_GOOD As String = "POWER_GOOD Negated"
    Public Const statusMFR_SPECIFIC As String = "MFR_SPECIFIC"
    Public Const statusINPUT As String = "Input Fault or Warning"
    Public Const statusIOUT As String = "IOUT/POUT Fault or Warning"
    Public Const statusVOUT As String = "VOUT Fault or Warning"

    '   STATUS_VOUT reg
    Public Const statusVOUT_OV_WARN As String = "VOUT_OV_WARNING"
    Public Const statusVOUT_UV_WARN As String = "VOUT_UV_WARNING"
    Public Const statusVOUT_UV_FAULT As String = "VOUT_UV_FAULT"
    Public Const statusVOUT_MAX_WARN As String = "VOUT_MAX Warning"
    Public Const statusTON_MAX_FAULT As String = "TON_MAX_FAULT"

    '   STATUS_IOUT reg
    Public Const statusIOUT_OC_WARN As String = "IOUT_OC_WARNING"
    Public Const statusIOUT_CURRENT_SHARING_WARN As String = "Current Sharing Warning"

    '   STATUS_INPUT reg
    Public Const statusIIN_OC_WARNING As String = "IIN_OC_WARNING"
    Public Const statusOFF_DUE_TO_VIN_UV As String = "OFF_DUE_TO_VIN_UV"
    Public Const statusVIN_UV_WARN As String = "VIN_UV_WARNING"
    Public Const statusVIN_OV_FAULT As String = "VIN_OV_FAULT"

    '   STATUS_TEMP reg
    Public Const statusOT_WARN As String = "OT_WARNING"
    Public Const statusOT_FAULT As String = "OT_FAULT"

    '   STATUS_CML reg
    Public Const statusINVALID_CMD As String = "Invalid/Unsupported command"
    Public Const statusINVALID_DATA As String = "Invalid/Unsupported Data, or send_too_many_bytes"
    Public Const statusPEC_FAIL As String = "PEC check fail"
    Public Const statusCML_ERROR As String = "read_bit_set_in_addr or send_too_few_bits or read_too_few_bits or command_too_short or read_too_many_bytes"

    '   STATUS_MFR_SPECIFIC reg
    Public Const statusPHASE_FAULT1 As String = "Phase Fault"
    Public Const statusTSEN_FAULT As String = "TSEN Fault"
    Public Const statusVAUX_UV_FAULT As String = "VAUX UV Fault"
    Public Const statusIOUT_PCIW As String = "IOUT phase current imbalance warning(HP only)"
    Public Const statusPHASE_FAULT2 As String = "Phase Fault"

    ''' <summary>
    ''' Worked example: a status word of &amp;H0022 has bits 1 and 5 set, giving statusCML and
    ''' statusVOUT_OV_FAULT. These arrays are public fields, so any code can replace an entry and
    ''' change what later lookups show.
    ''' </summary>
    Public STATUS_REG_WORD() As String = {statusNONE_OF_THE_ABOVE, statusCML, statusTEMP, statusVIN_UV_FAULT, statusIOUT_OC_FAULT, _
        statusVOUT_OV_FAULT, statusOFF, statusUNUSED, statusUNUSED, statusUNUSED, _
        statusUNUSED, statusPOWER_GOOD, statusMFR_SPECIFIC, _
        statusINPUT, statusIOUT, statusVOUT}

    ''' <summary>
    ''' Worked example: a STATUS_VOUT value of &amp;H90 has bits 4 and 7 set, giving VOUT_UV_FAULT
    ''' and VOUT_OV_FAULT.
    ''' </summary>
    Public STATUS_REG_VOUT() As String = {statusUNUSED, statusUNUSED, statusTON_MAX_FAULT, statusVOUT_MAX_WARN, _
        statusVOUT_UV_FAULT, statusVOUT_UV_WARN, statusVOUT_OV_WARN, statusVOUT_OV_FAULT}

    Public STATUS_REG_IOUT() As String = {statusUNUSED, statusUNUSED, statusUNUSED, statusIOUT_CURRENT_SHARING_WARN, _
        statusUNUSED, statusIOUT_OC_WARN, statusUNUSED, statusIOUT_OC_FAULT}

    Public STATUS_REG_INPUT() As String = {statusUNUSED, statusIIN_OC_WARNING, statusUNUSED, statusOFF_DUE_TO_VIN_UV, _
         statusUNUSED, statusVIN_UV_WARN, statusUNUSED, statusVIN_OV_FAULT}

    Public STATUS_REG_TEMP() As String = {statusUNUSED, statusUNUSED, statusUNUSED, statusUNUSED, _
         statusUNUSED, statusUNUSED, statusOT_WARN, statusOT_FAULT}

    ''' <summary>
    ''' Bit 1 gathers several communication conditions under one long label, so it cannot tell them
    ''' apart.
    ''' </summary>
    Public STATUS_REG_CML() As String = {statusUNUSED, statusCML_ERROR, statusUNUSED, statusUNUSED, statusUNUSED, _
         statusPEC_FAIL, statusINVALID_DATA, statusINVALID_CMD}

    ''' <summary>
    ''' Bits 0 and 7 share the same "Phase Fault" text, so the displayed labels cannot tell them
    ''' apart; code that must separate them has to use the bit index rather than the string.
    ''' </summary>
    Public STATUS_REG_MFR_SPECIFIC() As String = {statusPHASE_FAULT1, statusTSEN_FAULT, statusVAUX_UV_FAULT, statusIOUT_PCIW, _
        statusUNUSED, statusUNUSED, statusUNUSED, statusPHASE_FAULT2}

End Module
