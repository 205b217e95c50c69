' Builds command frames in the shared UsbIOBuffer and sends them through UsbTxRequest to write and
' read device registers over I2C. Each frame starts with a two-byte, low-first length that counts
' everything after those two bytes, then a command byte and a payload. The reply comes back in the
' same buffer with a status byte at index 0, and a nonzero status is reported as -2. The
' device-indexed methods take address, family and link state from Board.Group(...).Device(...) and
' return 0 without sending when OnLineMode is off. ReadRegisterList fills PageBuffer as four-digit
' hex strings, and the WriteRegister overloads send those strings back. Because every method
' writes into the same UsbIOBuffer, a frame has to be sent and its reply read before another
' method touches the buffer.
Partial Module UsbCommandModule

#Region "I2C Write"
    ''' <summary>
    ''' Write block of I2C
    ''' </summary>
    Public Function WriteBufferList(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal bufferList As List(Of BufferClass), Optional ByVal direct As Boolean = False, Optional ByVal writePassword As Boolean = False) As Integer
        Dim _err As Integer = 0
        Dim b As BufferClass
        ' Transfers begin at index 5 because bytes 0–4 are the header, which is filled in after
        ' the loop once the length and transfer count are known.
        Dim bufferIndex As Integer = 5
        ' lastPage starts at &HFF, so the first entry gets a page select unless its PageIndex is
        ' itself &HFF. After that, a page select is added only when PageIndex differs from the
        ' previous entry's. For pages 0, 0, 1, 0 that gives three page selects and four writes,
        ' seven transfers in all.
        Dim lastPage As Byte = &HFF
        ' totalTransfer counts transfers, not bytes, and becomes header byte 4. Being a Byte, it
        ' cannot count past 255.
        Dim totalTransfer As Byte = 0

        If OnLineMode = True Then
            ' Writes go ahead only when the device reports i2cOK = 2 or ForceI2cPMBusOk overrides
            ' it. Otherwise -2 is returned and nothing is sent.
            If Board.Group(groupIndex).Device(deviceIndex).i2cOK = 2 Or ForceI2cPMBusOk = True Then
                'unlock register write when writePassword is true
                If writePassword = True Then
                    ' The unlock adds two transfers ahead of the list in the same frame. The first
                    ' is a type-2 page select (address, 2, count byte 0, page) to the family's
                    ' password page. The second is a type-3 write of a fixed two-byte value to the
                    ' password register. Sharing one frame means the unlock and the writes go out
                    ' in a single request.
                    UsbIOBuffer(bufferIndex) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2
                    bufferIndex += 1
                    UsbIOBuffer(bufferIndex) = 2 'command
                    bufferIndex += 1
                    UsbIOBuffer(bufferIndex) = 0  'number of bytes
                    bufferIndex += 1

                    ' Tahoe, Sierra, SierraB and Sequoia all take the password page and address
                    ' from Tahoe.REG_PASSWORD, while Opus uses its own.
                    Select Case Board.Group(groupIndex).Device(deviceIndex).Family
                        Case "Tahoe", "Sierra", "SierraB", "Sequoia"
                            UsbIOBuffer(bufferIndex) = Tahoe.REG_PASSWORD.Page
                        Case "Opus"
                            UsbIOBuffer(bufferIndex) = Opus.REG_PASSWORD.Page
                        Case Else
                            'nothing
                    End Select
                    bufferIndex += 1
                    totalTransfer += 1   'total transfer

                    UsbIOBuffer(bufferIndex) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2 'slave address
                    bufferIndex += 1
                    UsbIOBuffer(bufferIndex) = 3  'command
                    bufferIndex += 1
                    Select Case Board.Group(groupIndex).Device(deviceIndex).Family
                        Case "Tahoe", "Sierra", "SierraB", "Sequoia"
                            UsbIOBuffer(bufferIndex) = Tahoe.REG_PASSWORD.Address
                        Case "Opus"
                            UsbIOBuffer(bufferIndex) = Opus.REG_PASSWORD.Address
                        Case Else
                            'nothing
                    End Select
                    bufferIndex += 1
                    UsbIOBuffer(bufferIndex) = &H2B 'low byte
                    bufferIndex += 1
                    UsbIOBuffer(bufferIndex) = &H74 'high byte
                    bufferIndex += 1
                    totalTransfer += 1   'total transfer
                End If

                ' Each entry becomes a five-byte type-3 transfer: shifted slave address, 3,
                ' register address, LowByte, then HighByte.
                For Each b In bufferList
                    If b.PageIndex <> lastPage Then
                        UsbIOBuffer(bufferIndex) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2
                        bufferIndex += 1
                        UsbIOBuffer(bufferIndex) = 2
                        bufferIndex += 1
                        UsbIOBuffer(bufferIndex) = 0
                        bufferIndex += 1
                        ' Only the "Tahoe" family maps PageIndex through TahoePages; every other
                        ' family uses SierraPages. Either way the byte sent is the table's entry,
                        ' not PageIndex itself.
                        If Board.Group(groupIndex).Device(deviceIndex).Family = "Tahoe" Then
                            UsbIOBuffer(bufferIndex) = TahoeModule.TahoePages(b.PageIndex)
                        Else
                            UsbIOBuffer(bufferIndex) = SierraModule.SierraPages(b.PageIndex)
                        End If
                        bufferIndex += 1
                        lastPage = b.PageIndex
                        totalTransfer += 1
                    End If
                    UsbIOBuffer(bufferIndex) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2
                    bufferIndex += 1
                    UsbIOBuffer(bufferIndex) = 3
                    bufferIndex += 1
                    UsbIOBuffer(bufferIndex) = b.Address
                    bufferIndex += 1
                    UsbIOBuffer(bufferIndex) = b.LowByte
                    bufferIndex += 1
                    UsbIOBuffer(bufferIndex) = b.HighByte
                    bufferIndex += 1
                    totalTransfer += 1
                Next

                ' The length excludes the two length bytes. One entry with no unlock leaves
                ' bufferIndex at 5 + 4 + 5 = 14, so the length is 12, which is the fixed value
                ' WriteRegister uses for its two-transfer frame. An empty list with no unlock
                ' still sends a header-only frame of length 3 with zero transfers.
                UsbIOBuffer(0) = (bufferIndex - 2) Mod 256
                UsbIOBuffer(1) = (bufferIndex - 2) \ 256
                UsbIOBuffer(2) = 9 'Command
                UsbIOBuffer(3) = 0
                UsbIOBuffer(4) = totalTransfer

                ' Both paths receive the full frame size, 1 as the second argument, and a third
                ' argument that grows with the frame. For 14 bytes that is CInt(10 + 1.4) = 11.
                If direct = True Then
                    _err = UsbTxRequestDirect(bufferIndex, 1, CInt(10 + (bufferIndex / 10)))
                Else
                    _err = UsbTxRequest(bufferIndex, 1, CInt(10 + (bufferIndex / 10)))
                End If

                ' The reply overwrites UsbIOBuffer. A nonzero byte 0 is returned as -2 whatever
                ' the transmit call returned.
                If UsbIOBuffer(0) >= 1 Then
                    'Error message
                    Return -2
                End If
            Else
                Return -2
            End If
        Else
            _err = 0
        End If

        Return _err
    End Function

    ''' <summary>
    ''' Writes one register from the device's PageBuffer in a fixed two-transfer frame: a page
    ''' select through the family page table, then the 16-bit value. When the I2C link is not ready,
    ''' it falls back to pmbWriteRegister if loop 0 reports PMBusOK, and otherwise returns -2.
    ''' </summary>
    Public Function WriteRegister(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal pageIndex As Integer, ByVal registerAddress As Integer) As Integer
        Dim _err As Integer
        Dim temp As Integer = 0


        If OnLineMode = True Then
            If Board.Group(groupIndex).Device(deviceIndex).i2cOK = 2 Or ForceI2cPMBusOk = True Then
                UsbIOBuffer(0) = 12   'number of bytes
                UsbIOBuffer(1) = 0
                UsbIOBuffer(2) = 9 'Command
                UsbIOBuffer(3) = 0

                UsbIOBuffer(4) = 2 '2 transfers

                UsbIOBuffer(5) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2 'slave address
                UsbIOBuffer(6) = 2  'command
                UsbIOBuffer(7) = 0  'number of bytes
                If Board.Group(groupIndex).Device(deviceIndex).Family = "Tahoe" Then
                    UsbIOBuffer(8) = TahoeModule.TahoePages(pageIndex)
                Else
                    UsbIOBuffer(8) = SierraModule.SierraPages(pageIndex)
                End If


                UsbIOBuffer(9) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2 'slave address
                UsbIOBuffer(10) = 3  'command
                UsbIOBuffer(11) = registerAddress   'register address
                ' The last two hex digits of the PageBuffer string go out first, so "12AB" sends
                ' &HAB then &H12. This is the reverse of how ReadRegisterList builds the string,
                ' so a read followed by this write sends the two bytes back in the order they
                ' arrived.
                UsbIOBuffer(12) = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(pageIndex, registerAddress).Substring(2, 2))  'high byte
                UsbIOBuffer(13) = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(pageIndex, registerAddress).Substring(0, 2))  'low byte

                ' 14 bytes are sent: the 2 length bytes plus the 12 counted in byte 0.
                temp = UsbTxRequest(14, 1, 5)
                If UsbIOBuffer(0) >= 1 Then
                    'Error message
                    _err = -2
                    Return _err
                Else
                    _err = temp
                End If
            Else
                If Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusOK Or ForceI2cPMBusOk Then
                    temp = pmbWriteRegister(groupIndex, deviceIndex, pageIndex, registerAddress)
                Else
                    temp = -2
                End If
            End If
        Else
            temp = 0
        End If
        _err = temp
        Return _err
    End Function

    ''' <summary>
    ''' I2C Write
    ''' </summary>
    Public Function WriteRegister(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal register As RegisterClass) As Integer
        ' temp starts at -1. That value is returned when I2C is not ready and loop 0 is not
        ' PMBusOK either, because that branch assigns temp only when PMBusOK is set.
        Dim _err As Integer
        Dim temp As Integer = -1

        If OnLineMode = True Then
            ' Unlike the other device-indexed overloads, this one does not consult
            ' ForceI2cPMBusOk; only i2cOK = 2 enables the I2C path.
            If Board.Group(groupIndex).Device(deviceIndex).i2cOK = 2 Then
                Select Case register.AccessType
                    Case "RW_2"
                        UsbIOBuffer(0) = 12   'number of bytes
                        UsbIOBuffer(1) = 0
                        UsbIOBuffer(2) = 9 'Command
                        UsbIOBuffer(3) = 0

                        UsbIOBuffer(4) = 2 '2 transfers

                        UsbIOBuffer(5) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2 'slave address
                        UsbIOBuffer(6) = 2  'command
                        UsbIOBuffer(7) = 0  'number of bytes
                        ' register.Page is sent as it is, without a family page table. The data,
                        ' however, is looked up in PageBuffer with register.PageIndex.
                        UsbIOBuffer(8) = register.Page


                        UsbIOBuffer(9) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2 'slave address
                        UsbIOBuffer(10) = 3  'command
                        UsbIOBuffer(11) = register.Address   'register address
                        ' As in the page-index overload, the last two hex digits are sent first.
                        UsbIOBuffer(12) = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(register.PageIndex, register.Address).Substring(2, 2))  'high byte
                        UsbIOBuffer(13) = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(register.PageIndex, register.Address).Substring(0, 2))  'low byte

                        temp = UsbTxRequest(14, 1, 5)
                    ' SEND_0 sends only a command code. Its second transfer is type 1 and carries
                    ' just the register address, so the frame is two bytes shorter (length 10, 12
                    ' bytes sent) and no PageBuffer value is read.
                    Case "SEND_0"
                        UsbIOBuffer(0) = 10   'number of bytes
                        UsbIOBuffer(1) = 0
                        UsbIOBuffer(2) = 9 'Command
                        UsbIOBuffer(3) = 0

                        UsbIOBuffer(4) = 2 '2 transfers

                        UsbIOBuffer(5) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2 'slave address
                        UsbIOBuffer(6) = 2  'command
                        UsbIOBuffer(7) = 0  'number of bytes
                        UsbIOBuffer(8) = register.Page


                        UsbIOBuffer(9) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2 'slave address
                        UsbIOBuffer(10) = 1  'command
                        UsbIOBuffer(11) = register.Address   'register address

                        temp = UsbTxRequest(12, 1, 5)
                End Select

                If UsbIOBuffer(0) >= 1 Then
                    'Error message
                    _err = -2
                    Return _err
                Else
                    _err = temp
                End If
            Else
                If Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusOK Then
                    temp = pmbWriteRegister(groupIndex, deviceIndex, register)
                End If
            End If
        Else
            temp = 0
        End If
        _err = temp
        Return _err
    End Function

    ''' <summary>
    ''' Manhattan Register Write via I2C
    ''' </summary>
    Public Function WriteRegister(ByVal slaveAddress As Byte, ByVal registerAddress As Byte, ByVal data As String) As Integer
        Dim _err As Integer
        Dim temp As Integer = 0
        ' numberOfByte is half the hex-digit count. Only 2- or 4-digit strings have their data
        ' bytes filled in below.
        Dim numberOfByte As Byte = data.Length / 2

        ' This frame uses command 3 with one flat transfer. The shifted slave address sits in
        ' header byte 3, and byte 4 counts the bytes written (the register address plus the data).
        ' For "12AB", byte 0 is 6, byte 4 is 3, and 8 bytes are sent.
        UsbIOBuffer(0) = 4 + numberOfByte   'number of bytes
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = 3 'Command
        ' No OnLineMode or link-status check is made here, so the frame is sent whenever this
        ' overload is called.
        UsbIOBuffer(3) = slaveAddress * 2

        UsbIOBuffer(4) = 1 + numberOfByte

        UsbIOBuffer(5) = registerAddress

        If numberOfByte = 1 Then
            UsbIOBuffer(6) = CByte("&H" & data)
        ElseIf numberOfByte = 2 Then
            ' A two-byte value goes out last pair first, so "12AB" sends &HAB, then &H12.
            UsbIOBuffer(6) = CByte("&H" & data.Substring(2, 2))
            UsbIOBuffer(7) = CByte("&H" & data.Substring(0, 2))
        End If

        ' UsbIOBuffer(0) is read for the length argument before the call runs, and the reply then
        ' overwrites it with the status.
        temp = UsbTxRequest(UsbIOBuffer(0) + 2, 1, 10)
        If UsbIOBuffer(0) >= 1 Then
            'Error message
            _err = -2
        Else
            _err = temp
        End If

        Return _err
    End Function

    ''' <summary>
    ''' Malibu register write with page
    ''' </summary>
    ''' <param name="i2cAddress">Unshifted i2cAddress</param>
    Public Function MalibuWriteRegister(ByVal i2cAddress As Byte, ByVal page As Byte, ByVal registerAddress As Byte, ByVal data As String) As Integer
        Dim _error As Integer
        Dim temp As Integer = 0
        Dim numberOfByte As Byte = data.Length / 2

        ' The length covers bytes 2 through 11 + n: three header bytes, four for the page select,
        ' two for the write's address and count, the register address, and n data bytes. For
        ' "123456" (n = 3), byte 0 is 13 and 15 bytes are sent.
        UsbIOBuffer(0) = 10 + numberOfByte   'number of bytes
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = &H23 'Command
        UsbIOBuffer(3) = 0

        ' Command &H23 counts the page select and the write together as one set, unlike command 9
        ' frames, which count each transfer.
        UsbIOBuffer(4) = 1  'Do 1 set

        'Set page

        UsbIOBuffer(5) = i2cAddress * 2
        UsbIOBuffer(6) = 2
        UsbIOBuffer(7) = &HFF
        UsbIOBuffer(8) = page

        UsbIOBuffer(9) = i2cAddress * 2
        ' The write transfer puts its byte count (register address plus data) straight after the
        ' shifted address.
        UsbIOBuffer(10) = 1 + numberOfByte

        UsbIOBuffer(11) = registerAddress

        ' Data goes out last hex pair first, so "123456" sends &H56, &H34, &H12. Any even number
        ' of hex digits is handled here, unlike the Manhattan overload.
        For index As Integer = 0 To numberOfByte - 1
            UsbIOBuffer(12 + index) = CByte("&H" & data.Substring((numberOfByte - index - 1) * 2, 2))
        Next

        temp = UsbTxRequest(UsbIOBuffer(0) + 2, 1, 20)
        If UsbIOBuffer(0) >= 1 Then
            'Error message
            _error = -2
        Else
            _error = temp
        End If

        Return _error
    End Function
