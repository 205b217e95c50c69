' Builds batched I2C transactions in the shared UsbIOBuffer, sends each batch as one USB request
' and decodes the reply into the device's string tables. Each function fills the buffer from index
' 5 with operations. A write is the device address times two, a count of the bytes that follow,
' then the command and data. A read is the address times two plus one, a count of 1, the command
' code and a read length. A five-byte header then gives the length, &H9, 0 and the operation
' count. After a 0 return from UsbTxRequest or UsbTxRequestDirect, the reply is parsed in the same
' order the reads were queued, so building and parsing must stay in step.
Imports System.Math
Imports Microsoft.VisualBasic

Imports CommonModule
Imports MalibuModule
Imports TahoeModule
Imports TahoeGUI.TahoeRegisterModule
Imports SierraModule
Imports SierraRegisterModule
Imports SierraPMBusModule
Imports SierraBModule
Imports SierraBRegisterModule
Imports SierraBPMBusModule
Imports OpusModule
Imports OpusRegisterModule
Imports OpusPMBusModule

Partial Module UsbCommandModule


    'I2C buffer interface


#Region "Register Module"
    ' ====================================================================================================
    ' dump a list of access registers in Hex format
    ' ====================================================================================================
    Public Function ReadRegisterList(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal registerList As List(Of MalibuRegisterClass)) As Integer

        Dim Index As Integer = 0
        Dim Register As MalibuRegisterClass
        ' Bytes 0 to 4 are the header, which can only be filled once the operations are known, so
        ' operations start at index 5.
        Dim BufferIndex As Integer = 0 + 5
        Const MaxBufferSize As Integer = 2000
        ' The local reply copy holds 2001 bytes (indices 0 to 2000). The two bytes read per
        ' register must fit in it.
        Dim UsbBuffer(MaxBufferSize) As Byte
        ' Counts the reply data bytes expected, two per register. It is later passed as the reply
        ' size.
        Dim UsbBufferIndex As Integer = 0
        Dim BufferString(5) As String

        Try

            If OnLineMode Then

                ' Nothing is sent unless the device reports i2cOK = 2 or ForceI2cPMBusOk is set.
                ' Because Or does not short-circuit, both sides are always evaluated.
                If Board.Group(groupIndex).Device(deviceIndex).i2cOK = 2 Or ForceI2cPMBusOk Then

                    ' A leading write precedes all reads. It goes to the address times two with a
                    ' count of 2, then &HFF and 0, and is the first of the operations counted in
                    ' byte 4.
                    UsbIOBuffer(BufferIndex) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2
                    BufferIndex += 1
                    UsbIOBuffer(BufferIndex) = 2
                    BufferIndex += 1
                    UsbIOBuffer(BufferIndex) = &HFF
                    BufferIndex += 1
                    UsbIOBuffer(BufferIndex) = 0
                    BufferIndex += 1

                    For Each Register In registerList
                        ' One read per register: the read address, one command byte (the register
                        ' address), then a read length of 2.
                        UsbIOBuffer(BufferIndex) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2 + 1
                        BufferIndex += 1
                        UsbIOBuffer(BufferIndex) = 1
                        BufferIndex += 1
                        UsbIOBuffer(BufferIndex) = Register.Address
                        BufferIndex += 1
                        UsbIOBuffer(BufferIndex) = 2
                        BufferIndex += 1
                        UsbBufferIndex = UsbBufferIndex + 2
                    Next

                    ' The length excludes the two length bytes themselves. For example, 3
                    ' registers give BufferIndex 5 + 4 + 12 = 21, so bytes 0 and 1 are 19 and 0.
                    UsbIOBuffer(0) = (BufferIndex - 2) Mod 256
                    UsbIOBuffer(1) = (BufferIndex - 2) \ 256
                    ' Every function in this module stamps &H9 and 0 as header bytes 2 and 3.
                    UsbIOBuffer(2) = &H9
                    UsbIOBuffer(3) = &H0
                    ' Here byte 4 is the number of operations: the leading write plus one read
                    ' per register. It is a Byte, so the list must stay at 254 registers or
                    ' fewer.
                    UsbIOBuffer(4) = registerList.Count + 1

                    ' The second argument is the reply size, meaning the data bytes plus the
                    ' leading status byte. The third grows with the message; with 3 registers it
                    ' is 20 + 21 = 41.
                    Index = UsbTxRequest(BufferIndex, UsbBufferIndex + 1, 20 + BufferIndex)

                    If Index = 0 Then

                        ' Check for Error message
                        If UsbIOBuffer(0) >= 1 Then

                            ' Any nonzero first reply byte is reported as -2, and the stored
                            ' register strings are left unchanged.
                            Index = -2

                        Else

                            ' Reply data begins at offset 1, after the status byte. Only the
                            ' expected data bytes are copied out.
                            Array.Copy(UsbIOBuffer, 1, UsbBuffer, 0, UsbBufferIndex)
                            BufferIndex = 0

                            For Each Register In registerList
                                BufferString(0) = Hex(UsbBuffer(BufferIndex)).PadLeft(2, "0"c)
                                BufferIndex += 1
                                BufferString(1) = Hex(UsbBuffer(BufferIndex)).PadLeft(2, "0"c)
                                BufferIndex += 1
                                ' Each register fills two consecutive Buffer slots, the first
                                ' reply byte at Address and the second at Address + 1, each as
                                ' two-digit hex (5 becomes "05"). Registers at adjacent addresses
                                ' overwrite each other's slots, and the later entry in the list
                                ' wins.
                                Board.Group(groupIndex).Device(deviceIndex).Buffer(Register.Address) = BufferString(0)
                                Board.Group(groupIndex).Device(deviceIndex).Buffer(Register.Address + 1) = BufferString(1)
                            Next

                        End If

                    End If

                Else
                    ' Returned when the device is not ready and ForceI2cPMBusOk is off.
                    Index = -2
                End If

            Else
                ' Offline mode returns 0 without touching the bus or the stored values, so callers
                ' cannot tell it from a successful read.
                Index = 0
            End If

            ReadRegisterList = Index

        Catch e As Exception

            ' An exception raised before any nonzero result is set becomes -2. A nonzero code
            ' already returned by UsbTxRequest is passed back unchanged.
            If Index = 0 Then Index = -2
            Return Index

        End Try

    End Function

