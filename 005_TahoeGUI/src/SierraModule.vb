' Reads, writes and interprets the register contents of every device handled through the Board
' collection's groups. The read and write routines turn each device's cached PageBuffer hex
' strings into lists of BufferClass entries, tagged with page index and address, and pass them to
' the buffer-list transfer routines. SierraConfigureI2cAddress compares the address settings held
' in the register cache with the ones read back from the device. It then writes them in a fixed
' order and updates the device's stored i2cAddress to match. The remaining functions decode
' register values, average the per-channel APC registers, look up a switching frequency and gather
' the page strings used for a checksum.
Imports System.Math

Module SierraModule

    ''' <summary>
    ''' SIERRA_REG_PASSWORD is the value SierraSetUserPassword puts in the REG_PASSWORD register
    ''' before writing it to each device.
    ''' </summary>
    Public Const SIERRA_REG_PASSWORD As Integer = &H742B
    Public Const SIERRA_TRIM_PASSWORD As Integer = &HED59
    Public Const SIERRA_NVM_PASSWORD As Integer = &H8A1

    Public SierraPages As Byte() = {&H20, &H21, &H22, &H30, &H31, &H32, &H40, &H50, &H60, &H61, &H62, &H70, &H0, &H1}

    ''' <summary>
    ''' Fault text table with "?" marking entries that have no description; a decoder can index it
    ''' directly and show the text.
    ''' </summary>
    Public SierraFaults1() As String = {"Invalid register password", "?", "CRC error on trim space", "CRC error on config space", "?", "?",
                                       "?", "?", "No more Multi-Config Section in NVM", "Multi-Config selection error", "?",
                                       "VDD UVLO", "?", "?", "?", "Invalid Loop Mode Setting", "?",
                                       "NVM Upload Related fault", "?", "NVM Full", "?", "?", "?", "Input UVP",
                                       "Input OVP", "Input OC Waring", "Input Power Warning PIN_ALERT#", "Input Over Power Protection", "?", "?", "?",
                                       "?", "VR_HOT (Temp Alert)", "Over Temperature Protection", "Inst. OCP Protection", "Avg OCP Protection",
                                       "Avg OCP Warning", "Ph1 P2CL", "Ph2 P2CL", "Ph3 P2CL", "Ph4 P2CL", "Ph5 P2CL", "Ph6 P2CL",
                                       "Ph7 P2CL", "Ph8 P2CL", "?", "PWM_VID Frequency out of range", "Fixed OOVP", "Tracking OOVP",
                                       "Fixed OUVP", "Tracking OUVP", "Ph1 High Side Short", "Ph2 High Side Short",
                                       "Ph3 High Side Short", "Ph4 High Side Short", "Ph5 High Side Short", "Ph6 High Side Short",
                                       "Ph7 High Side Short", "Ph8 High Side Short", "?", "?", "?", "?",
                                       "?", "?", "?", "?", "?", "Driver is not Ready - PWM", "Vout over Vout_Max",
                                       "Ch1 Phase Fault", "Ch2 Phase Fault", "Ch3 Phase Fault", "Ch4 Phase Fault",
                                       "Ch5 Phase Fault", "Ch6 Phase Fault", "Ch7 Phase Fault", "Ch8 Phase Fault",
                                       "Driver is not Ready - Imon", "PWM short to GND", "PWM Open Fault", "Driver Fault",
                                       "Vaux UVP", "Missing Driver/Power Stage", "?", "Fast OC Warning", "?", "?", "?",
                                       "?", "?", "?", "?", "?", "?", "?"}

    ''' <summary>
    ''' Identical to SierraFaults1 entry for entry, except that the input power warning entry after
    ''' "Input OC Waring" is "?" here.
    ''' </summary>
    Public SierraFaults2() As String = {"Invalid register password", "?", "CRC error on trim space", "CRC error on config space", "?", "?",
                                       "?", "?", "No more Multi-Config Section in NVM", "Multi-Config selection error", "?",
                                       "VDD UVLO", "?", "?", "?", "Invalid Loop Mode Setting", "?",
                                       "NVM Upload Related fault", "?", "NVM Full", "?", "?", "?", "Input UVP",
                                       "Input OVP", "Input OC Waring", "?", "Input Over Power Protection", "?", "?", "?",
                                       "?", "VR_HOT (Temp Alert)", "Over Temperature Protection", "Inst. OCP Protection", "Avg OCP Protection",
                                       "Avg OCP Warning", "Ph1 P2CL", "Ph2 P2CL", "Ph3 P2CL", "Ph4 P2CL", "Ph5 P2CL", "Ph6 P2CL",
                                       "Ph7 P2CL", "Ph8 P2CL", "?", "PWM_VID Frequency out of range", "Fixed OOVP", "Tracking OOVP",
                                       "Fixed OUVP", "Tracking OUVP", "Ph1 High Side Short", "Ph2 High Side Short",
                                       "Ph3 High Side Short", "Ph4 High Side Short", "Ph5 High Side Short", "Ph6 High Side Short",
                                       "Ph7 High Side Short", "Ph8 High Side Short", "?", "?", "?", "?",
                                       "?", "?", "?", "?", "?", "Driver is not Ready - PWM", "Vout over Vout_Max",
                                       "Ch1 Phase Fault", "Ch2 Phase Fault", "Ch3 Phase Fault", "Ch4 Phase Fault",
                                       "Ch5 Phase Fault", "Ch6 Phase Fault", "Ch7 Phase Fault", "Ch8 Phase Fault",
                                       "Driver is not Ready - Imon", "PWM short to GND", "PWM Open Fault", "Driver Fault",
                                       "Vaux UVP", "Missing Driver/Power Stage", "?", "Fast OC Warning", "?", "?", "?",
                                       "?", "?", "?", "?", "?", "?", "?"}

    ''' <summary>
    ''' Property names in a fixed order: twenty PidLoopA names, then the same twenty for PidLoopB,
    ''' then five LoopA names, five LoopB names and four sense-resistor names, 54 in all.
    ''' </summary>
    Public SierraUserProperties() As String = {"PidLoopAVinNormal", "PidLoopAVout", "PidLoopARL2", "PidLoopAL2", "PidLoopAExtRfb", "PidLoopAExtCfb",
                                               "PidLoopALbuckDCR", "PidLoopALbuck", "PidLoopABank1Ncap", "PidLoopABank1RC1", "PidLoopABank1C1",
                                               "PidLoopABank2Ncap", "PidLoopABank2RC1", "PidLoopABank2C1", "PidLoopABank3Ncap", "PidLoopABank3RC1",
                                               "PidLoopABank3C1", "PidLoopABank4Ncap", "PidLoopABank4RC1", "PidLoopABank4C1", "PidLoopBVinNormal",
                                               "PidLoopBVout", "PidLoopBRL2", "PidLoopBL2", "PidLoopBExtRfb", "PidLoopBExtCfb", "PidLoopBLbuckDCR",
                                               "PidLoopBLbuck", "PidLoopBBank1Ncap", "PidLoopBBank1RC1", "PidLoopBBank1C1", "PidLoopBBank2Ncap",
                                               "PidLoopBBank2RC1", "PidLoopBBank2C1", "PidLoopBBank3Ncap", "PidLoopBBank3RC1", "PidLoopBBank3C1",
                                               "PidLoopBBank4Ncap", "PidLoopBBank4RC1", "PidLoopBBank4C1", "LoopAUseRc", "LoopARb", "LoopARc",
                                               "LoopACb", "LoopAMismatch", "LoopBUseRc", "LoopBRb", "LoopBRc", "LoopBCb", "LoopBMismatch",
                                               "VinSenseR1", "VinSenseR2", "VauxSenseR1", "VauxSenseR2"}

    ''' <summary>
    ''' Sends the register password to every device in every group, walking groups in order and then
    ''' the devices within each group; write results are not checked.
    ''' </summary>
    Public Sub SierraSetUserPassword()
        For groupIndex = 0 To Board.Group.Count - 1
            For deviceIndex As Integer = 0 To Board.Group(groupIndex).NumberOfDevices - 1
                UpdateRegisterValue(groupIndex, deviceIndex, Sierra.REG_PASSWORD, SIERRA_REG_PASSWORD)
                ' The cache has to be updated first, because WriteRegister is given only the page
                ' index and address and takes the value from there.
                WriteRegister(groupIndex, deviceIndex, Sierra.REG_PASSWORD.PageIndex, Sierra.REG_PASSWORD.Address)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Single-device form of the sweep above, with the same update-then-write order.
    ''' </summary>
    Public Sub SierraSetUserPassword(groupIndex As Integer, deviceIndex As Integer)
        UpdateRegisterValue(groupIndex, deviceIndex, Sierra.REG_PASSWORD, SIERRA_REG_PASSWORD)
        WriteRegister(groupIndex, deviceIndex, Sierra.REG_PASSWORD.PageIndex, Sierra.REG_PASSWORD.Address)
    End Sub

    ''' <summary>
    ''' Moves a device to new address settings without losing contact with it. Returns True once the
    ''' device's stored i2cAddress has been set to the address those settings produce, and False on
    ''' any failed read or write or on the rejected case below. Nonzero WriteRegisterList or
    ''' WriteRegister results are treated as failure.
    ''' </summary>
    Public Function SierraConfigureI2cAddress(groupIndex As Integer, deviceIndex As Integer) As Boolean
        Dim sierraRegList As New List(Of RegisterClass)
        Dim newI2cAddress As Integer
        Dim diff As Integer

        ' These six values are taken from the cache before the readback, so they hold the settings
        ' the user wants; the readback that follows refreshes the cache with what the device
        ' actually has.
        Dim xv_decode_sel As Integer = GetRegisterValue(groupIndex, deviceIndex, Sierra.XV_DECODE_SEL)
        Dim sadr_pmb As Integer = GetRegisterValue(groupIndex, deviceIndex, Sierra.NVM_PMB_SADDR)
        Dim saddr_override_xv As Integer = GetRegisterValue(groupIndex, deviceIndex, Sierra.XV_SADDR_OVERRIDE)
        Dim saddr_base As Integer = GetRegisterValue(groupIndex, deviceIndex, Sierra.SADDR_BASE)
        Dim xv_trim_sel As Integer = GetRegisterValue(groupIndex, deviceIndex, Sierra.USE_TRIM_XV_SADDR)
        Dim xv_mode As Integer = GetRegisterValue(groupIndex, deviceIndex, Sierra.XV_MODE)

        'Read current settings
        sierraRegList.Clear()
        sierraRegList.Add(Sierra.XV_SADDR_BASE_TRIM)
        sierraRegList.Add(Sierra.XV_DECODE_SEL)
        sierraRegList.Add(Sierra.NVM_PMB_SADDR)
        sierraRegList.Add(Sierra.XV_SADDR)
        sierraRegList.Add(Sierra.SADDR_BASE)
        sierraRegList.Add(Sierra.XV_SADDR_OVERRIDE)
        sierraRegList.Add(Sierra.USE_TRIM_XV_SADDR)
        ' A True result from the read ends the method with False before anything has been written.
        If ReadRegisterList(groupIndex, deviceIndex, sierraRegList) Then Return False

        ' Values named _rb or _tmp are the device's current settings; the earlier variables hold
        ' the requested ones.
        Dim saddr_base_trim As Integer = GetRegisterValue(groupIndex, deviceIndex, Sierra.XV_SADDR_BASE_TRIM)
        Dim xv_decode_sel_rb As Integer = GetRegisterValue(groupIndex, deviceIndex, Sierra.XV_DECODE_SEL)
        Dim xv_saddrtmp As Integer = GetRegisterValue(groupIndex, deviceIndex, Sierra.XV_SADDR)
        Dim saddr_base_tmp As Integer = GetRegisterValue(groupIndex, deviceIndex, Sierra.SADDR_BASE)
        Dim saddr_override_xv_tmp As Integer = GetRegisterValue(groupIndex, deviceIndex, Sierra.XV_SADDR_OVERRIDE)
        Dim xv_trim_sel_tmp As Integer = GetRegisterValue(groupIndex, deviceIndex, Sierra.USE_TRIM_XV_SADDR)

        sierraRegList.Clear()
        ' The rest of the method takes one of two paths, chosen by whether the device currently
        ' has the address override set; each path then checks whether the override is also
        ' requested.
        If saddr_override_xv_tmp = 1 Then
            ' Override already on and still requested: only NVM_PMB_SADDR is written, and that
            ' value becomes the device's address directly.
            If saddr_override_xv = 1 Then
                'Update SADR_PMB only
                UpdateRegisterValue(groupIndex, deviceIndex, Sierra.NVM_PMB_SADDR, sadr_pmb)
                ' The list was cleared just before this, so it holds only NVM_PMB_SADDR.
                sierraRegList.Add(Sierra.NVM_PMB_SADDR)
                If WriteRegisterList(groupIndex, deviceIndex, sierraRegList) Then
                    Return False
                Else
                    Board.Group(groupIndex).Device(deviceIndex).i2cAddress = sadr_pmb
                    Return True
                End If
            End If
            'Case A: xv_decode_sel_rb <> xv_decode_sel  and xv_mode=SV2V (Note: previously xv_saddr set to  OTP value)
            If xv_decode_sel_rb <> xv_decode_sel And xv_mode = 2 Then Return False

            'Case B : xv_decode_sel_rb = xv_decode_sel  or xv_mode =V2SV
            '   Step 1: Calculate diff = (XV_SADDR - XV_SADDR_BASE_TRIM)/2 if xv_decode_sel=0 and  xv_trim_sel=1
            '                    or  = (XV_SADDR - XV_SADDR_BASE_TRIM)   if xv_decode_sel=1 and xv_trim_sel=1
            '                    or   = (XV_SADDR - SADDR_BASE) /2 if xv_decode_sel=0 and xv_trim_sel=0
            '                    or   = (XV_SADDR - SADDR_BASE)     if xv_decode_sel=1 and xv_trim_sel=0
            If xv_decode_sel_rb = 0 Then
                ' diff is an Integer, so the Double from "/ 2" is rounded to the nearest even
                ' integer: an odd gap such as 5 gives 2.5, which becomes 2.
                If (xv_trim_sel_tmp = 1) Then
                    ' Example: XV_SADDR 0x44 with XV_SADDR_BASE_TRIM 0x40 and readback decode 0
                    ' gives diff (0x44-0x40)/2 = 2.
                    diff = (xv_saddrtmp - saddr_base_trim) / 2
                Else
                    diff = (xv_saddrtmp - saddr_base_tmp) / 2
                End If
            Else
                If (xv_trim_sel_tmp = 1) Then
                    diff = (xv_saddrtmp - saddr_base_trim)
                Else
                    diff = (xv_saddrtmp - saddr_base_tmp)
                End If
            End If

            ' All four requested settings are cached and then written together in one list on this
            ' path.
            UpdateRegisterValue(groupIndex, deviceIndex, Sierra.XV_DECODE_SEL, xv_decode_sel)
            UpdateRegisterValue(groupIndex, deviceIndex, Sierra.SADDR_BASE, saddr_base)
            UpdateRegisterValue(groupIndex, deviceIndex, Sierra.USE_TRIM_XV_SADDR, xv_trim_sel)
            UpdateRegisterValue(groupIndex, deviceIndex, Sierra.XV_SADDR_OVERRIDE, saddr_override_xv)

            sierraRegList.Add(Sierra.XV_DECODE_SEL)
            sierraRegList.Add(Sierra.SADDR_BASE)
            sierraRegList.Add(Sierra.USE_TRIM_XV_SADDR)
            sierraRegList.Add(Sierra.XV_SADDR_OVERRIDE)
            ' Zero from WriteRegisterList counts as success; the address is computed from the
            ' newly written settings only after that.
            If WriteRegisterList(groupIndex, deviceIndex, sierraRegList) = 0 Then
                If xv_decode_sel = 0 Then
                    ' The doubling depends on the requested decode, not the readback one. Example:
                    ' diff 2 computed with readback decode 0 and base 0x40 gives 0x44 if decode
                    ' stays 0, but 0x42 if decode becomes 1.
                    diff = diff * 2
                End If
                'Step 4:  Calculate :  new I2c address
                If xv_trim_sel = 1 Then
                    ' The base follows the requested trim selection. XV_SADDR_BASE_TRIM still
                    ' comes from the readback, while SADDR_BASE comes from the requested value.
                    newI2cAddress = diff + saddr_base_trim
                Else
                    newI2cAddress = diff + saddr_base
                End If
                Board.Group(groupIndex).Device(deviceIndex).i2cAddress = newI2cAddress
                Return True
            Else
                Return False
            End If
        Else
            ' Device override currently off but requested: both values are put into the cache, yet
            ' only the NVM_PMB_SADDR register is written before the stored address becomes
            ' sadr_pmb.
            If saddr_override_xv = 1 Then
                'Update SADR_PMB only
                UpdateRegisterValue(groupIndex, deviceIndex, Sierra.NVM_PMB_SADDR, sadr_pmb)
                UpdateRegisterValue(groupIndex, deviceIndex, Sierra.XV_SADDR_OVERRIDE, saddr_override_xv)
                ' Two-argument WriteRegister form, taking the register itself; zero means the
                ' write succeeded.
                If WriteRegister(groupIndex, deviceIndex, Sierra.NVM_PMB_SADDR) = 0 Then
                    Board.Group(groupIndex).Device(deviceIndex).i2cAddress = sadr_pmb
                    Return True
                Else
                    Return False
                End If
            End If
            'Case A: xv_decode_sel_rb <> xv_decode_sel  and xv_mode=SV2V (Note: previously xv_saddr set to  OTP value)
            If xv_decode_sel_rb <> xv_decode_sel And xv_mode = 2 Then Return False

            'Case B : xv_decode_sel_rb = xv_decode_sel  or xv_mode =V2SV
            '   Step 1: Calculate diff = (XV_SADDR - XV_SADDR_BASE_TRIM)/2 if xv_decode_sel=0 and  xv_trim_sel=1
            '                    or  = (XV_SADDR - XV_SADDR_BASE_TRIM)   if xv_decode_sel=1 and xv_trim_sel=1
            '                    or   = (XV_SADDR - SADDR_BASE) /2 if xv_decode_sel=0 and xv_trim_sel=0
            '                    or   = (XV_SADDR - SADDR_BASE)     if xv_decode_sel=1 and xv_trim_sel=0
            If xv_decode_sel_rb = 0 Then
                If (xv_trim_sel_tmp = 1) Then
                    ' Same diff rules and rounding as on the other path, computed from the
                    ' readback decode and trim selection.
                    diff = (xv_saddrtmp - saddr_base_trim) / 2
                Else
                    diff = (xv_saddrtmp - saddr_base_tmp) / 2
                End If
            Else
                If (xv_trim_sel_tmp = 1) Then
                    diff = (xv_saddrtmp - saddr_base_trim)
                Else
                    diff = (xv_saddrtmp - saddr_base_tmp)
                End If
            End If

            ' From here on, settings are written one at a time: base, then trim selection, then
            ' decode. After each successful write the stored address is recomputed, so it always
            ' reflects the settings written so far.
            UpdateRegisterValue(groupIndex, deviceIndex, Sierra.SADDR_BASE, saddr_base)
            If WriteRegister(groupIndex, deviceIndex, Sierra.SADDR_BASE) = 0 Then
                ' When the device still uses the trim base, a new SADDR_BASE does not move it and
                ' its address stays at XV_SADDR.
                If xv_trim_sel_tmp = 1 Then
                    newI2cAddress = xv_saddrtmp
                Else
                    ' Otherwise the address shifts by the change in base. Example: XV_SADDR 0x44,
                    ' old base 0x40 and new base 0x50 give 0x44 - 0x40 + 0x50 = 0x54.
                    newI2cAddress = xv_saddrtmp - saddr_base_tmp + saddr_base
                End If
            Else
                Return False

            End If
            Board.Group(groupIndex).Device(deviceIndex).i2cAddress = newI2cAddress
            'Step 2:  Update register: USE_TRIM_XV_SADDR = xv_trim_sel
            UpdateRegisterValue(groupIndex, deviceIndex, Sierra.USE_TRIM_XV_SADDR, xv_trim_sel)
            If WriteRegister(groupIndex, deviceIndex, Sierra.USE_TRIM_XV_SADDR) = 0 Then

                If xv_trim_sel = 1 Then
                    ' With the decode still at its readback value, a diff halved for decode 0 is
                    ' doubled back, so only the base switches. Example: diff 2, decode 0, trim
                    ' base 0x60 gives 0x64.
                    newI2cAddress = If(xv_decode_sel_rb = 0, diff * 2, diff) + saddr_base_trim
                Else
                    newI2cAddress = If(xv_decode_sel_rb = 0, diff * 2, diff) + saddr_base
                End If
            Else
                Return False

            End If
            Board.Group(groupIndex).Device(deviceIndex).i2cAddress = newI2cAddress
            'Step 5 : update  registers: XV_DECODE_SEL = Xvt_decode_sel_temp, USE_TRIM_XV_SADDR = xv_trim_sel and write the register
            UpdateRegisterValue(groupIndex, deviceIndex, Sierra.XV_DECODE_SEL, xv_decode_sel)
            ' The decode register is written last, so the final address uses the requested decode
            ' together with the requested trim selection.
            If WriteRegister(groupIndex, deviceIndex, Sierra.XV_DECODE_SEL) = 0 Then
                If xv_decode_sel = 0 Then
                    ' Example: diff 2 with requested decode 0 and base 0x50 gives 0x54; with
                    ' decode 1 it gives 0x52.
                    diff = diff * 2
                End If
                If xv_trim_sel = 1 Then
                    newI2cAddress = diff + saddr_base_trim
                Else
                    newI2cAddress = diff + saddr_base
                End If
            Else
                Return False

            End If
            ' Reached only after all three single-register writes have succeeded.
            Board.Group(groupIndex).Device(deviceIndex).i2cAddress = newI2cAddress
            Return True
        End If
    End Function

    ''' <summary>
    ''' Reads every device in every group. It waits for any USB transfer in progress to end, and
    ''' Application.DoEvents keeps the UI responsive meanwhile; the USB timer is stopped for the
    ''' whole sweep and restarted afterwards.
    ''' </summary>
    Public Sub ReadSierraDevices()
        While UsbBusy
            Application.DoEvents()
        End While

        ' The timer is stopped only after UsbBusy clears, so the sweep starts with no transfer in
        ' progress.
        StopUsbTimer()
        For groupIndex = 0 To Board.Group.Count - 1
            For deviceIndex As Integer = 0 To Board.Group(groupIndex).NumberOfDevices - 1
                ReadSierra(groupIndex, deviceIndex, False)
            Next
        Next
        StartUsbTimer()
    End Sub

    ''' <summary>
    ''' Builds the page/address lists for one device and passes them to ReadBufferList in three
    ''' batches: pages 0–2, pages 3–6 and pages 7–11. writePassword is forwarded only with the last
    ''' batch; the earlier ones always pass False.
    ''' </summary>
    Public Sub ReadSierra(groupIndex As Integer, deviceIndex As Integer, Optional writePassword As Boolean = False)
        Dim CMTArray As New List(Of BufferClass)
        Dim tempBuffer As BufferClass

        '0xD2 CMT_Buffers 0:86
        CMTArray.Clear()
        ' Addresses 0x01–0x48 (72 words) on page index 0; each entry's bytes are filled from the
        ' matching cached PageBuffer string.
        For i = &H1 To &H48
            tempBuffer = New BufferClass
            tempBuffer.PageIndex = &H0
            tempBuffer.Address = CByte(i)
            ' Each PageBuffer entry must be a string of at least four hex digits: characters 0–1
            ' become HighByte and 2–3 become LowByte, so "1A2B" gives 0x1A and 0x2B. A shorter or
            ' non-hex string throws here.
            tempBuffer.HighByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H0, i).Substring(0, 2))
            tempBuffer.LowByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H0, i).Substring(2, 2))
            CMTArray.Add(tempBuffer)
        Next
        ' Every page segment in this method ends with addresses 0xFC and 0xFD; their byte values
        ' always come from page 0's cached strings.
        For i = &HFC To &HFD
            tempBuffer = New BufferClass
            tempBuffer.PageIndex = &H0
            tempBuffer.Address = CByte(i)
            tempBuffer.HighByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H0, i).Substring(0, 2))
            tempBuffer.LowByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H0, i).Substring(2, 2))
            CMTArray.Add(tempBuffer)
        Next

        '0xD2 CMT_Buffers 87:173
        For i = &H1 To &H48
            tempBuffer = New BufferClass
            tempBuffer.PageIndex = &H1
            tempBuffer.Address = CByte(i)
            tempBuffer.HighByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H1, i).Substring(0, 2))
            tempBuffer.LowByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H1, i).Substring(2, 2))
            CMTArray.Add(tempBuffer)
        Next
        For i = &HFC To &HFD
            tempBuffer = New BufferClass
            tempBuffer.PageIndex = &H1
            tempBuffer.Address = CByte(i)
            tempBuffer.HighByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H0, i).Substring(0, 2))
            tempBuffer.LowByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H0, i).Substring(2, 2))
            CMTArray.Add(tempBuffer)
        Next

        '0xD2 CMT_Buffers 174:260
        For i = &H1 To &H56
            tempBuffer = New BufferClass
            tempBuffer.PageIndex = &H2
            tempBuffer.Address = CByte(i)
            tempBuffer.HighByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(0, 2))
            tempBuffer.LowByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(2, 2))
            CMTArray.Add(tempBuffer)
        Next
        For i = &HFC To &HFD
            tempBuffer = New BufferClass
            tempBuffer.PageIndex = &H2
            tempBuffer.Address = CByte(i)
            tempBuffer.HighByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H0, i).Substring(0, 2))
            tempBuffer.LowByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H0, i).Substring(2, 2))
            CMTArray.Add(tempBuffer)
        Next

        ' First batch: 72 + 2 words from page 0, 72 + 2 from page 1 and 86 + 2 from page 2.
        ReadBufferList(groupIndex, deviceIndex, CMTArray, True, False)

        '0x32 LP0_Buffers 0:37
        CMTArray.Clear()
        For i = &H1 To &H25
            tempBuffer = New BufferClass
            tempBuffer.PageIndex = &H3
            tempBuffer.Address = CByte(i)
            tempBuffer.HighByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(0, 2))
            tempBuffer.LowByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(2, 2))
            CMTArray.Add(tempBuffer)
        Next
        For i = &HFC To &HFD
            tempBuffer = New BufferClass
            tempBuffer.PageIndex = &H3
            tempBuffer.Address = CByte(i)
            tempBuffer.HighByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H0, i).Substring(0, 2))
            tempBuffer.LowByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H0, i).Substring(2, 2))
            CMTArray.Add(tempBuffer)
        Next

        '0x50 LP1_Buffers 0:37
        For i = &H1 To &H25
            tempBuffer = New BufferClass
            tempBuffer.PageIndex = &H4
            tempBuffer.Address = CByte(i)
            tempBuffer.HighByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(0, 2))
            tempBuffer.LowByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(2, 2))
            CMTArray.Add(tempBuffer)
        Next
        For i = &HFC To &HFD
            tempBuffer = New BufferClass
            tempBuffer.PageIndex = &H4
            tempBuffer.Address = CByte(i)
            tempBuffer.HighByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H0, i).Substring(0, 2))
            tempBuffer.LowByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H0, i).Substring(2, 2))
            CMTArray.Add(tempBuffer)
        Next

        '0xD0 CPH_Buffers 0:72
        For i = &H1 To &H48
            tempBuffer = New BufferClass
            tempBuffer.PageIndex = &H5
            tempBuffer.Address = CByte(i)
            tempBuffer.HighByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(0, 2))
            tempBuffer.LowByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(2, 2))
            CMTArray.Add(tempBuffer)
        Next
        For i = &HFC To &HFD
            tempBuffer = New BufferClass
            tempBuffer.PageIndex = &H5
            tempBuffer.Address = CByte(i)
            tempBuffer.HighByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H0, i).Substring(0, 2))
            tempBuffer.LowByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H0, i).Substring(2, 2))
            CMTArray.Add(tempBuffer)
        Next

        '0xD0 CPL_Buffers 0:46
        For i = &H1 To &H2E
            tempBuffer = New BufferClass
            tempBuffer.PageIndex = &H6
            tempBuffer.Address = CByte(i)
            tempBuffer.HighByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(0, 2))
            tempBuffer.LowByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(2, 2))
            CMTArray.Add(tempBuffer)
        Next
        For i = &HFC To &HFD
            tempBuffer = New BufferClass
            tempBuffer.PageIndex = &H6
            tempBuffer.Address = CByte(i)
            tempBuffer.HighByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H0, i).Substring(0, 2))
            tempBuffer.LowByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H0, i).Substring(2, 2))
            CMTArray.Add(tempBuffer)
        Next
        ReadBufferList(groupIndex, deviceIndex, CMTArray, True, False)

        '0xD2 CMt_Buffers 0:30
        CMTArray.Clear()
        ' Page index 7 is sent as two address ranges, 0x01–0x1E and 0x80–0xE0, before its
        ' 0xFC/0xFD pair.
        For i = &H1 To &H1E
            tempBuffer = New BufferClass
            tempBuffer.PageIndex = &H7
            tempBuffer.Address = CByte(i)
            tempBuffer.HighByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(0, 2))
            tempBuffer.LowByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(2, 2))
            CMTArray.Add(tempBuffer)
        Next
        '0xD2 CMt_Buffers 0:30
        For i = &H80 To &HE0
            tempBuffer = New BufferClass
            tempBuffer.PageIndex = &H7
            tempBuffer.Address = CByte(i)
            tempBuffer.HighByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(0, 2))
            tempBuffer.LowByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(2, 2))
            CMTArray.Add(tempBuffer)
        Next
        For i = &HFC To &HFD
            tempBuffer = New BufferClass
            tempBuffer.PageIndex = &H7
            tempBuffer.Address = CByte(i)
            tempBuffer.HighByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H0, i).Substring(0, 2))
            tempBuffer.LowByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H0, i).Substring(2, 2))
            CMTArray.Add(tempBuffer)
        Next

        '0xD3 CMt_Buffers 0:47
        For i = &H1 To &H2F
            tempBuffer = New BufferClass
            tempBuffer.PageIndex = &H8
            tempBuffer.Address = CByte(i)
            tempBuffer.HighByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(0, 2))
            tempBuffer.LowByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(2, 2))
            CMTArray.Add(tempBuffer)
        Next
        For i = &HFC To &HFD
            tempBuffer = New BufferClass
            tempBuffer.PageIndex = &H8
            tempBuffer.Address = CByte(i)
            tempBuffer.HighByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H0, i).Substring(0, 2))
            tempBuffer.LowByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H0, i).Substring(2, 2))
            CMTArray.Add(tempBuffer)
        Next
        ReadBufferList(groupIndex, deviceIndex, CMTArray, True, False)

        CMTArray.Clear()
        '0xD3 CMt_Buffers 0:47
        For i = &H1 To &H2F
            tempBuffer = New BufferClass
            tempBuffer.PageIndex = &H9
            tempBuffer.Address = CByte(i)
            tempBuffer.HighByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(0, 2))
            tempBuffer.LowByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(2, 2))
            CMTArray.Add(tempBuffer)
        Next
        For i = &HFC To &HFD
            tempBuffer = New BufferClass
            tempBuffer.PageIndex = &H9
            tempBuffer.Address = CByte(i)
            tempBuffer.HighByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H0, i).Substring(0, 2))
            tempBuffer.LowByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H0, i).Substring(2, 2))
            CMTArray.Add(tempBuffer)
        Next

        '0xD1 User data  0:106
        For i = &H1 To &H6A
            tempBuffer = New BufferClass
            tempBuffer.PageIndex = &HA
            tempBuffer.Address = CByte(i)
            tempBuffer.HighByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(0, 2))
            tempBuffer.LowByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(2, 2))
            CMTArray.Add(tempBuffer)
        Next
        For i = &HFC To &HFD
            tempBuffer = New BufferClass
            tempBuffer.PageIndex = &HA
            tempBuffer.Address = CByte(i)
            tempBuffer.HighByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H0, i).Substring(0, 2))
            tempBuffer.LowByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H0, i).Substring(2, 2))
            CMTArray.Add(tempBuffer)
        Next

        '0xD1 Trim Buffers 0:15
        For i = &H1 To &HF
            tempBuffer = New BufferClass
            tempBuffer.PageIndex = &HB
            tempBuffer.Address = CByte(i)
            tempBuffer.HighByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(0, 2))
            tempBuffer.LowByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(2, 2))
            CMTArray.Add(tempBuffer)
        Next
        For i = &HFC To &HFD
            tempBuffer = New BufferClass
            tempBuffer.PageIndex = &HB
            tempBuffer.Address = CByte(i)
            tempBuffer.HighByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H0, i).Substring(0, 2))
            tempBuffer.LowByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H0, i).Substring(2, 2))
            CMTArray.Add(tempBuffer)
        Next
        ' Last batch (pages 8–11); the caller's writePassword flag goes to ReadBufferList only
        ' here.
        ReadBufferList(groupIndex, deviceIndex, CMTArray, True, writePassword)

    End Sub

    ''' <summary>
    ''' Write counterpart of ReadSierraDevices, with the same wait and timer handling around the
    ''' sweep.
    ''' </summary>
    Public Sub WriteSierraDevices()
        While UsbBusy
            Application.DoEvents()
        End While

        StopUsbTimer()
        For groupIndex = 0 To Board.Group.Count - 1
            For deviceIndex As Integer = 0 To Board.Group(groupIndex).NumberOfDevices - 1
                WriteSierra(groupIndex, deviceIndex, False)
            Next
        Next
        StartUsbTimer()
    End Sub

    ''' <summary>
    ''' Writes pages 0–2 of one device (72, 72 and 86 words) and returns WriteBufferList's result.
    ''' The data words sit between two writes to page index 5, address 0x2F.
    ''' </summary>
    Public Function WriteSierra(groupIndex As Integer, deviceIndex As Integer, Optional writePassword As Boolean = False) As Integer
        Dim CMTArray As New List(Of BufferClass)
        Dim tempBuffer As BufferClass
        Dim i2cAddress As Byte = Board.Group(groupIndex).Device(deviceIndex).i2cAddress

        tempBuffer = New BufferClass
        tempBuffer.PageIndex = &H5
        tempBuffer.Address = &H2F
        tempBuffer.HighByte = &H0
        ' Derived from the stored device address: 0x40 gives 0x40*2+1 = 0x81. Addresses up to 0x7F
        ' keep the result within one byte.
        tempBuffer.LowByte = (i2cAddress * 2) + 1
        CMTArray.Add(tempBuffer)

        For i = &H1 To &H48
            tempBuffer = New BufferClass
            tempBuffer.PageIndex = &H0
            tempBuffer.Address = CByte(i)
            tempBuffer.HighByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H0, i).Substring(0, 2))
            tempBuffer.LowByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H0, i).Substring(2, 2))
            CMTArray.Add(tempBuffer)
        Next

        For i = &H1 To &H48
            tempBuffer = New BufferClass
            tempBuffer.PageIndex = &H1
            tempBuffer.Address = CByte(i)
            tempBuffer.HighByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H1, i).Substring(0, 2))
            tempBuffer.LowByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H1, i).Substring(2, 2))
            CMTArray.Add(tempBuffer)
        Next

        For i = &H1 To &H56
            tempBuffer = New BufferClass
            tempBuffer.PageIndex = &H2
            tempBuffer.Address = CByte(i)
            tempBuffer.HighByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(0, 2))
            tempBuffer.LowByte = CByte("&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i).Substring(2, 2))
            CMTArray.Add(tempBuffer)
        Next

        ' Closing entry for the same page 5 / 0x2F location, written with zero after all page
        ' data.
        tempBuffer = New BufferClass
        tempBuffer.PageIndex = &H5
        tempBuffer.Address = &H2F
        tempBuffer.HighByte = &H0
        tempBuffer.LowByte = &H0
        CMTArray.Add(tempBuffer)

        ' Pages 0xFC/0xFD are not included here, unlike ReadSierra; the password flag is passed
        ' straight through.
        Return WriteBufferList(groupIndex, deviceIndex, CMTArray, True, writePassword)
    End Function

    ''' <summary>
    ''' Returns the average APC register value of the active phases of a loop, scaled by 1/512, for
    ''' the currently selected device. Example: phase values 512 and 1024 average to 768, giving
    ''' 768/512 = 1.5.
    ''' </summary>
    Public Function SierraCalculateAPC(LoopNumber As Integer) As Single
        Dim regSum As Integer = 0
        Dim numberOfPhases As Integer
        ' The loop mode only matters for loop 1, where it decides which end of the channel list
        ' the phases are counted from.
        Dim LoopMode As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LOOP_MODE)

        Select Case LoopNumber
            Case 0
                ' Loop 0 counts phases upward from CH1, one register per phase up to LP0_NPH_MAX.
                Dim itemList As New List(Of RegisterClass) From {Sierra.CH1_APC, Sierra.CH2_APC, Sierra.CH3_APC, Sierra.CH4_APC, Sierra.CH5_APC, Sierra.CH6_APC, Sierra.CH7_APC, Sierra.CH8_APC}
                numberOfPhases = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_NPH_MAX)
                For phase As Integer = 0 To numberOfPhases - 1
                    regSum += GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, itemList(phase))
                Next
            Case 1
                Dim itemList As New List(Of RegisterClass) From {Sierra.CH1_APC, Sierra.CH2_APC, Sierra.CH3_APC, Sierra.CH4_APC, Sierra.CH5_APC, Sierra.CH6_APC, Sierra.CH7_APC, Sierra.CH8_APC}
                numberOfPhases = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX)
                ' In loop modes 0, 2, 4 and 5, loop 1's phases are counted downward from CH8: two
                ' phases read CH8 and CH7.
                If LoopMode = 2 Or LoopMode = 5 Or LoopMode = 0 Or LoopMode = 4 Then
                    For phase As Integer = 0 To numberOfPhases - 1
                        regSum += GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, itemList(7 - phase))
                    Next
                ElseIf LoopMode = 7 Or LoopMode = 3 Then
                    ' In modes 3 and 7 the count starts at CH5 and goes down toward CH1, so the
                    ' index stays valid for at most five phases.
                    For phase As Integer = 0 To numberOfPhases - 1
                        regSum += GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, itemList(4 - phase))
                    Next
                Else
                    ' Any other mode, like a LoopNumber other than 0 or 1, leaves the sum at zero.
                    regSum = 0
                End If
        End Select

        Dim apcAve As Single
        ' A zero sum is replaced by an average of 1. This also avoids dividing by numberOfPhases
        ' when it was never set or is zero, so such cases return 1/512.
        If regSum = 0 Then
            apcAve = 1
        Else
            apcAve = regSum / numberOfPhases
        End If
        ' "&H1 / 512" uses floating division, so the scale is 1/512 rather than an integer zero.
        Return (&H1 / 512) * apcAve
    End Function

    ''' <summary>
    ''' Maps a phase count (1–8) and osRate to a switching frequency through one lookup table per
    ''' phase count. A phase count outside 1–8 gives 0.
    ''' </summary>
    Public Function SierraFsw(numberOfPhases As Integer, osRate As Integer) As Integer
        Dim fsw As Integer = 0

        Select Case numberOfPhases
            Case 1
                ' Any exception from the lookup, such as an osRate with no entry, is turned into a
                ' result of 0.
                Try
                    fsw = dictPhase1Fsw(osRate)
                Catch ex As Exception
                    fsw = 0
                End Try
            Case 2
                Try
                    fsw = dictPhase2Fsw(osRate)
                Catch ex As Exception
                    fsw = 0
                End Try
            Case 3
                Try
                    fsw = dictPhase3Fsw(osRate)
                Catch ex As Exception
                    fsw = 0
                End Try
            Case 4
                Try
                    fsw = dictPhase4Fsw(osRate)
                Catch ex As Exception
                    fsw = 0
                End Try
            Case 5
                Try
                    fsw = dictPhase5Fsw(osRate)
                Catch ex As Exception
                    fsw = 0
                End Try
            Case 6
                Try
                    fsw = dictPhase6Fsw(osRate)
                Catch ex As Exception
                    fsw = 0
                End Try
            Case 7
                Try
                    fsw = dictPhase7Fsw(osRate)
                Catch ex As Exception
                    fsw = 0
                End Try
            Case 8
                Try
                    fsw = dictPhase8Fsw(osRate)
                Catch ex As Exception
                    fsw = 0
                End Try
            Case Else
                fsw = 0
        End Select
        Return fsw
    End Function

    ''' <summary>
    ''' Turns a raw register value into display text. Nothing gives an empty string, and signed
    ''' registers are converted first. Most registers use Delta * value + Offset followed by the
    ''' unit, shown only when Max is nonzero.
    ''' </summary>
    Public Function SierraRegisterDecoder(ByVal register As RegisterClass, ByVal value As Integer) As String
        If register Is Nothing Then
            Return ""
        End If
        ' UInt2Int is given the register's bit length, so the sign depends on that width.
        If register.Signed Then
            value = UInt2Int(value, register.Length)
        End If
        Select Case register.Register
            Case "lp3_pin_slow"
                ' Only the low 14 bits are used for this register before scaling.
                value = value And &H3FFF
                If register.Max Then
                    Return CStr(register.Delta * value + register.Offset) + " " + register.Unit
                Else
                    Return ""
                End If
            ' The four delay registers use their own format with a two-bit mantissa and a
            ' three-bit exponent. Bits above bit 4 are ignored.
            Case "lp0_ton_delay", "lp1_ton_delay", "lp0_toff_delay", "lp1_toff_delay"
                ' Bits 0–1 give the mantissa and bits 2–4 the exponent.
                Dim sixFLsb As Integer = value And &H3
                Dim sevenThreeMsb As Integer = (value \ 4) And &H7
                ' Above 3 the delay is 0.2 * (4 + mantissa) * 2^(exponent - 1) ms. Example: 13 has
                ' mantissa 1 and exponent 3, so 0.2*5*4 = 4.0 ms. 32 has both at zero, giving
                ' 0.2*4*0.5 = 0.4 ms.
                If value > 3 Then
                    Return Format$(0.2 * (4 + sixFLsb) * (2 ^ (sevenThreeMsb - 1)), "0.0") + " ms"
                End If
                ' Values 0–3 are linear in 0.2 ms steps: 3 gives 0.6 ms.
                Return Format$(0.2 * sixFLsb, "0.0") + " ms"
            Case Else
                If register.Max Then
                    Return CStr(register.Delta * value + register.Offset) + " " + register.Unit
                Else
                    Return ""
                End If
        End Select
    End Function

    ''' <summary>
    ''' Returns the 230 cached page strings (72 from page 0, 72 from page 1, 86 from page 2), in
    ''' page then address order. An mcfgEn of 2 leaves MCFG_EN as it is; any other value is applied
    ''' only while the strings are copied.
    ''' </summary>
    Public Function GenerateSierraChecksumArray(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal mcfgEn As Integer) As List(Of String)

        Dim buffer As New List(Of String)

        ' The current MCFG_EN is saved first so it can be put back afterwards.
        Dim tempMcfgEn As Integer = GetRegisterValue(groupIndex, deviceIndex, Sierra.MCFG_EN)
        If mcfgEn <> 2 Then UpdateRegisterValue(groupIndex, deviceIndex, Sierra.MCFG_EN, mcfgEn)

        ' Addresses 1–72 match the range WriteSierra sends for page 0; 0xFC/0xFD are not included.
        For i = 1 To 72
            buffer.Add(Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H0, i))
        Next
        For i = 1 To 72
            buffer.Add(Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H1, i))
        Next
        For i = 1 To 86
            buffer.Add(Board.Group(groupIndex).Device(deviceIndex).PageBuffer(&H2, i))
        Next

        ' The cached MCFG_EN is restored to the saved value, so the override only affects the
        ' copied strings.
        If mcfgEn <> 2 Then UpdateRegisterValue(groupIndex, deviceIndex, Sierra.MCFG_EN, tempMcfgEn)

        Return buffer

    End Function

End Module
