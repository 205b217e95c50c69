' Builds USB request packets in the shared UsbIOBuffer to write device registers over I2C, and
' reads or edits the hex-text register images that Board keeps for each device. Single writes send
' one command-3 packet. List writes and the multiple read/write path send a command-9 packet: a
' header of length, command, mode and transaction count, then records of shifted address, byte
' count and bytes. AddMrwWrite and MrwAddRead append records to MrwCmdBuffer, and
' ExeMultipleReadWrite then wraps and sends them. UpdateRegisterValue and GetRegisterValue pack
' and extract bit fields in 16-bit words, and the writers send whatever those images hold.
Imports System.Threading
Imports System.Math
Imports TahoeGUI.MalibuModule
Imports TahoeGUI.GlobalVariables

Partial Module UsbCommandModule

    '******************************************************************************************
    'Multiple Read Write Command
    '******************************************************************************************

    Public Function ReadingAllPMBusDevices() As Boolean
        Dim j As Integer

        ' Raising the flag and then spinning on DoEvents keeps the UI responsive while other code
        ' does the reading. The loop ends only when something else clears ReadingAllPMBusGo, and
        ' the function then always returns True.
        ReadingAllPMBusGo = True
        While ReadingAllPMBusGo
            Application.DoEvents()
        End While

        Return True
    End Function

    ''' <summary>
    ''' Appends one I2C write record to MrwCmdBuffer: the write address (7-bit address shifted left,
    ''' bit 0 clear), a byte count that includes the register byte, the register, then the data
    ''' bytes. data is hex text read from its end, so the least significant byte goes first: "1234"
    ''' gives count 3, the register, &amp;H34, &amp;H12.
    ''' </summary>
    Sub AddMrwWrite(ByVal slaveAddress As Byte, ByVal registerAddress As Byte, ByVal data As String)
        Dim i As Integer, ByteLength As Byte

        ' Two hex digits per byte; the Double result of / is rounded into the Byte.
        ByteLength = data.Length / 2
        MrwCmdBuffer(MrwBufferIndex) = CUShort(slaveAddress * 2)
        MrwBufferIndex += 1
        MrwCmdBuffer(MrwBufferIndex) = 1 + ByteLength
        MrwBufferIndex += 1
        MrwCmdBuffer(MrwBufferIndex) = registerAddress
        MrwBufferIndex += 1
        ' MrwNoCommand grows by one for a register-only write, otherwise by one per data byte.
        If ByteLength = 0 Then
            MrwNoCommand += 1
        Else
            For i = 1 To ByteLength
                ' For ByteLength 2, i=1 takes characters 2-3 and i=2 takes characters 0-1. The
                ' "&H" text is converted to a number on assignment.
                MrwCmdBuffer(MrwBufferIndex) = "&H" & data.Substring((ByteLength - i) * 2, 2)
                MrwBufferIndex += 1
                MrwNoCommand += 1
            Next
        End If
    End Sub

    ''' <summary>
    ''' Appends one read record: the read address (shifted address with bit 0 set), count 1 for the
    ''' register byte alone, the register, and how many bytes to read back. MrwNoReadByte is not
    ''' changed here, though ExeMultipleReadWrite uses it to size the reply.
    ''' </summary>
    Sub MrwAddRead(ByVal slaveAddress As Byte, ByVal registerAddress As Byte, ByVal noOfReadByte As Byte)

        MrwCmdBuffer(MrwBufferIndex) = CUShort(slaveAddress * 2 + 1)
        MrwBufferIndex += 1
        MrwCmdBuffer(MrwBufferIndex) = 1
        MrwBufferIndex += 1
        MrwCmdBuffer(MrwBufferIndex) = registerAddress
        MrwBufferIndex += 1
        MrwCmdBuffer(MrwBufferIndex) = noOfReadByte
        MrwBufferIndex += 1
        MrwNoCommand += 1

    End Sub

    ''' <summary>
    ''' Wraps the queued records into a command-9 packet and sends it. Bytes 0-1 hold the packet
    ''' length minus those two bytes (low byte first), byte 2 the command, byte 3 the mode, and
    ''' records start at byte 4. With 5 queued entries the length field is 7 and 9 bytes go out.
    ''' MrwBufferIndex, MrwNoCommand and MrwNoReadByte are left as they are, so the queue has to be
    ''' cleared before the next batch is built.
    ''' </summary>
    Function ExeMultipleReadWrite(ByVal mode As Byte) As Integer
        Dim i As Integer

        MrwMode = mode
        UsbIOBuffer(0) = ((MrwBufferIndex + 2) Mod 256)         ' Length of the buffer
        UsbIOBuffer(1) = ((MrwBufferIndex + 2) \ 256)
        UsbIOBuffer(2) = &H9
        UsbIOBuffer(3) = MrwMode
        For i = 0 To MrwBufferIndex - 1
            UsbIOBuffer(4 + i) = MrwCmdBuffer(i)
        Next
        ' The reply is sized as MrwNoReadByte data bytes behind a leading status byte. On a zero
        ' result the data, skipping byte 0, overwrites the start of MrwCmdBuffer, so results are
        ' read from there.
        If UsbTxRequest(MrwBufferIndex + 4, MrwNoReadByte + 1, 50) = 0 Then
            Array.Copy(UsbIOBuffer, 1, MrwCmdBuffer, 0, MrwNoReadByte)
        End If
        ' Returns the shared UsbError, not the UsbTxRequest result.
        Return UsbError
    End Function

    '***********************************************************************************************
    '   i2cWriteRegisters
    '   Return Value: 0   - Write command successful
    '                 -1  - Write command not found
    '                 -2  - i2c read error
    '   Note:
    '***********************************************************************************************
    Public Function WriteAllRegisters(ByVal deviceIndex As Integer) As Integer

        ' No transfer is made here. deviceIndex is not read, and the shared UsbError from the
        ' latest transfer is handed back.
        Return UsbError

    End Function

    '***********************************************************************************************
    '   i2cReadRegisters
    '   Return Value: 0   - Read command successful
    '                 -1  - Read command not found
    '                 -2  - i2c read error
    '   Note:
    '***********************************************************************************************
    Public Function ReadAllRegisters(ByVal deviceIndex As Integer) As Integer

        ' As with WriteAllRegisters, only the current UsbError is returned.
        Return UsbError

    End Function

    Public Sub UpdateRegisterValue(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal pageIndex As Integer, ByVal registerAddress As Integer, ByVal registerValue As Integer)

        ' Stores the whole 16-bit value as at least four hex digits, so 26 becomes "001A".
        Board.Group(groupIndex).Device(deviceIndex).PageBuffer(pageIndex, registerAddress) = Int2Hex(registerValue).PadLeft(4, "0"c)

    End Sub

    ''' <summary>
    ''' Replaces one bit field of a 16-bit page register image and leaves the other bits intact. The
    ''' word is handled as a 16-character binary string in which character 0 is bit 15. A field at
    ''' bits Start..Start+Length-1 therefore occupies characters 16-(Start+Length) through 15-Start.
    ''' </summary>
    Public Sub UpdateRegisterValue(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal register As TahoeGUI.RegisterClass, ByVal registerValue As Integer)
        Dim bin As String
        Dim hex As String

        ' Values too wide for the field are clamped to all ones: with Length 3, a value of 10
        ' becomes 7.
        If registerValue >= Pow(2, register.Length) Then
            registerValue = CInt(Pow(2, register.Length)) - 1
        End If
        bin = UtilityModule.Hex2Bin(Board.Group(groupIndex).Device(deviceIndex).PageBuffer(register.PageIndex, register.Address), 4)
        ' Field at the top of the word: the middle Substring is empty and only the lower bits
        ' follow. With Start 12 and Length 4, the result is the field followed by characters 4-15.
        If register.Start = 15 Or register.Start + register.Length = 16 Then
            bin = UtilityModule.Int2Bin(registerValue, register.Length) & bin.Substring(0, 16 - (register.Start + register.Length)) & bin.Substring(16 - register.Start)
        ElseIf register.Start = 0 Then
            bin = bin.Substring(0, 16 - (register.Start + register.Length)) & UtilityModule.Int2Bin(registerValue, register.Length)
        Else
            ' General case. With Start 4, Length 4 and value 5 on "ABCD", the result is characters
            ' 0-7 (bits 15-8), then "0101", then characters 12-15, giving AB5D.
            bin = bin.Substring(0, 16 - (register.Start + register.Length)) & UtilityModule.Int2Bin(registerValue, register.Length) & bin.Substring(16 - register.Start)
        End If

        hex = UtilityModule.Bin2Hex(bin)
        Board.Group(groupIndex).Device(deviceIndex).PageBuffer(register.PageIndex, register.Address) = hex

    End Sub

    ''' <summary>
    ''' Same field edit for a device whose Buffer holds one hex byte per address. The word is
    ''' Buffer(Address+1) as the high byte and Buffer(Address) as the low byte, and both bytes are
    ''' written back. With "34" at Address and "12" above it, the word is &amp;H1234.
    ''' </summary>
    Public Sub UpdateRegisterValue(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal register As TahoeGUI.MalibuModule.MalibuRegisterClass, ByVal registerValue As Integer)
        Dim bin As String
        Dim hex As String

        If registerValue >= Pow(2, register.Length) Then
            registerValue = CInt(Pow(2, register.Length)) - 1
        End If
        bin = UtilityModule.Hex2Bin(Board.Group(groupIndex).Device(deviceIndex).Buffer(register.Address + 1) & Board.Group(groupIndex).Device(deviceIndex).Buffer(register.Address), 4)
        If register.Start = 15 Or register.Start + register.Length = 16 Then
            bin = UtilityModule.Int2Bin(registerValue, register.Length) & bin.Substring(0, 16 - (register.Start + register.Length)) & bin.Substring(16 - register.Start)
        ElseIf register.Start = 0 Then
            bin = bin.Substring(0, 16 - (register.Start + register.Length)) & UtilityModule.Int2Bin(registerValue, register.Length)
        Else
            bin = bin.Substring(0, 16 - (register.Start + register.Length)) & UtilityModule.Int2Bin(registerValue, register.Length) & bin.Substring(16 - register.Start)
        End If

        ' Characters 8-15 are bits 7-0, the low byte kept at Address.
        hex = UtilityModule.Bin2Hex(bin.Substring(8, 8))
        Board.Group(groupIndex).Device(deviceIndex).Buffer(register.Address) = hex
        Board.Group(groupIndex).Device(deviceIndex).Buffer(register.Address + 1) = UtilityModule.Bin2Hex(bin.Substring(0, 8))
    End Sub

    ''' <summary>
    ''' Same field edit as the Board overload, applied to a caller-supplied page/address array,
    ''' which is changed in place.
    ''' </summary>
    Public Sub UpdateRegisterValue(ByRef registerBuffer(,) As String, ByVal register As RegisterClass, ByVal registerValue As Integer)
        Dim bin As String
        Dim hex As String

        If registerValue >= Pow(2, register.Length) Then
            registerValue = CInt(Pow(2, register.Length)) - 1
        End If
        bin = UtilityModule.Hex2Bin(registerBuffer(register.PageIndex, register.Address), 4)
        If register.Start = 15 Or register.Start + register.Length = 16 Then
            bin = UtilityModule.Int2Bin(registerValue, register.Length) & bin.Substring(0, 16 - (register.Start + register.Length)) & bin.Substring(16 - register.Start)
        ElseIf register.Start = 0 Then
            bin = bin.Substring(0, 16 - (register.Start + register.Length)) & UtilityModule.Int2Bin(registerValue, register.Length)
        Else
            bin = bin.Substring(0, 16 - (register.Start + register.Length)) & UtilityModule.Int2Bin(registerValue, register.Length) & bin.Substring(16 - register.Start)
        End If

        hex = UtilityModule.Bin2Hex(bin)
        registerBuffer(register.PageIndex, register.Address) = hex

    End Sub

    ''' <summary>
    ''' Returns the whole 16-bit entry as an unsigned value. deviceIndex -1 yields 0, and so does
    ''' any conversion or index error.
    ''' </summary>
    Public Function GetRegisterValue(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal pageIndex As Integer, ByVal registerAddress As Integer) As Integer
        Dim registerValue As Integer = 0
        Dim hexRegister As String

        Try
            If deviceIndex <> -1 Then
                registerValue = UtilityModule.Bin2Int(UtilityModule.Hex2Bin(Board.Group(groupIndex).Device(deviceIndex).PageBuffer(pageIndex, registerAddress), 4), False)
            End If
        Catch ex As Exception

        End Try
        Return registerValue

    End Function

    ''' <summary>
    ''' Extracts one bit field for Tahoe, Sierra, SierraB and Sequoia devices; other families give
    ''' 0. "AB5D" with Start 4 and Length 4 takes characters 8-11, "0101", giving 5. An exception is
    ''' shown in a message box, and the function returns whatever was assigned, normally 0.
    ''' </summary>
    Public Function GetRegisterValue(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal register As RegisterClass) As Integer

        Dim registerValue As Integer = 0
        Dim hexRegister As String

        Try
            If deviceIndex <> -1 Then
                Select Case Board.Group(groupIndex).Device(deviceIndex).Family
                    Case "Tahoe"
                        registerValue = UtilityModule.Bin2Int(UtilityModule.Hex2Bin(Board.Group(groupIndex).Device(deviceIndex).PageBuffer(register.PageIndex, register.Address), 4).Substring(16 - (register.Start + register.Length), register.Length) _
                                               , False)
                    Case "Sierra", "SierraB", "Sequoia"
                        registerValue = UtilityModule.Bin2Int(UtilityModule.Hex2Bin(Board.Group(groupIndex).Device(deviceIndex).PageBuffer(register.PageIndex, register.Address), 4).Substring(16 - (register.Start + register.Length), register.Length) _
                                               , False)
                    Case Else
                        registerValue = 0
                End Select
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        Return registerValue

    End Function

    ''' <summary>
    ''' Reads a field from a byte-per-address Buffer. The address is rounded down to even (&amp;H13
    ''' becomes &amp;H12), so the word is always the pair at registerIndex and registerIndex+1, high
    ''' byte first in the string. The UpdateRegisterValue overload for this class uses Address as
    ''' given. There is no guard for deviceIndex -1 and no exception handler here.
    ''' </summary>
    Public Function GetRegisterValue(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal register As MalibuModule.MalibuRegisterClass) As Integer
        Dim registerIndex As Integer
        Dim hexValue As String

        registerIndex = register.Address - (register.Address Mod 2)
        hexValue = UtilityModule.Hex2Bin(Board.Group(groupIndex).Device(deviceIndex).Buffer(registerIndex + 1), -1) & UtilityModule.Hex2Bin(Board.Group(groupIndex).Device(deviceIndex).Buffer(registerIndex), -1)
        Return UtilityModule.Bin2Int(hexValue.Substring(16 - (register.Start + register.Length), register.Length), False)

    End Function

    ''' <summary>
    ''' Field extraction from a caller's array; any error yields 0. The array itself is never
    ''' reassigned.
    ''' </summary>
    Public Function GetRegisterValue(ByRef registerBuffer(,) As String, ByVal register As RegisterClass) As Integer
        Dim registerValue As Integer = 0

        Try
            registerValue = UtilityModule.Bin2Int(UtilityModule.Hex2Bin(registerBuffer(register.PageIndex, register.Address), 4).Substring(16 - (register.Start + register.Length), register.Length) _
                                                  , False)
        Catch ex As Exception

        End Try
        Return registerValue


    End Function

    ''' <summary>
    ''' Writes one register from the Board image with command-3 packets. When offline, nothing is
    ''' sent and 0 is returned. A failing status byte returns -2; otherwise the function returns the
    ''' UsbError left by the transfer.
    ''' </summary>
    Function i2cWriteRegister(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal regAddress As Integer) As Integer

        If OnLineMode Then
            Select Case Board.Group(groupIndex).Device(deviceIndex).Family
                Case "Malibu"
                    ' Malibu addresses above 255 carry a page in the high byte: &H0134 gives page
                    ' 1 and register &H34.
                    Dim lo As Byte = regAddress Mod 256
                    Dim hi As Integer = regAddress \ 256
                    ' Unless the target is register &HFF itself, the page is first written to
                    ' &HFF. That packet has length 5 (7 bytes minus the 2 length bytes), command
                    ' 3, the write address, count 2, then the register and the data. A failed page
                    ' write returns -2 at once; the 5 ms pause follows a good one.
                    If (lo <> &HFF) Then
                        UsbIOBuffer(0) = 5
                        UsbIOBuffer(1) = 0
                        UsbIOBuffer(2) = 3
                        UsbIOBuffer(3) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2
                        UsbIOBuffer(4) = 2
                        UsbIOBuffer(5) = &HFF
                        UsbIOBuffer(6) = hi
                        UsbTxRequest(7, 1, 5)
                        If UsbIOBuffer(0) >= 1 Then
                            UsbError = -2
                            Return UsbError
                        End If
                        Thread.Sleep(5)
                    End If
                    ' The 16-bit value is sent as the register, then the low byte from
                    ' Buffer(regAddress) and the high byte from Buffer(regAddress+1). That is
                    ' count 3 and length 6 for the 8-byte packet.
                    UsbIOBuffer(0) = 6
                    UsbIOBuffer(1) = 0
                    UsbIOBuffer(2) = 3
                    UsbIOBuffer(3) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2
                    UsbIOBuffer(4) = 3
                    UsbIOBuffer(5) = lo
                    UsbIOBuffer(6) = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).Buffer(regAddress))
                    UsbIOBuffer(7) = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).Buffer(regAddress + 1))
                    UsbTxRequest(8, 1, 5)
                Case Else
                    ' Other families take one data byte: count 2, covering the register and the
                    ' data.
                    UsbIOBuffer(0) = 5
                    UsbIOBuffer(1) = 0
                    UsbIOBuffer(2) = 3
                    UsbIOBuffer(3) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2
                    UsbIOBuffer(4) = 2
                    UsbIOBuffer(5) = regAddress
                    UsbIOBuffer(6) = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).Buffer(regAddress))
                    UsbTxRequest(7, 1, 5)
            End Select

            ' Byte 0 of the reply is the status, and any value of 1 or more counts as an I2C
            ' error.
            If UsbIOBuffer(0) >= 1 Then
                UsbError = -2
            End If
        Else
            UsbError = 0
        End If

        Return UsbError

    End Function

    ''' <summary>
    ''' Writes one literal byte to a register at the given 7-bit address. The packet and return
    ''' rules match the Board-based overload.
    ''' </summary>
    Public Function i2cWriteRegister(ByVal slaveAddress As Byte, ByVal regAddress As Byte, ByVal regData As Byte) As Integer

        If OnLineMode Then
            UsbIOBuffer(0) = 5
            UsbIOBuffer(1) = 0
            UsbIOBuffer(2) = 3
            UsbIOBuffer(3) = slaveAddress * 2
            UsbIOBuffer(4) = 2
            UsbIOBuffer(5) = regAddress
            UsbIOBuffer(6) = regData
            UsbTxRequest(7, 1, 5)

            If UsbIOBuffer(0) >= 1 Then
                UsbError = -2
            End If

        Else
            UsbError = 0
        End If

        Return UsbError

    End Function

    ''' <summary>
    ''' Writes a hex string of any even length as one I2C write, least significant byte first.
    ''' "1234" sends &amp;H34 then &amp;H12, with count 3 and length field 6 for an 8-byte packet.
    ''' </summary>
    Public Function i2cWriteRegister(ByVal slaveAddress As Byte, ByVal regAddress As Byte, ByVal regData As String) As Integer

        Dim regLength As Byte = regData.Length / 2
        Dim i As Integer

        If OnLineMode Then

            UsbIOBuffer(0) = 4 + regLength
            UsbIOBuffer(1) = 0
            UsbIOBuffer(2) = 3
            UsbIOBuffer(3) = slaveAddress * 2
            UsbIOBuffer(4) = regLength + 1
            UsbIOBuffer(5) = regAddress

            For i = 0 To regLength - 1
                UsbIOBuffer(6 + i) = CByte("&H" & regData.Substring((regLength - 1 - i) * 2, 2))
            Next

            UsbTxRequest(6 + regLength, 1, 5)

            If UsbIOBuffer(0) >= 1 Then
                UsbError = -2
            End If
        Else
            UsbError = 0
        End If

        Return UsbError

    End Function

    '***********************************************************************************************
    '   i2cWriteRegisterList
    '   Return Value: 0   - Write command successful
    '                 -1  - Write command not found
    '                 -2  - i2c read error
    '   Note:
    '***********************************************************************************************
    Public Function WriteRegisterList(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal registerList As List(Of RegisterClass)) As Integer

        ' Sends every RW_2 register of the list in one command-9 packet. Bytes 0-4 are the header,
        ' so records start at index 5. Each RW_2 register adds 9 bytes as two transactions: a
        ' 2-byte write of register.Page to register 0, then a 3-byte write of the register with
        ' its 16-bit PageBuffer value. The device needs i2cOK = 2 unless ForceI2cPMBusOk is set,
        ' otherwise the result is -2. Offline returns 0.
        Dim usbPacketIndex As Integer = 5
        Dim hex As String

        ' Any exception is swallowed, and the function then returns -2.
        Try
            If OnLineMode Then

                If Board.Group(groupIndex).Device(deviceIndex).i2cOK = 2 Or ForceI2cPMBusOk Then
                    For Each register As RegisterClass In registerList
                        Select Case register.AccessType
                            Case "RW_2"
                                UsbIOBuffer(usbPacketIndex) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2
                                usbPacketIndex += 1
                                UsbIOBuffer(usbPacketIndex) = 2
                                usbPacketIndex += 1
                                UsbIOBuffer(usbPacketIndex) = 0
                                usbPacketIndex += 1
                                UsbIOBuffer(usbPacketIndex) = register.Page
                                usbPacketIndex += 1
                                UsbIOBuffer(usbPacketIndex) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2
                                usbPacketIndex += 1
                                UsbIOBuffer(usbPacketIndex) = 3
                                usbPacketIndex += 1
                                UsbIOBuffer(usbPacketIndex) = register.Address
                                usbPacketIndex += 1
                                hex = Board.Group(groupIndex).Device(deviceIndex).PageBuffer(register.PageIndex, register.Address)
                                ' PageBuffer holds four hex digits, high byte first, so "12AB" is
                                ' sent as &HAB then &H12.
                                UsbIOBuffer(usbPacketIndex) = CByte("&H" & hex.Substring(2, 2))
                                usbPacketIndex += 1
                                UsbIOBuffer(usbPacketIndex) = CByte("&H" & hex.Substring(0, 2))
                                usbPacketIndex += 1
                            Case Else
                                ' Other access types add no bytes, and byte 4 below does not count
                                ' them.
                                MsgBox("WriteRegisterList() register : " & register.Register & " " & register.AccessType, MsgBoxStyle.Critical)
                        End Select
                    Next

                    ' The length excludes the two length bytes. Two RW_2 registers give
                    ' usbPacketIndex 23, length 21, transaction count 4 and a timeout of 43.
                    UsbIOBuffer(0) = ((usbPacketIndex - 2) Mod 256)
                    UsbIOBuffer(1) = ((usbPacketIndex - 2) \ 256)
                    UsbIOBuffer(2) = &H9
                    UsbIOBuffer(3) = 0
                    UsbIOBuffer(4) = registerList.FindAll(Function(r) r.AccessType = "RW_2").Count * 2

                    WriteRegisterList = UsbTxRequest(usbPacketIndex, 1, 20 + usbPacketIndex)   ' timeout is at least 20 msec

                    ' A reply status of 1 or more overrides the UsbTxRequest result with -2.
                    If UsbIOBuffer(0) >= 1 Then
                        WriteRegisterList = -2
                    End If

                Else
                    WriteRegisterList = -2
                End If

            Else
                WriteRegisterList = 0
            End If
        Catch ex As Exception
            WriteRegisterList = -2
        End Try

    End Function

    ''' <summary>
    ''' One leading transaction writes 0 to register &amp;HFF. Each RW register then adds a 5-byte,
    ''' count-3 write of its address, with Buffer(Address) as the low byte and Buffer(Address+1) as
    ''' the high byte. The transaction count in byte 4 is that leading write plus the RW registers,
    ''' so three RW registers give count 4, usbPacketIndex 24 and length 22. There is no exception
    ''' handler here, and offline returns the initial 0.
    ''' </summary>
    Public Function WriteRegisterList(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal registerList As List(Of MalibuModule.MalibuRegisterClass)) As Integer

        WriteRegisterList = 0
        Dim usbPacketIndex As Integer = &H5

        If OnLineMode Then

            If Board.Group(groupIndex).Device(deviceIndex).i2cOK = 2 Or ForceI2cPMBusOk Then

                UsbIOBuffer(usbPacketIndex) = (Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2)
                usbPacketIndex += 1
                UsbIOBuffer(usbPacketIndex) = (&H2)
                usbPacketIndex += 1
                UsbIOBuffer(usbPacketIndex) = (&HFF)   ' Mantis changed by its firmware - Page need to be address FFh
                usbPacketIndex += 1
                UsbIOBuffer(usbPacketIndex) = (&H0)  '  Mantis change the page to 0 - hardcoded 
                usbPacketIndex += 1

                For Each register As MalibuRegisterClass In registerList
                    Select Case register.AccessType
                        Case "RW"
                            UsbIOBuffer(usbPacketIndex) = CUShort(Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2)
                            usbPacketIndex += 1
                            UsbIOBuffer(usbPacketIndex) = (&H3)
                            usbPacketIndex += 1
                            UsbIOBuffer(usbPacketIndex) = register.Address
                            usbPacketIndex += 1
                            UsbIOBuffer(usbPacketIndex) = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).Buffer(register.Address))
                            usbPacketIndex += 1
                            UsbIOBuffer(usbPacketIndex) = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).Buffer(register.Address + 1))
                            usbPacketIndex += 1
                        Case Else
                            MsgBox("WriteRegisterList() register : " & register.Register & " " & register.AccessType, MsgBoxStyle.Critical)
                    End Select
                Next
                UsbIOBuffer(0) = ((usbPacketIndex - 2) Mod 256)
                UsbIOBuffer(1) = ((usbPacketIndex - 2) \ 256)
                UsbIOBuffer(2) = &H9
                UsbIOBuffer(3) = 0
                UsbIOBuffer(4) = 1 + registerList.FindAll(Function(r) r.AccessType = "RW").Count

                WriteRegisterList = UsbTxRequest(usbPacketIndex, 1, 20 + usbPacketIndex)   ' timeout is at least 20 msec

                If UsbIOBuffer(0) >= 1 Then
                    WriteRegisterList = -2
                End If

            Else
                WriteRegisterList = -2
            End If

        End If

    End Function

    ' mainly use to program multiple peak / valley registers
    Public Function i2cWriteRegisterList(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal registerList As List(Of RegisterClass)) As Integer
        ' Builds the same packet as the RegisterClass WriteRegisterList. Here it is sent without
        ' checking OnLineMode, i2cOK or ForceI2cPMBusOk, and without an exception handler. SEND_0
        ' and any other access type add nothing and raise no message.
        Dim usbPacketIndex As Integer = 5

        i2cWriteRegisterList = 0
        For Each register As RegisterClass In registerList
            Select Case register.AccessType
                Case "RW_2"
                    UsbIOBuffer(usbPacketIndex) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2
                    usbPacketIndex += 1
                    UsbIOBuffer(usbPacketIndex) = 2
                    usbPacketIndex += 1
                    UsbIOBuffer(usbPacketIndex) = 0
                    usbPacketIndex += 1
                    UsbIOBuffer(usbPacketIndex) = register.Page
                    usbPacketIndex += 1
                    UsbIOBuffer(usbPacketIndex) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2
                    usbPacketIndex += 1
                    UsbIOBuffer(usbPacketIndex) = 3
                    usbPacketIndex += 1
                    UsbIOBuffer(usbPacketIndex) = register.Address
                    usbPacketIndex += 1
                    Dim hex As String = Board.Group(groupIndex).Device(deviceIndex).PageBuffer(register.PageIndex, register.Address)
                    UsbIOBuffer(usbPacketIndex) = CByte("&H" & hex.Substring(2, 2))
                    usbPacketIndex += 1
                    UsbIOBuffer(usbPacketIndex) = CByte("&H" & hex.Substring(0, 2))
                    usbPacketIndex += 1

                Case "SEND_0"
            End Select
        Next

        UsbIOBuffer(0) = ((usbPacketIndex - 2) Mod 256)
        UsbIOBuffer(1) = ((usbPacketIndex - 2) \ 256)
        UsbIOBuffer(2) = &H9
        UsbIOBuffer(3) = 0
        UsbIOBuffer(4) = registerList.FindAll(Function(r) r.AccessType = "RW_2").Count * 2

        i2cWriteRegisterList = UsbTxRequest(usbPacketIndex, 1, 20 + usbPacketIndex)   ' timeout is at least 20 msec

        If UsbIOBuffer(0) >= 1 Then
            i2cWriteRegisterList = -2
        End If

    End Function

    ''' <summary>
    ''' Sends a list of raw write transactions in one command-9 packet. Each array holds an address,
    ''' a count, then up to three data bytes: el(0) is shifted to the write address, el(1) is copied
    ''' as the count, and el(2) to el(4) follow as far as the count reaches. {&amp;H40, 2, &amp;H01,
    ''' &amp;H80} adds &amp;H80, 2, &amp;H01, &amp;H80.
    ''' </summary>
    Public Function WriteRegisterList(ByVal writeList As List(Of Byte())) As Integer
        Dim usbPacketIndex As Integer = &H5
        Dim deviceCount As Byte = 0

        WriteRegisterList = 0

        If OnLineMode Then
            For Each el As Byte() In writeList
                UsbIOBuffer(usbPacketIndex) = el(0) * 2
                usbPacketIndex += 1
                UsbIOBuffer(usbPacketIndex) = el(1)
                usbPacketIndex += 1
                'the write command can either be 0 or 1 byte
                'FF 03 00 60 81 => SEND_0, tag 3
                'FF 03 01 94 (7C) 06 (50 00) => RW, 8X with 1 byte, index at 0x06 tag 3 
                '                 ^^+++++++
                '                 ||not required for reading

                If el(1) >= 1 Then
                    UsbIOBuffer(usbPacketIndex) = el(2)
                    usbPacketIndex += 1
                End If
                If el(1) >= 2 Then
                    UsbIOBuffer(usbPacketIndex) = el(3)
                    usbPacketIndex += 1
                End If
                If el(1) >= 3 Then
                    UsbIOBuffer(usbPacketIndex) = el(4)
                    usbPacketIndex += 1
                End If

                ' Each array is one transaction, and this count becomes byte 4 of the header.
                deviceCount = deviceCount + 1
            Next

            UsbIOBuffer(0) = ((usbPacketIndex - 2) Mod 256)
            UsbIOBuffer(1) = ((usbPacketIndex - 2) \ 256)
            UsbIOBuffer(2) = &H9
            UsbIOBuffer(3) = 0
            UsbIOBuffer(4) = deviceCount

            ' As in the other list writers, the timeout grows with the packet length, starting
            ' from 20.
            WriteRegisterList = UsbTxRequest(usbPacketIndex, 1, 20 + usbPacketIndex)   ' timeout is at least 20 msec

            If UsbIOBuffer(0) >= 1 Then
                WriteRegisterList = -2
            End If
        Else
            WriteRegisterList = 0
        End If

    End Function

End Module
