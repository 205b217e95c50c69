' Updates a USB dongle's firmware from an Intel HEX file as soon as the form is shown. If the
' device is not already in its bootloader, it is switched into it and reopened. It is then
' programmed page by page and reset back to application code. DownloadingFirmware drives the
' sequence: DownloadMemory parses the file into Memory and PageFlags through ReadHexImage, then
' WriteFlashMemory issues bootloader commands through SetFlashKeyCodes, ErasePage, WritePage,
' WriteSignature and GetDeviceInfo. Each command helper writes a request over hUSBDevice, sleeps
' briefly, reads a reply and returns False instead of throwing. Each written page is verified by
' comparing the device's CRC with UpdateCRC over the same bytes.
Imports System.IO
Imports System.Threading

Public Class DownloadForm

    'Flashloader definitions
    Const PAGE_SIZE As UInt32 = 512     ' Flash page size 512 bytes
    ''' <summary>
    ''' Pages 10 through 124 are the range WriteFlashMemory programs; at 512 bytes each that is byte
    ''' addresses 5120 (10*512) to 63999 (125*512-1). SwitchToBootloader also sends APP_START_PAGE
    ''' as its third byte.
    ''' </summary>
    Const APP_START_PAGE As UInt32 = 10    ' Application start page
    Const APP_END_PAGE As UInt32 = 124  ' Application end page
    ''' <summary>
    ''' WriteFlashMemory succeeds only when the signature read back by GetDeviceInfo equals this
    ''' value.
    ''' </summary>
    Const REF_SIGNATURE As UInt32 = 15810   ' Reference signature

    Const DEVICE_INFO_BLOCK_RET_LENGTH As Integer = 9 ' Return length for Device information block

    ' Command protocol definitions

    'Start of Bootloader Commands
    ' Commands
    Const CMD_GET_DEVICE_INFO As Byte = &H0   ' Get device info
    ''' <summary>
    ''' Command codes are the first byte of every request; SwitchToBootloader sends CMD_SET_PAGE in
    ''' a three-byte frame, while SetPage sends it in a two-byte frame.
    ''' </summary>
    Const CMD_SET_PAGE As Byte = &H1       ' Set write page
    Const CMD_ERASE_PAGE As Byte = &H2         ' Erase page
    Const CMD_WRITE_PAGE As Byte = &H3         ' Write page
    Const CMD_CRC_PAGE As Byte = &H4           ' Verify the CRC of the page
    Const CMD_SW_RESET As Byte = &H5           ' Software reset
    Const CMD_SET_FLASH_KEYS As Byte = &H6     ' Set flash keys
    Const CMD_WRITE_SIGNATURE As Byte = &H7    ' Write signature
    'End of Bootloader Commands

    ' Return values
    Const COMMAND_OK As Byte = 0            ' Return OK
    ''' <summary>
    ''' Status bytes the bootloader returns after a command; only COMMAND_OK and
    ''' SIGNATURE_NOT_ERASED are tested by name, and any other value counts as failure where the
    ''' status is checked.
    ''' </summary>
    Const COMMAND_FAILED As Byte = 1       ' Command failed
    Const UNKNOWN_COMMAND As Byte = 2      ' Command not defined
    Const SIGNATURE_NOT_ERASED As Byte = 3 ' Signature not erased
    Const FLASH_KEYS_NOT_SET As Byte = 4   ' Flash keys not set


    ''' <summary>
    ''' Must be assigned before the form is shown, because the Shown handler starts the download at
    ''' once and passes HexFile to DownloadMemory.
    ''' </summary>
    Public WriteOnly Property SetHexFile() As String
        Set(ByVal value As String)
            HexFile = value
        End Set
    End Property

    Private Sub btnCancel_Click(ByVal sender As System.Object, _
      ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub DownloadForm_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Painting the form first matters because DownloadingFirmware then keeps the UI thread
        ' busy with sleeps and blocking USB calls.
        Me.Refresh()

        Call DownloadingFirmware()
    End Sub

    ''' <summary>
    ''' Everything here runs on the UI thread, so label changes reach the screen only where a
    ''' Refresh happens, such as after each page in WriteFlashMemory. The download, the soft reset
    ''' and the timer restart run whether or not the rediscovery loop opened a device.
    ''' </summary>
    Private Sub DownloadingFirmware()
        Dim usbCount As Integer
        Dim deviceOpened As Boolean = False

        Const BuffLen As Integer = 256
        ' Dim ByteBuff(256) gives 257 bytes; SI_GetProductString fills it and the result of
        ' ConvertToVBString is compared against the accepted product names below.
        Dim ByteBuff(BuffLen) As Byte

        If UsbOk Then
            ' switching to bootloader mode will restart the app so the code behind is already executed again. 
            ' no need for a loop.
            If BootloaderMode = False Then
                ' it's new. turn the unit into bootloader mode via softwarereset
                btnExit.Enabled = False
                lblPercent.Text = "0%"
                lblProgress.Text = "Switch to bootloader mode"
                ProgressBar1.Value = 0
                ' The USB timer stays stopped from here until StartUsbTimer, after the final
                ' SoftReset and close, covering the whole switch and download.
                StopUsbTimer()

                SwitchToBootloader()
                System.Threading.Thread.Sleep(50)
                ' The old handle is closed and UsbOk cleared after the switch command, and 1 s
                ' passes before enumeration so the restarted device can appear again.
                SI_Close(hUSBDevice)
                UsbOk = False
                Thread.Sleep(1000)

                ' Up to 5 attempts 2 s apart, while SI_GetNumDevices fails or no matching device
                ' has been opened. The loop ends once a matching device was opened.
                For i = 0 To 4
                    If SI_GetNumDevices(usbCount) = 0 Then
                        For s = 0 To usbCount - 1
                            SI_GetProductString(s, ByteBuff(0), 0)
                            UsbDeviceType = ConvertToVBString(ByteBuff)
                            ' Six product strings are accepted: three base names, each with or
                            ' without a trailing "~".
                            If UsbDeviceType = "usb2bl1" Or
                                UsbDeviceType = "usb2bl1~" Or
                                UsbDeviceType = "svidbl1" Or
                                UsbDeviceType = "svidbl1~" Or
                                UsbDeviceType = "usb4bl1" Or
                                UsbDeviceType = "usb4bl1~" Then

                                Dim uSelect As UInt32
                                uSelect = s

                                SI_SetTimeouts(200, 200)

                                ' open the device 
                                SI_Open(uSelect, hUSBDevice)
                                ' If several devices match in one pass, each is opened in turn and
                                ' hUSBDevice keeps the handle of the last one scanned.
                                deviceOpened = True

                                ' A trailing "~" sets BootloaderMode to True; a matching name
                                ' without it sets it to False.
                                If UsbDeviceType = "usb2bl1~" Or
                                    UsbDeviceType = "svidbl1~" Or
                                    UsbDeviceType = "usb4bl1~" Then
                                    BootloaderMode = True
                                Else
                                    BootloaderMode = False
                                End If
                            End If
                        Next s

                        ' The 2 s sleep below runs only on passes that opened nothing, so five
                        ' failed passes add about 10 s to the earlier 1 s wait.
                        If deviceOpened Then Exit For

                    End If

                    ' try 5 times before giving up
                    Thread.Sleep(2000)
                Next i
            End If

            ' This 1 s wait also runs when the device was already in bootloader mode and no switch
            ' took place.
            Thread.Sleep(1000)

            lblProgress.Text = "Updating the dongle firmware..." ' updating usb4 firmware

            ' DownloadMemory returns False both for a missing or corrupt HEX file and for any
            ' failed flash command; the message is the same for both.
            If DownloadMemory(HexFile) = False Then
                MsgBox("Failed to update firmware.", MsgBoxStyle.Critical)
            Else
                lblProgress.Text = "Firmware update completed. Click Exit to quit."
                lblPercent.Text = "100%"
                ProgressBar1.Value = ProgressBar1.Maximum
            End If

            ' Softreset now to bring it back to app code. subsequent timer process will detect the app code.
            ' restart subsequent timer process
            SoftReset()

            ' SoftReset needs the still-open hUSBDevice, so it is sent before the close; the short
            ' sleeps separate the reset write, the close and the timer restart.
            Thread.Sleep(10)
            SI_Close(hUSBDevice)
            Thread.Sleep(10)
            StartUsbTimer()

            Thread.Sleep(1000)

            ' Exit is disabled only on the switch path and is re-enabled here after the reset, on
            ' success and failure alike.
            btnExit.Enabled = True
        Else
            ' Reached when UsbOk is False on entry; nothing is sent to the device and the timer is
            ' left as it was.
            Dim msg As String

            msg = "No Microcontroller detected." ' reserve possibility for future

            MsgBox(msg, MsgBoxStyle.OkOnly)
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Writes the one-byte reset command and reads no reply; a failed write or exception is
    ''' ignored, so callers cannot tell whether the device reset.
    ''' </summary>
    Public Sub SoftReset()
        Dim nWritten As Int32
        Dim request As Int32 = 1
        Dim command(0) As Byte

        command(0) = CMD_SW_RESET    ' Reset Software command

        Try
            nWritten = 0
            SI_Write(hUSBDevice, command(0), request, nWritten, 0)
        Catch ex As Exception
        End Try
    End Sub

    ' v.2.0 constant communication technique
    Public Sub SwitchToBootloader()

        ' Like SoftReset, it writes without reading a status byte and swallows exceptions;
        ' DownloadingFirmware confirms the switch only by finding a bootloader product string
        ' afterwards.
        Dim nWritten As Int32
        Dim request As Int32 = 3
        Dim command(2) As Byte

        ' This will cause the device to enter bootloader. Only works in app code. Share USBXpress with app code

        command(0) = CMD_SET_PAGE
        command(1) = 0  ' dont care
        command(2) = APP_START_PAGE

        Try
            nWritten = 0
            SI_Write(hUSBDevice, command(0), request, nWritten, 0)
        Catch ex As Exception
        End Try
    End Sub

    ' Real download function
    Function DownloadMemory(ByVal hexFile As String) As Boolean
        Dim n As Integer

        ' The whole file is parsed into Memory and PageFlags before any flash command, so a bad
        ' file returns False with flash unchanged.
        If ReadHexImage(hexFile) = False Then
            DownloadMemory = False
            Exit Function
        End If

        ' Calculate number of pages to write
        For n = 0 To APP_END_PAGE + 1
            ' Flags for pages 0 to 125 are summed into NumPagesToWrite; for example, a file
            ' touching only pages 10, 11 and 20 adds 3.
            NumPagesToWrite = NumPagesToWrite + PageFlags(n)
        Next n

        ' The bar starts at 1, and WriteFlashMemory calls PerformStep once per written page.
        ProgressBar1.Maximum = NumPagesToWrite + 2  ' Add 2 for Keys and Signature
        ProgressBar1.Value = 1

        ' Write Memory to Flash
        DownloadMemory = WriteFlashMemory()

    End Function

    ' Read Hex file and check file integrity
    Private Function ReadHexImage(ByVal hexFile As String) As Boolean
        Dim n As Integer
        Dim address As Integer
        Dim recLen As Integer
        Dim valCheckSum As UInt32 = 0   ' Initialize
        Dim line As String

        ' A missing file returns False before Memory and PageFlags are reset, so they keep any
        ' earlier contents.
        If System.IO.File.Exists(hexFile) = False Then
            ReadHexImage = False
            Exit Function
        End If

        ' Initialize Memory and Flags
        For n = 0 To 64511
            ' Bytes not loaded from the file stay &HFF, the usual erased-flash value, so a page
            ' with gaps is still sent as a full 512 bytes. This clears 126 pages (0..64511), while
            ' Memory's upper bound is 64512.
            Memory(n) = &HFF
        Next n
        For n = 0 To APP_END_PAGE + 2 ' 2 more pages after application page
            ' PageFlags(p) becomes 1 once any byte in page p is loaded; only flagged pages are
            ' erased and written later.
            PageFlags(n) = 0
        Next n

        ' Read Hex file and write to Memory
        Dim objReader As System.IO.StreamReader
        objReader = New System.IO.StreamReader(hexFile)

        Try
            line = objReader.ReadLine()

            ' At end of stream ReadLine returns Nothing, which VB compares equal to "", so a file
            ' without the exact end record fails the format check below instead of looping.
            While line <> ":00000001FF"   ' Read until end of file
                ' Check file format
                If line = "" OrElse line.Substring(0, 1) <> ":" Then
                    ' Exit Function inside the Try still runs the Finally block, so the reader is
                    ' closed on every exit path.
                    ReadHexImage = False
                    Exit Function
                End If

                ' A record reads ':' LL AAAA TT data CC in hex digits, where LL is the data byte
                ' count and AAAA a 16-bit load address. The record type TT is only added into the
                ' checksum and never inspected, so each record's data goes to its own 16-bit
                ' address.
                recLen = CInt("&H" & line.Substring(1, 2))
                address = CInt("&H" & line.Substring(3, 4))

                ' Calculate checksum for first four bytes
                For n = 0 To 3
                    ' The four header bytes (LL, the two address bytes and TT) start at character
                    ' offsets 1, 3, 5 and 7.
                    valCheckSum = valCheckSum + CUInt("&H" & line.Substring(n * 2 + 1, 2))
                Next n

                ' Write memory data
                For n = 0 To recLen - 1
                    ' Data byte n starts at character 9 + 2n. An address plus length past Memory's
                    ' bounds throws, and the Catch below turns that into False.
                    Memory(address + n) = CByte("&H" & line.Substring(n * 2 + 9, 2))
                    ' Write page flag
                    PageFlags((address + n) \ 512) = 1
                    valCheckSum = valCheckSum + Memory(address + n)
                Next n

                ' Calculate checksum
                valCheckSum = valCheckSum + CUInt("&H" & line.Substring(n * 2 + 9, 2))
                ' After the data loop n equals recLen, so n*2+9 indexes the checksum byte. Example
                ' ":0100000041BE": 01+00+00+00+41 = &H42, plus &HBE gives &H100, and Mod 256
                ' leaves 0, so the record passes.
                valCheckSum = valCheckSum Mod 256

                ' Test if valid
                If valCheckSum <> 0 Then
                    ReadHexImage = False
                    Exit Function
                End If

                line = objReader.ReadLine()
                ' The running sum is reset only after a record passes, so each record is checked
                ' on its own.
                valCheckSum = 0
            End While

        Catch ex1 As Exception
            ' Any parse error, such as non-hex digits, a line too short for Substring, or an index
            ' past Memory, ends here as False.
            ReadHexImage = False
            Exit Function

        Finally
            objReader.Close()

        End Try

        ReadHexImage = True

    End Function

    ''' <summary>
    ''' Order matters: keys are set before any erase or write, the signature is written only after
    ''' every flagged page passed its CRC check, and keys are cleared last. The first failing step
    ''' returns False and skips all later steps.
    ''' </summary>
    Private Function WriteFlashMemory() As Boolean
        ' A Byte counter matches the page parameter of WritePage and CheckSoftwareCRCPage; 10..124
        ' fits.
        Dim n As Byte
        Dim CalculatedCRC As UInt32

        ' Set flash key codes
        If SetFlashKeyCodes(&HA5, &HF1) = False Then
            WriteFlashMemory = False
            Exit Function
        End If

        ' Erase last page
        If ErasePage(APP_END_PAGE) = False Then
            WriteFlashMemory = False
            Exit Function
        End If

        ' Page 124 has already been erased unconditionally above. WritePage erases each flagged
        ' page again before writing it, so unflagged pages in 10..123 keep their previous
        ' contents.
        For n = APP_START_PAGE To APP_END_PAGE
            CalculatedCRC = 0
            If PageFlags(n) = 1 Then
                ' Write memory data to flash
                If WritePage(Memory, n, CalculatedCRC) = False Then
                    WriteFlashMemory = False
                    Exit Function
                End If

                ' The device returns a CRC of the 512 bytes it stored, and CheckSoftwareCRCPage
                ' computes the same CRC over Memory, so a mismatch means the page on the device
                ' differs from the image.
                If (CalculatedCRC <> CheckSoftwareCRCPage(n)) Then
                    WriteFlashMemory = False
                    Exit Function
                End If

                ' Update Progressbar
                ProgressBar1.PerformStep()
                ' Example: Value 30 of Maximum 60 gives 0.5, formatted as "50%".
                lblPercent.Text = Format(ProgressBar1.Value / ProgressBar1.Maximum, "#0%")
                ' The UI thread is busy in this loop, so Refresh is what repaints the bar and the
                ' label.
                Me.Refresh()
            End If
        Next n

        ' Write signature
        If WriteSignature() = False Then
            WriteFlashMemory = False
            Exit Function
        End If

        ' Read device info 
        If GetDeviceInfo() = False Then
            WriteFlashMemory = False
            Exit Function
        End If

        ' Check signature
        If devinfo.signature <> REF_SIGNATURE Then
            ' A signature that does not read back as REF_SIGNATURE fails the update even though
            ' every page verified.
            WriteFlashMemory = False
            Exit Function
        End If

        ' Clear key codes
        If SetFlashKeyCodes(0, 0) = False Then
            WriteFlashMemory = False
            Exit Function
        End If

        WriteFlashMemory = True
    End Function

    ''' <summary>
    ''' Sends [command, key0, key1], then after 5 ms reads one status byte into command(0),
    ''' overwriting the command code; it must be COMMAND_OK. WriteFlashMemory calls it with two key
    ''' bytes before programming and with (0, 0) afterwards.
    ''' </summary>
    Private Function SetFlashKeyCodes(key0 As Byte, key1 As Byte) As Boolean
        Dim nWritten As Int32
        Dim ret As Int32
        Dim request As Int32 = 3
        Dim response As Int32 = 1
        Dim command(2) As Byte

        ' Send command
        command(0) = CMD_SET_FLASH_KEYS
        command(1) = key0
        command(2) = key1

        Try
            nWritten = 0
            ret = SI_Write(hUSBDevice, command(0), request, nWritten, 0)
            If nWritten <> request Or ret <> 0 Then
                SetFlashKeyCodes = False
                Exit Function
            End If

            ' Get response
            Thread.Sleep(5)
            nWritten = 0
            ret = SI_Read(hUSBDevice, command(0), response, nWritten, 0)
            If nWritten <> response Or ret <> 0 Or command(0) <> COMMAND_OK Then
                SetFlashKeyCodes = False
                Exit Function
            End If

        Catch ex As Exception
            SetFlashKeyCodes = False
            Exit Function
        End Try

        SetFlashKeyCodes = True
    End Function

    ''' <summary>
    ''' Selects the page that the next erase applies to. The reply byte is read, but its value is
    ''' not compared with COMMAND_OK; only the byte count and return code decide the result.
    ''' </summary>
    Private Function SetPage(page As Byte) As Boolean
        Dim nWritten As Int32
        Dim ret As Int32
        Dim request As Int32 = 2
        Dim response As Int32 = 1
        Dim command(1) As Byte

        ' Send command
        command(0) = CMD_SET_PAGE
        command(1) = page

        Try
            nWritten = 0
            ret = SI_Write(hUSBDevice, command(0), request, nWritten, 0)
            If nWritten <> request Or ret <> 0 Then
                SetPage = False
                Exit Function
            End If

            ' Get response
            Thread.Sleep(5)
            nWritten = 0
            ret = SI_Read(hUSBDevice, command(0), response, nWritten, 0)
            If nWritten <> response Or ret <> 0 Then
                SetPage = False
                Exit Function
            End If

        Catch ex As Exception
            SetPage = False
            Exit Function
        End Try

        SetPage = True
    End Function

    ''' <summary>
    ''' Always selects the page through SetPage first, then sends the one-byte erase and waits 20
    ''' ms, rather than the 5 ms used by the other helpers, before reading the status byte.
    ''' </summary>
    Private Function ErasePage(page As Byte) As Boolean
        Dim nWritten As Int32
        Dim ret As Int32
        Dim request As Int32 = 1
        Dim response As Int32 = 1
        Dim command(0) As Byte

        ' Set page
        If SetPage(page) = True Then
            ' Send command
            command(0) = CMD_ERASE_PAGE

            Try
                nWritten = 0
                ' Send erase command
                ret = SI_Write(hUSBDevice, command(0), request, nWritten, 0)
                If nWritten <> request Or ret <> 0 Then
                    ErasePage = False
                    Exit Function
                End If

                ' Get response
                Thread.Sleep(20)
                nWritten = 0
                ret = SI_Read(hUSBDevice, command(0), response, nWritten, 0)
                If nWritten <> response Or ret <> 0 Or command(0) <> COMMAND_OK Then
                    ErasePage = False
                    Exit Function
                End If
            Catch ex As Exception
                ErasePage = False
                Exit Function
            End Try
        Else
            ErasePage = False
            Exit Function
        End If

        ErasePage = True
    End Function

    ''' <summary>
    ''' Erases the page, then sends it as two 258-byte frames [CMD_WRITE_PAGE, half, 256 data
    ''' bytes], half 0 first. After each frame two status bytes are read 40 ms apart, and both must
    ''' be COMMAND_OK. After half 1 the device also returns the page CRC, which is stored in
    ''' pageCRC; any earlier failure leaves pageCRC unchanged.
    ''' </summary>
    Private Function WritePage(data() As Byte, page As Byte, ByRef pageCRC As UInt32) As Boolean
        Dim i As Integer
        Dim ret As Int32
        Dim nWritten As Int32
        Dim request As Int32
        Dim response As Int32
        ' Allocated with 515 bytes, but only the first 258 are sent in each frame.
        Dim command(514) As Byte
        Dim CRCMSB As Byte
        Dim readByte(0) As Byte
        Dim readPageCRC(1) As Byte

        ' Check if page is erased
        If (ErasePage(page) = False) Then
            WritePage = False
            Exit Function
        End If

        ' Send location and data

        command(0) = CMD_WRITE_PAGE

        ' We must send the data for two locations.
        For CRCMSB = &H0 To &H1
            command(1) = CRCMSB

            ' CRC location 0: write page data low byte
            For i = 0 To 255
                ' Example: page 10, half 1, i = 0 reads data(10*512 + 0 + 256) = data(5376).
                command(i + 2) = data((page * 512) + i + (CRCMSB * 256))
            Next i

            Try
                nWritten = 0
                request = 258
                ret = SI_Write(hUSBDevice, command(0), request, nWritten, 0)
                If nWritten <> request Or ret <> 0 Then
                    WritePage = False
                    Exit Function
                End If

                ' Get response
                Thread.Sleep(5)
                response = 1
                ' The byte counts of these reads are not compared with response; only the SI_
                ' return code and the status value are checked.
                ret = SI_Read(hUSBDevice, readByte(0), response, nWritten, 0)
                If ret = 0 Then
                    ' Check response
                    If readByte(0) = COMMAND_OK Then
                        ' Wait for CRC calculation
                        Thread.Sleep(40)

                        ' Get response
                        ret = SI_Read(hUSBDevice, readByte(0), response, nWritten, 0)
                        If ret = 0 Then
                            ' Check response
                            If readByte(0) = COMMAND_OK Then
                                ' Read result if low byte
                                If CRCMSB = &H1 Then
                                    Thread.Sleep(5)
                                    readPageCRC(0) = 0
                                    readPageCRC(1) = 0
                                    response = 2
                                    ' Read CRC
                                    ret = SI_Read(hUSBDevice, readPageCRC(0), response, nWritten, 0)
                                    ' The CRC arrives high byte first: bytes &H11 then &H89 give
                                    ' &H11*256 + &H89 = &H1189 (4489).
                                    If ret = 0 Then
                                        ' Calculate CRC
                                        pageCRC = CInt(readPageCRC(0)) * 256 + CInt(readPageCRC(1))
                                    Else
                                        WritePage = False
                                        Exit Function
                                    End If
                                End If
                            Else
                                WritePage = False
                                Exit Function
                            End If
                        Else
                            WritePage = False
                            Exit Function
                        End If
                    Else
                        WritePage = False
                        Exit Function
                    End If
                Else
                    WritePage = False
                    Exit Function
                End If
            Catch ex As Exception
                WritePage = False
                Exit Function
            End Try

        Next CRCMSB

        WritePage = True
    End Function

    ''' <summary>
    ''' Sends a three-byte frame [command, &amp;HC2, &amp;H3D]; command(3) is allocated but not
    ''' sent. SIGNATURE_NOT_ERASED and any other non-OK status both return False, so the caller
    ''' cannot tell them apart.
    ''' </summary>
    Private Function WriteSignature() As Boolean
        Dim nWritten As Int32
        Dim ret As Int32
        Dim request As Int32 = 3
        Dim response As Int32 = 1
        Dim command(3) As Byte

        ' Write reference Revision #
        ' Send command
        command(0) = CMD_WRITE_SIGNATURE
        command(1) = &HC2
        command(2) = &H3D   ' REV 15810

        Try
            nWritten = 0
            ' Write signature command
            ret = SI_Write(hUSBDevice, command(0), request, nWritten, 0)
            If nWritten <> request Or ret <> 0 Then
                WriteSignature = False
                Exit Function
            End If

            ' Get response
            Thread.Sleep(5)
            ret = SI_Read(hUSBDevice, command(0), response, nWritten, 0)
            If ret = 0 Then
                ' Check response
                If command(0) = SIGNATURE_NOT_ERASED Then
                    ' Error: signature page not erased
                    WriteSignature = False
                    Exit Function
                ElseIf command(0) = COMMAND_OK Then
                    ' OK
                Else
                    WriteSignature = False
                    Exit Function
                End If
            Else
                WriteSignature = False
                Exit Function
            End If
        Catch ex As Exception
            WriteSignature = False
            Exit Function
        End Try

        WriteSignature = True
    End Function

    ''' <summary>
    ''' Sends the one-byte info command and reads 9 bytes into readData, which has 10 elements; only
    ''' the SI_ return code is checked, not the count read. The decoded fields go into devinfo,
    ''' whose signature WriteFlashMemory then compares.
    ''' </summary>
    Private Function GetDeviceInfo() As Boolean
        Dim nWritten As Int32
        Dim ret As Int32
        Dim request As Int32 = 1
        Dim response As Int32 = 9
        Dim command(0) As Byte
        Dim readData(9) As Byte

        ' Send command
        command(0) = CMD_GET_DEVICE_INFO

        Try
            nWritten = 0
            ret = SI_Write(hUSBDevice, command(0), request, nWritten, 0)
            If nWritten <> request Or ret <> 0 Then
                GetDeviceInfo = False
                Exit Function
            End If

            ' Get response
            Thread.Sleep(5)
            ret = SI_Read(hUSBDevice, readData(0), response, nWritten, 0)
            If ret = 0 Then
                ' Check response
                devinfo.BL_FW_ver_high = readData(0)
                devinfo.BL_FW_ver_low = readData(1)
                ' Bytes 2 and 3 are decoded as two-digit BCD: &H25 becomes 2*10 + 5 = 25.
                devinfo.USBX_FWLib_ver_high = CByte(((readData(2) And &HF0) \ 16) * 10 + (readData(2) And &HF))
                devinfo.USBX_FWLib_ver_low = CByte(((readData(3) And &HF0) \ 16) * 10 + (readData(3) And &HF))
                ' A low version ending in 0 is divided by 10, so BCD &H30 decodes to 30 and is
                ' stored as 3; 0 stays 0.
                If devinfo.USBX_FWLib_ver_low Mod 10 = 0 Then devinfo.USBX_FWLib_ver_low /= 10
                devinfo.App_FW_ver_high = readData(4)
                devinfo.App_FW_ver_low = readData(5)
                ' The signature is big-endian, with byte 6 as the high byte.
                devinfo.signature = CInt(readData(6)) * 256 + CInt(readData(7))
                devinfo.devCode = readData(8)

            Else
                GetDeviceInfo = False
                Exit Function
            End If
        Catch ex As Exception
            GetDeviceInfo = False
            Exit Function
        End Try

        GetDeviceInfo = True
    End Function

    ''' <summary>
    ''' Runs UpdateCRC from 0 over the page's 512 bytes in Memory to match the CRC returned by
    ''' WritePage; page 10 covers Memory(5120) through Memory(5631).
    ''' </summary>
    Private Function CheckSoftwareCRCPage(page As Byte) As UInt32
        Dim crc As UInt32 = 0
        Dim n As UInt32

        For n = 0 To PAGE_SIZE - 1
            crc = UpdateCRC(crc, Memory(page * PAGE_SIZE + n))
        Next n

        Return crc
    End Function

    ''' <summary>
    ''' Bitwise reflected CRC-16 with polynomial &amp;H8408 (the bit-reversed &amp;H1021), shifting
    ''' right once per bit. Starting from 0, the value never exceeds 16 bits. Example: UpdateCRC(0,
    ''' &amp;H01) XORs to 1, and the eight rounds give &amp;H8408, &amp;H4204, &amp;H2102,
    ''' &amp;H1081, &amp;H8C48, &amp;H4624, &amp;H2312, &amp;H1189.
    ''' </summary>
    Private Function UpdateCRC(crc As UInt32, newbyte As Byte) As UInt32
        Dim n As Integer

        ' XOR in the new byte.
        crc = crc Xor newbyte

        For n = 0 To 7
            ' The UInt32 result of (crc And 1) converts to Boolean, with any nonzero value as
            ' True.
            If (crc And 1) Then
                ' Lowest bit is 1
                crc = crc >> 1
                crc = crc Xor &H8408UI   ' Apply the 16-bit CRC polynomial
            Else
                ' Lowest bit is 0. No need to apply polynomial.
                crc = crc >> 1

            End If
        Next n

        Return crc
    End Function

    ' Hexa file to read
    Private HexFile As String

    ' Page flags
    Private PageFlags(APP_END_PAGE + 2) As Integer    ' 2 more pages after application page

    ' Memory
    Private Memory(PAGE_SIZE * (APP_END_PAGE + 2)) As Byte

    ' Total number of pages to write
    Private NumPagesToWrite As Integer

    ''' <summary>
    ''' Filled by GetDeviceInfo after the signature is written; WriteFlashMemory reads only its
    ''' signature field.
    ''' </summary>
    Private devinfo As New DeviceInfo

End Class
