' Sends remote command 14 to one device on the board over the USB link and unpacks the
' fixed-length status reply into that device's entry in GlobalVariables.Board. GetDeviceStatus
' does nothing when deviceIndex is -1. Otherwise it picks send and receive sizes from the device's
' Family string and builds a packet: a two-byte length, the command byte, a flag byte and a
' family-specific payload. It then flushes, writes, sleeps and reads through the SI_ calls. The
' sleep grows with MaxDelay and the shared DelayFactor, and the read is skipped while the shared
' BlockRead flag is set. Callers get results only through the device fields and the shared
' UsbError, which is set to 0 after a complete transfer and to -1 after a short or failed one or
' any exception.
Imports System.Threading

Partial Module UsbCommandModule

    '------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------
    '   GetDeviceStatus()     Remote command 14 (0x0e)
    '------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------
    Public Sub GetDeviceStatus(ByVal groupIndex As Integer, ByVal deviceIndex As Integer)
        ' VL1 and VL0 hold, as strings of binary digits, the 11-bit mantissa and 5-bit exponent of
        ' a Malibu linear-format reading; no other family's parse touches them.
        Dim VL1, VL0 As String
        VL0 = ""
        VL1 = ""
        ' returnCount receives the number of bytes an SI_ call actually moved and returnCode its
        ' status; both are checked after each transfer.
        Dim returnCount As Integer
        Dim returnCode As Integer
        ' SendBytes and ReceiveBytes start at zero and are raised per family. A Family string that
        ' matches no case leaves both at zero, giving a 4-byte header-only SendBuf and an empty
        ' ReceiveBuf. Unless BlockRead skips the read, passing ReceiveBuf(0) of that empty array
        ' throws, and the Catch turns that into UsbError = -1.
        Dim SendBytes As Integer = 0
        Dim ReceiveBytes As Integer = 0
        ' MaxDelay collects the wait for the chosen family in units that DelayFactor scales before
        ' the Sleep.
        Dim MaxDelay As Integer
        Dim ReceiveBuf As Byte()
        Dim SendBuf As Byte()
        ' SendIndex is the next free slot in SendBuf. It starts after the 4 header bytes, and its
        ' final value is the total packet length.
        Dim SendIndex As Integer
        ' ValueIndex is the read cursor into ReceiveBuf. Each parsed field advances it by its
        ' width in bytes, so the next field lines up only if every width here matches the reply
        ' layout.
        Dim ValueIndex As Integer
        Dim ValueString As String
        ' i counts phase-current slots; the fault loops use j and bitnum, which their own For
        ' statements introduce.
        Dim i As Integer
        '
        Dim f_value_mode As Integer
        '
        If deviceIndex <> -1 Then
            '
            ' Get proper receive and send lengths for different part types
            '
            Select Case GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Family
                ' Tahoe, Sierra and SierraB replies are all 87 bytes. The parse below uses exactly
                ' 1 + 10 + 42 + 34 = 87: the status byte, five input words, the loop A block and
                ' the loop B block. The 3 send bytes are the payload only; the 4 header bytes are
                ' added when SendBuf is sized.
                Case "Tahoe"
                    ReceiveBytes = ReceiveBytes + 87
                    SendBytes = SendBytes + 3
                Case "Sierra", "SierraB"
                    ReceiveBytes = ReceiveBytes + 87
                    SendBytes = SendBytes + 3
                ' The Sequoia reply is 2 bytes longer because its parse reads an extra Vsys word
                ' after Vin.
                Case "Sequoia"
                    ReceiveBytes = ReceiveBytes + 89
                    SendBytes = SendBytes + 3
                ' Malibu sends one more payload byte, the PMBus address of loop 0, and gets an
                ' 18-byte reply. That reply is 2 status bytes, 11 bytes of readings and mode, 4
                ' bytes of status word and configuration, and 1 fault byte.
                Case "Malibu"
                    ReceiveBytes = ReceiveBytes + 18
                    SendBytes = SendBytes + 4
            End Select
            '
            ' size flush arrays
            '
            ReDim ReceiveBuf(0 To (ReceiveBytes - 1))
            ' The 4 extra slots are the header. Bytes 0 and 1 get the length, patched in later,
            ' byte 2 the command and byte 3 the flag, so the payload starts at index 4. For Tahoe,
            ' SendBytes = 3 gives indexes 0 to 6.
            ReDim SendBuf(0 To (SendBytes + 4 - 1))
            '
            ' Load command into send buffer (2-byte length appended after send buffer set up)
            '
            SendBuf(2) = 14
            ' flag?
            SendBuf(3) = 1
            '
            ' load SendBuf
            '
            SendIndex = 4
            ' ReceiveBytes is zeroed and rebuilt by this second Select, and the rebuilt value is
            ' the count passed to SI_Read. Each family's number here must therefore equal its
            ' number in the first Select, which sized ReceiveBuf. A new family needs matching
            ' entries in both Selects and in the parse Select.
            ReceiveBytes = 0
            MaxDelay = 0
            ' Every case writes its payload in the same order: a leading byte, the ProductID, then
            ' the device's I2C address shifted left one bit. MaxDelay and ReceiveBytes are also
            ' set here.
            Select Case GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Family
                Case "Tahoe"
                    ' Tahoe writes the fixed value 13 where Sierra, SierraB and Sequoia write
                    ' their FamilyCode.
                    SendBuf(SendIndex) = 13
                    SendIndex = SendIndex + 1
                    ' ProductID goes straight into a byte slot, so only values from 0 to 255 can
                    ' be stored.
                    SendBuf(SendIndex) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).ProductID
                    SendIndex = SendIndex + 1
                    ' Doubling the I2C address moves it into the upper seven bits of the byte, so
                    ' address 0x40 becomes 0x80. An address above 127 doubles to more than 255,
                    ' which the Byte conversion cannot hold.
                    SendBuf(SendIndex) = CType(GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2, Byte)
                    SendIndex = SendIndex + 1
                    ' Tahoe, Sierra, SierraB and Sequoia each add 30 delay units and Malibu adds
                    ' 5, so the longer replies get the longer wait.
                    MaxDelay = MaxDelay + 30
                    ReceiveBytes = ReceiveBytes + 87
                ' Sierra sends its FamilyCode as the leading byte; SierraB and Sequoia build the
                ' same three bytes and differ from Sierra only in ReceiveBytes.
                Case "Sierra"
                    SendBuf(SendIndex) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).FamilyCode
                    SendIndex = SendIndex + 1
                    SendBuf(SendIndex) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).ProductID
                    SendIndex = SendIndex + 1
                    SendBuf(SendIndex) = CType(GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2, Byte)
                    SendIndex = SendIndex + 1
                    MaxDelay = MaxDelay + 30
                    ReceiveBytes = ReceiveBytes + 87
                Case "SierraB"
                    ' SierraB's payload matches Sierra's byte for byte; only the Family string
                    ' tells the two apart in this method.
                    SendBuf(SendIndex) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).FamilyCode
                    SendIndex = SendIndex + 1
                    SendBuf(SendIndex) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).ProductID
                    SendIndex = SendIndex + 1
                    SendBuf(SendIndex) = CType(GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2, Byte)
                    SendIndex = SendIndex + 1
                    MaxDelay = MaxDelay + 30
                    ReceiveBytes = ReceiveBytes + 87
                ' Sequoia's payload also matches Sierra's; its one difference is the 89-byte
                ' receive count.
                Case "Sequoia"
                    SendBuf(SendIndex) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).FamilyCode
                    SendIndex = SendIndex + 1
                    SendBuf(SendIndex) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).ProductID
                    SendIndex = SendIndex + 1
                    SendBuf(SendIndex) = CType(GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2, Byte)
                    SendIndex = SendIndex + 1
                    MaxDelay = MaxDelay + 30
                    ReceiveBytes = ReceiveBytes + 89
                Case "Malibu"
                    ' Malibu leads with the fixed value 18 instead of a FamilyCode. It is the only
                    ' family whose SendIndex ends at 8, because of the extra address byte written
                    ' below.
                    SendBuf(SendIndex) = 18
                    SendIndex = SendIndex + 1
                    SendBuf(SendIndex) = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).ProductID
                    SendIndex = SendIndex + 1
                    SendBuf(SendIndex) = CType(GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2, Byte)
                    SendIndex = SendIndex + 1
                    ' The fourth payload byte is the PMBus address of loop 0, shifted left one bit
                    ' like the I2C address. The same 0 to 127 range applies for it to fit a byte.
                    SendBuf(SendIndex) = CType(GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2, Byte)
                    SendIndex = SendIndex + 1
                    ' Five delay units give a sleep of 5 + 5 * DelayFactor milliseconds, for
                    ' example 10 ms when DelayFactor is 1.
                    MaxDelay = MaxDelay + 5
                    ReceiveBytes = ReceiveBytes + 18
            End Select

            '
            ' patch in length
            '
            SendBuf(0) = ((SendIndex - 2) Mod 256)
            ' The high byte stays zero for every packet built here; it would change only once the
            ' payload reaches 254 bytes.
            SendBuf(1) = ((SendIndex - 2) \ 256)
            ' From here SendBytes is the whole packet length, header included. It is 7 for Tahoe,
            ' Sierra, SierraB and Sequoia and 8 for Malibu, not the payload size used for sizing.
            SendBytes = SendIndex
            ' Everything that touches the USB link or parses the reply sits inside this Try, so
            ' any failure on that path ends at the single Catch below.
            Try
                '
                ' set up to receive the data
                '
                SI_FlushBuffers(hUSBDevice, 64, 64)
                ' returnCount is cleared so the check after the write reflects only what this
                ' write reports.
                returnCount = 0
                '
                ' write to the device and check for error
                '
                returnCode = SI_Write(hUSBDevice, SendBuf(0), SendBytes, returnCount, 0)
                ' A short write and a failing return code are treated alike. Setting UsbError to
                ' -1 does not stop the method: the sleep and the read still run, and a read that
                ' succeeds sets UsbError back to 0.
                If (returnCount <> SendBytes) Or (returnCode <> SI_SUCCESS) Then
                    UsbError = -1
                Else
                    UsbError = 0
                End If

                ' Sleep proportional to max delay commanded by firmware
                System.Threading.Thread.Sleep(CInt(5 + MaxDelay * DelayFactor))

                ' The sleep just above lasts 5 ms plus MaxDelay scaled by DelayFactor, so a Tahoe
                ' with DelayFactor 1 waits 5 + 30 = 35 ms, and CInt rounds any fractional product.
                ' When BlockRead is set, the reply is left unread, no device field changes and
                ' UsbError reflects only the write.
                If Not BlockRead Then
                    '
                    ' read from the device and check for error
                    '
                    returnCount = 0
                    ' The read asks for exactly the family's reply length, into ReceiveBuf from
                    ' index 0.
                    returnCode = SI_Read(hUSBDevice, ReceiveBuf(0), ReceiveBytes, returnCount, 0)
                    ' Parsing runs only when the full reply arrived with a success code, so every
                    ' offset read below lies inside ReceiveBuf.
                    If (returnCount <> ReceiveBytes) Or (returnCode <> SI_SUCCESS) Then
                        ' A short or failed read skips parsing, so the device keeps the telemetry
                        ' from its previous successful call.
                        UsbError = -1
                    Else
                        ' From here ValueIndex walks the reply from byte 0. Each 16-bit field has
                        ' its low byte at ValueIndex and its high byte at ValueIndex + 1, so the
                        ' expressions below put the high byte's digits first.
                        UsbError = 0
                        '
                        ' Add reply code and process
                        '
                        ValueIndex = 0
                        '
                        ' Put data into data structure
                        '
                        Select Case GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Family
                            ' Tahoe layout: one status byte, five input words, a 42-byte loop A
                            ' block and a 34-byte loop B block.
                            Case "Tahoe"
                                ' The first reply byte is stored unchanged as the device's I2C
                                ' status.
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cOK = ReceiveBuf(ValueIndex)
                                ValueIndex = ValueIndex + 1
                                '
                                ' Tahoe-Specific Device Telemetry
                                '
                                ' Iin
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(6, 2) + Byte2Bin(ReceiveBuf(ValueIndex))
                                ' Only the last two digits of the high byte's binary string are
                                ' kept, which gives a 10-bit unsigned count that Delta scales.
                                ' This assumes Byte2Bin returns 8 digits with the most significant
                                ' first, as the fault loops' 7 - bitnum indexing also relies on.
                                ' For example, low byte 0x2C and high byte 0x01 give 0100101100,
                                ' which is 300 counts.
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Iin = Bin2Int(ValueString, False) * Tahoe.LP3_IIN_LPF.Delta
                                ValueIndex = ValueIndex + 2
                                ' Vin
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(7, 1) + Byte2Bin(ReceiveBuf(ValueIndex))
                                ' Vin keeps one digit of the high byte, a 9-bit unsigned count
                                ' from 0 to 511.
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Vin = Bin2Int(ValueString, False) * Tahoe.LP3_VIN_LPF.Delta
                                ValueIndex = ValueIndex + 2
                                ' Pin
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(2) + Byte2Bin(ReceiveBuf(ValueIndex))
                                ' Substring(2) drops the top two digits of the high byte, leaving
                                ' a 14-bit unsigned count scaled by the Tahoe LP3_PIN_SLOW step.
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Pin = Bin2Int(ValueString, False) * Tahoe.LP3_PIN_SLOW.Delta
                                ValueIndex = ValueIndex + 2
                                ' InputHiLimitStatusBits
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)) + Byte2Bin(ReceiveBuf(ValueIndex))
                                ' The high and low limit status words are stored as 16-character
                                ' binary strings with bit 15 first, not as numbers.
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).InputMax = ValueString
                                ValueIndex = ValueIndex + 2
                                ' InputLowLimitStatusBits
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).InputMin = ValueString
                                ValueIndex = ValueIndex + 2

                                ' Iout0 - A ADC Current Reading
                                ValueString = Int2Bin(ReceiveBuf(ValueIndex + 1), 7) + Int2Bin(ReceiveBuf(ValueIndex), 8)
                                ' Iout is built with Int2Bin at widths 7 and 8 rather than
                                ' Byte2Bin, making a 15-digit string. It is passed to Bin2Int with
                                ' the signed flag True and then scaled by the loop A IOUT step.
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAIout = Bin2Int(ValueString, True) * Tahoe.LP0_IOUT_SLOW.Delta
                                ValueIndex = ValueIndex + 2
                                ' Vout0 - A Device Output Voltage Reading
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(4, 4) + Byte2Bin(ReceiveBuf(ValueIndex))
                                ' Vout keeps the last four digits of the high byte, a 12-bit
                                ' unsigned count of at most 4095 steps.
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAVout = Bin2Int(ValueString, False) * Tahoe.LP0_VOUT_SLOW.Delta
                                ValueIndex = ValueIndex + 2
                                ' Temp0 - A Device Temperature Reading
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(4, 4) + Byte2Bin(ReceiveBuf(ValueIndex))
                                ' Temperature has the same 12-bit width as Vout but is passed with
                                ' the signed flag True.
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopATemp = Bin2Int(ValueString, True) * Tahoe.LP0_TEMP.Delta
                                ValueIndex = ValueIndex + 2
                                ' Vaux0 - A Device Auxilliary Voltage Reading
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(7, 1) + Byte2Bin(ReceiveBuf(ValueIndex))
                                ' Vaux is 9 bits unsigned, the same width as Vin.
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAVaux = Bin2Int(ValueString, False) * Tahoe.LP0_VAUX_INST.Delta
                                ValueIndex = ValueIndex + 2
                                ' FrontSense
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(2) + Byte2Bin(ReceiveBuf(ValueIndex))
                                ' Front-sense power is 14 bits unsigned with a fixed step of
                                ' 0.03125 (1/32) instead of a register Delta; a raw count of 320
                                ' gives 10.0.
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAPout = Bin2Int(ValueString, False) * 0.03125
                                ValueIndex = ValueIndex + 2
                                ' Get 8 phase currents for loop_A
                                For i = 0 To 7
                                    ' Each of the 8 loop A phase currents is a signed 12-bit
                                    ' field. The loop uses 16 bytes and leaves ValueIndex on the
                                    ' max status word.
                                    ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(4, 4) + Byte2Bin(ReceiveBuf(ValueIndex))
                                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAPhaseCurrent(i) = Bin2Int(ValueString, True) * Tahoe.LP0_IPH_SLOW.Delta
                                    ValueIndex = ValueIndex + 2
                                Next i
                                ' LoopAMax and LoopAMin are kept as 16-digit binary strings, like
                                ' the input limit words.
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAMax = ValueString
                                ValueIndex = ValueIndex + 2
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAMin = ValueString
                                ValueIndex = ValueIndex + 2
                                ' Faults
                                For j = 0 To 11
                                    For bitnum = 0 To 7
                                        GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAFault(bitnum + j * 8) = Byte2Bin(ReceiveBuf(ValueIndex)).Substring(7 - bitnum, 1)
                                    Next
                                    ' ValueIndex moves once per fault byte, after all eight flags
                                    ' of that byte are copied.
                                    ValueIndex = ValueIndex + 1
                                Next j
                                'About loop B
                                ' Iout1 - B ADC Current Reading
                                ValueString = Int2Bin(ReceiveBuf(ValueIndex + 1), 7) + Int2Bin(ReceiveBuf(ValueIndex), 8)
                                ' Loop B repeats loop A's layout with the LP1 scale registers.
                                ' Only 4 phase currents follow, so its block is 34 bytes against
                                ' loop A's 42.
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBIout = Bin2Int(ValueString, True) * Tahoe.LP1_IOUT_SLOW.Delta
                                ValueIndex = ValueIndex + 2

                                ' Vout1 - B Device Output Voltage Reading
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(4, 4) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBVout = Bin2Int(ValueString, False) * Tahoe.LP1_VOUT_SLOW.Delta
                                ValueIndex = ValueIndex + 2
                                ' Temp1 - B Device Temperature Reading
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(4, 4) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBTemp = Bin2Int(ValueString, True) * Tahoe.LP1_TEMP.Delta
                                ValueIndex = ValueIndex + 2
                                ' Vaux1 - B Device Auxilliary Voltage Reading
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(7, 1) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBVaux = Bin2Int(ValueString, False) * Tahoe.LP1_VAUX_INST.Delta
                                ValueIndex = ValueIndex + 2
                                ' FrontSense
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(2) + Byte2Bin(ReceiveBuf(ValueIndex))
                                ' Tahoe's loop B front-sense power is 14 bits with the 1/32 step,
                                ' the same as loop A.
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBPout = Bin2Int(ValueString, False) * 0.03125
                                ValueIndex = ValueIndex + 2
                                ' Get 4 phase currents for loop_B
                                For i = 0 To 3
                                    ' Only LoopBPhaseCurrent(0) to (3) are written here; any
                                    ' higher entries keep their earlier values.
                                    ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(4, 4) + Byte2Bin(ReceiveBuf(ValueIndex))
                                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBPhaseCurrent(i) = Bin2Int(ValueString, True) * Tahoe.LP1_IPH_SLOW.Delta
                                    ValueIndex = ValueIndex + 2
                                Next i
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBMax = ValueString
                                ValueIndex = ValueIndex + 2
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBMin = ValueString
                                ValueIndex = ValueIndex + 2
                                ' Faults
                                For j = 0 To 11
                                    For bitnum = 0 To 7
                                        ' Loop B's 12 fault bytes are the last 12 of the 87-byte
                                        ' reply, so ValueIndex finishes at 87.
                                        GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBFault(bitnum + j * 8) = Byte2Bin(ReceiveBuf(ValueIndex)).Substring(7 - bitnum, 1)
                                    Next
                                    ValueIndex = ValueIndex + 1
                                Next j
                            ' Sierra's layout matches Tahoe's byte for byte. The differences are
                            ' that Iin and Pin use all 16 bits of their words, and every scale
                            ' comes from the Sierra register set.
                            Case "Sierra"
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cOK = ReceiveBuf(ValueIndex)
                                ValueIndex = ValueIndex + 1
                                '
                                ' Sierra-specific Telemetry
                                '
                                ' Iin
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)) + Byte2Bin(ReceiveBuf(ValueIndex))
                                ' Iin here is a full 16-bit unsigned word, from 0 to 65535 counts,
                                ' unlike Tahoe's 10 bits.
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Iin = Bin2Int(ValueString, False) * Sierra.LP3_IIN_LPF.Delta
                                ValueIndex = ValueIndex + 2
                                ' Vin
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(7, 1) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Vin = Bin2Int(ValueString, False) * Sierra.LP3_VIN_LPF.Delta
                                ValueIndex = ValueIndex + 2
                                ' Pin
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)) + Byte2Bin(ReceiveBuf(ValueIndex))
                                ' Pin also uses all 16 bits here, where Tahoe's Pin has 14.
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Pin = Bin2Int(ValueString, False) * Sierra.LP3_PIN_SLOW.Delta
                                ValueIndex = ValueIndex + 2
                                ' InputHiLimitStatusBits
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).InputMax = ValueString
                                ValueIndex = ValueIndex + 2
                                ' InputLowLimitStatusBits
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).InputMin = ValueString
                                ValueIndex = ValueIndex + 2

                                ' Iout0 - A ADC Current Reading
                                ValueString = Int2Bin(ReceiveBuf(ValueIndex + 1), 7) + Int2Bin(ReceiveBuf(ValueIndex), 8)
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAIout = Bin2Int(ValueString, True) * Sierra.LP0_IOUT_SLOW.Delta
                                ValueIndex = ValueIndex + 2
                                ' Vout0 - A Device Output Voltage Reading
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(4, 4) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAVout = Bin2Int(ValueString, False) * Sierra.LP0_VOUT_SLOW.Delta
                                ValueIndex = ValueIndex + 2
                                ' Temp0 - A Device Temperature Reading
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(4, 4) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopATemp = Bin2Int(ValueString, True) * Sierra.LP0_TEMP.Delta
                                ValueIndex = ValueIndex + 2
                                ' Vaux0 - A Device Auxilliary Voltage Reading
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(7, 1) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAVaux = Bin2Int(ValueString, False) * Sierra.LP0_VAUX_INST.Delta
                                ValueIndex = ValueIndex + 2
                                ' FrontSense
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(2) + Byte2Bin(ReceiveBuf(ValueIndex))
                                ' Sierra keeps Tahoe's 14-bit front-sense width and the same 1/32
                                ' step for both loops.
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAPout = Bin2Int(ValueString, False) * 0.03125
                                ValueIndex = ValueIndex + 2
                                ' Get 8 phase currents for loop_A
                                For i = 0 To 7
                                    ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(4, 4) + Byte2Bin(ReceiveBuf(ValueIndex))
                                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAPhaseCurrent(i) = Bin2Int(ValueString, True) * Sierra.LP0_IPH_SLOW.Delta
                                    ValueIndex = ValueIndex + 2
                                Next i
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAMax = ValueString
                                ValueIndex = ValueIndex + 2
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAMin = ValueString
                                ValueIndex = ValueIndex + 2
                                ' Faults
                                For j = 0 To 11
                                    For bitnum = 0 To 7
                                        GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAFault(bitnum + j * 8) = Byte2Bin(ReceiveBuf(ValueIndex)).Substring(7 - bitnum, 1)
                                    Next
                                    ValueIndex = ValueIndex + 1
                                Next j
                                'About loop B
                                ' Iout1 - B ADC Current Reading
                                ValueString = Int2Bin(ReceiveBuf(ValueIndex + 1), 7) + Int2Bin(ReceiveBuf(ValueIndex), 8)
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBIout = Bin2Int(ValueString, True) * Sierra.LP1_IOUT_SLOW.Delta
                                ValueIndex = ValueIndex + 2
                                ' Vout1 - B Device Output Voltage Reading
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(4, 4) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBVout = Bin2Int(ValueString, False) * Sierra.LP1_VOUT_SLOW.Delta
                                ValueIndex = ValueIndex + 2
                                ' Temp1 - B Device Temperature Reading
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(4, 4) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBTemp = Bin2Int(ValueString, True) * Sierra.LP1_TEMP.Delta
                                ValueIndex = ValueIndex + 2
                                ' Vaux1 - B Device Auxilliary Voltage Reading
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(7, 1) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBVaux = Bin2Int(ValueString, False) * Sierra.LP1_VAUX_INST.Delta
                                ValueIndex = ValueIndex + 2
                                ' FrontSense
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(2) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBPout = Bin2Int(ValueString, False) * 0.03125
                                ValueIndex = ValueIndex + 2
                                ' Get 4 phase currents for loop_B
                                For i = 0 To 3
                                    ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(4, 4) + Byte2Bin(ReceiveBuf(ValueIndex))
                                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBPhaseCurrent(i) = Bin2Int(ValueString, True) * Sierra.LP1_IPH_SLOW.Delta
                                    ValueIndex = ValueIndex + 2
                                Next i
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBMax = ValueString
                                ValueIndex = ValueIndex + 2
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBMin = ValueString
                                ValueIndex = ValueIndex + 2
                                ' Faults
                                For j = 0 To 11
                                    For bitnum = 0 To 7
                                        ' As with Tahoe, the last Sierra fault byte is byte 86, so
                                        ' ValueIndex finishes at 87.
                                        GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBFault(bitnum + j * 8) = Byte2Bin(ReceiveBuf(ValueIndex)).Substring(7 - bitnum, 1)
                                    Next
                                    ValueIndex = ValueIndex + 1
                                Next j
                            ' SierraB follows the Sierra layout and scales with the SierraB
                            ' register set. Front-sense power for both loops is taken as a full
                            ' 16-bit word instead of 14 bits.
                            Case "SierraB"
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cOK = ReceiveBuf(ValueIndex)
                                ValueIndex = ValueIndex + 1
                                '
                                ' Sierra B-specific Telemetry
                                '
                                ' Iin
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Iin = Bin2Int(ValueString, False) * SierraB.LP3_IIN_LPF.Delta
                                ValueIndex = ValueIndex + 2
                                ' Vin
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(7, 1) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Vin = Bin2Int(ValueString, False) * SierraB.LP3_VIN_LPF.Delta
                                ValueIndex = ValueIndex + 2
                                ' Pin
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)) + Byte2Bin(ReceiveBuf(ValueIndex))
                                ' Inside this case Family is "SierraB", so Pin is scaled by the
                                ' SierraB LP3_PIN_SLOW step.
                                If GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Family = "SierraB" Then
                                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Pin = Bin2Int(ValueString, False) * SierraB.LP3_PIN_SLOW.Delta
                                Else
                                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Pin = Bin2Int(ValueString, False) * Sequoia.LP3_PIN_SLOW.Delta
                                End If
                                ValueIndex = ValueIndex + 2
                                ' InputHiLimitStatusBits
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).InputMax = ValueString
                                ValueIndex = ValueIndex + 2
                                ' InputLowLimitStatusBits
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).InputMin = ValueString
                                ValueIndex = ValueIndex + 2

                                ' Iout0 - A ADC Current Reading
                                ValueString = Int2Bin(ReceiveBuf(ValueIndex + 1), 7) + Int2Bin(ReceiveBuf(ValueIndex), 8)
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAIout = Bin2Int(ValueString, True) * SierraB.LP0_IOUT_SLOW.Delta
                                ValueIndex = ValueIndex + 2
                                ' Vout0 - A Device Output Voltage Reading
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(4, 4) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAVout = Bin2Int(ValueString, False) * SierraB.LP0_VOUT_SLOW.Delta
                                ValueIndex = ValueIndex + 2
                                ' Temp0 - A Device Temperature Reading
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(4, 4) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopATemp = Bin2Int(ValueString, True) * SierraB.LP0_TEMP.Delta
                                ValueIndex = ValueIndex + 2
                                ' Vaux0 - A Device Auxilliary Voltage Reading
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(7, 1) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAVaux = Bin2Int(ValueString, False) * SierraB.LP0_VAUX_INST.Delta
                                ValueIndex = ValueIndex + 2
                                ' FrontSense
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)) + Byte2Bin(ReceiveBuf(ValueIndex))
                                ' With all 16 bits kept, the largest front-sense value is 65535 /
                                ' 32, about 2048.
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAPout = Bin2Int(ValueString, False) * 0.03125
                                ValueIndex = ValueIndex + 2
                                ' Get 8 phase currents for loop_A
                                For i = 0 To 7
                                    ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(4, 4) + Byte2Bin(ReceiveBuf(ValueIndex))
                                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAPhaseCurrent(i) = Bin2Int(ValueString, True) * SierraB.LP0_IPH_SLOW.Delta
                                    ValueIndex = ValueIndex + 2
                                Next i
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAMax = ValueString
                                ValueIndex = ValueIndex + 2
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAMin = ValueString
                                ValueIndex = ValueIndex + 2
                                ' Faults
                                For j = 0 To 11
                                    For bitnum = 0 To 7
                                        GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAFault(bitnum + j * 8) = Byte2Bin(ReceiveBuf(ValueIndex)).Substring(7 - bitnum, 1)
                                    Next
                                    ValueIndex = ValueIndex + 1
                                Next j
                                'About loop B
                                ' Iout1 - B ADC Current Reading
                                ValueString = Int2Bin(ReceiveBuf(ValueIndex + 1), 7) + Int2Bin(ReceiveBuf(ValueIndex), 8)
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBIout = Bin2Int(ValueString, True) * SierraB.LP1_IOUT_SLOW.Delta
                                ValueIndex = ValueIndex + 2
                                ' Vout1 - B Device Output Voltage Reading
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(4, 4) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBVout = Bin2Int(ValueString, False) * SierraB.LP1_VOUT_SLOW.Delta
                                ValueIndex = ValueIndex + 2
                                ' Temp1 - B Device Temperature Reading
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(4, 4) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBTemp = Bin2Int(ValueString, True) * SierraB.LP1_TEMP.Delta
                                ValueIndex = ValueIndex + 2
                                ' Vaux1 - B Device Auxilliary Voltage Reading
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(7, 1) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBVaux = Bin2Int(ValueString, False) * SierraB.LP1_VAUX_INST.Delta
                                ValueIndex = ValueIndex + 2
                                ' FrontSense
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBPout = Bin2Int(ValueString, False) * 0.03125
                                ValueIndex = ValueIndex + 2
                                ' Get 4 phase currents for loop_B
                                For i = 0 To 3
                                    ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(4, 4) + Byte2Bin(ReceiveBuf(ValueIndex))
                                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBPhaseCurrent(i) = Bin2Int(ValueString, True) * SierraB.LP1_IPH_SLOW.Delta
                                    ValueIndex = ValueIndex + 2
                                Next i
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBMax = ValueString
                                ValueIndex = ValueIndex + 2
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBMin = ValueString
                                ValueIndex = ValueIndex + 2
                                ' Faults
                                For j = 0 To 11
                                    For bitnum = 0 To 7
                                        GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBFault(bitnum + j * 8) = Byte2Bin(ReceiveBuf(ValueIndex)).Substring(7 - bitnum, 1)
                                    Next
                                    ValueIndex = ValueIndex + 1
                                Next j
                            ' Sequoia inserts a Vsys word after Vin. That shifts every later field
                            ' 2 bytes further on and makes the reply 89 bytes. Front-sense power
                            ' uses 16 bits, as in SierraB.
                            Case "Sequoia"
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cOK = ReceiveBuf(ValueIndex)
                                ValueIndex = ValueIndex + 1
                                '
                                ' Sequoia-specific Telemetry
                                '
                                ' Iin
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)) + Byte2Bin(ReceiveBuf(ValueIndex))
                                ' Iin is a full 16-bit unsigned word scaled by the Sequoia step.
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Iin = Bin2Int(ValueString, False) * Sequoia.LP3_IIN_LPF.Delta
                                ValueIndex = ValueIndex + 2
                                ' Vin
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(7, 1) + Byte2Bin(ReceiveBuf(ValueIndex))
                                ' Vin is 9 bits unsigned; the Vsys word comes right after it.
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Vin = Bin2Int(ValueString, False) * Sequoia.LP3_VIN_LPF.Delta
                                ValueIndex = ValueIndex + 2
                                ' Vsys
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)) + Byte2Bin(ReceiveBuf(ValueIndex)).Substring(0, 4)
                                ' Vsys is put together differently from the other 12-bit fields:
                                ' all eight digits of the high byte come first, followed by the
                                ' first four digits of the low byte, and the result is scaled by
                                ' 1/16. For example, low byte 0x00 and high byte 0x10 give 256
                                ' counts, which is 16.0.
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Vsys = Bin2Int(ValueString, False) * 0.0625
                                ValueIndex = ValueIndex + 2
                                ' Pin
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)) + Byte2Bin(ReceiveBuf(ValueIndex))
                                ' Both branches use the Sequoia Pin step, so Pin is a 16-bit
                                ' unsigned count times Sequoia.LP3_PIN_SLOW.Delta either way.
                                If (GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Family = "Sequoia") Then
                                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Pin = Bin2Int(ValueString, False) * Sequoia.LP3_PIN_SLOW.Delta
                                Else
                                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Pin = Bin2Int(ValueString, False) * Sequoia.LP3_PIN_SLOW.Delta
                                End If
                                ValueIndex = ValueIndex + 2
                                ' InputHiLimitStatusBits
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).InputMax = ValueString
                                ValueIndex = ValueIndex + 2
                                ' InputLowLimitStatusBits
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).InputMin = ValueString
                                ValueIndex = ValueIndex + 2

                                ' Iout0 - A ADC Current Reading
                                ValueString = Int2Bin(ReceiveBuf(ValueIndex + 1), 7) + Int2Bin(ReceiveBuf(ValueIndex), 8)
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAIout = Bin2Int(ValueString, True) * Sequoia.LP0_IOUT_SLOW.Delta
                                ValueIndex = ValueIndex + 2
                                ' Vout0 - A Device Output Voltage Reading
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(4, 4) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAVout = Bin2Int(ValueString, False) * Sequoia.LP0_VOUT_SLOW.Delta
                                ValueIndex = ValueIndex + 2
                                ' Temp0 - A Device Temperature Reading
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(4, 4) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopATemp = Bin2Int(ValueString, True) * Sequoia.LP0_TEMP.Delta
                                ValueIndex = ValueIndex + 2
                                ' Vaux0 - A Device Auxilliary Voltage Reading
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(7, 1) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAVaux = Bin2Int(ValueString, False) * Sequoia.LP0_VAUX_INST.Delta
                                ValueIndex = ValueIndex + 2
                                ' FrontSense
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)) + Byte2Bin(ReceiveBuf(ValueIndex))
                                ' Sequoia's loop A front sense is a full 16-bit word with the 1/32
                                ' step, as in SierraB.
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAPout = Bin2Int(ValueString, False) * 0.03125
                                ValueIndex = ValueIndex + 2
                                ' Get 8 phase currents for loop_A
                                For i = 0 To 7
                                    ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(4, 4) + Byte2Bin(ReceiveBuf(ValueIndex))
                                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAPhaseCurrent(i) = Bin2Int(ValueString, True) * Sequoia.LP0_IPH_SLOW.Delta
                                    ValueIndex = ValueIndex + 2
                                Next i
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAMax = ValueString
                                ValueIndex = ValueIndex + 2
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAMin = ValueString
                                ValueIndex = ValueIndex + 2
                                ' Faults
                                For j = 0 To 11
                                    For bitnum = 0 To 7
                                        GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAFault(bitnum + j * 8) = Byte2Bin(ReceiveBuf(ValueIndex)).Substring(7 - bitnum, 1)
                                    Next
                                    ValueIndex = ValueIndex + 1
                                Next j
                                'About loop B
                                ' Iout1 - B ADC Current Reading
                                ValueString = Int2Bin(ReceiveBuf(ValueIndex + 1), 7) + Int2Bin(ReceiveBuf(ValueIndex), 8)
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBIout = Bin2Int(ValueString, True) * Sequoia.LP1_IOUT_SLOW.Delta
                                ValueIndex = ValueIndex + 2
                                ' Vout1 - B Device Output Voltage Reading
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(4, 4) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBVout = Bin2Int(ValueString, False) * Sequoia.LP1_VOUT_SLOW.Delta
                                ValueIndex = ValueIndex + 2
                                ' Temp1 - B Device Temperature Reading
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(4, 4) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBTemp = Bin2Int(ValueString, True) * Sequoia.LP1_TEMP.Delta
                                ValueIndex = ValueIndex + 2
                                ' Vaux1 - B Device Auxilliary Voltage Reading
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(7, 1) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBVaux = Bin2Int(ValueString, False) * Sequoia.LP1_VAUX_INST.Delta
                                ValueIndex = ValueIndex + 2
                                ' FrontSense
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBPout = Bin2Int(ValueString, False) * 0.03125
                                ValueIndex = ValueIndex + 2
                                ' Get 4 phase currents for loop_B
                                For i = 0 To 3
                                    ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(4, 4) + Byte2Bin(ReceiveBuf(ValueIndex))
                                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBPhaseCurrent(i) = Bin2Int(ValueString, True) * Sequoia.LP1_IPH_SLOW.Delta
                                    ValueIndex = ValueIndex + 2
                                Next i
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBMax = ValueString
                                ValueIndex = ValueIndex + 2
                                ValueString = Byte2Bin(ReceiveBuf(ValueIndex + 1)) + Byte2Bin(ReceiveBuf(ValueIndex))
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBMin = ValueString
                                ValueIndex = ValueIndex + 2
                                ' Faults
                                For j = 0 To 11
                                    For bitnum = 0 To 7
                                        ' Sequoia's last fault byte is byte 88, so ValueIndex
                                        ' finishes at 89, the length requested for this family.
                                        GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopBFault(bitnum + j * 8) = Byte2Bin(ReceiveBuf(ValueIndex)).Substring(7 - bitnum, 1)
                                    Next
                                    ValueIndex = ValueIndex + 1
                                Next j
                            ' The Malibu reply holds PMBus-style values instead of ADC counts. It
                            ' has two status bytes, linear-format readings, a mode exponent for
                            ' Vout, and raw status and configuration bytes.
                            Case "Malibu"
                                ' With ForceI2cPMBusOk set, PMBusOK is forced to 2 and i2cOK is
                                ' not written, but the two status bytes are still skipped so the
                                ' later offsets stay aligned.
                                If (ForceI2cPMBusOk) Then
                                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusOK = 2
                                Else
                                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cOK = ReceiveBuf(ValueIndex)
                                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusOK = ReceiveBuf(ValueIndex + 1)
                                End If
                                ' ValueIndex advances by 2 in both branches, so Vin always starts
                                ' at byte 2.
                                ValueIndex = ValueIndex + 2
                                '
                                ' Malibu-specific Telemetry
                                '
                                ' Vin  LinFP
                                VL1 = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(5, 3) + Byte2Bin(ReceiveBuf(ValueIndex))
                                VL0 = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(0, 5)
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Vin = CSng(Sbin2Sng(VL1) * (2 ^ Sbin2Sng(VL0)))
                                ValueIndex = ValueIndex + 2
                                ' Iin  LinFP
                                VL1 = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(5, 3) + Byte2Bin(ReceiveBuf(ValueIndex))
                                VL0 = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(0, 5)
                                ' Iin is decoded in the same linear format as Vin, from the next
                                ' two bytes.
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Iin = CSng(Sbin2Sng(VL1) * (2 ^ Sbin2Sng(VL0)))
                                ValueIndex = ValueIndex + 2
                                ' Voutmode
                                f_value_mode = Bin2Int(Byte2Bin(ReceiveBuf(ValueIndex)).Substring(3, 5), True)
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAVoutMode = f_value_mode
                                ValueIndex = ValueIndex + 1
                                ' Vout0 -  LinFP  (L.8)
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAVout = CSng((ReceiveBuf(ValueIndex + 1) * 256 + ReceiveBuf(ValueIndex)) * (2 ^ f_value_mode))
                                ValueIndex = ValueIndex + 2
                                ' Iout0 = LinFP
                                VL1 = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(5, 3) + Byte2Bin(ReceiveBuf(ValueIndex))
                                VL0 = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(0, 5)
                                ' Iout and, next, temperature use the same mantissa and exponent
                                ' split as Vin.
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAIout = CSng(Sbin2Sng(VL1) * (2 ^ Sbin2Sng(VL0)))
                                ValueIndex = ValueIndex + 2
                                ' TempOut0 = LinFP
                                VL1 = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(5, 3) + Byte2Bin(ReceiveBuf(ValueIndex))
                                VL0 = Byte2Bin(ReceiveBuf(ValueIndex + 1)).Substring(0, 5)
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopATemp = CSng(Sbin2Sng(VL1) * (2 ^ Sbin2Sng(VL0)))
                                ValueIndex = ValueIndex + 2
                                ' Status Word  16 bits  (see Tech Ref Manual)
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).StatusWord = ReceiveBuf(ValueIndex + 1) * 256 + ReceiveBuf(ValueIndex)
                                ValueIndex = ValueIndex + 2
                                ' Operation  8 bits    (see Tech Ref Manual)
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).Operation = ReceiveBuf(ValueIndex)
                                ValueIndex = ValueIndex + 1
                                ' On/Off Config  8 bits   (see Tech Ref Manual)
                                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).OnOffConfig = ReceiveBuf(ValueIndex)
                                ValueIndex = ValueIndex + 1
                                '
                                ' Faults
                                For bitnum = 0 To 7
                                    GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).LoopAFault(bitnum) = Byte2Bin(ReceiveBuf(ValueIndex)).Substring(7 - bitnum, 1)
                                Next
                                ' This last step brings ValueIndex to 18, the full Malibu reply
                                ' length.
                                ValueIndex = ValueIndex + 1
                        End Select
                    End If
                Else
                End If

            Catch ex As Exception
                ' Any exception while building, sending or parsing lands here and sets UsbError to
                ' -1. Device fields assigned before the exception keep their new values.
                UsbError = -1
            End Try
        End If
    End Sub


End Module
