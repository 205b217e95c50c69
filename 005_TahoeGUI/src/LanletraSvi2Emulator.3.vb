' Shows telemetry from a USB device and sends SVI, SVI2 and single-byte commands to it, using
' WriteFpgaReg, WriteFpgaFrame and ReadFpgaReg. UpdateSVT turns a six-byte telemetry block into
' voltage and percentage readouts for VDD and VDDNB. Each single-shot button fills row 0 of the
' shared FpgaTxFrame array, then writes register 15, the frame block, register 14 and register 10,
' in that order, with 5 ms pauses between them. SendLanletraFrame does the same for every row of
' the lvwLanletraSvi2 list. NoS2Frame must always equal that list's row count. The list is loaded
' from and saved to comma-separated files with 14 fields per row.
Imports System.IO
Imports System.Threading

Partial Public Class LanletraSvi2Emulator
    Inherits Form

#Region "SVT"
    ''' <summary>
    ''' Each half reads a 2-character selector from characters 4-5 of a byte's 8-character binary
    ''' string. Bytes 0-2 drive the VDD controls and bytes 3-5 drive the VDDNB controls. If a
    ''' selector matches no case, that rail's labels and trackbars keep their previous values.
    ''' </summary>
    Private Sub UpdateSVT(ByVal TeleData() As Byte)
        Dim IoutDcp As Single
        Dim VoutDcp As Single
        Dim VoutInt As Integer

        ' A selector of "00" shows both voltage and current for VDD. A selector of "11" shows
        ' voltage only and hides the current controls.
        Select Case Int2Bin(TeleData(2), 8).Substring(4, 2)
            Case "00"
                '0201 - VDD And VDDNB
                VoutInt = Bin2Int(Negate(Int2Bin(TeleData(2), 8).Substring(6, 2) + Int2Bin(TeleData(1), 8).Substring(0, 7)), False)
                ' Codes 0-7 show 0 V. Otherwise each step above 7 adds 6.25 mV, so code 100 gives
                ' (100 - 7) * 0.00625 = 0.58125 V, shown as "0.581 V".
                If VoutInt < 8 Then
                    VoutDcp = 0
                Else
                    VoutDcp = (VoutInt - 7) * 0.00625
                End If

                lblS2VddI.Visible = True
                trkS2VddI.Visible = True

                ' Byte 0 is a raw value from 0 to 255, so the percentage tops out at 255 * 100 /
                ' 256 = 99.6 %. For example, 128 shows as "50.0 %".
                IoutDcp = TeleData(0)

                lblS2VddV.Text = Format(VoutDcp, "0.000") & " V"
                lblS2VddI.Text = Format(IoutDcp * 100 / 256, "##0.0") & " %"

                ' The largest 9-bit code, 511, gives (511 - 7) * 0.00625 = 3.15 V, so dividing by
                ' 3.15 maps the voltage onto 0-100. The Single result is converted to the Integer
                ' Value property, so 0.58125 V becomes 18.
                trkS2VddV.Value = VoutDcp * 100 / 3.15
                trkS2VddI.Value = IoutDcp * 100 / 256

            Case "11"
                '0311 - VDD only
                VoutInt = Bin2Int(Negate(Int2Bin(TeleData(2), 8).Substring(6, 2) + Int2Bin(TeleData(1), 8).Substring(0, 7)), False)
                If VoutInt < 8 Then
                    VoutDcp = 0
                Else
                    VoutDcp = (VoutInt - 7) * 0.00625
                End If

                lblS2VddV.Text = Format(VoutDcp, "0.000") & " V"

                trkS2VddV.Value = VoutDcp * 100 / 3.15

                lblS2VddI.Visible = False
                trkS2VddI.Visible = False
        End Select

        ' On this half the "01" selector enables current display. Its "11" case takes its voltage
        ' bits from bytes 1 and 0 instead of bytes 4 and 5.
        Select Case Int2Bin(TeleData(5), 8).Substring(4, 2)
            Case "01"
                '0201 - VDD And VDDNB
                VoutInt = Bin2Int(Negate(Int2Bin(TeleData(5), 8).Substring(6, 2) + Int2Bin(TeleData(4), 8).Substring(0, 7)), False)
                If VoutInt < 8 Then
                    VoutDcp = 0
                Else
                    VoutDcp = (VoutInt - 7) * 0.00625
                End If

                lblS2VddnbI.Visible = True
                trkS2VddnbI.Visible = True

                ' Byte 3 gives the VDDNB current, scaled the same way as byte 0 for VDD.
                IoutDcp = TeleData(3)

                lblS2VddnbV.Text = Format(VoutDcp, "0.000") & " V"
                lblS2VddnbI.Text = Format(IoutDcp * 100 / 256, "##0.0") & " %"

                trkS2VddnbV.Value = VoutDcp * 100 / 3.15
                trkS2VddnbI.Value = IoutDcp * 100 / 256

            Case "11"
                '0311 - VDDnb only
                VoutInt = Bin2Int(Negate(Int2Bin(TeleData(1), 8).Substring(7, 1) + Int2Bin(TeleData(0), 8)), False)
                If VoutInt < 8 Then
                    VoutDcp = 0
                Else
                    VoutDcp = (VoutInt - 7) * 0.00625
                End If

                lblS2VddnbV.Text = Format(VoutDcp, "0.000") & " V"

                trkS2VddnbV.Value = VoutDcp * 100 / 3.15

                lblS2VddnbI.Visible = False
                trkS2VddnbI.Visible = False
        End Select

    End Sub
#End Region

#Region "FrameCommand"

    ''' <summary>
    ''' This handles both radio buttons, so one switch fires it twice, and both calls write the same
    ''' value. Every write to register 15 adds 8 when radLanletra20m is unchecked (0/8, 1/9, 2/10, 4/12),
    ''' so keep that offset in any new mode value.
    ''' </summary>
    Private Sub radLanletra3m4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radLanletra20m.CheckedChanged, radLanletra3m4.CheckedChanged
        ' Only a return of exactly -1 triggers the USB message, and the message is not cleared
        ' here on success.
        Dim Ret As Integer

        If radLanletra20m.Checked Then
            Ret = WriteFpgaReg(15, 0)
        Else
            Ret = WriteFpgaReg(15, 8)
        End If

        If Ret = -1 Then
            tssMessage.Text = "Check USB cable connections."
            tssMessage.ForeColor = Color.Red
        End If

    End Sub

    Private Sub btnSetSvtClock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetSvtClock.Click
        ' The spinner value v is written as 104 - 5v. For example, 4 writes 84 and 20 writes 4.
        If WriteFpgaReg(12, 104 - (nudSvtClock.Value * 5)) = -1 Then
            tssMessage.Text = "Check USB cable connections."
            tssMessage.ForeColor = Color.Red
        End If
    End Sub

