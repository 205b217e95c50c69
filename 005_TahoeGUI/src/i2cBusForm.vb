''' <summary>
''' A form that scans the I2C bus through the USB dongle and lists each responding address with its
''' PMBus addresses, part number and silicon version. Load builds the list view in code, and the
''' scan button programs the bus speed via SetSpeed before reading the shared ScanBuffer filled by
''' i2cScanAddress. The status strip's orange back colour doubles as a busy flag, so a click during
''' a scan is ignored, and every exit path resets it to white.
''' </summary>
Public Class i2cBusForm

    Private lvwI2C As FlickerFreeListView

    Private Sub i2cBusForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call AddlvwI2C()

        ' The label follows the address mode, because 8-bit addresses are the 7-bit ones doubled,
        ' so 7-bit 0x78 - 0x7F appears as 0xF0 - 0xFE.
        If Use8BitAddress Then
            chkSkipAddresses.Text = "Skip Address 0x00 - 0x0E, 0x18, 0xF0 - 0xFE"
        Else
            chkSkipAddresses.Text = "Skip Address 0x00 - 0x07, 0x0C, 0x78 - 0x7F"
        End If

    End Sub

    Private Sub AddlvwI2C()
        ' The list view is created here rather than in the designer, so it exists only after Load
        ' has run and the scan handler depends on it.
        lvwI2C = New FlickerFreeListView
        lvwI2C.Columns.Add("i2c", 40, HorizontalAlignment.Center)
        lvwI2C.Columns.Add("PMBus", 80, HorizontalAlignment.Center)
        lvwI2C.Columns.Add("P/N", 100, HorizontalAlignment.Center)
        lvwI2C.Columns.Add("Ver", 30, HorizontalAlignment.Center)

        lvwI2C.Location = New System.Drawing.Point(12, 10)
        lvwI2C.Name = "lvwSummary"
        lvwI2C.Size = New System.Drawing.Size(280, 150)
        lvwI2C.View = View.Details
        lvwI2C.FullRowSelect = True
        lvwI2C.GridLines = True
        lvwI2C.HeaderStyle = ColumnHeaderStyle.Nonclickable

        Me.Controls.Add(lvwI2C)

    End Sub

    Private Sub btnScanSMBus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScanSMBus.Click
        Dim buffAddress As String
        Dim pmbusAddress1 As String
        Dim pmbusAddress2 As String
        Dim partNumber As String
        Dim siliconVersion As String
        Dim itm As ListViewItem
        Dim bHex As Integer
        Dim cClr As Color() = {Color.White, Color.FromArgb(222, 252, 222)}
        Dim switchColor As Integer = 0
        Dim iCount As Integer

        Dim detectedAddress As DetectedDevice
        Dim pmBusAddress As DetectedDevice

        Dim detectedAddresses As New List(Of DetectedDevice)
        Dim pmbusAddresses As New List(Of DetectedDevice)
        Dim scanAddress As New List(Of DetectedDevice)

        Dim skipAddress As Boolean

        ' The value passed to the scan is the inverse of the checkbox.
        skipAddress = Not chkSkipAddresses.Checked

        ' Orange means a scan is already running, so a second click does nothing.
        If tssMessage.BackColor = Color.Orange Then Exit Sub

        tssMessage.BackColor = Color.Orange
        tssMessage.Text = "Scanning Address ..."

        Call SetSpeed()
        lvwI2C.Items.Clear()

        ' A return of -1 ends the scan and clears the orange busy flag so the user can retry.
        If i2cScanAddress(skipAddress, False) = -1 Then
            tssMessage.Text = "Error: check USB connections"
            tssMessage.ForeColor = Color.Red
            tssMessage.BackColor = Color.White
            Exit Sub
        End If

        'Fill the successful readings into the lists
        For bHex = 0 To 127
            buffAddress = ""
            pmbusAddress1 = ""
            pmbusAddress2 = ""
            partNumber = ""
            siliconVersion = ""

            ' ScanBuffer holds 128-entry blocks indexed by 7-bit address: a flag of 1 at bHex
            ' marks a reply, the blocks at 0x80, 0x100 and 0x180 hold an ID and two further bytes,
            ' and 0x200 holds the silicon version.
            If ScanBuffer(bHex) = &H1 Then
                If ValidPartNumber(bHex) = True Then      'Is this a valid Opus address?
                    If Use8BitAddress Then
                        ' For example, bHex 0x05 shows as "0x0A" in 8-bit mode and as "0x05" in
                        ' 7-bit mode.
                        buffAddress = "0x" & Hex(bHex * 2).PadLeft(2, "0")
                    Else
                        buffAddress = "0x" & Hex(bHex).PadLeft(2, "0")
                    End If
                    ' When the ID is 0x3B, the 0x100 and 0x180 bytes are passed to OpusPartNumber
                    ' as a part number. Otherwise they are read as PMBus addresses.
                    If ScanBuffer(&H80 + bHex) = &H3B Then
                        partNumber = OpusPartNumber(ScanBuffer(&H100 + bHex), ScanBuffer(&H180 + bHex))

                    Else
                        If ScanBuffer(&H100 + bHex) <> 0 Then
                            If Use8BitAddress Then
                                ' Mod 0x80 keeps the byte within the 7-bit range, so a stored 0xC5
                                ' becomes 0x45 and shows as "0x8A" in 8-bit mode.
                                pmbusAddress1 = "0x" & Hex((ScanBuffer(&H100 + bHex) Mod &H80) * 2).PadLeft(2, "0")
                            Else
                                pmbusAddress1 = "0x" & Hex(ScanBuffer(&H100 + bHex) Mod &H80).PadLeft(2, "0")
                            End If

                            ' Clearing the reply flag stops a later pass of the loop from listing
                            ' this PMBus address as a separate device. Addresses below bHex were
                            ' already passed, so the duplicate step below removes them.
                            ScanBuffer(ScanBuffer(&H100 + bHex) Mod &H80) = &H0
                        End If

                        If ScanBuffer(&H180 + bHex) <> 0 Then
                            If Use8BitAddress Then
                                pmbusAddress2 = "0x" & Hex((ScanBuffer(&H180 + bHex) Mod &H80) * 2).PadLeft(2, "0")
                            Else
                                pmbusAddress2 = "0x" & Hex(ScanBuffer(&H180 + bHex) Mod &H80).PadLeft(2, "0")
                            End If

                            ScanBuffer(ScanBuffer(&H180 + bHex) Mod &H80) = &H0
                        End If


                        If ScanBuffer(&H80 + bHex) <> 0 Then
                            partNumber = IDtoPN(ScanBuffer(&H80 + bHex), ScanBuffer(&H200 + bHex))
                        End If
                    End If

                    siliconVersion = ScanBuffer(&H200 + bHex).ToString
                    detectedAddress = New DetectedDevice(buffAddress, pmbusAddress1, pmbusAddress2, partNumber, siliconVersion)
                    detectedAddresses.Add(detectedAddress)

                Else
                    If Use8BitAddress Then
                        buffAddress = "0x" & Hex(bHex * 2).PadLeft(2, "0")
                    Else
                        buffAddress = "0x" & Hex(bHex).PadLeft(2, "0")
                    End If
                    ' A responder without a valid part number is kept as "Unknown" so it still
                    ' appears in the list.
                    partNumber = "Unknown"

                    pmBusAddress = New DetectedDevice(buffAddress, pmbusAddress1, pmbusAddress2, partNumber, siliconVersion)
                    pmbusAddresses.Add(pmBusAddress)
                End If
            End If
        Next

        'Merge 
        For iCount = 0 To detectedAddresses.Count - 1
            ' Recognised devices are listed first and unknown responders after them.
            scanAddress.Add(detectedAddresses(iCount))
        Next

        For iCount = 0 To pmbusAddresses.Count - 1
            scanAddress.Add(pmbusAddresses(iCount))
        Next


        'Delete Duplicatd address
        For Each detectedAddress In detectedAddresses
            For Each pmBusAddress In pmbusAddresses
                ' Both sides are formatted by the same code, so matching the strings finds unknown
                ' entries that are really a recognised device's PMBus address.
                If (pmBusAddress.i2cAddress = detectedAddress.pmbusAddress1) Or (pmBusAddress.i2cAddress = detectedAddress.pmbusAddress2) Then
                    scanAddress.Remove(pmBusAddress)
                End If
            Next
        Next

        'Display in list box
        For Each scan In scanAddress
            itm = lvwI2C.Items.Add(scan.i2cAddress)
            ' An empty PMBus column means neither address was set. When both are set, they are
            ' joined with "&".
            If scan.pmbusAddress1 = "" Then
                itm.SubItems.Add(scan.pmbusAddress2)
            ElseIf scan.pmbusAddress2 = "" Then
                itm.SubItems.Add(scan.pmbusAddress1)
            Else
                itm.SubItems.Add(scan.pmbusAddress1 & "  &  " & scan.pmbusAddress2)
            End If

            itm.SubItems.Add(scan.partNumber)
            itm.SubItems.Add(scan.siliconVersion)
            itm.BackColor = cClr(switchColor)
            itm.SubItems(0).BackColor = cClr(switchColor)
            itm.SubItems(1).BackColor = cClr(switchColor)
            itm.SubItems(2).BackColor = cClr(switchColor)
            itm.SubItems(3).BackColor = cClr(switchColor)
            ' The value toggles between 0 and 1, so rows alternate between white and pale green.
            switchColor = (switchColor + 1) Mod 2

        Next

        tssMessage.Text = "Ready"
        tssMessage.ForeColor = Color.Black
        tssMessage.BackColor = Color.White

    End Sub

    Private Sub SetSpeed()

        'Program the Dongle to update the frequency
        UsbIOBuffer(0) = &H2                    'Command = Program Device
        UsbIOBuffer(1) = &H0                    'Don't save to Flash
        UsbIOBuffer(2) = &H0

        If rad100KHz.Checked = True Then
            UsbIOBuffer(3) = &HB                'Data = Speed
            I2CSpeed = "100 KHz"
            ' DelayFactor scales timing relative to 100 kHz in proportion to the clock period, for
            ' example 0.25 at 400 kHz.
            DelayFactor = 1
        ElseIf rad200KHz.Checked = True Then
            UsbIOBuffer(3) = &H7
            I2CSpeed = "200 KHz"
            DelayFactor = 0.5
        ElseIf rad400KHz.Checked = True Then
            UsbIOBuffer(3) = &H2
            I2CSpeed = "400 KHz"
            DelayFactor = 0.25
        Else
            ' If no other speed button is checked, the code falls through to 1 MHz.
            UsbIOBuffer(3) = &H0
            I2CSpeed = "1 MHz"
            DelayFactor = 0.1
        End If

        UsbTxRequest(&H4, 0, 5)
    End Sub

End Class
