''' <summary>
''' Drives an I2C bus sniffer on the device over USB and shows what it captured in a list view. The
''' Run button sends the trigger setup and starts a status timer. Pressing the button again, now
''' labelled Stop, reads the whole 1541-byte capture; ShowBufferTraffic works out a start index and
''' packet count, AddSnifferItem fills the rows, and SequenceSniffer renumbers and colours them. The
''' timer polls the device state and skips ticks while i2cTxRxBusy is set, because every request
''' goes through the shared UsbIOBuffer. The row count kept from the last read decides how many rows
''' the CSV export writes.
''' </summary>
Public Class i2cSnifferUC
    Dim TriggerState As Byte
    Dim SnifferState As String = "Idle"
    ''' <summary>
    ''' Holds 256 six-byte packet records (bytes 0 to 1535) followed by five trailer bytes. These
    ''' are the trigger state, the last write index, the overflow flag, the trigger index, and a
    ''' count that is subtracted when a wrapped, triggered capture is shown.
    ''' </summary>
    Dim SnifferBuffer(1540) As Byte
    Dim TriggerPositon As Integer
    ''' <summary>
    ''' Number of rows produced by the last read; the CSV export writes exactly this many rows.
    ''' </summary>
    Dim SnifferNoFrame As Integer

    Private Sub btnSnifferRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSnifferRun.Click
        If btnSnifferRun.Text = "Run" Then
            ' Nine-byte setup command: three header bytes, the trigger-condition mask, the trigger
            ' position and four pattern bytes. The 9 passed to UsbTxRequest below matches this
            ' length.
            UsbIOBuffer(0) = &H7
            UsbIOBuffer(1) = &H0
            UsbIOBuffer(2) = &H22
            ' Each checked box sets its own bit, with address as bit 0 and bytes 1 to 3 as bits 1
            ' to 3. With no box checked the mask is 0, and the status text then reports free
            ' capture instead of waiting for a trigger.
            UsbIOBuffer(3) = CByte(Bln2Byte(chkSnifferAddress.Checked) + Bln2Byte(chkSnifferByte1.Checked) * &H2 + Bln2Byte(chkSnifferByte2.Checked) * &H4 + Bln2Byte(chkSnifferByte3.Checked) * &H8) 'Trigger Condition
            ' Example: slider 4 sends 250 - 100 = 150. ShowBufferTraffic reads the slider again to
            ' place a wrapped capture, so its value must stay the same between Run and Stop.
            UsbIOBuffer(4) = 250 - CByte(trkTriggerPos.Value * 25) 'Trigger Position in Samples, Watchout for byte arithmatic, 10 * 25 = 250 zero means 0 after byte arithmatic
            ' Empty or non-hex text is refused with a message before anything is sent; MaxLength
            ' 2 keeps the value at or below FF.
            Try
                UsbIOBuffer(5) = CByte("&H" & txtSnifferAddress.Text) 'Trigger Pattern Address
                UsbIOBuffer(6) = CByte("&H" & txtSnifferByte1.Text) 'Trigger Pattern Byte 1
                UsbIOBuffer(7) = CByte("&H" & txtSnifferByte2.Text) 'Trigger Pattern Byte 2
                UsbIOBuffer(8) = CByte("&H" & txtSnifferByte3.Text) 'Trigger Pattern Byte 3
            Catch ex As Exception
                lblSnifferState.Text = "Error: invalid trigger pattern!"
                Exit Sub
            End Try

            'Execute Run The Trigger Setting
            If UsbTxRequest(9, 0, 10) = 0 Then
                'Change button to stop
                btnSnifferRun.Text = "Stop"
                btnSnifferRun.BackColor = Color.Orange

                'Set Sniffer State
                SnifferState = "Run"
                ' From here the timer polls device status until the capture is read.
                tmrStatus.Start()
                If chkSnifferAddress.Checked Or chkSnifferByte1.Checked Or chkSnifferByte2.Checked Or chkSnifferByte3.Checked Then
                    lblSnifferState.Text = "Waiting for trigger..."
                Else
                    lblSnifferState.Text = "capturing i2c traffic..."
                End If
                ' Returns before the read section below, which must only run when the button shows
                ' Stop.
                Exit Sub
            Else
                'usb transmitting problem, show error
                lblSnifferState.Text = "Error: check USB cable!"
                Exit Sub
            End If
        End If

        'Execute Read Buffer Content
        UsbIOBuffer(0) = &H1
        UsbIOBuffer(1) = &H0
        UsbIOBuffer(2) = &H23

        If UsbTxRequest(3, 1541, 10) = 0 Then

            'Transfer Buffer
            Array.Copy(UsbIOBuffer, 0, SnifferBuffer, 0, 1541)

            lblSnifferState.Text = ""
            SnifferState = "Idle"
            Call ShowBufferTraffic()

            'Change button to run
            btnSnifferRun.Text = "Run"
            btnSnifferRun.BackColor = Color.White
            Exit Sub
        Else
            'usb transmitting problem, show error
            lblSnifferState.Text = "Error: check USB connection"
            SnifferState = "Idle"
            'Change button to run
            btnSnifferRun.Text = "Run"
            btnSnifferRun.BackColor = Color.White
            Exit Sub
        End If

    End Sub
    Private Sub ShowBufferTraffic()
        Dim i As Integer
        Dim JadUI(63) As Byte
        Dim SnifferStartpoint As Integer
        Dim SnifferNumberPacket As Integer
        Dim ControlBitStatus As Byte

        ' Trailer byte 1538 is the overflow flag and 1536 is the trigger flag; only the value 1
        ' counts as set.
        ControlBitStatus = SnifferBuffer(1538)
        TriggerState = SnifferBuffer(1536)

        If TriggerState <> 1 Then 'not yet triggered
            TriggerPositon = -1
            If ControlBitStatus = 1 Then 'CircularBufferOverFlow
                'Sniffer from Sample before trigger point to the end of sniffer buffer
                SnifferStartpoint = (SnifferBuffer(1537) + 1) Mod 256
                SnifferNumberPacket = 256

            Else 'normal buffer fill
                SnifferStartpoint = 0
                ' Without a wrap the records start at 0. A last index of 41 gives 42 rows.
                SnifferNumberPacket = SnifferBuffer(1537) + 1
            End If
        Else 'Triggerred
            ' In a triggered capture without a wrap, this raw index is already the row index,
            ' because rows start at record 0.
            TriggerPositon = SnifferBuffer(1539)
            If ControlBitStatus = 1 Then 'CircularBufferOverFlow
                ' The slider term adds back the pre-trigger offset sent at Run. Example: trigger
                ' 200 with slider 4 gives (200 - 100 + 250) Mod 256 = 94. With the slider at 10 or
                ' below the sum is never negative, so the result stays between 0 and 255.
                SnifferStartpoint = (TriggerPositon - (trkTriggerPos.Value * 25) + 250) Mod 256
                SnifferNumberPacket = 256 - SnifferBuffer(1540)
                ' Converts the record index to a row index. Continuing the example, 200 - 94 = 106
                ' is the row that SequenceSniffer paints orange.
                TriggerPositon = TriggerPositon - SnifferStartpoint
            Else 'normal buffer fill
                SnifferStartpoint = 0
                SnifferNumberPacket = SnifferBuffer(1537) + 1
            End If

        End If


        SnifferNoFrame = SnifferNumberPacket
        Call AddSnifferItem(SnifferStartpoint, SnifferNumberPacket)
        Call SequenceSniffer(SnifferNumberPacket, TriggerPositon)
    End Sub

    Private Sub AddSnifferItem(ByVal packetStart As Integer, ByVal noPacket As Integer)
        Dim i As Integer
        Dim j As Integer
        Dim theText As String
        Dim n As Integer = 0
        Dim m As Integer = 0
        Try
            lvwSniffer.Items.Clear()
            For i = 0 To noPacket - 1
                'calc packet pointer
                m = packetStart + i
                ' Wraps past the last record. Example: start 200 plus i = 100 gives record 44.
                If m > 255 Then m = m Mod 256

                'print no item
                With lvwSniffer.Items.Add((i + 1).ToString)
                    'test if R/W
                    If Use8BitAddress = True Then 'address should not include R/W bit
                        ' Both branches drop the R/W bit. For 0xA1, 8-bit mode shows 0xA0 and
                        ' 7-bit mode shows 0x50.
                        n = CByte(SnifferBuffer(m * 6) - (SnifferBuffer(m * 6) Mod 2))
                    Else
                        n = CByte(SnifferBuffer(m * 6) \ 2)
                    End If

                    ' The low bit of the address byte decides the marker: 0 is write, 1 is read.
                    If SnifferBuffer(m * 6) Mod 2 = 0 Then 'write
                        theText = "0x" & Hex(n).PadLeft(2, "0") & "[W]"
                    Else
                        theText = "0x" & Hex(n).PadLeft(2, "0") & "[R]"
                    End If
                    .SubItems.Add(theText)

                    'get data
                    theText = ""
                    ' Byte 1 of a record is the data length. At most three data bytes follow it,
                    ' so longer transfers show three bytes and then the count, e.g. "01 02 03
                    ' ...(5)".
                    n = SnifferBuffer(m * 6 + 1)
                    For j = 1 To n
                        If j > 3 Then
                            theText = theText & "...(" & n.ToString & ")"
                            Exit For
                        Else
                            theText = theText & Hex(SnifferBuffer(m * 6 + 1 + j)).PadLeft(2, "0") & " "
                        End If
                    Next
                    .SubItems.Add(theText)
                    'test if there was a stop
                    If SnifferBuffer(m * 6 + 5) = 1 Then
                        .SubItems.Add("X")
                    End If

                End With

            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Renumbers rows and paints subitems 0 to 2. The trigger row is orange and the other rows
    ''' alternate pale green and white, starting with green at row 0. Each of the first noPacket
    ''' rows must already exist with at least three subitems.
    ''' </summary>
    Private Sub SequenceSniffer(ByVal noPacket As Integer, ByVal TriggerPosition As Integer)
        Dim i As Integer
        Dim j As Integer
        With lvwSniffer
            For i = 0 To noPacket - 1
                With .Items(i)
                    .Text = (i + 1).ToString
                    If i = TriggerPosition Then
                        For j = 0 To 2
                            .SubItems(j).BackColor = Color.Orange
                        Next
                    Else
                        For j = 0 To 2
                            If i Mod 2 = 0 Then
                                .SubItems(j).BackColor = Color.PaleGreen
                            Else
                                .SubItems(j).BackColor = Color.White
                            End If
                        Next
                    End If
                End With
            Next
        End With
    End Sub

    Private Sub btnSaveCapture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveCapture.Click
        Dim SaveWaveDialog As New SaveFileDialog
        Dim fs As System.IO.StreamWriter
        Dim i As Integer
        Dim j As Integer
        Dim i2cItem As ListViewItem
        Dim theline As String
        Dim Start As Integer

        'define properties
        With SaveWaveDialog
            .DefaultExt = "csv"
            .Filter = "csv files (*.csv)|*.csv|All files (*.*)|*.*"
            .FilterIndex = 1
            .OverwritePrompt = True
            .Title = "Save File"

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                'save to file
                fs = New System.IO.StreamWriter(.FileName)

                'write time
                fs.WriteLine("Date : " & Date.Now.ToString)
                fs.WriteLine("No,Address,Data,Stop")

                ' Walks the rows created by the last read, not the list's current item count.
                For i = 0 To SnifferNoFrame - 1
                    i2cItem = lvwSniffer.Items(i)
                    theline = i2cItem.Text & ","
                    For j = 1 To 2
                        theline = theline & i2cItem.SubItems(j).Text & ","
                    Next
                    ' After the loop j is 3, so this adds the stop marker only on rows that got
                    ' the optional fourth column.
                    If i2cItem.SubItems.Count > j Then theline = theline & i2cItem.SubItems(j).Text
                    fs.WriteLine(theline)
                Next

                fs.Close()

                'set directory
                Start = 1
                ' Start ends on the last backslash. InitialDirectory then gets the folder part
                ' without the trailing backslash; for a path of the form C:\logs\a.csv that is
                ' C:\logs.
                For i = 1 To .FileName.Length
                    If Mid(.FileName, i, 1) = "\" Then
                        Start = i
                    End If
                Next

                .InitialDirectory = Mid(.FileName, 1, Start - 1)

            End If
            .Dispose()
            SaveWaveDialog = Nothing
        End With
    End Sub

    Private Sub tmrStatus_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrStatus.Tick
        Dim ILock As Integer
        Dim Status As Byte
        ' While another transfer waits in UsbIOBuffer, the status request would overwrite it: the
        ' timer stays on and asks on a later tick.
        If i2cTxRxBusy Then Exit Sub
        ' Disabled during the request so a tick cannot begin another transfer before this one
        ' returns.
        tmrStatus.Enabled = False
        'Check Status
        UsbIOBuffer(0) = &H1
        UsbIOBuffer(1) = &H0
        UsbIOBuffer(2) = &H24
        ILock = UsbTxRequest(3, 1, 10)
        ' The one-byte reply arrives in UsbIOBuffer(0). It is only used when ILock is 0, and
        ' status values other than 0 to 3 leave the label unchanged.
        Status = UsbIOBuffer(0)

        If ILock = 0 Then
            Select Case Status
                Case 0 'Idle
                    lblSnifferState.Text = ""
                Case 1 'Wait for trigger
                    If chkSnifferAddress.Checked Or chkSnifferByte1.Checked Or chkSnifferByte2.Checked Or chkSnifferByte3.Checked Then
                        lblSnifferState.Text = "Waiting for trigger..."
                    Else
                        lblSnifferState.Text = "capturing i2c traffic..."
                    End If
                Case 2 'Trigered and buffer is filling
                    lblSnifferState.Text = "Triggered. Filling buffer..."
                Case 3 'Trigered and buffer full
                    lblSnifferState.Text = "Triggered and buffer filled."
            End Select
        Else
            'usb transmitting problem, show error
            lblSnifferState.Text = "Error: check USB connection."
        End If

        ' Re-enabled whether or not the request succeeded, so polling continues.
        tmrStatus.Enabled = True
    End Sub
End Class