#End Region

#Region "SVI"

    Private Sub nudAMDVID_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudSviVid.ValueChanged

        ' Values 124 and above show "OFF". Below that, each step down from 124 adds 12.5 mV. For
        ' example, 0 gives 124 * 0.0125 = 1.5500 V and 100 gives 0.3000 V.
        If nudSviVid.Value > 123 Then
            lblLanletraVoltage.Text = "OFF"
            lblLanletraVidHex.Text = ""
        Else
            lblLanletraVoltage.Text = Format((124 - nudSviVid.Value) * 0.0125, "0.0000") & " V"
            ' The hex label comes from the value's 8-character binary string, so it can show up to
            ' two hex digits.
            lblLanletraVidHex.Text = "0x" & Bin2Hex(Int2Bin(nudSviVid.Value, 8))
        End If

    End Sub

    Private Sub btnLanletraSVI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLanletraSVI.Click
        Dim Ret As Integer
        ' Each checkbox becomes a one-character bit string from Bln2Str, which is spliced into the
        ' frame bytes below.
        Dim PwrRdy1 As String = Bln2Str(chkSviLoop1.Checked)
        Dim PwrRdy2 As String = Bln2Str(chkSviLoop2.Checked)
        Dim SviVid As String = Int2Bin(nudSviVid.Value, 7)
        ' The PSI bit is the inverse of the checkbox, so a checked box puts the opposite character
        ' into the top of byte 0.
        Dim SviPsi As String = Bln2Str(Not chkSviPsi.Checked)

        If UsbDeviceType = "svidbl1" And UsbOk Then

            tssMessage.BackColor = Color.Orange

            ' The flush result is not counted in the error check because Ret is reassigned by the
            ' first WriteFpgaReg call.
            Ret = SI_FlushBuffers(hUSBDevice, 0, 0)

            FpgaTxFrame(0, 2) = 0 'not used for VBG
            ' Byte 1 is the fixed prefix "11000", then the two power-ready bits, then "0". Byte 0
            ' is the PSI character followed by the 7-bit VID, giving eight characters in total.
            FpgaTxFrame(0, 1) = Bin2Int("11000" & PwrRdy1 & PwrRdy2 & "0", False)
            FpgaTxFrame(0, 0) = Bin2Int(SviPsi & SviVid, False)
            ' Bytes 3 to 8 are written on every send so that values left by an earlier command in
            ' row 0 do not leak into this frame.
            FpgaTxFrame(0, 3) = 10
            FpgaTxFrame(0, 4) = 0
            FpgaTxFrame(0, 5) = 0
            FpgaTxFrame(0, 8) = 0
            FpgaTxFrame(0, 7) = 0
            FpgaTxFrame(0, 6) = 0


            ' Mode values 2 and 10 are used only by this single SVI command. The SVI2 send uses 0
            ' and 8, and the byte command uses 4 and 12.
            If radLanletra20m.Checked Then
                Ret = WriteFpgaReg(15, 2)
            Else
                Ret = WriteFpgaReg(15, 10)
            End If

            Call Thread.Sleep(5)

            Ret = Ret + WriteFpgaFrame(1) '1 x 40 byte = 320bits (support to one 48 bits frame)

            Call Thread.Sleep(5)

            ' Register 14 takes the index of the last frame, since SendLanletraFrame writes the count
            ' minus one. So 0 selects the single frame in row 0.
            Ret = Ret + WriteFpgaReg(14, 0)

            Call Thread.Sleep(5)

            ' Register 10 is written last, after the mode, the frame data and the frame index are
            ' all in place.
            Ret = Ret + WriteFpgaReg(10, 1)

            '----------- End Command >

            If Ret < -1 Then
                tssMessage.Text = "Check USB cable connections."
                tssMessage.ForeColor = Color.Red
            End If

            tssMessage.BackColor = Color.White

        End If

    End Sub

