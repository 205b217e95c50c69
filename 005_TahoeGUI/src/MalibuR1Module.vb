''' <summary>
''' Moves register data for one board device between the hardware and the host-side store at
''' GlobalVariables.Board.Group(groupIndex).Device(deviceIndex). ReadMalibuR1 and WriteMalibuR1
''' queue reads or writes on an MrwClass and run them in one Execute call. Each group of offsets
''' follows a selector value written to &amp;HFF. The device's hex-string Buffer holds selector-00
''' bytes at their own offset and other registers at 512 + 2 × register. MalibuR1Checksum condenses
''' the isOTP-listed part of that Buffer, with PMBusPackData keeping only masked bits, into a CRC8
''' string. The three PMBus functions build I2C packets in the shared UsbIOBuffer behind a five-byte
''' header, send them through UsbTxRequest or UsbTxRequestDirect, and for reads unpack the reply
''' into PMBusData hex strings in the same order the packets were built.
''' </summary>
Module MalibuR1Module

    Public MalibuR1UserProperties As String() = New String() {
        "PidLoopAVinNormal",
        "PidLoopAVout",
        "PidLoopARL2"
        }

    ''' <summary>
    ''' Queues every read on one MrwClass and runs them together, so reply bytes arrive in queue
    ''' order: 254 selector-00 bytes, then two per write-protected register, then two per
    ''' read-protected register. The copy loops below depend on exactly that order. Buffer is
    ''' updated only when Execute returns 0, and that status is what the function returns.
    ''' </summary>
    Public Function ReadMalibuR1(groupIndex As Integer, deviceIndex As Integer)

        ' READ MAP ON POWER UP
        '     "data", "VQs", "ISR", "ECC", "Compensation", "OTP", "DEBUG", "PMBusLog", "TEMP"
        ' ISR:
        ' EXECUTE Enc 0 &H00 &H00 1535 &H23
        ' COPY 2 End_adr &H00 &H03 &H0000
        ' Logrw 0 &H04 &H00 256 &H04

        Dim i As Byte
        Dim j As Integer
        Dim MalibuR1WriteProtectedRegs As Integer()
        Dim MalibuR1ReadProtectedRegs As Integer()

        ' Read under selector 02 at byte offset register × 2, e.g. register 25 at offset 50. Each
        ' result is stored at Buffer(512 + 2 × register) and the index after it, so register 1
        ' lands in Buffer(514) and Buffer(515).
        MalibuR1WriteProtectedRegs = New Integer() {1, 2, 3, 25, 27, 32, 33, 36, 37, 38, 39, 40, 41, 51, 53, 54, 56, 57,
                                           64, 65, 68, 69, 70, 71, 79, 80, 81, 85, 86, 94, 95, 96, 97,
                                           100, 101, 120, 121, 122, 123, 124, 125, 126}

        ' Read under selector 03 at offset register × 2 − 256, e.g. 136 gives offset 16 and 174
        ' gives 92. These are stored with the same 512 + 2 × register rule, so 136 lands in
        ' Buffer(784..785).
        MalibuR1ReadProtectedRegs = New Integer() {136, 137, 139, 140, 141, 150, 151, 152, 153, 154, 155, 173, 174}

        Dim MRW As MrwClass = New MrwClass()
        Dim MalibuR1Address As Byte = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cAddress

        ' Each group of reads follows a write of its own selector value to &HFF. Keep each
        ' selector ahead of its reads if the groups are reordered.
        MRW.Write(MalibuR1Address, &HFF, "00")      '  data
        ' There are 127 two-byte reads at offsets 0, 2 … 252, which yield the 254 bytes later
        ' copied to Buffer(0..253).
        For i = 0 To 252 Step 2
            MRW.Read(MalibuR1Address, i, 2)
        Next

        MRW.Write(MalibuR1Address, &HFF, "02")      '  VQs

        For Each j In MalibuR1WriteProtectedRegs
            MRW.Read(MalibuR1Address, j * 2, 2)
        Next

        MRW.Write(MalibuR1Address, &HFF, "03")      '  ISR
        For Each j In MalibuR1ReadProtectedRegs
            MRW.Read(MalibuR1Address, j * 2 - 256, 2)
        Next

        ' The array is sized from MRW.NumberOfReadData times two. The copy loops index up to 254 +
        ' 84 + 25 = 363, so FloatData must hold at least 364 bytes.
        Dim FloatData(((MRW.NumberOfReadData * 2) - 1)) As Byte
        ' The reply lands in FloatData. Any nonzero status skips the copy-back, and Buffer then
        ' keeps its previous contents.
        Dim Status As Integer = MRW.Execute(0, FloatData, 35)

        If (Status = 0) Then
            ' Each byte becomes a two-character uppercase hex string, e.g. 10 becomes "0A" after
            ' padding.
            For i = 0 To 253 Step 1
                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer(i) = Hex(FloatData(i)).PadLeft(2, "0")
            Next

            ' Entry i of the write-protected list starts at FloatData(254 + 2i). Its first reply
            ' byte goes to Buffer(512 + 2r) and its second to the next index.
            For i = 0 To (MalibuR1WriteProtectedRegs.Length - 1) Step 1
                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer((MalibuR1WriteProtectedRegs(i) * 2) _
                                                                + 512) = Hex(FloatData(i * 2 + 254)).PadLeft(2, "0")


                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer((MalibuR1WriteProtectedRegs(i) * 2 + 1) _
                                                                + 512) = Hex(FloatData(i * 2 + 1 + 254)).PadLeft(2, "0")
            Next

            ' Read-protected replies follow the 84 write-protected bytes, so entry i starts at
            ' FloatData(338 + 2i). For example, register 174 (i = 12) comes from
            ' FloatData(362..363) and goes to Buffer(860..861).
            For i = 0 To (MalibuR1ReadProtectedRegs.Length - 1) Step 1
                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer((MalibuR1ReadProtectedRegs(i) * 2) _
                                                                + 512) = Hex(FloatData(i * 2 + 254 + MalibuR1WriteProtectedRegs.Length * 2)).PadLeft(2, "0")


                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer((MalibuR1ReadProtectedRegs(i) * 2 + 1) _
                                                                + 512) = Hex(FloatData(i * 2 + 1 + 254 + MalibuR1WriteProtectedRegs.Length * 2)).PadLeft(2, "0")
            Next
        End If

        Return Status
    End Function


    ''' <summary>
    ''' Writes Buffer contents back to the device and returns the status of a single Execute that
    ''' passes no reply buffer. Each word sent is the higher-index Buffer entry followed by the
    ''' lower one, e.g. Buffer(64) = "34" and Buffer(65) = "12" give "1234". The entries used must
    ''' already hold two-character hex strings, such as those ReadMalibuR1 stores.
    ''' </summary>
    Public Function WriteMalibuR1(groupIndex As Integer, deviceIndex As Integer) As Integer
        ' WRITE MAP ON POWER UP
        '     "data", "VQs", "ISR", "ECC", "Compensation", "OTP", "DEBUG"
        ' VQs:
        '   S = Str 0 &H40 &H02 57
        '   COPY End_adr 2 &H80 0 &H80
        ' ISR:
        '   PulseByte End_adr &H00 &H06
        ' ECC:
        '   copy End_adr 0 &H04 &H00 &H06

        Dim i As Integer
        Dim IsrRegs As Integer()
        Dim EccRegs As Integer()


        ' Same register numbers as ReadMalibuR1's write-protected list except 3 and 120, so those
        ' two are read back but not written by this function.
        IsrRegs = New Integer() {1, 2, 25, 32, 33, 36, 37, 38, 39, 40, 41, 51, 53, 54, 56, 57,
                                           64, 65, 68, 69, 70, 71, 79, 80, 81, 85, 86, 94, 95, 96, 97,
                                           100, 101, 121, 122, 123, 124, 125, 126}
        EccRegs = New Integer() {136, 137, 139, 140, 141, 150, 151, 152, 153, 154, 155, 173, 174}

        Dim MRW As MrwClass = New MrwClass()
        Dim MalibuR1Address As Byte = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cAddress

        MRW.Write(MalibuR1Address, &HFF, "00")      '  data

        ' Only selector-00 offsets 64 through 116 are written, 27 words in all. The rest of
        ' Buffer(0..253) is not sent back.
        For i = 64 To 116 Step 2
            MRW.Write(MalibuR1Address, i, GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer(i + 1) & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer(i))
        Next

        MRW.Write(MalibuR1Address, &HFF, "02")      '  VQs
        For i = 0 To (IsrRegs.Length - 1) Step 1
            ' Each register is written at offset register × 2 from Buffer(512 + 2r + 1) &
            ' Buffer(512 + 2r), the same slots ReadMalibuR1 fills.
            MRW.Write(MalibuR1Address, IsrRegs(i) * 2, GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer(IsrRegs(i) * 2 + 1 + 512) & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer(IsrRegs(i) * 2 + 512))
        Next

        Return MRW.Execute(0, Nothing, 35)
    End Function

    ''' <summary>
    ''' Builds a byte sequence from each Buffer index found in isOTP, visited in ascending order,
    ''' and returns UtilityModule.CRC8 over the first jj bytes. Indices below &amp;H200 contribute
    ''' their whole byte. Indices from &amp;H200 to &amp;H3FF contribute only the bits their
    ''' register's mask selects. Those bits are gathered as a bit string and cut into bytes when the
    ''' STATUS_CML index is reached.
    ''' </summary>
    Public Function MalibuR1Checksum(groupIndex As Integer, deviceIndex As Integer) As String
        Dim checksumData(767) As Byte
        Dim jj As Integer = 0

        ' Carries packed bits from one loop pass to the next, so it must not be reset inside the
        ' loop.
        Dim tempData As String = ""

        For ii = 0 To 1023 Step 1
            If MalibuR1RegisterModule.MalibuR1.isOTP.Contains(ii) Then

                If (ii >= &H200) And (ii <= &H3FF) Then
                    ' The register number is (ii − 512) / 2 as a Double passed through CInt, which
                    ' rounds halves to even. Even ii gives the exact register, while odd ii such
                    ' as 513 gives 0 and 515 gives 2.
                    tempData = PMBusPackData(GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer, CInt((ii - &H200) / 2), tempData)
                    ' Bits become bytes only at the STATUS_CML index. Bits gathered at higher
                    ' indices are not added to checksumData.
                    If (ii = MalibuR1RegisterModule.MalibuR1.STATUS_CML) Then
                        ' Left-pads with zeros to a whole number of bytes, e.g. 12 bits become 16
                        ' with four leading zeros.
                        If ((tempData.Length Mod 8) = 0) Then
                        Else
                            tempData = tempData.PadLeft(((tempData.Length \ 8) * 8) + 8, "0")
                        End If
                        ' Bytes are cut from the right end. Because PMBusPackData prepends, the
                        ' bits of the lowest register index leave first. Since the string was
                        ' padded to a multiple of 8, the loop ends with tempData empty.
                        Do Until (tempData.Length < 8)
                            Dim tempValue As String = UtilityModule.Bin2Hex(tempData.Substring(tempData.Length - 8, 8))
                            tempData = tempData.Substring(0, tempData.Length - 8)
                            checksumData(jj) = UtilityModule.Hex2Int(tempValue)
                            jj = jj + 1
                        Loop
                    End If


                Else
                    ' Below &H200 the Buffer entry is a hex byte string taken as one whole byte.
                    checksumData(jj) = UtilityModule.Hex2Int(GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer(ii))
                    jj = jj + 1
                End If

            End If
        Next
        ' jj is the count of filled slots in checksumData, at most its 768 entries.
        Return (UtilityModule.CRC8(checksumData, jj))
    End Function

    ''' <summary>
    ''' Keeps the bits of one register word that its mask marks with 1 and prepends them to
    ''' currentDataString. A register with no mask entry returns the string unchanged. Mask
    ''' character ii selects dataString character ii, so the two line up by position, e.g. mask
    ''' "0110" over "1010" keeps "01".
    ''' </summary>
    Private Function PMBusPackData(ByVal registerMap As String(), ByVal registerAddress As Integer, ByVal currentDataString As String) As String
        Dim otpBinMask As String
        ' registerAddress is the key into the mask dictionary. The register's low byte sits in the
        ' buffer at registerAddress*2 + 512.
        If MalibuR1RegisterModule.MalibuR1.dictPMBusOTPRegisters.ContainsKey(registerAddress) Then
            otpBinMask = MalibuR1RegisterModule.MalibuR1.dictPMBusOTPRegisters(registerAddress)
        Else
            Return currentDataString
        End If

        ' The high byte string comes first, then the low, so the hex word reads as a normal
        ' number, e.g. "12" and "AB" give "12AB" before Hex2Bin turns it into a bit string.
        Dim dataString As String = UtilityModule.Hex2Bin(registerMap((registerAddress * 2 + 512 + 1)) + registerMap(registerAddress * 2 + 512), -1)

        Dim otpReducedDataString As String = ""
        For ii = 0 To otpBinMask.Length - 1 Step 1
            ' The one-character string is compared with the number 1 through VB's implicit
            ' conversion, so a mask character that is not numeric would raise a cast error.
            If (otpBinMask.Substring(ii, 1) = 1) Then
                otpReducedDataString = otpReducedDataString + dataString.Substring(ii, 1)
            End If
        Next
        ' Prepending places this register's bits to the left of everything gathered so far.
        currentDataString = otpReducedDataString + currentDataString
        Return currentDataString
    End Function

    ''' <summary>
    ''' Sends one PMBus write for command through the USB adapter, using the shared UsbIOBuffer.
    ''' Data comes from the hex strings in PMBusData(0, code). Returns 0 when offline, or when the
    ''' device neither has i2cOK = 2 nor is forced. Otherwise it returns the USB status, replaced by
    ''' -2 when the reply's first byte is nonzero.
    ''' </summary>
    Public Function MalibuR1WritePMBusCommand(groupIndex As Integer, deviceIndex As Integer, command As GlobalVariables.stPMBusCommand, Optional direct As Boolean = False) As Integer

        Dim status As Integer = 0
        ' Bytes 0..4 of UsbIOBuffer are the header, filled after the packets. Packet bytes
        ' therefore start at 5, and the final index is the total length.
        Dim usbBufferIndex As Integer = 5
        Dim usbIBuffer(2000) As Byte
        Dim tempNumberOfBytes As String() = New String(5) {}
        Dim packetCount As Byte = 0
        If GlobalVariables.OnLineMode Then
            If ((GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cOK = 2) Or (ForceI2cPMBusOk = True)) Then
                ' Each packet is the address byte (PMBusAddress × 2), a count of the bytes that
                ' follow in the packet, the command code, then data. A Type not listed adds no
                ' packet, yet a header with packet count 0 is still sent.
                Select Case command.Type
                    Case "SEND_0"
                        UsbIOBuffer(usbBufferIndex) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2
                        usbBufferIndex = usbBufferIndex + 1
                        UsbIOBuffer(usbBufferIndex) = 1
                        usbBufferIndex = usbBufferIndex + 1
                        UsbIOBuffer(usbBufferIndex) = command.Code
                        usbBufferIndex = usbBufferIndex + 1
                        packetCount = packetCount + 1
                    Case "RW_1"
                        UsbIOBuffer(usbBufferIndex) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2
                        usbBufferIndex = usbBufferIndex + 1
                        UsbIOBuffer(usbBufferIndex) = 2
                        usbBufferIndex = usbBufferIndex + 1
                        UsbIOBuffer(usbBufferIndex) = command.Code
                        usbBufferIndex = usbBufferIndex + 1

                        ' Codes 122..126 (&H7A..&H7E) hold four-character strings whose right pair
                        ' is the byte this case writes. The left pair belongs to the PCBRW case.
                        If ((command.Code = 122) Or (command.Code = 123) Or (command.Code = 124) Or (command.Code = 125) Or (command.Code = 126)) Then
                            ' The "&H" prefix lets VB's implicit conversion parse the pair as hex
                            ' when storing into the byte array, e.g. "&H5C" becomes 92; a non-hex
                            ' pair raises a cast error.
                            UsbIOBuffer(usbBufferIndex) = "&H" & (GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code).Substring(2, 2))
                        Else
                            UsbIOBuffer(usbBufferIndex) = "&H" & (GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code))
                        End If
                        usbBufferIndex = usbBufferIndex + 1
                        packetCount = packetCount + 1
                    Case "RW_2"
                        UsbIOBuffer(usbBufferIndex) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2
                        usbBufferIndex = usbBufferIndex + 1
                        UsbIOBuffer(usbBufferIndex) = 3
                        usbBufferIndex = usbBufferIndex + 1
                        UsbIOBuffer(usbBufferIndex) = command.Code
                        usbBufferIndex = usbBufferIndex + 1
                        ' Characters 2..3 go out first, then 0..1, e.g. "1234" sends &H34 then
                        ' &H12.
                        UsbIOBuffer(usbBufferIndex) = "&H" & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code).Substring(2, 2)
                        usbBufferIndex = usbBufferIndex + 1
                        UsbIOBuffer(usbBufferIndex) = "&H" & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code).Substring(0, 2)
                        usbBufferIndex = usbBufferIndex + 1
                        packetCount = packetCount + 1
                    Case "BRW"
                        UsbIOBuffer(usbBufferIndex) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2
                        usbBufferIndex = usbBufferIndex + 1
                        ' The count covers the code, the block-length byte and the data bytes.
                        UsbIOBuffer(usbBufferIndex) = command.NumberOfBytes + 2
                        usbBufferIndex = usbBufferIndex + 1
                        UsbIOBuffer(usbBufferIndex) = command.Code
                        usbBufferIndex = usbBufferIndex + 1
                        UsbIOBuffer(usbBufferIndex) = command.NumberOfBytes
                        usbBufferIndex = usbBufferIndex + 1
                        ' Data bytes go out from the right end of the string, e.g. NumberOfBytes 3
                        ' with "AABBCC" sends CC, BB, AA. The string needs at least 2 ×
                        ' NumberOfBytes characters.
                        For ii = 0 To (command.NumberOfBytes - 1) Step 1
                            UsbIOBuffer(usbBufferIndex) = "&H" & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code).Substring((command.NumberOfBytes - ii - 1) * 2, 2)
                            usbBufferIndex = usbBufferIndex + 1
                        Next
                        packetCount = packetCount + 1
                    ' Adds five packets, one per page command &H7A..&H7E, so packetCount rises by
                    ' 5. Each packet sends command.Code, the page command, and the left pair of
                    ' that page command's PMBusData string.
                    Case "PCBRW"
                        Dim pageCommands As Byte() = New Byte() {&H7A, &H7B, &H7C, &H7D, &H7E}
                        For ii = 0 To 4 Step 1
                            UsbIOBuffer(usbBufferIndex) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2
                            usbBufferIndex = usbBufferIndex + 1
                            UsbIOBuffer(usbBufferIndex) = 3
                            usbBufferIndex = usbBufferIndex + 1
                            UsbIOBuffer(usbBufferIndex) = command.Code
                            usbBufferIndex = usbBufferIndex + 1
                            UsbIOBuffer(usbBufferIndex) = pageCommands(ii)
                            usbBufferIndex = usbBufferIndex + 1
                            UsbIOBuffer(usbBufferIndex) = "&H" & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, pageCommands(ii)).Substring(0, 2)
                            usbBufferIndex = usbBufferIndex + 1
                            packetCount = packetCount + 1
                        Next
                End Select

                ' Bytes 0 and 1 hold usbBufferIndex − 2 as low and high byte, e.g. a single SEND_0
                ' packet ends at index 8, giving 6 and 0.
                UsbIOBuffer(0) = (usbBufferIndex - 2) Mod 256   '' Set number of bytes including PIC commands
                UsbIOBuffer(1) = (usbBufferIndex - 2) \ 256     ''--|
                UsbIOBuffer(2) = &H9                            ''Command SPI (8=read, 9=write, 10=write/read
                UsbIOBuffer(3) = 0                              ''I2C port 0
                UsbIOBuffer(4) = packetCount                    ''Number of PMBus commands

                ' Both calls receive the total length, an expected reply of 1 byte, and 10 +
                ' usbBufferIndex / 7 as the last argument, e.g. 10 + 8/7 for a SEND_0 packet.
                If direct Then
                    status = UsbTxRequestDirect(usbBufferIndex, 1, 10 + (usbBufferIndex / 7))
                Else
                    status = UsbTxRequest(usbBufferIndex, 1, 10 + (usbBufferIndex / 7))
                End If

                ' The first byte of UsbIOBuffer after the transfer acts as an error flag. Any
                ' nonzero value makes the result -2, replacing whatever the transfer call
                ' returned.
                If UsbIOBuffer(0) >= 1 Then
                    status = -2
                Else
                End If
            End If
        Else
            status = 0
        End If
        Return status
    End Function

    ''' <summary>
    ''' Reads one PMBus command and stores the result in PMBusData(0, …) as hex strings. Each packet
    ''' is the address byte (PMBusAddress × 2 + 1), the number of bytes to write, the written bytes,
    ''' then the number of bytes to read back. The reply is one status byte followed by
    ''' totalInputDataLength data bytes, parsed in packet order. Returns 0 offline, and -2 when the
    ''' device is unready or the status byte is nonzero. Otherwise it returns the USB status.
    ''' </summary>
    Public Function MalibuR1ReadPMBusCommand(groupIndex As Integer, deviceIndex As Integer, command As GlobalVariables.stPMBusCommand, Optional direct As Boolean = False) As Integer
        Dim status As Integer = 0
        Dim usbBufferIndex As Integer = 5
        Dim usbIBuffer(2000) As Byte
        Dim totalInputDataLength As Integer = 0
        Dim packetCount As Byte = 0

        If GlobalVariables.OnLineMode Then
            If ((GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cOK = 2) Or (ForceI2cPMBusOk = True)) Then
                Select Case command.Type
                    Case "R_1", "RW_1"
                        UsbIOBuffer(usbBufferIndex) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2 + 1
                        usbBufferIndex = usbBufferIndex + 1
                        UsbIOBuffer(usbBufferIndex) = 1
                        usbBufferIndex = usbBufferIndex + 1
                        UsbIOBuffer(usbBufferIndex) = command.Code
                        usbBufferIndex = usbBufferIndex + 1
                        UsbIOBuffer(usbBufferIndex) = 1
                        usbBufferIndex = usbBufferIndex + 1
                        totalInputDataLength = totalInputDataLength + 1
                        packetCount = packetCount + 1
                    Case "R_2", "RW_2"
                        UsbIOBuffer(usbBufferIndex) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2 + 1
                        usbBufferIndex = usbBufferIndex + 1
                        UsbIOBuffer(usbBufferIndex) = 1
                        usbBufferIndex = usbBufferIndex + 1
                        UsbIOBuffer(usbBufferIndex) = command.Code
                        usbBufferIndex = usbBufferIndex + 1
                        UsbIOBuffer(usbBufferIndex) = 2
                        usbBufferIndex = usbBufferIndex + 1
                        totalInputDataLength = totalInputDataLength + 2
                        packetCount = packetCount + 1
                    Case "BR", "BRW"
                        UsbIOBuffer(usbBufferIndex) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2 + 1
                        usbBufferIndex = usbBufferIndex + 1
                        UsbIOBuffer(usbBufferIndex) = 1
                        usbBufferIndex = usbBufferIndex + 1
                        UsbIOBuffer(usbBufferIndex) = command.Code
                        usbBufferIndex = usbBufferIndex + 1
                        ' Block reads ask for one extra byte, the length byte returned ahead of
                        ' the data.
                        UsbIOBuffer(usbBufferIndex) = command.NumberOfBytes + 1
                        usbBufferIndex = usbBufferIndex + 1
                        totalInputDataLength = totalInputDataLength + command.NumberOfBytes + 1
                        packetCount = packetCount + 1
                    Case "PCBRW"
                        Dim pageCommands As Byte() = New Byte() {&H7A, &H7B, &H7C, &H7D, &H7E}
                        For ii = 0 To 4 Step 1
                            UsbIOBuffer(usbBufferIndex) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2 + 1
                            usbBufferIndex = usbBufferIndex + 1
                            UsbIOBuffer(usbBufferIndex) = 3
                            usbBufferIndex = usbBufferIndex + 1
                            ' Each page command is read by writing the three bytes &H1B, 1 and the
                            ' page command, then reading two bytes. The five packets make ten
                            ' reply bytes.
                            UsbIOBuffer(usbBufferIndex) = &H1B
                            usbBufferIndex = usbBufferIndex + 1
                            UsbIOBuffer(usbBufferIndex) = 1
                            usbBufferIndex = usbBufferIndex + 1
                            UsbIOBuffer(usbBufferIndex) = pageCommands(ii)
                            usbBufferIndex = usbBufferIndex + 1
                            UsbIOBuffer(usbBufferIndex) = 2 '' NumberOfBytesToRead
                            usbBufferIndex = usbBufferIndex + 1
                            totalInputDataLength = totalInputDataLength + 2
                            packetCount = packetCount + 1
                        Next
                End Select

                ' Uses the same header layout as the write path, e.g. one R_2 packet ends at index
                ' 9, giving a length of 7 and 0.
                UsbIOBuffer(0) = (usbBufferIndex - 2) Mod 256   '' Set number of bytes including PIC commands
                UsbIOBuffer(1) = (usbBufferIndex - 2) \ 256     ''--|
                UsbIOBuffer(2) = &H9                            ''Command SPI (8=read, 9=write, 10=write/read
                UsbIOBuffer(3) = 0                              ''I2C port 0
                UsbIOBuffer(4) = packetCount                    ''Number of PMBus commands

                If direct Then
                    ' The reply length requested is the data bytes plus one leading status byte.
                    status = UsbTxRequestDirect(usbBufferIndex, totalInputDataLength + 1, 10 + (usbBufferIndex / 7))
                Else
                    status = UsbTxRequest(usbBufferIndex, totalInputDataLength + 1, 10 + (usbBufferIndex / 7))
                End If

                ' A nonzero USB status is returned as it is, and PMBusData stays unchanged.
                If (status = 0) Then

                    If UsbIOBuffer(0) >= 1 Then
                        status = -2
                    Else
                        ' The data starts after the status byte, so copying from index 1 lets
                        ' parsing count from 0.
                        Array.Copy(UsbIOBuffer, 1, usbIBuffer, 0, totalInputDataLength)
                        usbBufferIndex = 0
                        Select Case command.Type
                            Case "R_1", "RW_1"
                                ' For &H7A..&H7E only the right pair is replaced, e.g. "12AB" with
                                ' reply 5C becomes "125C". The stored string must already have
                                ' four characters.
                                If ((command.Code >= &H7A) And (command.Code <= &H7E)) Then
                                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code).Substring(0, 2) & Hex(usbIBuffer(usbBufferIndex)).PadLeft(2, "0")
                                Else
                                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code) = Hex(usbIBuffer(usbBufferIndex)).PadLeft(2, "0")
                                End If
                                usbBufferIndex = usbBufferIndex + 1

                            Case "R_2", "RW_2"
                                ' The second byte received is the high pair, e.g. replies 34 then
                                ' 12 give "1234".
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code) = Hex(usbIBuffer(usbBufferIndex + 1)).PadLeft(2, "0") & Hex(usbIBuffer(usbBufferIndex)).PadLeft(2, "0")
                                usbBufferIndex = usbBufferIndex + 2
                            Case "BR", "BRW"

                                ''Expected data format [NOB 1][data i-1][data i-2]...[data 0]
                                usbBufferIndex = usbBufferIndex + 1
                                Dim tempString As String = ""
                                ' Uses NumberOfBytes rather than the returned length byte. Each
                                ' byte is prepended, so the first data byte received ends up
                                ' rightmost, e.g. 02, AA, BB give "BBAA".
                                For ii = 0 To (command.NumberOfBytes - 1) Step 1
                                    tempString = Hex(usbIBuffer(usbBufferIndex)).PadLeft(2, "0") & tempString
                                    usbBufferIndex = usbBufferIndex + 1
                                Next
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code) = tempString

                            ' In each page's two-byte reply, the first byte is skipped and the
                            ' second replaces the left pair. The right pair, filled by R_1 reads,
                            ' is kept, e.g. "12AB" with reply 01, 5C becomes "5CAB". The bytes
                            ' used are reply indices 1, 3, 5, 7 and 9.
                            Case "PCBRW"
                                usbBufferIndex = usbBufferIndex + 1
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7A) = Hex(usbIBuffer(usbBufferIndex)).PadLeft(2, "0") & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7A).Substring(2, 2)
                                usbBufferIndex = usbBufferIndex + 1
                                usbBufferIndex = usbBufferIndex + 1
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7B) = Hex(usbIBuffer(usbBufferIndex)).PadLeft(2, "0") & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7B).Substring(2, 2)
                                usbBufferIndex = usbBufferIndex + 1
                                usbBufferIndex = usbBufferIndex + 1
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7C) = Hex(usbIBuffer(usbBufferIndex)).PadLeft(2, "0") & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7C).Substring(2, 2)
                                usbBufferIndex = usbBufferIndex + 1
                                usbBufferIndex = usbBufferIndex + 1
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7D) = Hex(usbIBuffer(usbBufferIndex)).PadLeft(2, "0") & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7D).Substring(2, 2)
                                usbBufferIndex = usbBufferIndex + 1
                                usbBufferIndex = usbBufferIndex + 1
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7E) = Hex(usbIBuffer(usbBufferIndex)).PadLeft(2, "0") & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7E).Substring(2, 2)
                                usbBufferIndex = usbBufferIndex + 1
                        End Select
                    End If
                End If
            Else
                ' Unlike the write path, an unready device here returns -2.
                status = -2
            End If
        Else
            status = 0
        End If
        Return status
    End Function


    ''' <summary>
    ''' Reads every command in MalibuR1PMBusCommandByCode in a single USB transfer. The first pass
    ''' appends one packet per readable command, and the second walks the same list in the same
    ''' order to slice the reply. Both passes must include and skip exactly the same commands, or
    ''' every later value shifts. Status values match MalibuR1ReadPMBusCommand, with
    ''' SelectedDeviceIndex also required not to be -1.
    ''' </summary>
    Public Function MalibuR1ReadPMBusRegisters(groupIndex As Integer, deviceIndex As Integer, Optional direct As Boolean = False) As Integer
        Dim status As Integer = 0
        Dim command As GlobalVariables.stPMBusCommand
        Dim usbBufferIndex As Integer = 5
        Dim usbIBuffer(2000) As Byte
        Dim totalInputDataLength As Integer = 0
        Dim packetCount As Byte = 0

        ' In VB, = binds tighter than Not, and Not tighter than And, so this reads OnLineMode And
        ' Not (SelectedDeviceIndex = -1).
        If GlobalVariables.OnLineMode And Not GlobalVariables.SelectedDeviceIndex = -1 Then
            If ((GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cOK = 2) Or (ForceI2cPMBusOk = True)) Then
                ' Types not handled below, such as SEND_0, add no packet, and the parse pass
                ' likewise ignores them.
                For Each command In MalibuR1PMBusCommandList.MalibuR1PMBusCommandByCode
                    Select Case command.Type
                        Case "R_1", "RW_1"
                            UsbIOBuffer(usbBufferIndex) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2 + 1
                            usbBufferIndex = usbBufferIndex + 1
                            UsbIOBuffer(usbBufferIndex) = 1
                            usbBufferIndex = usbBufferIndex + 1
                            UsbIOBuffer(usbBufferIndex) = command.Code
                            usbBufferIndex = usbBufferIndex + 1
                            UsbIOBuffer(usbBufferIndex) = 1
                            usbBufferIndex = usbBufferIndex + 1
                            totalInputDataLength = totalInputDataLength + 1
                            packetCount = packetCount + 1
                        Case "R_2", "RW_2"
                            ' MFR_SPECIFIC_10 is left out of the request, and the parse pass skips
                            ' it the same way.
                            If (command.Command = "MFR_SPECIFIC_10") Then

                            Else
                                UsbIOBuffer(usbBufferIndex) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2 + 1
                                usbBufferIndex = usbBufferIndex + 1
                                UsbIOBuffer(usbBufferIndex) = 1
                                usbBufferIndex = usbBufferIndex + 1
                                UsbIOBuffer(usbBufferIndex) = command.Code
                                usbBufferIndex = usbBufferIndex + 1
                                UsbIOBuffer(usbBufferIndex) = 2
                                usbBufferIndex = usbBufferIndex + 1
                                totalInputDataLength = totalInputDataLength + 2
                                packetCount = packetCount + 1
                            End If
                        Case "BR", "BRW"
                            UsbIOBuffer(usbBufferIndex) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2 + 1
                            usbBufferIndex = usbBufferIndex + 1
                            UsbIOBuffer(usbBufferIndex) = 1
                            usbBufferIndex = usbBufferIndex + 1
                            UsbIOBuffer(usbBufferIndex) = command.Code
                            usbBufferIndex = usbBufferIndex + 1
                            UsbIOBuffer(usbBufferIndex) = command.NumberOfBytes + 1
                            usbBufferIndex = usbBufferIndex + 1
                            totalInputDataLength = totalInputDataLength + command.NumberOfBytes + 1
                            packetCount = packetCount + 1
                        Case "PCBRW"
                            Dim pageCommands As Byte() = New Byte() {&H7A, &H7B, &H7C, &H7D, &H7E}
                            For ii = 0 To 4 Step 1
                                UsbIOBuffer(usbBufferIndex) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2 + 1
                                usbBufferIndex = usbBufferIndex + 1
                                UsbIOBuffer(usbBufferIndex) = 3
                                usbBufferIndex = usbBufferIndex + 1
                                UsbIOBuffer(usbBufferIndex) = &H1B
                                usbBufferIndex = usbBufferIndex + 1
                                UsbIOBuffer(usbBufferIndex) = 1
                                usbBufferIndex = usbBufferIndex + 1
                                UsbIOBuffer(usbBufferIndex) = pageCommands(ii)
                                usbBufferIndex = usbBufferIndex + 1
                                UsbIOBuffer(usbBufferIndex) = 2 '' NumberOfBytesToRead
                                usbBufferIndex = usbBufferIndex + 1
                                totalInputDataLength = totalInputDataLength + 2
                                packetCount = packetCount + 1
                            Next
                    End Select
                Next

                ' The length can exceed 255 when many commands are queued, e.g. a final index of
                ' 300 gives 42 in byte 0 and 1 in byte 1.
                UsbIOBuffer(0) = (usbBufferIndex - 2) Mod 256   '' Set number of bytes including PIC commands
                UsbIOBuffer(1) = (usbBufferIndex - 2) \ 256     ''--|
                UsbIOBuffer(2) = &H9                            ''Command SPI (8=read, 9=write, 10=write/read
                UsbIOBuffer(3) = 0                              ''I2C port 0
                UsbIOBuffer(4) = packetCount                    ''Number of PMBus commands

                If direct Then
                    status = UsbTxRequestDirect(usbBufferIndex, totalInputDataLength + 1, 10 + (usbBufferIndex / 7))
                Else
                    status = UsbTxRequest(usbBufferIndex, totalInputDataLength + 1, 10 + (usbBufferIndex / 7))
                End If

                If (status = 0) Then

                    If UsbIOBuffer(0) >= 1 Then
                        status = -2
                    Else
                        Array.Copy(UsbIOBuffer, 1, usbIBuffer, 0, totalInputDataLength)
                        usbBufferIndex = 0
                        ' Walks the list in the same order as the build loop; usbBufferIndex now
                        ' counts reply bytes from 0.
                        For Each command In MalibuR1PMBusCommandList.MalibuR1PMBusCommandByCode
                            Select Case command.Type
                                Case "R_1", "RW_1"
                                    If ((command.Code >= &H7A) And (command.Code <= &H7E)) Then
                                        GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code).Substring(0, 2) & Hex(usbIBuffer(usbBufferIndex)).PadLeft(2, "0")
                                    Else
                                        GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code) = Hex(usbIBuffer(usbBufferIndex)).PadLeft(2, "0")
                                    End If
                                    usbBufferIndex = usbBufferIndex + 1

                                Case "R_2", "RW_2"
                                    ' This exclusion mirrors the build loop, so no bytes are
                                    ' consumed for the command that was never requested.
                                    If (command.Command <> "MFR_SPECIFIC_10") Then
                                        GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code) = Hex(usbIBuffer(usbBufferIndex + 1)).PadLeft(2, "0") & Hex(usbIBuffer(usbBufferIndex)).PadLeft(2, "0")
                                        usbBufferIndex = usbBufferIndex + 2
                                    End If
                                Case "BR", "BRW"

                                    ''Expected data format [NOB 1][data i-1][data i-2]...[data 0]
                                    usbBufferIndex = usbBufferIndex + 1
                                    Dim tempString As String = ""
                                    For ii = 0 To (command.NumberOfBytes - 1) Step 1
                                        tempString = Hex(usbIBuffer(usbBufferIndex)).PadLeft(2, "0") & tempString
                                        usbBufferIndex = usbBufferIndex + 1
                                    Next
                                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code) = tempString

                                ' Same two-bytes-per-page layout as in MalibuR1ReadPMBusCommand,
                                ' using reply bytes at odd offsets from the current position.
                                Case "PCBRW"
                                    usbBufferIndex = usbBufferIndex + 1
                                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7A) = Hex(usbIBuffer(usbBufferIndex)).PadLeft(2, "0") & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7A).Substring(2, 2)
                                    usbBufferIndex = usbBufferIndex + 1
                                    usbBufferIndex = usbBufferIndex + 1
                                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7B) = Hex(usbIBuffer(usbBufferIndex)).PadLeft(2, "0") & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7B).Substring(2, 2)
                                    usbBufferIndex = usbBufferIndex + 1
                                    usbBufferIndex = usbBufferIndex + 1
                                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7C) = Hex(usbIBuffer(usbBufferIndex)).PadLeft(2, "0") & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7C).Substring(2, 2)
                                    usbBufferIndex = usbBufferIndex + 1
                                    usbBufferIndex = usbBufferIndex + 1
                                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7D) = Hex(usbIBuffer(usbBufferIndex)).PadLeft(2, "0") & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7D).Substring(2, 2)
                                    usbBufferIndex = usbBufferIndex + 1
                                    usbBufferIndex = usbBufferIndex + 1
                                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7E) = Hex(usbIBuffer(usbBufferIndex)).PadLeft(2, "0") & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7E).Substring(2, 2)
                                    usbBufferIndex = usbBufferIndex + 1
                            End Select
                        Next
                    End If
                End If
            Else
                status = -2
            End If
        Else
            status = 0
        End If
        Return status
    End Function

End Module
