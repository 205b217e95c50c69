Module MiscModule
    ''' <summary>
    ''' Register page of a Malibu memory, the page argument of MalibuWriteRegister. The NVM image
    ''' is page 0, as MalibuR1TrimPatch writes it.
    ''' </summary>
    Public Enum MemoryType
        Nvm = 0
    End Enum
End Module