#End Region

    ''' <summary>
    ''' I2CReadAllRegister
    ''' </summary>
    ''' <returns>Error = -2, ok = 0</returns>
    Public Function i2cReadAllRegister(ByVal groupIndex As Integer, ByVal deviceIndex As Integer) As Integer
        ' deviceCode keeps its default of 0 for families not listed.
        Dim deviceCode As Byte

        Select Case Board.Group(groupIndex).Device(deviceIndex).Family
            Case "Comanche"
                deviceCode = 1
            Case "Mivolin"
                deviceCode = 2
            Case "Katahdin"
                deviceCode = 4
            Case "Salem"
                deviceCode = 6
            Case "Lucas", "LucasB"
                deviceCode = 7
            Case "ManhattanSVID"
                deviceCode = 8
            Case "M2"
                deviceCode = 10
            Case Else
                'nothing
        End Select

        If OnLineMode = True Then
            ' The request header is command 2, then the device code, then the shifted I2C address.
            ' Length bytes are set and the request is sent only for ManhattanSVID, which asks for
            ' a 257-byte reply: the status plus 256 register bytes.
            UsbIOBuffer(2) = 2
            UsbIOBuffer(3) = deviceCode
            UsbIOBuffer(4) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2 'i2c address
            If Board.Group(groupIndex).Device(deviceIndex).Family = "ManhattanSVID" Then
                UsbIOBuffer(0) = 3
                UsbIOBuffer(1) = 0
                UsbTxRequest(5, 1 + 256, 50)
            End If
            ' UsbError is module-level state. It is checked here before parsing and is what the
            ' method returns.
            If UsbError = 0 Then
                Select Case Board.Group(groupIndex).Device(deviceIndex).Family
                    Case "Mivolin"
                        ' Each family copies reply bytes 1–256 into Buffer as two-digit uppercase
                        ' hex strings, so a byte of 10 becomes "0A". Phase data follows from byte
                        ' 257.
                        For index As Integer = 0 To 255
                            Board.Group(groupIndex).Device(deviceIndex).Buffer(index) = Hex(UsbIOBuffer(1 + index)).PadLeft(2, "0")
                        Next
                        For index As Integer = 0 To 7
                            ' Mivolin and Salem return 8 one-byte phase currents at bytes 257-264,
                            ' then 32 muxed read-only bytes at 265-296.
                            Board.Group(groupIndex).Device(deviceIndex).PhaseCurrent(index) = UsbIOBuffer(1 + 256 + index)
                        Next
                        For index As Integer = 0 To 31
                            Board.Group(groupIndex).Device(deviceIndex).MuxedReadOnly(index) = Hex(UsbIOBuffer(1 + 256 + 8 + index)).PadLeft(2, "0")
                        Next
                    Case "Comanche"
                        For index As Integer = 0 To 255
                            Board.Group(groupIndex).Device(deviceIndex).Buffer(index) = Hex(UsbIOBuffer(1 + index)).PadLeft(2, "0")
                        Next
                        For index As Integer = 0 To 7
                            ' The two bytes form a 16-bit value that is divided by 64.
                            ' Bytes &H01 and &HC0 give 448 \ 64 = 7.
                            Board.Group(groupIndex).Device(deviceIndex).PhaseCurrent(index) = (UsbIOBuffer(1 + 256 + index * 2) * 256 + UsbIOBuffer(1 + 256 + index * 2 + 1)) \ 64
                        Next
                    Case "Katahdin"
                        For index As Integer = 0 To 255
                            Board.Group(groupIndex).Device(deviceIndex).Buffer(index) = Hex(UsbIOBuffer(1 + index)).PadLeft(2, "0")
                        Next
                        ' Katahdin reports four phase currents of one byte each, not eight.
                        For index As Integer = 0 To 3
                            Board.Group(groupIndex).Device(deviceIndex).PhaseCurrent(index) = UsbIOBuffer(1 + 256 + index)
                        Next
                    Case "Lucas", "LucasB"
                        For index As Integer = 0 To 255
                            Board.Group(groupIndex).Device(deviceIndex).Buffer(index) = Hex(UsbIOBuffer(1 + index)).PadLeft(2, "0")
                        Next
                        For index As Integer = 0 To 7
                            Board.Group(groupIndex).Device(deviceIndex).PhaseCurrent(index) = UsbIOBuffer(1 + 256 + index)
                        Next
                    Case "ManhattanSVID"
                        For index As Integer = 0 To 255
                            Board.Group(groupIndex).Device(deviceIndex).Buffer(index) = Hex(UsbIOBuffer(1 + index)).PadLeft(2, "0")
                        Next
                    Case "Salem"
                        For index As Integer = 0 To 255
                            Board.Group(groupIndex).Device(deviceIndex).Buffer(index) = Hex(UsbIOBuffer(1 + index)).PadLeft(2, "0")
                        Next
                        For index As Integer = 0 To 7
                            Board.Group(groupIndex).Device(deviceIndex).PhaseCurrent(index) = UsbIOBuffer(1 + 256 + index)
                        Next
                        For index As Integer = 0 To 31
                            Board.Group(groupIndex).Device(deviceIndex).MuxedReadOnly(index) = Hex(UsbIOBuffer(1 + 256 + 8 + index)).PadLeft(2, "0")
                        Next
                    Case "M2"
                        For index As Integer = 0 To 255
                            Board.Group(groupIndex).Device(deviceIndex).Buffer(index) = Hex(UsbIOBuffer(1 + index)).PadLeft(2, "0")
                        Next
                        For index As Integer = 0 To 7
                            Board.Group(groupIndex).Device(deviceIndex).PhaseCurrent(index) = UsbIOBuffer(1 + 256 + index)
                        Next
                    Case Else
                        'nothing
                End Select
            End If
            ' A nonzero status byte sets UsbError to -2, even when parsing has already run.
            If UsbIOBuffer(0) >= 1 Then
                'Error message
                UsbError = -2
            End If
        Else
            UsbError = 0
        End If
        Return UsbError
    End Function

    ''' <summary>
    ''' Read the listed registers via I2C and store them in the device page buffer
    ''' </summary>
    Public Function ReadRegisterList(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal registerList As List(Of RegisterClass)) As Integer
        Dim _error As Integer = 0
        Dim bfr As RegisterClass
        Dim bufferIndex As Integer = 5
        ' readBuffer holds up to 2001 reply bytes. Any exception in the method, such as Array.Copy
        ' being asked for more bytes than that, is caught and returned as -2.
        Dim readBuffer(2000) As Byte
        Dim transferSize As Integer = 0
        Dim pHex(5) As String

        Try

            If OnLineMode = True Then
                If Board.Group(groupIndex).Device(deviceIndex).i2cOK = 2 Or ForceI2cPMBusOk = True Then


                    ' Each RW_2 or R_2 register adds eight bytes. The first four are a page select
                    ' using register.Page. The second four are a transfer to the read address
                    ' (shifted address plus 1) that writes the one register-address byte and reads
                    ' two. Unlike WriteBufferList, every register gets its own page select, even
                    ' when neighbours share a page.
                    For Each bfr In registerList
                        Select Case bfr.AccessType
                            Case "RW_2", "R_2"
                                UsbIOBuffer(bufferIndex) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2 'slave address, writeOnly
                                bufferIndex += 1

                                UsbIOBuffer(bufferIndex) = 2
                                bufferIndex += 1
                                UsbIOBuffer(bufferIndex) = 0  'number of bytes, writeOnly
                                bufferIndex += 1
                                UsbIOBuffer(bufferIndex) = bfr.Page
                                bufferIndex += 1

                                'Repeated START
                                UsbIOBuffer(bufferIndex) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2 + 1 'slave address, readOnly
                                bufferIndex += 1
                                UsbIOBuffer(bufferIndex) = 1 '1 byte Read Only
                                bufferIndex += 1
                                UsbIOBuffer(bufferIndex) = bfr.Address
                                bufferIndex += 1
                                UsbIOBuffer(bufferIndex) = 2  '2 byte in Read Only
                                bufferIndex += 1

                                ' transferSize rises by 2 per register and serves two roles. It is
                                ' the transfer count in header byte 4 (a page select plus a read),
                                ' and it is the number of data bytes expected back (two per
                                ' register).
                                transferSize += 2
                            ' SEND_0 and other types add nothing to the frame and are skipped
                            ' again when parsing, which keeps reply positions lined up with the
                            ' framed registers.
                            Case "SEND_0"

                            Case Else

                        End Select

                    Next
                    UsbIOBuffer(0) = (bufferIndex - 2) Mod 256
                    UsbIOBuffer(1) = (bufferIndex - 2) \ 256
                    UsbIOBuffer(2) = 9 'Command
                    UsbIOBuffer(3) = 0
                    ' This count covers only the RW_2 and R_2 entries framed above; other access
                    ' types add no bytes to the frame and are not counted.
                    UsbIOBuffer(4) = transferSize
                    ' The expected reply is the status byte plus the data bytes. The third
                    ' argument grows with the frame: one register leaves bufferIndex at 13, giving
                    ' 20 + 13 = 33.
                    _error = UsbTxRequest(bufferIndex, transferSize + 1, 20 + bufferIndex)
                    If _error = 0 Then
                        If UsbIOBuffer(0) >= 1 Then
                            'Error message
                            _error = -2
                        Else
                            ' Data starts at UsbIOBuffer(1), after the status byte.
                            Array.Copy(UsbIOBuffer, 1, readBuffer, 0, transferSize)
                            ' bufferIndex is reused here as the read position in readBuffer.
                            bufferIndex = 0
                            For Each bfr In registerList
                                Select Case bfr.AccessType
                                    Case "RW_2", "R_2"
                                        pHex(0) = Hex(readBuffer(bufferIndex)).PadLeft(2, "0")
                                        bufferIndex += 1
                                        pHex(1) = Hex(readBuffer(bufferIndex)).PadLeft(2, "0")
                                        bufferIndex += 1

                                        ' The second byte received goes first in the string, so
                                        ' &H34 followed by &H12 is stored as "1234". The
                                        ' WriteRegister overloads reverse this when sending.
                                        Board.Group(groupIndex).Device(deviceIndex).PageBuffer(bfr.PageIndex, bfr.Address) = pHex(1) & pHex(0)
                                End Select
                            Next
                        End If
                    End If

                Else
                    _error = -2
                End If
            Else
                _error = 0
            End If
        Catch ex As Exception
            Return -2
        End Try


        Return _error
    End Function

End Module
