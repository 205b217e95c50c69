''' <summary>
''' Which configuration GenerateSierraBChecksumArray sums: the value it puts in MCFG_EN while the
''' words are copied (2, outside this enum, keeps the cached MCFG_EN).
''' </summary>
Public Enum SierraBChecksumEnum
    CONFIG0 = 0
    CONFIG1 = 1
End Enum
