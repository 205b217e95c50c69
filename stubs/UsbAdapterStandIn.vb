' Stand-in for the USB-to-I2C/PMBus adapter (the dongle with its firmware) and the devices on its
' bus, which can't be had here. It answers the frames the program sends ([len lo, len hi, cmd,
' payload...]) from an in-memory register image per I2C address and PMBus page: writes store bytes,
' reads return what is stored (zero until written). It is turned on by the environment variable
' TAHOEGUI_ADAPTER, which lists the devices on the bus as hex 7-bit addresses, each optionally
' with product ID, two PMBus addresses and silicon version: "40:1E,42" or "40:1E:41:00:02".
' An entry "svid", optionally followed by hex SVID addresses ("svid:0:1"), makes it the SVID
' dongle with voltage regulators at those addresses on its SVID bus.
' Any value (even "on") makes the adapter present; unset, the program sees no adapter.
' It also keeps the adapter's FPGA registers, its sniffer (which records the adapter's own bus
' frames) and the bootloader the dongle update programs.
' Each device starts as a new part, with NVM attempts left; an upload saves its registers to
' its NVM and lowers the count, and a restore loads them back.

Option Strict Off
Option Explicit On

Friend Class UsbAdapterStandIn

    ' Firmware the program takes as current (major 59, minor 9) on a USB005 dongle, or on the
    ' SVID002 dongle; in bootloader mode the serial number ends in "~".
    Public ReadOnly Property SerialNumber As String
        Get
            Return If(SvidDongle, "svidbl1", "usb2bl1") & If(Bootloader, "~", "")
        End Get
    End Property
    Private Const FirmwareMajor As Integer = 59
    Private Const FirmwareMinor As Integer = 9
    Private ReadOnly Property DongleType As Byte
        Get
            Return If(SvidDongle, 2, 1)
        End Get
    End Property

    Private Shared Current As UsbAdapterStandIn
    Private Shared CurrentSetting As String

    ' Listed devices: address -> product ID, PMBus address 1, PMBus address 2, silicon version.
    Private ReadOnly Devices As New Dictionary(Of Integer, Byte())
    ' Register image: (address, page, register) -> the bytes last written there.
    Private ReadOnly Registers As New Dictionary(Of Integer, Byte())
    Private ReadOnly Page As New Dictionary(Of Integer, Byte)
    Private ReadOnly Pointer As New Dictionary(Of Integer, Byte)
    ' The adapter's own FPGA registers (emulators, high-speed master).
    Private ReadOnly FpgaRegisters(255) As Byte
    Private EnableLevel As Byte
    Private I2cClock As Byte
    Private PendingReply As New List(Of Byte)

    ' SVID dongle: the frames the emulators load into its FPGA (9 bytes each, by index), the
    ' replies its receiver collects, and the 256 registers of each voltage regulator on its bus.
    Private SvidDongle As Boolean
    Private ReadOnly FpgaFrames(255)() As Byte
    Private ReadOnly FpgaRxData As New List(Of Byte)
    Private ReadOnly SvidRegulators As New Dictionary(Of Integer, Byte())

    ' NVM: the remaining-attempts count a new part starts with, where each family's register
    ' module places that register, and per address the registers the last upload saved.
    Private Const NvmAttempts As Integer = 10
    Private ReadOnly AttemptsRegisters() As RegisterClass = {TahoeRegisterModule.Tahoe.B1_MTP_REM_S, SierraRegisterModule.Sierra.B1_MTP_REM_S, SierraBRegisterModule.SierraB.B1_MTP_REM_S, SequoiaRegisterModule.Sequoia.B1_MTP_REM_S}
    Private ReadOnly Nvm As New Dictionary(Of Integer, Dictionary(Of Integer, Byte()))

    ' Bootloader: flash pages of 512 bytes, the page selected, the flash keys and the signature.
    Private Bootloader As Boolean
    Private ReadOnly Flash As New Dictionary(Of Integer, Byte())
    Private FlashPage As Integer
    Private FlashKeys As Integer
    Private Signature As Integer = &HFFFF
    Private Const SignaturePage As Integer = 124

    ' Sniffer: the i2c frames the adapter puts on the bus while it runs, 6 bytes each (address
    ' byte, count, up to 3 data bytes, stop), in a circular buffer of 256, and its trigger.
    Private Sniffing As Boolean
    Private SnifferTrigger(5) As Byte
    Private ReadOnly SnifferFrames As New List(Of Byte())
    Private SnifferTriggerFrame As Integer = -1

    ' The adapter named by the setting, kept while the setting stays the same.
    Public Shared Function FromSetting() As UsbAdapterStandIn
        Dim setting As String = Environment.GetEnvironmentVariable("TAHOEGUI_ADAPTER")
        If String.IsNullOrEmpty(setting) Then
            Current = Nothing
        ElseIf Current Is Nothing Or setting <> CurrentSetting Then
            Current = New UsbAdapterStandIn(setting)
        End If
        CurrentSetting = setting
        Return Current
    End Function

    Private Sub New(ByVal setting As String)
        For Each entry As String In setting.Split(","c)
            Dim fields() As String = entry.Trim().Split(":"c)
            Dim address As Integer
            If fields(0).ToLower() = "svid" Then
                SvidDongle = True
                For i = 1 To fields.Length - 1
                    SvidRegulators(Convert.ToInt32(fields(i), 16)) = New Byte(255) {}
                Next
                Continue For
            End If
            If Not Integer.TryParse(fields(0), Globalization.NumberStyles.HexNumber, Nothing, address) OrElse address > 127 Then Continue For
            Dim info(3) As Byte
            For i = 1 To Math.Min(fields.Length - 1, 4)
                info(i - 1) = Convert.ToByte(fields(i), 16)
            Next
            Devices(address) = info
            For Each attempts In AttemptsRegisters
                Registers(AttemptsKey(address, attempts)) = {CByte(NvmAttempts), CByte(0)}
            Next
        Next
    End Sub

    Public Sub FlushReply()
        PendingReply.Clear()
    End Sub

    Public Function Reply(ByVal count As Integer) As Byte()
        Dim n As Integer = Math.Min(count, PendingReply.Count)
        Dim bytes() As Byte = PendingReply.GetRange(0, n).ToArray()
        PendingReply.RemoveRange(0, n)
        Return bytes
    End Function

    ' Runs one frame and queues its reply. Commands no job sends get no reply.
    Public Sub Receive(ByVal frame() As Byte)
        If Bootloader Then
            BootloaderCommand(frame)
            Exit Sub
        End If
        If frame.Length < 3 Then Exit Sub
        Dim length As Integer = Math.Min(frame(0) + 256 * frame(1), frame.Length - 2)
        If length < 1 Then Exit Sub
        Dim payload(length - 2) As Byte
        Array.Copy(frame, 3, payload, 0, length - 1)

        Select Case frame(2)
            Case &H0 ' I2C clock
                I2cClock = payload(0)
            Case &H1 ' version
                PendingReply.AddRange({FirmwareMajor Mod 256, FirmwareMajor \ 256, DongleType, 0, FirmwareMinor Mod 256, FirmwareMinor \ 256})
            Case &H2 ' dump the 256 registers of one device [device code, addr<<1]
                Dim address As Integer = payload(1) \ 2
                PendingReply.Add(Status(address))
                For register = 0 To 255
                    PendingReply.Add(Read(address, CByte(register), 1)(0))
                Next
            Case &H3 ' I2C write [addr<<1, n, reg, data...]
                PendingReply.Add(Write(payload(0) \ 2, Slice(payload, 2, payload(1))))
            Case &H4 ' SMBus receive [addr<<1|1, n]
                Dim address As Integer = payload(0) \ 2
                PendingReply.Add(Status(address))
                PendingReply.AddRange(Read(address, CurrentPointer(address), payload(1), False))
            Case &H5 ' write-then-read [addr<<1, nWrite, nRead, reg...]
                Dim address As Integer = payload(0) \ 2
                PendingReply.Add(Status(address))
                PendingReply.AddRange(Read(address, payload(3), payload(2)))
            Case &H7 ' board status poll
                BoardStatus(payload)
            Case &H9 ' scheduled multi-transfer
                MultiTransfer(payload)
            Case &H23 ' the same transfers through the FPGA scheduler (Malibu, Manhattan and Opus batches); empty: the sniffer buffer
                If payload.Length = 0 Then SnifferBuffer() Else MultiTransfer(payload)
            Case &HB ' address scan: five planes of 128 bytes
                Dim scan(639) As Byte
                For Each listed In Devices
                    scan(listed.Key) = 1
                    For plane = 0 To 3
                        scan(128 * (plane + 1) + listed.Key) = listed.Value(plane)
                    Next
                Next
                PendingReply.AddRange(scan)
            Case &HA ' switch to the bootloader
                Bootloader = True
            Case &HF ' SVID dongle: load a frame [fpga<<1, 9 bytes, index]
                FpgaFrames(payload(10)) = Slice(payload, 1, 9)
            Case &H10 ' SVID dongle: 64 bytes of what the receiver collected [fpga<<1]
                Dim rx(63) As Byte
                FpgaRxData.CopyTo(0, rx, 0, Math.Min(64, FpgaRxData.Count))
                FpgaRxData.RemoveRange(0, Math.Min(64, FpgaRxData.Count))
                PendingReply.AddRange(rx)
            Case &H11 ' FPGA register write [fpga<<1, reg, data]
                FpgaRegisters(payload(1)) = payload(2)
                ' On the SVID dongle, register 10 set to 1 sends frames 0 to register 14 onto the
                ' bus, and set to 2 takes the SVI2 telemetry.
                If SvidDongle And payload(1) = 10 And payload(2) = 1 Then SendFrames()
                If SvidDongle And payload(1) = 10 And payload(2) = 2 Then Svi2Telemetry()
            Case &H12 ' FPGA register read [fpga<<1, reg]
                PendingReply.Add(FpgaRegisters(payload(1)))
            Case &H21 ' with 2 bytes: sniffer on/off
                If payload.Length = 1 Then Sniffing = Sniffing And payload(0) <> 0
            Case &H22 ' with 7 bytes: sniffer trigger (condition mask, position, address, 3 bytes) and run; with 2 bytes: set the Enable pin
                If payload.Length = 6 Then
                    SnifferTrigger = payload
                    SnifferFrames.Clear()
                    SnifferTriggerFrame = -1
                    Sniffing = True
                ElseIf payload.Length = 1 Then
                    EnableLevel = If(payload(0) <> 0, 1, 0)
                End If
            Case &H24 ' sniffer status: 0 idle, 1 waiting for trigger, 2 triggered and filling, 3 full
                PendingReply.Add(If(Not Sniffing, 0, If(SnifferTriggerFrame < 0, 1, If(SnifferFrames.Count >= 256, 3, 2))))
            Case &H1F ' status: bit 7 is the Enable pin
                PendingReply.Add(EnableLevel * 128)
        End Select
    End Sub

    ' Bootloader commands are raw: [cmd, arguments...] with a one-byte result (0 = OK).
    Private Sub BootloaderCommand(ByVal command() As Byte)
        Const Ok As Byte = 0, Failed As Byte = 1, SignatureNotErased As Byte = 3, KeysNotSet As Byte = 4
        Dim unlocked As Boolean = (FlashKeys = &HA5F1)
        Select Case command(0)
            Case &H0 ' device information
                PendingReply.AddRange({1, 0, &H40, &H0, FirmwareMajor, FirmwareMinor, Signature \ 256, Signature Mod 256, DongleType})
            Case &H1 ' set page
                FlashPage = command(1)
                PendingReply.Add(Ok)
            Case &H2 ' erase page
                If unlocked Then
                    Flash.Remove(FlashPage)
                    If FlashPage = SignaturePage Then Signature = &HFFFF
                End If
                PendingReply.Add(If(unlocked, Ok, KeysNotSet))
            Case &H3 ' write half a page [3, half, 256 bytes]; after the second half, the page CRC
                If Not unlocked Or command.Length < 258 Then
                    PendingReply.AddRange({Failed, Failed})
                    Exit Select
                End If
                If Not Flash.ContainsKey(FlashPage) Then
                    Dim erased(511) As Byte
                    For i = 0 To 511
                        erased(i) = &HFF
                    Next
                    Flash(FlashPage) = erased
                End If
                Array.Copy(command, 2, Flash(FlashPage), 256 * command(1), 256)
                PendingReply.AddRange({Ok, Ok})
                If command(1) = 1 Then
                    Dim crc As Integer = 0
                    For Each value As Byte In Flash(FlashPage)
                        crc = crc Xor value
                        For bit = 0 To 7
                            crc = If((crc And 1) = 1, (crc >> 1) Xor &H8408, crc >> 1)
                        Next
                    Next
                    PendingReply.AddRange({crc \ 256, crc Mod 256})
                End If
            Case &H5 ' software reset: back to the application
                Bootloader = False
            Case &H6 ' flash keys
                FlashKeys = command(1) * 256 + command(2)
                PendingReply.Add(Ok)
            Case &H7 ' write signature
                If Signature <> &HFFFF Then
                    PendingReply.Add(SignatureNotErased)
                ElseIf unlocked Then
                    Signature = command(1) + 256 * command(2)
                    PendingReply.Add(Ok)
                Else
                    PendingReply.Add(KeysNotSet)
                End If
        End Select
    End Sub

    Private Sub MultiTransfer(ByVal payload() As Byte)
        Dim index As Integer = 2
        Dim result As Byte = 0
        Dim data As New List(Of Byte)
        While index + 1 < payload.Length
            Dim address As Integer = payload(index) \ 2
            Dim isRead As Boolean = (payload(index) And 1) = 1
            Dim count As Integer = payload(index + 1)
            Dim bytes() As Byte = Slice(payload, index + 2, count)
            index += 2 + count
            If isRead Then
                Dim readCount As Integer = payload(index)
                index += 1
                result = result Or Status(address)
                data.AddRange(Read(address, If(count > 0, bytes(0), CurrentPointer(address)), readCount, count > 0))
            Else
                result = result Or Write(address, bytes)
            End If
        End While
        PendingReply.Add(result)
        PendingReply.AddRange(data)
    End Sub

    ' Each frame is 24 bits, byte 2 first. SVID: start 010, address (4), command (5), data (8),
    ' parity, end (3); each gets a reply of 2 bytes, ACK 10 and 8 data bits, from the regulator
    ' at its address (none there: zeros). SVI2: start 11000, VDD, VDDNB, 0, PSI0, VID (8), PSI1,
    ' TFN, load line (3), offset (2); a VID frame sets the VID of the rails it names, the
    ' regulators at SVID addresses 0 (VDD) and 1 (VDDNB).
    Private Sub SendFrames()
        FpgaRxData.Clear()
        For index = 0 To FpgaRegisters(14)
            If FpgaFrames(index) Is Nothing Then Continue For
            Dim frame As Integer = (CInt(FpgaFrames(index)(2)) << 16) Or (CInt(FpgaFrames(index)(1)) << 8) Or FpgaFrames(index)(0)
            If frame >> 21 = 2 Then
                Dim registers() As Byte = Nothing
                Dim data As Integer = (frame >> 4) And &HFF
                Dim reply As Integer = 0
                If SvidRegulators.TryGetValue((frame >> 17) And &HF, registers) Then
                    reply = SvidCommand(registers, (frame >> 12) And &H1F, data) Or &H200
                End If
                FpgaRxData.AddRange({CByte(reply >> 2), CByte((reply And 3) << 6)})
            ElseIf frame >> 19 = &H18 And (frame And &H20) = 0 Then
                For Each rail In {0, 1}
                    If (frame And (&H40000 >> rail)) <> 0 And SvidRegulators.ContainsKey(rail) Then SvidRegulators(rail)(&H31) = CByte((frame >> 7) And &HFF)
                Next
            End If
        Next
    End Sub

    ' The registers the emulator's own checks read: 31h the VID, 32h the power state, 35h the
    ' register that SetRegDAT writes. Returns the data of the reply.
    Private Function SvidCommand(ByVal registers() As Byte, ByVal command As Integer, ByVal data As Integer) As Integer
        Select Case command
            Case 1, 2, 3 ' SetVID fast, slow, decay
                registers(&H31) = CByte(data)
            Case 4 ' SetPS
                registers(&H32) = CByte(data)
            Case 5 ' SetRegADR
                registers(&H35) = CByte(data)
            Case 6 ' SetRegDAT
                registers(registers(&H35)) = CByte(data)
            Case 7 ' GetReg
                Return registers(data)
        End Select
        Return 0
    End Function

    ' Voltage and current of VDD (bytes 0-2, mode 00) and VDDNB (bytes 3-5, mode 01): the
    ' voltage as the inverted 9-bit code of 255 - VID (6.25 mV steps), the current 0.
    Private Sub Svi2Telemetry()
        FpgaRxData.Clear()
        For Each rail In {0, 1}
            Dim code As Integer = 511 - If(SvidRegulators.ContainsKey(rail), 255 - SvidRegulators(rail)(&H31), 0)
            FpgaRxData.AddRange({CByte(0), CByte((code And &H7F) << 1), CByte((rail << 2) Or (code >> 7))})
        Next
    End Sub

    ' Per device record sent: family code, product ID, addr<<1 and (per family) more bytes; the
    ' reply per device starts with i2cOK (2 = responding) followed by telemetry and fault bytes.
    Private Sub BoardStatus(ByVal payload() As Byte)
        Dim index As Integer = 1
        For d = 1 To payload(0)
            If index + 2 >= payload.Length Then Exit For
            Dim requestLength As Integer = 3, replyLength As Integer = 37
            Select Case payload(index)
                Case 17 ' Opus
                    requestLength = 5 : replyLength = 55
                Case 8 ' ManhattanSVID: 8 bytes for product IDs 100, 102 and 104 (IR38165, IR38265, IR38365)
                    requestLength = 5 : replyLength = If(payload(index + 1) = 100 Or payload(index + 1) = 102 Or payload(index + 1) = 104, 8, 16)
                Case 18 ' Malibu
                    requestLength = 4 : replyLength = 18
            End Select
            Dim record(replyLength - 1) As Byte
            record(0) = If(Devices.ContainsKey(payload(index + 2) \ 2), 2, 0)
            PendingReply.AddRange(record)
            index += requestLength
        Next
    End Sub

    ' 256 frames of 6 bytes, then: triggered, last frame index, overflow, trigger frame, 0.
    Private Sub SnifferBuffer()
        Dim buffer(1540) As Byte
        Dim first As Integer = Math.Max(0, SnifferFrames.Count - 256)
        For i = first To SnifferFrames.Count - 1
            Array.Copy(SnifferFrames(i), 0, buffer, (i Mod 256) * 6, 6)
        Next
        buffer(1536) = If(SnifferTriggerFrame >= 0, 1, 0)
        buffer(1537) = CByte((SnifferFrames.Count + 255) Mod 256)
        buffer(1538) = If(SnifferFrames.Count > 256, 1, 0)
        buffer(1539) = CByte(Math.Max(SnifferTriggerFrame, 0) Mod 256)
        PendingReply.AddRange(buffer)
        Sniffing = False
    End Sub

    Private Sub Sniff(ByVal addressByte As Integer, ByVal data() As Byte)
        If Not Sniffing Then Exit Sub
        Dim frame(5) As Byte
        frame(0) = CByte(addressByte)
        frame(1) = CByte(data.Length)
        Array.Copy(data, 0, frame, 2, Math.Min(3, data.Length))
        frame(5) = 1
        SnifferFrames.Add(frame)
        If SnifferTriggerFrame < 0 Then
            ' Each bit of the condition compares one field: the address byte with its R/W bit (as
            ' the capture lists it), data bytes 1 to 3.
            Dim match As Boolean = True
            For bit = 0 To 3
                If (SnifferTrigger(0) And (1 << bit)) <> 0 Then
                    match = match And If(bit = 0, addressByte = SnifferTrigger(2), data.Length >= bit AndAlso data(bit - 1) = SnifferTrigger(2 + bit))
                End If
            Next
            If match Then SnifferTriggerFrame = SnifferFrames.Count - 1
        End If
    End Sub

    Private Function Status(ByVal address As Integer) As Byte
        Return If(Devices.ContainsKey(address), 0, 1)
    End Function

    Private Function CurrentPointer(ByVal address As Integer) As Byte
        Return If(Pointer.ContainsKey(address), Pointer(address), 0)
    End Function

    Private Function Key(ByVal address As Integer, ByVal register As Byte) As Integer
        ' The page register (PMBus PAGE 00h, Malibu FFh) is kept once per address; others per page.
        Dim pageOf As Integer = If(register = 0 Or register = &HFF Or Not Page.ContainsKey(address), 0, Page(address))
        Return (address << 16) Or (pageOf << 8) Or register
    End Function

    ' bytes(0) is the register, the rest its data, least significant byte first.
    Private Function Write(ByVal address As Integer, ByVal bytes() As Byte) As Byte
        Sniff(address * 2, bytes)
        If Not Devices.ContainsKey(address) Then Return 1
        If bytes.Length = 0 Then Return 0
        Pointer(address) = bytes(0)
        If bytes.Length = 1 And Page.ContainsKey(address) AndAlso Page(address) = &H32 Then NvmCommand(address, bytes(0))
        If bytes.Length > 1 Then
            Registers(Key(address, bytes(0))) = Slice(bytes, 1, bytes.Length - 1)
            If bytes(0) = 0 Or bytes(0) = &HFF Then Page(address) = bytes(1)
        End If
        Return 0
    End Function

    ' On page 32h, 24h saves the registers to NVM while attempts are left and lowers the count;
    ' 22h restores the registers the last upload saved.
    Private Sub NvmCommand(ByVal address As Integer, ByVal command As Byte)
        Dim own As List(Of Integer) = Registers.Keys.Where(Function(k) k >> 16 = address).ToList()
        If command = &H24 Then
            Dim left As Boolean = False
            ' Families whose maps place the register alike share one count.
            For Each place In AttemptsRegisters.Select(Function(attempts) AttemptsKey(address, attempts)).Distinct()
                Dim stored() As Byte = Registers(place)
                Dim count As Integer = stored(0) + 256 * stored(1)
                If count > 0 Then Registers(place) = {CByte((count - 1) Mod 256), CByte((count - 1) \ 256)}
                left = left Or count > 0
            Next
            If left Then Nvm(address) = own.ToDictionary(Function(k) k, Function(k) Registers(k))
        ElseIf command = &H22 And Nvm.ContainsKey(address) Then
            For Each k In own
                Registers.Remove(k)
            Next
            For Each saved In Nvm(address)
                Registers(saved.Key) = saved.Value
            Next
        End If
    End Sub

    Private Shared Function AttemptsKey(ByVal address As Integer, ByVal attempts As RegisterClass) As Integer
        Return (address << 16) Or (CInt(attempts.Page) << 8) Or attempts.Address
    End Function

    Private Function Read(ByVal address As Integer, ByVal register As Byte, ByVal count As Integer, Optional ByVal registerSent As Boolean = True) As Byte()
        Dim bytes(count - 1) As Byte
        Pointer(address) = register
        Dim stored() As Byte = Nothing
        If Devices.ContainsKey(address) AndAlso Registers.TryGetValue(Key(address, register), stored) Then
            Array.Copy(stored, bytes, Math.Min(count, stored.Length))
        End If
        If registerSent Then Sniff(address * 2, {register})
        Sniff(address * 2 + 1, bytes)
        Return bytes
    End Function

    Private Shared Function Slice(ByVal bytes() As Byte, ByVal start As Integer, ByVal count As Integer) As Byte()
        count = Math.Max(0, Math.Min(count, bytes.Length - start))
        Dim part(count - 1) As Byte
        Array.Copy(bytes, start, part, 0, count)
        Return part
    End Function

End Class
