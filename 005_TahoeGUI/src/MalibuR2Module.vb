''' <summary>
''' Moves register data between a device's in-memory buffers and the hardware in two ways.
''' ReadMalibuR2 and WriteMalibuR2 queue paged register accesses on an MrwClass batch, choosing each
''' page by writing register 255, and run the whole batch with one Execute call. They keep each byte
''' as a two-character hex string in Device.Buffer, with page 0 at indices 0-253 and pages 2 and 3
''' at 512 + register*2. MalibuR2Checksum packs the OTP-marked entries of that buffer, bit-selected
''' through PMBusPackData, into a byte array and returns its CRC8. The three PMBus functions build
''' frames in the shared UsbIOBuffer from index 5 onward, fill a five-byte header, send with
''' UsbTxRequest or UsbTxRequestDirect, and treat a nonzero first reply byte as failure; the read
''' ones then decode the reply into Device.PMBusData as hex strings.
''' </summary>
Module MalibuR2Module

    Public MalibuR2UserProperties() As String = {"PidLoopAVinNormal", "PidLoopAVout", "PidLoopARL2"}

    ''' <summary>
    ''' Reads pages 0, 2 and 3 in one batch and refreshes Device.Buffer only when Execute returns 0;
    ''' on any other result the buffer is left as it was and that result is returned. With no
    ''' declared return type, callers receive the Integer result as Object.
    ''' </summary>
    Public Function ReadMalibuR2(ByVal groupIndex As Integer, ByVal deviceIndex As Integer)

        Dim addr, result As Integer
        Dim mrw As New MrwClass
        ' Page-2 register numbers, each stored at Buffer(512 + reg*2) and the next index. The
        ' write list in WriteMalibuR2 lacks 3, 27 and 120, so those are refreshed here but not
        ' written back by this module.
        Dim regsPage2() As Integer = {1, 2, 3, 25, 27, 32, 33, 36, 37, 38, 39, 40, 41, 51, 53, 54, 56, 57, 64, 65, 68, 69, 70, 71, _
                                      79, 80, 81, 85, 86, 94, 95, 96, 97, 100, 101, 120, 121, 122, 123, 124, 125, 126}
        ' Page-3 register numbers continue past 127 and share the same buffer layout: register 136
        ' is read at in-page offset 136*2 - 256 = 16 and stored at Buffer(784) and Buffer(785).
        Dim regsPage3() As Integer = {136, 137, 139, 140, 141, 150, 151, 152, 153, 154, 155, 173, 174}

        'configure Mrw with register pages to read from
        mrw.Write(GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cAddress, 255, "00")
        ' The page write to register 255 is queued before that page's reads, because every read
        ' offset is relative to the selected page. Page 0 is read whole: 127 two-byte reads at
        ' offsets 0 to 252 give the 254 bytes copied below.
        For page0regs As Byte = 0 To 252 Step 2
            mrw.Read(GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cAddress, page0regs, 2)
        Next

        ' Page 2 is read register by register at byte offset reg*2, so register 25 is read at
        ' offset 50.
        mrw.Write(GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cAddress, 255, "02")
        For Each addr In regsPage2
            mrw.Read(GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cAddress, addr * 2, 2)
        Next

        mrw.Write(GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cAddress, 255, "03")
        For Each addr In regsPage3
            mrw.Read(GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cAddress, addr * 2 - 256, 2)
        Next

        'READ all registers
        Dim ReadData(mrw.NumberOfReadData * 2 - 1) As Byte
        ' The index arithmetic below expects the reply in queue order: bytes 0-253 from page 0,
        ' then two bytes per page-2 register (84 bytes at 254-337), then two per page-3 register
        ' from 338 on. Reordering or resizing either list changes these offsets, and both lists
        ' are also used to place the bytes.
        result = mrw.Execute(0, ReadData, 35)

        If result = 0 Then
            For bbb As Byte = 0 To 253 Step 1
                ' Each byte becomes a two-character uppercase hex string, so 0x0A is stored as
                ' "0A"; the first byte of each register pair lands at the even index.
                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer(bbb) = Hex(ReadData(bbb)).PadLeft(2, "0"c)
            Next


            For l As Byte = 0 To regsPage2.Length - 1
                ' Byte pair l of the page-2 block goes to the register's own slot: for l = 2
                ' (register 3), reply bytes 258 and 259 go to Buffer(518) and Buffer(519).
                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer((regsPage2(l) * 2) + 512) = Hex(ReadData(l * 2 + 254)).PadLeft(2, "0"c)
                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer((regsPage2(l) * 2) + 1 + 512) = Hex(ReadData((l * 2) + 1 + 254)).PadLeft(2, "0"c)
            Next

            For o As Byte = 0 To regsPage3.Length - 1
                ' The page-3 block starts right after the page-2 block, at 254 +
                ' regsPage2.Length*2 = 338, so o = 0 (register 136) takes reply bytes 338 and 339
                ' into Buffer(784) and Buffer(785).
                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer((regsPage3(o) * 2) + 512) = Hex(ReadData((o * 2) + 254 + (regsPage2.Length * 2))).PadLeft(2, "0"c)
                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer((regsPage3(o) * 2) + 1 + 512) = Hex(ReadData((o * 2) + 1 + 254 + (regsPage2.Length * 2))).PadLeft(2, "0"c)
            Next
        End If

        Return result
    End Function

    ''' <summary>
    ''' Queues writes of the buffered values back to pages 0 and 2 and runs them in one Execute
    ''' call, returning its result unchanged. The buffer itself is not modified, and no page-3
    ''' writes are queued here.
    ''' </summary>
    Public Function WriteMalibuR2(ByVal groupIndex As Integer, ByVal deviceIndex As Integer) As Integer


        Dim i As Integer

        Dim regsPage2() As Integer = {1, 2, 25, 32, 33, 36, 37, 38, 39, 40, 41, 51, 53, 54, 56, 57, 64, 65, 68, 69, 70, 71, _
                                      79, 80, 81, 85, 86, 94, 95, 96, 97, 100, 101, 121, 122, 123, 124, 125, 126}
        Dim regsPage3() As Integer = {136, 137, 139, 140, 141, 150, 151, 152, 153, 154, 155, 173, 174}


        Dim mrw As New MrwClass


        mrw.Write(GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cAddress, 255, "00")

        ' The MOUNTAIN user level writes page 0 registers 64 to 252, and all other levels stop at
        ' 116. Registers below 64 are never written from here.
        If GlobalVariables.Board.UserLevel = "MOUNTAIN" Then
            For page0regs As Integer = 64 To 252 Step 2
                ' Each register is sent as a four-digit hex string with the odd buffer entry
                ' first, so Buffer(64) = "34" and Buffer(65) = "12" write "1234" to offset 64; the
                ' byte that ReadMalibuR2 stored first becomes the low half.
                mrw.Write(GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cAddress, page0regs, GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer(page0regs + 1) & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer(page0regs))
            Next
        Else
            ' Offsets 64 to 116 in steps of 2 are 27 register writes, against 95 for 64 to 252.
            For page0regs As Integer = 64 To 116 Step 2
                mrw.Write(GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cAddress, page0regs, GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer(page0regs + 1) & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer(page0regs))
            Next
        End If

        mrw.Write(GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cAddress, 255, "02")

        For j As Integer = 0 To regsPage2.Length - 1
            ' Page-2 values come from the same 512 + reg*2 slots the read filled, odd entry first
            ' again, while the register offset reg*2 is relative to the selected page.
            mrw.Write(GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cAddress, regsPage2(j) * 2, GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer(regsPage2(j) * 2 + 1 + 512) & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer(regsPage2(j) * 2 + 512))
        Next

        ' No read array is passed since this batch queues only writes.
        i = mrw.Execute(0, Nothing, 35)
        Return i

    End Function

    ''' <summary>
    ''' Builds a byte array from the OTP-marked buffer entries and returns the CRC8 of its filled
    ''' part. Entries below 512 go in as whole bytes. Entries from 512 up are bit-packed through
    ''' PMBusPackData and turned into bytes only when the walk reaches MalibuR2.STATUS_CML. The
    ''' array holds 768 bytes, so the OTP set must not produce more than that.
    ''' </summary>
    Public Function MalibuR2Checksum(groupIndex As Integer, deviceIndex As Integer) As String
        Dim bArr(767) As Byte
        Dim ind As Integer = 0
        Dim bin As String = ""
        Dim addr As Integer

        ' Walking addresses in ascending order fixes the byte order fed to the CRC, so any change
        ' to isOTP or to the walk order changes the checksum.
        For addr = 0 To 1023
            If MalibuR2.isOTP.Contains(addr) Then
                Select Case addr
                    Case 512 To 1023
                        ' (addr - 512) / 2 turns the buffer index back into a register number, for
                        ' example 516 gives register 2. Bits from each later register are
                        ' prepended, so they sit further left in bin.
                        bin = PMBusPackData(GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer, (addr - 512) / 2, bin)

                        If addr = MalibuR2.STATUS_CML Then
                            If bin.Length Mod 8 <> 0 Then           'This code is to pack the 14 bit register to 16 bits, when byte packed to 112 and 12 bits go to the next byte.
                                ' For a 12-bit string, 12 \ 8 = 1, so it is padded with zeros on
                                ' the left to 16 bits before being split.
                                bin = bin.PadLeft(((bin.Length \ 8) * 8) + 8, "0"c)
                            End If
                            ' After padding, the loop empties bin completely, so bits gathered up
                            ' to STATUS_CML become whole bytes here and none carry over.
                            While (bin.Length >= 8)
                                Dim sHex As String = UtilityModule.Bin2Hex(bin.Substring(bin.Length - 8, 8))      'Grab first 8 bits from the right and convert to HEX
                                bin = bin.Substring(0, bin.Length - 8)                              'Remove first 8 bits from the right
                                bArr(ind) = CByte(UtilityModule.Hex2Int(sHex))
                                ind += 1
                            End While
                        End If
                    Case Else
                        ' Entries below 512 are already single bytes held as two hex characters,
                        ' so they are converted directly with no bit selection.
                        bArr(ind) = CByte(UtilityModule.Hex2Int(GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer(addr)))
                        ind += 1
                End Select

            End If
        Next

        ' ind is passed with the array as the count of filled bytes.
        Return UtilityModule.CRC8(bArr, ind)

    End Function
    ''' <summary>
    ''' Selects bits of one register with the bitmap string from MalibuR2.dictPMBusOTPRegisters and
    ''' prepends them to the running bit string; a register with no entry leaves the string
    ''' unchanged. The bitmap is matched position by position against the register's binary form, so
    ''' bitmap "0110" over rBin "1010" yields "01".
    ''' </summary>
    Private Function PMBusPackData(registerMap() As String, registerAddress As Integer, currentDataString As String) As String

        Dim bitmap As String
        If MalibuR2.dictPMBusOTPRegisters.ContainsKey(registerAddress) Then
            bitmap = MalibuR2.dictPMBusOTPRegisters(registerAddress)    'eliminate individual getCheckSumRegister call
        Else
            Return currentDataString
        End If
        ' The entry at 512 + registerAddress*2 + 1 forms the left half of the hex string, the same
        ' order the write path uses.
        Dim rBin As String = UtilityModule.Hex2Bin(registerMap(512 + registerAddress * 2 + 1) & registerMap(512 + registerAddress * 2), -1)
        Dim outData As String = ""

        For b As Integer = 0 To bitmap.Length - 1
            ' Only a "1" in the bitmap selects a bit, and rBin must be at least as long as the
            ' bitmap or Substring throws.
            If (CDbl(bitmap.Substring(b, 1)) = 1) Then
                outData = outData & rBin.Substring(b, 1)
            End If
        Next
        ' Prepending keeps earlier registers at the right end, which is where MalibuR2Checksum
        ' starts cutting bytes.
        currentDataString = outData & currentDataString
        Return currentDataString

    End Function
    ''' <summary>
    ''' Sends one PMBus write built from the cached PMBusData string for command.Code, or for PCBRW
    ''' from the entries 122 to 126. Returns 0 without sending when offline. Also returns 0 when
    ''' i2cOK is not 2 and ForceI2cPMBusOk is off, unlike the read functions, which return -2 in
    ''' that case. Otherwise it returns the transport result, replaced by -2 when the reply's first
    ''' byte is nonzero.
    ''' </summary>
    Public Function MalibuR2WritePMBusCommand(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, _
                                              ByVal command As GlobalVariables.stPMBusCommand, Optional ByVal direct As Boolean = False) As Integer
        Dim result As Integer = 0
        Dim j As Integer
        ' Indices 0-4 of UsbIOBuffer hold the header, so transactions are appended from index 5;
        ' after the Select this is the total frame size.
        Dim usbTxCount As Integer = 5
        Dim usbDataToRead(2000) As Byte
        Dim usbDataMsg(5) As String

        Dim receiveCount As Byte = 0

        If Not GlobalVariables.OnLineMode Then Return 0


        If GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cOK <> 2 And ForceI2cPMBusOk = False Then

            Return result

        End If

        ' Each transaction is the device address shifted left one bit (direction bit clear), the
        ' number of bytes to write, then those bytes. receiveCount counts transactions and goes
        ' into header byte 4. A type not listed adds nothing, which leaves a header-only frame
        ' with a count of 0.
        Select Case command.Type
            Case "SEND_0"

                UsbIOBuffer(usbTxCount) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2
                usbTxCount += 1
                UsbIOBuffer(usbTxCount) = 1             'Write 1 Reg Command
                usbTxCount += 1
                UsbIOBuffer(usbTxCount) = command.Code              'Write Register Address
                usbTxCount += 1
                receiveCount += 1

            Case "RW_1"     'Read or Write 1 byte register

                UsbIOBuffer(usbTxCount) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2
                usbTxCount += 1
                UsbIOBuffer(usbTxCount) = 2             'Write 2 Byte(1 Reg Command)
                usbTxCount += 1
                UsbIOBuffer(usbTxCount) = command.Code              'Write Register Address
                usbTxCount += 1
                ' Codes 122 to 126 cache four hex characters, so only the last two (the low byte)
                ' are sent. Other codes are expected to cache exactly one byte, such as "3F".
                If command.Code = 122 Or command.Code = 123 Or command.Code = 124 Or command.Code = 125 Or command.Code = 126 Then
                    UsbIOBuffer(usbTxCount) = CByte("&H" & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code).Substring(2, 2))            'Write 16 byte value
                Else
                    UsbIOBuffer(usbTxCount) = CByte("&H" & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code))
                End If
                usbTxCount += 1
                receiveCount += 1

            Case "RW_2"     'Read or Write 2 byte register

                UsbIOBuffer(usbTxCount) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2
                usbTxCount += 1
                UsbIOBuffer(usbTxCount) = 3             'Write 3 Byte(2 Reg Command)
                usbTxCount += 1
                UsbIOBuffer(usbTxCount) = command.Code            'Write Register Address
                usbTxCount += 1
                ' Words go out low byte first, so a cached "1234" is sent as 0x34 then 0x12.
                UsbIOBuffer(usbTxCount) = CByte("&H" & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code).Substring(2, 2))  'Write 16 byte value
                usbTxCount += 1
                UsbIOBuffer(usbTxCount) = CByte("&H" & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code).Substring(0, 2))  'Write 16 byte value
                usbTxCount += 1
                receiveCount += 1


            Case "BRW"

                UsbIOBuffer(usbTxCount) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2
                usbTxCount += 1
                ' The write length counts the code byte, the count byte and the N data bytes, so N
                ' = 3 gives 5.
                UsbIOBuffer(usbTxCount) = command.NumberOfBytes + 2             'Write N Byte(1 Reg Command)
                usbTxCount += 1
                UsbIOBuffer(usbTxCount) = command.Code                        'Write Register Address
                usbTxCount += 1
                UsbIOBuffer(usbTxCount) = command.NumberOfBytes                        'Write Number of Bytes to follow
                usbTxCount += 1
                For i = 0 To (command.NumberOfBytes - 1)
                    ' Data bytes are taken from the end of the cached string backwards: with N = 3
                    ' and "CCBBAA", i = 0 takes the substring at 4 ("AA"), then "BB", then "CC".
                    UsbIOBuffer(usbTxCount) = CByte("&H" & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code).Substring(((command.NumberOfBytes - i - 1) * 2), 2))            'Write 16 byte value
                    usbTxCount += 1
                Next
                receiveCount += 1


            Case "PCBRW"

                ' PCBRW sends five separate three-byte writes. Each carries command.Code, one
                ' index from 122 to 126 and the high byte (first two characters) of that index's
                ' cached word, and each counts as one transaction.
                Dim pVauts As Byte() = {122, 123, 124, 125, 126}
                For j = 0 To pVauts.Length - 1

                    UsbIOBuffer(usbTxCount) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2
                    usbTxCount += 1
                    UsbIOBuffer(usbTxCount) = 3             'Write 3 Byte(2 Reg Command)
                    usbTxCount += 1
                    UsbIOBuffer(usbTxCount) = command.Code            'Write Register Address
                    usbTxCount += 1
                    UsbIOBuffer(usbTxCount) = pVauts(j)  'Write 16 byte value
                    usbTxCount += 1
                    UsbIOBuffer(usbTxCount) = CByte("&H" & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, pVauts(j)).Substring(0, 2))  'Write 16 byte value
                    usbTxCount += 1
                    receiveCount += 1
                Next

        End Select

        ' Bytes 0-1 hold the frame length after those two bytes, low byte first, bytes 2 and 3 are
        ' fixed at 9 and 0, and byte 4 is the transaction count. One RW_2 write ends with
        ' usbTxCount = 10, giving a length of 8.
        UsbIOBuffer(0) = (usbTxCount - 2) Mod 256
        UsbIOBuffer(1) = (usbTxCount - 2) \ 256
        UsbIOBuffer(2) = 9
        UsbIOBuffer(3) = 0
        UsbIOBuffer(4) = receiveCount
        If direct Then
            ' A reply length of 1 asks only for the status byte. The third argument grows with the
            ' frame size.
            result = UsbTxRequestDirect(usbTxCount, 1, 10 + (usbTxCount / 7))

        Else
            result = UsbTxRequest(usbTxCount, 1, 10 + (usbTxCount / 7))

        End If

        ' UsbIOBuffer now holds the reply, and a nonzero status byte at index 0 replaces whatever
        ' the transport returned with -2.
        If UsbIOBuffer(0) >= 1 Then
            result = -2
        End If

        Return result


    End Function

    ''' <summary>
    ''' Reads one PMBus command, or the five PCBRW words, in a single frame and writes the decoded
    ''' hex strings into PMBusData. Returns 0 when offline and -2 when i2cOK is not 2 without the
    ''' force flag. A nonzero transport result is returned as it is, and a nonzero reply status
    ''' gives -2. PMBusData changes only after all of these checks pass.
    ''' </summary>
    Public Function MalibuR2ReadPMBusCommand(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, _
                                             ByVal command As GlobalVariables.stPMBusCommand, Optional ByVal direct As Boolean = False) As Integer

        Dim result As Integer = 0
        Dim j As Integer
        Dim usbTxCount As Integer = 5
        Dim usbDataToRead(2000) As Byte
        Dim usbDataMsgByte As String

        Dim receiveCount As Integer = 0
        Dim commandCount As Byte = 0

        If Not GlobalVariables.OnLineMode Then Return 0

        If GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cOK <> 2 And ForceI2cPMBusOk = False Then
            Return -2

        End If

        ' Read transactions set the low address bit, write one byte (the command code) and then
        ' give the number of bytes to read. receiveCount totals the data bytes expected, and
        ' commandCount counts the transactions.
        Select Case command.Type
            Case "RW_1", "R_1"     'Read or Write 1 byte register

                UsbIOBuffer(usbTxCount) = (GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2) + 1
                usbTxCount += 1
                UsbIOBuffer(usbTxCount) = 1             'Write 2 Byte(1 ) ONE Byte Length
                usbTxCount += 1
                UsbIOBuffer(usbTxCount) = command.Code        'Read this register
                usbTxCount += 1
                UsbIOBuffer(usbTxCount) = 1                 'Read 1 byte
                usbTxCount += 1
                receiveCount += 1
                commandCount += 1

            Case "RW_2", "R_2"     'Read or Write 2 byte register

                UsbIOBuffer(usbTxCount) = (GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2) + 1
                usbTxCount += 1
                UsbIOBuffer(usbTxCount) = 1             'Write 2 Byte(1 ) ONE Byte Length
                usbTxCount += 1
                UsbIOBuffer(usbTxCount) = command.Code        'Read this register
                usbTxCount += 1
                UsbIOBuffer(usbTxCount) = 2          'Read 2 bytes
                usbTxCount += 1
                receiveCount += 2
                commandCount += 1

            Case "BRW", "BR"


                UsbIOBuffer(usbTxCount) = (GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2) + 1                  'Address of device to read from
                usbTxCount += 1
                UsbIOBuffer(usbTxCount) = 1             'Write 2 Byte(1 Reg Command)
                usbTxCount += 1
                UsbIOBuffer(usbTxCount) = command.Code                    'Write Register Address
                usbTxCount += 1
                ' Block reads ask for N + 1 bytes: the count byte that comes before the data is
                ' included and is skipped during decoding.
                UsbIOBuffer(usbTxCount) = command.NumberOfBytes + 1                'Read command.NumberOfBytes
                usbTxCount += 1
                receiveCount += (command.NumberOfBytes + 1)
                commandCount += 1

            Case "PCBRW"

                Dim pVauts As Byte() = {122, 123, 124, 125, 126}
                For j = 0 To pVauts.Length - 1

                    UsbIOBuffer(usbTxCount) = (GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2) + 1
                    usbTxCount += 1
                    UsbIOBuffer(usbTxCount) = 3             'Write 3 Byte
                    usbTxCount += 1
                    ' Each PCBRW transaction writes three bytes, the fixed code 27 whatever
                    ' command.Code is, then 1 and the index value, and reads back a two-byte word,
                    ' so five transactions expect ten data bytes.
                    UsbIOBuffer(usbTxCount) = 27      'Write Register Address
                    usbTxCount += 1
                    UsbIOBuffer(usbTxCount) = 1
                    usbTxCount += 1
                    UsbIOBuffer(usbTxCount) = pVauts(j)  'Write Register Address
                    usbTxCount += 1
                    UsbIOBuffer(usbTxCount) = 2                  'Read 2 bytes
                    usbTxCount += 1
                    receiveCount += 2
                    commandCount += 1
                Next

        End Select

        UsbIOBuffer(0) = (usbTxCount - 2) Mod 256
        UsbIOBuffer(1) = (usbTxCount - 2) \ 256
        UsbIOBuffer(2) = 9
        UsbIOBuffer(3) = 0
        ' Here header byte 4 is the transaction count, while receiveCount, the number of data
        ' bytes, only sizes the reply.
        UsbIOBuffer(4) = commandCount

        If direct Then
            result = UsbTxRequestDirect(usbTxCount, receiveCount + 1, 10 + (usbTxCount / 7))

        Else
            ' receiveCount + 1 covers the status byte at index 0 plus the data bytes copied out
            ' from index 1 below.
            result = UsbTxRequest(usbTxCount, receiveCount + 1, 10 + (usbTxCount / 7))

        End If

        If result <> 0 Then 'not acknowledged
            Return result
        End If

        If UsbIOBuffer(0) >= 1 Then
            Return -2
        End If

        'Access the Usb buffer starting at location 1
        Array.Copy(UsbIOBuffer, 1, usbDataToRead, 0, receiveCount)

        usbTxCount = 0 'reuse usbTxCount for byte counter for usbDataToRead

        Select Case command.Type
            Case "RW_1", "R_1"     'Read or Write 1 byte register
                If command.Code >= 122 And command.Code <= 126 Then
                    ' Codes 122 to 126 keep their cached high byte and replace only the low byte:
                    ' cached "12AB" with a reply of 0x34 becomes "1234".
                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code).Substring(0, 2) & Hex(usbDataToRead(usbTxCount)).PadLeft(2, "0"c)
                Else
                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code) = Hex(usbDataToRead(usbTxCount)).PadLeft(2, "0"c)

                End If
                usbTxCount += 1

            Case "RW_2", "R_2"     'Read or Write 2 byte register
                ' Reply bytes arrive low first and are stored high first, so 0x34 then 0x12
                ' becomes "1234", the form the write path sends back in reverse.
                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code) = Hex(usbDataToRead(usbTxCount + 1)).PadLeft(2, "0"c) & Hex(usbDataToRead(usbTxCount)).PadLeft(2, "0"c)
                usbTxCount += 2

            Case "BRW", "BR"
                ' Skips the device's count byte; the number of data bytes decoded comes from
                ' command.NumberOfBytes instead.
                usbTxCount += 1
                usbDataMsgByte = ""
                For i = 0 To (command.NumberOfBytes - 1)
                    ' Prepending puts the first data byte on the right, so 0xAA, 0xBB, 0xCC become
                    ' "CCBBAA". This matches the write path, which sends from the end of the
                    ' string first.
                    usbDataMsgByte = Hex(usbDataToRead(usbTxCount)).PadLeft(2, "0"c) & usbDataMsgByte
                    usbTxCount += 1
                Next
                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code) = usbDataMsgByte

            Case "PCBRW"


                ' Only the second byte of each two-byte PCBRW reply is used (offsets 1, 3, 5, 7,
                ' 9), as the new high byte with the cached low byte kept. The result is stored
                ' under GlobalVariables.SelectedGroupIndex and SelectedDeviceIndex, while the kept
                ' low byte comes from groupIndex and deviceIndex.
                usbTxCount += 1
                GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PMBusData(0, 122) = Hex(usbDataToRead(usbTxCount)).PadLeft(2, "0"c) & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, 122).Substring(2, 2)
                usbTxCount += 1 'end of this word
                usbTxCount += 1 'got to next word
                GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PMBusData(0, 123) = Hex(usbDataToRead(usbTxCount)).PadLeft(2, "0"c) & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, 123).Substring(2, 2)
                usbTxCount += 1 'end of this word
                usbTxCount += 1 'got to next word
                GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PMBusData(0, 124) = Hex(usbDataToRead(usbTxCount)).PadLeft(2, "0"c) & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, 124).Substring(2, 2)
                usbTxCount += 1 'end of this word
                usbTxCount += 1 'got to next word
                GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PMBusData(0, 125) = Hex(usbDataToRead(usbTxCount)).PadLeft(2, "0"c) & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, 125).Substring(2, 2)
                usbTxCount += 1 'end of this word
                usbTxCount += 1 'got to next word
                GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PMBusData(0, 126) = Hex(usbDataToRead(usbTxCount)).PadLeft(2, "0"c) & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, 126).Substring(2, 2)

                usbTxCount += 1 'end of this word
        End Select

        Return result

    End Function
    ''' <summary>
    ''' Reads every entry of MalibuR2PMBusCommandByCode in one USB frame and decodes the reply into
    ''' PMBusData. Also returns 0 when no device is selected. The build loop and the decode loop
    ''' walk the same collection in the same order and skip the same entries, which keeps the
    ''' running reply offset aligned, so a change to one loop needs the same change in the other.
    ''' </summary>
    Public Function MalibuR2ReadPMBusRegisters(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, Optional ByVal direct As Boolean = False) As Integer

        Dim result As Integer = 0
        Dim pmbusLookup As GlobalVariables.stPMBusCommand
        Dim j As Integer
        Dim usbTxCount As Integer = 5
        Dim usbDataToRead(2000) As Byte
        Dim usbDataMsgByte As String
        Dim receiveCount As Integer = 0
        Dim commandCount As Byte = 0


        If Not GlobalVariables.OnLineMode Then Return 0
        If GlobalVariables.SelectedDeviceIndex = -1 Then Return 0

        If GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cOK <> 2 And ForceI2cPMBusOk = False Then

            Return -2

        End If

        ' Types with no case here, such as SEND_0, add no transaction and are passed over again
        ' when decoding. commandCount is a Byte, so more than 255 transactions would overflow it.
        For Each pmbusLookup In MalibuR2PMBusCommandByCode

            Select Case pmbusLookup.Type

                Case "RW_1", "R_1"     'Read or Write 1 byte register

                    UsbIOBuffer(usbTxCount) = (GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2) + 1
                    usbTxCount += 1
                    UsbIOBuffer(usbTxCount) = 1             'Write 2 Byte(1 ) ONE Byte Length
                    usbTxCount += 1
                    UsbIOBuffer(usbTxCount) = pmbusLookup.Code        'Read this register
                    usbTxCount += 1
                    UsbIOBuffer(usbTxCount) = 1                 'Read 1 byte
                    usbTxCount += 1
                    receiveCount += 1
                    commandCount += 1

                Case "RW_2", "R_2"     'Read or Write 2 byte register

                    ' MFR_SPECIFIC_10 is left out of the frame. The decode loop skips it too;
                    ' without that, every later value would be read from the wrong offset.
                    If pmbusLookup.Command = "MFR_SPECIFIC_10" Then
                        Continue For
                    End If

                    UsbIOBuffer(usbTxCount) = (GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2) + 1
                    usbTxCount += 1
                    UsbIOBuffer(usbTxCount) = 1             'Write 2 Byte(1 ) ONE Byte Length
                    usbTxCount += 1
                    UsbIOBuffer(usbTxCount) = pmbusLookup.Code        'Read this register
                    usbTxCount += 1
                    UsbIOBuffer(usbTxCount) = 2          'Read 2 bytes
                    usbTxCount += 1
                    receiveCount += 2
                    commandCount += 1

                Case "BRW", "BR"

                    UsbIOBuffer(usbTxCount) = (GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2) + 1                  'Address of device to read from
                    usbTxCount += 1
                    UsbIOBuffer(usbTxCount) = 1             'Write 2 Byte(1 Reg Command)
                    usbTxCount += 1
                    UsbIOBuffer(usbTxCount) = pmbusLookup.Code                    'Write Register Address
                    usbTxCount += 1
                    UsbIOBuffer(usbTxCount) = pmbusLookup.NumberOfBytes + 1                'Read command.NumberOfBytes
                    usbTxCount += 1
                    ' receiveCount totals the data bytes for the whole table and must fit in the
                    ' 2001-byte usbDataToRead array used for the copy.
                    receiveCount += (pmbusLookup.NumberOfBytes + 1)
                    commandCount += 1

                Case "PCBRW"


                    Dim pVauts As Byte() = {122, 123, 124, 125, 126}
                    For j = 0 To pVauts.Length - 1

                        UsbIOBuffer(usbTxCount) = (GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2) + 1
                        usbTxCount += 1
                        UsbIOBuffer(usbTxCount) = 3             'Write 3 Byte
                        usbTxCount += 1
                        UsbIOBuffer(usbTxCount) = 27      'Write Register Address
                        usbTxCount += 1
                        UsbIOBuffer(usbTxCount) = 1
                        usbTxCount += 1
                        UsbIOBuffer(usbTxCount) = pVauts(j)  'Write Register Address
                        usbTxCount += 1
                        UsbIOBuffer(usbTxCount) = 2                  'Read 2 bytes
                        usbTxCount += 1
                        receiveCount += 2
                        commandCount += 1
                    Next


            End Select


        Next


        ' The header layout is the same as in the single-command functions. A large table can push
        ' the length past 255, which the high byte at index 1 carries: usbTxCount 300 gives 298,
        ' stored as 42 and 1.
        UsbIOBuffer(0) = (usbTxCount - 2) Mod 256
        UsbIOBuffer(1) = (usbTxCount - 2) \ 256
        UsbIOBuffer(2) = 9
        UsbIOBuffer(3) = 0
        UsbIOBuffer(4) = commandCount

        If direct Then
            result = UsbTxRequestDirect(usbTxCount, receiveCount + 1, 10 + (usbTxCount / 7))

        Else
            result = UsbTxRequest(usbTxCount, receiveCount + 1, 10 + (usbTxCount / 7))

        End If
        If result <> 0 Then 'not acknowledged
            Return result
        End If

        If UsbIOBuffer(0) >= 1 Then
            Return -2
        End If

        'Access the Usb buffer starting at location 1
        Array.Copy(UsbIOBuffer, 1, usbDataToRead, 0, receiveCount)

        usbTxCount = 0 'reuse usbTxCount for byte counter for usbDataToRead

        ' The second pass consumes reply bytes in exactly the order the first pass requested them.
        For Each pmbusLookup In MalibuR2PMBusCommandByCode

            Select Case pmbusLookup.Type

                Case "RW_1", "R_1"     'Read or Write 1 byte register

                    ' Codes 122 to 126 get the same low-byte replacement as in
                    ' MalibuR2ReadPMBusCommand.
                    If pmbusLookup.Code >= 122 And pmbusLookup.Code <= 126 Then
                        GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, pmbusLookup.Code) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, pmbusLookup.Code).Substring(0, 2) & Hex(usbDataToRead(usbTxCount)).PadLeft(2, "0"c)
                    Else
                        GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, pmbusLookup.Code) = Hex(usbDataToRead(usbTxCount)).PadLeft(2, "0"c)

                    End If

                    usbTxCount += 1

                Case "RW_2", "R_2"     'Read or Write 2 byte register
                    If pmbusLookup.Command = "MFR_SPECIFIC_10" Then
                        Continue For
                    End If
                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, pmbusLookup.Code) = Hex(usbDataToRead(usbTxCount + 1)).PadLeft(2, "0"c) & Hex(usbDataToRead(usbTxCount)).PadLeft(2, "0"c)
                    usbTxCount += 2

                Case "BRW", "BR"
                    ' The count byte is skipped as in the single-command read, and the N data
                    ' bytes are assembled right to left.
                    usbTxCount += 1
                    usbDataMsgByte = ""
                    For i = 0 To (pmbusLookup.NumberOfBytes - 1)
                        usbDataMsgByte = Hex(usbDataToRead(usbTxCount)).PadLeft(2, "0"c) & usbDataMsgByte
                        usbTxCount += 1
                    Next
                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, pmbusLookup.Code) = usbDataMsgByte

                Case "PCBRW"


                    ' PCBRW decoding matches MalibuR2ReadPMBusCommand: the second byte of each of
                    ' the five words becomes the high byte under the selected group and device.
                    usbTxCount += 1
                    GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PMBusData(0, 122) = Hex(usbDataToRead(usbTxCount)).PadLeft(2, "0"c) & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, 122).Substring(2, 2)
                    usbTxCount += 1 'end of this word
                    usbTxCount += 1 'got to next word
                    GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PMBusData(0, 123) = Hex(usbDataToRead(usbTxCount)).PadLeft(2, "0"c) & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, 123).Substring(2, 2)
                    usbTxCount += 1 'end of this word
                    usbTxCount += 1 'got to next word
                    GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PMBusData(0, 124) = Hex(usbDataToRead(usbTxCount)).PadLeft(2, "0"c) & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, 124).Substring(2, 2)
                    usbTxCount += 1 'end of this word
                    usbTxCount += 1 'got to next word
                    GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PMBusData(0, 125) = Hex(usbDataToRead(usbTxCount)).PadLeft(2, "0"c) & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, 125).Substring(2, 2)
                    usbTxCount += 1 'end of this word
                    usbTxCount += 1 'got to next word
                    GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PMBusData(0, 126) = Hex(usbDataToRead(usbTxCount)).PadLeft(2, "0"c) & GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, 126).Substring(2, 2)

                    usbTxCount += 1 'end of this word
            End Select


        Next

        ' result can only be 0 here, because a nonzero transport result was already returned.
        Return result

    End Function

End Module
