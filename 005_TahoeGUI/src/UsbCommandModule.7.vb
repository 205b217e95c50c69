' Builds batched I2C/PMBus request packets in the shared UsbIOBuffer, sends them through
' UsbTxRequest or UsbTxRequestDirect, and decodes the replies into the device's PMBusData or
' PageBuffer hex strings. Every packet starts with a five-byte header: a little-endian length
' equal to the total byte count minus two, then 9, then 0, then the number of transactions that
' follow. Each transaction begins with the device address shifted left, with the low bit set for
' reads. After a call returns 0, UsbIOBuffer(0) holds a status byte, where any nonzero value
' yields -2, and reply data starts at index 1. The register methods select each PMBus page by
' writing command 0x00 before the command itself, while the ByCode methods address
' LoopNumber(0).PMBusAddress without a page select and fall back to Device.Buffer when OnLineMode
' is off.
Option Explicit On


Partial Module UsbCommandModule

    ''' <summary>
    ''' Reads one PMBus command from each page it applies to and stores each page's value as an
    ''' uppercase hex string in PMBusData(page, register.Code). Returns 0 on success or when
    ''' offline, and -2 when the device is not usable over I2C or the reply status is nonzero.
    ''' Otherwise it returns whatever the transfer call returns.
    ''' </summary>
    Public Function ReadPMBusRegister(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal register As stPMBusCommand, Optional ByVal direct As Boolean = False) As Integer

        Dim ReturnValue As Integer
        Dim BufferIndex As Integer
        Dim BufferSize As Integer
        ' Holds a copy of the reply data without the status byte, so parsing can index from zero.
        Dim InputBuffer(2000) As Byte
        Dim InputBufferLength As Integer
        Dim Temp(5) As String
        ' Never assigned before use, so it starts at the Byte default of zero and counts the
        ' transactions placed in the packet for header byte 4.
        Dim DeviceCount As Byte
        Dim Loop0 As Integer
        Dim Loop1 As Integer
        Dim Loop2 As Integer
        Dim PMBusAddress As Boolean

        ReturnValue = 0
        ' Transactions start at index 5 because bytes 0 to 4 are filled with the header after the
        ' loop, once the final size is known.
        BufferIndex = 5
        InputBufferLength = 0

        PMBusAddress = False

        ' Malibu devices are read on page 0 only, the same as global commands.
        If (Board.Group(groupIndex).Device(deviceIndex).Family = "Malibu") Then
            PMBusAddress = True
        End If

        ' Loop2 is the last page index: 0 reads page 0 alone, and 1 reads pages 0 and 1, putting
        ' two page selects and two reads into one packet.
        If (register.Common = "global") Or (register.Command = "MFR_SPECIFIC_10") Or PMBusAddress Then
            Loop2 = 0
        Else
            Loop2 = 1
        End If

        If OnLineMode = True Then


            ' i2cOK must equal 2 unless ForceI2cPMBusOk overrides it; otherwise nothing is sent
            ' and -2 is returned.
            If (Board.Group(groupIndex).Device(deviceIndex).i2cOK = 2) Or (ForceI2cPMBusOk = True) Then
                For Loop0 = 0 To Loop2

                    ' Two-byte write of command 0x00, which PMBus defines as PAGE, followed by the
                    ' page number Loop0, so the read that follows targets that page.
                    UsbIOBuffer(BufferIndex) = (Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2)
                    BufferIndex += 1
                    UsbIOBuffer(BufferIndex) = 2
                    BufferIndex += 1
                    UsbIOBuffer(BufferIndex) = 0
                    BufferIndex += 1
                    UsbIOBuffer(BufferIndex) = Loop0
                    BufferIndex += 1
                    DeviceCount += 1

                    ' Types other than these three add only the page select and leave
                    ' InputBufferLength at zero, so PMBusData stays unchanged.
                    Select Case register.Type
                        Case "R_1", "RW_1"

                            ' Read layout: address with the read bit, a count of one command byte,
                            ' register.Code, then the number of bytes to read back, here one.
                            UsbIOBuffer(BufferIndex) = (Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2) + 1
                            BufferIndex += 1
                            UsbIOBuffer(BufferIndex) = 1
                            BufferIndex += 1
                            UsbIOBuffer(BufferIndex) = register.Code
                            BufferIndex += 1
                            UsbIOBuffer(BufferIndex) = 1
                            BufferIndex += 1
                            InputBufferLength += 1
                            DeviceCount += 1

                        Case "R_2", "RW_2"

                            ' Same read layout asking for two bytes, which the device returns low
                            ' byte first.
                            UsbIOBuffer(BufferIndex) = (Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2) + 1
                            BufferIndex += 1
                            UsbIOBuffer(BufferIndex) = 1
                            BufferIndex += 1
                            UsbIOBuffer(BufferIndex) = register.Code
                            BufferIndex += 1
                            UsbIOBuffer(BufferIndex) = 2
                            BufferIndex += 1
                            InputBufferLength += 2
                            DeviceCount += 1


                        Case "BR", "BRW"

                            ' Asks for NumberOfBytes plus one because the device sends a count
                            ' byte before the block data; parsing skips that byte.
                            UsbIOBuffer(BufferIndex) = (Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2) + 1
                            BufferIndex += 1
                            UsbIOBuffer(BufferIndex) = 1
                            BufferIndex += 1
                            UsbIOBuffer(BufferIndex) = register.Code
                            BufferIndex += 1
                            UsbIOBuffer(BufferIndex) = register.NumberOfBytes + 1
                            BufferIndex += 1
                            InputBufferLength += register.NumberOfBytes + 1
                            DeviceCount += 1

                    End Select

                Next
                ' For an R_2 read over two pages, BufferIndex ends at 5 + 2 * 8 = 21, so the
                ' length field is 19, DeviceCount is 4 and InputBufferLength is 4.
                UsbIOBuffer(0) = (BufferIndex - 2) Mod 256
                UsbIOBuffer(1) = (BufferIndex - 2) \ 256
                UsbIOBuffer(2) = 9
                UsbIOBuffer(3) = 0
                UsbIOBuffer(4) = DeviceCount

                If direct = True Then
                    ' The reply is expected to hold one status byte plus the data bytes. The
                    ' timeout grows with packet size: 10 + 21 / 7 gives 13 for the example above.
                    ReturnValue = UsbTxRequestDirect(BufferIndex, InputBufferLength + 1, 10 + (BufferIndex / 7))
                Else
                    ReturnValue = UsbTxRequest(BufferIndex, InputBufferLength + 1, 10 + (BufferIndex / 7))
                End If

                If ReturnValue = 0 Then
                    ' A nonzero status marks the whole batch as failed, and no page's data is
                    ' stored.
                    If (UsbIOBuffer(0) >= 1) Then
                        ReturnValue = -2
                    Else
                        ' Starting the copy at index 1 drops the status byte.
                        Array.Copy(UsbIOBuffer, 1, InputBuffer, 0, InputBufferLength)
                        BufferIndex = 0
                        ' Parsing must walk pages and types in the same order the requests were
                        ' built, because the replies sit back to back in InputBuffer.
                        For Loop0 = 0 To Loop2
                            Select Case register.Type
                                Case "R_1", "RW_1"
                                    Board.Group(groupIndex).Device(deviceIndex).PMBusData(Loop0, register.Code) = Hex(InputBuffer(BufferIndex)).PadLeft(2, "0")
                                    BufferIndex += 1
                                Case "R_2", "RW_2"
                                    ' Two-byte values arrive low byte first and are stored high
                                    ' byte first, so received bytes 34 and 12 become "1234".
                                    Board.Group(groupIndex).Device(deviceIndex).PMBusData(Loop0, register.Code) = Hex(InputBuffer(BufferIndex + 1)).PadLeft(2, "0") & Hex(InputBuffer(BufferIndex)).PadLeft(2, "0")
                                    BufferIndex += 2
                                Case "BR", "BRW"
                                    ' Skips the block's leading count byte; its value is not
                                    ' compared with NumberOfBytes.
                                    BufferIndex += 1
                                    Board.Group(groupIndex).Device(deviceIndex).PMBusData(Loop0, register.Code) = ""
                                    For Loop1 = 1 To register.NumberOfBytes
                                        ' Each byte is prepended, so the last byte received ends
                                        ' up leftmost: a count of 02 followed by AA and BB gives
                                        ' "BBAA". WritePMBusRegister sends BRW data back in that
                                        ' same order.
                                        Board.Group(groupIndex).Device(deviceIndex).PMBusData(Loop0, register.Code) = Hex(InputBuffer(BufferIndex)).PadLeft(2, "0") & Board.Group(groupIndex).Device(deviceIndex).PMBusData(Loop0, (register.Code))
                                        BufferIndex += 1
                                    Next
                            End Select

                        Next

                    End If
                End If
            Else
                ReturnValue = -2
            End If
        Else

            ' Offline, nothing is read and PMBusData keeps its previous contents.
            ReturnValue = 0

        End If

        Return ReturnValue

    End Function

    ''' <summary>
    ''' Reads length bytes of one command from LoopNumber(0).PMBusAddress with no page select and
    ''' stores them in PMBusData(0, code) as hex, last byte first. Offline, the value is rebuilt
    ''' from Device.Buffer instead.
    ''' </summary>
    Public Function ReadPMBusByCode(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal code As Byte, ByVal length As Byte) As Integer

        Dim ReturnValue As Integer
        Dim BufferIndex As Integer
        ' Holds 11 bytes, so length must not exceed 11 for the copy below to fit.
        Dim InputBuffer(5 + 5) As Byte
        Dim InputBufferLength As Integer
        Dim Temp(5) As String
        Dim CommandLength As Integer

        ReturnValue = 0
        BufferIndex = 5
        InputBufferLength = 0

        If OnLineMode = True Then

            ' When this test fails, the function returns 0 and leaves PMBusData untouched.
            If (Board.Group(groupIndex).Device(deviceIndex).i2cOK = 2) Or (ForceI2cPMBusOk) = True Then

                ' Builds a single read transaction, so header byte 4 is 1 and the packet is 9
                ' bytes with a length field of 7.
                UsbIOBuffer(BufferIndex) = (Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2) + 1
                BufferIndex += 1
                UsbIOBuffer(BufferIndex) = 1
                BufferIndex += 1
                UsbIOBuffer(BufferIndex) = code
                BufferIndex += 1
                UsbIOBuffer(BufferIndex) = length
                BufferIndex += 1
                InputBufferLength = length

                UsbIOBuffer(0) = (BufferIndex - 2) Mod 256
                UsbIOBuffer(1) = (BufferIndex - 2) \ 256
                UsbIOBuffer(2) = 9
                UsbIOBuffer(3) = 0
                UsbIOBuffer(4) = 1

                ' Expects the status byte plus length data bytes. The timeout is 10 + 9 / 7.
                ReturnValue = UsbTxRequest(BufferIndex, InputBufferLength + 1, 10 + (BufferIndex / 7))

                If ReturnValue = 0 Then

                    If (UsbIOBuffer(0) >= 1) Then
                        ReturnValue = -2
                    Else
                        Array.Copy(UsbIOBuffer, 1, InputBuffer, 0, InputBufferLength)


                        Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, code) = ""
                        For BufferIndex = 0 To length - 1
                            ' Indexing from the end of InputBuffer puts the last received byte
                            ' first: length 2 with bytes 34 and 12 gives "1234".
                            Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, code) = Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, code) & Hex(InputBuffer(length - BufferIndex - 1)).PadLeft(2, "0")
                        Next

                    End If
                End If
            End If

        Else

            ReturnValue = 0
            ' Offline, each code has two Buffer slots starting at 512 + code * 2, holding hex
            ' strings low byte first as WritePMBusByCode stores them. For code 0x20 and length 2,
            ' this joins Buffer(577) then Buffer(576), and a length above 2 reaches into the next
            ' code's slots.
            Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, code) = ""

            For BufferIndex = 0 To length - 1
                Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, code) = Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, code) & Board.Group(groupIndex).Device(deviceIndex).Buffer((code * 2) + 512 + length - BufferIndex - 1)
            Next

        End If

        Return ReturnValue

    End Function

    ''' <summary>
    ''' Works the same way as ReadPMBusRegister, except that non-global commands are read from pages
    ''' 0, 1 and 2, and no device family narrows the read to page 0.
    ''' </summary>
    Public Function ReadOpusPMBusRegister(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal register As stPMBusCommand, Optional ByVal direct As Boolean = False) As Integer

        Dim ReturnValue As Integer
        Dim BufferIndex As Integer
        Dim BufferSize As Integer
        Dim InputBuffer(2000) As Byte
        Dim InputBufferLength As Integer
        Dim Temp(5) As String
        Dim DeviceCount As Byte
        Dim Loop0 As Integer
        Dim Loop1 As Integer
        Dim Loop2 As Integer


        ReturnValue = 0
        BufferIndex = 5
        InputBufferLength = 0

        ' A Loop2 of 2 gives three page selects and three reads, so an R_2 read builds 5 + 3 * 8 =
        ' 29 bytes with DeviceCount 6.
        If (register.Common = "global") Or (register.Command = "MFR_SPECIFIC_10") Then
            Loop2 = 0
        Else
            Loop2 = 2
        End If  'end of if-else

        If OnLineMode = True Then


            If (Board.Group(groupIndex).Device(deviceIndex).i2cOK = 2) Or (ForceI2cPMBusOk = True) Then
                For Loop0 = 0 To Loop2
                    UsbIOBuffer(BufferIndex) = (Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2)
                    BufferIndex += 1
                    UsbIOBuffer(BufferIndex) = 2
                    BufferIndex += 1
                    UsbIOBuffer(BufferIndex) = 0
                    BufferIndex += 1
                    UsbIOBuffer(BufferIndex) = Loop0
                    BufferIndex += 1
                    DeviceCount += 1

                    Select Case register.Type
                        Case "R_1", "RW_1"

                            UsbIOBuffer(BufferIndex) = (Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2) + 1
                            BufferIndex += 1
                            UsbIOBuffer(BufferIndex) = 1
                            BufferIndex += 1
                            UsbIOBuffer(BufferIndex) = register.Code
                            BufferIndex += 1
                            UsbIOBuffer(BufferIndex) = 1
                            BufferIndex += 1
                            InputBufferLength += 1
                            DeviceCount += 1

                        Case "R_2", "RW_2"

                            UsbIOBuffer(BufferIndex) = (Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2) + 1
                            BufferIndex += 1
                            UsbIOBuffer(BufferIndex) = 1
                            BufferIndex += 1
                            UsbIOBuffer(BufferIndex) = register.Code
                            BufferIndex += 1
                            UsbIOBuffer(BufferIndex) = 2
                            BufferIndex += 1
                            InputBufferLength += 2
                            DeviceCount += 1


                        Case "BR", "BRW"

                            UsbIOBuffer(BufferIndex) = (Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2) + 1
                            BufferIndex += 1
                            UsbIOBuffer(BufferIndex) = 1
                            BufferIndex += 1
                            UsbIOBuffer(BufferIndex) = register.Code
                            BufferIndex += 1
                            UsbIOBuffer(BufferIndex) = register.NumberOfBytes + 1
                            BufferIndex += 1
                            InputBufferLength += register.NumberOfBytes + 1
                            DeviceCount += 1

                    End Select

                Next
                ' For the three-page R_2 example, the length field is 27 and the timeout is 10 +
                ' 29 / 7.
                UsbIOBuffer(0) = (BufferIndex - 2) Mod 256
                UsbIOBuffer(1) = (BufferIndex - 2) \ 256
                UsbIOBuffer(2) = 9
                UsbIOBuffer(3) = 0
                UsbIOBuffer(4) = DeviceCount

                If direct = True Then
                    ReturnValue = UsbTxRequestDirect(BufferIndex, InputBufferLength + 1, 10 + (BufferIndex / 7))
                Else
                    ReturnValue = UsbTxRequest(BufferIndex, InputBufferLength + 1, 10 + (BufferIndex / 7))
                End If

                If ReturnValue = 0 Then
                    If (UsbIOBuffer(0) >= 1) Then
                        ReturnValue = -2
                    Else
                        ' InputBufferLength covers the data for all three pages, for example 6
                        ' bytes for R_2.
                        Array.Copy(UsbIOBuffer, 1, InputBuffer, 0, InputBufferLength)
                        BufferIndex = 0
                        For Loop0 = 0 To Loop2
                            Select Case register.Type
                                Case "R_1", "RW_1"
                                    Board.Group(groupIndex).Device(deviceIndex).PMBusData(Loop0, register.Code) = Hex(InputBuffer(BufferIndex)).PadLeft(2, "0")
                                    BufferIndex += 1
                                Case "R_2", "RW_2"
                                    Board.Group(groupIndex).Device(deviceIndex).PMBusData(Loop0, register.Code) = Hex(InputBuffer(BufferIndex + 1)).PadLeft(2, "0") & Hex(InputBuffer(BufferIndex)).PadLeft(2, "0")
                                    BufferIndex += 2
                                Case "BR", "BRW"
                                    BufferIndex += 1
                                    Board.Group(groupIndex).Device(deviceIndex).PMBusData(Loop0, register.Code) = ""
                                    For Loop1 = 1 To register.NumberOfBytes
                                        Board.Group(groupIndex).Device(deviceIndex).PMBusData(Loop0, register.Code) = Hex(InputBuffer(BufferIndex)).PadLeft(2, "0") & Board.Group(groupIndex).Device(deviceIndex).PMBusData(Loop0, (register.Code))
                                        BufferIndex += 1
                                    Next
                            End Select

                        Next

                    End If
                End If
            Else
                ReturnValue = -2
            End If
        Else

            ' Offline, it returns 0 without touching PMBusData.
            ReturnValue = 0

        End If

        Return ReturnValue

    End Function

    ''' <summary>
    ''' Writes the hex strings in PMBusData(page, register.Code) to each page the command applies
    ''' to, selecting the page before every write. Each value must already be valid hex of the
    ''' expected length, because CByte and Substring throw otherwise. Returns -2 when the device is
    ''' not usable or the status byte is nonzero.
    ''' </summary>
    Public Function WritePMBusRegister(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal register As stPMBusCommand, Optional ByVal direct As Boolean = False) As Integer

        Dim ReturnValue As Integer
        Dim BufferIndex As Integer
        Dim BufferSize As Integer
        Dim OutputBuffer(2000) As Byte
        Dim InputBufferLength As Integer
        Dim Temp(5) As String
        Dim DeviceCount As Byte
        Dim Loop0 As Integer
        Dim Loop1 As Integer
        Dim Loop2 As Integer

        ReturnValue = 0
        BufferIndex = 5
        InputBufferLength = 0

        ' No family check happens here, so non-global commands are written to pages 0 and 1 for
        ' every device family.
        If (register.Common = "global") Or (register.Command = "MFR_SPECIFIC_10") Then
            Loop2 = 0
        Else
            Loop2 = 1
        End If  'end of if-else


        If OnLineMode = True Then

            If (Board.Group(groupIndex).Device(deviceIndex).i2cOK = 2) Or (ForceI2cPMBusOk = True) Then
                For Loop1 = 0 To Loop2

                    ' Page select: command 0x00 followed by page Loop1.
                    UsbIOBuffer(BufferIndex) = (Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2)
                    BufferIndex += 1
                    UsbIOBuffer(BufferIndex) = 2
                    BufferIndex += 1
                    UsbIOBuffer(BufferIndex) = 0
                    BufferIndex += 1
                    UsbIOBuffer(BufferIndex) = Loop1
                    BufferIndex += 1
                    DeviceCount += 1

                    Select Case register.Type
                        ' A send-byte write carries only the command code and no data.
                        Case "SEND_0"

                            UsbIOBuffer(BufferIndex) = (Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2)
                            BufferIndex += 1
                            UsbIOBuffer(BufferIndex) = 1
                            BufferIndex += 1
                            UsbIOBuffer(BufferIndex) = register.Code
                            BufferIndex += 1
                            DeviceCount += 1

                        Case "RW_1"

                            ' The count of 2 covers the command code and one data byte parsed from
                            ' the page's hex string.
                            UsbIOBuffer(BufferIndex) = (Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2)
                            BufferIndex += 1
                            UsbIOBuffer(BufferIndex) = 2
                            BufferIndex += 1
                            UsbIOBuffer(BufferIndex) = register.Code
                            BufferIndex += 1
                            UsbIOBuffer(BufferIndex) = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PMBusData(Loop1, (register.Code)))
                            BufferIndex += 1
                            DeviceCount += 1


                        Case "RW_2"

                            UsbIOBuffer(BufferIndex) = (Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2)
                            BufferIndex += 1
                            UsbIOBuffer(BufferIndex) = 3
                            BufferIndex += 1
                            UsbIOBuffer(BufferIndex) = register.Code
                            BufferIndex += 1
                            ' The stored string is high byte first, so "1234" is sent as 34 then
                            ' 12, low byte first.
                            UsbIOBuffer(BufferIndex) = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PMBusData(Loop1, (register.Code)).Substring(2, 2))
                            BufferIndex += 1
                            UsbIOBuffer(BufferIndex) = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PMBusData(Loop1, (register.Code)).Substring(0, 2))
                            BufferIndex += 1
                            DeviceCount += 1


                        Case "BRW"

                            UsbIOBuffer(BufferIndex) = (Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2)
                            BufferIndex += 1
                            ' The count covers the command code, the block length byte and the
                            ' data.
                            UsbIOBuffer(BufferIndex) = register.NumberOfBytes + 2
                            BufferIndex += 1
                            UsbIOBuffer(BufferIndex) = register.Code
                            BufferIndex += 1
                            UsbIOBuffer(BufferIndex) = register.NumberOfBytes
                            BufferIndex += 1
                            ' Reusing Loop2 does not change the outer loop's range, because a For
                            ' loop evaluates its upper bound once. The string is walked from its
                            ' right end: for NumberOfBytes 2 and "BBAA", pass 1 takes offset 2
                            ' ("AA") and pass 2 takes offset 0 ("BB").
                            For Loop2 = 1 To register.NumberOfBytes
                                UsbIOBuffer(BufferIndex) = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PMBusData(Loop1, (register.Code)).Substring((register.NumberOfBytes - Loop2) * 2, 2))
                                BufferIndex += 1
                            Next
                            DeviceCount += 1

                    End Select

                Next
                UsbIOBuffer(0) = (BufferIndex - 2) Mod 256
                UsbIOBuffer(1) = (BufferIndex - 2) \ 256
                UsbIOBuffer(2) = 9
                UsbIOBuffer(3) = 0
                UsbIOBuffer(4) = DeviceCount

                If direct = True Then
                    ' Only the status byte is expected back.
                    ReturnValue = UsbTxRequestDirect(BufferIndex, 1, 10 + (BufferIndex / 7))
                Else
                    ReturnValue = UsbTxRequest(BufferIndex, 1, 10 + (BufferIndex / 7))
                End If

                ' The status byte is checked whatever the transfer call returned, so a nonzero
                ' byte in UsbIOBuffer(0) turns any result into -2.
                If (UsbIOBuffer(0) >= 1) Then
                    ReturnValue = -2
                End If
            Else
                ReturnValue = -2
            End If
        Else

            ReturnValue = 0

        End If

        Return ReturnValue

    End Function

    ''' <summary>
    ''' Writes length bytes from PMBusData(0, code) to LoopNumber(0).PMBusAddress with no page
    ''' select. Offline, it stores them in Device.Buffer, where ReadPMBusByCode reads them back.
    ''' </summary>
    Public Function WritePMBusByCode(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal code As Byte, ByVal length As Byte) As Integer

        Dim ReturnValue As Integer
        Dim BufferIndex As Integer
        Dim OutputBuffer(2000) As Byte
        Dim InputBufferLength As Integer
        Dim Temp(5) As String
        Dim DeviceCount As Byte
        Dim Loop2 As Integer


        ReturnValue = 0
        BufferIndex = 5
        InputBufferLength = 0

        If OnLineMode = True Then

            ' When this test fails, nothing is sent and 0 is returned.
            If (Board.Group(groupIndex).Device(deviceIndex).i2cOK = 2) Or (ForceI2cPMBusOk = True) Then

                ' The count length + 1 covers the command code and the data, so a two-byte write
                ' builds 10 bytes with a length field of 8.
                UsbIOBuffer(BufferIndex) = (Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusAddress * 2)
                BufferIndex += 1
                UsbIOBuffer(BufferIndex) = length + 1
                BufferIndex += 1
                UsbIOBuffer(BufferIndex) = code
                BufferIndex += 1
                For Loop2 = 1 To length
                    ' Uses the same right-to-left walk as the BRW case, so "1234" with length 2
                    ' sends 34 then 12.
                    UsbIOBuffer(BufferIndex) = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, code).Substring((length - Loop2) * 2, 2))
                    BufferIndex += 1
                Next
                DeviceCount += 1

                UsbIOBuffer(0) = (BufferIndex - 2) Mod 256
                UsbIOBuffer(1) = (BufferIndex - 2) \ 256
                UsbIOBuffer(2) = 9
                UsbIOBuffer(3) = 0
                UsbIOBuffer(4) = DeviceCount

                ReturnValue = UsbTxRequest(BufferIndex, 1, 10 + (BufferIndex / 7))

                If (UsbIOBuffer(0) >= 1) Then
                    ReturnValue = -2
                End If
            End If
        Else

            ReturnValue = 0
            ' A one-byte string is stored whole. Anything longer is stored as two bytes only:
            ' "1234" puts "34" at Buffer(512 + code * 2) and "12" in the next slot, which
            ' ReadPMBusByCode joins back as "1234".
            If length = 1 Then
                Board.Group(groupIndex).Device(deviceIndex).Buffer((code * 2) + 512) = Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, code)
            Else
                Board.Group(groupIndex).Device(deviceIndex).Buffer((code * 2) + 512) = Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, code).Substring(2, 2)
                Board.Group(groupIndex).Device(deviceIndex).Buffer((code * 2) + 512 + 1) = Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, code).Substring(0, 2)
            End If

        End If

        Return ReturnValue

    End Function

    ''' <summary>
    ''' Reads a two-byte register on a numbered page and stores it in PageBuffer(pageIndex,
    ''' registerAddress), high byte first. When direct I2C is not marked usable but
    ''' LoopNumber(0).PMBusOK is set, it delegates to pmbReadRegister instead.
    ''' </summary>
    Public Function ReadRegister(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal pageIndex As Integer, ByVal registerAddress As Integer) As Integer

        Dim ReturnValue As Integer

        ReturnValue = 0

        If OnLineMode = True Then

            If (Board.Group(groupIndex).Device(deviceIndex).i2cOK = 2) Or (ForceI2cPMBusOk) = True Then
                ' Uses a fixed 13-byte packet. The length of 11 is 13 minus the two length bytes,
                ' and the two transactions are the page select and the read.
                UsbIOBuffer(0) = 11
                UsbIOBuffer(1) = 0
                UsbIOBuffer(2) = 9
                UsbIOBuffer(3) = 0
                UsbIOBuffer(4) = 2

                UsbIOBuffer(5) = (Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2)
                UsbIOBuffer(6) = 2
                UsbIOBuffer(7) = 0

                If Board.Group(groupIndex).Device(deviceIndex).Family = "Tahoe" Then
                    ' pageIndex selects an entry in the family's page table rather than being sent
                    ' itself, so it must lie within that table.
                    UsbIOBuffer(8) = TahoePages(pageIndex)
                Else
                    UsbIOBuffer(8) = SierraPages(pageIndex)
                End If

                UsbIOBuffer(9) = (Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2) + 1
                UsbIOBuffer(10) = 1
                UsbIOBuffer(11) = registerAddress
                UsbIOBuffer(12) = 2

                ' Expects the status byte plus two data bytes, with a fixed timeout of 5.
                ReturnValue = UsbTxRequest(13, 3, 5)

                If (ReturnValue = 0) Then
                    If (UsbIOBuffer(0) >= 1) Then
                        ReturnValue = -2
                    Else
                        ' UsbIOBuffer(1) is the low byte and UsbIOBuffer(2) the high byte, and
                        ' they are joined high byte first.
                        Board.Group(groupIndex).Device(deviceIndex).PageBuffer(pageIndex, registerAddress) = Hex(UsbIOBuffer(2)).PadLeft(2, "0") & Hex(UsbIOBuffer(1)).PadLeft(2, "0")
                    End If
                End If

            Else 'end of if-block; starting else-block

                If Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusOK Or ForceI2cPMBusOk Then
                    ReturnValue = pmbReadRegister(groupIndex, deviceIndex, pageIndex, registerAddress)
                Else
                    ReturnValue = -2
                End If
            End If

        Else

            ReturnValue = 0

        End If

        Return ReturnValue

    End Function

    ''' <summary>
    ''' Reads a register described by a RegisterClass. Only RW_2 and R_2 registers are read:
    ''' register.Page is sent as the page byte directly, and the result is stored under
    ''' register.PageIndex. Other access types send nothing and return 0.
    ''' </summary>
    Public Function ReadRegister(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal register As RegisterClass) As Integer

        Dim ReturnValue As Integer

        ReturnValue = 0

        If OnLineMode = True Then

            If (Board.Group(groupIndex).Device(deviceIndex).i2cOK = 2) Or (ForceI2cPMBusOk = True) Then
                Select Case register.AccessType
                    Case "RW_2", "R_2"
                        UsbIOBuffer(0) = 11
                        UsbIOBuffer(1) = 0
                        UsbIOBuffer(2) = 9
                        UsbIOBuffer(3) = 0
                        UsbIOBuffer(4) = 2

                        UsbIOBuffer(5) = (Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2)
                        UsbIOBuffer(6) = 2
                        UsbIOBuffer(7) = 0
                        UsbIOBuffer(8) = register.Page
                        UsbIOBuffer(9) = (Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2) + 1
                        UsbIOBuffer(10) = 1
                        UsbIOBuffer(11) = register.Address
                        UsbIOBuffer(12) = 2
                        ReturnValue = UsbTxRequest(13, 3, 5)

                    ' SEND_0, and any type not listed, leaves ReturnValue at 0 with nothing sent.
                    Case "SEND_0"
                End Select

                ' Repeating the type check stops a skipped transfer from reading a stale status
                ' byte and copying old bytes into PageBuffer.
                If (ReturnValue = 0) AndAlso (register.AccessType = "RW_2" OrElse register.AccessType = "R_2") Then
                    If (UsbIOBuffer(0) >= 1) Then
                        ReturnValue = -2
                    Else
                        ' The PageBuffer row comes from PageIndex, not from the Page value sent on
                        ' the wire.
                        Board.Group(groupIndex).Device(deviceIndex).PageBuffer(register.PageIndex, register.Address) = Hex(UsbIOBuffer(2)).PadLeft(2, "0") & Hex(UsbIOBuffer(1)).PadLeft(2, "0")
                    End If
                End If

            Else 'end of if-block; starting else-block

                If Board.Group(groupIndex).Device(deviceIndex).LoopNumber(0).PMBusOK Or ForceI2cPMBusOk Then
                    ' Delegates to the RegisterClass overload of pmbReadRegister.
                    ReturnValue = pmbReadRegister(groupIndex, deviceIndex, register)
                Else
                    ReturnValue = -2
                End If
            End If

        Else

            ReturnValue = 0

        End If

        Return ReturnValue

    End Function

End Module
