' Fills the wizard's two summary list views and drives the external-settings combo boxes. Each
' summary row becomes a label and a decoded value, taken from a named register field, the design's
' first loop, or raw bytes in the PMBus command area of DeviceInDesign.Buffer. The SummaryItem
' table is the shared input: column 0 flags whether a row applies, column 1 is the label, column 2
' picks the decoder, and columns 3 and 4 give the byte count and hex command code for raw rows.
' The fault-response handlers enable the retry and delay boxes only for one response choice, and
' the fast slew-rate handler rebuilds the slow-rate choices.
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports TahoeGUI.MalibuR1RegisterModule
Imports TahoeGUI.UtilityModule
Imports TahoeGUI.ErrorCodes
Imports System.Math
Imports System.Data.OleDb
Partial Public Class TDA38641R2Wizard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Decodes every SummaryItem row into lvwDecodeItem (column 0 label, column 1 value), then
    ''' copies rows 0–24 into lvwSummary1 and the remaining rows into lvwSummary2.
    ''' </summary>
    Private Sub UpdateSummary()

        ' Resets every cell to Nothing so values from a previous call cannot linger in rows that
        ' are skipped or left undecoded.
        Array.Clear(lvwDecodeItem, 0, lvwDecodeItem.Length)

        Dim intItem As Integer = 0
        Dim buff(0 To 1) As Byte
        Dim offset As Integer

        Dim lvm As ListViewItem

        Dim strColor() As Color = {Color.White, Color.LightGray}

        ' One Try covers the whole loop, so the first exception stops decoding of all later rows.
        ' Those rows stay empty, but both list views are still rebuilt below.
        Try
            For intItem = 0 To SummaryItem.GetUpperBound(0)
                lvwDecodeItem(intItem, 0) = SummaryItem(intItem, 1)

                ' A flag of "0" marks the row as not applicable: its value is blank and the row is
                ' shaded yellow-green further down.
                If SummaryItem(intItem, 0) = "0" Then
                    lvwDecodeItem(intItem, 1) = ""
                    Continue For
                End If
                Select Case SummaryItem(intItem, 2)
                    Case "PMBus"
                        ' Adds the design's address offset to the register address before
                        ' formatting it as two hex digits, e.g. base &H10 with offset 2 gives
                        ' "0x12".
                        lvwDecodeItem(intItem, 1) = "0x" & Hex(GetBufferValue(MalibuR1.PMB_DEVICE_ADDR) + DeviceInDesign.I2CAddressOffset).ToString.PadLeft(2, "0"c)
                    Case "I2C"
                        lvwDecodeItem(intItem, 1) = "0x" & Hex(GetBufferValue(MalibuR1.I2C_DEVICE_ADDR) + DeviceInDesign.I2CAddressOffset).ToString.PadLeft(2, "0"c)
                    Case "FCCM"
                        ' When the override field is 1 the FCCM_MODE register field decides the
                        ' mode. Otherwise the pin value is mapped through the pinTONMode table,
                        ' and 0 means power-save.
                        If GetBufferValue(MalibuR1.TON_OVERRIDE_PIN) = 1 Then
                            If GetBufferValue(MalibuR1.FCCM_MODE) = 0 Then
                                lvwDecodeItem(intItem, 1) = "Automatic PowerSave at Light Load"
                            Else
                                lvwDecodeItem(intItem, 1) = "Forced Continuous Conduction Mode"
                            End If
                        Else
                            If pinTONMode(GetBufferValue(MalibuR1.TON_PIN_VALUE)) = 0 Then
                                lvwDecodeItem(intItem, 1) = "Automatic PowerSave at Light Load"
                            Else
                                lvwDecodeItem(intItem, 1) = "Forced Continuous Conduction Mode"
                            End If
                        End If
                    Case "Vin"
                        lvwDecodeItem(intItem, 1) = DeviceInDesign.LoopNumber(0).nudVin.ToString & " V"
                    Case "Fsw"
                        lvwDecodeItem(intItem, 1) = DeviceInDesign.LoopNumber(0).SwitchFrequency & " KHz"
                    Case "Startup"
                        Dim tempStr As String = ""
                        ' Decodes command 2 and renders it as an 8-character bit string. Character
                        ' 3 is tested first, then characters 4 and 5 together, then each alone. If
                        ' no branch matches, the value stays empty.
                        tempStr = Int2Bin(CInt(DecodeLinear11Value(2)), 8)

                        If tempStr.Substring(3, 1) = "0" Then
                            lvwDecodeItem(intItem, 1) = "Start when Power present"
                        ElseIf tempStr.Substring(4, 1) = "1" And tempStr.Substring(5, 1) = "1" Then
                            lvwDecodeItem(intItem, 1) = "Respond to Operation on/off AND EN pin"
                        ElseIf tempStr.Substring(4, 1) = "1" Then
                            lvwDecodeItem(intItem, 1) = "Respond to Operation on/off only"
                        ElseIf tempStr.Substring(5, 1) = "1" Then
                            lvwDecodeItem(intItem, 1) = "Respond to EN pin only"
                        End If
                    Case "EN"
                        lvwDecodeItem(intItem, 1) = "High"
                    Case "Shutdown"
                        Dim tempStr As String

                        ' Reads the same command byte as Startup, but only character 7 decides the
                        ' shutdown behaviour.
                        tempStr = Int2Bin(CInt(DecodeLinear11Value(2)), 8)

                        If tempStr.Substring(7, 1) = "0" Then
                            lvwDecodeItem(intItem, 1) = "Follow Shutdown Time"
                        Else
                            lvwDecodeItem(intItem, 1) = "Shutdown Immediately"
                        End If

                    Case "vboot"
                        If DeviceInDesign.DeviceMode = "SVID" Then
                            Dim vbootTemp As Byte = CByte(GetBufferValue(MalibuR1.SVID_VBOOT))
                            ' The code 254 is shown as 0 V. Any other code maps to (code + 49) ×
                            ' vidStep, e.g. 51 with a 0.005 step gives 100 × 0.005 = 0.500 V.
                            If vbootTemp = 254 Then
                                lvwDecodeItem(intItem, 1) = "0.000 V"
                            Else
                                lvwDecodeItem(intItem, 1) = Format((vbootTemp + 49) * Me.vidStep, "0.000") & " V"
                            End If
                        Else
                            ' Outside SVID mode the boot voltage is read as a Linear16 value from
                            ' command &H21.
                            Dim tempVboot As Single = DecodeLinear16Value(&H21)
                            lvwDecodeItem(intItem, 1) = Format(tempVboot, "0.000") & " V"
                        End If
                    Case "vid"
                        ' The step is compared exactly against 0.01F, so any other step value is
                        ' reported as 5 mV.
                        If Me.vidStep = 0.01F Then
                            lvwDecodeItem(intItem, 1) = "10 mV Step"
                        Else
                            lvwDecodeItem(intItem, 1) = "5 mV Step"
                        End If
                    Case "mode"
                        lvwDecodeItem(intItem, 1) = DeviceInDesign.DeviceMode.ToString
                    Case "svid address"
                        lvwDecodeItem(intItem, 1) = "0x" & Hex(GetBufferValue(MalibuR1.SVID_LOCAL_ADDRESS)).PadLeft(2, "0"c)
                    Case "allcall"
                        ' A field value of 3 enables both all-call addresses, 2 enables 0x0E only,
                        ' and 1 enables 0x0F only. Any other value means none.
                        If GetBufferValue(MalibuR1.SVID_ALLCALL_ACT) = 3 Then
                            lvwDecodeItem(intItem, 1) = "0x0E & 0x0F"
                        ElseIf GetBufferValue(MalibuR1.SVID_ALLCALL_ACT) = 2 Then
                            lvwDecodeItem(intItem, 1) = "0x0E"
                        ElseIf GetBufferValue(MalibuR1.SVID_ALLCALL_ACT) = 1 Then
                            lvwDecodeItem(intItem, 1) = "0x0F"
                        Else
                            lvwDecodeItem(intItem, 1) = "No AllCall Address"
                        End If
                    Case "icc"
                        lvwDecodeItem(intItem, 1) = GetBufferValue(MalibuR1.SVID_ICC_MAX).ToString & " A"
                    Case "pwr"
                        ' The register holds power in 2 W units, e.g. 100 gives "200 W".
                        lvwDecodeItem(intItem, 1) = (GetBufferValue(MalibuR1.SVID_PWR_IN_MAX) * 2).ToString & " W"
                    Case "temp"
                        ' The temperature field is offset by 64, e.g. 36 gives "100 °C".
                        lvwDecodeItem(intItem, 1) = (GetBufferValue(MalibuR1.SVID_TEMP_MAX) + 64).ToString & " °C"
                    Case "delay"
                        ' Each count is scaled by 0.6667 us and shown to one decimal, e.g. 3 gives
                        ' "2.0 us".
                        lvwDecodeItem(intItem, 1) = Format(GetBufferValue(MalibuR1.SVID_ALERT_DELAY) * 0.6667, "0.0") & " us"
                    Case "srf"
                        lvwDecodeItem(intItem, 1) = slewRateFast(GetBufferValue(MalibuR1.SVID_SLEW_RATE_FAST)).ToString & " mV/s"
                    Case "srs"
                        ' The slow rate is derived, not stored: the fast-rate table entry times
                        ' the ratio for the slow field, e.g. a fast rate of 20 with a ratio of
                        ' 0.25 gives 5.
                        Dim slowRate As Single = slewRateFast(GetBufferValue(MalibuR1.SVID_SLEW_RATE_FAST)) * slewRateSlowRatio(GetBufferValue(MalibuR1.SVID_SLEW_RATE_SLOW))
                        lvwDecodeItem(intItem, 1) = slowRate.ToString & " mV/s"

                    Case Else
                        ' Raw rows read hex byte strings from the buffer at &H200 + command × 2,
                        ' e.g. command "21" gives offset &H242. One-byte rows fill only buff(0).
                        ' Two-byte rows put the byte at offset + 1 into buff(0) and the byte at
                        ' offset into buff(1) before calling PMBusDecode.
                        If SummaryItem(intItem, 3) = "1" Then
                            offset = &H200 + CByte("&H" & SummaryItem(intItem, 4)) * 2
                            buff(0) = CByte("&H" & DeviceInDesign.Buffer(offset))
                        Else
                            offset = &H200 + CByte("&H" & SummaryItem(intItem, 4)) * 2
                            buff(0) = CByte("&H" & DeviceInDesign.Buffer(offset + 1))
                            buff(1) = CByte("&H" & DeviceInDesign.Buffer(offset))
                        End If

                        lvwDecodeItem(intItem, 1) = PMBusDecode(CByte("&H" & SummaryItem(intItem, 4)), buff)

                End Select
            Next
        Catch ex As Exception
            MessageBox.Show("Some summary items could not be decoded: " & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

        lvwSummary1.Items.Clear()

        ' The first list view always takes rows 0–24, so SummaryItem must hold at least 25 rows.
        ' Applicable rows alternate white for even indexes and light gray for odd ones.
        For intItem = 0 To 24
            lvm = lvwSummary1.Items.Add(lvwDecodeItem(intItem, 0))
            lvm.SubItems.Add(lvwDecodeItem(intItem, 1))

            If SummaryItem(intItem, 0) = "0" Then
                lvm.SubItems(0).BackColor = Color.YellowGreen
                lvm.SubItems(1).BackColor = Color.YellowGreen
            Else
                lvm.SubItems(0).BackColor = strColor(intItem Mod 2)
                lvm.SubItems(1).BackColor = strColor(intItem Mod 2)
            End If

        Next

        lvwSummary2.Items.Clear()

        ' Rows from 25 up to summaryItemLength − 1 go to the second list view, with the same
        ' shading rules.
        For intItem = 25 To summaryItemLength - 1
            lvm = lvwSummary2.Items.Add(lvwDecodeItem(intItem, 0))
            lvm.SubItems.Add(lvwDecodeItem(intItem, 1))

            If SummaryItem(intItem, 0) = "0" Then
                lvm.SubItems(0).BackColor = Color.YellowGreen
                lvm.SubItems(1).BackColor = Color.YellowGreen
            Else
                lvm.SubItems(0).BackColor = strColor(intItem Mod 2)
                lvm.SubItems(1).BackColor = strColor(intItem Mod 2)
            End If

        Next

    End Sub

    ''' <summary>
    ''' Rebuilds the slow-rate choices as the selected fast rate halved one to four times, e.g. 20
    ''' gives 10, 5, 2.5 and 1.25.
    ''' </summary>
    Private Sub cboExtSlewRateFast_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboExtSlewRateFast.SelectedIndexChanged
        Dim fast As Single
        Dim i As Integer

        cboExtSlewRateSlow.Items.Clear()

        ' With no fast rate selected (as the page's clean-up leaves it) the slow list stays empty.
        If cboExtSlewRateFast.SelectedIndex = -1 Then Exit Sub
        ' The item text is converted with CSng, so a non-numeric entry would throw here.
        fast = CSng(cboExtSlewRateFast.SelectedItem.ToString)

        For i = 0 To 3
            cboExtSlewRateSlow.Items.Add((fast / (2 ^ (i + 1))).ToString)
        Next
    End Sub

    ''' <summary>
    ''' Only response index 2 uses retry and delay settings. Choosing it enables both boxes and
    ''' clears them so a value must be picked again; any other choice disables them and shows "N/A".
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
    ''' Undervoltage follows the same rule as overvoltage: index 2 enables and clears the retry and
    ''' delay boxes, and anything else disables them with "N/A".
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
    ''' For overcurrent the retry and delay boxes are enabled by response index 1 instead of 2;
    ''' every other choice disables them with "N/A".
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
