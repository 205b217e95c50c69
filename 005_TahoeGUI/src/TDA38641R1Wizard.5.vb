' Builds the wizard's summary page and keeps several dependent combo boxes in step with the choice
' made in their parent box. UpdateSummary turns each row of the SummaryItem table into a name and
' a decoded value in the shared lvwDecodeItem array. It reads from GetBufferValue, DeviceInDesign
' and the hex text in DeviceInDesign.Buffer, then refills two list views from that array. The
' event handlers rebuild the slow slew-rate list from the chosen fast rate, and enable or disable
' the retry and delay boxes for each fault response.
Imports System.Math
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class TDA38641R1Wizard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SummaryItem columns as this code uses them: 0 is an enable flag ("0" leaves the value blank
    ''' and highlights the row), 1 is the name, 2 is the decode key, 3 marks a one-byte command with
    ''' "1" (anything else means two bytes), and 4 is the command code as hex text.
    ''' </summary>
    Private Sub UpdateSummary()
        ' Clearing first means that rows not reached after an exception show empty values instead
        ' of text from an earlier call.
        Array.Clear(lvwDecodeItem, 0, lvwDecodeItem.Length)

        Dim j As Integer = 0, index As Integer
        Dim byteArray(1) As Byte
        Dim lvi As ListViewItem
        Dim dspBackColor() As Color = New Color() {Color.White, Color.LightGray}
        'Decode lvwDecodeItem (Name & Value)

        Try
            ' Runs over every row of SummaryItem, so lvwDecodeItem must have at least as many
            ' rows.
            For j = 0 To SummaryItem.GetUpperBound(0)
                'Decode Name
                lvwDecodeItem(j, 0) = SummaryItem(j, 1)

                'Decode Value
                If SummaryItem(j, 0) = "0" Then
                    lvwDecodeItem(j, 1) = ""
                Else
                    Select Case SummaryItem(j, 2)
                        'Common format
                        Case "PMBus"
                            ' The address plus the design's offset is shown as hex padded to two
                            ' digits, e.g. a sum of 9 gives "0x09" and 0x10 + 3 gives "0x13".
                            lvwDecodeItem(j, 1) = "0x" & Hex(GetBufferValue(MalibuR1.PMB_DEVICE_ADDR) + DeviceInDesign.I2CAddressOffset).ToString.PadLeft(2, "0")
                        Case "I2C"
                            lvwDecodeItem(j, 1) = "0x" & Hex(GetBufferValue(MalibuR1.I2C_DEVICE_ADDR) + DeviceInDesign.I2CAddressOffset).ToString.PadLeft(2, "0")
                        Case "FCCM"
                            ' When the override value is 1, the FCCM_MODE value decides; otherwise
                            ' the mode comes from the pinTONMode table, indexed by TON_PIN_VALUE.
                            If GetBufferValue(MalibuR1.TON_OVERRIDE_PIN) = 1 Then 'Override TON Pin
                                If GetBufferValue(MalibuR1.FCCM_MODE) = 0 Then
                                    lvwDecodeItem(j, 1) = "Automatic PowerSave at Light Load"
                                Else
                                    lvwDecodeItem(j, 1) = "Forced Continuous Conduction Mode"
                                End If
                            Else
                                If (pinTONMode(GetBufferValue(MalibuR1.TON_PIN_VALUE))) = 0 Then
                                    lvwDecodeItem(j, 1) = "Automatic PowerSave at Light Load"
                                Else
                                    lvwDecodeItem(j, 1) = "Forced Continuous Conduction Mode"
                                End If
                            End If
                        Case "Vin"
                            lvwDecodeItem(j, 1) = DeviceInDesign.LoopNumber(0).nudVin.ToString & " V"
                        Case "Fsw"
                            lvwDecodeItem(j, 1) = DeviceInDesign.LoopNumber(0).SwitchFrequency & " KHz"
                        Case "Startup"
                            Dim s As String = ""
                            ' The value at index 2 is written as an 8-character binary string, and
                            ' single characters are tested by position. If character 3 is "1" but
                            ' characters 4 and 5 are both "0", no branch matches and the value
                            ' stays as cleared.
                            s = Int2Bin(DecodeLinear11Value(2), 8)
                            If s.Substring(3, 1) = "0" Then
                                lvwDecodeItem(j, 1) = "Start when Power present"
                                Continue For
                            End If
                            If (s.Substring(4, 1) = "1") And (s.Substring(5, 1) = "1") Then
                                lvwDecodeItem(j, 1) = "Respond to Operation on/off AND EN pin"
                                Continue For
                            End If
                            If s.Substring(4, 1) = "1" Then
                                lvwDecodeItem(j, 1) = "Respond to Operation on/off only"
                                Continue For
                            End If
                            If s.Substring(5, 1) = "1" Then
                                lvwDecodeItem(j, 1) = "Respond to EN pin only"
                                Continue For
                            End If
                        Case "EN"
                            lvwDecodeItem(j, 1) = "High"
                        Case "Shutdown"
                            ' Uses the same 8-character string as Startup; character 7 picks the
                            ' shutdown behaviour.
                            If Int2Bin(DecodeLinear11Value(2), 8).Substring(7, 1) = "0" Then
                                lvwDecodeItem(j, 1) = "Follow Shutdown Time"
                            Else
                                lvwDecodeItem(j, 1) = "Shutdown Immediately"
                            End If
                        Case "vboot"
                            If DeviceInDesign.DeviceMode = "SVID" Then
                                Dim b As Byte = GetBufferValue(MalibuR1.SVID_VBOOT)
                                ' In SVID mode the code &HFE shows 0 V. Any other code b gives (b
                                ' + 49) * vidStep, e.g. b = 51 with a 0.005 step gives 100 * 0.005
                                ' = "0.500 V".
                                If b = &HFE Then
                                    lvwDecodeItem(j, 1) = "0.000 V"
                                Else
                                    lvwDecodeItem(j, 1) = Format((b + 49) * vidStep, "0.000") & " V"
                                End If
                            Else
                                Dim t As Single
                                ' Outside SVID mode the boot voltage is VOUT_COMMAND, decoded as
                                ' Linear16.
                                t = DecodeLinear16Value(MalibuR1.VOUT_COMMAND)
                                lvwDecodeItem(j, 1) = Format(t, "0.000") & " V"
                            End If
                        Case "vid"
                            ' This is an exact Single comparison with 0.01F, so every other step
                            ' value is shown as 5 mV.
                            If vidStep = 0.01F Then
                                lvwDecodeItem(j, 1) = "10 mV Step"
                            Else
                                lvwDecodeItem(j, 1) = "5 mV Step"
                            End If
                        Case "mode"
                            lvwDecodeItem(j, 1) = DeviceInDesign.DeviceMode.ToString
                        Case "svid address"
                            lvwDecodeItem(j, 1) = "0x" & Hex(GetBufferValue(MalibuR1.SVID_LOCAL_ADDRESS)).PadLeft(2, "0"c)
                        Case "allcall"
                            ' The value 3 lists both addresses, 2 lists 0x0E and 1 lists 0x0F; any
                            ' other value means no AllCall address.
                            If GetBufferValue(MalibuR1.SVID_ALLCALL_ACT) = 3 Then
                                lvwDecodeItem(j, 1) = "0x0E & 0x0F"
                            ElseIf GetBufferValue(MalibuR1.SVID_ALLCALL_ACT) = 2 Then
                                lvwDecodeItem(j, 1) = "0x0E"
                            ElseIf GetBufferValue(MalibuR1.SVID_ALLCALL_ACT) = 1 Then
                                lvwDecodeItem(j, 1) = "0x0F"
                            Else
                                lvwDecodeItem(j, 1) = "No AllCall Address"
                            End If
                        Case "icc"
                            lvwDecodeItem(j, 1) = GetBufferValue(MalibuR1.SVID_ICC_MAX).ToString & " A"
                        Case "pwr"
                            ' The stored value is in 2 W units, e.g. 50 gives "100 W".
                            lvwDecodeItem(j, 1) = (GetBufferValue(MalibuR1.SVID_PWR_IN_MAX) * 2).ToString & " W"
                        Case "temp"
                            ' The stored value is offset by 64 degrees, e.g. 36 gives "100 °C".
                            lvwDecodeItem(j, 1) = (GetBufferValue(MalibuR1.SVID_TEMP_MAX) + 64).ToString & " " & ChrW(&HB0) & "C"
                        Case "delay"
                            ' Each count is 0.6667 us, e.g. 3 gives 2.0001, formatted as "2.0 us".
                            lvwDecodeItem(j, 1) = Format(GetBufferValue(MalibuR1.SVID_ALERT_DELAY) * 0.6667, "0.0") & " us"
                        Case "srf"
                            lvwDecodeItem(j, 1) = slewRateFast(GetBufferValue(MalibuR1.SVID_SLEW_RATE_FAST)).ToString & " mV/s"
                        Case "srs"
                            ' The slow rate is the fast-rate table entry times the ratio table
                            ' entry chosen by the slow-rate value.
                            lvwDecodeItem(j, 1) = (slewRateFast(GetBufferValue(MalibuR1.SVID_SLEW_RATE_FAST)) * slewRateSlowRatio(GetBufferValue(MalibuR1.SVID_SLEW_RATE_SLOW))).ToString & " mV/s"

                        Case Else
                            If SummaryItem(j, 3) = "1" Then
                                ' Buffer holds two hex characters per byte, starting at &H200 for
                                ' each command code. For example, code "21" gives index &H200 +
                                ' &H42 = &H242. One-byte commands read only that entry.
                                index = &H200 + CByte("&H" & SummaryItem(j, 4)) * 2
                                byteArray(0) = CByte("&H" & DeviceInDesign.Buffer(index))
                            Else
                                index = &H200 + CByte("&H" & SummaryItem(j, 4)) * 2
                                ' Two-byte commands put Buffer(index + 1) in byteArray(0) and
                                ' Buffer(index) in byteArray(1) before PMBusDecode is called.
                                byteArray(0) = CByte("&H" & DeviceInDesign.Buffer(index + 1))
                                byteArray(1) = CByte("&H" & DeviceInDesign.Buffer(index))
                            End If
                            lvwDecodeItem(j, 1) = PMBusDecode(CByte("&H" & SummaryItem(j, 4)), byteArray)
                    End Select
                End If
            Next
        Catch ex As Exception
            ' One failing row stops the whole loop. Earlier rows keep their values, later rows
            ' stay cleared, and the list views below are still filled.
            MessageBox.Show("Some summary items could not be decoded: " & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

        'Update ListView
        lvwSummary1.Items.Clear()
        ' Rows 0 to 24 go to the first list. Enabled rows alternate white and light gray by row
        ' index; disabled rows are YellowGreen.
        For j = 0 To 24
            lvi = lvwSummary1.Items.Add((lvwDecodeItem(j, 0)))
            lvi.SubItems.Add(lvwDecodeItem(j, 1))

            If SummaryItem(j, 0) = "0" Then
                lvi.SubItems(0).BackColor = Color.YellowGreen
                lvi.SubItems(1).BackColor = Color.YellowGreen
            Else
                lvi.SubItems(0).BackColor = dspBackColor(j Mod 2)
                lvi.SubItems(1).BackColor = dspBackColor(j Mod 2)
            End If

        Next

        lvwSummary2.Items.Clear()
        ' The rest of the rows, up to summaryItemLength - 1, go to the second list. The banding
        ' uses the same j Mod 2, so the colour pattern carries on from the first list.
        For j = 25 To summaryItemLength - 1
            lvi = lvwSummary2.Items.Add((lvwDecodeItem(j, 0)))
            lvi.SubItems.Add(lvwDecodeItem(j, 1))

            If SummaryItem(j, 0) = "0" Then
                lvi.SubItems(0).BackColor = Color.YellowGreen
                lvi.SubItems(1).BackColor = Color.YellowGreen
            Else
                lvi.SubItems(0).BackColor = dspBackColor(j Mod 2)
                lvi.SubItems(1).BackColor = dspBackColor(j Mod 2)
            End If
        Next

    End Sub

    Private Sub cboExtSlewRateFast_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboExtSlewRateFast.SelectedIndexChanged
        ' The slow list is always rebuilt from empty, so it never keeps entries from the previous
        ' fast rate.
        cboExtSlewRateSlow.Items.Clear()

        ' With no fast rate selected (as the page's clean-up leaves it) the slow list stays empty.
        If cboExtSlewRateFast.SelectedIndex = -1 Then Exit Sub
        ' The text of the chosen item is parsed as a number.
        Dim slewRateFast As Single = CSng(cboExtSlewRateFast.SelectedItem.ToString)

        ' The four slow choices are the fast rate halved one to four times, e.g. 40 gives 20, 10,
        ' 5 and 2.5.
        For i As Integer = 0 To 3
            cboExtSlewRateSlow.Items.Add((slewRateFast / 2 ^ (i + 1)).ToString)
        Next
    End Sub

    Private Sub cboExtOVFaultResponse_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboExtOVFaultResponse.SelectedIndexChanged
        ' Index 2 enables the retry and delay boxes and clears both their text and selection, so
        ' the user must choose again. Any other index disables them and shows "N/A".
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

    Private Sub cboExtUVFaultResponse_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboExtUVFaultResponse.SelectedIndexChanged
        ' Same pattern as the OV handler: index 2 enables the retry and delay boxes.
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

    Private Sub cboExtOCFaultResponse_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboExtOCFaultResponse.SelectedIndexChanged
        ' Here index 1, not 2, is the response that enables the retry and delay boxes.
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
