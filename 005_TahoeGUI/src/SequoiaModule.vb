' Reads, writes and interprets the registers of the devices held in Board.Group(g).Device(d). Each
' device's PageBuffer hex strings feed batched buffer transfers, and its i2cAddress is the address
' that the write and address-configuration routines work with. The bulk read and write wrappers
' wait for UsbBusy to clear and stop the USB timer before looping over every group and device,
' then restart it, so per-device transfers are not interleaved with timer-driven traffic.
' SequoiaConfigureI2cAddress compares the values held before a device read with those the read
' returns, then writes the staged values back in an order that keeps i2cAddress in step with each
' write. The APC and decoder helpers read values for SelectedGroupIndex and SelectedDeviceIndex
' through GetRegisterValue, while the checksum helper collects the same page ranges that
' WriteSequoia sends.
Imports TahoeGUI.UtilityModule

Module SequoiaModule
    ''' <summary>
    ''' Value staged into the REG_PASSWORD register of each device by both SequoiaSetUserPassword
    ''' overloads.
    ''' </summary>
    Public Const Sequoia_REG_PASSWORD As Integer = &H742B

    Public Const Sequoia_TRIM_PASSWORD As Integer = &HED59

    Public Const Sequoia_NVM_PASSWORD As Integer = &H8A1

    Public SequoiaPages As Byte() = New Byte() {32, 33, 34, 48, 49, 50, 64, 80, 96, 97, 98, 112, 0, 1}

    ''' <summary>
    ''' Writes the password to every device on the board: for each group, devices 0 to
    ''' NumberOfDevices - 1 get REG_PASSWORD staged and then sent. The WriteRegister result is not
    ''' checked, so a failing device does not stop the loop.
    ''' </summary>
    Public Sub SequoiaSetUserPassword()
        Dim deviceIndex As Integer

        For g = 0 To Board.Group.Count - 1
            For deviceIndex = 0 To Board.Group(g).NumberOfDevices - 1
                ' WriteRegister is given only the page index and address, not the value, so the
                ' password has to be staged with UpdateRegisterValue before the call.
                UpdateRegisterValue(g, deviceIndex, Sequoia.REG_PASSWORD, Sequoia_REG_PASSWORD)
                WriteRegister(g, deviceIndex, Sequoia.REG_PASSWORD.PageIndex, Sequoia.REG_PASSWORD.Address)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Single-device form of the same stage-then-write pair, for callers that address one group and
    ''' device index directly; the WriteRegister result is discarded.
    ''' </summary>
    Public Sub SequoiaSetUserPassword(groupIndex As Integer, deviceIndex As Integer)
        UpdateRegisterValue(groupIndex, deviceIndex, Sequoia.REG_PASSWORD, Sequoia_REG_PASSWORD)
        WriteRegister(groupIndex, deviceIndex, Sequoia.REG_PASSWORD.PageIndex, Sequoia.REG_PASSWORD.Address)
    End Sub

    ''' <summary>
    ''' Applies the slave-address-related register values held for one device and works out the I2C
    ''' address the device answers on after each write, storing it in i2cAddress. It returns False
    ''' as soon as the register read or any write reports a nonzero code, or when the decode select
    ''' would change while the staged XV_MODE is 2; otherwise it returns True. Four paths are chosen
    ''' by the override bit read from the device and the staged override bit.
    ''' </summary>
    Public Function SequoiaConfigureI2cAddress(groupIndex As Integer, deviceIndex As Integer) As Boolean
        Dim slaveAddress As Integer = 0
        Dim multiplier As Integer
        Dim registerList As New List(Of RegisterClass)
        Dim DRSVal As Integer
        Dim DriverSlaveAddress As Integer
        Dim SADDR_BASE_Val As Integer
        Dim XV_SADDR_OVERRIDE_Val As Integer
        Dim USE_TRIM_XV_SADDR_Val As Integer
        Dim XV_MODE_Val As Integer

        'Save the current value of registers before write them
        DRSVal = GetRegisterValue(groupIndex, deviceIndex, Sequoia.XV_DECODE_SEL)
        ' These values are captured before ReadRegisterList runs because the code afterwards
        ' compares them with the values fetched from the device (DRSVal against XV_DECODE_SEL) and
        ' writes them back. The _Val locals, DRSVal and DriverSlaveAddress hold the staged side
        ' throughout. XV_MODE is not in the read list, so XV_MODE_Val is simply the value held at
        ' entry.
        DriverSlaveAddress = GetRegisterValue(groupIndex, deviceIndex, Sequoia.NVM_PMB_SADDR)
        XV_SADDR_OVERRIDE_Val = GetRegisterValue(groupIndex, deviceIndex, Sequoia.XV_SADDR_OVERRIDE)
        SADDR_BASE_Val = GetRegisterValue(groupIndex, deviceIndex, Sequoia.SADDR_BASE)
        USE_TRIM_XV_SADDR_Val = GetRegisterValue(groupIndex, deviceIndex, Sequoia.USE_TRIM_XV_SADDR)
        XV_MODE_Val = GetRegisterValue(groupIndex, deviceIndex, Sequoia.XV_MODE)

        'Read some internal register to calculate new value for the device's slave address
        registerList.Clear()
        registerList.Add(Sequoia.XV_SADDR_BASE_TRIM)
        registerList.Add(Sequoia.XV_DECODE_SEL)
        registerList.Add(Sequoia.NVM_PMB_SADDR)
        registerList.Add(Sequoia.XV_SADDR)
        registerList.Add(Sequoia.SADDR_BASE)
        registerList.Add(Sequoia.XV_SADDR_OVERRIDE)
        registerList.Add(Sequoia.USE_TRIM_XV_SADDR)
        ' Any nonzero code from the seven-register read aborts with False before anything has been
        ' written, leaving i2cAddress unchanged.
        If ReadRegisterList(groupIndex, deviceIndex, registerList) <> 0 Then
            Return False
        End If
        ' Locals without the _Val suffix hold what the device reported. The trim base has no
        ' staged copy, so XV_SADDR_BASE_TRIM_Val is the device's value in every formula below.
        Dim XV_SADDR_BASE_TRIM_Val As Integer = GetRegisterValue(groupIndex, deviceIndex, Sequoia.XV_SADDR_BASE_TRIM)
        Dim XV_DECODE_SEL As Integer = GetRegisterValue(groupIndex, deviceIndex, Sequoia.XV_DECODE_SEL)
        Dim XV_SADDR As Integer = GetRegisterValue(groupIndex, deviceIndex, Sequoia.XV_SADDR)
        Dim SADDR_BASE As Integer = GetRegisterValue(groupIndex, deviceIndex, Sequoia.SADDR_BASE)
        Dim XX_SADDR_OVERRIDE As Integer = GetRegisterValue(groupIndex, deviceIndex, Sequoia.XV_SADDR_OVERRIDE)
        Dim USE_TRIM_XV_SADDR As Integer = GetRegisterValue(groupIndex, deviceIndex, Sequoia.USE_TRIM_XV_SADDR)

        registerList.Clear()
        ' The outer test uses the override bit reported by the device; the inner tests use the
        ' staged override bit.
        If XX_SADDR_OVERRIDE = 1 Then
            If XV_SADDR_OVERRIDE_Val = 1 Then

                'Write new value for Driver slave address
                UpdateRegisterValue(groupIndex, deviceIndex, Sequoia.NVM_PMB_SADDR, DriverSlaveAddress)
                ' Staged override with the device already in override mode: only NVM_PMB_SADDR is
                ' written, and the stored address becomes that staged value directly.
                registerList.Add(Sequoia.NVM_PMB_SADDR)
                If WriteRegisterList(groupIndex, deviceIndex, registerList) = 0 Then
                    Board.Group(groupIndex).Device(deviceIndex).i2cAddress = DriverSlaveAddress
                Else
                    Return False
                End If
            Else
                ' Changing the decode select is refused while the staged XV_MODE is 2. And
                ' evaluates both sides, which is harmless here because both are plain comparisons.
                If DRSVal <> XV_DECODE_SEL And XV_MODE_Val = 2 Then
                    Return False
                End If
                'Calculate slave address for the device
                If XV_DECODE_SEL = 0 Then
                    ' The multiplier is the device's current offset of XV_SADDR above whichever
                    ' base it uses, halved when its decode select is 0. "/" yields a Double that
                    ' is rounded to the nearest even Integer on assignment, so an offset of 7
                    ' gives 4 and an offset of 9 also gives 4.
                    If USE_TRIM_XV_SADDR = 1 Then
                        multiplier = (XV_SADDR - XV_SADDR_BASE_TRIM_Val) / 2
                    Else
                        multiplier = (XV_SADDR - SADDR_BASE) / 2
                    End If
                Else
                    If USE_TRIM_XV_SADDR = 1 Then
                        multiplier = XV_SADDR - XV_SADDR_BASE_TRIM_Val
                    Else
                        multiplier = XV_SADDR - SADDR_BASE
                    End If
                End If

                'Write new value for the device's slave address
                UpdateRegisterValue(groupIndex, deviceIndex, Sequoia.XV_DECODE_SEL, DRSVal)
                UpdateRegisterValue(groupIndex, deviceIndex, Sequoia.SADDR_BASE, SADDR_BASE_Val)
                UpdateRegisterValue(groupIndex, deviceIndex, Sequoia.USE_TRIM_XV_SADDR, USE_TRIM_XV_SADDR_Val)
                UpdateRegisterValue(groupIndex, deviceIndex, Sequoia.XV_SADDR_OVERRIDE, XV_SADDR_OVERRIDE_Val)
                ' The four staged values go out in one list; the new address is computed and
                ' stored only when that write reports 0.
                registerList.Add(Sequoia.XV_DECODE_SEL)
                registerList.Add(Sequoia.SADDR_BASE)
                registerList.Add(Sequoia.USE_TRIM_XV_SADDR)
                registerList.Add(Sequoia.XV_SADDR_OVERRIDE)
                If WriteRegisterList(groupIndex, deviceIndex, registerList) = 0 Then
                    ' Worked example: a device XV_SADDR of 0x48 on SADDR_BASE 0x40 with decode
                    ' select 0 gives multiplier (0x48 - 0x40) / 2 = 4. With staged decode select 1
                    ' and staged SADDR_BASE 0x50 (trim not used), the address is 4 + 0x50 = 0x54;
                    ' with staged decode select 0 it is 8 + 0x50 = 0x58.
                    If DRSVal = 0 Then
                        multiplier = multiplier * 2
                    End If
                    If USE_TRIM_XV_SADDR_Val = 1 Then
                        slaveAddress = multiplier + XV_SADDR_BASE_TRIM_Val
                    Else
                        slaveAddress = multiplier + SADDR_BASE_Val
                    End If
                    Board.Group(groupIndex).Device(deviceIndex).i2cAddress = slaveAddress
                Else
                    Return False
                End If
            End If
        Else
            ' Device not in override mode but staged override set: the staged driver address is
            ' written and becomes the stored address once the write reports 0.
            If XV_SADDR_OVERRIDE_Val = 1 Then

                'Write new value for Driver slave address
                UpdateRegisterValue(groupIndex, deviceIndex, Sequoia.NVM_PMB_SADDR, DriverSlaveAddress)
                UpdateRegisterValue(groupIndex, deviceIndex, Sequoia.XV_SADDR_OVERRIDE, XV_SADDR_OVERRIDE_Val)
                If WriteRegister(groupIndex, deviceIndex, Sequoia.NVM_PMB_SADDR) = 0 Then
                    Board.Group(groupIndex).Device(deviceIndex).i2cAddress = DriverSlaveAddress
                Else
                    Return False
                End If
            Else
                ' Same guard as in the override branch: a decode-select change with staged XV_MODE
                ' 2 returns False before any write.
                If DRSVal <> XV_DECODE_SEL And XV_MODE_Val = 2 Then
                    Return False
                End If
                ' Same multiplier derivation as in the override branch, from the values the device
                ' reported.
                If XV_DECODE_SEL = 0 Then
                    If USE_TRIM_XV_SADDR = 1 Then
                        multiplier = (XV_SADDR - XV_SADDR_BASE_TRIM_Val) / 2
                    Else
                        multiplier = (XV_SADDR - SADDR_BASE) / 2
                    End If
                Else
                    If USE_TRIM_XV_SADDR = 1 Then
                        multiplier = XV_SADDR - XV_SADDR_BASE_TRIM_Val
                    Else
                        multiplier = XV_SADDR - SADDR_BASE
                    End If
                End If

                'Write new value for the device's slave address
                UpdateRegisterValue(groupIndex, deviceIndex, Sequoia.SADDR_BASE, SADDR_BASE_Val)
                ' Without override, the staged values are written one register at a time and the
                ' address is recomputed after each write. SADDR_BASE goes first: with the device
                ' using the trim base the address stays XV_SADDR; otherwise it moves by the base
                ' change, so XV_SADDR 0x48 on base 0x40 with a staged base of 0x50 becomes 0x58.
                If WriteRegister(groupIndex, deviceIndex, Sequoia.SADDR_BASE) = 0 Then
                    If USE_TRIM_XV_SADDR = 1 Then
                        slaveAddress = XV_SADDR
                    Else
                        slaveAddress = XV_SADDR - SADDR_BASE + SADDR_BASE_Val
                    End If
                Else
                    Return False
                End If
                ' Stored after each step, so i2cAddress follows the address computed for the write
                ' just made before the next register is sent.
                Board.Group(groupIndex).Device(deviceIndex).i2cAddress = slaveAddress

                'Write the ending bit
                UpdateRegisterValue(groupIndex, deviceIndex, Sequoia.USE_TRIM_XV_SADDR, USE_TRIM_XV_SADDR_Val)
                If WriteRegister(groupIndex, deviceIndex, Sequoia.USE_TRIM_XV_SADDR) = 0 Then
                    ' Once the staged USE_TRIM_XV_SADDR is in place, the address is the offset on
                    ' the selected base, still doubled while the device's decode select is 0. The
                    ' staged decode select applies only after XV_DECODE_SEL is written.
                    If USE_TRIM_XV_SADDR_Val = 1 Then
                        slaveAddress = multiplier + XV_SADDR_BASE_TRIM_Val
                    Else
                        slaveAddress = multiplier + SADDR_BASE_Val
                    End If
                    If XV_DECODE_SEL = 0 Then
                        slaveAddress = slaveAddress + multiplier
                    End If
                Else
                    Return False
                End If
                Board.Group(groupIndex).Device(deviceIndex).i2cAddress = slaveAddress
                ' The last step writes the staged decode select. The address then takes the same
                ' form as in the override branch: the multiplier is doubled only for a staged
                ' decode select of 0 and added to the staged base choice.
                UpdateRegisterValue(groupIndex, deviceIndex, Sequoia.XV_DECODE_SEL, DRSVal)
                If WriteRegister(groupIndex, deviceIndex, Sequoia.XV_DECODE_SEL) = 0 Then
                    ' With multiplier 4, trim not used and staged SADDR_BASE 0x50, a staged decode
                    ' select of 0 gives 0x58 and a value of 1 gives 0x54.
                    If DRSVal = 0 Then
                        multiplier = multiplier * 2
                    End If
                    If USE_TRIM_XV_SADDR_Val = 1 Then
                        slaveAddress = multiplier + XV_SADDR_BASE_TRIM_Val
                    Else
                        slaveAddress = multiplier + SADDR_BASE_Val
                    End If
                Else
                    Return False
                End If
                Board.Group(groupIndex).Device(deviceIndex).i2cAddress = slaveAddress

            End If

        End If
        ' Reached only after every write on the chosen path reported 0.
        Return True
    End Function

    ''' <summary>
    ''' Reads every device on the board. The DoEvents loop keeps the window responsive while another
    ''' USB transfer finishes, and the timer stays stopped until all ReadSequoia calls have
    ''' returned. ReadSequoia reports no result, so this loop visits every device in turn.
    ''' </summary>
    Public Sub ReadSequoiaDevices()
        While UsbBusy
            Application.DoEvents()
        End While

        StopUsbTimer()
        Dim d As Integer
        For g As Integer = 0 To Board.Group.Count - 1
            For d = 0 To Board.Group(g).NumberOfDevices - 1
                ReadSequoia(g, d)
            Next
        Next

        StartUsbTimer()
    End Sub

    ''' <summary>
    ''' Reads the device's register pages in five ReadBufferList batches rather than one list. Each
    ''' page's range ends with addresses 0xFC-0xFD of that page, except that page 7 gets them only
    ''' after its upper part. The batches hold 180, 212, 152, 148 and 174 entries, with page 7 split
    ''' across the third (0x01-0x1E) and fourth (0x80-0xE0). Only the last batch receives
    ''' writePassword, and each batch is issued regardless of the previous one's result.
    ''' </summary>
    Public Sub ReadSequoia(groupIndex As Integer, deviceIndex As Integer, Optional writePassword As Boolean = False)
        Dim buffer As BufferClass
        Dim bufferList As New List(Of BufferClass)

        bufferList.Clear()
        For i = 1 To &H58
            buffer = New BufferClass
            buffer.PageIndex = 0
            buffer.Address = i
            ' Each PageBuffer entry is split into its first two characters (high byte) and its
            ' next two (low byte). The "&H" prefix makes Visual Basic's string-to-number
            ' conversion read them as hexadecimal, so "1A2B" gives 0x1A and 0x2B. An entry shorter
            ' than four characters makes Substring throw.
            buffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, i).Substring(0, 2)
            buffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, i).Substring(2, 2)
            bufferList.Add(buffer)
        Next

        For i = &HFC To &HFD
            buffer = New BufferClass
            buffer.PageIndex = 0
            buffer.Address = i
            buffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, i).Substring(0, 2)
            buffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, i).Substring(2, 2)
            bufferList.Add(buffer)
        Next

        For i = &H1 To &H58
            buffer = New BufferClass
            buffer.PageIndex = 1
            buffer.Address = i
            buffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H1, i).Substring(0, 2)
            buffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H1, i).Substring(2, 2)
            bufferList.Add(buffer)
        Next

        For i = &HFC To &HFD
            buffer = New BufferClass
            buffer.PageIndex = 1
            buffer.Address = i
            buffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, i).Substring(0, 2)
            buffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, i).Substring(2, 2)
            bufferList.Add(buffer)
        Next

        ' First batch: pages 0 and 1, 0x01-0x58 each, with their 0xFC-0xFD entries.
        ReadBufferList(groupIndex, deviceIndex, bufferList, True)

        bufferList.Clear()
        For i = &H1 To &H5E
            buffer = New BufferClass
            buffer.PageIndex = 2
            buffer.Address = i
            buffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(0, 2)
            buffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(2, 2)
            bufferList.Add(buffer)
        Next

        For i = &HFC To &HFD
            buffer = New BufferClass
            buffer.PageIndex = 2
            buffer.Address = i
            buffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, i).Substring(0, 2)
            buffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, i).Substring(2, 2)
            bufferList.Add(buffer)
        Next

        For i = &H1 To &H38
            buffer = New BufferClass
            buffer.PageIndex = 3
            buffer.Address = i
            buffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(0, 2)
            buffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(2, 2)
            bufferList.Add(buffer)
        Next

        For i = &HFC To &HFD
            buffer = New BufferClass
            buffer.PageIndex = 3
            buffer.Address = i
            buffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, i).Substring(0, 2)
            buffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, i).Substring(2, 2)
            bufferList.Add(buffer)
        Next

        For i = &H1 To &H38
            buffer = New BufferClass
            buffer.PageIndex = 4
            buffer.Address = i
            buffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(0, 2)
            buffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(2, 2)
            bufferList.Add(buffer)
        Next

        For i = &HFC To &HFD
            buffer = New BufferClass
            buffer.PageIndex = 4
            buffer.Address = i
            buffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, i).Substring(0, 2)
            buffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, i).Substring(2, 2)
            bufferList.Add(buffer)
        Next

        ' Second batch: page 2 (0x01-0x5E) and pages 3 and 4 (0x01-0x38 each).
        ReadBufferList(groupIndex, deviceIndex, bufferList, True)

        bufferList.Clear()
        For i = &H1 To &H48
            buffer = New BufferClass
            buffer.PageIndex = 5
            buffer.Address = i
            buffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(0, 2)
            buffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(2, 2)
            bufferList.Add(buffer)
        Next

        For i = &HFC To &HFD
            buffer = New BufferClass
            buffer.PageIndex = 5
            buffer.Address = i
            buffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, i).Substring(0, 2)
            buffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, i).Substring(2, 2)
            bufferList.Add(buffer)
        Next

        For i = &H1 To &H2E
            buffer = New BufferClass
            buffer.PageIndex = 6
            buffer.Address = i
            buffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(0, 2)
            buffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(2, 2)
            bufferList.Add(buffer)
        Next

        For i = &HFC To &HFD
            buffer = New BufferClass
            buffer.PageIndex = 6
            buffer.Address = i
            buffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, i).Substring(0, 2)
            buffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, i).Substring(2, 2)
            bufferList.Add(buffer)
        Next

        For i = &H1 To &H1E
            buffer = New BufferClass
            buffer.PageIndex = 7
            buffer.Address = i
            buffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(0, 2)
            buffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(2, 2)
            bufferList.Add(buffer)
        Next

        ' Third batch: pages 5 and 6 and the lower range of page 7.
        ReadBufferList(groupIndex, deviceIndex, bufferList, True)

        bufferList.Clear()
        For i = &H80 To &HE0
            buffer = New BufferClass
            buffer.PageIndex = 7
            buffer.Address = i
            buffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(0, 2)
            buffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(2, 2)
            bufferList.Add(buffer)
        Next

        For i = &HFC To &HFD
            buffer = New BufferClass
            buffer.PageIndex = 7
            buffer.Address = i
            buffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, i).Substring(0, 2)
            buffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, i).Substring(2, 2)
            bufferList.Add(buffer)
        Next

        For i = &H1 To &H2F
            buffer = New BufferClass
            buffer.PageIndex = 8
            buffer.Address = i
            buffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(0, 2)
            buffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(2, 2)
            bufferList.Add(buffer)
        Next

        For i = &HFC To &HFD
            buffer = New BufferClass
            buffer.PageIndex = 8
            buffer.Address = i
            buffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, i).Substring(0, 2)
            buffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, i).Substring(2, 2)
            bufferList.Add(buffer)
        Next

        ' Fourth batch: the upper range of page 7 and page 8.
        ReadBufferList(groupIndex, deviceIndex, bufferList, True)

        bufferList.Clear()
        For i = &H1 To &H2F
            buffer = New BufferClass
            buffer.PageIndex = 9
            buffer.Address = i
            buffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(0, 2)
            buffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(2, 2)
            bufferList.Add(buffer)
        Next

        For i = &HFC To &HFD
            buffer = New BufferClass
            buffer.PageIndex = 9
            buffer.Address = i
            buffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, i).Substring(0, 2)
            buffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, i).Substring(2, 2)
            bufferList.Add(buffer)
        Next

        For i = &H1 To &H6A
            buffer = New BufferClass
            buffer.PageIndex = 10
            buffer.Address = i
            buffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(0, 2)
            buffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(2, 2)
            bufferList.Add(buffer)
        Next

        For i = &HFC To &HFD
            buffer = New BufferClass
            buffer.PageIndex = 10
            buffer.Address = i
            buffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, i).Substring(0, 2)
            buffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, i).Substring(2, 2)
            bufferList.Add(buffer)
        Next

        For i = &H1 To &HF
            buffer = New BufferClass
            buffer.PageIndex = 11
            buffer.Address = i
            buffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(0, 2)
            buffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(2, 2)
            bufferList.Add(buffer)
        Next

        For i = &HFC To &HFD
            buffer = New BufferClass
            buffer.PageIndex = 11
            buffer.Address = i
            buffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, i).Substring(0, 2)
            buffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, i).Substring(2, 2)
            bufferList.Add(buffer)
        Next
        ' Fifth batch: pages 9 to 11. It is the only batch passed writePassword.
        ReadBufferList(groupIndex, deviceIndex, bufferList, True, writePassword)
    End Sub

    ''' <summary>
    ''' Writes every device on the board under the same UsbBusy wait and timer stop as
    ''' ReadSequoiaDevices. The error codes from WriteSequoia are not collected, so each device is
    ''' attempted in turn.
    ''' </summary>
    Public Sub WriteSequoiaDevices()
        While UsbBusy
            Application.DoEvents()
        End While
        StopUsbTimer()
        Dim d As Integer
        For g As Integer = 0 To Board.Group.Count - 1
            For d = 0 To Board.Group(g).NumberOfDevices - 1
                WriteSequoia(g, d)
            Next
        Next

        StartUsbTimer()
    End Sub

    ''' <summary>
    ''' Sends the device's page 0-2 configuration in two WriteBufferList batches. It returns the
    ''' first nonzero error code, or else the second batch's code (0 on success). Page 5 address
    ''' 0x2F is written first in the first batch with a value derived from i2cAddress, and last in
    ''' the second batch with 0, so the configuration writes sit between those two.
    ''' </summary>
    Public Function WriteSequoia(groupIndex As Integer, deviceIndex As Integer, Optional writePassword As Boolean = False) As Integer
        Dim buffer As BufferClass
        Dim errorCode As Integer
        Dim bufferList As New List(Of BufferClass)
        ' i2cAddress must fit in a Byte (0-255) for this conversion; a larger value raises an
        ' OverflowException under default overflow checking.
        Dim slaveAddress As Byte = Board.Group(groupIndex).Device(deviceIndex).i2cAddress
        Dim i As Integer

        buffer = New BufferClass
        buffer.PageIndex = 5
        buffer.Address = &H2F
        buffer.HighByte = 0
        ' The 7-bit address is shifted left one place with bit 0 set: address 0x40 gives 0x81. The
        ' arithmetic is done in Integer, so 0x7F gives 0xFF without overflow.
        buffer.LowByte = slaveAddress * 2 + 1
        bufferList.Add(buffer)

        ' Write Trim + Sequoia configuration registers
        For i = &H1 To &H58
            buffer = New BufferClass
            buffer.PageIndex = 0
            buffer.Address = i
            ' Same two-character hex split as in ReadSequoia, here taking page 0 and then page 1
            ' entries from their own PageBuffer rows.
            buffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, i).Substring(0, 2)
            buffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, i).Substring(2, 2)
            bufferList.Add(buffer)
        Next
        For i = &H1 To &H58
            buffer = New BufferClass
            buffer.PageIndex = 1
            buffer.Address = i
            buffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(1, i).Substring(0, 2)
            buffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(1, i).Substring(2, 2)
            bufferList.Add(buffer)
        Next


        ' The first batch holds the leading page 5 entry and pages 0 and 1 at 0x01-0x58 each, 177
        ' buffers in all.
        errorCode = WriteBufferList(groupIndex, deviceIndex, bufferList, True, writePassword)

        ' The Integer is used as a condition, so any nonzero code counts as failure and returns
        ' before the page 2 batch and before 0x2F is reset to 0.
        If errorCode Then
            Return errorCode
        End If

        bufferList.Clear()
        ' Write ALRT configuration registers
        For i = &H1 To &H5E
            buffer = New BufferClass
            buffer.PageIndex = 2
            buffer.Address = i
            buffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, i).Substring(0, 2)
            buffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, i).Substring(2, 2)
            bufferList.Add(buffer)
        Next

        ' This closing entry of the second batch comes after the 94 page 2 registers and clears
        ' the page 5 register written at the start.
        buffer = New BufferClass
        buffer.PageIndex = 5
        buffer.Address = &H2F
        buffer.HighByte = 0
        buffer.LowByte = 0
        bufferList.Add(buffer)

        errorCode = WriteBufferList(groupIndex, deviceIndex, bufferList, True, writePassword)

        Return errorCode

    End Function

    ''' <summary>
    ''' Averages the APC readings of the active channels of loop 0 or 1 for the selected device and
    ''' scales the result. The channel count is the loop's NPH_MAX register. Loop 0 sums from CH1
    ''' upward; loop 1 sums from CH8 downward for loop modes 0, 2, 4 and 5, and from CH5 downward
    ''' for modes 3 and 7. Other modes or loop numbers leave the sum at 0.
    ''' </summary>
    Public Function SequoiaCalculateAPC(ByVal LoopNumber As Integer) As Single
        'Information get from "APC and DCR calculation" document.
        Dim Numerator As Integer = 0
        Dim Denominator As Integer
        Dim LpMode As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LOOP_MODE)
        Dim encoding As Single

        Select Case LoopNumber
            Case 0
                Dim temp As New List(Of RegisterClass) From {Sequoia.CH1_APC, Sequoia.CH2_APC, Sequoia.CH3_APC, Sequoia.CH4_APC, _
                                                               Sequoia.CH5_APC, Sequoia.CH6_APC, Sequoia.CH7_APC, Sequoia.CH8_APC}

                Denominator = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX)
                ' NPH_MAX above 8 indexes past the eight-entry list and throws
                ' ArgumentOutOfRangeException; an NPH_MAX of 0 skips the loop.
                For i = 0 To Denominator - 1
                    Numerator += GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, temp(i))
                Next

            Case 1
                Dim temp As New List(Of RegisterClass) From {Sequoia.CH1_APC, Sequoia.CH2_APC, Sequoia.CH3_APC, Sequoia.CH4_APC, _
                                                               Sequoia.CH5_APC, Sequoia.CH6_APC, Sequoia.CH7_APC, Sequoia.CH8_APC}

                Denominator = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX)
                If (LpMode = 2) Or (LpMode = 5) Or (LpMode = 0) Or (LpMode = 4) Then
                    For i = 0 To Denominator - 1
                        ' For loop 1 with NPH_MAX 2 in mode 2, CH8 and CH7 are summed; in mode 3,
                        ' CH5 and CH4 are summed. Mode 3 or 7 with NPH_MAX above 5 reaches index
                        ' -1 and throws.
                        Numerator += GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, temp(7 - i))
                    Next
                ElseIf (LpMode = 7) Or (LpMode = 3) Then
                    For i = 0 To Denominator - 1
                        Numerator += GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, temp(4 - i))
                    Next
                Else
                    Numerator = 0
                End If
        End Select

        ' A zero sum (no channels, an unsupported mode, or all readings 0) gives encoding 1
        ' instead of dividing, which also avoids 0 / 0 when NPH_MAX is 0. Example: CH1 100 and CH2
        ' 104 with LP0_NPH_MAX 2 give encoding 102 and a result of 0.19921875.
        If Numerator = 0 Then
            encoding = 1
        Else
            encoding = Numerator / Denominator
        End If

        'Calculate the Average by VREF=1.024, AVSENSE_BASE = 2.5K, VSENSE_GAIN=1, CS_GAIN=1.778, LP0_RCS=1K, AVG_OCP_SCALE=1
        'Then APC=0.001953125*enconding
        Return 0.001953125 * encoding

    End Function

    ''' <summary>
    ''' Maps a phase count of 1 to 8 to the matching dictPhaseNFsw table and looks up osRate there.
    ''' Any exception from the lookup, such as an osRate with no entry, yields 0, as does a phase
    ''' count outside 1-8, so callers get 0 rather than an error.
    ''' </summary>
    Public Function SequoiaFsw(ByVal numberOfPhases As Integer, ByVal osRate As Integer) As Integer
        Dim FSW As Integer = 0
        Select Case numberOfPhases
            Case 1
                Try
                    FSW = dictPhase1Fsw(osRate)
                Catch ex As Exception
                    FSW = 0
                End Try

            Case 2
                Try
                    FSW = dictPhase2Fsw(osRate)
                Catch ex As Exception
                    FSW = 0
                End Try

            Case 3
                Try
                    FSW = dictPhase3Fsw(osRate)
                Catch ex As Exception
                    FSW = 0
                End Try

            Case 4
                Try
                    FSW = dictPhase4Fsw(osRate)
                Catch ex As Exception
                    FSW = 0
                End Try
            Case 5
                Try
                    FSW = dictPhase5Fsw(osRate)
                Catch ex As Exception
                    FSW = 0
                End Try
            Case 6
                Try
                    FSW = dictPhase6Fsw(osRate)
                Catch ex As Exception
                    FSW = 0
                End Try
            Case 7
                Try
                    FSW = dictPhase7Fsw(osRate)
                Catch ex As Exception
                    FSW = 0
                End Try
            Case 8
                Try
                    FSW = dictPhase8Fsw(osRate)
                Catch ex As Exception
                    FSW = 0
                End Try
            Case Else
                FSW = 0

        End Select
        Return FSW

    End Function

    ''' <summary>
    ''' Converts a raw register value into display text for the selected device, choosing a formula
    ''' by the register.Register name. Names with no special case fall back to value * Delta +
    ''' Offset followed by Unit. The loop parameters are read for the selected device on every call,
    ''' before the name is checked, and a Nothing register returns an empty string.
    ''' </summary>
    Public Function SequoiaRegisterDecoder(register As RegisterClass, value As Integer) As String
        Dim temp As String

        Dim LP0_KFP_SLOW_INDEX As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_KFP_SLOW_INDEX)
        Dim LP1_KFP_SLOW_INDEX As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_KFP_SLOW_INDEX)
        Dim LP0_FAST_NUM_AVG As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_FAST_NUM_AVG)
        Dim LP1_FAST_NUM_AVG As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_FAST_NUM_AVG)
        Dim FAST_NUM_AVG As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAST_NUM_AVG)

        Dim LP0_NPH_MAX As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX)
        Dim LP1_NPH_MAX As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX)
        Dim LP0_OSRATE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_OSRATE)
        Dim LP1_OSRATE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_OSRATE)

        If register Is Nothing Then
            temp = ""
        Else
            Select Case register.Register
                Case "lp0_kfp_slow_index"
                    ' The loop switching frequency is 50000 / (NPH_MAX * OSRATE). "/" divides as
                    ' Double, so a zero phase count or OSRATE gives Infinity rather than an
                    ' exception.
                    Dim fsw As Single = 50000 / (LP0_NPH_MAX * LP0_OSRATE)
                    Dim kfp As Single
                    ' The value packs an exponent in bits 2-4 and a two-bit mantissa in bits 0-1.
                    ' Exponent 0 gives mantissa / 1024; otherwise kfp is (4 + mantissa) * 2^(exp -
                    ' 1) / 1024. Value 13 has exponent 3 and mantissa 1, so kfp = 5 * 4 / 1024 =
                    ' 0.01953125.
                    If ((value \ 4) And (7)) = 0 Then
                        kfp = (value And (3)) / 1024
                    Else
                        Dim exp As Integer = (value \ 4) And (7)
                        kfp = ((4 + (value Mod 4)) * (2 ^ (exp - 1))) / 1024
                    End If
                    ' The corner frequency is fsw / 2π times the arccosine of (4a - a² - 1) /
                    ' (2a), with a = 1 - kfp. With kfp 0.01953125 and fsw 2500 (NPH_MAX 4, OSRATE
                    ' 5), the ratio is about 0.99981 and the arccosine about 0.0197, giving
                    ' roughly 7.85 KHz.
                    temp = Format(fsw / 6.28318 * Math.Acos((4 * (1 - kfp) - (1 - kfp) ^ 2 - 1) / (2 * (1 - kfp))), "0.0000 KHz")

                Case "lp1_kfp_slow_index"
                    Dim fsw As Single = 50000 / (LP1_NPH_MAX * LP1_OSRATE)
                    Dim kfp As Single
                    If ((value \ 4) And (7)) = 0 Then
                        kfp = (value And (3)) / 1024
                    Else
                        Dim exp As Integer = (value \ 4) And (7)
                        kfp = ((4 + (value Mod 4)) * (2 ^ (exp - 1))) / 1024
                    End If
                    ' Same kfp decoding and corner-frequency formula, using loop 1's phase count
                    ' and OSRATE.
                    temp = Format(fsw / 6.28318 * Math.Acos((4 * (1 - kfp) - (1 - kfp) ^ 2 - 1) / (2 * (1 - kfp))), "0.0000 KHz")
                Case "lp0_fast_num_avg"
                    Dim fsw As Single = 50000 / (LP0_NPH_MAX * LP0_OSRATE)
                    ' The window is 8 * 2^value switching cycles divided by fsw: value 3 with fsw
                    ' 2500 gives 64 / 2500, shown as "0.0256 ms".
                    temp = Format(8 * 2 ^ value / fsw, "0.0000 ms")

                Case "lp1_fast_num_avg"
                    Dim fsw As Single = 50000 / (LP1_NPH_MAX * LP1_OSRATE)
                    temp = Format(8 * 2 ^ value / fsw, "0.0000 ms")

                Case "fast_num_avg"
                    'calculations for this register are the same for all loops
                    temp = Format(8 * 2 ^ value / 250, "0.000 ms")

                Case "lp0_ibal_nfsw_cycle_detect"
                    ' The field counts from 2, so value 0 displays as "2 Fsw cycles".
                    temp = (value + 2).ToString & " Fsw cycles"

                Case "lp0_ki_delta_nl_pos_thr", "lp1_ki_delta_nl_pos_thr"
                    temp = (value * register.Delta + register.Offset).ToString & " mV"

                Case "lp0_ki_delta_nl_neg_thr", "lp1_ki_delta_nl_neg_thr"
                    ' Same linear scaling as the positive threshold, displayed with a leading
                    ' minus sign.
                    temp = "-" & (value * register.Delta + register.Offset).ToString & " mV"

                Case "lp0_fatr1_tmax", "lp1_fatr1_tmax", "lp0_fatr2_tmax", "lp1_fatr2_tmax"
                    ' The bits above the low nibble form the exponent and the low nibble the
                    ' mantissa; the frequency is 1000000 / ((mantissa + 16) * 40 * 2^exp). Value
                    ' 0x21 gives exponent 2 and mantissa 1, so 1000000 / (17 * 40 * 4) =
                    ' "367.647KHz".
                    Dim exp As Integer = value \ 16
                    Dim manissa As Integer = value Mod 16
                    temp = Format(1000000 / (((manissa + 16) * 40) * (2 ^ (exp))), "0.000KHz")

                Case "lp0_atrlz_ton", "lp1_atrlz_ton"
                    ' Table-coded fields: the value indexes the string array directly, so these
                    ' eight-entry tables accept 0-7 and a larger value throws
                    ' IndexOutOfRangeException.
                    Dim options As String() = New String() {"200nS", "400nS", "600nS", "900nS", "1200nS", "1600nS", "2000nS", "2600nS"}
                    temp = options(value)

                Case "lp0_atrlz_toff", "lp1_atrlz_toff"
                    Dim options As String() = New String() {"200nS", "400nS", "600nS", "900nS", "1200nS", "1600nS", "2000nS", "2600nS"}
                    temp = options(value)

                Case "lp0_atrl_hiz_imin_ph", "lp1_atrl_hiz_imin_ph"
                    Dim options As String() = New String() {"0 A", "2 A", "4 A", "6 A", "8 A", "10 A", "12 A", "15 A"}
                    temp = options(value)

                Case "lp0_atrh3_toff", "lp1_atrh3_toff"
                    Dim options As String() = New String() {"300nS", "400nS", "450nS", "500nS", "550nS", "600nS", "800nS", "1000nS"}
                    temp = options(value)

                Case "lp0_oovp_track_thr", "lp1_oovp_track_thr"
                    ' Four entries, so only values 0-3 decode.
                    Dim options As String() = New String() {"0.2V", "0.3V", "0.4V", "0.5V"}
                    temp = options(value)

                Case "lp0_oovp_fixed_thr", "lp1_oovp_fixed_thr"
                    Dim options As String() = New String() {"1.2V", "1.5V", "1.8V", "2.1V", "2.4V", "2.8V", "3.1V", "3.45V"}
                    temp = options(value)

                Case "lp0_pd_add_hyst", "lp1_pd_add_hyst"
                    Dim options As String() = New String() {"1A", "2A", "3A", "4A", "6A", "8A", "10A", "12A"}
                    temp = options(value)

                Case "lp3_pin_slow"
                    'get the bit values
                    value = value And 16383 'first mask off the MST 2 bits
                    ' After masking, a raw 0xC00A becomes 10 before Delta and Offset are applied.
                    If register.Max <> vbNullString Then
                        temp = (register.Delta * value + register.Offset) & " " & register.Unit
                    Else
                        temp = ""
                    End If

                Case "lp0_icc_max"
                    Dim maxScale As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ICC_MAX_SCALE)
                    'so by moving right we are dividing by a factor of 2x, multiplying by a factor of 2x
                    value = value * 2 ^ maxScale
                    temp = value & " " & register.Unit

                Case "lp1_icc_max"
                    Dim maxScale As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ICC_MAX_SCALE)
                    'so by moving right we are dividing by a factor of 2x, multiplying by a factor of 2x
                    value = value * 2 ^ maxScale
                    temp = value & " " & register.Unit


                Case "lp0_ton_delay", "lp1_ton_delay", "lp0_toff_delay", "lp1_toff_delay"
                    ' Same packing as kfp: the low two bits are the mantissa and bits 2-4 the
                    ' exponent, in steps of 0.2 ms. Value 9 gives (4 + 1) * 2^(2 - 1) * 0.2 = "2.0
                    ' ms". Values 0-3 are linear, so 2 gives "0.4 ms".
                    Dim multp As Integer = value And (3)
                    Dim exp As Integer = (value \ 4) And (7)
                    If value > 3 Then
                        temp = Format(0.2 * (4 + multp) * (2 ^ (exp - 1)), "0.0") & " ms"
                    Else
                        temp = Format(0.2 * multp, "0.0") & " ms"
                    End If

                Case "lp0_ncl_ilimit", "lp1_ncl_ilimit"
                    ' Same linear scaling as the default case, with a leading minus sign.
                    temp = "-" & (value * register.Delta + register.Offset).ToString & " " & register.Unit

                Case "lp0_ouvp_track_thr", "lp1_ouvp_track_thr"
                    'uses the same format as the OOVP Threshold select for the loop mode ex
                    If value = 0 Then
                        temp = "0.2 V"
                    ElseIf value = 1 Then
                        temp = "0.3 V"
                    ElseIf value = 2 Then
                        temp = "0.4 V"
                    ElseIf value = 3 Then
                        temp = "0.5 V"
                    Else
                        temp = "0 V"
                    End If

                Case Else
                    ' Signed registers are first converted by UInt2Int using the register's bit
                    ' Length, then scaled like unsigned ones.
                    If register.Signed Then
                        temp = (UInt2Int(value, register.Length) * register.Delta + register.Offset).ToString & " " & register.Unit
                    Else
                        temp = (value * register.Delta + register.Offset).ToString & " " & register.Unit
                    End If

            End Select
        End If

        Return temp
    End Function

    ''' <summary>
    ''' Collects the device's page 0 and page 1 entries 0x01-0x58 and page 2 entries 0x01-0x5E as
    ''' PageBuffer strings, 270 in all, in the order WriteSequoia sends them. For any mcfgEn other
    ''' than 2, MCFG_EN is set to mcfgEn for the collection and then set back to the value read at
    ''' entry; mcfgEn 2 leaves it untouched.
    ''' </summary>
    Public Function GenerateSequoiaChecksumArray(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, mcfgEn As Integer) As List(Of String)
        Dim DataList As New List(Of String)
        Dim tempData As String
        Dim tempPage0() As String = Nothing
        Dim tempPage1() As String = Nothing
        Dim tempPage2() As String = Nothing

        Dim tempMcfgEn As Integer = GetRegisterValue(groupIndex, deviceIndex, Sequoia.MCFG_EN)
        ' The strings are read between the two updates, so whatever UpdateRegisterValue changes in
        ' PageBuffer for MCFG_EN is part of the list.
        If mcfgEn <> 2 Then
            UpdateRegisterValue(groupIndex, deviceIndex, Sequoia.MCFG_EN, mcfgEn)
        End If

        For i = &H1 To &H58
            tempData = Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, i)
            DataList.Add(tempData)
        Next

        For i = &H1 To &H58
            tempData = Board.Group(groupIndex).Device(deviceIndex).PageBuffer(1, i)
            DataList.Add(tempData)
        Next

        For i = &H1 To &H5E
            tempData = Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, i)
            DataList.Add(tempData)
        Next

        If mcfgEn <> 2 Then
            UpdateRegisterValue(groupIndex, deviceIndex, Sequoia.MCFG_EN, tempMcfgEn)
        End If

        Return DataList

    End Function

    ''' <summary>
    ''' Fault text table in which "?" marks entries with no text. It matches SequoiaFaults2 except
    ''' at index 26, which holds the input power warning here and "?" there, and in the wording of
    ''' the PCC warning entry.
    ''' </summary>
    Public SequoiaFaults1 As String() = New String() {"Invaild register password", "?", "CRC error on trim space", _
                                                      "CRC error on config space", "?", "?", "?", "?", "No more Multi-Config Section in NVM", _
                                                      "Multi-Config selection error", "?", "VDD UVLO", "?", "?", "?", "Invaild Loop Mode Setting", _
                                                      "?", "NVM Upload Related fault", "?", "NVM Full", "?", "?", "?", "Input UVP", "Input OVP", "Input OC Waring", _
                                                      "Input Power Warning PIN_ALRT#", "Input Over Power Protection", "PI Sense level shifter out of range", _
                                                      "?", "?", "?", "VR_HOT (Temp Alert)", "Over Temperature Protection", "Inst. OCP Protection", _
                                                      "Avg OCP Protection", "Avg OCP Warning", "Ph1 P2CL", "Ph2 P2CL ", "Ph3 P2CL ", "Ph4 P2CL ", _
                                                      "Ph5 P2CL ", "Ph6 P2CL ", "Ph7 P2CL", "Ph8 P2CL", "?", "PWM_VID Frequency out of range", _
                                                      "Fixed OOVP", "Tracking OOVP", "Fixed OUVP", "Tracking OUVP", "Ph1 High Side Short", _
                                                      "Ph2 High Side Short", "Ph3 High Side Short", "Ph4 High Side Short", "Ph5 High Side Short", _
                                                      "Ph6 High Side Short", "Ph7 High Side Short", "Ph8 High Side Short", "CatFault", "?", "?", "?", _
                                                      "?", "?", "?", "?", "?", "Driver is not Ready - PWM", "Vout over Vout_Max", "Ch1 Phase Fault", _
                                                      "Ch2 Phase Fault", "Ch3 Phase Fault", "Ch4 Phase Fault", "Ch5 Phase Fault", "Ch6 Phase Fault", _
                                                      "Ch7 Phase Fault", "Ch8 Phase Fault", "Driver is not Ready - Tmon", "PWM short to GND", "PWM Open Fault", _
                                                      "Driver Fault", "Vaux UVP", "Missing Middle Driver/PowerStage", "?", "Fast OC Warning PCC)", _
                                                      "Missing Driver/PowerStage", "Open/Short Sense Protection", "?", "?", "?", "?", "?", "?", "?", "?", "?", "?"}

    ''' <summary>
    ''' Second fault text table, matching SequoiaFaults1 apart from index 26, which is "?" here, and
    ''' the PCC entry text.
    ''' </summary>
    Public SequoiaFaults2 As String() = New String() {"Invaild register password", "?", "CRC error on trim space", _
                                                      "CRC error on config space", "?", "?", "?", "?", "No more Multi-Config Section in NVM", _
                                                      "Multi-Config selection error", "?", "VDD UVLO", "?", "?", "?", "Invaild Loop Mode Setting", _
                                                      "?", "NVM Upload Related fault", "?", "NVM Full", "?", "?", "?", "Input UVP", "Input OVP", "Input OC Waring", _
                                                      "?", "Input Over Power Protection", "PI Sense level shifter out of range", _
                                                      "?", "?", "?", "VR_HOT (Temp Alert)", "Over Temperature Protection", "Inst. OCP Protection", _
                                                      "Avg OCP Protection", "Avg OCP Warning", "Ph1 P2CL", "Ph2 P2CL ", "Ph3 P2CL ", "Ph4 P2CL ", _
                                                      "Ph5 P2CL ", "Ph6 P2CL ", "Ph7 P2CL", "Ph8 P2CL", "?", "PWM_VID Frequency out of range", _
                                                      "Fixed OOVP", "Tracking OOVP", "Fixed OUVP", "Tracking OUVP", "Ph1 High Side Short", _
                                                      "Ph2 High Side Short", "Ph3 High Side Short", "Ph4 High Side Short", "Ph5 High Side Short", _
                                                      "Ph6 High Side Short", "Ph7 High Side Short", "Ph8 High Side Short", "CatFault", "?", "?", "?", _
                                                      "?", "?", "?", "?", "?", "Driver is not Ready - PWM", "Vout over Vout_Max", "Ch1 Phase Fault", _
                                                      "Ch2 Phase Fault", "Ch3 Phase Fault", "Ch4 Phase Fault", "Ch5 Phase Fault", "Ch6 Phase Fault", _
                                                      "Ch7 Phase Fault", "Ch8 Phase Fault", "Driver is not Ready - Tmon", "PWM short to GND", "PWM Open Fault", _
                                                      "Driver Fault", "Vaux UVP", "Missing Middle Driver/PowerStage", "?", "Fast OC Warning (PCC)", _
                                                      "Missing Driver/PowerStage", "Open/Short Sense Protection", "?", "?", "?", "?", "?", "?", "?", "?", "?", "?"}

    ''' <summary>
    ''' Holds 56 names: twenty PidLoopA names, the same twenty for PidLoopB, five LoopA and five
    ''' LoopB names, then the R1 and R2 names for VinSense, VauxSense and VsysSense.
    ''' </summary>
    Public SequoiaUserProperties As String() = New String() {"PidLoopAVinNormal", "PidLoopAVout", "PidLoopARL2", "PidLoopAL2", "PidLoopAExtRfb", _
                                                             "PidLoopAExtCfb", "PidLoopALbuckDCR", "PidLoopALbuck", _
                                                             "PidLoopABank1Ncap", "PidLoopABank1RC1", "PidLoopABank1C1", _
                                                             "PidLoopABank2Ncap", "PidLoopABank2RC1", "PidLoopABank2C1", _
                                                             "PidLoopABank3Ncap", "PidLoopABank3RC1", "PidLoopABank3C1", _
                                                             "PidLoopABank4Ncap", "PidLoopABank4RC1", "PidLoopABank4C1", _
                                                             "PidLoopBVinNormal", "PidLoopBVout", "PidLoopBRL2", "PidLoopBL2", "PidLoopBExtRfb", _
                                                             "PidLoopBExtCfb", "PidLoopBLbuckDCR", "PidLoopBLbuck", _
                                                             "PidLoopBBank1Ncap", "PidLoopBBank1RC1", "PidLoopBBank1C1", _
                                                             "PidLoopBBank2Ncap", "PidLoopBBank2RC1", "PidLoopBBank2C1", _
                                                             "PidLoopBBank3Ncap", "PidLoopBBank3RC1", "PidLoopBBank3C1", _
                                                             "PidLoopBBank4Ncap", "PidLoopBBank4RC1", "PidLoopBBank4C1", _
                                                             "LoopAUseRc", "LoopARb", "LoopARc", "LoopACb", "LoopAMismatch", _
                                                             "LoopBUseRc", "LoopBRb", "LoopBRc", "LoopBCb", "LoopBMismatch", _
                                                             "VinSenseR1", "VinSenseR2", "VauxSenseR1", "VauxSenseR2", "VsysSenseR1", "VsysSenseR2"}
End Module
