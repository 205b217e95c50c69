''' <summary>
''' Shared store of per-image config lines that the XCF load and save handlers read and write.
''' </summary>
Public Module TahoeConfigData
    ''' <summary>
    ''' Bounds are inclusive: 16 images (0-15) by 13 lines each (0-12).
    ''' </summary>
    Public ConfigData(15, 12) As String

End Module
