' Keeps a USBXpress dongle connected and funnels its transfers through a 100 ms timer. About once
' a second the tick enumerates devices. When a recognised dongle appears it opens it and queries
' the firmware build; when the dongle disappears it closes the handle and clears every device's
' bus-ok flags. Other code stages a frame in UsbIOBuffer and calls UsbTxRequest, which raises
' i2cTxRxBusy and pumps messages until the tick runs i2cTxRx and clears the flag;
' UsbTxRequestDirect does the same transfer at once on the caller's thread. Replies overwrite
' UsbIOBuffer, and every transfer leaves 0 or -1 in UsbError.
Option Strict Off
Option Explicit On

Imports System.Threading.Thread
Imports System.Math
Imports VB = Microsoft.VisualBasic

Partial Module UsbCommandModule

    Public DelayFactor As Single = 1

    Public FpgaBoardVersion As Byte
    Public FpgaImageVersion As Byte

    Public I2CSpeed As String = "100 KHz"
    Public BootloaderMode As Boolean
    Public I2CSlaveAddress As Byte = &H8
    Public FpgaAddress As Byte = &H2A
    ''' <summary>
    ''' The Current values are filled by GetBuildNumber (major and minor) or GetBuildNumberLD (major
    ''' only) and reset to 0 when the query fails; the Latest values are fixed here.
    ''' </summary>
    Public LatestMajorVersion As Integer = 59
    Public CurrentMajorVersion As Integer = 0
    Public LatestMinorVersion As Integer = 9
    Public CurrentMinorVersion As Integer = 0

    Public DonglePN As String = "USBxxx"
    Public DongleRev As String = ""
    Public BusVoltage As String = "3.3V"
    Public EnableLevel As String = ""

    ''' <summary>
    ''' Set during enumeration: true for the svidemu, sniffer, usb2smb and usb004a product strings,
    ''' which selects GetBuildNumberLD as the version query.
    ''' </summary>
    Public LegacyDongle As Boolean = False

    Public UsbDeviceType As String = ""

    ''' <summary>
    ''' True while hUSBDevice is open; the tick opens the handle once per connection and closes it
    ''' when no recognised dongle is listed.
    ''' </summary>
    Public UsbOk As Boolean = False
    ''' <summary>
    ''' True for the span of the tick handler's body, false between ticks.
    ''' </summary>
    Public UsbBusy As Boolean = False
    Public EnableReadPMBus As Boolean = False
    Public EnableLoopReadPMBus() As Boolean = {True, True, True, True, True}
    Public CheckBoardStatus As Boolean = True
    Public CheckDeviceStatus As Boolean = False
    Public ForceI2cPMBusOk As Boolean = False
    ' Set, GetDeviceStatus sends its request and reads no reply.
    Public BlockRead As Boolean = False
    Public ReadPMBus As Boolean = False
    Public ProgrammerOn As Boolean = False
    Public TelemetryChartOn As Boolean = False
    Public Const USB_MAX_TICKS As UInteger = 300
    Public MrwCmdBuffer(2050) As Byte
    ''' <summary>
    ''' Shared request and reply buffer: callers build the outgoing frame from index 0 and each read
    ''' lands back at index 0, so the request bytes are gone after a transfer. In every frame built
    ''' in this module, bytes 0 and 1 give the count of bytes that follow, low byte first (e.g. 5,0
    ''' before five bytes).
    ''' </summary>
    Public UsbIOBuffer(2000) As Byte
    Public ScanBuffer(639) As Byte
    ''' <summary>
    ''' 0 after a complete step, -1 after a short write or read, a non-zero library status or an
    ''' exception; each step overwrites it, so it reflects the last step run.
    ''' </summary>
    Public UsbError As Integer
    ''' <summary>
    ''' Handshake flag: UsbTxRequest sets it and spins until the tick handler has run i2cTxRx and
    ''' cleared it.
    ''' </summary>
    Public i2cTxRxBusy As Boolean = False
    ''' <summary>
    ''' Byte counts and the write-to-read delay in ms, handed from UsbTxRequest or
    ''' UsbTxRequestDirect to the transfer code; a read count of 0 means write only.
    ''' </summary>
    Private UsbWriteRequest As Integer
    Private UsbReadRequest As Integer
    Private UsbWriteDelay As Integer
    Private ReadingAllPMBusGo As Boolean
    Private ExeMultipleRWGo As Boolean
    Public MrwBufferIndex As Integer
    Public MrwNoCommand As Integer
    Public MrwNoReadByte As Integer
    Private MrwMode As Byte
    Public SmbReadData(255) As Byte

    Public ActiveI2cAddress(128) As Byte
    Public RegisterArrayList As New ArrayList

    ''' <summary>
    ''' Created by InitializeUsbTimer, which must run before StartUsbTimer or StopUsbTimer; its Tick
    ''' drives the connection check and every queued transfer.
    ''' </summary>
    Private WithEvents tmrUsb As Timer
    Public SelectRegisterAddress As Byte
    Public SelectRegisterData As Byte
    Public SelectRegisterValue As Byte
    Public SelectRegisterNumber As Byte

    Public ManhattanAddressDict As Dictionary(Of Byte, Integer)
    Public ManhattanSVIDR1AddressDict As Dictionary(Of Byte, Integer)

    Public DebugGo As Boolean = False
    Public DebugOption As Integer
    Public DebugAddress As Byte
    Public DebugFrom As Integer
    Public DebugTo As Integer

    Private _checkVendorID As Integer

    Private noFpgaFrame As Integer
    Private fpgaRegAddress As Byte
    Private fpgaRegData As Byte
    Private writeFpgaTxBufferGo As Boolean
    Private readFpgaRxBufferGo As Boolean
    Private writeFpgaRegGo As Boolean
    Private readFpgaRegGo As Boolean
    Private readSnifferDataGo As Boolean
    Private lanletraSviMode As String
    Private snifferAddress As Byte
    Private snifferLoc As Byte
    Private noSvidFrame As Integer
    Private svidRegAddress As Byte
    Private svidRegData As Byte
    Private writeSvidTxBufferGo As Boolean
    Private readSvidRxBufferGo As Boolean

    Public FpgaTxFrame(255, 8) As Byte
    Public FpgaRxData(512) As Byte
    Public AvsRxData(1019) As Byte

    ''' <summary>
    ''' The Address index is ignored: every index reads and writes the same backing field.
    ''' </summary>
    Private Property CheckVendorID(Address As Integer) As Integer
        Get
            Return _checkVendorID
        End Get
        Set(value As Integer)
            _checkVendorID = value
        End Set
    End Property

    ''' <summary>
    ''' With a 100 ms interval, the ten-tick counters in the handler give periods of roughly one
    ''' second.
    ''' </summary>
    Public Sub InitializeUsbTimer()
        tmrUsb = New Timer
        tmrUsb.Interval = 100
        tmrUsb.Start()
    End Sub

    Public Sub StartUsbTimer()
        tmrUsb.Start()
    End Sub

    Public Sub StopUsbTimer()
        tmrUsb.Stop()
    End Sub

    ''' <summary>
    ''' The timer is stopped at entry and restarted at exit, so a slow transfer or status query
    ''' cannot let ticks stack up; UsbBusy brackets the same span.
    ''' </summary>
    Public Sub TmrUsb_tick(sender As Object, e As EventArgs) Handles tmrUsb.Tick
        Dim i As Integer
        Dim BufferSize As Integer
        Dim p As UInteger
        Dim NoDevices As Integer
        Dim ID(256) As Byte
        Static TimerCount As Integer
        Static DeviceOk As Boolean = False
        Static device As Integer = 0
        Static CheckBoardStatusCount As Integer = 0
        Static CheckDeviceStatusCount As Integer = 0

        UsbBusy = True
        tmrUsb.Stop()

        TimerCount = TimerCount + 1

        ' *** check USB_XPress connection every 1 second ***
        If TimerCount >= 10 Then
            TimerCount = 0
            ' A non-zero status from the device count skips the scan and leaves DeviceOk false,
            ' which is handled like an unplugged dongle and closes an open handle.
            BufferSize = USBXpressModule.SI_GetNumDevices(NoDevices)
            DeviceOk = False

            If BufferSize = 0 Then
                For i = 0 To NoDevices - 1
                    ' UsbDeviceType ends up holding the last device's product string, even if that
                    ' string did not match.
                    USBXpressModule.SI_GetProductString(i, ID(0), 0)

                    UsbDeviceType = USBXpressModule.ConvertToVBString(ID)

                    If (UsbDeviceType = "usb2bl1") Or
                       (UsbDeviceType = "usb2bl1~") Or
                       (UsbDeviceType = "usb4bl1") Or
                       (UsbDeviceType = "usb4bl1~") Or
                       (UsbDeviceType = "svidbl1") Or
                       (UsbDeviceType = "svidbl1~") Or
                       (UsbDeviceType = "svidemu") Or
                       (UsbDeviceType = "sniffer") Or
                       (UsbDeviceType = "usb2smb") Or
                       (UsbDeviceType = "usb004a") Then

                        ' With several matching devices the last one wins: p and the mode flags
                        ' come from it.
                        p = i
                        DeviceOk = True

                        ' A trailing ~ marks bootloader mode; the plain usb2bl1, usb4bl1 and
                        ' svidbl1 names are current dongles, and the remaining names are legacy
                        ' ones.
                        If (UsbDeviceType = "usb2bl1~") Or
                           (UsbDeviceType = "usb4bl1~") Or
                           (UsbDeviceType = "svidbl1~") Then
                            BootloaderMode = True
                            LegacyDongle = False
                        ElseIf (UsbDeviceType = "usb2bl1") Or
                               (UsbDeviceType = "usb4bl1") Or
                               (UsbDeviceType = "svidbl1") Then
                            BootloaderMode = False
                            LegacyDongle = False
                        Else
                            BootloaderMode = False
                            LegacyDongle = True

                        End If
                    End If
                Next
            End If

            If (DeviceOk) Then
                If Not UsbOk Then
                    ' The handle is opened only on the change from not-ok to ok, so a dongle that
                    ' stays plugged in is not reopened; timeouts are set first, and no version
                    ' query is sent in bootloader mode.
                    USBXpressModule.SI_SetTimeouts(500, 500)
                    USBXpressModule.SI_Open(p, hUSBDevice)
                    UsbOk = True
                    If Not BootloaderMode Then
                        If LegacyDongle Then
                            GetBuildNumberLD()
                        Else
                            GetBuildNumber()
                        End If
                    End If

                End If
            Else
                If UsbOk Then
                    ' On loss every device's i2cOK is cleared, and PMBusOK is cleared for that
                    ' family's loops: loop 0 for ManhattanSVID, loops 0 to 4 for Rocky and
                    ' RockyR2, and loops 0 to 1 for the Mivolin group. Other families keep their
                    ' PMBus flags.
                    USBXpressModule.SI_Close(hUSBDevice)
                    UsbOk = False
                    For j = 0 To Board.Group.Count - 1
                        For k = 0 To Board.Group(j).Device.Count - 1
                            Board.Group(j).Device(k).i2cOK = 0
                            Select Case Board.Group(j).Device(k).Family
                                Case "ManhattanSVID"
                                    Board.Group(j).Device(k).LoopNumber(0).PMBusOK = 0
                                Case "Rocky", "RockyR2"
                                    For r = 0 To 4
                                        Board.Group(j).Device(k).LoopNumber(r).PMBusOK = 0
                                    Next
                                Case "Mivolin", "Comanche", "Salem", "Acadia", "AcadiaR1"
                                    For r = 0 To 1
                                        Board.Group(j).Device(k).LoopNumber(r).PMBusOK = 0
                                    Next
                            End Select
                        Next
                    Next
                End If
            End If

        End If

        ' One job runs per tick, in this order of priority: a debug scan, then a queued transfer,
        ' then the status poll. A transfer queued during a debug scan waits for the next tick, and
        ' nothing is served while OnLineMode is off, so UsbTxRequest keeps waiting until it is on.
        If OnLineMode Then
            If DebugGo Then
                DebugI2C()
                DebugGo = False
            ElseIf i2cTxRxBusy Then
                i2cTxRx()
                i2cTxRxBusy = False
            ElseIf UsbOk And Not ProgrammerOn Then
                ' The counter advances only on idle ticks, so status polling comes after ten idle
                ' ticks (about 1 s) and is pushed back by transfers.
                CheckBoardStatusCount = CheckBoardStatusCount + 1
                If CheckBoardStatusCount >= 10 Then
                    CheckBoardStatusCount = 0
                    If CheckBoardStatus Then
                        GetBoardStatus()
                    End If
                    If CheckDeviceStatus Then
                        GetDeviceStatus(SelectedGroupIndex, SelectedDeviceIndex)
                    End If
                End If
            End If

        End If

        tmrUsb.Start()
        UsbBusy = False

    End Sub

    ''' <summary>
    ''' Reads every register from DebugFrom to DebugTo inside a single tick; each read sleeps at
    ''' least 10 ms, so a scan of 0 to 255 holds the tick for over 2.5 s.
    ''' </summary>
    Private Sub DebugI2C()
        Dim reg As Integer
        For reg = DebugFrom To DebugTo
            DebugReadRegister(DebugAddress, reg)
        Next
    End Sub
    ''' <summary>
    ''' Sends a 7-byte frame (count 5,0, then five payload bytes ending with the register number)
    ''' and reads a 2-byte reply into UsbIOBuffer. After a scan, only the last register's reply
    ''' remains there.
    ''' </summary>
    Private Sub DebugReadRegister(ByVal address As Byte, ByVal register As Integer)

        Try
            UsbIOBuffer(0) = 5
            UsbIOBuffer(1) = 0
            UsbIOBuffer(2) = 5
            ' Doubling shifts the address left one place, e.g. &H2A becomes &H54; an address of
            ' 128 or more, or a register above 255, overflows Byte and lands in the Catch with
            ' UsbError -1.
            UsbIOBuffer(3) = address * 2
            UsbIOBuffer(4) = 1
            UsbIOBuffer(5) = 1
            UsbIOBuffer(6) = register

            Dim BufferSize As Integer
            Dim noByteWrite As Integer

            ' Pending data is flushed before the write so that an earlier leftover reply cannot be
            ' read as this one.
            USBXpressModule.SI_FlushBuffers(hUSBDevice, 64, 64)

            UsbWriteRequest = 7
            BufferSize = USBXpressModule.SI_Write(hUSBDevice, UsbIOBuffer(0), UsbWriteRequest, noByteWrite, 0)
            ' A short write or a non-zero status ends the call before any read is attempted.
            If (noByteWrite <> UsbWriteRequest) Or (BufferSize <> 0) Then
                UsbError = -1
                Exit Sub
            Else
                UsbError = 0
            End If

            UsbReadRequest = 2

            ' Gives the dongle time to answer before the 2-byte read.
            System.Threading.Thread.Sleep(5)
            noByteWrite = 0

            BufferSize = USBXpressModule.SI_Read(hUSBDevice, UsbIOBuffer(0), UsbReadRequest, noByteWrite, 0)
            If (noByteWrite <> UsbReadRequest) Or (BufferSize <> 0) Then
                UsbError = -1
            Else
                UsbError = 0
            End If

            System.Threading.Thread.Sleep(5)

        Catch ex As Exception
            UsbError = -1
        End Try


    End Sub

    ''' <summary>
    ''' Runs the transfer staged by UsbTxRequest on the timer's thread; the tick clears i2cTxRxBusy
    ''' afterwards, even when this exits early on a failed write.
    ''' </summary>
    Private Sub i2cTxRx()
        Dim BufferSize As Integer
        Dim noByteWrite As Integer

        Try

            USBXpressModule.SI_FlushBuffers(hUSBDevice, 64, 64)

            noByteWrite = 0
            BufferSize = USBXpressModule.SI_Write(hUSBDevice, UsbIOBuffer(0), UsbWriteRequest, noByteWrite, 0)

            If (noByteWrite <> UsbWriteRequest) Or (BufferSize <> 0) Then
                UsbError = -1
                Exit Sub
            Else
                UsbError = 0
            End If

            ' Any frame whose byte 3 is not 0, 1, 7, 8 or 11 raises RegisterModified; it is never
            ' cleared here.
            If (UsbIOBuffer(3) <> 0) And (UsbIOBuffer(3) <> 1) And (UsbIOBuffer(3) <> 7) And (UsbIOBuffer(3) <> 8) And (UsbIOBuffer(3) <> 11) Then
                RegisterModified = True
            End If

            If UsbReadRequest > 0 Then
                ' UsbWriteDelay ms separates write and read; with a read count of 0 the call is
                ' write-only and UsbError keeps the write's result.
                System.Threading.Thread.Sleep(UsbWriteDelay)
                noByteWrite = 0

                BufferSize = USBXpressModule.SI_Read(hUSBDevice, UsbIOBuffer(0), UsbReadRequest, noByteWrite, 0)
                If (noByteWrite <> UsbReadRequest) Or (BufferSize <> 0) Then
                    UsbError = -1
                Else
                    UsbError = 0
                End If
            End If

        Catch ex As Exception
            UsbError = -1
        End Try


    End Sub

    ''' <summary>
    ''' Stores the counts and delay for the tick, raises i2cTxRxBusy and pumps window messages until
    ''' the tick has served the request, then waits 5 ms and returns UsbError. It must be called on
    ''' the thread the timer ticks on, with the timer started; the reply is left in UsbIOBuffer.
    ''' </summary>
    Public Function UsbTxRequest(ByVal noWriteRequest As Integer, ByVal noReadRequest As Integer, writeDelay As Integer) As Integer

        UsbWriteRequest = noWriteRequest
        UsbReadRequest = noReadRequest
        UsbWriteDelay = writeDelay

        i2cTxRxBusy = True

        While i2cTxRxBusy
            System.Windows.Forms.Application.DoEvents()
        End While

        System.Threading.Thread.Sleep(5)

        Return UsbError

    End Function

    ''' <summary>
    ''' Does the same transfer as i2cTxRx, but at once on the caller's thread, without the timer
    ''' handshake or UsbBusy; it still stores the counts in the shared fields. A failed write
    ''' returns immediately, skipping the final 5 ms pause.
    ''' </summary>
    Public Function UsbTxRequestDirect(ByVal noWriteRequest As Integer, ByVal noReadRequest As Integer, writeDelay As Integer) As Integer

        UsbWriteRequest = noWriteRequest
        UsbReadRequest = noReadRequest
        UsbWriteDelay = writeDelay

        Dim BufferSize As Integer
        Dim noByteWrite As Integer

        Try

            USBXpressModule.SI_FlushBuffers(hUSBDevice, 64, 64)

            noByteWrite = 0
            BufferSize = USBXpressModule.SI_Write(hUSBDevice, UsbIOBuffer(0), UsbWriteRequest, noByteWrite, 0)

            If (noByteWrite <> UsbWriteRequest) Or (BufferSize <> 0) Then
                UsbError = -1
                Return UsbError
            Else
                UsbError = 0
            End If

            If (UsbIOBuffer(3) <> 0) And (UsbIOBuffer(3) <> 1) And (UsbIOBuffer(3) <> 7) And (UsbIOBuffer(3) <> 8) And (UsbIOBuffer(3) <> 11) Then
                RegisterModified = True
            End If

            If UsbReadRequest > 0 Then
                System.Threading.Thread.Sleep(UsbWriteDelay)
                noByteWrite = 0

                BufferSize = USBXpressModule.SI_Read(hUSBDevice, UsbIOBuffer(0), UsbReadRequest, noByteWrite, 0)
                If (noByteWrite <> UsbReadRequest) Or (BufferSize <> 0) Then
                    UsbError = -1
                Else
                    UsbError = 0
                End If
            End If

        Catch ex As Exception
            UsbError = -1
        End Try

        System.Threading.Thread.Sleep(5)

        Return UsbError

    End Function

    ''' <summary>
    ''' Sends command 1 with count 1,0 and reads a 6-byte reply: bytes 0 and 1 hold the major
    ''' version and bytes 4 and 5 the minor, low byte first, while byte 2 holds the board type.
    ''' Reads check only the library status, not the byte count.
    ''' </summary>
    Private Sub GetBuildNumber()
        Dim BufferSize As Integer
        Dim noByteWrite As Integer
        Dim noByteRead As Integer

        ' *** write command to Dongle to read firmware and FPGA versions ***
        UsbIOBuffer(0) = 1
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = 1

        Try

            USBXpressModule.SI_FlushBuffers(hUSBDevice, 64, 64)

            noByteWrite = 0
            Dim noByteRequest As Integer = 3
            BufferSize = USBXpressModule.SI_Write(hUSBDevice, UsbIOBuffer(0), noByteRequest, noByteWrite, 0)
            ' A failed write still goes on to the read, so UsbError shows the read's result.
            If (noByteWrite <> noByteRequest) Or (BufferSize <> 0) Then
                UsbError = -1
            Else
                UsbError = 0
            End If

            System.Threading.Thread.Sleep(5)
            noByteWrite = 0

            noByteRead = 6
            BufferSize = USBXpressModule.SI_Read(hUSBDevice, UsbIOBuffer(0), noByteRead, noByteWrite, 0)
            If BufferSize <> 0 Then
                UsbError = -1
                CurrentMinorVersion = 0
                CurrentMajorVersion = 0
            Else
                UsbError = 0

                ' For example, reply bytes 59,0,3,x,9,0 give major 59, minor 9 and DonglePN
                ' USB006.
                CurrentMajorVersion = 256 * UsbIOBuffer(1) + UsbIOBuffer(0)

                ' Any other board-type value leaves DonglePN as it was, possibly from an earlier
                ' dongle, and that value then decides whether the USB006 queries below run.
                If UsbIOBuffer(2) = 0 Then
                    DonglePN = "USB002"
                ElseIf UsbIOBuffer(2) = 1 Then
                    DonglePN = "USB005"
                ElseIf UsbIOBuffer(2) = 2 Then
                    DonglePN = "SVID002"
                ElseIf UsbIOBuffer(2) = 3 Then
                    DonglePN = "USB006"
                End If
                CurrentMinorVersion = 256 * UsbIOBuffer(5) + UsbIOBuffer(4)
            End If

            ' Query USB board to get voltage and enablepin levels
            If DonglePN = "USB006" Then
                UsbIOBuffer(0) = 1
                UsbIOBuffer(1) = 0
                ' Command &H21 returns a 16-bit value in bytes 0 and 1, low byte first; only
                ' values above 392 give 3.3V, e.g. 144,1 = 400 gives 3.3V while 136,1 = 392 gives
                ' 1.8V.
                UsbIOBuffer(2) = &H21

                noByteWrite = 0
                noByteRequest = 3
                BufferSize = USBXpressModule.SI_Write(hUSBDevice, UsbIOBuffer(0), noByteRequest, noByteWrite, 0)
                If (noByteWrite <> noByteRequest) Or (BufferSize <> 0) Then
                    UsbError = -1
                Else
                    UsbError = 0
                End If
                System.Threading.Thread.Sleep(5)
                noByteWrite = 0
                noByteRead = 4
                BufferSize = USBXpressModule.SI_Read(hUSBDevice, UsbIOBuffer(0), noByteRead, noByteWrite, 0)
                If BufferSize <> 0 Then
                    UsbError = -1
                Else
                    UsbError = 0
                    If 256 * UsbIOBuffer(1) + UsbIOBuffer(0) > 392 Then
                        BusVoltage = "3.3V"
                    Else
                        BusVoltage = "1.8V"
                    End If
                End If

                ' Command &H1F with argument 0 returns one byte whose bit 7 picks EN H or EN L; a
                ' failed write clears EnableLevel, but a successful read afterwards still sets it.
                UsbIOBuffer(0) = 2
                UsbIOBuffer(1) = 0
                UsbIOBuffer(2) = &H1F
                UsbIOBuffer(3) = 0
                noByteWrite = 0
                noByteRequest = 4
                BufferSize = USBXpressModule.SI_Write(hUSBDevice, UsbIOBuffer(0), noByteRequest, noByteWrite, 0)
                If (noByteWrite <> noByteRequest) Or (BufferSize <> 0) Then
                    UsbError = -1
                    EnableLevel = ""
                Else
                    UsbError = 0
                End If
                System.Threading.Thread.Sleep(5)
                noByteWrite = 0
                noByteRead = 1
                BufferSize = USBXpressModule.SI_Read(hUSBDevice, UsbIOBuffer(0), noByteRead, noByteWrite, 0)
                If BufferSize <> 0 Then
                    UsbError = -1
                    EnableLevel = ""
                Else
                    UsbError = 0
                    If (UsbIOBuffer(0) And &H80) = &H80 Then
                        EnableLevel = "EN H"
                    Else
                        EnableLevel = "EN L"
                    End If
                End If

            Else
                'Not USB006 Dongle
                BusVoltage = "3.3V"
                EnableLevel = ""

            End If

        Catch ex As Exception
            ' Any exception zeroes both versions; BusVoltage and EnableLevel keep whatever the
            ' earlier steps set.
            UsbError = -1
            CurrentMajorVersion = 0
            CurrentMinorVersion = 0
        End Try
        System.Threading.Thread.Sleep(5)

    End Sub

    ''' <summary>
    ''' Sends the bare one-byte command 1 with no flush beforehand and reads a 2-byte reply high
    ''' byte first, the reverse of GetBuildNumber, so 0,59 gives 59. Only the major version is set,
    ''' and the separate Buffer leaves UsbIOBuffer untouched.
    ''' </summary>
    Private Sub GetBuildNumberLD()
        Dim BufferSize As Integer
        Dim noByteWrite As Integer
        Dim noByteRequest As Integer = 1
        Dim noByteRead As Integer = 2
        Dim Buffer(3) As Byte

        ' *** write command to Dongle to read firmware and FPGA versions ***
        Buffer(0) = 1

        Try

            noByteWrite = 0
            BufferSize = USBXpressModule.SI_Write(hUSBDevice, Buffer(0), noByteRequest, noByteWrite, 0)
            If (noByteWrite <> noByteRequest) Or (BufferSize <> 0) Then
                UsbError = -1
            Else
                UsbError = 0
            End If


            System.Threading.Thread.Sleep(5)
            noByteWrite = 0

            BufferSize = USBXpressModule.SI_Read(hUSBDevice, Buffer(0), noByteRead, noByteWrite, 0)
            ' Unlike GetBuildNumber, a short reply also counts as a failure here.
            If (noByteWrite <> noByteRead) Or (BufferSize <> 0) Then
                UsbError = -1
                CurrentMajorVersion = 0
            Else
                UsbError = 0
                CurrentMajorVersion = 256 * Buffer(0) + Buffer(1)
            End If

        Catch ex As Exception
            UsbError = -1
            CurrentMajorVersion = 0
        End Try

    End Sub

End Module
