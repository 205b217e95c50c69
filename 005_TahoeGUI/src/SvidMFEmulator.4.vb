' Builds SVID command frames from the rows of the lvwSvidTool list view, packs each row into nine
' bytes of FpgaTxFrame, sends them to the FPGA through register writes, then reads the responses
' back into columns 13 to 15 of the same rows. The list view is the shared state: columns 1 to 12
' hold each frame's settings as text, and NoSvidFrame counts its rows. The add, edit, click and
' renumbering routines keep that text, the row numbers and the row colours consistent. A run needs
' a connected "svidbl1" device, and SendSvidFrame must finish before ReceiveSvidFrame, with short
' sleeps between FPGA steps. An automated test builds two-row command and query sequences, presses
' Run for each one and logs every row to a CSV file on the desktop with a pass/fail line.
Partial Public Class SvidMFEmulator
    Inherits System.Windows.Forms.Form

    Private Sub btnStRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStRun.Click
        ' Nothing happens unless the USB device type is "svidbl1" and UsbOk is set. The button
        ' text doubles as the run state: "Stop" means the hardware loop is still running.
        If (UsbDeviceType = "svidbl1") And (UsbOk = True) Then
            If btnStRun.Text = "Stop" Then
                '********Disable Svid Engine**********
                WriteFpgaReg(&HA, 0)
                System.Threading.Thread.Sleep(5)
                '********Disable Svid Genarator*******
                WriteFpgaReg(&HF, 0)
                System.Threading.Thread.Sleep(5)
                ' The button returns to "Run" only on this path. The run path below switches it to
                ' "Stop" only when the hardware loop is checked, so a single-shot run leaves it
                ' showing "Run".
                btnStRun.Text = "Run"
                btnStRun.BackColor = Color.Gainsboro
                tssMessage.BackColor = Color.White
                tssMessage.Text = "Ready"
            Else
                ' With an empty list, a Run click sends nothing and only resets the status to
                ' Ready below.
                If NoSvidFrame > 0 Then
                    tssMessage.BackColor = Color.Orange
                    tssMessage.Text = "Sending Commands..."
                    ' In loop mode the button flips to "Stop", so the next click takes the disable
                    ' path above.
                    If chkStHwLoop.Checked = True Then
                        btnStRun.BackColor = Color.Tomato
                        btnStRun.Text = "Stop"
                    End If

                    Call SendSvidFrame()   ' SVID command is sent at the 1st click
                    System.Threading.Thread.Sleep(5)
                    Call ReceiveSvidFrame()
                    System.Threading.Thread.Sleep(5)

                    ' The two registers form a 16-bit count, with the low byte from &HC and the
                    ' high byte from &HD, scaled by 41.67. For example, a count of 24 gives
                    ' 1000.08, which exceeds 999 and is shown as 1.00 μs; a count of 10 gives
                    ' 416.7, shown as 416.7 ns.
                    Dim TimeStamp As Single = (ReadFpgaReg(&HC) + ReadFpgaReg(&HD) * 256.0F) * 41.67
                    If TimeStamp > 999 Then
                        TimeStamp = TimeStamp * 0.001
                        lblStDvidTime.Text = Format(TimeStamp, "###0.00") & " μs"
                    Else
                        lblStDvidTime.Text = Format(TimeStamp, "##0.0") & " ns"
                    End If
                End If
            End If

            ' The status is reset whichever branch ran, so the orange "Sending Commands..." state
            ' lasts only while the send and receive calls run. The wait loop in the automated test
            ' depends on this reset.
            tssMessage.BackColor = Color.Gainsboro
            tssMessage.Text = "Ready"
        End If
    End Sub

    ''' <summary>
    ''' Every row is packed into FpgaTxFrame before the single WriteFpgaFrame transfer, so the
    ''' transfer sees the complete set of frames.
    ''' </summary>
    Private Sub SendSvidFrame()
        Dim k As Integer

        For k = 0 To NoSvidFrame - 1
            MakeSvidFrame(k)
        Next k

        WriteFpgaFrame(NoSvidFrame)

        ' Register &HE receives the last frame index, not the count; three rows write 2. The only
        ' caller here checks NoSvidFrame > 0 first, so the value is not negative.
        WriteFpgaReg(&HE, NoSvidFrame - 1)
        System.Threading.Thread.Sleep(5)
        ''***********Enable Svid Engine**********
        If chkStHwLoop.Checked Then
            ' Bit 0 carries the loop enable (the added 1), and the speed flag from Bln2Byte is
            ' scaled by 16 into bit 4.
            WriteFpgaReg(&HF, 1 + Bln2Byte(rad50MHz.Checked) * 16)        ' TX Loop Enabled with the Half/Full speed selection
        Else
            WriteFpgaReg(&HF, Bln2Byte(rad50MHz.Checked) * 16)        ' TX Disabled with the Half/Full speed selection
        End If

        ' The engine is enabled last, after the frames, the index and the generator mode are all
        ' in place.
        WriteFpgaReg(&HA, 1)           ' Command to FPGA to act on Host REG01 to REG07
        System.Threading.Thread.Sleep(5)

    End Sub

    ''' <summary>
    ''' Packs row frameIndex into FpgaTxFrame(frameIndex, 0 to 8). Bytes 2, 1 and 0 carry 24 bits,
    ''' most significant first: SA (3), Address (4), Command (5), Data (8), parity (1) and lpMacro
    ''' (3).
    ''' </summary>
    Private Sub MakeSvidFrame(ByVal frameIndex As Integer)
        Dim parity As String

        Dim item As ListViewItem = lvwSvidTool.Items.Item(frameIndex)
        ' Column 2 is decimal text. Columns 3 and 4 are hex text, so "&H" is prefixed before CInt;
        ' for example, "1F" becomes 31 and then five bits 11111.
        Dim SA As String = Int2Bin(CInt(item.SubItems(2).Text), 3)
        Dim Address As String = Int2Bin(CInt("&H" + item.SubItems(3).Text), 4)
        Dim Command As String = Int2Bin(CInt("&H" + item.SubItems(4).Text), 5)
        ' Data is padded to two hex digits, because the Substring(0, 4) and Substring(4, 4) calls
        ' below need eight bits; "5" becomes "05".
        Dim Data As String = Hex2Bin(item.SubItems(5).Text.PadLeft(2, "0"), -1)

        ' Parity covers Address, Command and Data only. CalcParity returns "1" for an odd count of
        ' ones, and an "O" row inverts it. Example: Address 0000, Command 00001 and Data 00000011
        ' hold three ones, giving "1", so an "O" row sends "0".
        parity = CalcParity(Address + Command + Data)
        If item.SubItems(6).Text = "O" Then
            'create Odd parity
            If parity = "1" Then
                parity = "0"
            Else
                parity = "1"
            End If
        End If

        Dim lpMacro As String = Int2Bin(CInt(item.SubItems(7).Text), 3)

        ' Example: SA 010, Address 0000 and the first Command bit 0 give 01000000, so byte 2 is
        ' 64.
        FpgaTxFrame(frameIndex, 2) = CByte(Bin2Int(SA + Address + Command.Substring(0, 1), False))
        FpgaTxFrame(frameIndex, 1) = CByte(Bin2Int(Command.Substring(1, 4) + Data.Substring(0, 4), False))
        FpgaTxFrame(frameIndex, 0) = CByte(Bin2Int(Data.Substring(4, 4) + parity + lpMacro, False))

        'calculation of delay from TimeCode to Literal delay
        Dim delay As Integer = CInt(item.SubItems(11).Text) + 1
        ' Column 11 plus one is split into three bytes, most significant in byte 5. For example,
        ' 70000 becomes 70001: byte 5 is 1, the remainder 4465 gives byte 4 = 17 and byte 3 = 113.
        ' If delay \ 65536 exceeds 255, CByte throws an OverflowException.
        FpgaTxFrame(frameIndex, 5) = CByte(delay \ 65536)
        delay = delay Mod 65536
        FpgaTxFrame(frameIndex, 4) = CByte(delay \ 256)
        FpgaTxFrame(frameIndex, 3) = CByte(delay Mod 256)

        Dim prog As String
        ' The six bits from column 8 fill the top of byte 6, followed by literalTrigger and then
        ' triggerEdge in bit 0.
        prog = Int2Bin(CInt(item.SubItems(8).Text), 6)

        Dim extTrigger As String
        ' Column 9 is tested twice. "External" clears extTrigger, "Delay" clears literalTrigger,
        ' and any other text leaves both flags at "1".
        If item.SubItems(9).Text = "External" Then        ' enable or disable dvid assertion wait from trigger
            extTrigger = "0"
        Else
            extTrigger = "1"
        End If

        Dim literalTrigger As String
        If item.SubItems(9).Text = "Delay" Then        ' enabling dvid literal delay
            literalTrigger = "0"
        Else
            literalTrigger = "1"
        End If

        Dim triggerEdge As String
        If item.SubItems(10).Text = "Rising" Then
            triggerEdge = "1"
        Else
            triggerEdge = "0"
        End If

        Dim dVidCounter As String
        If item.SubItems(12).Text = "On" Then
            dVidCounter = "1"
        Else
            dVidCounter = "0"
        End If

        ' Byte 8 is column 1 plus one. The sum is an Integer, so a column value of 255 overflows
        ' when it is stored into the Byte.
        FpgaTxFrame(frameIndex, 8) = CByte(item.SubItems(1).Text) + 1
        ' Only the two low bits of byte 7 are used: bit 1 is the counter flag and bit 0 is
        ' extTrigger.
        FpgaTxFrame(frameIndex, 7) = CByte(Bin2Int("000000" + dVidCounter + extTrigger, False))
        FpgaTxFrame(frameIndex, 6) = CByte(Bin2Int(prog + literalTrigger + triggerEdge, False))

    End Sub

    ' Receive SVID Data to FPGA Rx FIFO from FPGA Tx FIFO
    Private Sub ReceiveSvidFrame()
        Dim cycleNo As Integer
        Dim vid1 As String
        Dim lvwItem As ListViewItem

        ' Holds up to 512 received bytes, two per frame, filled in 64-byte batches.
        Dim svidData(511) As Byte

        '*****************Download Rx FIFO*******************************
        Dim j As Integer = NoSvidFrame
        Dim k As Integer = 0
        Dim rxByteFrame(63) As Byte
        ' Each ReadFpgaRxData call copies 64 bytes and counts as 32 frames. For example, 40 frames
        ' take two reads (j goes 40, 8, -24), filling 128 bytes; zero frames read nothing.
        Do While j > 0
            ReadFpgaRxData()
            Array.Copy(FpgaRxData, 0, svidData, k, 64)
            k = k + 64
            j = j - 32   ' each cycle batchnumber = 32 fix value
        Loop

        For cycleNo = 1 To NoSvidFrame
            lvwItem = lvwSvidTool.Items(cycleNo - 1)

            ' Each frame's reply is two bytes. The top two bits of the first byte go to column 13.
            ' Its low six bits plus the top two bits of the second byte form the 8-bit value in
            ' column 14. The lowest bit of the second byte gives "H" or "L" in column 15. Example:
            ' 0x9A and 0x41 give "10", bits 01101001, and "H".
            lvwItem.SubItems(13).Text = Int2Bin(svidData((cycleNo - 1) * 2), 8).Substring(0, 2)   '2 MSB
            vid1 = Int2Bin(svidData((cycleNo - 1) * 2), 8).Substring(2, 6)
            lvwItem.SubItems(14).Text = "0x" & Bin2Hex(vid1 + Int2Bin(svidData((cycleNo - 1) * 2 + 1), 8).Substring(0, 2))

            If Int2Bin(svidData((cycleNo - 1) * 2 + 1), 8).Substring(7, 1) = "1" Then
                lvwItem.SubItems(15).Text = "H"
            Else
                lvwItem.SubItems(15).Text = "L"
            End If

        Next cycleNo

    End Sub

    Private Sub chkStHwLoop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStHwLoop.CheckedChanged
        ' Unchecking clears register &HF at once, which stops the generator even during a run, and
        ' resets the button. Checking only sets the flag, and the loop bit is written on the next
        ' SendSvidFrame.
        If chkStHwLoop.Checked = False Then
            SvidTxLoopEn = False
            WriteFpgaReg(&HF, 0)
            btnStRun.BackColor = Color.DarkOrange
            btnStRun.Text = "Run"
        Else
            SvidTxLoopEn = True
        End If
    End Sub

    ''' <summary>
    ''' Uses the same packing as MakeSvidFrame, but FrameNo is 1-based (row FrameNo - 1) and the
    ''' nine bytes go into a new array instead of FpgaTxFrame. Both layouts must change together.
    ''' </summary>
    Private Function MakeSvidFrameBuffer(ByVal FrameNo As Integer) As Byte()
        ' Buf(8) declares nine elements, indexed 0 to 8.
        Dim Buf(8) As Byte
        Dim parity As String

        Dim item As ListViewItem = lvwSvidTool.Items.Item(FrameNo - 1)
        Dim SA As String = Int2Bin(CInt(item.SubItems(2).Text), 3)
        Dim Address As String = Int2Bin(CInt("&H" + item.SubItems(3).Text), 4)
        Dim Command As String = Int2Bin(CInt("&H" + item.SubItems(4).Text), 5)
        Dim Data As String = Hex2Bin(item.SubItems(5).Text.PadLeft(2, "0"), -1)

        parity = CalcParity(Address + Command + Data)
        If item.SubItems(6).Text = "O" Then
            'create Odd parity
            If parity = "1" Then
                parity = "0"
            Else
                parity = "1"
            End If
        End If

        Dim lpMacro As String = Int2Bin(CInt(item.SubItems(7).Text), 3)

        Buf(2) = CByte(Bin2Int(SA + Address + Command.Substring(0, 1), False))
        Buf(1) = CByte(Bin2Int(Command.Substring(1, 4) + Data.Substring(0, 4), False))
        Buf(0) = CByte(Bin2Int(Data.Substring(4, 4) + parity + lpMacro, False))

        'calculation of delay from TimeCode to Literal delay
        Dim delay As Integer = CInt(item.SubItems(11).Text) + 1
        Buf(5) = CByte(delay \ 65536)
        delay = delay Mod 65536
        Buf(4) = CByte(delay \ 256)
        Buf(3) = CByte(delay Mod 256)

        Dim prog As String
        prog = Int2Bin(CInt(item.SubItems(8).Text), 6)

        Dim extTrigger As String
        If item.SubItems(9).Text = "External" Then        ' enable or disable dvid assertion wait from trigger
            extTrigger = "0"
        Else
            extTrigger = "1"
        End If

        Dim literalTrigger As String
        If item.SubItems(9).Text = "Delay" Then        ' enabling dvid literal delay
            literalTrigger = "0"
        Else
            literalTrigger = "1"
        End If

        Dim triggerEdge As String
        If item.SubItems(10).Text = "Rising" Then
            triggerEdge = "1"
        Else
            triggerEdge = "0"
        End If

        Dim dVidCounter As String
        If item.SubItems(12).Text = "On" Then
            dVidCounter = "1"
        Else
            dVidCounter = "0"
        End If

        Buf(8) = CByte(item.SubItems(1).Text) + 1
        Buf(7) = CByte(Bin2Int("000000" + dVidCounter + extTrigger, False))
        Buf(6) = CByte(Bin2Int(prog + literalTrigger + triggerEdge, False))

        Return Buf

    End Function

    ''' <summary>
    ''' Loads the selected row into the editor fields, like the single-click handler, and then
    ''' triggers the edit button. Columns 3 and 4 are read as hex. A NumericUpDown throws
    ''' ArgumentOutOfRangeException when a value falls outside its Minimum and Maximum.
    ''' </summary>
    Private Sub lvwSvidTool_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwSvidTool.DoubleClick
        If lvwSvidTool.SelectedItems.Count() > 0 Then
            Dim lvwItem As ListViewItem = lvwSvidTool.SelectedItems(0)

            lblStNo.Text = lvwItem.Text
            nudStPreamble.Value = CInt(lvwItem.SubItems(1).Text)
            nudStStart.Value = Integer.Parse(lvwItem.SubItems(2).Text)
            nudStAddress.Value = CInt("&H" + lvwItem.SubItems(3).Text)     ' make a Hex for Address
            nudStCommand.Value = CInt("&H" + lvwItem.SubItems(4).Text)
            txtStData.Text = lvwItem.SubItems(5).Text
            lblStParity.Text = lvwItem.SubItems(6).Text
            nudStEnd.Value = Integer.Parse(lvwItem.SubItems(7).Text)
            nudStStopVclk.Value = Integer.Parse(lvwItem.SubItems(8).Text)
            lblStTriggerOn.Text = lvwItem.SubItems(9).Text
            lblStTriggerEdge.Text = lvwItem.SubItems(10).Text
            nudStDelay.Value = Integer.Parse(lvwItem.SubItems(11).Text)
            lblStDvidCounter.Text = lvwItem.SubItems(12).Text

            ' Runs the edit button's Click handler as though it were clicked, with the fields just
            ' loaded.
            btnStEdit.PerformClick()

        End If
    End Sub

    Private Sub lvwSvidTool_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwSvidTool.Click
        If lvwSvidTool.SelectedItems.Count() > 0 Then
            Dim lvwItem As ListViewItem = lvwSvidTool.SelectedItems(0)

            lblStNo.Text = lvwItem.Text
            nudStPreamble.Value = CInt(lvwItem.SubItems(1).Text)
            nudStStart.Value = Integer.Parse(lvwItem.SubItems(2).Text)
            nudStAddress.Value = CInt("&H" + lvwItem.SubItems(3).Text)     ' make a Hex for Address
            nudStCommand.Value = CInt("&H" + lvwItem.SubItems(4).Text)
            txtStData.Text = lvwItem.SubItems(5).Text
            lblStParity.Text = lvwItem.SubItems(6).Text
            nudStEnd.Value = Integer.Parse(lvwItem.SubItems(7).Text)
            nudStStopVclk.Value = Integer.Parse(lvwItem.SubItems(8).Text)
            lblStTriggerOn.Text = lvwItem.SubItems(9).Text
            lblStTriggerEdge.Text = lvwItem.SubItems(10).Text
            nudStDelay.Value = Integer.Parse(lvwItem.SubItems(11).Text)
            lblStDvidCounter.Text = lvwItem.SubItems(12).Text
        End If
    End Sub

    Private Sub AddItemToListView()
        ' The count is incremented first, so the new row's number equals the new row count.
        NoSvidFrame = NoSvidFrame + 1
        Dim lvwItem As ListViewItem = lvwSvidTool.Items.Add(NoSvidFrame.ToString())
        lvwItem.UseItemStyleForSubItems = False
        lvwItem.SubItems.Add(nudStPreamble.Value.ToString())
        lvwItem.SubItems.Add(nudStStart.Value.ToString())
        ' The address is stored as unpadded hex and the command as two-digit hex; both are read
        ' back with an "&H" prefix.
        lvwItem.SubItems.Add(Hex(nudStAddress.Value))
        lvwItem.SubItems.Add(Hex(nudStCommand.Value).PadLeft(2, "0"))
        lvwItem.SubItems.Add(txtStData.Text.PadLeft(2, "0"))
        lvwItem.SubItems.Add(lblStParity.Text)
        lvwItem.SubItems.Add(nudStEnd.Value.ToString())
        lvwItem.SubItems.Add(nudStStopVclk.Value.ToString())
        lvwItem.SubItems.Add(lblStTriggerOn.Text)
        lvwItem.SubItems.Add(lblStTriggerEdge.Text)
        lvwItem.SubItems.Add(nudStDelay.Value.ToString())
        lvwItem.SubItems.Add(lblStDvidCounter.Text)
        ' Three blank cells reserve columns 13 to 15, which ReceiveSvidFrame writes by index.
        lvwItem.SubItems.Add(" ")
        lvwItem.SubItems.Add(" ")
        lvwItem.SubItems.Add(" ")


        ' In Delay mode the edge column's text is made transparent and the delay column is shown;
        ' otherwise the reverse. Only the appearance changes, and the text stays in place.
        If lvwItem.SubItems(9).Text = "Delay" Then
            lvwItem.SubItems(10).ForeColor = Color.Transparent
            lvwItem.SubItems(11).ForeColor = Color.Black
        Else
            lvwItem.SubItems(10).ForeColor = Color.Black
            lvwItem.SubItems(11).ForeColor = Color.Transparent
        End If

        Dim i As Integer
        ' Odd-numbered rows are white and even-numbered rows pale green, across all 16 cells (0 to
        ' 15).
        For i = 0 To 15    ' alternate 2 Colors on subitems column

            If NoSvidFrame Mod 2 = 1 Then
                lvwItem.SubItems(i).BackColor = Color.White
            Else
                lvwItem.SubItems(i).BackColor = Color.PaleGreen
            End If
        Next
        ' The loop-frame selector's upper bound follows the row count.
        nudStLpFrame.Maximum = NoSvidFrame   ' convert from Integer to Decimal data type

    End Sub

    ''' <summary>
    ''' Overwrites the selected row from the editor fields, including its number from lblStNo, and
    ''' blanks the receive columns. NoSvidFrame is unchanged.
    ''' </summary>
    Private Sub EditItemInListView()
        If lvwSvidTool.SelectedItems.Count > 0 Then
            Dim lvwItem As ListViewItem = lvwSvidTool.SelectedItems(0)
            lvwItem.Text = lblStNo.Text
            lvwItem.SubItems(1).Text = nudStPreamble.Value.ToString()
            lvwItem.SubItems(2).Text = nudStStart.Value.ToString()
            lvwItem.SubItems(3).Text = Hex(nudStAddress.Value)
            lvwItem.SubItems(4).Text = Hex(nudStCommand.Value).PadLeft(2, "0")
            lvwItem.SubItems(5).Text = txtStData.Text.PadLeft(2, "0")
            lvwItem.SubItems(6).Text = lblStParity.Text
            lvwItem.SubItems(7).Text = nudStEnd.Value.ToString()
            lvwItem.SubItems(8).Text = nudStStopVclk.Value.ToString()
            lvwItem.SubItems(9).Text = lblStTriggerOn.Text
            lvwItem.SubItems(10).Text = lblStTriggerEdge.Text
            lvwItem.SubItems(11).Text = nudStDelay.Value.ToString()
            lvwItem.SubItems(12).Text = lblStDvidCounter.Text
            lvwItem.SubItems(13).Text = " "
            lvwItem.SubItems(14).Text = " "
            lvwItem.SubItems(15).Text = " "
            lvwItem.UseItemStyleForSubItems = False

            If lvwItem.SubItems(9).Text = "Delay" Then
                lvwItem.SubItems(10).ForeColor = Color.Transparent
                lvwItem.SubItems(11).ForeColor = Color.Black
            Else
                lvwItem.SubItems(10).ForeColor = Color.Black
                lvwItem.SubItems(11).ForeColor = Color.Transparent
            End If

            Dim i As Integer
            For i = 0 To 15    ' alternate 2 Colors on subitems column

                ' The colour follows the number in lblStNo; text that is not a number makes
                ' Integer.Parse throw a FormatException.
                If Integer.Parse(lblStNo.Text) Mod 2 = 1 Then
                    lvwItem.SubItems(i).BackColor = Color.White
                Else
                    lvwItem.SubItems(i).BackColor = Color.PaleGreen
                End If
            Next
            nudStLpFrame.Maximum = NoSvidFrame   ' convert from Integer to Decimal data type

        End If
    End Sub

    ''' <summary>
    ''' Renumbers rows 1 to NoSvidFrame in list order and reapplies the visibility and colour rules.
    ''' NoSvidFrame must not exceed the list's row count.
    ''' </summary>
    Private Sub SequenceSvidTool()
        If NoSvidFrame > 0 Then
            Dim lvwItem As ListViewItem
            Dim i As Integer
            Dim j As Integer

            For j = 1 To NoSvidFrame
                lvwItem = lvwSvidTool.Items(j - 1)
                lvwItem.Text = j.ToString()
                lvwItem.UseItemStyleForSubItems = False
                If lvwItem.SubItems(9).Text = "Delay" Then
                    lvwItem.SubItems(10).ForeColor = Color.Transparent
                    lvwItem.SubItems(11).ForeColor = Color.Black
                Else
                    lvwItem.SubItems(10).ForeColor = Color.Black
                    lvwItem.SubItems(11).ForeColor = Color.Transparent
                End If

                For i = 0 To 15    ' alternate 2 Colors on subitems column
                    If j Mod 2 = 0 Then
                        lvwItem.SubItems(i).BackColor = Color.PaleGreen
                    Else
                        lvwItem.SubItems(i).BackColor = Color.White
                    End If
                Next
            Next

        End If

    End Sub

    ' Function to calculated parity
    Private Function CalcParity(ByVal binString As String) As String
        ' Counts only "1" characters, so other characters are ignored and an empty string returns
        ' "0". For example, "10110" has three ones and returns "1", which makes the total even.
        Dim strLength As Integer = binString.Length
        Dim oneCount As Integer = 0
        Dim i As Integer
        For i = 0 To strLength - 1
            If binString.Substring(i, 1) = "1" Then
                oneCount = oneCount + 1
            End If
        Next
        If oneCount Mod 2 = 1 Then
            CalcParity = "1"
        Else
            CalcParity = "0"
        End If
    End Function

    ''' <summary>
    ''' With rows present, the first frame is selected. With none, the value is zeroed and the box
    ''' is forced off. That re-raises this event once, but the second pass changes nothing.
    ''' </summary>
    Private Sub chkDelayTrigger_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDelayTrigger.CheckedChanged
        If NoSvidFrame > 0 Then
            nudStLpFrame.Value = 1
        Else
            nudStLpFrame.Value = 0
            chkDelayTrigger.Checked = False
        End If

    End Sub

    Private Sub btnSetTaDelay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetTaDelay.Click
        Dim ret As Integer

        ' An orange status doubles as a busy flag, so clicks are ignored while a command is
        ' running.
        If UsbOk AndAlso (tssMessage.BackColor <> Color.Orange) Then
            tssMessage.BackColor = Color.Orange
            ret = SetTADelay(CByte(nudTaDelay.Value))
            ' A return of 0 shows Ready and -1 shows the USB message; any other value leaves the
            ' text as it was.
            If ret = 0 Then
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black
            ElseIf ret = -1 Then
                tssMessage.Text = "Check USB cable connections."
                tssMessage.ForeColor = Color.Red
            End If
            tssMessage.BackColor = Color.White
        End If
    End Sub

    Private Sub nudTaDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudTaDelay.ValueChanged
        ' The label shows count × 8.3 + 7.3; for example, 10 gives 90.3 μS.
        lblTaDelay.Text = (CDbl(nudTaDelay.Value) * 8.3 + 7.3).ToString + " μS"
    End Sub

    Private Sub btnTOOONEFIVE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTOOONEFIVE.Click
        'Test 2.1.5 in V1.5 is same as Test 2.1.7 in V1.3.1

        Dim Command_Codes() As String
        Dim Command_Data() As String
        Dim Query_Data() As String
        Dim Query_Data_Sent() As String

        If cboIntelMode.Text = "VR12.5" Then
            Command_Codes = New String() {"01", "02", "03", "04", "07", "05", "06"}
            Command_Data = New String() {"AB", "65", "47", "01", "10", "34", "FD"}
            Query_Data = New String() {"01", "02", "03", "04", "07", "05", "06"}
            Query_Data_Sent = New String() {"AB", "65", "47", "01", "10", "34", "01"}
        Else
            Command_Codes = New String() {"01", "02", "03", "04", "07", "05", "06", "09"}
            Command_Data = New String() {"AB", "65", "47", "01", "10", "34", "01", "00"}
            Query_Data = New String() {"01", "02", "03", "04", "07", "05", "06", "09"}
            Query_Data_Sent = New String() {"AB", "65", "47", "01", "10", "34", "01", "00"}
        End If

        Dim Random As System.Random = New System.Random()

        ' Answering No skips the whole test.
        If MsgBox("Have you tested the following? " & Environment.NewLine &
                  "• Set the load to 10A and make sure the device can stay in PS2." & Environment.NewLine & Environment.NewLine &
                  "If so, click 'Yes'. Otherwise, click 'No'", MsgBoxStyle.YesNo, "Initialization Check") <> MsgBoxResult.No Then

            Dim file As System.IO.StreamWriter = Nothing
            ' The CSV goes to the current user's desktop, and the StreamWriter overwrites any
            ' earlier file there.
            Dim FileToWriteTo As String = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\2.1.5output.csv"

            Try   ' Try to instantiate a StreamWriter
                file = New System.IO.StreamWriter(FileToWriteTo)
            Catch ex As Exception  ' Handle any possible Exceptions
                ' Only an IOException gets one retry after the prompt, and a second failure is not
                ' caught. Any other error is shown and the test does not start.
                If TypeOf ex Is System.IO.IOException Then
                    MsgBox("File is open. Close it, then click OK.")
                    file = New System.IO.StreamWriter(FileToWriteTo)
                Else
                    MsgBox(ex.Message)
                    Exit Sub
                End If
            End Try

            file.WriteLine("TestStart: " & Date.Now.ToString)
            file.WriteLine("No, Preamble, Start, Addr, Cmd, Data, O/E, End, #Clock, NextFrm, Edge, Delay, Talert, ACK, RxData, Alert")
            file.WriteLine()

            Dim Count As Integer

            ' Every command is crossed with every query, twenty runs each: 7 × 7 × 20 = 980 runs
            ' in VR12.5 mode and 8 × 8 × 20 = 1280 otherwise. Count numbers the runs continuously.
            For I = 1 To Command_Codes.Count
                If Not (cboIntelMode.Text = "VR12.5" And I = 8) Then
                    Dim K As Integer

                    For J = 1 To Query_Data.Count
                        If Not (cboIntelMode.Text = "VR12.5" And J = 8) Then
                            For K = 1 To 20
                                Count += 1
                                ' Next(100, 500000) yields 100 to 499999 and becomes the command
                                ' row's delay; the query row's delay is fixed at 2.
                                Dim RandomNumber As Integer = Random.Next(100, 500000)

                                Initialize_251_Test()

                                AddSVIDCommand(Command_Codes(I - 1), Command_Data(I - 1), RandomNumber)
                                AddSVIDCommand(Query_Data(J - 1), Query_Data_Sent(J - 1), 2)
                                ' PerformClick runs btnStRun_Click synchronously. That handler
                                ' resets the status before it returns, so the loop normally exits
                                ' at once; DoEvents keeps the form responsive while the status
                                ' stays orange.
                                btnStRun.PerformClick()

                                While tssMessage.BackColor = Color.Orange
                                    Application.DoEvents()
                                End While

                                file.WriteLine("Test #" & Count)
                                ' Each row is written as its number plus subitems 1 to 15, which
                                ' is 16 fields matching the header.
                                For Each lstItem As ListViewItem In lvwSvidTool.Items
                                    Dim outString As String = lstItem.Text & ","
                                    For subIndex = 1 To 14
                                        outString = outString & lstItem.SubItems(subIndex).Text & ","
                                    Next
                                    outString = outString & lstItem.SubItems(15).Text
                                    file.WriteLine(outString)
                                Next

                                file.WriteLine()
                                ' The verdict line comes from TOOONEFIVE_PassFail, given the four
                                ' strings of the current pair.
                                file.WriteLine(TOOONEFIVE_PassFail(Command_Codes(I - 1), Command_Data(I - 1), Query_Data(J - 1), Query_Data_Sent(J - 1)))
                                file.WriteLine()
                            Next
                        End If


                    Next

                End If
            Next

            ' After the last run, the end time is logged, the file is closed and
            ' Initialize_251_Test runs again.
            file.WriteLine("TestEnd: " & Date.Now.ToString)
            file.Close()
            Initialize_251_Test()
        End If

    End Sub

    ''' <summary>
    ''' Appends a row with fixed settings: preamble 1, start 2, address 00, parity "E", end 3,
    ''' column 8 value 39, Delay mode, blank edge and counter Off. MakeSvidFrame reads Delay with
    ''' CInt, so it must be numeric text. Unlike AddItemToListView, no background colours are set.
    ''' </summary>
    Private Sub AddSVIDCommand(ByVal Command_Code As String, ByVal Command_Data As String, ByVal Delay As String)
        NoSvidFrame = NoSvidFrame + 1
        Dim lvwItem As ListViewItem = lvwSvidTool.Items.Add(NoSvidFrame.ToString())
        lvwItem.UseItemStyleForSubItems = False
        lvwItem.SubItems.Add("1")
        lvwItem.SubItems.Add("2")
        lvwItem.SubItems.Add("00")
        lvwItem.SubItems.Add(Command_Code)
        lvwItem.SubItems.Add(Command_Data)
        lvwItem.SubItems.Add("E")
        lvwItem.SubItems.Add("3")
        lvwItem.SubItems.Add("39")
        lvwItem.SubItems.Add("Delay")
        lvwItem.SubItems.Add("")
        lvwItem.SubItems.Add(Delay)
        lvwItem.SubItems.Add("Off")
        lvwItem.SubItems.Add(" ")
        lvwItem.SubItems.Add(" ")
        lvwItem.SubItems.Add(" ")

        If lvwItem.SubItems(9).Text = "Delay" Then
            lvwItem.SubItems(10).ForeColor = Color.Transparent
            lvwItem.SubItems(11).ForeColor = Color.Black
        Else
            lvwItem.SubItems(10).ForeColor = Color.Black
            lvwItem.SubItems(11).ForeColor = Color.Transparent
        End If

        ' The loop-frame selector's upper bound again follows the new count.
        nudStLpFrame.Maximum = NoSvidFrame

    End Sub


    ''' <summary>
    ''' Same row as the three-argument overload, with the caller's address in column 3. That column
    ''' is read as hex, so the address must be hex digits without an "&amp;H" prefix.
    ''' </summary>
    Private Sub AddSVIDCommand(ByVal Address As String, ByVal Command_Code As String, ByVal Command_Data As String, ByVal Delay As String)
        NoSvidFrame = NoSvidFrame + 1
        Dim lvwItem As ListViewItem = lvwSvidTool.Items.Add(NoSvidFrame.ToString())
        lvwItem.UseItemStyleForSubItems = False
        lvwItem.SubItems.Add("1")
        lvwItem.SubItems.Add("2")
        lvwItem.SubItems.Add(Address)
        lvwItem.SubItems.Add(Command_Code)
        lvwItem.SubItems.Add(Command_Data)
        lvwItem.SubItems.Add("E")
        lvwItem.SubItems.Add("3")
        lvwItem.SubItems.Add("39")
        lvwItem.SubItems.Add("Delay")
        lvwItem.SubItems.Add("")
        lvwItem.SubItems.Add(Delay)
        lvwItem.SubItems.Add("Off")
        lvwItem.SubItems.Add(" ")
        lvwItem.SubItems.Add(" ")
        lvwItem.SubItems.Add(" ")

        If lvwItem.SubItems(9).Text = "Delay" Then
            lvwItem.SubItems(10).ForeColor = Color.Transparent
            lvwItem.SubItems(11).ForeColor = Color.Black
        Else
            lvwItem.SubItems(10).ForeColor = Color.Black
            lvwItem.SubItems(11).ForeColor = Color.Transparent
        End If

        nudStLpFrame.Maximum = NoSvidFrame

    End Sub


End Class
