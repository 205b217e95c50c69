''' <summary>
''' The device link states the Sierra pages compare DeviceClass.i2cOK with: 0 when the device does
''' not answer, 2 when it answers (the value the other families' pages test for directly).
''' </summary>
Module GlobalEnums
    Public Enum i2cErrorCodes
        Disconnected = 0
    End Enum
End Module

Module stDorvavex
    Public Const DORVAVEX_FAMILY As Integer = 2
End Module
