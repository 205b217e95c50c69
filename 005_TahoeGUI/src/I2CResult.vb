''' <summary>
''' The outcome of a register transfer as the UsbCommandModule routines return it: 0 when the
''' device acknowledged and the data arrived.
''' </summary>
Public Enum I2CResult
    ACK = 0
End Enum