#End Region

#Region "S2Command"

    Private Sub btnLanletraSVI2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLanletraSVI2.Click
        Dim Ret As Integer

        Dim PwrRdy1 As String = Bln2Str(chkS2QkVDD.Checked)
        Dim PwrRdy2 As String = Bln2Str(chkS2QkVDDNB.Checked)
        ' The hex text is parsed twice. The first seven characters of its 8-character binary form
        ' become the VID, and the eighth character becomes SviPsi0. Text that is not valid hex
        ' makes CInt throw before the USB check.
        Dim SviVid As String = Int2Bin(CInt("&H" & txtS2QkVid.Text), 8).Substring(0, 7)
        Dim SviPsi0 As String = Int2Bin(CInt("&H" & txtS2QkVid.Text), 8).Substring(7, 1)
        ' SviPsi1 comes from chkS2QkPSI0 and SviPsi2 from chkS2QkPSI1, each inverted.
        Dim SviPsi1 As String = Bln2Str(Not chkS2QkPSI0.Checked)
        Dim SviPsi2 As String = Bln2Str(Not chkS2QkPSI1.Checked)

        If UsbDeviceType = "svidbl1" And UsbOk Then

            tssMessage.BackColor = Color.Orange

            Ret = SI_FlushBuffers(hUSBDevice, 0, 0)

            ' In this SVI2 frame, byte 2 holds the "11000" prefix with the power-ready bits. Byte
            ' 1 holds SviPsi1 and the VID. Byte 0 ends in the fixed "001110".
            FpgaTxFrame(0, 2) = Bin2Int("11000" & PwrRdy1 & PwrRdy2 & "0", False)
            FpgaTxFrame(0, 1) = Bin2Int(SviPsi1 & SviVid, False)
            FpgaTxFrame(0, 0) = Bin2Int(SviPsi0 & SviPsi2 & "001110", False)
            FpgaTxFrame(0, 3) = 10
            FpgaTxFrame(0, 4) = 0
            FpgaTxFrame(0, 5) = 0
            FpgaTxFrame(0, 8) = 0
            FpgaTxFrame(0, 7) = 0
            FpgaTxFrame(0, 6) = 0


            If radLanletra20m.Checked Then
                Ret = WriteFpgaReg(15, 0)
            Else
                Ret = WriteFpgaReg(15, 8)
            End If

            Call Thread.Sleep(5)

            Ret = Ret + WriteFpgaFrame(1) '1 x 40 byte = 320bits (support to one 48 bits frame)

            Call Thread.Sleep(5)

            Ret = Ret + WriteFpgaReg(14, 0)

            Call Thread.Sleep(5)

            Ret = Ret + WriteFpgaReg(10, 1)

            '----------- End Command >

            If Ret < -1 Then
                tssMessage.Text = "Check USB cable connections."
                tssMessage.ForeColor = Color.Red
            End If

            tssMessage.BackColor = Color.White


        End If
    End Sub

    Private Sub btnLanletraGPU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLanletraGPU.Click
        Dim Ret As Integer

        If UsbDeviceType = "svidbl1" And UsbOk Then

            tssMessage.BackColor = Color.Orange

            Ret = SI_FlushBuffers(hUSBDevice, 0, 0)

            ' The hex text goes into byte 0 unchanged. CByte throws on text that is not hex or is
            ' above FF.
            FpgaTxFrame(0, 0) = CByte("&H" & txtS2QkVid.Text)
            FpgaTxFrame(0, 1) = 0
            FpgaTxFrame(0, 2) = 0
            FpgaTxFrame(0, 3) = 10
            FpgaTxFrame(0, 4) = 0
            FpgaTxFrame(0, 5) = 0
            FpgaTxFrame(0, 8) = 0
            FpgaTxFrame(0, 7) = 0
            FpgaTxFrame(0, 6) = 0


            If radLanletra20m.Checked Then
                Ret = WriteFpgaReg(15, 4)
            Else
                Ret = WriteFpgaReg(15, 12)
            End If

            Call Thread.Sleep(5)

            Ret = Ret + WriteFpgaFrame(1) '1 x 40 byte = 320bits (support to one 48 bits frame)

            Call Thread.Sleep(5)

            Ret = Ret + WriteFpgaReg(14, 0)

            Call Thread.Sleep(5)

            Ret = Ret + WriteFpgaReg(10, 1)

            '----------- End Command >

            If Ret < -1 Then
                tssMessage.Text = "Check USB cable connections."
                tssMessage.ForeColor = Color.Red
            End If

            tssMessage.BackColor = Color.White

        End If
    End Sub

