Partial Public Class I2CBusDebugger

#Region " Raw i2c "

    ' Write-then-read: the register in the first Tx byte, then nudNoRxData bytes (and a PEC byte).
    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        ' A write count of 1 sends only txtTxData1 (the register pointer) before the read.
        WriteThenRead(1)
    End Sub

    ' Write-then-read with all nudNoTxData Tx bytes as the write part (a multi-byte set-up read).
    Private Sub btnMsRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMsRead.Click
        ' WriteThenRead indexes eight Tx boxes, so the write count here has to stay within 1 to 8.
        WriteThenRead(CInt(nudNoTxData.Value))
    End Sub

    ''' <summary>
    ''' Builds one write-then-read request (opcode 5) from the Tx boxes. It sends it, then shows the
    ''' data, the PEC received and the PEC computed over the same bus bytes, so the two PEC labels
    ''' can be compared.
    ''' </summary>
    Private Sub WriteThenRead(ByVal noWrite As Integer)
        Dim dataTxs() As TextBox = {txtTxData1, txtTxData2, txtTxData3, txtTxData4, txtTxData5, txtTxData6, txtTxData7, txtTxData8}
        Dim dataRxs() As TextBox = {txtRxData1, txtRxData2, txtRxData3, txtRxData4, txtRxData5, txtRxData6, txtRxData7, txtRxData8}
        ' 20 bytes cover the largest case: the write address, eight written bytes, the read
        ' address and eight data bytes (18 bytes).
        Dim dataToPEC(0 To 19) As Byte
        ' The PEC byte is read like one more data byte, so with 2 data bytes and PEC checked the
        ' request asks for 3.
        Dim noRead As Integer = CInt(nudNoRxData.Value) + Bln2Byte(chkEnablePEC.Checked)
        Dim i As Integer

        ' The outputs are cleared first, so a failed request leaves no stale data from the last
        ' read on screen.
        For i = 0 To 7
            dataRxs(i).Text = ""
        Next
        picRead.Image = Nothing
        lblReceivedPEC.Text = ""
        lblExpectedPEC.Text = ""

        ' [len, 0, 5, addr W, nWrite, nRead, write bytes...]
        UsbIOBuffer(0) = CByte(noWrite + 4)
        ' The first two bytes give the number of request bytes after them (low, high). With one
        ' write byte the request is 7 bytes long and byte 0 is 5.
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = 5
        ' The 7-bit address is shifted to the 8-bit write address, e.g. 50h gives A0h; the read
        ' address used for the PEC is one more (A1h).
        UsbIOBuffer(3) = CByte("&H" & txtSlaveAddress.Text) * 2
        UsbIOBuffer(4) = CByte(noWrite)
        UsbIOBuffer(5) = CByte(noRead)
        dataToPEC(0) = UsbIOBuffer(3)
        For i = 0 To noWrite - 1
            UsbIOBuffer(6 + i) = CByte("&H" & dataTxs(i).Text)
            dataToPEC(1 + i) = UsbIOBuffer(6 + i)
        Next
        ' The read PEC covers the write address, the written bytes, the read address and the data.
        dataToPEC(noWrite + 1) = UsbIOBuffer(3) + 1

        ' The reply starts with a status byte, then the data, then the PEC byte; it counts only if
        ' the transfer succeeds and that status is 0.
        If UsbTxRequest(noWrite + 6, noRead + 1, 10) = 0 And UsbIOBuffer(0) = 0 Then
            picRead.Image = My.Resources.Ok
            For i = 0 To nudNoRxData.Value - 1
                dataRxs(i).Text = Hex(UsbIOBuffer(i + 1)).PadLeft(2, "0"c)
                dataToPEC(noWrite + 2 + i) = UsbIOBuffer(i + 1)
            Next
            If chkEnablePEC.Checked Then
                ' After the loop i equals the data count, so UsbIOBuffer(i + 1) is the byte after
                ' the data: with 2 data bytes the data sit in 1 and 2 and the PEC in 3.
                lblReceivedPEC.Text = Hex(UsbIOBuffer(i + 1)).PadLeft(2, "0"c)
            End If
            ' The PEC covers write address, written bytes, read address and data: one write byte
            ' and 2 data bytes give 1 + 2 + 2 = 5 bytes.
            lblExpectedPEC.Text = CRC8(dataToPEC, noWrite + 2 + nudNoRxData.Value)
        Else
            picRead.Image = My.Resources.Close
        End If
    End Sub

    Private Sub btnSetI2CSpeed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetI2CSpeed.Click
        ' The clock divider byte the dongle takes (0Bh = 100 kHz, 07h = 200 kHz, 02h = 400 kHz, 00h = 1 MHz).
        UsbIOBuffer(0) = 2
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = 0
        UsbIOBuffer(3) = CByte(nudI2CSpeed.Value)
        ' Opcode 0 takes the divider as its only byte and no reply bytes are asked for, so the
        ' speed is reported as set without any check.
        UsbTxRequest(4, 0, 5)
        tssMessage.Text = "i2c speed set to " & Hex(nudI2CSpeed.Value).PadLeft(2, "0"c) & "h"
    End Sub

    ' SMBus Alert Response Address (0Ch): the alerting device answers with its own address.
    Private Sub btnSendARA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendARA.Click
        ' The request is a read (opcode 4) of one byte from the alert response address, with a
        ' reply of status plus that byte.
        UsbIOBuffer(0) = 3
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = 4
        ' 0Ch shifted left plus the read bit gives 19h on the bus.
        UsbIOBuffer(3) = &HC * 2 + 1
        UsbIOBuffer(4) = 1
        If UsbTxRequest(5, 2, 5) = 0 And UsbIOBuffer(0) = 0 Then
            ' The answering device sends its 8-bit address, so halving gives its 7-bit address: a
            ' reply of 90h shows 48h.
            lblAraAddress.Text = Hex(UsbIOBuffer(1) \ 2).PadLeft(2, "0"c)
        Else
            lblAraAddress.Text = "--"
        End If
    End Sub

    Private Sub btnSetFlag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetFlag.Click
        ' The one flag listed scales the waits between a request and its reply (1 = 100 kHz).
        DelayFactor = CSng(txtFlagValue.Text)
        tssMessage.Text = cboFlagList.Text & " = " & DelayFactor.ToString
    End Sub

    ' Writes the timeout data to the timeout register and reads it back with a repeated start.
    Private Sub btnTimeoutTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTimeoutTest.Click
        ' All three boxes are parsed as hex, so "1A" means 26.
        Dim address As Byte = CByte("&H" & txtTimeoutAddr.Text)
        Dim register As Byte = CByte("&H" & txtTimeoutReg.Text)
        Dim data As Byte = CByte("&H" & txtTimeoutData.Text)
        ' The data is written first, so the read that follows has a known value to compare
        ' against.
        i2cWriteRegister(address, register, data)
        ShowTestResult(UsbError, ReadRegister(address, register), data)
    End Sub

    ' The same check, but the register pointer is written and stopped, then read with a new start.
    Private Sub btnStopStartTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStopStartTest.Click
        Dim address As Byte = CByte("&H" & txtTimeoutAddr.Text)
        Dim register As Byte = CByte("&H" & txtTimeoutReg.Text)
        Dim data As Byte = CByte("&H" & txtTimeoutData.Text)
        ' SmbReceive is given the read address (8-bit, read bit set) as its one byte to send.
        Dim readBack() As Byte = {address * 2 + 1}
        i2cWriteRegister(address, register, data)
        ' Opcode 3 writes only the register pointer and ends that transfer. The data byte then
        ' comes from a separate receive, unlike the combined read of the timeout test.
        UsbIOBuffer(0) = 4
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = 3
        UsbIOBuffer(3) = address * 2
        UsbIOBuffer(4) = 1
        UsbIOBuffer(5) = register
        ' Only the status byte is asked for; the data arrive through SmbReceive below.
        UsbTxRequest(6, 1, 5)
        SmbReceive(readBack, 1)
        ' SmbReceive leaves the byte it received in SmbReadData(0).
        ShowTestResult(UsbError, SmbReadData(0), data)
    End Sub

    ''' <summary>
    ''' A nonzero result is reported as no acknowledge before the data are looked at, so a read
    ''' value is only compared when the bus answered.
    ''' </summary>
    Private Sub ShowTestResult(ByVal result As Integer, ByVal readData As Byte, ByVal expected As Byte)
        If result <> 0 Then
            tssMessage.Text = "No acknowledge"
        ElseIf readData = expected Then
            tssMessage.Text = "Pass: read " & Hex(readData).PadLeft(2, "0"c)
        Else
            tssMessage.Text = "Fail: read " & Hex(readData).PadLeft(2, "0"c) & ", expected " & Hex(expected).PadLeft(2, "0"c)
        End If
    End Sub

#End Region

#Region " Register range (EEPROM) "

    ' The USB timer sweeps the registers From..To of the slave with single reads.
    Private Sub btnDebug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDebug.Click
        ' The sweep bounds are stored in shared fields, and DebugGo is set last, once they are all
        ' in place.
        DebugAddress = CByte("&H" & txtSlaveAddress.Text)
        DebugFrom = CInt(nudFromAddress.Value)
        DebugTo = CInt(nudToAddress.Value)
        DebugGo = True
    End Sub

    Private Sub nudFromAddress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudFromAddress.Click
        ' Keeps From no greater than To, so the range read or written is never empty.
        If nudToAddress.Value < nudFromAddress.Value Then nudToAddress.Value = nudFromAddress.Value
    End Sub

    Private Sub nudToAddress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudToAddress.Click
        If nudFromAddress.Value > nudToAddress.Value Then nudFromAddress.Value = nudToAddress.Value
    End Sub

    ' Reads registers From..To, one read per register or one block read.
    Private Sub btnReadEEPROM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadEEPROM.Click
        Dim address As Byte = CByte("&H" & txtSlaveAddress.Text)
        Dim first As Integer = CInt(nudFromAddress.Value)
        ' From 10h to 13h gives a count of 4 registers.
        Dim count As Integer = CInt(nudToAddress.Value) - first + 1
        Dim text As String = ""
        ' One by one makes a separate single read per register. Otherwise one write-then-read
        ' sends the first register and asks for count bytes back.
        If radOneByOne.Checked Then
            For reg = first To first + count - 1
                text &= Hex(ReadRegister(address, CByte(reg))).PadLeft(2, "0"c) & " "
            Next
        Else
            UsbIOBuffer(0) = 5
            UsbIOBuffer(1) = 0
            UsbIOBuffer(2) = 5
            UsbIOBuffer(3) = address * 2
            UsbIOBuffer(4) = 1
            UsbIOBuffer(5) = CByte(count)
            UsbIOBuffer(6) = CByte(first)
            ' The reply is a status byte followed by count data bytes. On failure the message
            ' shows just the start address with no data.
            If UsbTxRequest(7, count + 1, 10) = 0 Then
                For i = 1 To count
                    text &= Hex(UsbIOBuffer(i)).PadLeft(2, "0"c) & " "
                Next
            End If
        End If
        tssMessage.Text = Hex(first).PadLeft(2, "0"c) & "h: " & text
    End Sub

    ' Writes registers From..To with their own index (00 to FF) or with the data entered.
    Private Sub btnWritePattern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWritePattern.Click
        Dim address As Byte = CByte("&H" & txtSlaveAddress.Text)
        For reg = CInt(nudFromAddress.Value) To CInt(nudToAddress.Value)
            If rad00toFF.Checked Then
                ' In the 00-to-FF pattern each register gets its own index, so register 20h is
                ' written with 20h.
                i2cWriteRegister(address, CByte(reg), CByte(reg))
            Else
                i2cWriteRegister(address, CByte(reg), CByte("&H" & txtData.Text))
            End If
            ' The loop stops at the first register that is not acknowledged, so the message below
            ' reflects that write.
            If UsbError <> 0 Then Exit For
        Next
        tssMessage.Text = If(UsbError = 0, "Pattern written", "No acknowledge")
    End Sub

#End Region

#Region " PMBus "

    ' The types list by data size: Send Byte (0), Byte (1), Word (2), and 3 or 4 bytes.
    Private Sub cboPmbType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPmbType.SelectedIndexChanged
        ' The list index equals the data size in bytes, clamped to the size box: no selection (-1)
        ' gives 0, and an index past the maximum gives the maximum.
        nudPmbSize.Value = Math.Min(Math.Max(cboPmbType.SelectedIndex, 0), nudPmbSize.Maximum)
    End Sub

    ' PAGE (00h) is set to the loop first, then the command is read or written in the same transfer.
    Private Function PmbTransfer(ByVal read As Boolean) As Integer
        ' Builds a two-entry transfer list (opcode 9) whose first entry sets PAGE. Each entry
        ' starts with an 8-bit address and a count. A read entry gives the read address, one
        ' command byte and then the number of bytes to read.
        Dim wd() As TextBox = {txtPmbWD1, txtPmbWD2, txtPmbWD3, txtPmbWD4}
        Dim address As Byte = CByte(nudPmbAddress.Value)
        Dim size As Integer = CInt(nudPmbSize.Value)
        ' Bytes 0 to 4 are the header, filled in at the end once the total length is known.
        Dim index As Integer = 5

        ' The first entry writes two bytes, the PAGE code 00h and the page: 0 for Loop A, 1 for
        ' Loop B.
        UsbIOBuffer(index) = address * 2 : index += 1
        UsbIOBuffer(index) = 2 : index += 1
        UsbIOBuffer(index) = 0 : index += 1
        UsbIOBuffer(index) = If(radPmbLoopB.Checked, 1, 0) : index += 1
        If read Then
            UsbIOBuffer(index) = address * 2 + 1 : index += 1
            UsbIOBuffer(index) = 1 : index += 1
            UsbIOBuffer(index) = CByte(nudPmbCmdCode.Value) : index += 1
            UsbIOBuffer(index) = CByte(size) : index += 1
        Else
            UsbIOBuffer(index) = address * 2 : index += 1
            ' The count includes the command byte, so a Word write sends 3 bytes after the
            ' address.
            UsbIOBuffer(index) = CByte(size + 1) : index += 1
            UsbIOBuffer(index) = CByte(nudPmbCmdCode.Value) : index += 1
            For i = 0 To size - 1
                UsbIOBuffer(index) = CByte("&H" & wd(i).Text) : index += 1
            Next
        End If
        ' A Word read builds two 4-byte entries, so index ends at 13 and byte 0 is 11.
        UsbIOBuffer(0) = CByte(index - 2)
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = 9
        UsbIOBuffer(3) = 0
        UsbIOBuffer(4) = 2

        ' A read asks for the status byte plus the data, a write for the status alone. A nonzero
        ' status after a good transfer becomes error -2.
        If UsbTxRequest(index, If(read, size + 1, 1), 20) = 0 And UsbIOBuffer(0) >= 1 Then
            UsbError = -2
        End If
        Return UsbError
    End Function

    Private Sub btnPmbRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPmbRead.Click
        Dim rd() As TextBox = {txtPmbRD1, txtPmbRD2, txtPmbRD3, txtPmbRD4}
        For i = 0 To 3
            rd(i).Text = ""
        Next
        If PmbTransfer(True) = 0 Then
            picPmbRead.Image = My.Resources.Ok
            ' The data bytes follow the status byte, in the order the device sent them; a size of
            ' 0 leaves every box empty.
            For i = 0 To nudPmbSize.Value - 1
                rd(i).Text = Hex(UsbIOBuffer(i + 1)).PadLeft(2, "0"c)
            Next
        Else
            picPmbRead.Image = My.Resources.Close
        End If
    End Sub

    Private Sub btnPmbWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPmbWrite.Click
        If PmbTransfer(False) = 0 Then
            picPmbWrite.Image = My.Resources.Ok
        Else
            picPmbWrite.Image = My.Resources.Close
        End If
    End Sub

#End Region

#Region " Group Command "

    ' Add and Edit both take the panel's fields; blnListViewAdd says whether they make a new row.
    Private Sub btnGroupCmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupCmdAdd.Click
        ' StoreGroupCommand reads blnListViewAdd to decide between adding a row and rewriting the
        ' selected one.
        blnListViewAdd = True
        StoreGroupCommand()
    End Sub

    Private Sub btnGroupCmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupCmdEdit.Click
        If lvwGroupCmd.SelectedItems.Count = 0 Then Exit Sub
        blnListViewAdd = False
        StoreGroupCommand()
    End Sub

    Private Sub StoreGroupCommand()
        ' The address is stored as the 8-bit write address, so 40h entered is kept as "80". The
        ' other fields are only padded to two digits.
        Dim fields() As String = {Hex(CByte("&H" & txtGroupCmdAddress.Text) * 2).PadLeft(2, "0"c), _
                                  txtGroupCmdCommand.Text.PadLeft(2, "0"c), txtGroupCmdLowByte.Text.PadLeft(2, "0"c), _
                                  txtGroupCmdHighByte.Text.PadLeft(2, "0"c), nudGroupCmdNoByte.Value.ToString}
        If blnListViewAdd Then
            AddGroupCommand(fields)
        Else
            ' Sub-item 0 is the row number; the five fields go into sub-items 1 to 5.
            Dim item As ListViewItem = lvwGroupCmd.SelectedItems(0)
            For i = 0 To 4
                item.SubItems(i + 1).Text = fields(i)
            Next
        End If
    End Sub

    Private Sub AddGroupCommand(ByVal fields() As String)
        ' The new row is numbered one past the current count.
        Dim item As New ListViewItem((lvwGroupCmd.Items.Count + 1).ToString)
        item.SubItems.AddRange(fields)
        lvwGroupCmd.Items.Add(item)
        ' noGroupCommand is kept equal to the number of rows.
        noGroupCommand = lvwGroupCmd.Items.Count
    End Sub

    Private Sub RenumberGroupCommands()
        For i = 0 To lvwGroupCmd.Items.Count - 1
            lvwGroupCmd.Items(i).Text = (i + 1).ToString
        Next
        noGroupCommand = lvwGroupCmd.Items.Count
    End Sub

    Private Sub btnGroupCmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupCmdDelete.Click
        If lvwGroupCmd.SelectedItems.Count > 0 Then
            lvwGroupCmd.Items.Remove(lvwGroupCmd.SelectedItems(0))
            ' Renumbering keeps the rows numbered 1 to n with no gaps after a deletion.
            RenumberGroupCommands()
        End If
    End Sub

    Private Sub btnGroupCmdDeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupCmdDeleteAll.Click
        If lvwGroupCmd.Items.Count > 0 Then
            If MessageBox.Show("Do you want to delete all items?", "Confirm", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                lvwGroupCmd.Items.Clear()
                noGroupCommand = 0
            End If
        End If
    End Sub

    Private Sub btnGroupCmdMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupCmdMoveUp.Click
        MoveGroupCommand(-1)
    End Sub

    Private Sub btnGroupCmdMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupCmdMoveDown.Click
        MoveGroupCommand(1)
    End Sub

    Private Sub MoveGroupCommand(ByVal offset As Integer)
        If lvwGroupCmd.SelectedItems.Count = 0 Then Exit Sub
        Dim item As ListViewItem = lvwGroupCmd.SelectedItems(0)
        Dim index As Integer = item.Index + offset
        ' Moving the top row up or the bottom row down does nothing.
        If index < 0 Or index >= lvwGroupCmd.Items.Count Then Exit Sub
        lvwGroupCmd.Items.Remove(item)
        ' The row is removed and put back at its new place, then selected again so repeated moves
        ' keep working on it.
        lvwGroupCmd.Items.Insert(index, item)
        item.Selected = True
        RenumberGroupCommands()
    End Sub

    ' A click shows the row in the edit panel; a double click does too, ready for Edit.
    Private Sub lvwGroupCmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwGroupCmd.Click, lvwGroupCmd.DoubleClick
        If lvwGroupCmd.SelectedItems.Count = 0 Then Exit Sub
        Dim item As ListViewItem = lvwGroupCmd.SelectedItems(0)
        lblGroupCmdNo.Text = item.Text
        ' The stored 8-bit address is halved back to the 7-bit form the address box takes: "80"
        ' shows as 40.
        txtGroupCmdAddress.Text = Hex(CByte("&H" & item.SubItems(1).Text) \ 2).PadLeft(2, "0"c)
        txtGroupCmdCommand.Text = item.SubItems(2).Text
        txtGroupCmdLowByte.Text = item.SubItems(3).Text
        txtGroupCmdHighByte.Text = item.SubItems(4).Text
        ' The fifth field holds the number of data bytes, so a row read from a file with fewer
        ' fields fails here.
        nudGroupCmdNoByte.Value = CDec(item.SubItems(5).Text)
    End Sub

    Private Sub btnGroupCmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupCmdSave.Click
        If lvwGroupCmd.Items.Count = 0 Then
            MsgBox("There are no group commands to save.")
            Exit Sub
        End If
        Dim dlgSaveFile As New SaveFileDialog
        ' The folder beside the program is created if it is missing, so the dialog opens there.
        Dim groupcmd As String = Application.StartupPath & "\Group Commands"
        If Not System.IO.Directory.Exists(groupcmd) Then System.IO.Directory.CreateDirectory(groupcmd)
        dlgSaveFile.InitialDirectory = groupcmd
        dlgSaveFile.DefaultExt = "cmd"
        dlgSaveFile.Filter = "group command files (*.cmd)|*.cmd|All files (*.*)|*.*"
        dlgSaveFile.OverwritePrompt = True
        If dlgSaveFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            SaveGroupCommands(dlgSaveFile.FileName)
        End If
    End Sub

    ' One line per command: address (8-bit, write), command, low byte, high byte, number of data bytes.
    Friend Sub SaveGroupCommands(ByVal fileName As String)
        Using streamWriter As New System.IO.StreamWriter(fileName)
            For Each item As ListViewItem In lvwGroupCmd.Items
                streamWriter.WriteLine(String.Join(",", item.SubItems(1).Text, item.SubItems(2).Text, item.SubItems(3).Text, item.SubItems(4).Text, item.SubItems(5).Text))
            Next
        End Using
    End Sub

    Private Sub btnGroupCmdLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupCmdLoad.Click
        Dim dlgOpenFile As New OpenFileDialog
        Dim groupcmd As String = Application.StartupPath & "\Group Commands"
        dlgOpenFile.InitialDirectory = If(System.IO.Directory.Exists(groupcmd), groupcmd, Application.StartupPath)
        dlgOpenFile.DefaultExt = "cmd"
        dlgOpenFile.Filter = "group command files (*.cmd)|*.cmd|All files (*.*)|*.*"
        If dlgOpenFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            LoadGroupCommands(dlgOpenFile.FileName)
        End If
    End Sub

    Friend Sub LoadGroupCommands(ByVal fileName As String)
        ' Loading replaces the list; each non-blank line is split at commas into the five fields,
        ' in the order SaveGroupCommands writes them.
        lvwGroupCmd.Items.Clear()
        For Each line As String In System.IO.File.ReadAllLines(fileName)
            If line.Trim <> "" Then AddGroupCommand(line.Split(","c))
        Next
    End Sub

    Private Sub btnGroupCmdSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupCmdSend.Click
        tssMessage.Text = If(SendGroupCommands() = 0, "Group command sent", "No acknowledge")
    End Sub

    ' As one group (one transfer list) or each command on its own; each with its PEC if checked.
    Friend Function SendGroupCommands() As Integer
        ' Request bytes start after the 5-byte header.
        Dim index As Integer = 5
        Dim result As Integer = 0
        For Each item As ListViewItem In lvwGroupCmd.Items
            ' The data byte count decides how many of the low and high bytes are sent: 0 sends the
            ' command alone.
            Dim noByte As Integer = CInt(item.SubItems(5).Text)
            Dim bytes As New List(Of Byte)
            bytes.Add(CByte("&H" & item.SubItems(1).Text))
            bytes.Add(CByte("&H" & item.SubItems(2).Text))
            If noByte >= 1 Then bytes.Add(CByte("&H" & item.SubItems(3).Text))
            If noByte >= 2 Then bytes.Add(CByte("&H" & item.SubItems(4).Text))
            ' The PEC covers address, command and data bytes: a word command with PEC sends 5
            ' bytes.
            If chkGroupCmdPEC.Checked Then bytes.Add(CByte(Hex2Int(CRC8(bytes.ToArray, bytes.Count))))

            If radSeparate.Checked Then
                ' Sent separately, each command starts a fresh list at byte 5; as a group the
                ' entries pile up behind one another.
                index = 5
            End If
            UsbIOBuffer(index) = bytes(0) : index += 1
            ' The count of bytes that follow the address, e.g. 4 for a word with PEC.
            UsbIOBuffer(index) = CByte(bytes.Count - 1) : index += 1
            For i = 1 To bytes.Count - 1
                UsbIOBuffer(index) = bytes(i) : index += 1
            Next
            If radSeparate.Checked Then
                ' ORing the results keeps any failure nonzero once it has happened.
                result = result Or SendTransferList(index, 1)
            End If
        Next
        If radGroup.Checked Then
            ' One list holds every row, so its entry count is the number of rows.
            result = SendTransferList(index, lvwGroupCmd.Items.Count)
        End If
        Return result
    End Function

    Private Function SendTransferList(ByVal length As Integer, ByVal count As Integer) As Integer
        ' The length takes two bytes because a group of many commands can exceed 255 bytes.
        UsbIOBuffer(0) = CByte((length - 2) Mod 256)
        UsbIOBuffer(1) = CByte((length - 2) \ 256)
        UsbIOBuffer(2) = 9
        UsbIOBuffer(3) = 0
        UsbIOBuffer(4) = CByte(count)
        ' The reply is a single status byte. A nonzero status after a good transfer is reported as
        ' error -2.
        If UsbTxRequest(length, 1, 20 + length) = 0 And UsbIOBuffer(0) >= 1 Then
            UsbError = -2
        End If
        Return UsbError
    End Function

#End Region

#Region " Logger "

    ' Logs a write-read test once a second (write the data, read it back) until the time set runs
    ' out or a read differs.
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        ' Starting resets the count and the stop flag; pressing again only halts the timer.
        If Not tmrLogger.Enabled Then
            LogCounter = 0
            stoptest = False
            lblCounter.Text = "0"
            btnStart.Text = "Stop"
            tmrLogger.Start()
        Else
            tmrLogger.Stop()
            btnStart.Text = "Start"
        End If
    End Sub

    Private Sub tmrLogger_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrLogger.Tick
        ' The timer is stopped while the test runs, so a slow bus answer cannot let a second tick
        ' start before this one ends.
        tmrLogger.Stop()
        Dim address As Byte = CByte("&H" & txtWRTaddress.Text)
        Dim register As Byte = CByte("&H" & txtWRTregister.Text)
        Dim data As Byte = CByte("&H" & txtWrtWriteData.Text)
        i2cWriteRegister(address, register, data)
        WrtReadData = ReadRegister(address, register)
        LogCounter += 1
        lblCounter.Text = LogCounter.ToString
        lblWrtReadData.Text = Hex(WrtReadData).PadLeft(2, "0"c)
        ' A read that differs from the data written ends the run at the check below.
        stoptest = (WrtReadData <> data)

        ' The time left is checked before it is counted down, so 0:00:03 runs four tests and then
        ' stops.
        If stoptest Or (nudHour.Value = 0 And nudMinute.Value = 0 And nudSecond.Value = 0) Then
            btnStart.Text = "Start"
            Exit Sub
        End If
        ' Counts down like a clock: 1:00:00 becomes 0:59:59.
        If nudSecond.Value > 0 Then
            nudSecond.Value -= 1
        ElseIf nudMinute.Value > 0 Then
            nudMinute.Value -= 1
            nudSecond.Value = 59
        Else
            nudHour.Value -= 1
            nudMinute.Value = 59
            nudSecond.Value = 59
        End If
        tmrLogger.Start()
    End Sub

    ' A single register read: address, register, and the byte read.
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The address and register are parsed as hex, and the byte read is shown as two hex
        ' digits.
        TextBox3.Text = Hex(ReadRegister(CByte("&H" & TextBox1.Text), CByte("&H" & TextBox2.Text))).PadLeft(2, "0"c)
    End Sub

#End Region

End Class
