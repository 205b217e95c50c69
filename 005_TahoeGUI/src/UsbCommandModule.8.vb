' Talks to I2C devices and an FPGA over a USB link by filling the shared UsbIOBuffer with a
' command frame, sending it through UsbTxRequest (or the SI_* calls in UsbTxRxFast) and reading
' the reply back into that same buffer. In every frame built here byte 0 holds the number of bytes
' after the first two, byte 1 is 0 and byte 2 selects the command, followed by addresses and
' payload. Replies are copied either into device caches as two-digit hex strings or into module
' arrays such as ScanBuffer, SmbReadData, FpgaRxData and AvsRxData. Results travel through the
' module-level UsbError, with -2 meaning a nonzero reply status byte, and OnLineMode decides
' whether the register readers touch hardware or the cache. Because the buffer and the error code
' are shared, each reply must be consumed before the next request is built.
Imports System.Threading


Partial Friend Module UsbCommandModule


    ''' <summary>
    ''' Reads one 16-bit register and caches the two reply bytes as hex strings in the device's
    ''' Buffer, low byte at register.Address and high byte at Address + 1. Returns 0 on success or
    ''' when offline (nothing is read then), -2 if the device is not I2C-ready or the slave nacks,
    ''' and otherwise the nonzero value UsbTxRequest returned.
    ''' </summary>
    Public Function MalibuReadRegister(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal register As MalibuModule.MalibuRegisterClass) As Integer


        Dim nack As Integer = 0

        If OnLineMode = True Then

            ' A device is accessed only when its i2cOK state is 2, unless ForceI2cPMBusOk
            ' overrides the check for every device.
            If Board.Group(groupIndex).Device(deviceIndex).i2cOK = 2 Or ForceI2cPMBusOk Then   '(i2cok  ==2 ) can do I2C
                UsbIOBuffer(0) = 11
                UsbIOBuffer(1) = 0
                UsbIOBuffer(2) = &H9
                UsbIOBuffer(3) = 0
                UsbIOBuffer(4) = 2                                          ' no of byte to write
                ' The 7-bit address is shifted left one bit for the write phase, and the read
                ' phase adds the read bit: address &H40 gives &H80 for writing and &H81 for
                ' reading.
                UsbIOBuffer(5) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2 ' i2c address write
                UsbIOBuffer(6) = 2                                          ' no of byte to write
                ' The two bytes written ahead of the register address are &HFF then 0, the same
                ' register-then-page pair that ReadRegister's Rocky path writes, here with the
                ' page fixed at 0.
                UsbIOBuffer(7) = &HFF
                UsbIOBuffer(8) = 0
                UsbIOBuffer(9) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2 + 1 ' i2c slave address for reading
                UsbIOBuffer(10) = 1                                          ' no of byte to read
                UsbIOBuffer(11) = register.Address
                UsbIOBuffer(12) = 2                                          ' no of byte to read
                ' Three bytes come back: a status byte, then the low and the high data byte.
                nack = UsbTxRequest(13, 3, 5)

                If nack = 0 Then
                    If UsbIOBuffer(0) >= 1 Then                      ' nack form slave
                        nack = -2
                    Else
                        ' Example: a reply of 00 34 12 stores "34" at Buffer(Address) and "12" at
                        ' Buffer(Address + 1); Hex$ gives "4" for 4, so PadLeft keeps every entry
                        ' two characters long.
                        Board.Group(groupIndex).Device(deviceIndex).Buffer(register.Address) = Hex$(UsbIOBuffer(1)).PadLeft(2, "0")
                        Board.Group(groupIndex).Device(deviceIndex).Buffer(register.Address + 1) = Hex$(UsbIOBuffer(2)).PadLeft(2, "0")
                    End If
                End If
            Else
                nack = -2
            End If
        Else
            ' Offline the cache is left as it is and success is reported.
            nack = 0
        End If
        MalibuReadRegister = nack

    End Function

    ''' <summary>
    ''' Reads a 16-bit register described by a RegisterClass and returns it in readData as four hex
    ''' digits, high byte first. Only access types "RW_2" and "R_2" are read; every other type
    ''' returns -2 without a transfer and leaves readData unchanged. OnLineMode is not consulted
    ''' here.
    ''' </summary>
    Public Function ReadRegister(ByVal slaveAddress As Byte, ByVal register As RegisterClass, ByRef readData As String) As Integer

        Dim nack As Integer = 0

        Select Case register.AccessType
            Case "RW_2", "R_2"
                UsbIOBuffer(0) = 11
                UsbIOBuffer(1) = 0
                UsbIOBuffer(2) = &H9
                UsbIOBuffer(3) = 0
                UsbIOBuffer(4) = 2                                          ' no of byte to write
                UsbIOBuffer(5) = slaveAddress * 2 ' i2c address write
                UsbIOBuffer(6) = 2                                          ' no of byte to write
                ' 0 and then register.Page are written before the register address, so the page
                ' travels with every request.
                UsbIOBuffer(7) = &H0
                UsbIOBuffer(8) = register.Page
                UsbIOBuffer(9) = slaveAddress * 2 + 1 ' i2c slave address for reading
                UsbIOBuffer(10) = 1                                          ' no of byte to read
                UsbIOBuffer(11) = register.Address
                UsbIOBuffer(12) = 2                                          ' no of byte to read
                nack = UsbTxRequest(13, 3, 5)

            Case "SEND_0"
                nack = -2

            Case Else
                nack = -2

        End Select

        If nack = 0 Then
            If UsbIOBuffer(0) >= 1 Then                      ' nack form slave
                nack = -2
            Else
                ' Example: reply bytes 00 34 12 yield readData "1234".
                readData = Hex$(UsbIOBuffer(2)).PadLeft(2, "0") + Hex$(UsbIOBuffer(1)).PadLeft(2, "0")
            End If
        End If

        Return nack

    End Function


    ''' <summary>
    ''' Reads one byte of a device register into Buffer(regAddress) as hex and returns UsbError,
    ''' which reads 0 on success, a transfer error, or -2 on a nack.
    ''' </summary>
    Public Function ReadRegister(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal regAddress As Integer) As Integer

        Dim address As Byte
        Dim page As Integer

        If OnLineMode Then

            Select Case Board.Group(groupIndex).Device(deviceIndex).Family
                Case "Rocky", "RockyR2"
                    ' For Rocky families regAddress packs the page above the low byte: &H1A5 (421)
                    ' gives address &HA5 and page 1.
                    address = regAddress Mod 256
                    page = regAddress \ 256

                    ' The page is first written to register &HFF, followed by a 5 ms pause; when
                    ' the low byte is itself &HFF no page write is sent and register &HFF is read
                    ' in whatever page is current.
                    If address <> &HFF Then
                        UsbIOBuffer(0) = 5
                        UsbIOBuffer(1) = 0
                        UsbIOBuffer(2) = 3
                        UsbIOBuffer(3) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2
                        UsbIOBuffer(4) = 2
                        UsbIOBuffer(5) = CByte(&HFF)
                        UsbIOBuffer(6) = CByte(page)

                        ' Only the status byte is read back; a nack returns -2 at once, with no
                        ' register read and no cache update.
                        UsbTxRequest(7, 1, 5)
                        If UsbIOBuffer(0) >= 1 Then                      ' nack form slave
                            UsbError = -2
                            Return UsbError
                        End If

                        Thread.Sleep(5)

                    End If
                    UsbIOBuffer(0) = 5
                    UsbIOBuffer(1) = 0
                    UsbIOBuffer(2) = 5
                    UsbIOBuffer(3) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2
                    UsbIOBuffer(4) = 1
                    UsbIOBuffer(5) = 1
                    UsbIOBuffer(6) = address

                    ' Two bytes come back: the status, then the register value in byte 1.
                    UsbTxRequest(7, 2, 5)

                Case Else
                    UsbIOBuffer(0) = 5
                    UsbIOBuffer(1) = 0
                    UsbIOBuffer(2) = 5
                    UsbIOBuffer(3) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2
                    UsbIOBuffer(4) = 1
                    UsbIOBuffer(5) = 1
                    ' CByte raises an overflow for values above 255, so other families must pass
                    ' an address in 0–255.
                    UsbIOBuffer(6) = CByte(regAddress)

                    UsbTxRequest(7, 2, 5)

            End Select

            ' A transfer error caches "FF" instead of stale data. The nack check runs afterwards,
            ' so a nack still caches byte 1 while reporting -2.
            If UsbError = 0 Then
                Board.Group(groupIndex).Device(deviceIndex).Buffer(regAddress) = Hex$(UsbIOBuffer(1)).PadLeft(2, "0")
            Else
                Board.Group(groupIndex).Device(deviceIndex).Buffer(regAddress) = "FF"
            End If


            If UsbIOBuffer(0) >= 1 Then                      ' nack form slave
                UsbError = -2
            End If
        Else
            ' Offline, the module-level UsbError itself is reset to 0, and later readers of
            ' UsbError see that.
            UsbError = 0
        End If


        Return UsbError


    End Function
    ''' <summary>
    ''' Returns one register byte from a 7-bit slave address. Online, &amp;HFF is returned both for
    ''' a failed transfer and for a register that really reads &amp;HFF, and the status byte is not
    ''' checked. Offline it parses the selected device's cached entry, which must be a hex string
    ''' such as "3C" for Convert.ToByte to succeed.
    ''' </summary>
    Public Function ReadRegister(ByVal slaveAddress As Byte, ByVal regAddress As Byte) As Byte

        If OnLineMode Then

            UsbIOBuffer(0) = 5
            UsbIOBuffer(1) = 0
            UsbIOBuffer(2) = 5
            UsbIOBuffer(3) = slaveAddress * 2
            UsbIOBuffer(4) = 1
            UsbIOBuffer(5) = 1
            UsbIOBuffer(6) = regAddress

            UsbTxRequest(7, 2, 5)

            If UsbError = 0 Then
                Return UsbIOBuffer(1)
            Else
                Return &HFF
            End If
        Else
            Return Convert.ToByte(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(regAddress), 16)
        End If


    End Function

    ''' <summary>
    ''' Reads a paged register into readData as four hex digits, high byte first. Online it requests
    ''' length bytes with a 20 ms delay, but readData is built only from reply bytes 1 and 2; it
    ''' returns -2 on a nack, else UsbTxRequest's own result. Offline it serves the word from the
    ''' selected device's cache.
    ''' </summary>
    Public Function MalibuReadRegister(ByVal i2cAddress As Byte, ByVal page As Byte, ByVal registerAddress As Byte, ByRef readData As String, ByVal length As Byte) As Integer

        Dim nack As Integer = 0
        Dim temp As Integer = 0

        If OnLineMode Then

            'i2c access
            UsbIOBuffer(0) = 11
            UsbIOBuffer(1) = 0
            UsbIOBuffer(2) = &H23 ' FPGAI2CSCHEDULERPAGE
            UsbIOBuffer(3) = 0
            UsbIOBuffer(4) = 1
            UsbIOBuffer(5) = i2cAddress * 2                                          ' i2c address write
            UsbIOBuffer(6) = 2                                          ' no of byte to write
            UsbIOBuffer(7) = &HFF
            UsbIOBuffer(8) = page
            UsbIOBuffer(9) = i2cAddress * 2 + 1 ' i2c slave address for reading
            UsbIOBuffer(10) = 1                                          ' no of byte to read
            UsbIOBuffer(11) = registerAddress
            UsbIOBuffer(12) = length
            ' The read count is length plus one for the leading status byte.
            temp = UsbTxRequest(13, length + 1, 20)

            If UsbIOBuffer(0) >= 1 Then                      ' nack form slave
                nack = -2
            Else

                readData = Hex$(UsbIOBuffer(2)).PadLeft(2, "0") + Hex$(UsbIOBuffer(1)).PadLeft(2, "0")

                nack = temp
            End If
        Else
            ' The cache index is 256 * page + registerAddress, with the high byte one entry above
            ' it: page 1 and register &H20 join Buffer(289) and Buffer(288), in that order.
            readData = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(256 * page + registerAddress + 1) + Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(256 * page + registerAddress)
            nack = 0 ' no error
        End If


        Return nack


    End Function

