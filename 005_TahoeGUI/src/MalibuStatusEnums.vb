''' <summary>
''' Return codes of MalibuReadRegister/MalibuWriteRegister: 0 when the transfer went through,
''' -1 when the adapter is not there (as UsbTxRequest returns it).
''' </summary>
Public Enum ReturnInfo
    AllOK = 0
    USBnot_init = -1
End Enum

''' <summary>
''' DeviceClass.i2cOK is 2 for a device that answers.
''' </summary>
Public Enum CommStatus
    ComOk = 2
End Enum

''' <summary>
''' Pass is the i2cOK value of a device that answers; Fail is a set fault bit in LoopAFault.
''' </summary>
Public Enum CheckStatus
    Fail = 1
    Pass = 2
End Enum

''' <summary>
''' A set bit in LoopAFault.
''' </summary>
Public Enum FaultDef
    fault = 1
End Enum
