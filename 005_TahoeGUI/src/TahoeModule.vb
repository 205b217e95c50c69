''' <summary>
''' Drives a family of devices on the board's groups through a register model: values are staged
''' with UpdateRegisterValue or read back with GetRegisterValue, then moved with WriteRegister,
''' WriteRegisterList, ReadRegisterList, ReadBufferList and WriteBufferList. Bulk transfers are
''' built as lists of BufferClass entries, each carrying a page index, an address and two bytes cut
''' from the device's PageBuffer hex strings. TahoeConfigureI2cAddress reconciles the addressing
''' registers in the model with those read from the device and keeps each device's stored i2cAddress
''' in step with every change it makes. WriteTahoeDevices pauses the USB timer while every device is
''' written, and the module also holds lookup tables for fault text, switching frequency and user
''' property names.
''' </summary>
Module TahoeModule

    '------------------------------------------------------------------------------------------------------'
    ' Tahoe constants

    Public TahoePages() As Byte = {&H20, &H21, &H22, &H30, &H31, &H32, &H40, &H50, &H60, &H61, &H62, &H70}
    ''' <summary>
    ''' Text per position in the array; a "?" entry marks a position with no description, so a
    ''' lookup there shows a question mark rather than failing.
    ''' </summary>
    Public TahoeFaults() As String = {"?", "?", "CRC error on trim space", "CRC error on config space", "?", "?", "?", "?", "No more Multi-Config Section in EMTP", "Multi-Config selection error", "?", "Vdd UVP", "?", "?", "?", "?", "?", "EMTP Upload Related fault", "?", "EMPT Full", "?", "?", "?", "Input Off", "Input OVP", "Input OC Waring", "Pin Alert", "Input Power Fault", "?", "?", "?", "?", "VR_HOT (Temp Alert)", "Ext Temp Shutdown", "Inst. OCP Fault", "Avg OCP Fault", "Avg OCP Warning", "Ch 1 P2CL (consecutive pulse limits > 256)", "Ch 2 P2CL (consecutive pulse limits > 256)", "Ch 3 P2CL (consecutive pulse limits > 256)", "Ch 4 P2CL (consecutive pulse limits > 256)", "Ch 5 P2CL (consecutive pulse limits > 256)", "Ch 6 P2CL (consecutive pulse limits > 256)", "Ch 7 P2CL (consecutive pulse limits > 256)", "Ch 8 P2CL (consecutive pulse limits > 256)", "?", "PWM_VID Frequency out of range", "Fixed OOVP", "Tracking OOVP", "Fixed OUVP", "Tracking OUVP", "Ch1 High Side Short", "Ch2 High Side Short", "Ch3 High Side Short", "Ch4 High Side Short", "Ch5 High Side Short", "Ch6 High Side Short", "Ch7 High Side Short", "Ch8 High Side Short", "?", "?", "?", "?", "?", "?", "?", "?", "?", "Driver is not Ready - PWM", "Vout over Vout_Max", "Ch1 Phase Fault", "Ch2 Phase Fault", "Ch3 Phase Fault", "Ch4 Phase Fault", "Ch5 Phase Fault", "Ch6 Phase Fault", "Ch7 Phase Fault", "Ch8 Phase Fault", "Driver is not Ready - Imon", "PWM short to GND", "No PWM Populated", "Driver Fault", "Vaux UVP Fault", "?", "?", "?", "?", "?", "?", "?", "?", "?", "?", "?", "?", "?"}
    ''' <summary>
    ''' The Loop A names come first and the Loop B names follow in the same order, so a PidLoopA
    ''' entry and its PidLoopB counterpart sit 20 positions apart (PidLoopAVinNormal at 0,
    ''' PidLoopBVinNormal at 20); the LoopA and LoopB groups are likewise five apart.
    ''' </summary>
    Public TahoeUserProperties() As String = {"PidLoopAVinNormal", "PidLoopAVout", "PidLoopARL2", "PidLoopAL2", "PidLoopAExtRfb", "PidLoopAExtCfb", "PidLoopALbuckDCR", "PidLoopALbuck", "PidLoopABank1Ncap", "PidLoopABank1RC1", "PidLoopABank1C1", "PidLoopABank2Ncap", "PidLoopABank2RC1", "PidLoopABank2C1", "PidLoopABank3Ncap", "PidLoopABank3RC1", "PidLoopABank3C1", "PidLoopABank4Ncap", "PidLoopABank4RC1", "PidLoopABank4C1", "PidLoopBVinNormal", "PidLoopBVout", "PidLoopBRL2", "PidLoopBL2", "PidLoopBExtRfb", "PidLoopBExtCfb", "PidLoopBLbuckDCR", "PidLoopBLbuck", "PidLoopBBank1Ncap", "PidLoopBBank1RC1", "PidLoopBBank1C1", "PidLoopBBank2Ncap", "PidLoopBBank2RC1", "PidLoopBBank2C1", "PidLoopBBank3Ncap", "PidLoopBBank3RC1", "PidLoopBBank3C1", "PidLoopBBank4Ncap", "PidLoopBBank4RC1", "PidLoopBBank4C1", "LoopAUseRc", "LoopARb", "LoopARc", "LoopACb", "LoopAMismatch", "LoopBUseRc", "LoopBRb", "LoopBRc", "LoopBCb", "LoopBMismatch", "VinSenseR1", "VinSenseR2", "VauxSenseR1", "VauxSenseR2"}

    ''' <summary>
    ''' Value staged into REG_PASSWORD by both TahoeSetUserPassword overloads.
    ''' </summary>
    Public Const TAHOE_REG_PASSWORD As Integer = &H742B '  29739
    Public Const TAHOE_TRIM_PASSWORD As Integer = &HED59 '  60761
    Public Const TAHOE_NVM_PASSWORD As Integer = 2209 ' 0x08A1

    '------------------------------------------------------------------------------------------------------'

    Public Sub TahoeSetUserPassword()
        Dim deviceIndex As Integer
        ' Walks every group and every device in it, doing the same two steps as the single-device
        ' overload below.
        For groupIndex As Integer = 0 To Board.Group.Count - 1
            For deviceIndex = 0 To Board.Group(groupIndex).NumberOfDevices - 1
                ' The value is staged in the model first because WriteRegister is given only the
                ' page and address, so what it sends is whatever the model holds for that register
                ' at that moment.
                UpdateRegisterValue(groupIndex, deviceIndex, Tahoe.REG_PASSWORD, TAHOE_REG_PASSWORD)
                WriteRegister(groupIndex, deviceIndex, Tahoe.REG_PASSWORD.PageIndex, Tahoe.REG_PASSWORD.Address)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Single-device form of the loop above; the caller must pass valid group and device indexes
    ''' into Board.Group.
    ''' </summary>
    Public Sub TahoeSetUserPassword(ByVal groupIndex As Integer, ByVal deviceIndex As Integer)
        UpdateRegisterValue(groupIndex, deviceIndex, Tahoe.REG_PASSWORD, TAHOE_REG_PASSWORD)
        WriteRegister(groupIndex, deviceIndex, Tahoe.REG_PASSWORD.PageIndex, Tahoe.REG_PASSWORD.Address)
    End Sub

    ' call this function only if vdd has been applied
    Public Function TahoeConfigureI2cAddress(ByVal groupIndex As Integer, ByVal deviceIndex As Integer) As Boolean
        Dim Address As Integer
        Dim Offset As Integer
        Dim listReg As New List(Of RegisterClass)
        Dim decodeSel As Integer
        Dim nvmPmbSaddr As Integer
        Dim xvSaddrOverride As Integer
        Dim saddrBase As Integer
        Dim useTrimXvSaddrBase As Integer
        Dim xvMode As Integer

        '****************************************************************************************************
        '   Read all the values from the device
        '****************************************************************************************************
        decodeSel = GetRegisterValue(groupIndex, deviceIndex, Tahoe.XV_DECODE_SEL)
        ' These reads, like decodeSel just above, run before ReadRegisterList, so they hold the
        ' values the register model had on entry; they are the target values that the branches
        ' below write back to the device.
        nvmPmbSaddr = GetRegisterValue(groupIndex, deviceIndex, Tahoe.NVM_PMB_SADDR)
        xvSaddrOverride = GetRegisterValue(groupIndex, deviceIndex, Tahoe.XV_SADDR_OVERRIDE)
        saddrBase = GetRegisterValue(groupIndex, deviceIndex, Tahoe.SADDR_BASE)
        useTrimXvSaddrBase = GetRegisterValue(groupIndex, deviceIndex, Tahoe.USE_TRIM_XV_SADDR)
        xvMode = GetRegisterValue(groupIndex, deviceIndex, Tahoe.XV_MODE)

        ' The trim base and the names ending in 1 are filled only after the device read, so they
        ' describe the addressing the device is using now, while the earlier set describes the
        ' addressing it should end up with.
        Dim xvSaddrBaseTrim As Integer
        Dim xvDecodeSel As Integer
        Dim xvSaddr As Integer
        Dim saddrBase1 As Integer
        Dim xvSaddrOverride1 As Integer
        Dim useTrimXvSaddrBase1 As Integer

        '****************************************************************************************************
        '   Set up the offset
        '****************************************************************************************************
        listReg.Clear()
        ' XV_SADDR_BASE_TRIM and XV_SADDR are read here but never written; they only feed the
        ' offset and address arithmetic below.
        listReg.Add(Tahoe.XV_SADDR_BASE_TRIM)
        listReg.Add(Tahoe.XV_DECODE_SEL)
        listReg.Add(Tahoe.NVM_PMB_SADDR)
        listReg.Add(Tahoe.XV_SADDR)
        listReg.Add(Tahoe.SADDR_BASE)
        listReg.Add(Tahoe.XV_SADDR_OVERRIDE)
        listReg.Add(Tahoe.USE_TRIM_XV_SADDR)

        ' A nonzero result from the read ends the function with False before anything has been
        ' written to the device.
        If ReadRegisterList(groupIndex, deviceIndex, listReg) <> 0 Then
            TahoeConfigureI2cAddress = False
            Exit Function
        End If

        xvSaddrBaseTrim = GetRegisterValue(groupIndex, deviceIndex, Tahoe.XV_SADDR_BASE_TRIM)
        xvDecodeSel = GetRegisterValue(groupIndex, deviceIndex, Tahoe.XV_DECODE_SEL)
        xvSaddr = GetRegisterValue(groupIndex, deviceIndex, Tahoe.XV_SADDR)
        saddrBase1 = GetRegisterValue(groupIndex, deviceIndex, Tahoe.SADDR_BASE)
        xvSaddrOverride1 = GetRegisterValue(groupIndex, deviceIndex, Tahoe.XV_SADDR_OVERRIDE)
        useTrimXvSaddrBase1 = GetRegisterValue(groupIndex, deviceIndex, Tahoe.USE_TRIM_XV_SADDR)

        ' The same list is reused for the writes, so the seven registers just read must be removed
        ' first or they would be written back too.
        listReg.Clear()

        '****************************************************************************************************
        '   Program the i2c offset to know the different between the PMBs address and the XV address
        '****************************************************************************************************
        If xvSaddrOverride1 = 1 Then
            ' The device currently has the override set. If the target keeps it set, only
            ' NVM_PMB_SADDR is written and, on success, it becomes the stored address and the
            ' function returns True at once.
            If xvSaddrOverride = 1 Then
                UpdateRegisterValue(groupIndex, deviceIndex, Tahoe.NVM_PMB_SADDR, nvmPmbSaddr)
                listReg.Add(Tahoe.NVM_PMB_SADDR)

                If WriteRegisterList(groupIndex, deviceIndex, listReg) = 0 Then
                    Board.Group(groupIndex).Device(deviceIndex).i2cAddress = nvmPmbSaddr
                    TahoeConfigureI2cAddress = True
                    Exit Function
                Else
                    TahoeConfigureI2cAddress = False
                    Exit Function
                End If
            ElseIf (decodeSel <> xvDecodeSel) And (xvMode = 2) Then
                ' Changing the decode select while XV_MODE reads 2 is refused: False is returned
                ' and no register has been written.
                TahoeConfigureI2cAddress = False
                Exit Function
            End If

            ' The offset is the device's present XV address measured from whichever base it uses
            ' now, halved when the present decode select is 0. Example: XV_SADDR 0x48 over a base
            ' of 0x40 gives 8, halved to 4. The / operator yields a Double that is rounded to the
            ' nearest even whole number when stored, so an odd distance of 5 gives 2.
            If xvDecodeSel = 0 Then
                If useTrimXvSaddrBase1 = 1 Then
                    Offset = (xvSaddr - xvSaddrBaseTrim) / 2

                Else
                    Offset = (xvSaddr - saddrBase1) / 2
                End If
            Else
                If useTrimXvSaddrBase1 = 1 Then
                    Offset = (xvSaddr - xvSaddrBaseTrim)

                Else
                    Offset = (xvSaddr - saddrBase1)
                End If
            End If

            ' In this branch all four target values are staged and sent as one list write, and the
            ' address is worked out only after that write succeeds.
            UpdateRegisterValue(groupIndex, deviceIndex, Tahoe.XV_DECODE_SEL, decodeSel)
            UpdateRegisterValue(groupIndex, deviceIndex, Tahoe.SADDR_BASE, saddrBase)
            UpdateRegisterValue(groupIndex, deviceIndex, Tahoe.USE_TRIM_XV_SADDR, useTrimXvSaddrBase)
            UpdateRegisterValue(groupIndex, deviceIndex, Tahoe.XV_SADDR_OVERRIDE, xvSaddrOverride)

            listReg.Add(Tahoe.XV_DECODE_SEL)
            listReg.Add(Tahoe.SADDR_BASE)
            listReg.Add(Tahoe.USE_TRIM_XV_SADDR)
            listReg.Add(Tahoe.XV_SADDR_OVERRIDE)

            ' The halved offset is doubled again only when the new decode select is 0, then added
            ' to the new base. Continuing the example with a target SADDR_BASE of 0x50, decode
            ' select 0 and no trim base: 4 * 2 + 0x50 = 0x58.
            If WriteRegisterList(groupIndex, deviceIndex, listReg) = 0 Then
                If decodeSel = 0 Then Offset = Offset * 2

                If useTrimXvSaddrBase = 1 Then
                    Address = Offset + xvSaddrBaseTrim

                Else
                    Address = Offset + saddrBase
                End If

                Board.Group(groupIndex).Device(deviceIndex).i2cAddress = Address
            Else
                TahoeConfigureI2cAddress = False
                Exit Function
            End If
        Else
            ' The device's override is clear. If the target sets it, NVM_PMB_SADDR is written on
            ' its own and, on success, becomes the stored address.
            If xvSaddrOverride = 1 Then
                ' Set the PMBs address to the NVM address
                UpdateRegisterValue(groupIndex, deviceIndex, Tahoe.NVM_PMB_SADDR, nvmPmbSaddr)
                UpdateRegisterValue(groupIndex, deviceIndex, Tahoe.XV_SADDR_OVERRIDE, xvSaddrOverride)

                If WriteRegister(groupIndex, deviceIndex, Tahoe.NVM_PMB_SADDR) = 0 Then
                    Board.Group(groupIndex).Device(deviceIndex).i2cAddress = nvmPmbSaddr
                    TahoeConfigureI2cAddress = True
                    Exit Function
                Else
                    TahoeConfigureI2cAddress = False
                    Exit Function

                End If
            ElseIf (decodeSel <> xvDecodeSel) And (xvMode = 2) Then
                TahoeConfigureI2cAddress = False
                Exit Function
            End If

            ' Same offset rule as the override branch, taken from the device's present decode
            ' select and base.
            If xvDecodeSel = 0 Then
                If useTrimXvSaddrBase1 = 1 Then
                    Offset = (xvSaddr - xvSaddrBaseTrim) / 2

                Else
                    Offset = (xvSaddr - saddrBase1) / 2
                End If
            Else
                If useTrimXvSaddrBase1 = 1 Then
                    Offset = (xvSaddr - xvSaddrBaseTrim)

                Else
                    Offset = (xvSaddr - saddrBase1)
                End If
            End If
            ' From here the registers go out one at a time in a fixed order (SADDR_BASE, then
            ' USE_TRIM_XV_SADDR, then XV_DECODE_SEL), and i2cAddress is recomputed after each one,
            ' so the board model holds the address for each intermediate state before the next
            ' write is issued. A failed write returns False with the earlier writes already
            ' applied.
            UpdateRegisterValue(groupIndex, deviceIndex, Tahoe.SADDR_BASE, saddrBase)
            If WriteRegister(groupIndex, deviceIndex, Tahoe.SADDR_BASE) = 0 Then

                'I2CAddress:=SaddrBase - (XV_SADDR_BASE - XV_SADDR)
                If useTrimXvSaddrBase1 = 1 Then
                    ' While the device uses the trim base, SADDR_BASE does not enter the address,
                    ' so XV_SADDR stands; otherwise the address moves with the base, e.g. 0x48 -
                    ' 0x40 + 0x50 = 0x58.
                    Address = xvSaddr

                Else
                    Address = xvSaddr - saddrBase1 + saddrBase
                End If
            Else
                TahoeConfigureI2cAddress = False
                Exit Function
            End If
            Board.Group(groupIndex).Device(deviceIndex).i2cAddress = Address

            ' Second step: once the trim-base selector is written, the address is rebuilt from the
            ' offset and whichever base the target selector picks.
            UpdateRegisterValue(groupIndex, deviceIndex, Tahoe.USE_TRIM_XV_SADDR, useTrimXvSaddrBase)
            If WriteRegister(groupIndex, deviceIndex, Tahoe.USE_TRIM_XV_SADDR) = 0 Then
                ' XV_DECODE_SEL is not written yet, so the read-back decode select still doubles
                ' the offset.
                If useTrimXvSaddrBase = 1 Then
                    Address = If(xvDecodeSel = 0, Offset * 2, Offset) + xvSaddrBaseTrim

                Else
                    Address = If(xvDecodeSel = 0, Offset * 2, Offset) + saddrBase
                End If
            Else
                TahoeConfigureI2cAddress = False
                Exit Function
            End If
            Board.Group(groupIndex).Device(deviceIndex).i2cAddress = Address

            ' Last step: with the decode select written, the offset is doubled only if the new
            ' select is 0 and then added to the target base, giving the final address.
            UpdateRegisterValue(groupIndex, deviceIndex, Tahoe.XV_DECODE_SEL, decodeSel)
            If WriteRegister(groupIndex, deviceIndex, Tahoe.XV_DECODE_SEL) = 0 Then
                If decodeSel = 0 Then Offset = Offset * 2

                If useTrimXvSaddrBase = 1 Then
                    Address = Offset + xvSaddrBaseTrim
                Else
                    Address = Offset + saddrBase
                End If
            Else
                TahoeConfigureI2cAddress = False
                Exit Function
            End If
            Board.Group(groupIndex).Device(deviceIndex).i2cAddress = Address
        End If

        ' Reached when every write on the offset path succeeded; the other successful paths have
        ' already returned True.
        TahoeConfigureI2cAddress = True
    End Function

    ''' <summary>
    ''' Refreshes the device's register pages from hardware in three ReadBufferList batches. Each
    ''' entry names a page index and address and carries bytes cut from a PageBuffer string; the
    ''' last argument passes writePassword only on the final batch.
    ''' </summary>
    Public Sub ReadTahoe(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, Optional ByVal writePassword As Boolean = False)
        Dim bufferItem As BufferClass
        Dim listBuffer As New List(Of BufferClass)

        listBuffer.Clear()

        ' Pages 0, 1 and 2 cover addresses 1 to 56, 1 to 56 and 1 to 70, the same ranges
        ' WriteTahoe sends and GenerateTahoeChecksumArray collects.
        For i As Integer = 1 To 56
            bufferItem = New BufferClass
            bufferItem.PageIndex = 0
            bufferItem.Address = i
            ' Each PageBuffer string is read as four hex characters, the first two the high byte
            ' and the last two the low byte, each prefixed with &H; a string shorter than four
            ' characters makes Substring throw.
            bufferItem.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, i).Substring(0, 2)
            bufferItem.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, i).Substring(2, 2)
            listBuffer.Add(bufferItem)
        Next

        For i As Integer = 1 To 56
            bufferItem = New BufferClass
            bufferItem.PageIndex = 1
            bufferItem.Address = i
            bufferItem.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(1, i).Substring(0, 2)
            bufferItem.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(1, i).Substring(2, 2)
            listBuffer.Add(bufferItem)
        Next

        For i As Integer = 1 To 70
            bufferItem = New BufferClass
            bufferItem.PageIndex = 2
            bufferItem.Address = i
            bufferItem.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, i).Substring(0, 2)
            bufferItem.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, i).Substring(2, 2)
            listBuffer.Add(bufferItem)
        Next

        For i As Integer = 1 To 46
            bufferItem = New BufferClass
            bufferItem.PageIndex = 6
            bufferItem.Address = i
            bufferItem.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, i).Substring(0, 2)
            bufferItem.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, i).Substring(2, 2)
            listBuffer.Add(bufferItem)
        Next

        ' First batch: 228 entries (56 + 56 + 70 + 46). The list is cleared afterwards so the next
        ' batch starts empty.
        ReadBufferList(groupIndex, deviceIndex, listBuffer, True, False)
        listBuffer.Clear()

        For i As Integer = 1 To 31
            bufferItem = New BufferClass
            bufferItem.PageIndex = 3
            bufferItem.Address = i
            bufferItem.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, i).Substring(0, 2)
            bufferItem.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, i).Substring(2, 2)
            listBuffer.Add(bufferItem)
        Next

        For i As Integer = 1 To 31
            bufferItem = New BufferClass
            bufferItem.PageIndex = 4
            bufferItem.Address = i
            bufferItem.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, i).Substring(0, 2)
            bufferItem.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, i).Substring(2, 2)
            listBuffer.Add(bufferItem)
        Next

        For i As Integer = 1 To 38
            bufferItem = New BufferClass
            bufferItem.PageIndex = 8
            bufferItem.Address = i
            bufferItem.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, i).Substring(0, 2)
            bufferItem.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, i).Substring(2, 2)
            listBuffer.Add(bufferItem)
        Next

        For i As Integer = 1 To 30
            bufferItem = New BufferClass
            bufferItem.PageIndex = 7
            bufferItem.Address = i
            bufferItem.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, i).Substring(0, 2)
            bufferItem.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, i).Substring(2, 2)
            listBuffer.Add(bufferItem)
        Next

        ' Page 7 is read in two runs, addresses 1 to 30 and 128 to 224, with the addresses in
        ' between left out; this batch holds 227 entries in all.
        For i As Integer = 128 To 224
            bufferItem = New BufferClass
            bufferItem.PageIndex = 7
            bufferItem.Address = i
            bufferItem.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, i).Substring(0, 2)
            bufferItem.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, i).Substring(2, 2)
            listBuffer.Add(bufferItem)
        Next

        ReadBufferList(groupIndex, deviceIndex, listBuffer, True, False)
        listBuffer.Clear()

        For i As Integer = 1 To 58
            bufferItem = New BufferClass
            bufferItem.PageIndex = 5
            bufferItem.Address = i
            bufferItem.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, i).Substring(0, 2)
            bufferItem.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, i).Substring(2, 2)
            listBuffer.Add(bufferItem)
        Next


        For i As Integer = 1 To 38
            bufferItem = New BufferClass
            bufferItem.PageIndex = 9
            bufferItem.Address = i
            bufferItem.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, i).Substring(0, 2)
            bufferItem.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, i).Substring(2, 2)
            listBuffer.Add(bufferItem)
        Next


        For i As Integer = 1 To 104
            bufferItem = New BufferClass
            bufferItem.PageIndex = 10
            bufferItem.Address = i
            bufferItem.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, i).Substring(0, 2)
            bufferItem.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, i).Substring(2, 2)
            listBuffer.Add(bufferItem)
        Next

        For i As Integer = 1 To 15
            bufferItem = New BufferClass
            bufferItem.PageIndex = 11
            bufferItem.Address = i
            bufferItem.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, i).Substring(0, 2)
            bufferItem.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, i).Substring(2, 2)
            listBuffer.Add(bufferItem)
        Next

        ' Final batch of 215 entries (58 + 38 + 104 + 15); only this call forwards the caller's
        ' writePassword flag.
        ReadBufferList(groupIndex, deviceIndex, listBuffer, True, writePassword)

    End Sub

    ''' <summary>
    ''' Writes every device on every group with WriteTahoe, with the USB timer held off for the
    ''' whole pass.
    ''' </summary>
    Public Sub WriteTahoeDevices()
        Dim deviceIndex As Integer

        ' Waits for UsbBusy to clear and keeps processing window messages while it waits, so the
        ' form stays responsive and the flag can change.
        While UsbBusy
            Application.DoEvents()
        End While

        ' The timer is stopped so its periodic work cannot run between device writes; it is
        ' started again only after the last device has been written.
        StopUsbTimer()

        For groupIndex As Integer = 0 To Board.Group.Count - 1
            For deviceIndex = 0 To Board.Group(groupIndex).NumberOfDevices - 1
                WriteTahoe(groupIndex, deviceIndex)
            Next
        Next

        StartUsbTimer()

    End Sub

    ''' <summary>
    ''' Sends pages 0 to 2 of one device in a single WriteBufferList call and returns that call's
    ''' result.
    ''' </summary>
    Public Function WriteTahoe(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, Optional ByVal writePassword As Boolean = False) As Integer
        Dim bufferItem As BufferClass
        Dim listBuffer As New List(Of BufferClass)
        Dim CurrentI2cAddress As Byte

        ' Read before building the list, because the first entry is derived from it.
        CurrentI2cAddress = Board.Group(groupIndex).Device(deviceIndex).i2cAddress

        ' The batch opens by writing address 47 of page 5 with the stored I2C address doubled plus
        ' one (0x40 gives 0x81) and closes by writing 0 to that same register; the page 0 to 2
        ' entries sit between these two entries in the list.
        bufferItem = New BufferClass
        bufferItem.PageIndex = 5
        bufferItem.Address = 47
        bufferItem.HighByte = 0
        bufferItem.LowByte = CurrentI2cAddress * 2 + 1
        listBuffer.Add(bufferItem)

        ' Same page ranges and byte split as ReadTahoe: 56, 56 and 70 addresses from pages 0, 1
        ' and 2, making 184 entries with the two page 5 entries.
        For i As Integer = 1 To 56
            bufferItem = New BufferClass
            bufferItem.PageIndex = 0
            bufferItem.Address = i
            bufferItem.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, i).Substring(0, 2)
            bufferItem.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, i).Substring(2, 2)
            listBuffer.Add(bufferItem)
        Next

        For i As Integer = 1 To 56
            bufferItem = New BufferClass
            bufferItem.PageIndex = 1
            bufferItem.Address = i
            bufferItem.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(1, i).Substring(0, 2)
            bufferItem.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(1, i).Substring(2, 2)
            listBuffer.Add(bufferItem)
        Next

        For i As Integer = 1 To 70
            bufferItem = New BufferClass
            bufferItem.PageIndex = 2
            bufferItem.Address = i
            bufferItem.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, i).Substring(0, 2)
            bufferItem.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, i).Substring(2, 2)
            listBuffer.Add(bufferItem)
        Next

        bufferItem = New BufferClass
        bufferItem.PageIndex = 5
        bufferItem.Address = 47
        bufferItem.HighByte = 0
        bufferItem.LowByte = 0
        listBuffer.Add(bufferItem)

        WriteTahoe = WriteBufferList(groupIndex, deviceIndex, listBuffer, True, writePassword)
    End Function

    ''' <summary>
    ''' Picks the frequency table for 1 to 8 phases and looks up osRate in it; any other phase count
    ''' gives 0, and any exception from a lookup, such as a rate the table lacks, also gives 0.
    ''' </summary>
    Public Function TahoeFsw(ByVal numberOfPhases As Integer, ByVal osRate As Integer) As Integer
        ' Default result, kept when no case assigns a value.
        TahoeFsw = 0

        Select Case numberOfPhases
            Case 1
                Try
                    TahoeFsw = dictPhase1Fsw(osRate)
                Catch ex As Exception
                    TahoeFsw = 0
                End Try
            Case 2
                Try
                    TahoeFsw = dictPhase2Fsw(osRate)
                Catch ex As Exception
                    TahoeFsw = 0
                End Try
            Case 3
                Try
                    TahoeFsw = dictPhase3Fsw(osRate)
                Catch ex As Exception
                    TahoeFsw = 0
                End Try
            Case 4
                Try
                    TahoeFsw = dictPhase4Fsw(osRate)
                Catch ex As Exception
                    TahoeFsw = 0
                End Try
            Case 5
                Try
                    TahoeFsw = dictPhase5Fsw(osRate)
                Catch ex As Exception
                    TahoeFsw = 0
                End Try
            Case 6
                Try
                    TahoeFsw = dictPhase6Fsw(osRate)
                Catch ex As Exception
                    TahoeFsw = 0
                End Try
            Case 7
                Try
                    TahoeFsw = dictPhase7Fsw(osRate)
                Catch ex As Exception
                    TahoeFsw = 0
                End Try
            Case 8
                Try
                    TahoeFsw = dictPhase8Fsw(osRate)
                Catch ex As Exception
                    TahoeFsw = 0
                End Try
            Case Else
                TahoeFsw = 0
        End Select

    End Function

    ''' <summary>
    ''' Returns the PageBuffer strings of pages 0, 1 and 2 in page then address order (56, 56 and 70
    ''' entries, 182 in all), the same range WriteTahoe sends. An mcfgEn of 2 leaves MCFG_EN
    ''' untouched; any other value is staged into the model only while the strings are collected.
    ''' </summary>
    Public Function GenerateTahoeChecksumArray(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal mcfgEn As Integer) As List(Of String)
        Dim listString As New List(Of String)
        Dim i As Integer
        Dim mcfgEnRegister As Integer

        ' Saved before any change so the model can be put back once the snapshot is taken.
        mcfgEnRegister = GetRegisterValue(groupIndex, deviceIndex, Tahoe.MCFG_EN)

        If mcfgEn <> 2 Then
            UpdateRegisterValue(groupIndex, deviceIndex, Tahoe.MCFG_EN, mcfgEn)
        End If

        ' The strings are added as they stand, so the list carries the same four-character hex
        ' text the buffer holds, including any MCFG_EN value staged just above.
        For i = 1 To 56
            listString.Add(Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, i))
        Next

        For i = 1 To 56
            listString.Add(Board.Group(groupIndex).Device(deviceIndex).PageBuffer(1, i))
        Next


        For i = 1 To 70
            listString.Add(Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, i))
        Next

        ' Restores the saved MCFG_EN, so the register model is the same on return as on entry
        ' whenever mcfgEn was not 2.
        If mcfgEn <> 2 Then
            UpdateRegisterValue(groupIndex, deviceIndex, Tahoe.MCFG_EN, mcfgEnRegister)
        End If

        GenerateTahoeChecksumArray = listString
    End Function

End Module
