''' <summary>
''' Status returned by WriteRegisterList/ReadRegisterList (UsbError): 0 is success, -1 a USB
''' transfer that failed because the adapter did not answer, -2 an I2C error from the device.
''' </summary>
Public Enum bcCommStatusResult
    bcCommStatusNotDetected = -1
End Enum
