' Builds the wizard's two-part settings summary from the design's register buffer, and keeps the
' dependent combo boxes on the extended settings page in step with their controlling selection.
' UpdateSummary walks every SummaryItem row and decodes it into a label and value pair in
' lvwDecodeItem. It decodes from named bit fields, design properties, lookup tables or the PMBus
' command area of DeviceInDesign.Buffer. It then copies rows 0 to 24 into lvwSummary1 and the
' remaining rows into lvwSummary2. The event handlers fill the slow slew-rate list from the chosen
' fast rate, and enable the retry and delay boxes only for one fault-response choice.
Partial Public Class TDA38641Wizard
    Inherits System.Windows.Forms.Form

#Region "--- PowerNavigatorGUI ---"

    ''' <summary>
    ''' SummaryItem columns as used here: 0 is the location flag ("0" means empty), 1 the label, 2
    ''' the kind key chosen in the Select Case, 3 a flag where "1" means a one-byte command, and 4
    ''' the command code in hex.
    ''' </summary>
    Private Sub UpdateSummary()
        Dim filterBuffer(1) As Byte
        Dim bufferOffset As Integer
        Dim stringValue As String
        Dim tempByte As Byte
        Dim tempSngle As Single

        Array.Clear(lvwDecodeItem, 0, lvwDecodeItem.Length)

        Dim i As Integer = 0
        Try
            ' Any exception ends this loop with a message. Rows after the failing one keep the Nothing
            ' left by Array.Clear.
            For i = 0 To SummaryItem.GetUpperBound(0)
                lvwDecodeItem(i, 0) = SummaryItem(i, 1)
                '///  If location is empty, display nothing  ///
                If SummaryItem(i, 0) = "0" Then
                    lvwDecodeItem(i, 1) = ""
                    Continue For
                End If
                Select Case SummaryItem(i, 2)
                    Case "PMBus"
                        ' The device address field plus the design's I2C address offset, shown in
                        ' hex and padded to two digits; for example 0x40 plus offset 2 shows as
                        ' 0x42.
                        lvwDecodeItem(i, 1) = "0x" & Hex(GetBufferValue(Malibu.PMB_DEVICE_ADDR) + DeviceInDesign.I2CAddressOffset).ToString.PadLeft(2, "0"c)
                    Case "I2C"
                        lvwDecodeItem(i, 1) = "0x" & Hex(GetBufferValue(Malibu.I2C_DEVICE_ADDR) + DeviceInDesign.I2CAddressOffset).ToString.PadLeft(2, "0"c)
                    Case "FCCM"
                        ' When the TON override field is 1, FCCM_MODE alone picks the mode;
                        ' otherwise the pin value is mapped through pinTONMode and a result of 0
                        ' means power save.
                        If GetBufferValue(Malibu.TON_OVERRIDE_PIN) = 1 Then                     'Bit 15 set to 1
                            If GetBufferValue(Malibu.FCCM_MODE) = 0 Then                        'Bit 12 set to 0
                                lvwDecodeItem(i, 1) = "Automatic PowerSave at Light Load"
                            Else                                                                'Bit 12 set to 1
                                lvwDecodeItem(i, 1) = "Forced Continuous Conduction Mode"
                            End If
                        Else                                                                    'Bit 15 set to 0
                            If pinTONMode(GetBufferValue(Malibu.TON_PIN_VALUE)) = 0 Then        'Bit [14..13] = [00]
                                lvwDecodeItem(i, 1) = "Automatic PowerSave at Light Load"
                            Else                                                                'Bit [14..13] = [01]
                                lvwDecodeItem(i, 1) = "Forced Continuous Conduction Mode"
                            End If
                        End If
                    Case "Vin"
                        lvwDecodeItem(i, 1) = DeviceInDesign.LoopNumber(0).nudVin.ToString & " V"
                    Case "Fsw"
                        lvwDecodeItem(i, 1) = DeviceInDesign.LoopNumber(0).SwitchFrequency.ToString & " KHz"
                    Case "Startup"
                        stringValue = ""
                        ' The decoded value becomes an 8-character binary string and single
                        ' characters are tested by position. If character 3 is "1" and characters
                        ' 4 and 5 are both "0", no branch matches and the value stays Nothing.
                        stringValue = Int2Bin(DecodeLinear11Value(&H2), 8)
                        If stringValue.Substring(3, 1) = "0" Then                                       'Bit-3
                            lvwDecodeItem(i, 1) = "Start when Power present"
                        ElseIf stringValue.Substring(4, 1) = "1" And stringValue.Substring(5, 1) = "1" Then     'Bit-4 and Bit-5
                            lvwDecodeItem(i, 1) = "Respond to Operation on/off AND EN pin"
                        ElseIf stringValue.Substring(4, 1) = "1" Then
                            lvwDecodeItem(i, 1) = "Respond to Operation on/off only"
                        ElseIf stringValue.Substring(5, 1) = "1" Then
                            lvwDecodeItem(i, 1) = "Respond to EN pin only"
                        End If
                    Case "EN"
                        lvwDecodeItem(i, 1) = "High"
                    Case "Shutdown"
                        ' The last character of the same 8-character string selects the shutdown
                        ' behaviour.
                        If Int2Bin(DecodeLinear11Value(&H2), 8).Substring(7, 1) = "0" Then
                            lvwDecodeItem(i, 1) = "Follow Shutdown Time"
                        Else
                            lvwDecodeItem(i, 1) = "Shutdown Immediately"
                        End If
                    Case "vboot"
                        If DeviceInDesign.DeviceMode = "SVID" Then
                            ' In SVID mode a VBOOT byte of &HFE shows as 0 V; otherwise the byte
                            ' is offset by &H31 and scaled by vidStep, e.g. 0x37 + 0x31 = 104, and
                            ' 104 × 0.005 = 0.520 V.
                            tempByte = GetBufferValue(Malibu.SVID_VBOOT)
                            If tempByte = &HFE Then
                                lvwDecodeItem(i, 1) = "0.000 V"
                            Else
                                lvwDecodeItem(i, 1) = Format((tempByte + &H31) * vidStep, "0.000") & " V"
                            End If
                        Else
                            ' Outside SVID mode VBOOT comes from the Linear16 decode of command
                            ' &H21.
                            tempSngle = DecodeLinear16Value(&H21)
                            lvwDecodeItem(i, 1) = Format(tempSngle, "0.000") & " V"
                        End If
                    Case "vid"
                        ' Only a vidStep exactly equal to 0.01F shows as 10 mV; any other step
                        ' shows as 5 mV.
                        If vidStep = 0.01F Then
                            lvwDecodeItem(i, 1) = "10 mV Step"
                        Else
                            lvwDecodeItem(i, 1) = "5 mV Step"
                        End If
                    Case "mode"
                        lvwDecodeItem(i, 1) = DeviceInDesign.DeviceMode.ToString
                    Case "svid address"
                        ' The value is shown in hex, padded to two digits, e.g. 5 shows as
                        ' 0x05.
                        lvwDecodeItem(i, 1) = "0x" & Hex(GetBufferValue(Malibu.SVID_LOCAL_ADDRESS)).PadLeft(2, "0"c)
                    Case "allcall"
                        ' Values 3, 2 and 1 map to both addresses, 0x0E and 0x0F; any other value
                        ' means no AllCall address.
                        If GetBufferValue(Malibu.SVID_ALLCALL_ACT) = &H3 Then
                            lvwDecodeItem(i, 1) = "0x0E & 0x0F"
                        ElseIf GetBufferValue(Malibu.SVID_ALLCALL_ACT) = &H2 Then
                            lvwDecodeItem(i, 1) = "0x0E"
                        ElseIf GetBufferValue(Malibu.SVID_ALLCALL_ACT) = &H1 Then
                            lvwDecodeItem(i, 1) = "0x0F"
                        Else
                            lvwDecodeItem(i, 1) = "No AllCall Address"
                        End If
                    Case "icc"
                        lvwDecodeItem(i, 1) = GetBufferValue(Malibu.SVID_ICC_MAX).ToString & " A"
                    Case "pwr"
                        ' The field counts 2 W units, e.g. 50 shows as 100 W.
                        lvwDecodeItem(i, 1) = (GetBufferValue(Malibu.SVID_PWR_IN_MAX) * 2).ToString & " W"
                    Case "temp"
                        ' The field is offset by &H40 (64), e.g. 36 shows as 100 °C.
                        lvwDecodeItem(i, 1) = (GetBufferValue(Malibu.SVID_TEMP_MAX) + &H40).ToString & " °C"
                    Case "delay"
                        ' Each count is 0.6667 us, e.g. 3 shows as 2.0 us.
                        lvwDecodeItem(i, 1) = Format(GetBufferValue(Malibu.SVID_ALERT_DELAY) * 0.6667, "0.0") & " us"
                    Case "srf"
                        ' The field indexes the slewRateFast table; an index outside the table
                        ' throws and ends the loop.
                        lvwDecodeItem(i, 1) = slewRateFast(GetBufferValue(Malibu.SVID_SLEW_RATE_FAST)).ToString & " mV/s"
                    Case "srs"
                        ' The slow rate is the fast rate from the same table multiplied by the
                        ' ratio that the slow field selects in slewRateSlowRatio.
                        lvwDecodeItem(i, 1) = (slewRateFast(GetBufferValue(Malibu.SVID_SLEW_RATE_FAST)) * slewRateSlowRatio(GetBufferValue(Malibu.SVID_SLEW_RATE_SLOW))).ToString & " mV/s"
                    Case Else
                        ' Any other kind is a PMBus command whose buffer entries start at &H200 +
                        ' code × 2, e.g. code "21" gives 0x200 + 66 = 0x242. Buffer entries are
                        ' hex strings converted with CByte.
                        If SummaryItem(i, 3) = "1" Then
                            bufferOffset = &H200 + CByte("&H" & SummaryItem(i, 4)) * 2
                            filterBuffer(0) = CByte("&H" & DeviceInDesign.Buffer(bufferOffset))
                        Else
                            bufferOffset = &H200 + CByte("&H" & SummaryItem(i, 4)) * 2
                            ' For two-byte commands the entry at offset + 1 goes into element 0
                            ' and the entry at offset goes into element 1.
                            filterBuffer(0) = CByte("&H" & DeviceInDesign.Buffer(bufferOffset + 1))
                            filterBuffer(1) = CByte("&H" & DeviceInDesign.Buffer(bufferOffset))
                        End If
                        lvwDecodeItem(i, 1) = PMBusDecode(CByte("&H" & SummaryItem(i, 4)), filterBuffer)
                End Select
            Next
        Catch Ex As Exception
            ' After the warning, both list views are still rebuilt from the rows decoded so far.
            MessageBox.Show("Some summary items could not be decoded: " & Ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

        ' Rows alternate white and light gray by their absolute index, so striping continues
        ' across both lists.
        Dim itemColors() As Color = {Color.White, Color.LightGray}

        'Update ListView
        lvwSummary1.Items.Clear()
        ' The first list always shows rows 0 to 24, so SummaryItem and lvwDecodeItem need at least
        ' 25 rows; this loop is outside the Try.
        For i = 0 To 24
            Dim lvwItem As ListViewItem = lvwSummary1.Items.Add(lvwDecodeItem(i, 0))
            lvwItem.SubItems.Add(lvwDecodeItem(i, 1))
            ' Rows with an empty location are highlighted in YellowGreen instead of the stripe
            ' colour.
            If SummaryItem(i, 0) = "0" Then
                lvwItem.SubItems(0).BackColor = Color.YellowGreen
                lvwItem.SubItems(1).BackColor = Color.YellowGreen
            Else
                lvwItem.SubItems(0).BackColor = itemColors(i Mod 2)
                lvwItem.SubItems(1).BackColor = itemColors(i Mod 2)
            End If
        Next

        lvwSummary2.Items.Clear()
        ' If summaryItemLength is 25 or less, this loop does not run and the second list stays
        ' empty.
        For i = 25 To summaryItemLength - 1
            Dim lvwItem As ListViewItem = lvwSummary2.Items.Add(lvwDecodeItem(i, 0))
            lvwItem.SubItems.Add(lvwDecodeItem(i, 1))
            If SummaryItem(i, 0) = "0" Then
                lvwItem.SubItems(0).BackColor = Color.YellowGreen
                lvwItem.SubItems(1).BackColor = Color.YellowGreen
            Else
                lvwItem.SubItems(0).BackColor = itemColors(i Mod 2)
                lvwItem.SubItems(1).BackColor = itemColors(i Mod 2)
            End If
        Next

    End Sub
#End Region


    ''' <summary>
    ''' The slow choices are the fast rate divided by 2, 4, 8 and 16, e.g. a fast rate of 20 gives
    ''' 10, 5, 2.5 and 1.25.
    ''' </summary>
    Private Sub cboExtSlewRateFast_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboExtSlewRateFast.SelectedIndexChanged
        cboExtSlewRateSlow.Items.Clear()
        ' With no fast rate selected (as the page's clean-up leaves it) the slow list stays empty.
        If cboExtSlewRateFast.SelectedIndex = -1 Then Exit Sub
        ' The selected item's text is converted implicitly to Single, so a non-numeric item would
        ' throw here.
        Dim slewRateFast As Single = cboExtSlewRateFast.SelectedItem.ToString
        For i = 0 To 3
            cboExtSlewRateSlow.Items.Add((slewRateFast / (2 ^ (i + 1))).ToString)
        Next
    End Sub
    ''' <summary>
    ''' Only index 2 enables the retry and delay boxes. Clearing their text and selection forces a
    ''' fresh choice each time; any other index disables them and shows "N/A".
    ''' </summary>
    Private Sub cboExtOVFaultResponse_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboExtOVFaultResponse.SelectedIndexChanged
        If cboExtOVFaultResponse.SelectedIndex = 2 Then
            cboExtOVFaultResponseRetry.Enabled = True
            cboExtOVFaultResponseDelay.Enabled = True
            cboExtOVFaultResponseRetry.Text = ""
            cboExtOVFaultResponseDelay.Text = ""
            cboExtOVFaultResponseRetry.SelectedIndex = -1
            cboExtOVFaultResponseDelay.SelectedIndex = -1
        Else
            cboExtOVFaultResponseRetry.Enabled = False
            cboExtOVFaultResponseRetry.Text = "N/A"
            cboExtOVFaultResponseDelay.Enabled = False
            cboExtOVFaultResponseDelay.Text = "N/A"
        End If
    End Sub
    ''' <summary>
    ''' Same rule as the OV handler: index 2 enables retry and delay with a cleared selection, and
    ''' any other index shows "N/A".
    ''' </summary>
    Private Sub cboExtUVFaultResponse_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboExtUVFaultResponse.SelectedIndexChanged
        If cboExtUVFaultResponse.SelectedIndex = 2 Then
            cboExtUVFaultResponseRetry.Enabled = True
            cboExtUVFaultResponseDelay.Enabled = True
            cboExtUVFaultResponseRetry.Text = ""
            cboExtUVFaultResponseDelay.Text = ""
            cboExtUVFaultResponseRetry.SelectedIndex = -1
            cboExtUVFaultResponseDelay.SelectedIndex = -1
        Else
            cboExtUVFaultResponseRetry.Enabled = False
            cboExtUVFaultResponseRetry.Text = "N/A"
            cboExtUVFaultResponseDelay.Enabled = False
            cboExtUVFaultResponseDelay.Text = "N/A"
        End If
    End Sub
    ''' <summary>
    ''' For OC the enabling choice is index 1, not 2 as for OV and UV; any other index disables both
    ''' boxes and shows "N/A".
    ''' </summary>
    Private Sub cboExtOCFaultResponse_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboExtOCFaultResponse.SelectedIndexChanged
        If cboExtOCFaultResponse.SelectedIndex = 1 Then
            cboExtOCFaultResponseRetry.Enabled = True
            cboExtOCFaultResponseDelay.Enabled = True
            cboExtOCFaultResponseRetry.Text = ""
            cboExtOCFaultResponseDelay.Text = ""
            cboExtOCFaultResponseRetry.SelectedIndex = -1
            cboExtOCFaultResponseDelay.SelectedIndex = -1
        Else
            cboExtOCFaultResponseRetry.Enabled = False
            cboExtOCFaultResponseRetry.Text = "N/A"
            cboExtOCFaultResponseDelay.Enabled = False
            cboExtOCFaultResponseDelay.Text = "N/A"
        End If
    End Sub

End Class
