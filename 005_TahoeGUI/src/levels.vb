''' <summary>
''' Node levels of the device tree: the board at 0, its groups at 1 and their devices at 2.
''' </summary>
Public Enum levels
    L0_Board = 0
    L2_Device = 2
End Enum