#Region "i2c Communication"

    ''' <summary>
    ''' Requests a bus scan and copies the 640-byte reply, byte 0 included, into ScanBuffer;
    ''' scanFullRange sets byte 3 to 1, and direct routes the request through UsbTxRequestDirect. On
    ''' any error ScanBuffer is zero-filled, so results from an earlier scan never survive a failed
    ''' one. UsbIOBuffer must hold at least 640 bytes.
    ''' </summary>
    Public Function i2cScanAddress(ByVal scanFullRange As Boolean, Optional ByVal direct As Boolean = False) As Integer

        Dim i As Integer

        UsbIOBuffer(0) = 2
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = &HB
        If scanFullRange Then
            UsbIOBuffer(3) = &H1
        Else
            UsbIOBuffer(3) = &H0
        End If

        If direct Then
            UsbTxRequestDirect(4, 640, 100)
        Else
            UsbTxRequest(4, 640, 100)
        End If


        If UsbError = 0 Then
            Array.Copy(UsbIOBuffer, 0, ScanBuffer, 0, 640)
        Else
            For i = 0 To 639
                ScanBuffer(i) = 0
            Next i

        End If

        Return UsbError

    End Function


#Region "SMBus command wrapper"

#Region "Read / Write Register"


    ''' <summary>
    ''' Online, the result comes from the status byte and UsbError already held in module state: a
    ''' nonzero UsbIOBuffer(0) sets UsbError to -2, otherwise the current UsbError is returned
    ''' unchanged. Offline UsbError is reset to 0.
    ''' </summary>
    Public Function pmbReadRegister(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal pageIndex As Integer, ByVal registerAddress As Integer) As Integer

        If OnLineMode Then

            Select Case Board.Group(groupIndex).Device(deviceIndex).Family
                Case "Tahoe"
                Case Else

            End Select

            ' update from buffer
            If UsbIOBuffer(0) >= 1 Then                      ' nack form slave
                UsbError = -2
            End If
            If UsbError = 0 Then
                Select Case Board.Group(groupIndex).Device(deviceIndex).Family
                    Case "Tahoe"
                    Case Else
                End Select
            End If
        Else
            UsbError = 0
        End If

        Return UsbError

    End Function

    Public Function pmbReadPageRegister(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal page As Byte, ByVal registerAddress As Integer) As Integer

        If OnLineMode Then


            Select Case Board.Group(groupIndex).Device(deviceIndex).Family
                Case "Tahoe"

                Case Else
            End Select
            ' update from buffer
            If UsbIOBuffer(0) >= 1 Then                      ' nack form slave
                UsbError = -2
            End If
            If UsbError = 0 Then
                Select Case Board.Group(groupIndex).Device(deviceIndex).Family
                    Case "Tahoe"

                    Case Else
                End Select
            End If
        Else
            UsbError = 0
        End If

        Return UsbError

    End Function

    Public Function pmbReadRegister(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal targetRegister As RegisterClass) As Integer

        If OnLineMode Then


            Select Case Board.Group(groupIndex).Device(deviceIndex).Family
                Case "Tahoe"

                Case Else
            End Select
            ' update from buffer
            If UsbIOBuffer(0) >= 1 Then                      ' nack form slave
                UsbError = -2
            End If
            If UsbError = 0 Then
                Select Case Board.Group(groupIndex).Device(deviceIndex).Family
                    Case "Tahoe"

                    Case Else

                End Select
            End If
        Else
            UsbError = 0
        End If

        Return UsbError

    End Function

    ''' <summary>
    ''' Write variants follow the same status-byte rule, with a single family check.
    ''' </summary>
    Public Function pmbWriteRegister(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal pageIndex As Integer, ByVal registerAddress As Integer) As Integer


        If OnLineMode Then


            Select Case Board.Group(groupIndex).Device(deviceIndex).Family
                Case "Tahoe"

                Case Else

            End Select

            If UsbIOBuffer(0) >= 1 Then                      ' nack form slave
                UsbError = -2
            End If

        Else
            UsbError = 0

        End If


        Return UsbError

    End Function

    Public Function pmbWritePageRegister(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal page As Byte, ByVal registerAddress As Integer) As Integer


        If OnLineMode Then


            Select Case Board.Group(groupIndex).Device(deviceIndex).Family
                Case "Tahoe"

                Case Else

            End Select

            If UsbIOBuffer(0) >= 1 Then                      ' nack form slave
                UsbError = -2
            End If

        Else
            UsbError = 0

        End If


        Return UsbError

    End Function


    Public Function pmbWriteRegister(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal targetRegister As RegisterClass) As Integer


        If OnLineMode Then


            Select Case Board.Group(groupIndex).Device(deviceIndex).Family
                Case "Tahoe"

                Case Else

            End Select

            If UsbIOBuffer(0) >= 1 Then                      ' nack form slave
                UsbError = -2
            End If

        Else
            UsbError = 0

        End If


        Return UsbError

    End Function