#End Region

#Region "Buffer Module"

    ''' <summary>
    ''' Reads two bytes for each BufferClass entry and stores them as four hex digits in PageBuffer,
    ''' writing PAGE only when the entry's page differs from the previous one. Unlike
    ''' ReadRegisterList, there is no Try block, so exceptions reach the caller.
    ''' </summary>
    Function ReadBufferList(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal bufferList As List(Of BufferClass), Optional ByVal direct As Boolean = False, Optional ByVal writePassword As Boolean = False) As Integer

        Dim Index As Integer = 0
        Dim Buffer As BufferClass
        Dim BufferIndex As Integer = 0 + 5
        Const MaxBufferSize As Integer = 2000
        Dim UsbBuffer(MaxBufferSize) As Byte
        Dim UsbBufferIndex As Integer = 0
        Dim BufferString(5) As String
        ' Starting at &HFF forces a PAGE write before the first entry, unless that entry's page
        ' index is itself &HFF.
        Dim CurrentPage As Byte = &HFF
        ' Holds the operation count for header byte 4. As a Byte, it limits one call to 255 page
        ' writes, reads and password writes together.
        Dim BlockWriteCount As Byte = 0

        If OnLineMode Then

            If Board.Group(groupIndex).Device(deviceIndex).i2cOK = 2 Or ForceI2cPMBusOk Then

                For Each Buffer In bufferList

                    ' Entries sorted or grouped by page need one PAGE write per group. Interleaved
                    ' pages still read correctly but add a PAGE write on every switch.
                    If Buffer.PageIndex <> CurrentPage Then
                        UsbIOBuffer(BufferIndex) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2
                        BufferIndex += 1
                        UsbIOBuffer(BufferIndex) = &H2
                        BufferIndex += 1
                        UsbIOBuffer(BufferIndex) = &H0 ' Write PAGE Command
                        BufferIndex += 1
                        ' The byte sent is the family's page-table entry at PageIndex, not
                        ' PageIndex itself. "SierraB" and "Sequoia" share one table.
                        Select Case Board.Group(groupIndex).Device(deviceIndex).Family

                            Case "Tahoe"
                                UsbIOBuffer(BufferIndex) = TahoePages(Buffer.PageIndex)
                            Case "Sierra"
                                UsbIOBuffer(BufferIndex) = SierraPages(Buffer.PageIndex)
                            Case "SierraB", "Sequoia"
                                UsbIOBuffer(BufferIndex) = SierraBPages(Buffer.PageIndex)
                            Case "Opus"
                                UsbIOBuffer(BufferIndex) = OpusPages(Buffer.PageIndex)

                        End Select
                        BufferIndex += 1

                        CurrentPage = Buffer.PageIndex
                        BlockWriteCount += 1
                    End If

                    ' A two-byte read of the entry's address on the current page.
                    UsbIOBuffer(BufferIndex) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2 + 1
                    BufferIndex += 1
                    UsbIOBuffer(BufferIndex) = 1
                    BufferIndex += 1
                    UsbIOBuffer(BufferIndex) = Buffer.Address
                    BufferIndex += 1
                    UsbIOBuffer(BufferIndex) = 2 ' 2 byte read
                    BufferIndex += 1
                    ' Two reply bytes per entry, matching the two-byte step in the parsing loop
                    ' below.
                    UsbBufferIndex += 2
                    BlockWriteCount += 1

                Next

                ' These writes are appended after every read, so the reads run first and the
                ' device is left on the password page. They add operations but no reply bytes. The
                ' page and address come from Tahoe.REG_PASSWORD whatever the device family.
                If writePassword Then
                    UsbIOBuffer(BufferIndex) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2
                    BufferIndex += 1
                    UsbIOBuffer(BufferIndex) = &H2
                    BufferIndex += 1
                    UsbIOBuffer(BufferIndex) = &H0 ' Write PAGE Command
                    BufferIndex += 1
                    UsbIOBuffer(BufferIndex) = Tahoe.REG_PASSWORD.Page
                    BufferIndex += 1
                    BlockWriteCount += 1

                    UsbIOBuffer(BufferIndex) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2
                    BufferIndex += 1
                    ' The count of 3 covers the password command code and the two fixed data bytes
                    ' that follow.
                    UsbIOBuffer(BufferIndex) = &H3
                    BufferIndex += 1
                    UsbIOBuffer(BufferIndex) = Tahoe.REG_PASSWORD.Address  ' Password Command
                    BufferIndex += 1
                    UsbIOBuffer(BufferIndex) = &H2B
                    BufferIndex += 1
                    UsbIOBuffer(BufferIndex) = &H74
                    BufferIndex += 1
                    BlockWriteCount += 1
                End If

                UsbIOBuffer(0) = (BufferIndex - 2) Mod 256
                UsbIOBuffer(1) = (BufferIndex - 2) \ 256
                UsbIOBuffer(2) = &H9
                UsbIOBuffer(3) = &H0
                UsbIOBuffer(4) = BlockWriteCount

                If direct Then
                    ' BufferIndex / 7 is floating division and CInt rounds to the nearest whole
                    ' number. For example, BufferIndex 40 gives CInt(15.714) = 16.
                    Index = UsbTxRequestDirect(BufferIndex, UsbBufferIndex + 1, CInt(10 + BufferIndex / 7))
                Else
                    Index = UsbTxRequest(BufferIndex, UsbBufferIndex + 1, CInt(10 + BufferIndex / 7))
                End If

                If Index = 0 Then

                    ' Check for Error message
                    If UsbIOBuffer(0) >= 1 Then

                        ' A nonzero status byte gives -2, and PageBuffer is not updated.
                        Index = -2

                    Else

                        ' Reply data starts after the status byte at offset 1.
                        Array.Copy(UsbIOBuffer, 1, UsbBuffer, 0, UsbBufferIndex)
                        BufferIndex = 0

                        For Each Buffer In bufferList
                            If Buffer.PageIndex = 7 And Buffer.Address = &H82 Then

                                BufferIndex = BufferIndex

                            End If

                            ' Reply bytes are consumed two per entry in list order, with the same
                            ' order and count as the queued reads.
                            BufferString(0) = Hex(UsbBuffer(BufferIndex)).PadLeft(2, "0"c)
                            BufferIndex += 1
                            BufferString(1) = Hex(UsbBuffer(BufferIndex)).PadLeft(2, "0"c)
                            BufferIndex += 1
                            ' The second byte is placed first, so a reply of &H34, &H12 is stored
                            ' as "1234".
                            Board.Group(groupIndex).Device(deviceIndex).PageBuffer(Buffer.PageIndex, Buffer.Address) = BufferString(1) & BufferString(0)
                        Next

                    End If

                End If

            Else
                ' The device is not ready and nothing was sent.
                Index = -2
            End If

        Else
            ' Offline mode leaves PageBuffer untouched and reports success.
            Index = 0
        End If

        ReadBufferList = Index

    End Function

#End Region

#Region "Special PMBus Module"

    ''' <summary>
    ''' Reads every filtered Sierra PMBus command on pages 0 and 1 in one transaction and stores
    ''' each value as hex text in PMBusData(page, code). The device family is not checked.
    ''' </summary>
    Function ReadPMBusRegisters(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, Optional ByVal direct As Boolean = False) As Integer


        Dim Index As Integer = 0
        Dim PMBusCommand As stPMBusCommand
        Dim BufferIndex As Integer = 0 + 5
        Const MaxBufferSize As Integer = 2000
        Dim UsbBuffer(MaxBufferSize) As Byte
        Dim UsbBufferIndex As Integer = 0
        Dim BufferString(5) As String
        Dim BlockWriteCount As Byte = 0
        Dim PageIndex As Integer
        ' Both enable flags come from the selected device (SelectedGroupIndex,
        ' SelectedDeviceIndex), not from the groupIndex and deviceIndex arguments. They are read
        ' once, so the build and parse passes apply the same filter.
        Dim TorritixEnabledValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PMB_TORRITIX_EN)
        Dim HpEnabledValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PMB_HP_EN)



        If OnLineMode Then

            If Board.Group(groupIndex).Device(deviceIndex).i2cOK = 2 Or ForceI2cPMBusOk Then

                ' Each page starts with a PAGE write of the raw page number, with no family page
                ' table used here.
                For PageIndex = 0 To 1  ' Sierra Pages 0 and 1

                    UsbIOBuffer(BufferIndex) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2
                    BufferIndex += 1
                    UsbIOBuffer(BufferIndex) = &H2
                    BufferIndex += 1
                    UsbIOBuffer(BufferIndex) = &H0 ' Write PAGE Command
                    BufferIndex += 1
                    UsbIOBuffer(BufferIndex) = PageIndex
                    BufferIndex += 1
                    BlockWriteCount += 1

                    With Board.Group(groupIndex).Device(deviceIndex)
                        For Each PMBusCommand In SierraPMBusCommandList.SierraPMBusCommandByCode
                            ' And binds tighter than Or, so unlabelled and "BRIRARA" commands are
                            ' always read, while "TORRITIX" and "IXVEVO" commands are read only
                            ' when their flag equals 1. Types outside the three cases below are
                            ' neither queued nor parsed.
                            If PMBusCommand.Customer = "" _
                                Or PMBusCommand.Customer = "BRIRARA" _
                                Or PMBusCommand.Customer = "TORRITIX" And TorritixEnabledValue = 1 _
                                Or PMBusCommand.Customer = "IXVEVO" And HpEnabledValue = 1 Then

                                Select Case PMBusCommand.Type

                                    ' A one-byte read adds one reply byte.
                                    Case "R_1", "RW_1"

                                        UsbIOBuffer(BufferIndex) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2 + 1
                                        BufferIndex += 1
                                        UsbIOBuffer(BufferIndex) = 1
                                        BufferIndex += 1
                                        UsbIOBuffer(BufferIndex) = PMBusCommand.Code
                                        BufferIndex += 1
                                        UsbIOBuffer(BufferIndex) = 1
                                        BufferIndex += 1
                                        UsbBufferIndex = UsbBufferIndex + 1
                                        BlockWriteCount += 1

                                    Case "R_2", "RW_2"

                                        ' This command is left out of the batch. The parse pass
                                        ' skips it the same way, so the reply offsets stay
                                        ' aligned.
                                        If PMBusCommand.Command = "MFR_SPECIFIC_10" Then
                                            Continue For
                                        End If

                                        UsbIOBuffer(BufferIndex) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2 + 1
                                        BufferIndex += 1
                                        UsbIOBuffer(BufferIndex) = 1
                                        BufferIndex += 1
                                        UsbIOBuffer(BufferIndex) = PMBusCommand.Code
                                        BufferIndex += 1
                                        UsbIOBuffer(BufferIndex) = 2
                                        BufferIndex += 1
                                        ' A two-byte read adds two reply bytes.
                                        UsbBufferIndex = UsbBufferIndex + 2
                                        BlockWriteCount += 1

                                    Case "BR", "BRW"

                                        UsbIOBuffer(BufferIndex) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2 + 1
                                        BufferIndex += 1
                                        UsbIOBuffer(BufferIndex) = 1
                                        BufferIndex += 1
                                        UsbIOBuffer(BufferIndex) = PMBusCommand.Code
                                        BufferIndex += 1
                                        ' A block read requests the count byte plus NumberOfBytes
                                        ' data bytes. For example, NumberOfBytes 4 reads 5 bytes.
                                        UsbIOBuffer(BufferIndex) = PMBusCommand.NumberOfBytes + 1
                                        BufferIndex += 1
                                        UsbBufferIndex = UsbBufferIndex + PMBusCommand.NumberOfBytes + 1
                                        BlockWriteCount += 1

                                End Select

                            End If

                        Next

                    End With

                Next

                UsbIOBuffer(0) = (BufferIndex - 2) Mod 256
                UsbIOBuffer(1) = (BufferIndex - 2) \ 256
                UsbIOBuffer(2) = &H9
                UsbIOBuffer(3) = &H0
                ' The count includes both PAGE writes plus one read per queued command on each
                ' page. As a Byte, it limits the total to 255.
                UsbIOBuffer(4) = BlockWriteCount

                If direct Then
                    ' The third argument grows with the message length, as in ReadBufferList.
                    Index = UsbTxRequestDirect(BufferIndex, UsbBufferIndex + 1, CInt(10 + BufferIndex / 7))
                Else
                    Index = UsbTxRequest(BufferIndex, UsbBufferIndex + 1, CInt(10 + BufferIndex / 7))
                End If

                If Index = 0 Then

                    ' Check for Error message
                    If UsbIOBuffer(0) >= 1 Then

                        ' A nonzero status byte gives -2, and PMBusData keeps its previous values.
                        Index = -2

                    Else

                        ' Reply data starts at offset 1. Its length is the total read bytes summed
                        ' while building.
                        Array.Copy(UsbIOBuffer, 1, UsbBuffer, 0, UsbBufferIndex)
                        BufferIndex = 0

                        With Board.Group(groupIndex).Device(deviceIndex)
                            ' Replays the same page loop, filter, type cases and skip as the build
                            ' pass. A change to one pass that is not made to the other shifts
                            ' every later value.
                            For PageIndex = 0 To 1

                                For Each PMBusCommand In SierraPMBusCommandList.SierraPMBusCommandByCode
                                    If PMBusCommand.Customer = "" _
                                        Or PMBusCommand.Customer = "BRIRARA" _
                                        Or PMBusCommand.Customer = "TORRITIX" And TorritixEnabledValue = 1 _
                                        Or PMBusCommand.Customer = "IXVEVO" And HpEnabledValue = 1 Then

                                        Select Case PMBusCommand.Type

                                            Case "R_1", "RW_1"
                                                ' A one-byte value is stored as two hex digits.
                                                .PMBusData(PageIndex, PMBusCommand.Code) = Hex(UsbBuffer(BufferIndex)).PadLeft(2, "0"c)
                                                BufferIndex += 1

                                            Case "R_2", "RW_2"

                                                If PMBusCommand.Command = "MFR_SPECIFIC_10" Then
                                                    Continue For
                                                End If

                                                ' Payload is INTEL format
                                                .PMBusData(PageIndex, PMBusCommand.Code) = Hex(UsbBuffer(BufferIndex + 1)).PadLeft(2, "0"c) & Hex(UsbBuffer(BufferIndex)).PadLeft(2, "0"c)
                                                ' The two-byte value is stored with the second reply
                                                ' byte first, so &H34, &H12 becomes "1234".
                                                BufferIndex += 2

                                            Case "BR", "BRW"
                                                ' Block Read message
                                                BufferIndex += 1
                                                ' The count byte the device returned was skipped
                                                ' just above without being checked. The data length
                                                ' comes from NumberOfBytes in the command list.
                                                .PMBusData(PageIndex, PMBusCommand.Code) = ""
                                                ' Bytes are appended from last to first. For
                                                ' example, NumberOfBytes 3 with data &H0A, &H0B,
                                                ' &H0C gives "0C0B0A".
                                                For i = 1 To PMBusCommand.NumberOfBytes
                                                    ' Payload is INTEL format
                                                    .PMBusData(PageIndex, PMBusCommand.Code) = .PMBusData(PageIndex, PMBusCommand.Code) & Hex(UsbBuffer(BufferIndex + PMBusCommand.NumberOfBytes - i)).PadLeft(2, "0"c)
                                                Next
                                                ' This moves past the data bytes. Together with the
                                                ' count byte skipped earlier, that matches the
                                                ' NumberOfBytes + 1 requested.
                                                BufferIndex += PMBusCommand.NumberOfBytes
                                        End Select

                                    End If

                                Next

                            Next

                        End With

                    End If

                End If

            Else
                ' The device is not ready and nothing was sent.
                Index = -2
            End If

        Else
            ' Offline mode returns 0 without reading or changing PMBusData.
            Index = 0
        End If

        ReadPMBusRegisters = Index

    End Function

    ''' <summary>
    ''' Performs the same two-pass read as ReadPMBusRegisters, but with the Opus command list, Opus
    ''' enable registers and three pages.
    ''' </summary>
    Function ReadOpusPMBusRegisters(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, Optional ByVal direct As Boolean = False) As Integer


        Dim Index As Integer = 0
        Dim PMBusCommand As stPMBusCommand
        Dim BufferIndex As Integer = 0 + 5
        Const MaxBufferSize As Integer = 2000
        Dim UsbBuffer(MaxBufferSize) As Byte
        Dim UsbBufferIndex As Integer = 0
        Dim BufferString(5) As String
        Dim BlockWriteCount As Byte = 0
        Dim PageIndex As Integer
        ' As in the Sierra version, the flags are read from the selected device, once, so both
        ' passes filter identically.
        Dim TorritixEnabledValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Opus.PMB_TORRITIX_EN)
        Dim HpEnabledValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Opus.PMB_HP_EN)



        If OnLineMode Then

            If Board.Group(groupIndex).Device(deviceIndex).i2cOK = 2 Or ForceI2cPMBusOk Then


                ' Three pages are walked here, so each command is queued up to three times and the
                ' Byte operation count fills sooner.
                For PageIndex = 0 To 2  ' Opus Pages 0, 1 and 2

                    UsbIOBuffer(BufferIndex) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2
                    BufferIndex += 1
                    UsbIOBuffer(BufferIndex) = &H2
                    BufferIndex += 1
                    UsbIOBuffer(BufferIndex) = &H0 ' Write PAGE Command
                    BufferIndex += 1
                    UsbIOBuffer(BufferIndex) = PageIndex
                    BufferIndex += 1
                    BlockWriteCount += 1

                    With Board.Group(groupIndex).Device(deviceIndex)
                        For Each PMBusCommand In OpusPMBusCommandList.OpusPMBusCommandByCode
                            ' The same customer filter as the Sierra version. It must match the
                            ' filter in the parse loop below.
                            If PMBusCommand.Customer = "" _
                                Or PMBusCommand.Customer = "BRIRARA" _
                                Or PMBusCommand.Customer = "TORRITIX" And TorritixEnabledValue = 1 _
                                Or PMBusCommand.Customer = "IXVEVO" And HpEnabledValue = 1 Then

                                Select Case PMBusCommand.Type

                                    Case "R_1", "RW_1"

                                        UsbIOBuffer(BufferIndex) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2 + 1
                                        BufferIndex += 1
                                        UsbIOBuffer(BufferIndex) = 1
                                        BufferIndex += 1
                                        UsbIOBuffer(BufferIndex) = PMBusCommand.Code
                                        BufferIndex += 1
                                        UsbIOBuffer(BufferIndex) = 1
                                        BufferIndex += 1
                                        UsbBufferIndex = UsbBufferIndex + 1
                                        BlockWriteCount += 1

                                    Case "R_2", "RW_2"

                                        ' Skipped here and again when parsing, so the offsets stay
                                        ' aligned.
                                        If PMBusCommand.Command = "MFR_SPECIFIC_10" Then
                                            Continue For
                                        End If

                                        UsbIOBuffer(BufferIndex) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2 + 1
                                        BufferIndex += 1
                                        UsbIOBuffer(BufferIndex) = 1
                                        BufferIndex += 1
                                        UsbIOBuffer(BufferIndex) = PMBusCommand.Code
                                        BufferIndex += 1
                                        UsbIOBuffer(BufferIndex) = 2
                                        BufferIndex += 1
                                        UsbBufferIndex = UsbBufferIndex + 2
                                        BlockWriteCount += 1

                                    Case "BR", "BRW"

                                        UsbIOBuffer(BufferIndex) = Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2 + 1
                                        BufferIndex += 1
                                        UsbIOBuffer(BufferIndex) = 1
                                        BufferIndex += 1
                                        UsbIOBuffer(BufferIndex) = PMBusCommand.Code
                                        BufferIndex += 1
                                        ' Reads the count byte plus the data bytes.
                                        UsbIOBuffer(BufferIndex) = PMBusCommand.NumberOfBytes + 1
                                        BufferIndex += 1
                                        UsbBufferIndex = UsbBufferIndex + PMBusCommand.NumberOfBytes + 1
                                        BlockWriteCount += 1

                                End Select

                            End If

                        Next

                    End With

                Next

                UsbIOBuffer(0) = (BufferIndex - 2) Mod 256
                UsbIOBuffer(1) = (BufferIndex - 2) \ 256
                UsbIOBuffer(2) = &H9
                UsbIOBuffer(3) = &H0
                ' The three PAGE writes plus every queued read, limited to 255 by the Byte type.
                UsbIOBuffer(4) = BlockWriteCount

                If direct Then
                    ' The direct and normal paths get identical arguments, and only the called
                    ' function differs.
                    Index = UsbTxRequestDirect(BufferIndex, UsbBufferIndex + 1, CInt(10 + BufferIndex / 7))
                Else
                    Index = UsbTxRequest(BufferIndex, UsbBufferIndex + 1, CInt(10 + BufferIndex / 7))
                End If

                If Index = 0 Then

                    ' Check for Error message
                    If UsbIOBuffer(0) >= 1 Then

                        ' A nonzero status byte gives -2, and PMBusData is left unchanged.
                        Index = -2

                    Else

                        ' Copies only the data bytes counted while building, starting after the
                        ' status byte.
                        Array.Copy(UsbIOBuffer, 1, UsbBuffer, 0, UsbBufferIndex)
                        BufferIndex = 0

                        With Board.Group(groupIndex).Device(deviceIndex)
                            ' Must walk pages 0 to 2 exactly as the build loop did.
                            For PageIndex = 0 To 2

                                For Each PMBusCommand In OpusPMBusCommandList.OpusPMBusCommandByCode
                                    If PMBusCommand.Customer = "" _
                                        Or PMBusCommand.Customer = "BRIRARA" _
                                        Or PMBusCommand.Customer = "TORRITIX" And TorritixEnabledValue = 1 _
                                        Or PMBusCommand.Customer = "IXVEVO" And HpEnabledValue = 1 Then

                                        Select Case PMBusCommand.Type

                                            Case "R_1", "RW_1"
                                                ' A one-byte value is stored as two hex digits.
                                                .PMBusData(PageIndex, PMBusCommand.Code) = Hex(UsbBuffer(BufferIndex)).PadLeft(2, "0"c)
                                                BufferIndex += 1

                                            Case "R_2", "RW_2"

                                                If PMBusCommand.Command = "MFR_SPECIFIC_10" Then
                                                    Continue For
                                                End If

                                                ' Payload is INTEL format
                                                .PMBusData(PageIndex, PMBusCommand.Code) = Hex(UsbBuffer(BufferIndex + 1)).PadLeft(2, "0"c) & Hex(UsbBuffer(BufferIndex)).PadLeft(2, "0"c)
                                                BufferIndex += 2

                                            Case "BR", "BRW"
                                                ' Block Read message
                                                BufferIndex += 1
                                                ' The block value is rebuilt from empty. The
                                                ' device's own count byte was skipped above and is
                                                ' not compared with NumberOfBytes.
                                                .PMBusData(PageIndex, PMBusCommand.Code) = ""
                                                ' Appends bytes in reverse order, so the last data
                                                ' byte received comes first in the string.
                                                For i = 1 To PMBusCommand.NumberOfBytes
                                                    ' Payload is INTEL format
                                                    .PMBusData(PageIndex, PMBusCommand.Code) = .PMBusData(PageIndex, PMBusCommand.Code) & Hex(UsbBuffer(BufferIndex + PMBusCommand.NumberOfBytes - i)).PadLeft(2, "0"c)
                                                Next
                                                ' This moves past the data bytes to the next
                                                ' command's reply.
                                                BufferIndex += PMBusCommand.NumberOfBytes
                                        End Select

                                    End If

                                Next

                            Next

                        End With

                    End If

                End If

            Else
                ' The device is not ready and nothing was sent.
                Index = -2
            End If

        Else
            ' Offline mode reports success without bus traffic.
            Index = 0
        End If

        ReadOpusPMBusRegisters = Index

    End Function


#End Region

End Module
