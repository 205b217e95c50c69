Imports TahoeGUI.UtilityModule

Module OpusModule
    ''' <summary>
    ''' Fault names by bit position, 83 entries (0 to 82), as OpusTelemetry indexes them (MainForm
    ''' counts 0 to 62); "?" marks a position with no name. The Opus fault names are not in the
    ''' source tree, so each position is named by its bit ("Fault bit 3").
    ''' </summary>
    Public OpusFaults() As String = Enumerable.Range(0, 83).Select(Function(bit) "Fault bit " & bit).ToArray()

    ''' <summary>
    ''' The PAGE value of each page index, as SaveSystemFile writes the Opus pages: indexes 0 to 4
    ''' are pages 20h, 21h, 22h, 23h and 2Fh, index 10 is page 4Fh. Indexes 5 to 9 are not named
    ''' anywhere in the source tree and stay 0.
    ''' </summary>
    Public OpusPages() As Byte = {&H20, &H21, &H22, &H23, &H2F, &H0, &H0, &H0, &H0, &H0, &H4F}

    ''' <summary>
    ''' The words of the Opus register map, one per page and address, in map order.
    ''' </summary>
    Private Function OpusWords() As List(Of BufferClass)
        Dim words As New List(Of BufferClass)
        For Each register As RegisterClass In OpusRegisterDictionary.Values
            If Not words.Exists(Function(w) w.PageIndex = register.PageIndex And w.Address = register.Address) Then
                Dim buffer As New BufferClass
                buffer.PageIndex = register.PageIndex
                buffer.Address = register.Address
                words.Add(buffer)
            End If
        Next
        Return words
    End Function

    ''' <summary>
    ''' Reads every register word of the map into the device's page buffer.
    ''' </summary>
    Public Function ReadOpus(groupIndex As Integer, deviceIndex As Integer, Optional writePassword As Boolean = False) As Integer
        Dim bufferList As List(Of BufferClass) = OpusWords()
        For Each buffer As BufferClass In bufferList
            buffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(buffer.PageIndex, buffer.Address).Substring(0, 2)
            buffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(buffer.PageIndex, buffer.Address).Substring(2, 2)
        Next
        If bufferList.Count = 0 Then Return 0
        Return ReadBufferList(groupIndex, deviceIndex, bufferList, True, writePassword)
    End Function

    ''' <summary>
    ''' Writes every register word of the map from the device's page buffer.
    ''' </summary>
    Public Function WriteOpus(groupIndex As Integer, deviceIndex As Integer, Optional writePassword As Boolean = False) As Integer
        Dim bufferList As List(Of BufferClass) = OpusWords()
        For Each buffer As BufferClass In bufferList
            buffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(buffer.PageIndex, buffer.Address).Substring(0, 2)
            buffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(buffer.PageIndex, buffer.Address).Substring(2, 2)
        Next
        If bufferList.Count = 0 Then Return 0
        Return WriteBufferList(groupIndex, deviceIndex, bufferList, True, writePassword)
    End Function

    ''' <summary>
    ''' The page-buffer words of the map in map order, for the CRC of the configuration. mcfgEn is
    ''' taken as the siblings take it; Opus has no MCFG_EN register in the map, so it is not used.
    ''' </summary>
    Public Function GenerateOpusChecksumArray(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal mcfgEn As Integer) As List(Of String)
        Dim DataList As New List(Of String)
        For Each buffer As BufferClass In OpusWords()
            DataList.Add(Board.Group(groupIndex).Device(deviceIndex).PageBuffer(buffer.PageIndex, buffer.Address))
        Next
        Return DataList
    End Function
End Module
