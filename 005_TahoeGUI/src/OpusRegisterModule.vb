Partial Module OpusRegisterModule
    ''' <summary>
    ''' The single register set of the Opus family, in the design of MalibuR1RegisterModule: one
    ''' shared instance, a dictionary by register name and a 2-D array with one row per field.
    ''' </summary>
    Public Opus As New OpusRegister
    ''' <summary>
    ''' Keyed by register name, as OpusRegisterTable looks registers up.
    ''' </summary>
    Public OpusRegisterDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' Each row is one field in 15 columns: 0 name, 1 page, 2 page index, 3 address, 4 start bit,
    ''' 5 length, 6 access, 7 reset value, 8 description, 9 signed, 10 delta, 11 offset, 12 max,
    ''' 13 min, 14 unit, in the order of the RegisterClass constructor. The Opus register map
    ''' (pages, addresses, bits) is not in the source tree, so the array holds no rows.
    ''' </summary>
    Public OpusRegisterArray(,) As String = New String(-1, 14) {}

End Module
