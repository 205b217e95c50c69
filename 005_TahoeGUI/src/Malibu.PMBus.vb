''' <summary>
''' Moves a Malibu device's configuration and PMBus command values between the board and the
''' in-memory model in GlobalVariables.Board, keyed by group and device index. ReadMalibu and
''' WriteMalibu queue paged register transfers on an MrwClass instance. Before each page's transfers
''' they write the page number to offset &amp;HFF. The results map onto the device's hex-string
''' Buffer: page 00 takes entries 0 to 253, page 02 offsets start at 512 and page 03 offsets at 768.
''' MalibuChecksum reduces the OTP entries of that Buffer to a CRC8 value, using PMBusPackData to
''' pack register bit fields. The three PMBus functions each build one packet in the shared
''' UsbIOBuffer, a five-byte header followed by per-command entries, send it, and decode the reply
''' into PMBusData in the same order the entries were encoded.
''' </summary>
Module MalibuModule


    Public MalibuUserProperties() As String = _
    {"PidLoopAVinNormal", _
     "PidLoopAVout", _
     "PidLoopARL2"}

    '' malibu register definition
    Public Class MalibuRegisterClass
        Public Register As String
        Public Section As String
        Public AccessType As String
        Public TabIndex As Integer
        Public Address As Byte
        Public Start As Integer
        Public Length As Integer
        Public ResetValue As Integer
        Public Description As String
        Public Signed As Boolean

        ''' <summary>
        ''' Copies every argument into the field of the same name; Signed is False when the caller
        ''' leaves it out.
        ''' </summary>
        Public Sub New(Register As String, Section As String, AccessType As String, TabIndex As Integer, Address As Byte, Start As Integer, Length As Integer, ResetValue As Integer, Description As String, Optional Signed As Boolean = False)
            Me.Register = Register
            Me.Section = Section
            Me.AccessType = AccessType
            Me.TabIndex = TabIndex
            Me.Address = Address
            Me.Start = Start
            Me.Length = Length
            Me.ResetValue = ResetValue
            Me.Description = Description
            Me.Signed = Signed
        End Sub
    End Class

'' ************************************************************************
''                          Malibu Programming
''
'' ************************************************************************
'' Intended to be used only in online mode
    Public Function ReadMalibu(groupIndex As Integer, deviceIndex As Integer)
        ' Queues every read in one MrwClass batch and runs them with a single Execute, so the
        ' reply bytes come back in queue order: 254 bytes from page 00, then 2 per oTPItems entry,
        ' then 2 per nOTPItems entry. The Buffer is only changed when Execute returns 0, and that
        ' code is what the function returns.
        Dim i As Integer
        Dim n As Byte
        Dim index As Integer
        ' Page 02 word numbers. Word n sits at byte offset n * 2 and is stored at Buffer(n * 2 +
        ' 512), so word 1 lands in entries 514 and 515. These 45 words take reply bytes 254 to
        ' 343.
        Dim oTPItems As Integer() = {1, 2, 3, _
                                     17, 18, 21, 22, 25, 27, _
                                     32, 33, 36, 37, 38, 39, _
                                     41, 51, 53, 54, 56, 57, 64, 65, 68, 69, _
                                     70, 71, 79, 80, 81, 85, 86, 94, 95, _
                                     96, 97, 100, 101, 120, 121, 122, 123, 124, 125, 126}

        ' Word numbers that continue past page 02, so 256 is subtracted from the byte offset when
        ' page 03 is read. Word 136 is read at page offset 16 and stored at Buffer(784), which is
        ' 768 plus 16.
        Dim nOTPItems() As Integer = {136, 137, 139, 140, 141, 150, 151, 152, 153, 154, 155, 173, 174}
        Dim mrw As New MrwClass
        Dim i2c_address As Byte = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cAddress
        Dim returnBytes() As Byte

        '' Write address pointer to 00
        mrw.Write(i2c_address, &HFF, "00")
        ' 127 two-byte reads cover offsets 0 to 253; offsets 254 and 255 are not read.
        For n = 0 To 252 Step 2
            mrw.Read(i2c_address, n, 2)
        Next

        ' Each page write is queued ahead of that page's reads, because the reads carry only an
        ' offset within the current page.
        mrw.Write(i2c_address, &HFF, "02")

        For Each index In oTPItems
            mrw.Read(i2c_address, index * 2, 2)
        Next

        mrw.Write(i2c_address, &HFF, "03")

        For Each index In nOTPItems
            mrw.Read(i2c_address, (index * 2) - &H100, 2)
        Next

        ' Two bytes per unit of mrw.NumberOfReadData; the copy loops below reach index 369, which
        ' is 254 + 90 + 26 - 1.
        ReDim returnBytes(mrw.NumberOfReadData * 2 - 1)

        ' &H23 goes straight to Execute. Any result other than 0 skips the copy, leaving the
        ' Buffer as it was.
        i = mrw.Execute(0, returnBytes, &H23)

        If i = 0 Then

            '' fill in page 00 words
            For n = 0 To 253
                ' Each byte is stored as a two-character upper-case hex string, so 10 becomes
                ' "0A". WriteMalibu and MalibuChecksum read back this same form.
                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer(n) = Hex(returnBytes(n)).PadLeft(2, "0")
            Next

            ' Fill in page 02 words: the first reply byte of each word goes to the even entry and
            ' the second to the odd one. WriteMalibu reverses that order when it builds the hex
            ' word.
            For n = 0 To oTPItems.Length - 1
                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer(oTPItems(n) * 2 + 512) = Hex(returnBytes(n * 2 + 254)).PadLeft(2, "0")
                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer(oTPItems(n) * 2 + 1 + 512) = Hex(returnBytes(n * 2 + 1 + 254)).PadLeft(2, "0")
            Next

            '' fill in page 03 words
            For n = 0 To nOTPItems.Length - 1
                ' Page 03 reply bytes begin after those of page 02, at 254 + 45 * 2 = 344.
                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer(nOTPItems(n) * 2 + 512) = Hex(returnBytes(n * 2 + 254 + (oTPItems.Length * 2))).PadLeft(2, "0")
                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer(nOTPItems(n) * 2 + 1 + 512) = Hex(returnBytes(n * 2 + 1 + 254 + (oTPItems.Length * 2))).PadLeft(2, "0")
            Next

        End If

        Return i

    End Function

    ''' <summary>
    ''' Pushes the Buffer back to the device in one MrwClass batch: the words at page 00 offsets 64
    ''' to 116, then the page 02 words listed in Malibu_Registers. Page 03 entries are not written.
    ''' Execute gets Nothing as its reply buffer because only writes are queued, and its code is
    ''' returned.
    ''' </summary>
    Public Function WriteMalibu(groupIndex As Integer, deviceIndex As Integer) As Integer
        Dim n As Integer
        ' 38 page 02 word numbers. For example, &H19 (25) is written at offset 50 from Buffer(563)
        ' and Buffer(562).
        Dim Malibu_Registers() As Integer = {&H1, _
                &H2, _
                &H19, _
                &H20, _
                &H21, _
                &H24, _
                &H25, _
                &H26, _
                &H27, _
                &H29, _
                &H33, _
                &H35, _
                &H36, _
                &H38, _
                &H39, _
                &H40, _
                &H41, _
                &H44, _
                &H45, _
                &H46, _
                &H47, _
                &H4F, _
                &H50, _
                &H51, _
                &H55, _
                &H56, _
                &H5E, _
                &H5F, _
                &H60, _
                &H61, _
                &H64, _
                &H65, _
                &H79, _
                &H7A, _
                &H7B, _
                &H7C, _
                &H7D, _
                &H7E}

        Dim mrw As New MrwClass
        Dim i2C_address As Byte = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cAddress

        ' 255 is the same &HFF page-select offset that ReadMalibu writes.
        mrw.Write(i2C_address, 255, "00")

        ' 27 words. Each value string puts the odd entry first, so Buffer(64) = "34" and
        ' Buffer(65) = "12" are written as "1234".
        For n = 64 To 116 Step 2
            mrw.Write(i2C_address, n, GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer(n + 1) & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer(n))
        Next

        mrw.Write(i2C_address, 255, "02")
        For n = 0 To Malibu_Registers.Length - 1
            mrw.Write(i2C_address, Malibu_Registers(n) * 2, GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer(Malibu_Registers(n) * 2 + 1 + 512) & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer(Malibu_Registers(n) * 2 + 512))
        Next

        Return mrw.Execute(0, Nothing, &H23)

    End Function

    ''this checksum is only on the OTP portion of the dump
    Public Function MalibuChecksum(ByVal groupIndex As Integer, ByVal deviceIndex As Integer) As String
        ' Walks Buffer indices 0 to 1023 in order and keeps only those found in Malibu.isOTP.
        ' Below 512, each kept entry contributes its byte unchanged. From 512 up, PMBusPackData
        ' gathers the masked bits of each register into one bit string, which is cut into bytes
        ' when the loop reaches Malibu.STATUS_CML. The CRC8 covers the first q bytes of
        ' returnBytes.
        Dim n As Integer
        Dim returnBytes(767) As Byte
        ' Count of valid bytes in returnBytes; each byte added, raw or packed, goes at this
        ' position.
        Dim q As Integer = 0
        ' Bit string carried across registers by PMBusPackData, with the newest register's bits
        ' leftmost.
        Dim addressPointer As String = ""

        For n = 0 To 1023
            If Malibu.isOTP.Contains(n) Then
                ' Entry 512 + 2k is the first byte of register k in the page 02/03 region, so (n -
                ' 512) / 2 gives k; n = 514 selects register 1.
                If n >= 512 And n <= 1023 Then

                    '' some of these registers are packed as bit strings

                    addressPointer = PMBusPackData(GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer, (n - 512) / 2, addressPointer)

                    ' Packing happens only at the STATUS_CML index, after that register's own bits
                    ' were added above. Bits gathered from later registers are never turned into
                    ' bytes.
                    If n = Malibu.STATUS_CML Then
                        '' ready to pack into an array
                        If addressPointer.Length Mod &H8 <> 0 Then
                            ' Pads with zeros on the left to a whole number of bytes: 13 bits
                            ' become 16, with three zeros added.
                            addressPointer = addressPointer.PadLeft((addressPointer.Length \ &H8 + 1) * 8, "0")
                        End If

                        ' Takes 8 bits at a time from the right end, so the least significant byte
                        ' goes in first. The loop empties the string because its length is now a
                        ' multiple of 8.
                        Do While addressPointer.Length >= 8
                            Dim packingByte As String = Bin2Hex(addressPointer.Substring(addressPointer.Length - 8, 8))
                            addressPointer = addressPointer.Substring(0, addressPointer.Length - 8)
                            returnBytes(q) = Hex2Int(packingByte)
                            q += 1
                        Loop
                    End If
                Else
                    ' Entries below 512 are used as stored, converted from their two-digit hex
                    ' string.
                    returnBytes(q) = Hex2Int(GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer(n))
                    q += 1
                End If
            End If
        Next

        Return CRC8(returnBytes, q)

    End Function

    ''' <summary>
    ''' Registers with no entry in Malibu.dictPMBusOTPRegisters add nothing. Otherwise each mask
    ''' character "1" keeps the bit at the same position of the bit string built from the
    ''' register's two bytes, which ReadMalibu stores at registerAddress * 2 + 512 (low byte) and the
    ''' entry after it. The kept bits go on the left of currentDataString,
    ''' so each later register ends up more significant. Every mask character must convert to a
    ''' number, and the bit string must be at least as long as the mask, or this throws.
    ''' </summary>
    Private Function PMBusPackData(registerMap() As String, registerAddress As Integer, ByVal currentDataString As String) As String
        Dim malibuOTPRegisterMapping As String, dataString As String, usedRegisterBits As String

        If Malibu.dictPMBusOTPRegisters.ContainsKey(registerAddress) Then
            malibuOTPRegisterMapping = Malibu.dictPMBusOTPRegisters.Item(registerAddress)
        Else
            Return currentDataString
        End If

        dataString = Hex2Bin(registerMap(registerAddress * 2 + 512 + 1) & registerMap(registerAddress * 2 + 512), -1)
        usedRegisterBits = ""

        For n As Integer = 0 To malibuOTPRegisterMapping.Length - 1
            If CDbl(malibuOTPRegisterMapping.Substring(n, 1)) = 1 Then
                usedRegisterBits &= dataString.Substring(n, 1)
            End If
        Next

        currentDataString = usedRegisterBits & currentDataString

        Return currentDataString

    End Function

    ''' <summary>
    ''' Encodes one command as a write transaction in UsbIOBuffer, after the five header bytes, and
    ''' sends it. Nothing is sent offline, or when the device's i2cOK is not 2 and ForceI2cPMBusOk
    ''' is not set; both cases return 0. After sending, a first buffer byte of 1 or more turns the
    ''' result into -2, whatever the send returned.
    ''' </summary>
    Public Function MalibuWritePMBusCommand(groupIndex As Integer, deviceIndex As Integer, command As GlobalVariables.stPMBusCommand, Optional direct As Boolean = False) As Integer
        Dim n As Integer
        Dim returnCode As Integer = 0
        ' Entries start at 5 because bytes 0 to 4 hold the header, which is filled in after the
        ' Select.
        Dim Index As Integer = 5 '' to discount useful information
        Dim returnBuffer(2000) As Byte
        Dim commandList(5) As String
        Dim numberOfCommands As Byte = 0

        If GlobalVariables.OnLineMode Then
            If (GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cOK = 2) Or ForceI2cPMBusOk Then
                ' A command type not listed here adds no entry. The packet is still sent, with a
                ' command count of 0.
                Select Case command.Type
                    Case "SEND_0"
                        '' send command only
                        UsbIOBuffer(Index) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2
                        Index += 1
                        UsbIOBuffer(Index) = 1    '' Number of Transfers
                        Index += 1
                        UsbIOBuffer(Index) = command.Code
                        Index += 1
                        numberOfCommands += 1

                    Case "RW_1"
                        UsbIOBuffer(Index) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2
                        Index += 1
                        UsbIOBuffer(Index) = 2    '' Number of Transfers
                        Index += 1
                        UsbIOBuffer(Index) = command.Code
                        Index += 1
                        ' For codes &H7A to &H7E the stored value has four characters. Its last
                        ' two are the byte this command writes; its first two are the part PCBRW
                        ' handles.
                        If command.Code = &H7A Or command.Code = &H7B Or command.Code = &H7C Or command.Code = &H7D Or command.Code = &H7E Then
                            UsbIOBuffer(Index) = CType(("&H" & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code).Substring(2, 2)), Byte)
                        Else
                            ' Other RW_1 values are a two-character hex byte; CType parses "&H"
                            ' plus that value, so "1F" sends 31.
                            UsbIOBuffer(Index) = CType(("&H" & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code)), Byte)
                        End If
                        Index += 1
                        numberOfCommands += 1

                    Case "RW_2"
                        UsbIOBuffer(Index) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2
                        Index += 1
                        UsbIOBuffer(Index) = 3    '' Number of Transfers
                        Index += 1
                        UsbIOBuffer(Index) = command.Code
                        Index += 1
                        ' Low byte first: a stored "1234" sends &H34, then &H12.
                        UsbIOBuffer(Index) = CType(("&H" & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code).Substring(2, 2)), Byte)
                        Index += 1
                        UsbIOBuffer(Index) = CType(("&H" & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code).Substring(0, 2)), Byte)
                        Index += 1
                        numberOfCommands += 1

                    Case "BRW"
                        UsbIOBuffer(Index) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2
                        Index += 1
                        ' The transfer count covers the code, the byte count and each data byte.
                        UsbIOBuffer(Index) = command.NumberOfBytes + 2    '' Number of Transfers
                        Index += 1
                        UsbIOBuffer(Index) = command.Code
                        Index += 1
                        UsbIOBuffer(Index) = command.NumberOfBytes     '' Number of Bytes
                        Index += 1

                        ' Bytes go out from the right end of the hex string: with 3 bytes,
                        ' "AABBCC" sends CC, then BB, then AA.
                        For n = 0 To command.NumberOfBytes - 1
                            UsbIOBuffer(Index) = CType(("&H" & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code).Substring((command.NumberOfBytes - n - 1) * 2, 2)), Byte)
                            Index += 1
                        Next
                        numberOfCommands += 1

                    Case "PCBRW"
                        ' One entry per page command. Each carries the page command code and the
                        ' first two characters of that command's stored value, so all five values
                        ' must already be at least two characters long.
                        Dim pageCommand As Byte() = {&H7A, &H7B, &H7C, &H7D, &H7E}

                        For n = 0 To 4
                            UsbIOBuffer(Index) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2
                            Index += 1
                            UsbIOBuffer(Index) = 3    '' Number of Transfers
                            Index += 1
                            UsbIOBuffer(Index) = command.Code
                            Index += 1
                            UsbIOBuffer(Index) = pageCommand(n)
                            Index += 1
                            UsbIOBuffer(Index) = CType(("&H" & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, pageCommand(n)).Substring(0, 2)), Byte)
                            Index += 1
                            numberOfCommands += 1
                        Next
                End Select

                ' Bytes 0 and 1 hold Index - 2 as a little-endian 16-bit count. An RW_2 entry ends
                ' at Index 10, giving 8 and 0.
                UsbIOBuffer(0) = ((Index - 2) Mod &H100)
                UsbIOBuffer(1) = ((Index - 2) \ &H100)
                ' Byte 2 is fixed at 9 and byte 3 at 0 in all three PMBus functions, and byte 4 is
                ' the number of entries.
                UsbIOBuffer(2) = 9
                UsbIOBuffer(3) = 0
                UsbIOBuffer(4) = numberOfCommands
                '' transmitting a PMBus command to Malibu

                If direct Then
                    ' The second argument, 1, leaves room for just the status byte checked below.
                    ' The third grows with the packet: 10 + Index / 7.
                    returnCode = UsbTxRequestDirect(Index,
                                              1,
                                              10 + Index / 7)
                Else
                    returnCode = UsbTxRequest(Index,
                                              1,
                                              10 + Index / 7)
                End If

                ' UsbIOBuffer(0) is read after the request, so here it is the reply's status byte
                ' and no longer the header length.
                If UsbIOBuffer(0) >= &H1 Then
                    returnCode = -2
                End If
            End If
        Else
            returnCode = 0
        End If

        Return returnCode

    End Function

    ''' <summary>
    ''' Uses the same packet layout as MalibuWritePMBusCommand, but each entry is a read request and
    ''' the reply is decoded into PMBusData. Unlike the write, a device that is not ready returns
    ''' -2. A failed send returns its own code and leaves PMBusData unchanged.
    ''' </summary>
    Public Function MalibuReadPMBusCommand(groupIndex As Integer, deviceIndex As Integer, command As GlobalVariables.stPMBusCommand, Optional direct As Boolean = False) As Integer
        Dim n As Integer
        Dim returnCode As Integer = 0
        Dim Index As Integer = 5 '' to discount useful information
        Dim returnBytes(2000) As Byte
        ' Running total of data bytes the reply must carry. The request asks for one more, for the
        ' status byte at UsbIOBuffer(0).
        Dim returnIndex As Integer = 0
        Dim temp As String
        Dim numberOfCommands As Byte = 0
        If GlobalVariables.OnLineMode Then
            If (GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cOK = 2) Or ForceI2cPMBusOk Then
                Select Case command.Type

                    Case "R_1", "RW_1"
                        ' The low bit is set to mark a read; address &H40 gives &H81.
                        UsbIOBuffer(Index) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2 + 1
                        Index += 1
                        UsbIOBuffer(Index) = 1    '' Number of Transfers
                        Index += 1
                        UsbIOBuffer(Index) = command.Code
                        Index += 1
                        UsbIOBuffer(Index) = 1    '' Number of Bytes(Word or Byte)
                        Index += 1
                        returnIndex += 1
                        numberOfCommands += 1
                        '' number of bytes to be returned

                    Case "R_2", "RW_2"
                        UsbIOBuffer(Index) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2 + 1
                        Index += 1
                        UsbIOBuffer(Index) = 1    '' Number of Transfers
                        Index += 1
                        UsbIOBuffer(Index) = command.Code
                        Index += 1
                        UsbIOBuffer(Index) = 2    '' Number of Bytes(Word or Byte)
                        Index += 1
                        returnIndex += 2
                        numberOfCommands += 1
                        '' number of bytes to be returned

                    Case "BR", "BRW"
                        UsbIOBuffer(Index) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2 + 1
                        Index += 1
                        UsbIOBuffer(Index) = 1    '' Number of Transfers
                        Index += 1
                        UsbIOBuffer(Index) = command.Code
                        Index += 1
                        ' One extra byte for the block count that comes back ahead of the data.
                        UsbIOBuffer(Index) = command.NumberOfBytes + 1    '' Number of Bytes(Word or Byte)
                        Index += 1
                        returnIndex += command.NumberOfBytes + 1
                        numberOfCommands += 1
                        '' number of bytes to be returned

                    Case "PCBRW"
                        Dim pageCommand As Byte() = {&H7A, &H7B, &H7C, &H7D, &H7E}
                        ' Each page entry has three transfers, written as &H1B, 1, the page
                        ' command and 2, and it adds 2 bytes to the expected reply.
                        For n = 0 To 4
                            UsbIOBuffer(Index) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2 + 1
                            Index += 1
                            UsbIOBuffer(Index) = 3    '' Number of Transfers
                            Index += 1
                            UsbIOBuffer(Index) = &H1B
                            Index += 1
                            UsbIOBuffer(Index) = 1    '' Number of Bytes(Word or Byte)
                            Index += 1
                            UsbIOBuffer(Index) = pageCommand(n)
                            Index += 1
                            UsbIOBuffer(Index) = 2    '' Number of Bytes(Word or Byte)
                            Index += 1
                            returnIndex += 2
                            numberOfCommands += 1
                        Next
                        '' number of bytes to be returned
                End Select

                UsbIOBuffer(0) = ((Index - 2) Mod &H100)
                UsbIOBuffer(1) = ((Index - 2) \ &H100)
                UsbIOBuffer(2) = 9
                UsbIOBuffer(3) = 0
                UsbIOBuffer(4) = numberOfCommands
                '' transmitting a PMBus command to Malibu

                If direct Then
                    returnCode = UsbTxRequestDirect(Index,
                                              returnIndex + 1,
                                              10 + Index / 7)
                Else
                    returnCode = UsbTxRequest(Index,
                                              returnIndex + 1,
                                              10 + Index / 7)
                End If

                If returnCode = 0 Then

                    If UsbIOBuffer(0) >= &H1 Then
                        returnCode = -2
                    Else
                        ' Data starts at UsbIOBuffer(1), after the status byte. It is decoded from
                        ' Index 0 in the same order the entries were requested.
                        Array.Copy(UsbIOBuffer, 1, returnBytes, 0, returnIndex)
                        Index = 0
                        Select Case command.Type

                            Case "R_1", "RW_1"
                                If command.Code >= &H7A And command.Code <= &H7E Then
                                    ' Keeps the first two characters and replaces the last two, so
                                    ' a stored "5500" and a reply of &H0F give "550F".
                                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code).Substring(0, 2) & Hex(returnBytes(Index)).PadLeft(2, "0")
                                Else
                                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code) = Hex(returnBytes(Index)).PadLeft(2, "0")
                                End If
                                Index += 1

                            Case "R_2", "RW_2"
                                ' The reply comes low byte first: &H34 then &H12 become "1234".
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code) = Hex(returnBytes(Index + 1)).PadLeft(2, "0") & Hex(returnBytes(Index)).PadLeft(2, "0")
                                Index += 2

                            Case "BR", "BRW"
                                ' Skips the block count byte. Each later data byte is put on the
                                ' left, so 01 02 03 become "030201", the order the write side
                                ' sends back out.
                                Index += 1
                                temp = ""
                                For n = 0 To command.NumberOfBytes - 1
                                    temp = Hex(returnBytes(Index)).PadLeft(2, "0") & temp
                                    Index += 1
                                Next
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code) = temp

                            Case "PCBRW"
                                ' Each page reply is two bytes: the first is skipped and the
                                ' second replaces the first two characters of the stored value.
                                ' Keeping the last two needs the stored value to be four
                                ' characters long.
                                Index += 1
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7A) = Hex(returnBytes(Index)).PadLeft(2, "0") & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7A).Substring(2, 2)
                                Index += 1
                                Index += 1
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7B) = Hex(returnBytes(Index)).PadLeft(2, "0") & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7B).Substring(2, 2)
                                Index += 1
                                Index += 1
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7C) = Hex(returnBytes(Index)).PadLeft(2, "0") & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7C).Substring(2, 2)
                                Index += 1
                                Index += 1
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7D) = Hex(returnBytes(Index)).PadLeft(2, "0") & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7D).Substring(2, 2)
                                Index += 1
                                Index += 1
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7E) = Hex(returnBytes(Index)).PadLeft(2, "0") & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7E).Substring(2, 2)
                                Index += 1

                        End Select

                    End If
                End If
            Else
                returnCode = -2
            End If
        Else
            returnCode = 0
        End If

        Return returnCode
    End Function

    ''' <summary>
    ''' Reads every command in MalibuPMBusCommandList.MalibuPMBusCommandByCode in one packet, then
    ''' decodes the reply by walking the same list again. The list must not change between the two
    ''' loops. The call also needs a selected device; when SelectedDeviceIndex is -1 it returns 0,
    ''' as it does offline.
    ''' </summary>
    Public Function MalibuReadPMBusRegisters(groupIndex As Integer, deviceIndex As Integer, Optional direct As Boolean = False) As Integer
        Dim n As Integer
        Dim command As GlobalVariables.stPMBusCommand
        Dim returnCode As Integer = 0
        Dim Index As Integer = 5 '' to discount useful information
        Dim returnBytes(2000) As Byte
        Dim returnIndex As Integer = 0
        Dim temp As String
        Dim numberOfCommands As Byte = 0

        If GlobalVariables.OnLineMode And (Not GlobalVariables.SelectedDeviceIndex = -1) Then
            If (GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cOK = 2) Or ForceI2cPMBusOk Then

                For Each command In MalibuPMBusCommandList.MalibuPMBusCommandByCode
                    Select Case command.Type
                        Case "R_1", "RW_1"
                            UsbIOBuffer(Index) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2 + 1
                            Index += 1
                            UsbIOBuffer(Index) = 1    '' Number of Transfers
                            Index += 1
                            UsbIOBuffer(Index) = command.Code
                            Index += 1
                            UsbIOBuffer(Index) = 1    '' Number of Bytes(Word or Byte)
                            Index += 1
                            returnIndex += 1
                            numberOfCommands += 1
                            '' number of bytes to be returned

                        Case "R_2", "RW_2"
                            ' MFR_SPECIFIC_10 is left out of the request. The decoding loop skips
                            ' it at the same point, which keeps the reply offsets aligned.
                            If command.Command = "MFR_SPECIFIC_10" Then Continue For
                            UsbIOBuffer(Index) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2 + 1
                            Index += 1
                            UsbIOBuffer(Index) = 1    '' Number of Transfers
                            Index += 1
                            UsbIOBuffer(Index) = command.Code
                            Index += 1
                            UsbIOBuffer(Index) = 2    '' Number of Bytes(Word or Byte)
                            Index += 1
                            returnIndex += 2
                            numberOfCommands += 1
                            '' number of bytes to be returned

                        Case "BR", "BRW"
                            UsbIOBuffer(Index) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2 + 1
                            Index += 1
                            UsbIOBuffer(Index) = 1    '' Number of Transfers
                            Index += 1
                            UsbIOBuffer(Index) = command.Code
                            Index += 1
                            UsbIOBuffer(Index) = command.NumberOfBytes + 1    '' Number of Bytes(Word or Byte)
                            Index += 1
                            returnIndex += command.NumberOfBytes + 1
                            numberOfCommands += 1
                            '' number of bytes to be returned

                        Case "PCBRW"
                            Dim pageCommand As Byte() = {&H7A, &H7B, &H7C, &H7D, &H7E}
                            For n = 0 To 4
                                UsbIOBuffer(Index) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2 + 1
                                Index += 1
                                UsbIOBuffer(Index) = 3    '' Number of Transfers
                                Index += 1
                                UsbIOBuffer(Index) = &H1B
                                Index += 1
                                UsbIOBuffer(Index) = 1    '' Number of Bytes(Word or Byte)
                                Index += 1
                                UsbIOBuffer(Index) = pageCommand(n)
                                Index += 1
                                UsbIOBuffer(Index) = 2    '' Number of Bytes(Word or Byte)
                                Index += 1
                                returnIndex += 2
                                numberOfCommands += 1
                            Next
                            '' number of bytes to be returned
                    End Select

                Next

                ' With many commands Index passes 255, so the high byte matters: Index 300 gives
                ' 298, stored as 42 and 1.
                UsbIOBuffer(0) = ((Index - 2) Mod &H100)
                UsbIOBuffer(1) = ((Index - 2) \ &H100)
                UsbIOBuffer(2) = 9
                UsbIOBuffer(3) = 0
                UsbIOBuffer(4) = numberOfCommands
                '' transmitting a PMBus command to Malibu


                If direct Then
                    returnCode = UsbTxRequestDirect(Index,
                                              returnIndex + 1,
                                              10 + Index / 7)
                Else
                    returnCode = UsbTxRequest(Index,
                                              returnIndex + 1,
                                              10 + Index / 7)
                End If

                If returnCode = 0 Then
                    If UsbIOBuffer(0) >= &H1 Then
                        returnCode = -2
                    Else
                        ' returnIndex must fit the 2001-byte returnBytes, or Array.Copy throws.
                        Array.Copy(UsbIOBuffer, 1, returnBytes, 0, returnIndex)
                        Index = 0
                        For Each command In MalibuPMBusCommandList.MalibuPMBusCommandByCode
                            Select Case command.Type
                                Case "R_1", "RW_1"
                                    If command.Code >= &H7A And command.Code <= &H7E Then
                                        GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code).Substring(0, 2) & Hex(returnBytes(Index)).PadLeft(2, "0")
                                    Else
                                        GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code) = Hex(returnBytes(Index)).PadLeft(2, "0")
                                    End If
                                    Index += 1

                                Case "R_2", "RW_2"
                                    ' Must mirror the skip made when the request was built.
                                    ' Changing only one side shifts every later value onto the
                                    ' wrong command.
                                    If command.Command = "MFR_SPECIFIC_10" Then Continue For
                                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code) = Hex(returnBytes(Index + 1)).PadLeft(2, "0") & Hex(returnBytes(Index)).PadLeft(2, "0")
                                    Index += 2

                                Case "BR", "BRW"
                                    Index += 1
                                    temp = ""
                                    For n = 0 To command.NumberOfBytes - 1
                                        temp = Hex(returnBytes(Index)).PadLeft(2, "0") & temp
                                        Index += 1
                                    Next
                                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code) = temp

                                Case "PCBRW"
                                    Index += 1
                                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7A) = Hex(returnBytes(Index)).PadLeft(2, "0") & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7A).Substring(2, 2)
                                    Index += 1
                                    Index += 1
                                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7B) = Hex(returnBytes(Index)).PadLeft(2, "0") & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7B).Substring(2, 2)
                                    Index += 1
                                    Index += 1
                                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7C) = Hex(returnBytes(Index)).PadLeft(2, "0") & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7C).Substring(2, 2)
                                    Index += 1
                                    Index += 1
                                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7D) = Hex(returnBytes(Index)).PadLeft(2, "0") & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7D).Substring(2, 2)
                                    Index += 1
                                    Index += 1
                                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7E) = Hex(returnBytes(Index)).PadLeft(2, "0") & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, &H7E).Substring(2, 2)
                                    Index += 1
                            End Select

                        Next
                    End If
                End If
            Else
                returnCode = -2
            End If
        Else
            returnCode = 0
        End If

        Return returnCode

    End Function

    ''' <summary>
    ''' The 1,024 two-digit hex bytes of the first [Config Data] section of a device file, as
    ''' MalibuSaveDeviceFile writes it (64 lines of an address and 16 bytes), or Nothing when the
    ''' file holds none.
    ''' </summary>
    Public Function ReadMalibuConfigData(ByVal fileName As String) As String()
        Dim data As New List(Of String)
        Dim inConfigData As Boolean = False
        For Each line As String In System.IO.File.ReadAllLines(fileName)
            If line.StartsWith("[Config Data]") Then
                inConfigData = True
            ElseIf line.StartsWith("[End Config Data]") Then
                Exit For
            ElseIf inConfigData Then
                ' The first field is the line's address and is dropped. Repeated spaces produce
                ' empty fields, and those are added too.
                Dim fields() As String = line.Trim.Split(" "c)
                For i As Integer = 1 To fields.Length - 1
                    data.Add(fields(i))
                Next
            End If
        Next
        ' Returns Nothing when fewer than 1,024 fields were collected, which includes a file with
        ' no section. When there are more than 1,024, all of them are returned.
        If data.Count < 1024 Then Return Nothing
        Return data.ToArray()
    End Function

End Module
