' Polls every board device's live telemetry in one USB request/response round trip and stores the
' decoded values on the device objects in GlobalVariables.Board. The work is done in three walks
' over the same groups and devices. The first walk sizes the request and the expected reply. The
' second writes a per-device record into the request. The third, run after the write, a delay and
' the read, slices the reply back into each device. All three walks must agree on which families
' they handle and how many bytes each uses, because the reply carries no per-device framing and is
' decoded purely by running offset.
Option Strict Off
Option Explicit On

Imports System.Threading
Imports System.Threading.Thread

Partial Module UsbCommandModule

    ''' <summary>
    ''' Builds and sends the status request, then decodes the reply into each device's i2cOK,
    ''' PMBusOK, Vin, Iin, loop Vout/Iout/Temp and fault flags. It reports its outcome only through
    ''' UsbError: 0 after a complete read, -1 after a short or failed read or any exception inside
    ''' the Try. Devices whose Family matches no case are skipped by all three walks, so they add no
    ''' request bytes and no reply bytes.
    ''' </summary>
    Public Sub GetBoardStatus()

        Dim bytesRead As Integer
        Dim ret As Integer
        Dim bytesToRead As Integer
        ' Used twice: first as the sum of reply bytes used to size inBuffer, then reset and summed
        ' again in the build walk, where it ends at the same total and becomes the read length.
        Dim payloadETO As Integer = 0
        ' Sum of per-device request bytes; the four protocol header bytes are added when outBuffer
        ' is sized.
        Dim payloadSize As Integer = 0
        ' Running offset: the write position in outBuffer while building, then the read position
        ' in inBuffer while decoding.
        Dim DataIndex As Integer
        Dim strSign As String
        Dim strMagn As String
        Dim outBuffer() As Byte
        Dim inBuffer() As Byte
        ' Sum of 5 per device. It is scaled by DelayFactor to decide how long to wait between the
        ' write and the read.
        Dim TotalDelay As Integer


        ' Maps each Opus part number to a four-hex-digit string that is split into two request
        ' bytes, low pair first. An Opus device must have a part number present here: the lookup
        ' runs before the Try, so a missing key throws KeyNotFoundException out to the caller.
        Dim part2fam As New Dictionary(Of String, String) From _
{{DeviceClassConstants.PN_PXC1331C, "0552"}, _
{DeviceClassConstants.PN_PXC1410C, "054D"}, _
{DeviceClassConstants.PN_PXE1100C, "0400"}, _
{DeviceClassConstants.PN_PXE1110C, "0401"}, _
{DeviceClassConstants.PN_PXE1211C, "0546"}, _
{DeviceClassConstants.PN_PXE1331C, "0412"}, _
{DeviceClassConstants.PN_PXE1410C, "040D"}, _
{DeviceClassConstants.PN_PXE1610C, "0415"}, _
{DeviceClassConstants.PN_PXE1520C, "0429"}, _
{DeviceClassConstants.PN_PXM1200C, "0804"}, _
{DeviceClassConstants.PN_PXM1310C, "0809"}, _
{DeviceClassConstants.PN_PXM1311C, "080A"}, _
{DeviceClassConstants.PN_PXM1330C, "0821"}}
        Dim PartNumber As String

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer

        ' Sizing walk. The per-family byte counts here must equal what the build walk writes and
        ' what the decode walk consumes, or the arrays overflow or the decoding drifts.
        For i = 0 To GlobalVariables.Board.Group.Count - 1
            For j = 0 To GlobalVariables.Board.Group(i).Device.Count - 1
                Select Case GlobalVariables.Board.Group(i).Device(j).Family
                    Case "Tahoe"
                        ' 37 reply bytes = 1 status byte + 2 loops × (2 Iout + 2 Vout + 2 Temp +
                        ' 12 fault bytes); 3 request bytes = family code, product ID and address.
                        payloadETO += 37
                        payloadSize += 3
                        'Expected Total outputs
                    Case "Sierra", "SierraB", "Sequoia"
                        payloadETO += 37
                        payloadSize += 3
                    Case "Opus"
                        ' Opus reports three loops instead of two: 1 + 3 × 18 = 55 reply bytes.
                        ' Its request adds two family bytes from part2fam, for 5 in all.
                        payloadETO += 55
                        payloadSize += 5
                    Case "ManhattanSVID"
                        PartNumber = GlobalVariables.Board.Group(i).Device(j).PartNumber
                        ' The three listed part numbers return a compact 8-byte record. Every
                        ' other part in this family returns 16 bytes, which include a PMBus status
                        ' byte and several two-byte fields.
                        If PartNumber = "IR38165" Or PartNumber = "IR38265" Or PartNumber = "IR38365" Then
                            payloadETO += 8
                        Else
                            payloadETO += 16
                        End If
                        payloadSize += 5

                    Case "Malibu", "MalibuR1", "MalibuR2"
                        ' 18 = 2 status + 2 Vin + 2 Iin + 1 VoutMode + 2 Vout + 2 Iout + 2 Temp +
                        ' 2 status word + 1 operation + 1 on/off config + 1 fault byte.
                        payloadETO += 18
                        payloadSize += 4
                End Select
            Next
        Next

        ' VB ReDim takes the upper bound, so outBuffer holds payloadSize + 4 bytes and inBuffer
        ' holds exactly payloadETO bytes. One Tahoe device gives a 7-byte request and a 37-byte
        ' reply buffer. With no matching devices, ReDim inBuffer(-1) yields an empty array, and
        ' inBuffer(0) in the read then throws inside the Try.
        ReDim outBuffer(payloadSize + 3) '4 bytes from the protocol
        ReDim inBuffer(payloadETO - 1)
        ' Header bytes 0 and 1 carry the length, filled after the records are written. Byte 2 is
        ' the command code and byte 3 the device count.
        outBuffer(2) = CByte(7)
        ' The count comes from the global TotalDevices, not from the walk, so it is only correct
        ' if that global matches the devices handled below.
        outBuffer(3) = CByte(GlobalVariables.TotalDevices)
        DataIndex = 4
        ' Reset so the build walk can recompute the same reply length alongside the request
        ' records.
        payloadETO = 0
        TotalDelay = 0
        ' Build walk: appends one record per device starting at offset 4, in the same group/device
        ' order the decode walk will use.
        For i = 0 To GlobalVariables.Board.Group.Count - 1
            For j = 0 To GlobalVariables.Board.Group(i).Device.Count - 1
                Select Case GlobalVariables.Board.Group(i).Device(j).Family
                    Case "Tahoe"
                        ' Tahoe sends a fixed family code of 13 where the Sierra-style families
                        ' send their own FamilyCode property.
                        outBuffer(DataIndex) = CByte(13)
                        DataIndex = DataIndex + 1
                        outBuffer(DataIndex) = GlobalVariables.Board.Group(i).Device(j).ProductID
                        DataIndex = DataIndex + 1
                        ' The 7-bit address is doubled into the 8-bit bus form, e.g. 0x40 becomes
                        ' 0x80. CByte throws if the address is 128 or more, and that happens
                        ' before the Try.
                        outBuffer(DataIndex) = CByte(GlobalVariables.Board.Group(i).Device(j).i2cAddress * 2)
                        DataIndex = DataIndex + 1
                        ' Each device adds 5 to the wait; the per-family reply sizes do not affect
                        ' the delay.
                        TotalDelay = TotalDelay + 5
                        payloadETO += 37
                        'Expected Total outputs
                    Case "Sierra", "SierraB", "Sequoia"
                        ' Sierra, SierraB and Sequoia share one record layout that differs only in
                        ' the first byte, taken from the device.
                        outBuffer(DataIndex) = GlobalVariables.Board.Group(i).Device(j).FamilyCode
                        DataIndex = DataIndex + 1
                        outBuffer(DataIndex) = GlobalVariables.Board.Group(i).Device(j).ProductID
                        DataIndex = DataIndex + 1
                        outBuffer(DataIndex) = CByte(GlobalVariables.Board.Group(i).Device(j).i2cAddress * 2)
                        DataIndex = DataIndex + 1
                        TotalDelay = TotalDelay + 5
                        payloadETO += 37
                    Case "Opus"
                        PartNumber = GlobalVariables.Board.Group(i).Device(j).PartNumber
                        outBuffer(DataIndex) = CByte(17)
                        DataIndex = DataIndex + 1
                        outBuffer(DataIndex) = GlobalVariables.Board.Group(i).Device(j).ProductID
                        DataIndex = DataIndex + 1
                        outBuffer(DataIndex) = CByte(GlobalVariables.Board.Group(i).Device(j).i2cAddress * 2)
                        DataIndex = DataIndex + 1
                        ' For a mapped string "ABCD", this writes &HCD and the next line writes
                        ' &HAB, so the value is sent low byte first.
                        outBuffer(DataIndex) = CByte("&H" & part2fam(PartNumber).Substring(2, 2))
                        DataIndex = DataIndex + 1
                        outBuffer(DataIndex) = CByte("&H" & part2fam(PartNumber).Substring(0, 2))
                        DataIndex = DataIndex + 1
                        TotalDelay = TotalDelay + 5
                        payloadETO += 55
                    Case "ManhattanSVID"
                        outBuffer(DataIndex) = CByte(8)
                        DataIndex = DataIndex + 1
                        outBuffer(DataIndex) = GlobalVariables.Board.Group(i).Device(j).ProductID
                        DataIndex = DataIndex + 1
                        outBuffer(DataIndex) = CByte(GlobalVariables.Board.Group(i).Device(j).i2cAddress * 2)
                        DataIndex = DataIndex + 1
                        ' Loop 0's PMBus address is doubled like the I2C address. The device must
                        ' have at least one LoopNumber entry.
                        outBuffer(DataIndex) = CByte(GlobalVariables.Board.Group(i).Device(j).LoopNumber(0).PMBusAddress * 2)
                        DataIndex = DataIndex + 1

                        ' Fifth byte of this record; it brings the record to the 5 bytes counted
                        ' by the sizing walk.
                        outBuffer(DataIndex) = GlobalVariables.Board.Group(i).Device(j).SiliconVersion
                        DataIndex = DataIndex + 1
                        TotalDelay = TotalDelay + 5
                        PartNumber = GlobalVariables.Board.Group(i).Device(j).PartNumber
                        If PartNumber = "IR38165" Or PartNumber = "IR38265" Or PartNumber = "IR38365" Then
                            payloadETO += 8
                        Else
                            payloadETO += 16
                        End If
                    Case "Malibu", "MalibuR1", "MalibuR2"
                        outBuffer(DataIndex) = CByte(18)
                        DataIndex = DataIndex + 1
                        outBuffer(DataIndex) = GlobalVariables.Board.Group(i).Device(j).ProductID
                        DataIndex = DataIndex + 1
                        outBuffer(DataIndex) = CByte(GlobalVariables.Board.Group(i).Device(j).i2cAddress * 2)
                        DataIndex = DataIndex + 1
                        outBuffer(DataIndex) = CByte(GlobalVariables.Board.Group(i).Device(j).LoopNumber(0).PMBusAddress * 2)
                        DataIndex = DataIndex + 1
                        TotalDelay = TotalDelay + 5
                        payloadETO += 18
                End Select
            Next
        Next

        'Update message length
        outBuffer(0) = CByte((DataIndex - 2) Mod 256)
        ' The length excludes the two length bytes themselves and is split little-endian across
        ' bytes 0 and 1. For one Tahoe device DataIndex ends at 7, giving length 5: byte 0 = 5,
        ' byte 1 = 0.
        outBuffer(1) = CByte((DataIndex - 2) \ 256)

        ' DataIndex now equals the number of bytes filled, which is also the whole outBuffer
        ' length.
        bytesToRead = DataIndex

        ' Only the USB exchange and decoding are covered. Sizing and building above can still
        ' throw to the caller.
        Try

            ' Clears stale data in both directions so the coming read cannot pick up an earlier
            ' reply and misalign every offset.
            SI_FlushBuffers(hUSBDevice, 64, 64)

            bytesRead = 0

            ' Passing element 0 hands the call the start of the array. A zero return together with
            ' a full byte count counts as success.
            ret = SI_Write(hUSBDevice, outBuffer(0), bytesToRead, bytesRead, 0)

            If bytesRead <> bytesToRead Or ret <> 0 Then
                UsbError = -1
            Else
                UsbError = 0
            End If

            ' Gives the board time to poll all devices before the reply is read. For 3 devices
            ' with DelayFactor 1 the wait is 5 + 15 = 20 ms. CInt rounds a fractional factor to
            ' whole milliseconds.
            Threading.Thread.Sleep(CInt(5 + (TotalDelay * DelayFactor)))

            bytesRead = 0

            ' Requests exactly the precomputed reply length. Decoding happens only when that many
            ' bytes arrive.
            ret = SI_Read(hUSBDevice, inBuffer(0), payloadETO, bytesRead, 0)


            ' On a short or failed read no device field is touched, so the devices keep their
            ' previous values.
            If bytesRead <> payloadETO Or ret <> 0 Then
                UsbError = -1
            Else
                UsbError = 0
                ' Decode walk: restart at the first reply byte and consume each device's record in
                ' the same order it was requested.
                DataIndex = 0
                For i = 0 To GlobalVariables.Board.Group.Count - 1
                    For j = 0 To GlobalVariables.Board.Group(i).Device.Count - 1
                        Select Case GlobalVariables.Board.Group(i).Device(j).Family
                            Case "Tahoe"
                                ' When ForceI2cPMBusOk is set, the status is forced to 2 instead
                                ' of the reported byte. The byte is still skipped so later offsets
                                ' stay aligned.
                                If ForceI2cPMBusOk Then
                                    GlobalVariables.Board.Group(i).Device(j).i2cOK = 2
                                Else
                                    GlobalVariables.Board.Group(i).Device(j).i2cOK = inBuffer(DataIndex)
                                End If
                                DataIndex = DataIndex + 1

                                    ' Current is read as a 15-bit value, high byte text first,
                                    ' then made a signed integer and scaled by the register's
                                    ' Delta. Fields arrive low byte first.
                                    strMagn = Int2Bin(inBuffer(DataIndex + 1), 7) & Int2Bin(inBuffer(DataIndex), 8)
                                    GlobalVariables.Board.Group(i).Device(j).LoopAIout = (Bin2Int(strMagn, True) * Tahoe.LP0_IOUT_SLOW.Delta)
                                    DataIndex = DataIndex + 2

                                    ' The fault loops read bit l at character 7 - l, so Byte2Bin
                                    ' text is most significant first. Substring(4, 4) therefore
                                    ' keeps the high byte's low nibble, giving a 12-bit unsigned
                                    ' voltage code.
                                    strMagn = Byte2Bin(inBuffer(DataIndex + 1)).Substring(4, 4) & Byte2Bin(inBuffer(DataIndex))
                                    GlobalVariables.Board.Group(i).Device(j).LoopAVout = (Bin2Int(strMagn, False) * Tahoe.LP0_VOUT_SLOW.Delta)
                                    DataIndex = DataIndex + 2

                                    strMagn = Byte2Bin(inBuffer(DataIndex + 1)).Substring(4, 4) & Byte2Bin(inBuffer(DataIndex))
                                    ' Temperature uses the same 12-bit layout as voltage but is
                                    ' interpreted as signed.
                                    GlobalVariables.Board.Group(i).Device(j).LoopATemp = (Bin2Int(strMagn, True) * Tahoe.LP0_TEMP.Delta)
                                    DataIndex = DataIndex + 2

                                    ' Twelve fault bytes expand to 96 flags: bit l of byte k goes
                                    ' to index k × 8 + l. For example, byte 1 bit 3 lands in
                                    ' LoopAFault(11).
                                    For k = 0 To 11
                                        For l = 0 To 7
                                            GlobalVariables.Board.Group(i).Device(j).LoopAFault(l + k * 8) = CInt(Byte2Bin(inBuffer(DataIndex)).Substring(7 - l, 1))
                                        Next
                                        DataIndex = DataIndex + 1
                                    Next

                                    ' Loop B repeats the 18-byte layout with the LP1 register
                                    ' scales.
                                    strMagn = Int2Bin(inBuffer(DataIndex + 1), 7) & Int2Bin(inBuffer(DataIndex), 8)
                                    GlobalVariables.Board.Group(i).Device(j).LoopBIout = Bin2Int(strMagn, True) * Tahoe.LP1_IOUT_SLOW.Delta
                                    DataIndex = DataIndex + 2

                                    strMagn = Byte2Bin(inBuffer(DataIndex + 1)).Substring(4, 4) & Byte2Bin(inBuffer(DataIndex))
                                    GlobalVariables.Board.Group(i).Device(j).LoopBVout = Bin2Int(strMagn, False) * Tahoe.LP1_VOUT_SLOW.Delta
                                    DataIndex = DataIndex + 2

                                    strMagn = Byte2Bin(inBuffer(DataIndex + 1)).Substring(4, 4) & Byte2Bin(inBuffer(DataIndex))
                                    GlobalVariables.Board.Group(i).Device(j).LoopBTemp = Bin2Int(strMagn, True) * Tahoe.LP1_TEMP.Delta
                                    DataIndex = DataIndex + 2

                                    For k = 0 To 11
                                        For l = 0 To 7
                                            GlobalVariables.Board.Group(i).Device(j).LoopBFault(l + k * 8) = CInt(Byte2Bin(inBuffer(DataIndex)).Substring(7 - l, 1))
                                        Next
                                        DataIndex = DataIndex + 1
                                    Next

                            ' Same layout as Tahoe, but scaled with the Sierra register Deltas.
                            Case "Sierra"
                                If ForceI2cPMBusOk Then
                                    GlobalVariables.Board.Group(i).Device(j).i2cOK = 2
                                Else
                                    GlobalVariables.Board.Group(i).Device(j).i2cOK = inBuffer(DataIndex)
                                End If
                                DataIndex = DataIndex + 1

                                    strMagn = Int2Bin(inBuffer(DataIndex + 1), 7) & Int2Bin(inBuffer(DataIndex), 8)
                                    GlobalVariables.Board.Group(i).Device(j).LoopAIout = (Bin2Int(strMagn, True) * Sierra.LP0_IOUT_SLOW.Delta)
                                    DataIndex = DataIndex + 2

                                    strMagn = Byte2Bin(inBuffer(DataIndex + 1)).Substring(4, 4) & Byte2Bin(inBuffer(DataIndex))
                                    GlobalVariables.Board.Group(i).Device(j).LoopAVout = (Bin2Int(strMagn, False) * Sierra.LP0_VOUT_SLOW.Delta)
                                    DataIndex = DataIndex + 2

                                    strMagn = Byte2Bin(inBuffer(DataIndex + 1)).Substring(4, 4) & Byte2Bin(inBuffer(DataIndex))
                                    GlobalVariables.Board.Group(i).Device(j).LoopATemp = (Bin2Int(strMagn, True) * Sierra.LP0_TEMP.Delta)
                                    DataIndex = DataIndex + 2

                                    For k = 0 To 11
                                        For l = 0 To 7
                                            GlobalVariables.Board.Group(i).Device(j).LoopAFault(l + k * 8) = CInt(Byte2Bin(inBuffer(DataIndex)).Substring(7 - l, 1))
                                        Next
                                        DataIndex = DataIndex + 1
                                    Next

                                    strMagn = Int2Bin(inBuffer(DataIndex + 1), 7) & Int2Bin(inBuffer(DataIndex), 8)
                                    GlobalVariables.Board.Group(i).Device(j).LoopBIout = (Bin2Int(strMagn, True) * Sierra.LP1_IOUT_SLOW.Delta)
                                    DataIndex = DataIndex + 2

                                    strMagn = Byte2Bin(inBuffer(DataIndex + 1)).Substring(4, 4) & Byte2Bin(inBuffer(DataIndex))
                                    GlobalVariables.Board.Group(i).Device(j).LoopBVout = (Bin2Int(strMagn, False) * Sierra.LP1_VOUT_SLOW.Delta)
                                    DataIndex = DataIndex + 2

                                    strMagn = Byte2Bin(inBuffer(DataIndex + 1)).Substring(4, 4) & Byte2Bin(inBuffer(DataIndex))
                                    GlobalVariables.Board.Group(i).Device(j).LoopBTemp = (Bin2Int(strMagn, True) * Sierra.LP1_TEMP.Delta)
                                    DataIndex = DataIndex + 2

                                    For k = 0 To 11
                                        For l = 0 To 7
                                            GlobalVariables.Board.Group(i).Device(j).LoopBFault(l + k * 8) = CInt(Byte2Bin(inBuffer(DataIndex)).Substring(7 - l, 1))
                                        Next
                                        DataIndex = DataIndex + 1
                                    Next

                            ' Sequoia shares the SierraB Deltas. Sierra sits in its own case
                            ' above, so it keeps its own scales.
                            Case "SierraB", "Sequoia"
                                If ForceI2cPMBusOk Then
                                    GlobalVariables.Board.Group(i).Device(j).i2cOK = 2
                                Else
                                    GlobalVariables.Board.Group(i).Device(j).i2cOK = inBuffer(DataIndex)
                                End If
                                DataIndex = DataIndex + 1

                                    strMagn = Int2Bin(inBuffer(DataIndex + 1), 7) & Int2Bin(inBuffer(DataIndex), 8)
                                    GlobalVariables.Board.Group(i).Device(j).LoopAIout = (Bin2Int(strMagn, True) * SierraB.LP0_IOUT_SLOW.Delta)
                                    DataIndex = DataIndex + 2

                                    strMagn = Byte2Bin(inBuffer(DataIndex + 1)).Substring(4, 4) & Byte2Bin(inBuffer(DataIndex))
                                    GlobalVariables.Board.Group(i).Device(j).LoopAVout = (Bin2Int(strMagn, False) * SierraB.LP0_VOUT_SLOW.Delta)
                                    DataIndex = DataIndex + 2

                                    strMagn = Byte2Bin(inBuffer(DataIndex + 1)).Substring(4, 4) & Byte2Bin(inBuffer(DataIndex))
                                    GlobalVariables.Board.Group(i).Device(j).LoopATemp = (Bin2Int(strMagn, True) * SierraB.LP0_TEMP.Delta)
                                    DataIndex = DataIndex + 2

                                    For k = 0 To 11
                                        For l = 0 To 7
                                            GlobalVariables.Board.Group(i).Device(j).LoopAFault(l + k * 8) = CInt(Byte2Bin(inBuffer(DataIndex)).Substring(7 - l, 1))
                                        Next
                                        DataIndex = DataIndex + 1
                                    Next

                                    strMagn = Int2Bin(inBuffer(DataIndex + 1), 7) & Int2Bin(inBuffer(DataIndex), 8)
                                    GlobalVariables.Board.Group(i).Device(j).LoopBIout = (Bin2Int(strMagn, True) * SierraB.LP1_IOUT_SLOW.Delta)
                                    DataIndex = DataIndex + 2

                                    strMagn = Byte2Bin(inBuffer(DataIndex + 1)).Substring(4, 4) & Byte2Bin(inBuffer(DataIndex))
                                    GlobalVariables.Board.Group(i).Device(j).LoopBVout = (Bin2Int(strMagn, False) * SierraB.LP1_VOUT_SLOW.Delta)
                                    DataIndex = DataIndex + 2

                                    strMagn = Byte2Bin(inBuffer(DataIndex + 1)).Substring(4, 4) & Byte2Bin(inBuffer(DataIndex))
                                    GlobalVariables.Board.Group(i).Device(j).LoopBTemp = (Bin2Int(strMagn, True) * SierraB.LP1_TEMP.Delta)
                                    DataIndex = DataIndex + 2

                                    For k = 0 To 11
                                        For l = 0 To 7
                                            GlobalVariables.Board.Group(i).Device(j).LoopBFault(l + k * 8) = CInt(Byte2Bin(inBuffer(DataIndex)).Substring(7 - l, 1))
                                        Next
                                        DataIndex = DataIndex + 1
                                    Next

                            ' Opus carries three 18-byte loop blocks after its status byte,
                            ' matching the 55 bytes counted during sizing.
                            Case "Opus"
                                If ForceI2cPMBusOk Then
                                    GlobalVariables.Board.Group(i).Device(j).i2cOK = 2
                                Else
                                    GlobalVariables.Board.Group(i).Device(j).i2cOK = inBuffer(DataIndex)
                                End If
                                DataIndex = DataIndex + 1

                                    strMagn = Int2Bin(inBuffer(DataIndex + 1), 7) & Int2Bin(inBuffer(DataIndex), 8)
                                    GlobalVariables.Board.Group(i).Device(j).LoopAIout = (Bin2Int(strMagn, True) * Opus.LP0_IOUT_SLOW.Delta)
                                    DataIndex = DataIndex + 2

                                    strMagn = Byte2Bin(inBuffer(DataIndex + 1)).Substring(4, 4) & Byte2Bin(inBuffer(DataIndex))
                                    GlobalVariables.Board.Group(i).Device(j).LoopAVout = (Bin2Int(strMagn, False) * Opus.LP0_VOUT_SLOW.Delta)
                                    DataIndex = DataIndex + 2

                                    strMagn = Byte2Bin(inBuffer(DataIndex + 1)).Substring(4, 4) & Byte2Bin(inBuffer(DataIndex))
                                    GlobalVariables.Board.Group(i).Device(j).LoopATemp = (Bin2Int(strMagn, True) * Opus.LP0_TEMP.Delta)
                                    DataIndex = DataIndex + 2

                                    For k = 0 To 11
                                        For l = 0 To 7
                                            GlobalVariables.Board.Group(i).Device(j).LoopAFault(l + k * 8) = CInt(Byte2Bin(inBuffer(DataIndex)).Substring(7 - l, 1))
                                        Next
                                        DataIndex = DataIndex + 1
                                    Next

                                    strMagn = Int2Bin(inBuffer(DataIndex + 1), 7) & Int2Bin(inBuffer(DataIndex), 8)
                                    GlobalVariables.Board.Group(i).Device(j).LoopBIout = (Bin2Int(strMagn, True) * Opus.LP1_IOUT_SLOW.Delta)
                                    DataIndex = DataIndex + 2

                                    strMagn = Byte2Bin(inBuffer(DataIndex + 1)).Substring(4, 4) & Byte2Bin(inBuffer(DataIndex))
                                    GlobalVariables.Board.Group(i).Device(j).LoopBVout = (Bin2Int(strMagn, False) * Opus.LP1_VOUT_SLOW.Delta)
                                    DataIndex = DataIndex + 2

                                    strMagn = Byte2Bin(inBuffer(DataIndex + 1)).Substring(4, 4) & Byte2Bin(inBuffer(DataIndex))
                                    GlobalVariables.Board.Group(i).Device(j).LoopBTemp = (Bin2Int(strMagn, True) * Opus.LP1_TEMP.Delta)
                                    DataIndex = DataIndex + 2

                                    For k = 0 To 11
                                        For l = 0 To 7
                                            GlobalVariables.Board.Group(i).Device(j).LoopBFault(l + k * 8) = CInt(Byte2Bin(inBuffer(DataIndex)).Substring(7 - l, 1))
                                        Next
                                        DataIndex = DataIndex + 1
                                    Next

                                    strMagn = Int2Bin(inBuffer(DataIndex + 1), 7) & Int2Bin(inBuffer(DataIndex), 8)
                                    GlobalVariables.Board.Group(i).Device(j).LoopCIout = (Bin2Int(strMagn, True) * Opus.LP1_IOUT_SLOW.Delta)
                                    DataIndex = DataIndex + 2

                                    strMagn = Byte2Bin(inBuffer(DataIndex + 1)).Substring(4, 4) & Byte2Bin(inBuffer(DataIndex))
                                    GlobalVariables.Board.Group(i).Device(j).LoopCVout = (Bin2Int(strMagn, False) * Opus.LP1_VOUT_SLOW.Delta)
                                    DataIndex = DataIndex + 2

                                    strMagn = Byte2Bin(inBuffer(DataIndex + 1)).Substring(4, 4) & Byte2Bin(inBuffer(DataIndex))
                                    GlobalVariables.Board.Group(i).Device(j).LoopCTemp = (Bin2Int(strMagn, True) * Opus.LP1_TEMP.Delta)
                                    DataIndex = DataIndex + 2

                                    For k = 0 To 11
                                        For l = 0 To 7
                                            GlobalVariables.Board.Group(i).Device(j).LoopCFault(l + k * 8) = CInt(Byte2Bin(inBuffer(DataIndex)).Substring(7 - l, 1))
                                        Next
                                        DataIndex = DataIndex + 1
                                    Next


                            ' This family's reply layout depends on part number. The split below
                            ' must use the same three part numbers as the sizing walk.
                            Case "ManhattanSVID"
                                If ForceI2cPMBusOk Then
                                    GlobalVariables.Board.Group(i).Device(j).i2cOK = 2
                                Else
                                    GlobalVariables.Board.Group(i).Device(j).i2cOK = inBuffer(DataIndex)
                                End If
                                DataIndex = DataIndex + 1
                                Select Case GlobalVariables.Board.Group(i).Device(j).PartNumber
                                    'According to CSMP-739
                                    Case "IR38165", "IR38265", "IR38365"
                                        ' Single-byte fields with fixed scaling: Vin counts
                                        ' eighths and Iin counts sixteenths, e.g. a raw 96 gives
                                        ' Vin 12.0.
                                        GlobalVariables.Board.Group(i).Device(j).Vin = (inBuffer(DataIndex) / 8)
                                        DataIndex = DataIndex + 1
                                        GlobalVariables.Board.Group(i).Device(j).Iin = (inBuffer(DataIndex) / 16)
                                        DataIndex = DataIndex + 1
                                        ' This Vout is the one big-endian field here, in units of
                                        ' 1/64. Bytes 0x03, 0x00 give 768 / 64 = 12.0.
                                        GlobalVariables.Board.Group(i).Device(j).LoopAVout = (inBuffer(DataIndex) * 256 + inBuffer(DataIndex + 1)) / 64
                                        DataIndex = DataIndex + 2
                                        GlobalVariables.Board.Group(i).Device(j).LoopAIout = (inBuffer(DataIndex) / 4)
                                        DataIndex = DataIndex + 1
                                        ' Temperature is offset by 40, so a raw 65 means 25.
                                        GlobalVariables.Board.Group(i).Device(j).LoopATemp = inBuffer(DataIndex) - 40
                                        DataIndex = DataIndex + 1
                                        ' The compact record has one fault byte, so only
                                        ' LoopAFault(0) to (7) are refreshed; higher indices keep
                                        ' old values.
                                        For l = 0 To 7
                                            GlobalVariables.Board.Group(i).Device(j).LoopAFault(l) = CInt(Byte2Bin(inBuffer(DataIndex)).Substring(7 - l, 1))
                                        Next
                                        DataIndex = DataIndex + 1
                                    ' The 16-byte record adds a PMBus status byte after the I2C
                                    ' status, with the same ForceI2cPMBusOk override.
                                    Case Else
                                        If ForceI2cPMBusOk Then
                                            GlobalVariables.Board.Group(i).Device(j).LoopNumber(0).PMBusOK = 2
                                        Else
                                            GlobalVariables.Board.Group(i).Device(j).LoopNumber(0).PMBusOK = inBuffer(DataIndex)
                                        End If
                                        DataIndex = DataIndex + 1
                                        ' Two-byte linear field, low byte first: the mantissa is
                                        ' the high byte's low 3 bits followed by the low byte, and
                                        ' the exponent is the high byte's top 5 bits. The value is
                                        ' mantissa × 2^exponent.
                                        strMagn = Byte2Bin(inBuffer(DataIndex + 1)).Substring(5, 3) & Byte2Bin(inBuffer(DataIndex))
                                        strSign = Byte2Bin(inBuffer(DataIndex + 1)).Substring(0, 5)
                                        GlobalVariables.Board.Group(i).Device(j).Vin = (Sbin2Sng(strMagn) * (2 ^ Sbin2Sng(strSign)))
                                        DataIndex = DataIndex + 2
                                        GlobalVariables.Board.Group(i).Device(j).Iin = (inBuffer(DataIndex) / 16)
                                        DataIndex = DataIndex + 1
                                        ' Vout uses a fixed exponent of -8. Bytes 0x00, 0x0C give
                                        ' 3072 × 2^-8 = 12.0.
                                        strSign = CStr(-8)
                                        GlobalVariables.Board.Group(i).Device(j).LoopAVout = ((inBuffer(DataIndex + 1) * 256 + inBuffer(DataIndex)) * (2 ^ CDbl(strSign)))
                                        DataIndex = DataIndex + 2
                                        strMagn = Byte2Bin(inBuffer(DataIndex + 1)).Substring(5, 3) & Byte2Bin(inBuffer(DataIndex))
                                        strSign = Byte2Bin(inBuffer(DataIndex + 1)).Substring(0, 5)
                                        GlobalVariables.Board.Group(i).Device(j).LoopAIout = (Sbin2Sng(strMagn) * (2 ^ Sbin2Sng(strSign)))
                                        DataIndex = DataIndex + 2
                                        strMagn = Byte2Bin(inBuffer(DataIndex + 1)).Substring(5, 3) & Byte2Bin(inBuffer(DataIndex))
                                        strSign = Byte2Bin(inBuffer(DataIndex + 1)).Substring(0, 5)
                                        GlobalVariables.Board.Group(i).Device(j).LoopATemp = (Sbin2Sng(strMagn) * (2 ^ Sbin2Sng(strSign)))
                                        DataIndex = DataIndex + 2
                                        ' Four reply bytes (2 + 1 + 1) are skipped unread but
                                        ' still counted in the 16-byte record, so the fault byte
                                        ' lands at the right offset.
                                        DataIndex = DataIndex + 2
                                        DataIndex = DataIndex + 1
                                        DataIndex = DataIndex + 1
                                        For l = 0 To 7
                                            GlobalVariables.Board.Group(i).Device(j).LoopAFault(l) = CInt(Byte2Bin(inBuffer(DataIndex)).Substring(7 - l, 1))
                                        Next
                                        DataIndex = DataIndex + 1
                                End Select

                            ' Both status bytes are always consumed. With ForceI2cPMBusOk only
                            ' PMBusOK is forced, and i2cOK keeps its previous value.
                            Case "Malibu", "MalibuR1", "MalibuR2"
                                If ForceI2cPMBusOk Then
                                    GlobalVariables.Board.Group(i).Device(j).LoopNumber(0).PMBusOK = 2
                                Else
                                    GlobalVariables.Board.Group(i).Device(j).i2cOK = inBuffer(DataIndex)
                                    GlobalVariables.Board.Group(i).Device(j).LoopNumber(0).PMBusOK = inBuffer(DataIndex + 1)
                                End If
                                ' The next three fields use the linear mantissa/exponent format
                                ' described for the other family.
                                DataIndex = DataIndex + 2 '2 bytes mix of i2cOk and PMBusOk
                                strMagn = Byte2Bin(inBuffer(DataIndex + 1)).Substring(5, 3) & Byte2Bin(inBuffer(DataIndex))
                                strSign = Byte2Bin(inBuffer(DataIndex + 1)).Substring(0, 5)
                                GlobalVariables.Board.Group(i).Device(j).Vin = (Sbin2Sng(strMagn) * (2 ^ Sbin2Sng(strSign)))
                                DataIndex = DataIndex + 2
                                strMagn = Byte2Bin(inBuffer(DataIndex + 1)).Substring(5, 3) & Byte2Bin(inBuffer(DataIndex))
                                strSign = Byte2Bin(inBuffer(DataIndex + 1)).Substring(0, 5)
                                GlobalVariables.Board.Group(i).Device(j).Iin = (Sbin2Sng(strMagn) * (2 ^ Sbin2Sng(strSign)))
                                DataIndex = DataIndex + 2
                                ' The low 5 bits of this byte are a signed exponent that applies
                                ' to the following Vout. It is also stored so other code can use
                                ' it.
                                Dim VoutMode As Integer = Bin2Int(Byte2Bin(inBuffer(DataIndex)).Substring(3, 5), True)
                                GlobalVariables.Board.Group(i).Device(j).LoopAVoutMode = VoutMode
                                DataIndex = DataIndex + 1
                                ' Vout is little-endian and scaled by 2^VoutMode. With VoutMode -9
                                ' and bytes 0x00, 0x18: 6144 × 2^-9 = 12.0.
                                GlobalVariables.Board.Group(i).Device(j).LoopAVout = ((inBuffer(DataIndex + 1) * 256 + inBuffer(DataIndex)) * (2 ^ VoutMode))
                                DataIndex = DataIndex + 2
                                strMagn = Byte2Bin(inBuffer(DataIndex + 1)).Substring(5, 3) & Byte2Bin(inBuffer(DataIndex))
                                strSign = Byte2Bin(inBuffer(DataIndex + 1)).Substring(0, 5)
                                GlobalVariables.Board.Group(i).Device(j).LoopAIout = (Sbin2Sng(strMagn) * (2 ^ Sbin2Sng(strSign)))
                                DataIndex = DataIndex + 2
                                strMagn = Byte2Bin(inBuffer(DataIndex + 1)).Substring(5, 3) & Byte2Bin(inBuffer(DataIndex))
                                strSign = Byte2Bin(inBuffer(DataIndex + 1)).Substring(0, 5)
                                GlobalVariables.Board.Group(i).Device(j).LoopATemp = (Sbin2Sng(strMagn) * (2 ^ Sbin2Sng(strSign)))
                                DataIndex = DataIndex + 2
                                ' Stored as a raw 16-bit little-endian word; bits are not split
                                ' out here.
                                GlobalVariables.Board.Group(i).Device(j).LoopNumber(0).StatusWord = inBuffer(DataIndex + 1) * 256 + inBuffer(DataIndex)
                                DataIndex = DataIndex + 2
                                ' Operation and on/off configuration are kept as raw register
                                ' bytes.
                                GlobalVariables.Board.Group(i).Device(j).LoopNumber(0).Operation = inBuffer(DataIndex)
                                DataIndex = DataIndex + 1
                                GlobalVariables.Board.Group(i).Device(j).LoopNumber(0).OnOffConfig = inBuffer(DataIndex)
                                DataIndex = DataIndex + 1

                                ' The final fault byte refreshes LoopAFault(0) to (7), which
                                ' completes the 18 bytes counted for this family.
                                For l = 0 To 7
                                    GlobalVariables.Board.Group(i).Device(j).LoopAFault(l) = CInt(Byte2Bin(inBuffer(DataIndex)).Substring(7 - l, 1))
                                Next
                                DataIndex = DataIndex + 1

                        End Select
                    Next
                Next
            End If
        Catch ex As Exception
            'Error
            UsbError = -1
        End Try

    End Sub

End Module