#End Region

#End Region

#End Region


#Region "Malibu Sniffer Tool"

    ''' <summary>
    ''' Sends data(0) in byte 3 and rsize in byte 4; only the first element of data is used. The
    ''' reply is rsize + 1 bytes, status first, and on success the bytes from reply index 1 are
    ''' copied into SmbReadData. NackPosition is set from the status byte even when the read failed,
    ''' and rsize must fit CByte (0–255).
    ''' </summary>
    Public Function SmbReceive(ByRef data() As Byte, ByRef rsize As Integer) As Integer

        UsbIOBuffer(0) = 3
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = 4
        UsbIOBuffer(3) = data(0)
        UsbIOBuffer(4) = CByte(rsize)
        UsbTxRequest(5, rsize + 1, 5)

        If UsbIOBuffer(0) >= 1 Then                      ' nack form slave
            UsbError = -2
        End If

        If UsbError = 0 Then
            Array.Copy(UsbIOBuffer, 1, SmbReadData, 0, rsize)
        End If

        NackPosition = UsbIOBuffer(0)


        Return UsbError

    End Function


#End Region

#Region "Fpga Command"

    ''' <summary>
    ''' Writes the first noWriteRequest bytes of UsbIOBuffer through the SI_* calls and, when
    ''' noReadRequest &gt; 0, waits writeDelay ms and reads the reply into the same buffer,
    ''' overwriting the request. Returns 0, -1 for a short or failed write or read or any exception,
    ''' or -2 when a read was requested and reply byte 0 is nonzero; -2 overrides -1.
    ''' </summary>
    Public Function UsbTxRxFast(ByVal noWriteRequest As Integer, ByVal noReadRequest As Integer, ByVal writeDelay As Integer) As Integer

        Try
            SI_FlushBuffers(hUSBDevice, &H40, &H40)

            Dim pdwNumBytesWritten As Integer = 0
            Dim u16Status As Integer = SI_Write(hUSBDevice, UsbIOBuffer(0), noWriteRequest, pdwNumBytesWritten, 0)

            ' A failed write returns at once after 5 ms, skipping the read, the nack check and the
            ' 10 ms pause.
            If pdwNumBytesWritten <> noWriteRequest Or u16Status <> 0 Then
                UsbError = -1
                Thread.Sleep(5)
                Return UsbError
            Else
                UsbError = 0
            End If

            If noReadRequest > 0 Then
                Thread.Sleep(writeDelay)

                pdwNumBytesWritten = 0
                ' The counter from the write is reused to count bytes read.
                u16Status = SI_Read(hUSBDevice, UsbIOBuffer(0), noReadRequest, pdwNumBytesWritten, 0)

                If pdwNumBytesWritten <> noReadRequest Or u16Status <> 0 Then
                    UsbError = -1
                Else
                    UsbError = 0
                End If
            End If
        Catch ex As Exception
            UsbError = -1
        End Try

        ' Byte 0 is checked even after a failed or partial read, so a nonzero byte left there also
        ' yields -2.
        If noReadRequest > 0 AndAlso UsbIOBuffer(0) >= 1 Then                      ' nack form slave
            UsbError = -2
        End If

        Thread.Sleep(10)

        Return UsbError

    End Function

    ''' <summary>
    ''' Sends noFrame nine-byte frames from FpgaTxFrame, one write-only request per frame, with the
    ''' frame index in byte 13. It stops at the first failed frame and returns UsbError, with the
    ''' earlier frames already sent; noFrame of 0 or less sends nothing and returns 0. CByte limits
    ''' the index to 255.
    ''' </summary>
    Public Function WriteFpgaFrame(ByVal noFrame As Integer) As Integer

        Dim frame As Integer

        For frame = 0 To noFrame - 1
            UsbIOBuffer(0) = 12
            UsbIOBuffer(1) = 0
            UsbIOBuffer(2) = &HF
            UsbIOBuffer(3) = FpgaAddress * 2

            UsbIOBuffer(4) = FpgaTxFrame(frame, 0)
            UsbIOBuffer(5) = FpgaTxFrame(frame, 1)
            UsbIOBuffer(6) = FpgaTxFrame(frame, 2)
            UsbIOBuffer(7) = FpgaTxFrame(frame, 3)
            UsbIOBuffer(8) = FpgaTxFrame(frame, 4)
            UsbIOBuffer(9) = FpgaTxFrame(frame, 5)
            UsbIOBuffer(10) = FpgaTxFrame(frame, 6)
            UsbIOBuffer(11) = FpgaTxFrame(frame, 7)
            UsbIOBuffer(12) = FpgaTxFrame(frame, 8)

            UsbIOBuffer(13) = CByte(frame)
            UsbTxRequest(14, 0, 10)

            If UsbError <> 0 Then
                Return UsbError
            End If
        Next frame

        Return 0


    End Function

    ''' <summary>
    ''' Requests numberOfFrame frames of four bytes each and on success copies the whole reply from
    ''' byte 0 into AvsRxData with no status byte stripped: 3 frames read and copy 12 bytes.
    ''' </summary>
    Public Function ReadAvsRxData(ByVal numberOfFrame As Integer) As Integer
        UsbIOBuffer(0) = 3
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = &H1B
        UsbIOBuffer(3) = FpgaAddress * 2
        UsbIOBuffer(4) = CByte(numberOfFrame)
        UsbTxRequest(5, numberOfFrame * 4, 50)

        If UsbError = 0 Then
            Array.Copy(UsbIOBuffer, 0, AvsRxData, 0, numberOfFrame * 4)
        End If

        Return UsbError
    End Function

    ''' <summary>
    ''' Same per-frame loop as WriteFpgaFrame, but with command &amp;H1C, eight bytes per frame and
    ''' the frame index in byte 12.
    ''' </summary>
    Public Function WriteAvsFrame(ByVal noFrame As Integer) As Integer

        Dim frame As Integer

        For frame = 0 To noFrame - 1
            UsbIOBuffer(0) = 11
            UsbIOBuffer(1) = 0
            UsbIOBuffer(2) = &H1C
            UsbIOBuffer(3) = FpgaAddress * 2

            UsbIOBuffer(4) = FpgaTxFrame(frame, 0)
            UsbIOBuffer(5) = FpgaTxFrame(frame, 1)
            UsbIOBuffer(6) = FpgaTxFrame(frame, 2)
            UsbIOBuffer(7) = FpgaTxFrame(frame, 3)
            UsbIOBuffer(8) = FpgaTxFrame(frame, 4)
            UsbIOBuffer(9) = FpgaTxFrame(frame, 5)
            UsbIOBuffer(10) = FpgaTxFrame(frame, 6)
            UsbIOBuffer(11) = FpgaTxFrame(frame, 7)
            UsbIOBuffer(12) = CByte(frame)

            UsbTxRequest(13, 0, 10)
            If UsbError <> 0 Then
                Return UsbError
            End If
        Next frame

        Return 0


    End Function
    ''' <summary>
    ''' Reads 64 bytes after a 30 ms delay and copies them, byte 0 included, into FpgaRxData only
    ''' when the transfer succeeded.
    ''' </summary>
    Public Function ReadFpgaRxData() As Integer

        UsbIOBuffer(0) = 2
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = &H10
        UsbIOBuffer(3) = FpgaAddress * 2
        UsbTxRequest(4, 64, 30)

        If UsbError = 0 Then
            Array.Copy(UsbIOBuffer, 0, FpgaRxData, 0, 64)
        End If

        Return UsbError
    End Function
    ''' <summary>
    ''' No reply is read, so only transfer errors show in the result.
    ''' </summary>
    Public Function WriteFpgaReg(ByVal regAddr As Byte, ByVal regData As Byte) As Integer

        UsbIOBuffer(0) = 4
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = &H11
        UsbIOBuffer(3) = FpgaAddress * 2
        UsbIOBuffer(4) = regAddr
        UsbIOBuffer(5) = regData

        UsbTxRequest(6, 0, 10)

        Return UsbError

    End Function
    ''' <summary>
    ''' The single reply byte is the register value itself, not a status byte, and it is left in
    ''' FpgaRxData(0) for the caller.
    ''' </summary>
    Public Function ReadFpgaReg(ByVal regAddr As Byte) As Integer

        UsbIOBuffer(0) = 3
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = &H12
        UsbIOBuffer(3) = FpgaAddress * 2
        UsbIOBuffer(4) = regAddr
        UsbTxRequest(5, 1, 10)

        If UsbError = 0 Then
            FpgaRxData(0) = UsbIOBuffer(0)
        End If

        Return UsbError

    End Function
    ''' <summary>
    ''' Copies the 64-byte reply into FpgaRxData on success, replacing whatever ReadFpgaRxData or
    ''' ReadFpgaReg left there.
    ''' </summary>
    Public Function ReadSnifferData(ByVal address As Byte, ByVal loc As Byte) As Integer

        UsbIOBuffer(0) = 4
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = &H13
        UsbIOBuffer(3) = FpgaAddress * 2
        UsbIOBuffer(4) = address
        UsbIOBuffer(5) = loc
        UsbTxRequest(6, 64, 20)

        If UsbError = 0 Then
            Array.Copy(UsbIOBuffer, 0, FpgaRxData, 0, 64)
        End If

        Return UsbError

    End Function

    ''' <summary>
    ''' Eight bytes are requested but only reply byte 0 is kept, stored in FpgaRxData(0) whether or
    ''' not the transfer succeeded; byte 3 holds the fixed value 9 instead of the FPGA address.
    ''' </summary>
    Public Function ReadRxExtra() As Integer

        UsbIOBuffer(0) = 2
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = &H14
        UsbIOBuffer(3) = 9
        UsbTxRequest(4, 8, 10)

        FpgaRxData(0) = UsbIOBuffer(0)

        Return UsbError

    End Function

    ''' <summary>
    ''' Sends delay as the only payload byte, write-only, with a 5 ms delay.
    ''' </summary>
    Public Function SetTADelay(ByVal delay As Byte) As Integer

        UsbIOBuffer(0) = 2
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = &H15
        UsbIOBuffer(3) = delay
        UsbTxRequest(4, 0, 5)

        Return UsbError
    End Function


#End Region


End Module