#Region "Quickload"

    Private Sub InitQuickLoad()
        Dim strFile As String
        Dim RowPos As Integer
        Dim strRow As String

        strFile = Application.ExecutablePath
        strFile = strFile.Substring(0, strFile.LastIndexOf("\"))
        strFile = strFile & "\Svid Tool Quick Load.txt"

        ' Nothing happens when the file is absent beside the executable, so the quick-load slots
        ' keep their defaults.
        If File.Exists(strFile) Then
            Dim TxtReader As New StreamReader(strFile)

            Try
                strRow = TxtReader.ReadLine
                ' The first line is read and discarded, so data starts on the second line.
                strRow = TxtReader.ReadLine

                ' The loop stops at the first empty line. In Visual Basic, Nothing compares equal
                ' to "", so it also stops at end of file.
                Do While strRow <> ""
                    ' Each row is "slot,label,path". For "3,Boot,seq.csv", slot 3 turns green,
                    ' shows "Boot" and stores "seq.csv". The path is everything after the second
                    ' comma, so it may contain more commas.
                    RowPos = Integer.Parse(strRow.Substring(0, strRow.IndexOf(",")))
                    lblS2QkLoad(RowPos).BackColor = Color.Green
                    strRow = strRow.Substring(strRow.IndexOf(",") + 1)
                    txtS2QkLoad(RowPos).Text = strRow.Substring(0, strRow.IndexOf(","))
                    strRow = strRow.Substring(strRow.IndexOf(",") + 1)
                    S2Quickload(RowPos) = strRow
                    strRow = TxtReader.ReadLine
                Loop
            Catch ex As Exception
            Finally
                TxtReader.Close()
            End Try
        End If

    End Sub

    Private Sub btnS2QkLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim strTmp As String
        Dim intTmp As Integer

        ' The selected slot is the first of the 11 text boxes whose background is AntiqueWhite. If
        ' none matches, the loop leaves intTmp at 11.
        For intTmp = 0 To 10
            If txtS2QkLoad(intTmp).BackColor = Color.AntiqueWhite Then
                S2QkSelected = intTmp
                Exit For
            End If
        Next
        If intTmp = 11 Then
            MessageBox.Show("Please select a quick load command first")
            Exit Sub
        End If

        Try
            ' If the stored path does not exist, the current list is left untouched.
            If File.Exists(S2Quickload(S2QkSelected)) Then
                If NoS2Frame > 0 Then
                    ' Rows are cleared by removing item 0 NoS2Frame times, which relies on
                    ' NoS2Frame matching the list's row count.
                    Dim MaxLoop As Integer = NoS2Frame
                    For intTmp = 1 To MaxLoop
                        lvwLanletraSvi2.Items(0).Remove()
                    Next
                    NoS2Frame = 0
                End If

                Using TxtReader As New StreamReader(S2Quickload(S2QkSelected))
                    Dim PhpItem As ListViewItem
                    Dim intColCnt As Integer

                    strTmp = TxtReader.ReadLine
                    NoS2Frame = 0

                    Do While strTmp <> ""
                        ' NoS2Frame is counted before the row is parsed. A malformed line
                        ' therefore still increments it even though its row may be only partly
                        ' built.
                        NoS2Frame += 1

                        'Cmd
                        PhpItem = lvwLanletraSvi2.Items.Add(strTmp.Substring(0, strTmp.IndexOf(",")))
                        ' The first field becomes the item text, and this loop adds the next 12
                        ' fields as sub-items. The remainder after the twelfth comma becomes the
                        ' 13th sub-item, so a row needs at least 13 commas.
                        For intColCnt = 1 To 12
                            'Interval SubItems
                            strTmp = strTmp.Substring(strTmp.IndexOf(",") + 1)
                            PhpItem.SubItems.Add(strTmp.Substring(0, strTmp.IndexOf(",")))
                        Next
                        'Interval
                        PhpItem.SubItems.Add(strTmp.Substring(strTmp.IndexOf(",") + 1))

                        strTmp = TxtReader.ReadLine
                    Loop
                    TxtReader.Close()
                End Using

                SequenceS2ListView()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try

    End Sub

#End Region

#End Region

#Region "Text Box Samples"
    ''' <summary>
    ''' KeyPress fires before the new character reaches the text, so this shows the value from
    ''' before the key. TextChanged then recomputes it with the final text.
    ''' </summary>
    Private Sub txtS2QkVid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtS2QkVid.KeyPress
        Dim intHex As Integer

        If txtS2QkVid.Text = "" Then
            intHex = 0
        Else
            Try
                intHex = CInt("&H" & txtS2QkVid.Text)
            Catch ex As Exception
                Exit Sub
            End Try
        End If

        ' Codes above F7 show "Off". Otherwise the label shows (248 - code) * 6.25 mV. For
        ' example, "7F" (127) gives 0.756 V and an empty box gives 1.550 V.
        If intHex > 247 Then
            lblS2QkVid.Text = "Off"
        Else
            lblS2QkVid.Text = Format((248 - intHex) * 0.00625, "0.000") & " V"
        End If
    End Sub

    Private Sub txtS2QkVid_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtS2QkVid.TextChanged
        Dim intHex As Integer

        If txtS2QkVid.Text = "" Then
            intHex = 0
        Else
            Try
                intHex = CInt("&H" & txtS2QkVid.Text)
            Catch ex As Exception
                Exit Sub
            End Try
        End If

        If intHex > 247 Then
            lblS2QkVid.Text = "Off"
        Else
            lblS2QkVid.Text = Format((248 - intHex) * 0.00625, "0.000") & " V"
        End If
    End Sub

#End Region

#Region "ListView"

    Private Sub btnS2Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnS2Add.Click

        ' The button's caption acts as the state. "Add" enters add mode, and "Save" commits
        ' whatever blnS2LvwAdd says was started: an add, or an edit begun by btnS2Edit.
        If btnS2Add.Text = "Add" Then
            ' The check runs before the add, so the list can hold at most 256 rows.
            If NoS2Frame > 255 Then
                MsgBox("SVID transmit buffer is full")
                Exit Sub
            End If

            lvwLanletraSvi2.Enabled = False
            btnS2MoveUp.Enabled = False
            btnS2MoveDown.Enabled = False
            btnS2MoveDone.Enabled = False
            pnlS2Frame.Enabled = True
            btnS2Add.Text = "Save"
            btnS2Edit.Text = "Cancel"
            btnS2Delete.Enabled = False
            ' While the frame panel is open, the list, move and delete controls are disabled so
            ' the target row cannot change underneath the edit.
            blnS2LvwAdd = True
        Else
            lvwLanletraSvi2.Enabled = True
            btnS2MoveUp.Enabled = True
            btnS2MoveDown.Enabled = True
            btnS2MoveDone.Enabled = True
            pnlS2Frame.Enabled = False
            btnS2Add.Text = "Add"
            btnS2Edit.Text = "Edit"
            btnS2Delete.Enabled = True
            If blnS2LvwAdd Then
                AddItemToS2ListView()
            Else
                EditItemS2ListView()
            End If
        End If

    End Sub

    Private Sub btnS2Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnS2Edit.Click

        ' In "Cancel" state, this restores the controls without calling AddItemToS2ListView or
        ' EditItemS2ListView, so the panel's contents are discarded.
        If btnS2Edit.Text = "Edit" Then
            If lvwLanletraSvi2.SelectedItems.Count > 0 Then
                lvwLanletraSvi2.Enabled = False
                btnS2MoveUp.Enabled = False
                btnS2MoveDown.Enabled = False
                btnS2MoveDone.Enabled = False
                pnlS2Frame.Enabled = True
                btnS2Add.Text = "Save"
                btnS2Edit.Text = "Cancel"
                btnS2Delete.Enabled = False
                blnS2LvwAdd = False
            Else
                MessageBox.Show("Please select an SVI2 Frame to edit")
            End If
        Else
            lvwLanletraSvi2.Enabled = True
            btnS2MoveUp.Enabled = True
            btnS2MoveDown.Enabled = True
            btnS2MoveDone.Enabled = True
            pnlS2Frame.Enabled = False
            btnS2Add.Text = "Add"
            btnS2Edit.Text = "Edit"
            btnS2Delete.Enabled = True
        End If

    End Sub

    Private Sub btnS2Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnS2Delete.Click
        If lvwLanletraSvi2.SelectedItems.Count > 0 Then
            If MessageBox.Show("Do you want to delete this item?", "Confirm", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                lvwLanletraSvi2.SelectedItems(0).Remove()
                ' The count is decremented by hand to keep NoS2Frame equal to the row count, then
                ' the rows are renumbered.
                NoS2Frame = NoS2Frame - 1
                SequenceS2ListView()
            End If
        Else
            MessageBox.Show("Please select an SVI2 Frame to delete")
        End If

    End Sub

    Private Sub btnS2DeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnS2DeleteAll.Click
        If NoS2Frame > 0 Then
            If MessageBox.Show("Do you want to delete all items?", "Confirm", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                Dim MaxLoop As Integer = NoS2Frame
                Dim intTmp As Integer
                ' The bound is copied into MaxLoop first and item 0 is always removed. Removing by
                ' index would skip rows as the list shrinks.
                For intTmp = 1 To MaxLoop
                    lvwLanletraSvi2.Items(0).Remove()
                Next
                NoS2Frame = 0
            End If
        End If

    End Sub

    Private Sub btnS2MoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnS2MoveUp.Click
        Dim PhpItem As ListViewItem = New ListViewItem
        Dim itemIndex As Integer

        If lvwLanletraSvi2.SelectedItems.Count > 0 Then
            itemIndex = lvwLanletraSvi2.SelectedIndices(0)
            ' Moving up stops at row 0. The row's ListViewItem object is removed and reinserted
            ' one place earlier, so its sub-items move with it.
            If itemIndex > 0 And NoS2Frame > 1 Then
                ' Add, edit and delete stay disabled until btnS2MoveDone renumbers the list.
                btnS2Add.Enabled = False
                btnS2Edit.Enabled = False
                btnS2Delete.Enabled = False
                btnS2DeleteAll.Enabled = False
                PhpItem = lvwLanletraSvi2.SelectedItems(0)
                lvwLanletraSvi2.SelectedItems(0).Remove()
                lvwLanletraSvi2.Items.Insert(itemIndex - 1, PhpItem)
            End If
        Else
            MessageBox.Show("Please select an SVI2 Frame to move")
        End If
    End Sub

    Private Sub btnS2MoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnS2MoveDown.Click
        Dim PhpItem As ListViewItem = New ListViewItem
        Dim itemIndex As Integer

        If lvwLanletraSvi2.SelectedItems.Count > 0 Then
            itemIndex = lvwLanletraSvi2.SelectedIndices(0)
            ' Moving down stops at the last row, index NoS2Frame - 1.
            If itemIndex < NoS2Frame - 1 And NoS2Frame > 1 Then
                btnS2Add.Enabled = False
                btnS2Edit.Enabled = False
                btnS2Delete.Enabled = False
                btnS2DeleteAll.Enabled = False
                PhpItem = lvwLanletraSvi2.SelectedItems(0)
                lvwLanletraSvi2.SelectedItems(0).Remove()
                lvwLanletraSvi2.Items.Insert(itemIndex + 1, PhpItem)
            End If
        Else
            MessageBox.Show("Please select an SVI2 Frame to move")
        End If
    End Sub

    Private Sub btnS2MoveDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnS2MoveDone.Click
        ' SequenceS2ListView runs once at the end of a series of moves instead of after each move.
        SequenceS2ListView()

        btnS2Add.Enabled = True
        btnS2Edit.Enabled = True
        btnS2Delete.Enabled = True
        btnS2DeleteAll.Enabled = True
    End Sub

    Private Sub btnS2Load_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnS2Load.Click
        Dim OpenFileDialog As OpenFileDialog = New OpenFileDialog
        Dim fileReader As String
        Dim strTmp As String
        Dim intTmp As Integer

        OpenFileDialog.DefaultExt = "csv"
        OpenFileDialog.Filter = "csv Files (*.csv)|*.csv|All files (*.*)|*.*"
        OpenFileDialog.FilterIndex = 1
        OpenFileDialog.Title = "Open File"

        If OpenFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                ' The current list is cleared before the file is opened, so a failed read leaves
                ' the list empty or partly filled.
                If NoS2Frame > 0 Then
                    Dim MaxLoop As Integer = NoS2Frame
                    For intTmp = 1 To MaxLoop
                        lvwLanletraSvi2.Items(0).Remove()
                    Next
                    NoS2Frame = 0
                End If

                fileReader = OpenFileDialog.FileName
                Using TxtReader As New StreamReader(fileReader)

                    strTmp = TxtReader.ReadLine
                    Dim PhpItem As ListViewItem
                    Dim intColCnt As Integer
                    NoS2Frame = 0

                    ' The parsing matches btnS2QkLoad_Click. Unlike that path, SequenceS2ListView
                    ' is not called afterwards.
                    Do While strTmp <> ""
                        NoS2Frame += 1

                        'Cmd
                        PhpItem = lvwLanletraSvi2.Items.Add(strTmp.Substring(0, strTmp.IndexOf(",")))
                        For intColCnt = 1 To 12
                            'Interval SubItems
                            strTmp = strTmp.Substring(strTmp.IndexOf(",") + 1)
                            PhpItem.SubItems.Add(strTmp.Substring(0, strTmp.IndexOf(",")))
                        Next
                        'Interval
                        PhpItem.SubItems.Add(strTmp.Substring(strTmp.IndexOf(",") + 1))

                        strTmp = TxtReader.ReadLine
                    Loop
                    TxtReader.Close()
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.ToString)
            End Try
        End If
    End Sub

    Private Sub btnS2Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnS2Save.Click
        Dim SaveFileDialog As SaveFileDialog = New SaveFileDialog
        Dim fileWriter As String
        Dim strTmp As String
        Dim intTmp As Integer

        SaveFileDialog.DefaultExt = "csv"
        SaveFileDialog.Filter = "csv files (*.csv)|*.csv|All files (*.*)|*.*"
        SaveFileDialog.FilterIndex = 1
        SaveFileDialog.OverwritePrompt = True
        SaveFileDialog.Title = "SaveAs File"

        If SaveFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                fileWriter = SaveFileDialog.FileName
                Dim TxtWriter As New StreamWriter(fileWriter)
                Dim PhpListViewItem As ListViewItem

                For Each PhpListViewItem In lvwLanletraSvi2.Items
                    strTmp = PhpListViewItem.Text & ","
                    ' Each row is written as the item text plus 13 sub-items joined by commas,
                    ' which is the layout the loaders read back. After the loop, intTmp is 13, so
                    ' that index picks the last field.
                    For intTmp = 1 To 12
                        strTmp = strTmp & PhpListViewItem.SubItems(intTmp).Text & ","
                    Next
                    strTmp = strTmp & PhpListViewItem.SubItems(intTmp).Text
                    TxtWriter.WriteLine(strTmp)
                Next
                TxtWriter.Close()
            Catch ex As Exception
                MessageBox.Show(ex.ToString)
            End Try
        End If
    End Sub

#End Region

#Region "Control Registers"
    Private Sub btnS2Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnS2Run.Click
        Dim FpgaTimer As Single
        Dim FpgaTimerLo, FpgaTimerHi As Integer
        Dim intTmp As Integer

        If UsbDeviceType = "svidbl1" And UsbOk Then

            ' In "Stop" state, register 15 is rewritten with the non-looping mode values and the
            ' button returns to "Run".
            If btnS2Run.Text = "Stop" Then
                If radLanletra20m.Checked Then
                    intTmp = WriteFpgaReg(15, 0)
                Else
                    intTmp = WriteFpgaReg(15, 8)
                End If
                btnS2Run.Text = "Run"
                btnS2Run.BackColor = Color.Gainsboro
                tssMessage.BackColor = Color.White
                tssMessage.Text = "Ready"
            Else
                ' Sending needs at least one row because SendLanletraFrame writes NoS2Frame - 1 to
                ' register 14.
                If NoS2Frame < 1 Then
                    MessageBox.Show("Please add an SVI2 Frame first")
                    Exit Sub
                End If
                tssMessage.BackColor = Color.Orange
                tssMessage.Text = "Sending Commands..."
                ' Only hardware-loop runs leave the button in "Stop" state. A one-shot run keeps
                ' "Run".
                If chkS2HwLoop.Checked Then
                    btnS2Run.BackColor = Color.Tomato
                    btnS2Run.Text = "Stop"
                End If

                SendLanletraFrame()

                Call Thread.Sleep(5)

                intTmp = ReadFpgaReg(12)

                ' After each ReadFpgaReg call, the register value is taken from FpgaRxData(0).
                ' Register 12 supplies the low byte and register 13 the high byte.
                FpgaTimerLo = FpgaRxData(0)

                Call Thread.Sleep(5)

                intTmp = ReadFpgaReg(13)

                FpgaTimerHi = FpgaRxData(0)

                Call Thread.Sleep(5)

                ' The time is (low + 256 * high) * 10 - 160 ns. For example, low 100 and high 0
                ' give 840 ns, shown as "840.0 ns". Low 0 and high 1 give 2400 ns, shown as "2.40
                ' μs".
                FpgaTimer = (FpgaTimerLo + (FpgaTimerHi * 256)) * 10 - 160

                If FpgaTimer > 999 Then
                    FpgaTimer = FpgaTimer * 0.001
                    lblS2DvidTime.Text = Format(FpgaTimer, "###0.00") & " μs"
                Else
                    lblS2DvidTime.Text = Format(FpgaTimer, "##0.0") & " ns"
                End If

                tssMessage.BackColor = Color.White
                tssMessage.Text = "Ready"
            End If
        End If
    End Sub

    Private Sub SendLanletraFrame()
        Dim Ret As Integer
        ' Every row's frame is built, the whole block is written, then the last index goes to
        ' register 14. The mode goes to register 15, with 1 or 9 for hardware looping, and
        ' register 10 is written last. Return values are not checked here.
        Dim lintNoSVIFrame As Integer

        ' MakeLanletraFrame is called once per list row, in list order, before the whole block is
        ' written.
        For lintNoSVIFrame = 0 To NoS2Frame - 1
            ' MakeLanletraFrame is called with each row index from 0 to NoS2Frame - 1, so
            ' NoS2Frame must not exceed the list's row count.
            MakeLanletraFrame(lintNoSVIFrame)
        Next

        Ret = WriteFpgaFrame(NoS2Frame)

        Ret = WriteFpgaReg(14, NoS2Frame - 1)

        Call Thread.Sleep(5)

        If chkS2HwLoop.Checked Then
            If radLanletra20m.Checked Then
                Ret = WriteFpgaReg(15, 1)
                Call Thread.Sleep(5)
            Else
                Ret = WriteFpgaReg(15, 9)
                Call Thread.Sleep(5)
            End If
        Else
            If radLanletra20m.Checked Then
                Ret = WriteFpgaReg(15, 0)
                Call Thread.Sleep(5)
            Else
                Ret = WriteFpgaReg(15, 8)
                Call Thread.Sleep(5)
            End If
        End If

        Ret = WriteFpgaReg(10, 1)

        Call Thread.Sleep(5)
    End Sub

#End Region

#Region "Designer Stuff"

#End Region

End Class
