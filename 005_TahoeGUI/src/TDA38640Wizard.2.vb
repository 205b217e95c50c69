' Loads a device's stored configuration into the extended-settings controls, builds a two-list
' summary of it, and runs the Next / Write button flow. RestoreExtendedSettings reads raw buffer
' fields through GetBufferValue and register values through the Linear11/Linear16 decoders, then
' maps them to combo indexes and numeric values. It also sets the shared vidStep field, which
' UpdateSummary later reads to format Vboot and the VID step. UpdateSummary decodes every
' SummaryItem row into lvwDecodeItem, then shows rows 0–24 in lvwSummary1 and the rest in
' lvwSummary2. After Next saves the settings and shows the summary, the same button either copies
' DeviceInDesign into the board or calls WriteToDevice.
Partial Public Class TDA38640Wizard
    Inherits Form

    ''' <summary>
    ''' Order matters here: DeviceMode is set before the Vboot branch that tests it, and the SVID
    ''' protocol switch must set vidStep before the SVID Vboot code is scaled by it.
    ''' </summary>
    Private Sub RestoreExtendedSettings()
        Dim iTDA_38640_Ton_RiseTime() As Single = {10, 15, 20, 25, 30, 35, 40, 45, 50, 55, 60, 65, 70, 80, 85, 90}
        CleanUpExtendedSettings()

        ' Only a stored value of 1 gives SVID; 0 or any other value gives PMBus.
        If GetBufferValue(Malibu.SVID_MODE) = 1 Then
            DeviceInDesign.DeviceMode = "SVID"
        Else
            DeviceInDesign.DeviceMode = "PMBus"
        End If

        ' Fixes the 5 mV resolution of the voltage controls before values are loaded; it is called
        ' again further down after the operation mapping.
        UpdateControlResolution()


        ' Device Address
        nudExtI2CAddress.Value = GetBufferValue(Malibu.I2C_DEVICE_ADDR)

        ' The buffer holds a disable flag, so the checkbox shows its inverse: a stored 1 leaves
        ' the offset unchecked.
        chkExtUseExtAddressOffset.Checked = Not Int2Bln(GetBufferValue(Malibu.I2C_DISABLE_ADDR_OFFSET))
        txtExtAddrOffset.Text = Hex(DeviceInDesign.I2CAddressOffset).PadLeft(2, "0")
        ' The shown address is the base plus the hex offset text; e.g. base 0x40 with offset "08"
        ' gives 64 + 8 = 72, displayed as "48".
        lblExtActualI2CAddr.Text = Hex(nudExtI2CAddress.Value + CInt("&H" & txtExtAddrOffset.Text)).PadLeft(2, "0")

        ' 0x61 TOn_Rise Time
        nudExtTonRise.Value = DecodeLinear11Value(&H61)

        ' 0x33 FSW
        Dim dSwitchFreq As Integer = CInt(DecodeLinear11Value(&H33))

        ' Selects the first cboExtFsw entry equal to the decoded frequency; if none matches, the
        ' current selection is kept.
        For i As Integer = 0 To cboFsw.Items.Count - 1
            If dSwitchFreq = cboExtFsw.Items(i) Then
                cboExtFsw.SelectedIndex = i
                Exit For
            End If
        Next i

        ' 0x02 ON_OFF_CONFIG
        Dim strByte As String = ""
        ' The ON_OFF_CONFIG value is handled as an 8-character binary string, and the checks below
        ' pick single characters by position.
        strByte = Int2Bin(DecodeLinear11Value(&H2), 8)
        ' A "0" at position 3 means start when power is present. Otherwise positions 4 and 5
        ' choose operation only, EN only, or both, and "both" is tested first so it wins. If none
        ' match, the selection is left as it was.
        If strByte.Substring(3, 1) = "0" Then
            cboExtStartupCondition.SelectedIndex = 0
        ElseIf strByte.Substring(4, 1) = "1" And strByte.Substring(5, 1) = "1" Then
            cboExtStartupCondition.SelectedIndex = 3
        ElseIf strByte.Substring(4, 1) = "1" Then
            cboExtStartupCondition.SelectedIndex = 1
        ElseIf strByte.Substring(5, 1) = "1" Then
            cboExtStartupCondition.SelectedIndex = 2
        End If

        ' Position 7 selects the EN pin behavior, which the summary shows as "Follow Shutdown
        ' Time" (0) or "Shutdown Immediately" (1).
        If strByte.Substring(7, 1) = "0" Then
            cboExtENPinBehavior.SelectedIndex = 0
        Else
            cboExtENPinBehavior.SelectedIndex = 1
        End If

        ' 0x01 Operation
        Select Case DecodeLinear11Value(&H1)
            ' Only these seven OPERATION values map to entries; e.g. 128 (0x80) selects index 2.
            ' Any other decoded value leaves cboExtOperation unchanged.
            Case 0
                cboExtOperation.SelectedIndex = 0
            Case 64
                cboExtOperation.SelectedIndex = 1
            Case 128
                cboExtOperation.SelectedIndex = 2
            Case 148
                cboExtOperation.SelectedIndex = 3
            Case 152
                cboExtOperation.SelectedIndex = 4
            Case 164
                cboExtOperation.SelectedIndex = 5
            Case 168
                cboExtOperation.SelectedIndex = 6
        End Select


        UpdateControlResolution()

        ' SVID protocol
        Select Case GetBufferValue(Malibu.SVID_PROTOCOL_ID)
            ' The protocol ID sets both the VR13/VR14 radio and vidStep. IDs 4 and 10 give 0.01 V,
            ' and 7 and 9 give 0.005 V. Any other ID leaves vidStep at its previous value.
            Case 4
                radExtVR13.Checked = True : vidStep = 0.01
            Case 7
                radExtVR13.Checked = True : vidStep = 0.005
            Case 9
                radExtVR14.Checked = True : vidStep = 0.005
            Case 10
                radExtVR14.Checked = True : vidStep = 0.01
        End Select

        Dim dVboot As Single

        ' In SVID mode Vboot is a code scaled by vidStep; in PMBus mode it is read from register
        ' 0x21 in Linear16 form.
        If DeviceInDesign.DeviceMode = "SVID" Then
            ' Vboot
            Dim intVvalue As Integer = GetBufferValue(Malibu.SVID_VBOOT)
            ' Code 254 shows 0 V, and because dVboot starts at 0, code 0 also gives 0 V. Any other
            ' code gives (code + 49) × vidStep; e.g. code 101 at 5 mV gives 150 × 0.005 = 0.75 V.
            If intVvalue = 254 Then
                dVboot = 0
            Else
                If intVvalue <> 0 Then dVboot = (intVvalue + 49) * vidStep
            End If
            nudExtVboot.Value = dVboot
        ElseIf DeviceInDesign.DeviceMode = "PMBus" Then
            ' 0x21 Vboot
            nudExtVboot.Value = DecodeLinear16Value(&H21)
        End If

        ' 0x24 VOUT_MAX
        SetValue(nudExtVoutMax, DecodeLinear16Value(&H24))

        ' 0x25 Margin high
        nudExtMarginHigh.Value = DecodeLinear16Value(&H25)

        ' 0x26 Margin low
        nudExtMarginLow.Value = DecodeLinear16Value(&H26)

        ' 0x27 Transition Rate
        nudExtTransitionRate.Value = DecodeLinear11Value(&H27)

        ' 0x40 Vout OV Fault Response
        Dim strByteOVP As String = Int2Bin(DecodeLinear11Value(&H40), 8)
        ' The response is matched by string prefix: the first two characters against strIgnore and
        ' strRetry, and the first five against strShutdown. Ignore is tested first. For Retry,
        ' characters 2–4 give the retry index and 5–7 the delay index.
        If strByteOVP.Substring(0, 2) = strIgnore Then
            cboExtOVFaultResponse.SelectedIndex = 0        'Ignore
        ElseIf strByteOVP.Substring(0, 5) = strShutdown Then
            cboExtOVFaultResponse.SelectedIndex = 1        ' Shut Down
        ElseIf strByteOVP.Substring(0, 2) = strRetry Then
            cboExtOVFaultResponse.SelectedIndex = 2        ' Retry
            cboExtOVFaultResponseRetry.SelectedIndex = Bin2Int(strByteOVP.Substring(2, 3), False)
            cboExtOVFaultResponseDelay.SelectedIndex = Bin2Int(strByteOVP.Substring(5, 3), False)
        End If

        ' 0x44 Vout UV Fault Response
        Dim strByteUVP As String = Int2Bin(DecodeLinear11Value(&H44), 8)
        ' Same prefix scheme as the OV response, applied to register 0x44.
        If strByteUVP.Substring(0, 2) = strIgnore Then
            cboExtUVFaultResponse.SelectedIndex = 0        'Ignore
        ElseIf strByteUVP.Substring(0, 5) = strShutdown Then
            cboExtUVFaultResponse.SelectedIndex = 1        ' Shut Down
        ElseIf strByteUVP.Substring(0, 2) = strRetry Then
            cboExtUVFaultResponse.SelectedIndex = 2        ' Retry
            cboExtUVFaultResponseRetry.SelectedIndex = Bin2Int(strByteUVP.Substring(2, 3), False)
            cboExtUVFaultResponseDelay.SelectedIndex = Bin2Int(strByteUVP.Substring(5, 3), False)
        End If

        ' 0x51 OT Warn Limit
        nudExtOTWarnLimit.Value = DecodeLinear11Value(&H51)

        ' 0x4F OT Fault Limit
        nudExtOTFaultLimit.Value = DecodeLinear11Value(&H4F)

        ' 0x50 OT Fault Response
        Select Case DecodeLinear11Value(&H50)
            ' Only 0x00, 0x80 and 0xC0 map to entries; any other value keeps the current
            ' selection.
            Case &H0
                cboExtOTFaultResponse.SelectedIndex = 0
            Case &H80
                cboExtOTFaultResponse.SelectedIndex = 1
            Case &HC0
                cboExtOTFaultResponse.SelectedIndex = 2
        End Select

        ' AOCP
        Dim intThreshold As Integer = GetBufferValue(Malibu.AOCP_THRESH_SEL)
        ' Threshold codes 0–5 map directly to indexes 0–5, and every larger code collapses to
        ' index 6.
        If intThreshold > 5 Then
            cboExtAOCP.SelectedIndex = 6
        Else
            cboExtAOCP.SelectedIndex = intThreshold
        End If

        ' 0x46 DOCP Threshold
        nudExtDOCP.Value = DecodeLinear11Value(&H46)
        ' DOCP is entered only through the numeric control, so its combo is hidden.
        cboExtDOCP.Visible = False

        ' OC Fault Response 0x47
        Dim strByteOCP As String = Int2Bin(DecodeLinear11Value(&H47), 8)
        ' The OC list has no Ignore entry, so Shutdown is index 0 and Retry index 1, one lower
        ' than the OV/UV lists. An unmatched prefix leaves the selection unchanged.
        If strByteOCP.Substring(0, 5) = strShutdown Then
            cboExtOCFaultResponse.SelectedIndex = 0      'Shut Down
        ElseIf strByteOCP.Substring(0, 2) = strRetry Then
            cboExtOCFaultResponse.SelectedIndex = 1      'Retry 
            cboExtOCFaultResponseRetry.SelectedIndex = Bin2Int(strByteOCP.Substring(2, 3), False)
            cboExtOCFaultResponseDelay.SelectedIndex = Bin2Int(strByteOCP.Substring(5, 3), False)
        End If
        ' End DOCP Threshold Tab

        ' SVID Address
        nudExtSvidAddress.Value = GetBufferValue(Malibu.SVID_LOCAL_ADDRESS)
        ' The stored AllCall value is used directly as the index; the summary reads 1 as 0x0F, 2
        ' as 0x0E and 3 as both.
        cboExtAllCallAddr.SelectedIndex = GetBufferValue(Malibu.SVID_ALLCALL_ACT)

        ' Icc Max
        nudExtIccMax.Value = GetBufferValue(Malibu.SVID_ICC_MAX)
        ' The power and temperature limits are stored scaled: power in 2 W units and temperature
        ' offset by 64, e.g. stored 50 shows 100 W and stored 36 shows 100 °C. UpdateSummary
        ' applies the same conversions.
        nudExtPinMax.Value = GetBufferValue(Malibu.SVID_PWR_IN_MAX) * 2
        nudExtTempMax.Value = GetBufferValue(Malibu.SVID_TEMP_MAX) + 64
        nudExtAlertDelay.Value = GetBufferValue(Malibu.SVID_ALERT_DELAY)
        cboExtSlewRateFast.SelectedIndex = GetBufferValue(Malibu.SVID_SLEW_RATE_FAST)
        ' Slew settings are stored as indexes; the summary turns them into mV/s through
        ' slewRateFast and slewRateSlowRatio.
        cboExtSlewRateSlow.SelectedIndex = GetBufferValue(Malibu.SVID_SLEW_RATE_SLOW)

        ' VID step
        If vidStep = 0.005F Then radExt5mV.Checked = True Else radExt10mV.Checked = True
    End Sub

    ''' <summary>
    ''' Sets the Vout max and margin limits to 2.555 and the controls to 5 mV steps with three
    ''' decimals. It then snaps any value that is off the 0.005 grid to the nearest step; e.g.
    ''' 1.2032 / 0.005 = 240.64, which rounds to 241 and gives 1.205.
    ''' </summary>
    Private Sub UpdateControlResolution()
        maxMarginhigh = 2.555
        nudExtMarginHigh.Increment = New Decimal(0.005)
        nudExtMarginHigh.DecimalPlaces = 3
        maxMarginLow = 2.555
        nudExtMarginLow.Increment = New Decimal(0.005)
        nudExtMarginLow.DecimalPlaces = 3
        maxVoutMax = 2.555
        nudExtVoutMax.Increment = New Decimal(0.005)
        nudExtVoutMax.DecimalPlaces = 3

        ' Math.Round on a Decimal rounds halves to even, so an exact half step such as 1.2025
        ' (240.5) becomes 240 × 0.005 = 1.200, not 1.205.
        If nudExtVoutMax.Value Mod nudExtVoutMax.Increment <> 0 Then nudExtVoutMax.Value = Math.Round(nudExtVoutMax.Value / nudExtVoutMax.Increment) * nudExtVoutMax.Increment
        If nudExtMarginHigh.Value Mod nudExtMarginHigh.Increment <> 0 Then nudExtMarginHigh.Value = Math.Round(nudExtMarginHigh.Value / nudExtMarginHigh.Increment) * nudExtMarginHigh.Increment
        If nudExtMarginLow.Value Mod nudExtMarginLow.Increment <> 0 Then nudExtMarginLow.Value = Math.Round(nudExtMarginLow.Value / nudExtMarginLow.Increment) * nudExtMarginLow.Increment
    End Sub

    ''' <summary>
    ''' Fills column 0 of lvwDecodeItem with each SummaryItem label and column 1 with a decoded
    ''' value. It then copies both into the two list views. Column 2 of SummaryItem picks the
    ''' decoder; unknown keys fall through to raw PMBus register decoding.
    ''' </summary>
    Private Sub UpdateSummary()
        Dim i As Integer
        Dim lvwIDX As Integer = 0

        Dim intByte(1) As Byte
        Dim bytePointer As Integer

        ' Clearing first ensures rows not reached after an exception hold Nothing rather than
        ' stale text.
        Array.Clear(lvwDecodeItem, 0, lvwDecodeItem.Length)
        Try
            For lvwIDX = 0 To SummaryItem.GetUpperBound(0)
                lvwDecodeItem(lvwIDX, 0) = SummaryItem(lvwIDX, 1)

                ' A "0" in column 0 marks a heading row: it gets no value here and is painted
                ' YellowGreen below.
                If SummaryItem(lvwIDX, 0) = "0" Then
                    lvwDecodeItem(lvwIDX, 1) = ""
                Else
                    Select Case SummaryItem(lvwIDX, 2)
                        Case "PMBus"
                            ' The shown address includes the offset; e.g. base 0x40 with offset 8
                            ' gives "0x48".
                            lvwDecodeItem(lvwIDX, 1) = "0x" & Hex(GetBufferValue(Malibu.PMB_DEVICE_ADDR) + DeviceInDesign.I2CAddressOffset).ToString.PadLeft(2, "0")
                        Case "I2C"
                            lvwDecodeItem(lvwIDX, 1) = "0x" & Hex(GetBufferValue(Malibu.I2C_DEVICE_ADDR) + DeviceInDesign.I2CAddressOffset).ToString.PadLeft(2, "0")
                        Case "FCCM"
                            If GetBufferValue(Malibu.FCCM_MODE) = 0 Then
                                lvwDecodeItem(lvwIDX, 1) = "Automatic PowerSave at Light Load"
                            Else
                                lvwDecodeItem(lvwIDX, 1) = "Forced Continuous Conduction Mode"
                            End If
                        Case "Vin"
                            lvwDecodeItem(lvwIDX, 1) = DeviceInDesign.LoopNumber(0).nudVin.ToString & " V"
                        Case "Fsw"
                            lvwDecodeItem(lvwIDX, 1) = DeviceInDesign.LoopNumber(0).SwitchFrequency & " KHz"
                        Case "Startup"
                            Dim strByte As String
                            strByte = ""

                            strByte = Int2Bin(DecodeLinear11Value(&H2), 8)

                            If strByte.Substring(3, 1) = "0" Then
                                lvwDecodeItem(lvwIDX, 1) = "Start when Power present"
                            ElseIf strByte.Substring(4, 1) = "1" And strByte.Substring(5, 1) = "1" Then
                                lvwDecodeItem(lvwIDX, 1) = "Respond to Operation on/off AND EN pin"
                            ElseIf strByte.Substring(4, 1) = "1" Then
                                lvwDecodeItem(lvwIDX, 1) = "Respond to Operation on/off only"
                            ElseIf strByte.Substring(5, 1) = "1" Then
                                lvwDecodeItem(lvwIDX, 1) = "Respond to EN pin only"
                            End If
                        Case "EN"
                            lvwDecodeItem(lvwIDX, 1) = "High"
                        Case "Shutdown"
                            Dim strByte As String
                            strByte = ""

                            strByte = Int2Bin(DecodeLinear11Value(&H2), 8)

                            If strByte.Substring(7, 1) = "0" Then
                                lvwDecodeItem(lvwIDX, 1) = "Follow Shutdown Time"
                            Else
                                lvwDecodeItem(lvwIDX, 1) = "Shutdown Immediately"
                            End If

                        Case "vboot"
                            ' As in the Vboot restore, codes 254 and 0 show 0 V.
                            Dim intVvalue As Byte = GetBufferValue(Malibu.SVID_VBOOT)
                            If intVvalue = 254 Or intVvalue = 0 Then
                                lvwDecodeItem(lvwIDX, 1) = "0.000 V"
                            Else
                                ' Uses the vidStep last set by RestoreExtendedSettings; e.g. code
                                ' 101 at 0.005 formats as "0.750 V".
                                lvwDecodeItem(lvwIDX, 1) = Format((intVvalue + 49) * vidStep, "0.000") & " V"
                            End If
                        Case "vid"
                            ' Only exactly 0.01 reads as 10 mV; any other vidStep, including one
                            ' never set by a protocol ID, reads as 5 mV.
                            If vidStep = 0.01F Then
                                lvwDecodeItem(lvwIDX, 1) = "10 mV Step"
                            Else
                                lvwDecodeItem(lvwIDX, 1) = "5 mV Step"
                            End If
                        Case "mode"
                            lvwDecodeItem(lvwIDX, 1) = (DeviceInDesign.DeviceMode).ToString
                        Case "svid address"
                            lvwDecodeItem(lvwIDX, 1) = "0x" & Hex(GetBufferValue(Malibu.SVID_LOCAL_ADDRESS)).PadLeft(2, "0")
                        Case "allcall"
                            If GetBufferValue(Malibu.SVID_ALLCALL_ACT) = 3 Then
                                lvwDecodeItem(lvwIDX, 1) = "0x0E & 0x0F"
                            ElseIf GetBufferValue(Malibu.SVID_ALLCALL_ACT) = 2 Then
                                lvwDecodeItem(lvwIDX, 1) = "0x0E"
                            ElseIf GetBufferValue(Malibu.SVID_ALLCALL_ACT) = 1 Then
                                lvwDecodeItem(lvwIDX, 1) = "0x0F"
                            Else
                                lvwDecodeItem(lvwIDX, 1) = "No AllCall Address"
                            End If
                        Case "icc"
                            lvwDecodeItem(lvwIDX, 1) = GetBufferValue(Malibu.SVID_ICC_MAX).ToString & " A"
                        Case "pwr"
                            lvwDecodeItem(lvwIDX, 1) = (GetBufferValue(Malibu.SVID_PWR_IN_MAX) * 2).ToString & " W"
                        Case "temp"
                            lvwDecodeItem(lvwIDX, 1) = (GetBufferValue(Malibu.SVID_TEMP_MAX) + 64).ToString & " °C"
                        Case "delay"
                            ' Each delay count is 0.6667 us, shown with one decimal; e.g. 3 gives
                            ' 2.0001, displayed "2.0 us".
                            lvwDecodeItem(lvwIDX, 1) = Format((GetBufferValue(Malibu.SVID_ALERT_DELAY)) * 0.6667, "0.0") & " us"
                        Case "srf"
                            lvwDecodeItem(lvwIDX, 1) = slewRateFast(GetBufferValue(Malibu.SVID_SLEW_RATE_FAST)).ToString & " mV/s"
                        Case "srs"
                            ' The slow rate is derived from the fast setting: the fast rate times
                            ' the ratio chosen by the slow index.
                            lvwDecodeItem(lvwIDX, 1) = (slewRateFast(GetBufferValue(Malibu.SVID_SLEW_RATE_FAST)) * slewRateSlowRatio(GetBufferValue(Malibu.SVID_SLEW_RATE_SLOW))).ToString & " mV/s"
                        Case Else
                            ' The register words sit in DeviceInDesign.Buffer as hex text, two
                            ' elements per command, starting at 512; e.g. command 0x21 starts at
                            ' 512 + 66 = 578. A "1" in column 3 takes one element. Otherwise two
                            ' are taken, with element +1 going to intByte(0) and the base element
                            ' to intByte(1).
                            If SummaryItem(lvwIDX, 3) = "1" Then
                                bytePointer = 512 + (CByte("&H" & SummaryItem(lvwIDX, 4)) * 2)
                                intByte(0) = CByte("&H" & DeviceInDesign.Buffer(bytePointer))
                            Else
                                bytePointer = 512 + (CByte("&H" & SummaryItem(lvwIDX, 4)) * 2)
                                intByte(0) = CByte("&H" & DeviceInDesign.Buffer(bytePointer + 1))
                                intByte(1) = CByte("&H" & DeviceInDesign.Buffer(bytePointer))
                            End If
                            lvwDecodeItem(lvwIDX, 1) = PMBusDecode(CByte("&H" & SummaryItem(lvwIDX, 4)), intByte)
                    End Select
                End If

            Next
        Catch ex As Exception
            ' An exception stops decoding of all remaining rows, but the warning does not stop the
            ' lists below from being built with what was decoded.
            MessageBox.Show("Some summary items could not be decoded: " & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

        ' Populate Summary Listview 1
        Dim clrBackColor() As Color = {Color.White, Color.LightGray}

        lvwSummary1.Items.Clear()

        ' The first list always shows rows 0–24, so SummaryItem must have at least 25 rows.
        ' Non-heading rows alternate white and light gray by index.
        For lvwIDX = 0 To 24
            Dim lvwSummaryItem As ListViewItem = lvwSummary1.Items.Add(lvwDecodeItem(lvwIDX, 0))
            lvwSummaryItem.SubItems.Add(lvwDecodeItem(lvwIDX, 1))

            If SummaryItem(lvwIDX, 0) = "0" Then
                lvwSummaryItem.SubItems(0).BackColor = Color.YellowGreen
                lvwSummaryItem.SubItems(1).BackColor = Color.YellowGreen
            Else
                lvwSummaryItem.SubItems(0).BackColor = clrBackColor(lvwIDX Mod 2)
                lvwSummaryItem.SubItems(1).BackColor = clrBackColor(lvwIDX Mod 2)
            End If
        Next

        ' Populate Summary Listview 2
        lvwSummary2.Items.Clear()

        ' The second list takes row 25 up to summaryItemLength − 1. Colors keep alternating by
        ' absolute row index, so banding continues from the first list.
        For i = 25 To summaryItemLength - 1
            Dim lvwSummaryItem As ListViewItem = lvwSummary2.Items.Add(lvwDecodeItem(i, 0))
            lvwSummaryItem.SubItems.Add(lvwDecodeItem(i, 1))

            If SummaryItem(i, 0) = "0" Then
                lvwSummaryItem.SubItems(0).BackColor = Color.YellowGreen
                lvwSummaryItem.SubItems(1).BackColor = Color.YellowGreen
            Else
                lvwSummaryItem.SubItems(0).BackColor = clrBackColor(i Mod 2)
                lvwSummaryItem.SubItems(1).BackColor = clrBackColor(i Mod 2)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The button's text acts as the wizard state: Next leads to the summary page, then to one of
    ''' the two write actions.
    ''' </summary>
    Private Sub btnWriteToDevice_Click(sender As Object, e As EventArgs) Handles btnWriteToDevice.Click
        Select Case btnWriteToDevice.Text
            Case "Next"
                ' A "Extended Settings" label means the user is still on the basic page, so basic
                ' settings are saved; otherwise the extended page is saved.
                If btnSettingOptions.Text = "Extended Settings" Then
                    SaveBasicSettings()
                    currentSettings = SettingMode.Basic
                Else
                    SaveExtendedSettings()
                    currentSettings = SettingMode.Extended
                End If

                With Me
                    .btnSettingOptions.Text = "Back"
                    .btnSettingOptions.Visible = True
                    .btnSaveDeviceFile.Visible = True
                    .tabDesignWizard.SelectedIndex = 2
                    .Size = summaryFormSize
                    .sptDesignWizard.Size = summarySplitterSize
                    .sptDesignWizard.SplitterDistance = summarySplitDistance
                    .tabDesignWizard.Size = summaryTabSize
                    ' Writing to hardware is offered only in online mode when the device's I2C
                    ' check passed or ForceI2cPMBusOk is set; otherwise the design is only copied
                    ' into the GUI.
                    If (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK Or ForceI2cPMBusOk) And OnLineMode Then
                        btnWriteToDevice.Text = "Write to Device"
                    Else
                        btnWriteToDevice.Text = "Write to GUI"
                    End If
                    ' Called after the save so the summary reflects the settings just stored in
                    ' DeviceInDesign.
                    .UpdateSummary()
                End With
            Case "Write to GUI"
                ' Replaces the board's selected device with DeviceInDesign; the form stays open.
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex) = DeviceInDesign
                Exit Sub
            Case "Write to Device"
                WriteToDevice()
        End Select
    End Sub

    Private Sub btnCancelAndExit_Click(sender As Object, e As EventArgs) Handles btnCancelAndExit.Click
        ' Closes the form; this handler itself copies nothing back into Board.
        Close()
    End Sub
End Class
