''' <summary>
''' The Sierra menu's Restore NVM to Registers dialog: the board-wide restore dialog, which already
''' sends the restore command to Sierra devices.
''' </summary>
Public Class SierraNVMRestore
    Inherits NVMRestoreRegisters
End Class
