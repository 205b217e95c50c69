' Keeps a list of frames in a ListView and turns each row into bytes for an FPGA transmit buffer.
' AddItemToS2ListView and EditItemS2ListView write row columns 0–13 from the editor controls. The
' click handlers read those columns back into the controls, and MakeLanletraFrame packs them into
' FpgaTxFrame, so all of them depend on the same column order and text forms: 0/1 flags, two-digit
' hex VID, "Delay"/"External", "Rising"/"Falling" and "On"/"Off". NoS2Frame counts the rows and
' drives their numbering and alternating colours. A separate set of buttons writes FPGA register
' 16 to switch the PG on and off and to send step commands, keeping the EnablePG state in bit 0.
Partial Public Class LanletraSvi2Emulator
    Inherits System.Windows.Forms.Form

#Region "Make LANLETRA Frames"

    ''' <summary>
    ''' Fills FpgaTxFrame(frameNo, 0..8) from row frameNo: bytes 0–2 hold the 24 frame bits (byte 2
    ''' is D23–D16), bytes 3–5 hold the delay, byte 6 the trigger and timer flags, and bytes 7–8 are
    ''' zero. Rows are indexed from zero, so after SequenceS2ListView frameNo is one less than the
    ''' number shown in column 0.
    ''' </summary>
    Private Sub MakeLanletraFrame(ByVal frameNo As Integer)

        ' Column indices here must match the order used in AddItemToS2ListView, so moving a column
        ' means changing both.
        With lvwLanletraSvi2.Items(frameNo) ' parsing code, idx=0 is the No

            Dim SOF As String = .SubItems(1).Text

            Dim TFN As String = .SubItems(2).Text

            Dim Vdd As String = .SubItems(3).Text
            Dim VddNb As String = .SubItems(4).Text

            ' The VID column holds hex text, so the "&H" prefix makes CInt read it as hex. Its 8
            ' binary characters are split so bits 7–1 go into the middle byte and bit 0 into the
            ' low byte; for example "A5" gives "1010010" and "1".
            Dim VID7_1 As String = Int2Bin(CInt("&H" & .SubItems(5).Text), 8).Substring(0, 7)
            Dim VID0 As String = Int2Bin(CInt("&H" & .SubItems(5).Text), 8).Substring(7, 1)

            ' Psi flags are inverted on the wire: a column holding "1" is sent as "0", and "0" is
            ' sent as "1".
            Dim Psi0 As String = (1 - CInt(.SubItems(6).Text)).ToString
            Dim Psi1 As String = (1 - CInt(.SubItems(7).Text)).ToString

            ' LLSlope fills 3 bits and Offset fills 2, matching the 0–7 and 0–3 ranges labelled by
            ' their ValueChanged handlers.
            Dim LLSlope As String = Int2Bin(CInt(.SubItems(8).Text), 3)
            Dim Offset As String = Int2Bin(CInt(.SubItems(9).Text), 2)

            ' Each of the three strings must come out 8 characters long. The middle byte is 1+7
            ' and the low byte is 1+1+1+3+2, which leaves five characters for the SOF text in the
            ' high byte after the two flags and the fixed 0.
            FpgaTxFrame(frameNo, 2) = Bin2Int(SOF & Vdd & VddNb & "0", False) ' Make D23~D16
            FpgaTxFrame(frameNo, 1) = Bin2Int(Psi0 & VID7_1, False) ' Make D15~D8
            FpgaTxFrame(frameNo, 0) = Bin2Int(VID0 & Psi1 & TFN & LLSlope & Offset, False) ' Make D7~D0

            ' The delay count from column 12 is split into three bytes with the high part in byte
            ' 5. For example, 70000 \ 65536 = 1 with remainder 4464, and 4464 \ 256 = 17 with 4464
            ' Mod 256 = 112, so bytes 5, 4 and 3 get 1, 17 and 112.
            Dim Delay As Integer
            Delay = CInt(.SubItems(12).Text)
            FpgaTxFrame(frameNo, 5) = Delay \ &H10000
            Delay = Delay Mod &H10000
            FpgaTxFrame(frameNo, 4) = Delay \ &H100
            FpgaTxFrame(frameNo, 3) = Delay Mod &H100

            ' Any text other than "External" counts as delay triggering, and any text other than
            ' "Rising" counts as falling edge; both are encoded as 0.
            Dim TriggerOn, TriggerEdge As String

            If .SubItems(10).Text = "External" Then
                TriggerOn = "1"
            Else
                TriggerOn = "0"
            End If
            If .SubItems(11).Text = "Rising" Then
                TriggerEdge = "1"
            Else
                TriggerEdge = "0"
            End If

            Dim TssTimer As String
            If .SubItems(13).Text = "On" Then
                TssTimer = "1"
            Else
                TssTimer = "0"
            End If

            FpgaTxFrame(frameNo, 8) = &H0
            FpgaTxFrame(frameNo, 7) = &H0

            ' In the flag byte, bit 2 is the timer, bit 1 the external trigger and bit 0 the
            ' rising edge. For example, External, Rising with the timer Off gives 00000011 = 3.
            FpgaTxFrame(frameNo, 6) = Bin2Int("00000" & TssTimer & TriggerOn & TriggerEdge, False)

        End With

    End Sub

#End Region

#Region "UI Events & Functions (S2)"

    ''' <summary>
    ''' The label shows the delay as Value*10+30 nanoseconds, scaled to us or ms. For example, 100
    ''' gives 1030 ns, shown as "1.03 us", and 0 shows "30.00 ns".
    ''' </summary>
    Private Sub nudS2Delay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudS2Delay.ValueChanged
        Dim x As Single

        x = (nudS2Delay.Value * 10 + 30)

        ' The larger unit is checked first so the value is divided only once before the handler
        ' exits.
        If x >= 1000000 Then x = x / 1000000 : lblS2Delay.Text = Format(x, "##0.00") & " ms" : Exit Sub
        If x >= 1000 Then x = x / 1000 : lblS2Delay.Text = Format(x, "##0.00") & " us" : Exit Sub

        lblS2Delay.Text = Format(x, "##0.00") & " ns"

    End Sub

    ''' <summary>
    ''' Loads the first selected row into the editor controls without changing the row. Setting each
    ''' control raises that control's change handler, which refreshes the labels that depend on it.
    ''' </summary>
    Private Sub lvwLanletraSvi2_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwLanletraSvi2.Click
        If lvwLanletraSvi2.SelectedItems.Count <= 0 Then Exit Sub

        With lvwLanletraSvi2.SelectedItems.Item(0)
            lblS2No.Text = .Text
            txtS2SOF.Text = .SubItems(1).Text
            ' Each of these three assignments raises chkS2Vdd_CheckedChanged while the later boxes
            ' still hold their old states, so the label choice below is redone from the row text.
            chkS2Tfn.Checked = Str2Bln(.SubItems(2).Text)
            chkS2Vdd.Checked = Str2Bln(.SubItems(3).Text)
            chkS2Vddnb.Checked = Str2Bln(.SubItems(4).Text)

            If chkS2Tfn.Checked = True Then
                lblSvtDisabled.Enabled = False
                lblSvtVOnly.Enabled = False
                lblSvtVandI.Enabled = False
                lblSvtReserved.Enabled = False

                ' The Vdd and VddNb column texts are joined to pick one label. If TFN is set and
                ' the pair is none of these four strings, all four labels stay disabled.
                Select Case .SubItems(3).Text & .SubItems(4).Text
                    Case "10" : lblSvtDisabled.Enabled = True
                    Case "00" : lblSvtVOnly.Enabled = True
                    Case "01" : lblSvtVandI.Enabled = True
                    Case "11" : lblSvtReserved.Enabled = True
                End Select
            Else
                lblSvtDisabled.Enabled = False
                lblSvtVOnly.Enabled = False
                lblSvtVandI.Enabled = False
                lblSvtReserved.Enabled = False
            End If

            ' The hex VID text is parsed back to a number, and assigning Value throws if the
            ' number lies outside the control's Minimum–Maximum range.
            nudS2Vid.Value = CInt("&H" & .SubItems(5).Text)
            chkS2Psi0.Checked = Str2Bln(.SubItems(6).Text)
            chkS2Psi1.Checked = Str2Bln(.SubItems(7).Text)
            ' Integer.Parse throws FormatException on non-numeric column text, such as an empty
            ' cell.
            nudS2LLSlope.Value = Integer.Parse(.SubItems(8).Text)
            nudS2Offset.Value = Integer.Parse(.SubItems(9).Text)
            lblS2TriggerOn.Text = .SubItems(10).Text
            lblS2TriggerEdge.Text = .SubItems(11).Text
            nudS2Delay.Value = Integer.Parse(.SubItems(12).Text)
            lblS2TssTimer.Text = .SubItems(13).Text
        End With

    End Sub

    ''' <summary>
    ''' Loads the row exactly as the single-click handler does, then triggers btnS2Edit so a
    ''' double-click goes straight to editing the row.
    ''' </summary>
    Private Sub lvwLanletraSvi2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwLanletraSvi2.DoubleClick
        If lvwLanletraSvi2.SelectedItems.Count <= 0 Then Exit Sub

        With lvwLanletraSvi2.SelectedItems.Item(0)
            lblS2No.Text = .Text
            txtS2SOF.Text = .SubItems(1).Text
            chkS2Tfn.Checked = Str2Bln(.SubItems(2).Text)
            chkS2Vdd.Checked = Str2Bln(.SubItems(3).Text)
            chkS2Vddnb.Checked = Str2Bln(.SubItems(4).Text)

            lblSvtDisabled.Enabled = False
            lblSvtVOnly.Enabled = False
            lblSvtVandI.Enabled = False
            lblSvtReserved.Enabled = False

            If chkS2Tfn.Checked = True Then
                lblSvtDisabled.Enabled = False
                lblSvtVOnly.Enabled = False
                lblSvtVandI.Enabled = False
                lblSvtReserved.Enabled = False

                Select Case .SubItems(3).Text & .SubItems(4).Text
                    Case "10" : lblSvtDisabled.Enabled = True
                    Case "00" : lblSvtVOnly.Enabled = True
                    Case "01" : lblSvtVandI.Enabled = True
                    Case "11" : lblSvtReserved.Enabled = True
                End Select
            Else
                lblSvtDisabled.Enabled = False
                lblSvtVOnly.Enabled = False
                lblSvtVandI.Enabled = False
                lblSvtReserved.Enabled = False
            End If

            nudS2Vid.Value = CInt("&H" & .SubItems(5).Text)
            chkS2Psi0.Checked = Str2Bln(.SubItems(6).Text)
            chkS2Psi1.Checked = Str2Bln(.SubItems(7).Text)
            nudS2LLSlope.Value = Integer.Parse(.SubItems(8).Text)
            nudS2Offset.Value = Integer.Parse(.SubItems(9).Text)
            lblS2TriggerOn.Text = .SubItems(10).Text
            lblS2TriggerEdge.Text = .SubItems(11).Text
            nudS2Delay.Value = Integer.Parse(.SubItems(12).Text)
            lblS2TssTimer.Text = .SubItems(13).Text

            ' Runs only after every control holds this row's values, so btnS2Edit's handlers see
            ' the loaded row.
            btnS2Edit.PerformClick()
        End With

    End Sub

    ''' <summary>
    ''' Keeps the four labels in step with the boxes: at most one lights up, and only while TFN is
    ''' checked. The choice comes from Vdd then VddNb as 0/1 characters; for example, Vdd checked
    ''' with VddNb clear gives "10" and lights lblSvtDisabled.
    ''' </summary>
    Private Sub chkS2Vdd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkS2Tfn.CheckedChanged, chkS2Vdd.CheckedChanged, chkS2Vddnb.CheckedChanged

        If chkS2Tfn.Checked = True Then
            lblSvtDisabled.Enabled = False
            lblSvtVOnly.Enabled = False
            lblSvtVandI.Enabled = False
            lblSvtReserved.Enabled = False

            Select Case Bln2Str(chkS2Vdd.Checked) & Bln2Str(chkS2Vddnb.Checked)
                Case "10" : lblSvtDisabled.Enabled = True
                Case "00" : lblSvtVOnly.Enabled = True
                Case "01" : lblSvtVandI.Enabled = True
                Case "11" : lblSvtReserved.Enabled = True
            End Select
        Else
            lblSvtDisabled.Enabled = False
            lblSvtVOnly.Enabled = False
            lblSvtVandI.Enabled = False
            lblSvtReserved.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' VID codes above F7 hex show "Off". Otherwise the voltage is (F8 − code) × 6.25 mV, so code 0
    ''' shows 1.550 V, code 40 hex shows 1.150 V and code F7 shows 0.006 V.
    ''' </summary>
    Private Sub nudS2Vid_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudS2Vid.ValueChanged
        If nudS2Vid.Value > &HF7 Then lblS2Vid.Text = "Off" : Exit Sub
        lblS2Vid.Text = Format((&HF8 - nudS2Vid.Value) * 0.00625, "0.000") & " V"
    End Sub

    ''' <summary>
    ''' Toggles between "Delay" and "External" and leaves enabled only the control the new mode
    ''' uses: External enables the edge label, and Delay enables the delay count.
    ''' </summary>
    Private Sub lblStTriggerOn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblS2TriggerOn.Click
        If lblS2TriggerOn.Text = "Delay" Then lblS2TriggerOn.Text = "External" : lblS2TriggerEdge.Enabled = True : nudS2Delay.Enabled = False : Exit Sub
        lblS2TriggerOn.Text = "Delay" : lblS2TriggerEdge.Enabled = False : nudS2Delay.Enabled = True
    End Sub

    ''' <summary>
    ''' Any text other than "Rising" becomes "Rising" on the next click, and "Rising" becomes
    ''' "Falling".
    ''' </summary>
    Private Sub lblStTriggerEdge_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblS2TriggerEdge.Click
        If lblS2TriggerEdge.Text = "Rising" Then lblS2TriggerEdge.Text = "Falling" : Exit Sub
        lblS2TriggerEdge.Text = "Rising" : Exit Sub
    End Sub

    Private Sub lblS2TssTimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblS2TssTimer.Click

        If lblS2TssTimer.Text = "Off" Then lblS2TssTimer.Text = "On" : Exit Sub
        lblS2TssTimer.Text = "Off" : Exit Sub
    End Sub

    ''' <summary>
    ''' Appends a row built from the editor controls and numbers it with the incremented NoS2Frame.
    ''' Values are stored as text in the column order that MakeLanletraFrame and the click handlers
    ''' read.
    ''' </summary>
    Private Sub AddItemToS2ListView()
        Dim x As Integer

        NoS2Frame = NoS2Frame + 1

        ' Items.Add returns the new item, which the With block then fills column by column.
        With lvwLanletraSvi2.Items.Add(NoS2Frame.ToString) ' add idx=0 NoFrame 

            .SubItems.Add(txtS2SOF.Text)  ' idx = 1
            .SubItems.Add(Bln2Str(chkS2Tfn.Checked))  ' idx = 2
            .SubItems.Add(Bln2Str(chkS2Vdd.Checked))
            .SubItems.Add(Bln2Str(chkS2Vddnb.Checked))
            ' Two-digit hex keeps the "&H" parse in MakeLanletraFrame and the click handlers
            ' round-tripping.
            .SubItems.Add(Hex(nudS2Vid.Value).PadLeft(2, "0"c))
            .SubItems.Add(Bln2Str(chkS2Psi0.Checked))
            .SubItems.Add(Bln2Str(chkS2Psi1.Checked))
            .SubItems.Add(nudS2LLSlope.Value.ToString)
            .SubItems.Add(nudS2Offset.Value.ToString)
            .SubItems.Add(lblS2TriggerOn.Text)
            .SubItems.Add(lblS2TriggerEdge.Text)
            .SubItems.Add(nudS2Delay.Value.ToString)
            .SubItems.Add(lblS2TssTimer.Text) ' idx = 13

            ' Without this, the row's own colours override the per-column ForeColor and BackColor
            ' set below.
            .UseItemStyleForSubItems = False

            ' Hides whichever of the edge column (11) or the delay column (12) the trigger mode
            ' ignores by drawing its text transparent. The hidden value is still stored and still
            ' packed by MakeLanletraFrame.
            If .SubItems(10).Text = "Delay" Then
                .SubItems(11).ForeColor = Color.Transparent
                .SubItems(12).ForeColor = Color.Black
            Else
                .SubItems(11).ForeColor = Color.Black
                .SubItems(12).ForeColor = Color.Transparent
            End If

            ' Stripes rows by number, odd rows white and even rows pale green, across all 14
            ' columns.
            For x = 0 To 13
                If NoS2Frame Mod 2 = 1 Then
                    .SubItems(x).BackColor = Color.White
                Else
                    .SubItems(x).BackColor = Color.PaleGreen
                End If
            Next

        End With
    End Sub

    ''' <summary>
    ''' Writes the editor controls back into the first selected row, including the number from
    ''' lblS2No, then reapplies the colours. Does nothing when no row is selected.
    ''' </summary>
    Private Sub EditItemS2ListView()
        Dim x As Integer

        If lvwLanletraSvi2.SelectedItems.Count <= 0 Then Exit Sub

        With lvwLanletraSvi2.SelectedItems.Item(0)

            .Text = lblS2No.Text
            .SubItems(1).Text = txtS2SOF.Text
            .SubItems(2).Text = Bln2Str(chkS2Tfn.Checked)
            .SubItems(3).Text = Bln2Str(chkS2Vdd.Checked)
            .SubItems(4).Text = Bln2Str(chkS2Vddnb.Checked)
            .SubItems(5).Text = Hex(nudS2Vid.Value).PadLeft(2, "0"c)
            .SubItems(6).Text = Bln2Str(chkS2Psi0.Checked)
            .SubItems(7).Text = Bln2Str(chkS2Psi1.Checked)
            .SubItems(8).Text = nudS2LLSlope.Value.ToString
            .SubItems(9).Text = nudS2Offset.Value.ToString
            .SubItems(10).Text = lblS2TriggerOn.Text
            .SubItems(11).Text = lblS2TriggerEdge.Text
            .SubItems(12).Text = nudS2Delay.Value.ToString
            .SubItems(13).Text = lblS2TssTimer.Text

            .UseItemStyleForSubItems = False

            If .SubItems(10).Text = "Delay" Then
                .SubItems(11).ForeColor = Color.Transparent
                .SubItems(12).ForeColor = Color.Black
            Else
                .SubItems(11).ForeColor = Color.Black
                .SubItems(12).ForeColor = Color.Transparent
            End If

            For x = 0 To 13
                ' The stripe colour follows the number shown in lblS2No, and Integer.Parse throws
                ' if that label does not hold an integer.
                If Integer.Parse(lblS2No.Text) Mod 2 = 1 Then
                    .SubItems(x).BackColor = Color.White
                Else
                    .SubItems(x).BackColor = Color.PaleGreen
                End If
            Next

        End With
    End Sub

    ''' <summary>
    ''' Renumbers the first NoS2Frame rows as 1, 2, 3… and restyles them so numbering and striping
    ''' stay consecutive. NoS2Frame must not exceed the row count, or Items(x − 1) throws.
    ''' </summary>
    Private Sub SequenceS2ListView()
        Dim x, y As Integer

        If NoS2Frame <= 0 Then Exit Sub

        For x = 1 To NoS2Frame
            With lvwLanletraSvi2.Items(x - 1)
                .Text = x.ToString
                ' Must be set on each row for the per-column colours below to show.
                .UseItemStyleForSubItems = False

                If .SubItems(10).Text = "Delay" Then
                    .SubItems(11).ForeColor = Color.Transparent
                    .SubItems(12).ForeColor = Color.Black
                Else
                    .SubItems(11).ForeColor = Color.Black
                    .SubItems(12).ForeColor = Color.Transparent
                End If

                For y = 0 To 13
                    If x Mod 2 = 0 Then
                        .SubItems(y).BackColor = Color.PaleGreen
                    Else
                        .SubItems(y).BackColor = Color.White
                    End If
                Next

            End With
        Next

    End Sub

    ''' <summary>
    ''' Labels the 3-bit slope code 0–7; any value outside that range leaves the label unchanged.
    ''' </summary>
    Private Sub nudS2LLSlope_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudS2LLSlope.ValueChanged
        Select Case nudS2LLSlope.Value
            Case 0 : lblS2LLSlope.Text = "Disabled"
            Case 1 : lblS2LLSlope.Text = "-40%"
            Case 2 : lblS2LLSlope.Text = "-20%"
            Case 3 : lblS2LLSlope.Text = "0%"
            Case 4 : lblS2LLSlope.Text = "+20%"
            Case 5 : lblS2LLSlope.Text = "+40%"
            Case 6 : lblS2LLSlope.Text = "+60%"
            Case 7 : lblS2LLSlope.Text = "+80%"
        End Select
    End Sub

    ''' <summary>
    ''' Labels the 2-bit offset code 0–3 that MakeLanletraFrame packs into the low two bits.
    ''' </summary>
    Private Sub nudS2Offset_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudS2Offset.ValueChanged
        Select Case nudS2Offset.Value
            Case 0 : lblS2Offset.Text = "Disabled"
            Case 1 : lblS2Offset.Text = "-25 mV"
            Case 2 : lblS2Offset.Text = "0 mV"
            Case 3 : lblS2Offset.Text = "+25 mV"
        End Select
    End Sub

#End Region

#Region "Buttons - Enable PG"

    ''' <summary>
    ''' Chooses the action by the button's own caption, writes 1 or 0 to register 16 and keeps the
    ''' same value in EnablePG. The six step buttons are usable only while the PG is enabled.
    ''' </summary>
    Private Sub btnEnablePG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnablePG.Click
        SI_FlushBuffers(hUSBDevice, 0, 0)
        If btnEnablePG.Text = "Enable PG" Then
            WriteFpgaReg(16, 1) : EnablePG = 1
            btnEnablePG.Text = "Disable PG"
            btnLeft1.Enabled = True
            btnLeft10.Enabled = True
            btnLeft100.Enabled = True
            btnRight1.Enabled = True
            btnRight10.Enabled = True
            btnRight100.Enabled = True
        Else
            WriteFpgaReg(16, 0) : EnablePG = 0
            btnEnablePG.Text = "Enable PG"
            btnLeft1.Enabled = False
            btnLeft10.Enabled = False
            btnLeft100.Enabled = False
            btnRight1.Enabled = False
            btnRight10.Enabled = False
            btnRight100.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Each step command sets one bit in register 16 and adds EnablePG so bit 0 keeps the enable
    ''' state. Left1/10/100 use bits 1–3 and Right1/10/100 use bits 4–6; for example, Right10 while
    ''' enabled writes 20 hex + 1 = 21 hex.
    ''' </summary>
    Private Sub btnLeft1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeft1.Click
        WriteFpgaReg(16, &H2 + EnablePG)
    End Sub

    Private Sub btnLeft10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeft10.Click
        WriteFpgaReg(16, &H4 + EnablePG)
    End Sub

    Private Sub btnLeft100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeft100.Click
        WriteFpgaReg(16, &H8 + EnablePG)
    End Sub

    Private Sub btnRight1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRight1.Click
        WriteFpgaReg(16, &H10 + EnablePG)
    End Sub

    Private Sub btnRight10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRight10.Click
        WriteFpgaReg(16, &H20 + EnablePG)
    End Sub

    Private Sub btnRight100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRight100.Click
        WriteFpgaReg(16, &H40 + EnablePG)
    End Sub

#End Region

End Class
