Partial Module OpusRegisterModule
    ''' <summary>
    ''' Keyed by register name, as OpusRegisterTable looks registers up.
    ''' </summary>
    Public OpusRegisterDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' Each row is one field in 15 columns: 0 name, 1 page, 2 page index, 3 address, 4 start bit,
    ''' 5 length, 6 access, 7 reset value, 8 description, 9 signed, 10 delta, 11 offset, 12 max,
    ''' 13 min, 14 unit, in the order of the RegisterClass constructor. The Opus register map
    ''' (pages, addresses) is not in the source tree: each field that the code uses takes a whole
    ''' 16-bit word of its own on page 20h from address 1 (0 is PAGE), a stand-in placement in which
    ''' no two fields share bits.
    ''' </summary>
    Public OpusRegisterArray(,) As String = New String(,) {
        {"CLR_FAULTS_SEND_BYTE", "&H20", "0", "1", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"DOWNLOAD_CONFIG_0_CRC_0", "&H20", "0", "2", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"DOWNLOAD_CONFIG_0_CRC_1", "&H20", "0", "3", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP0_FH_FAULT_0", "&H20", "0", "4", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP0_FH_FAULT_1", "&H20", "0", "5", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP0_FH_FAULT_2", "&H20", "0", "6", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP0_FH_FAULT_3", "&H20", "0", "7", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP0_FH_FAULT_4", "&H20", "0", "8", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP0_FH_FAULT_5", "&H20", "0", "9", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP0_FH_FAULT_INT_2", "&H20", "0", "10", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP0_IIN_SLOW", "&H20", "0", "11", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP0_IOUT_SLOW", "&H20", "0", "12", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP0_IPH_PHASE_SEL", "&H20", "0", "13", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP0_IPH_SLOW", "&H20", "0", "14", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP0_NPH_MAX", "&H20", "0", "15", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP0_POUT_SLOW", "&H20", "0", "16", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP0_TEMP", "&H20", "0", "17", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP0_VID_TABLE", "&H20", "0", "18", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP0_VIN_SLOW", "&H20", "0", "19", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP0_VOUT_SLOW", "&H20", "0", "20", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP1_FH_FAULT_0", "&H20", "0", "21", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP1_FH_FAULT_1", "&H20", "0", "22", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP1_FH_FAULT_2", "&H20", "0", "23", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP1_FH_FAULT_3", "&H20", "0", "24", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP1_FH_FAULT_4", "&H20", "0", "25", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP1_FH_FAULT_5", "&H20", "0", "26", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP1_IOUT_SLOW", "&H20", "0", "27", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP1_IPH_PHASE_SEL", "&H20", "0", "28", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP1_IPH_SLOW", "&H20", "0", "29", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP1_NPH_MAX", "&H20", "0", "30", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP1_POUT_SLOW", "&H20", "0", "31", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP1_TEMP", "&H20", "0", "32", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP1_VID_TABLE", "&H20", "0", "33", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP1_VOUT_SLOW", "&H20", "0", "34", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP2_FH_FAULT_0", "&H20", "0", "35", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP2_FH_FAULT_1", "&H20", "0", "36", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP2_FH_FAULT_2", "&H20", "0", "37", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP2_FH_FAULT_3", "&H20", "0", "38", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP2_FH_FAULT_4", "&H20", "0", "39", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP2_FH_FAULT_5", "&H20", "0", "40", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP2_FH_FAULT_INT_2", "&H20", "0", "41", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP2_IOUT_SLOW", "&H20", "0", "42", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP2_IPH_PHASE_SEL", "&H20", "0", "43", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP2_IPH_SLOW", "&H20", "0", "44", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP2_NPH_MAX", "&H20", "0", "45", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP2_POUT_SLOW", "&H20", "0", "46", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP2_TEMP", "&H20", "0", "47", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP2_VOUT_SLOW", "&H20", "0", "48", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"PIN_SLOW", "&H20", "0", "49", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"PMB_HP_EN", "&H20", "0", "50", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"PMB_TORRITIX_EN", "&H20", "0", "51", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"REG_PASSWORD", "&H20", "0", "52", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""},
        {"LP2_VID_TABLE", "&H20", "0", "53", "0", "16", "RW_2", "0", "", "False", "1", "0", "65535", "0", ""}}

    ''' <summary>
    ''' The single register set of the Opus family, in the design of MalibuR1RegisterModule: one
    ''' shared instance, a dictionary by register name and a 2-D array with one row per field.
    ''' </summary>
    ' Declared after the table, so that it exists when its constructor reads it.
    Public Opus As New OpusRegister

    Partial Public Class OpusRegister

        ' Each row makes its field's RegisterClass, set on the field of the same name and added
        ' to OpusRegisterDictionary under that name.
        Public Sub New()
            For i As Integer = 0 To OpusRegisterArray.GetUpperBound(0)
                Dim reg As New RegisterClass(OpusRegisterArray(i, 0), CByte(OpusRegisterArray(i, 1)), CInt(OpusRegisterArray(i, 2)), CByte(OpusRegisterArray(i, 3)), CInt(OpusRegisterArray(i, 4)), CInt(OpusRegisterArray(i, 5)), OpusRegisterArray(i, 6), CInt(OpusRegisterArray(i, 7)), OpusRegisterArray(i, 8), CBool(OpusRegisterArray(i, 9)), CSng(OpusRegisterArray(i, 10)), CSng(OpusRegisterArray(i, 11)), CSng(OpusRegisterArray(i, 12)), CSng(OpusRegisterArray(i, 13)), OpusRegisterArray(i, 14))
                GetType(OpusRegister).GetField(reg.Register).SetValue(Me, reg)
                OpusRegisterDictionary(reg.Register) = reg
            Next
        End Sub

    End Class

End Module
