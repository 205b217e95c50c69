' Loads the wizard's extended-settings controls from the device buffer, builds the two-list
' summary page, and runs the footer button through its Next, Write to GUI and Write to Device
' states. RestoreExtendedSettings reads raw fields through GetBufferValue and numeric settings
' through DecodeLinear11Value or DecodeLinear16Value, then selects combo entries by matching item
' text or value. UpdateSummary walks the SummaryItem table, fills lvwDecodeItem with a name and a
' value per row, and draws those rows into lvwSummary1 and lvwSummary2. btnWriteToDevice_Click
' saves the visible settings page, switches to the summary tab, relabels itself according to the
' connection state and calls UpdateSummary. A later click either stores DeviceInDesign in the
' global board or calls WriteToDevice.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class TDA38740Wizard
    Inherits System.Windows.Forms.Form

    Private WithEvents btnSaveConfig As Button

    ''' <summary>
    ''' CleanUpExtendedSettings runs before any control is set. Each matching loop below exits on
    ''' the first hit and leaves SelectedIndex as it was when no item matches.
    ''' </summary>
    Private Sub RestoreExtendedSettings()
        'update the "More Settings" tab contents based on the buffer values
        Dim lowBoundary() As Single = {10, 15, 20, 25, 30, 35, 40, 45, 50, 55, 60, 65, 70, 80, 85, 90}

        'Assuming in design mode
        '1.1 General Settings
        CleanUpExtendedSettings()

        ' The mode is set before the addresses are read, so everything below is loaded as a
        ' PMBus-mode device.
        DeviceInDesign.DeviceMode = "PMBus"
        'device mode is always set to PMBus if changing from basic to extended settings
        nudExtI2CAddress.Value = GetBufferValue(Malibu.I2C_DEVICE_ADDR)
        nudExtPMBusAddress.Value = GetBufferValue(Malibu.PMB_DEVICE_ADDR)
        ' The checkbox shows the inverse of the disable flag, so a stored 1 leaves the offset box
        ' unchecked.
        chkExtUseExtAddressOffset.Checked = Not Int2Bln(GetBufferValue(Malibu.I2C_DISABLE_ADDR_OFFSET))
        txtExtAddrOffset.Text = Hex(DeviceInDesign.I2CAddressOffset).PadLeft(2, "0")
        ' The shown address is the base plus the offset, which is parsed back from the hex text
        ' box. Example: a base of 0x40 and offset text "02" give the label "42".
        lblExtActualI2CAddr.Text = Hex(nudExtI2CAddress.Value + CInt("&H" & txtExtAddrOffset.Text)).PadLeft(2, "0")
        lblExtActualPMBusAddr.Text = Hex(nudExtPMBusAddress.Value + CInt("&H" & txtExtAddrOffset.Text)).PadLeft(2, "0")

        '1.2 Power Stage Setting
        nudExtTonRise.Value = CType(DecodeLinear11Value(97), Decimal)

        ' A stored 0 means the pin sets Fsw: the pin value is looked up in pinTONFsw and matched
        ' to the item text. Otherwise the decoded register value is compared with each item.
        If GetBufferValue(Malibu.TON_OVERRIDE_PIN) = 0 Then
            For j = 0 To cboExtFsw.Items.Count - 1
                If cboExtFsw.Items(j).ToString = pinTONFsw(GetBufferValue(Malibu.TON_PIN_VALUE)) Then
                    cboExtFsw.SelectedIndex = j
                    Exit For
                End If
            Next
        Else
            ' Assigning the decoded Single to an Integer rounds it to a whole number before the
            ' comparison.
            Dim tempFsw As Integer = DecodeLinear11Value(51)

            For j = 0 To cboExtFsw.Items.Count - 1
                If tempFsw = cboExtFsw.Items(j) Then
                    cboExtFsw.SelectedIndex = j
                    Exit For
                End If
            Next
        End If

        '1.3 Start up Condition
        Dim StartupBin As String = ""
        ' Positions are counted from the left of the 8-character string. Position 3 = "0" means
        ' start when power is present, whatever positions 4 and 5 hold. Example: "00011100" has 3,
        ' 4 and 5 all set, so it gives index 3. If position 3 is set but 4 and 5 are both clear,
        ' no branch runs.
        StartupBin = Int2Bin(DecodeLinear11Value(2), 8)
        If StartupBin.Substring(3, 1) = "0" Then
            cboExtStartupCondition.SelectedIndex = 0 'start when power present
        ElseIf StartupBin.Substring(4, 1) = "1" And StartupBin.Substring(5, 1) = "1" Then
            cboExtStartupCondition.SelectedIndex = 3 'Respond to Operation on/off AND EN pin
        ElseIf StartupBin.Substring(4, 1) = "1" Then
            cboExtStartupCondition.SelectedIndex = 1 ' Respond to Operation on/off only
        ElseIf StartupBin.Substring(5, 1) = "1" Then
            cboExtStartupCondition.SelectedIndex = 2 ' Respond to EN pin only
        End If
        ' Position 7 alone picks the EN pin polarity.
        If StartupBin.Substring(7, 1) = "0" Then
            cboExtENPinBehavior.SelectedIndex = 0 'Active High
        Else
            cboExtENPinBehavior.SelectedIndex = 1 'Active Low
        End If
        ' Only these seven decoded values select an entry. Any other value leaves the combo
        ' unchanged.
        Select Case DecodeLinear11Value(1)
            Case 0
                cboExtOperation.SelectedIndex = 0 'Output disabled
            Case 64
                cboExtOperation.SelectedIndex = 1 'Output on in the "OFF" state
            Case 128
                cboExtOperation.SelectedIndex = 2 'Output on and disabled
            Case 148
                cboExtOperation.SelectedIndex = 3 'Margin High Voltage Soft Stop
            Case 152
                cboExtOperation.SelectedIndex = 4 'Margin High Voltage Fast Stop
            Case 164
                cboExtOperation.SelectedIndex = 5 'Margin Low Voltage Soft Stop
            Case 168
                cboExtOperation.SelectedIndex = 6 'Margin Low Voltage Fast Stop
        End Select

        '1.4 PMBus Setting
        Dim voutScaleLoop As Single
        voutScaleLoop = DecodeLinear11Value(41)
        For i = 0 To cboExtVoutScaleLoop.Items.Count - 1
            ' Items are compared as Single, so text formatting such as trailing zeros does not
            ' stop a match.
            If CSng(cboExtVoutScaleLoop.Items(i)) = voutScaleLoop Then
                cboExtVoutScaleLoop.SelectedIndex = i
                Exit For
            End If
        Next

        ' Runs after the scale-loop selection and before the voltage controls below are loaded.
        UpdateControlResolution()

        ' Same pin-or-register choice as Fsw. The pin path matches the text from pinVBTVboot.
        If GetBufferValue(Malibu.VBOOT_OVERRIDE_PIN) = 0 Then
            For j = 0 To cboExtVboot.Items.Count - 1
                If cboExtVboot.Items(j).ToString = pinVBTVboot(GetBufferValue(Malibu.VBOOT_PIN_VALUE)) Then
                    cboExtVboot.SelectedIndex = j
                    Exit For
                End If
            Next
        Else
            Dim vBoot As Single = DecodeLinear16Value(33)
            For j = 0 To cboExtVboot.Items.Count - 1
                ' The decoded voltage is rounded to two decimals before the compare, so a value
                ' such as 0.8999 still matches an item of 0.90.
                If CSng(Math.Round(vBoot, 2)) = CSng(cboExtVboot.Items(j)) Then
                    cboExtVboot.SelectedIndex = j
                    Exit For
                End If
            Next
        End If

        ' NumericUpDown.Value throws ArgumentOutOfRangeException when given a value outside the
        ' control's Minimum..Maximum, so each decoded value must fit its control's range.
        nudExtVoutMax.Value = CDec(DecodeLinear16Value(36))
        nudExtMarginHigh.Value = CDec(DecodeLinear16Value(37))
        nudExtMarginLow.Value = CDec(DecodeLinear16Value(38))
        nudExtTransitionRate.Value = CDec(DecodeLinear11Value(39))

        '1.5 Fault & Warning Handling
        Dim OVFault As String
        ' The tests run in this order: ignore on the first two characters, shutdown on the first
        ' five, then retry on the first two. In the retry case, positions 2–4 and 5–7 are each
        ' read through Bin2Int and used directly as the retry-count and delay indexes. A value
        ' that matches none of the three tests leaves all three combos unchanged.
        OVFault = Int2Bin(DecodeLinear11Value(64), 8)
        If OVFault.Substring(0, 2) = strIgnore Then
            cboExtOVFaultResponse.SelectedIndex = 0
        ElseIf OVFault.Substring(0, 5) = strShutdown Then
            cboExtOVFaultResponse.SelectedIndex = 1
        ElseIf OVFault.Substring(0, 2) = strRetry Then
            cboExtOVFaultResponse.SelectedIndex = 2
            cboExtOVFaultResponseRetry.SelectedIndex = Bin2Int(OVFault.Substring(2, 3), False)
            cboExtOVFaultResponseDelay.SelectedIndex = Bin2Int(OVFault.Substring(5, 3), False)
        End If

        Dim UVFault As String
        ' The UV response has the same bit layout and combo order as the OV response above.
        UVFault = Int2Bin(DecodeLinear11Value(68), 8)
        If UVFault.Substring(0, 2) = strIgnore Then
            cboExtUVFaultResponse.SelectedIndex = 0
        ElseIf UVFault.Substring(0, 5) = strShutdown Then
            cboExtUVFaultResponse.SelectedIndex = 1
        ElseIf UVFault.Substring(0, 2) = strRetry Then
            cboExtUVFaultResponse.SelectedIndex = 2
            cboExtUVFaultResponseRetry.SelectedIndex = Bin2Int(UVFault.Substring(2, 3), False)
            cboExtUVFaultResponseDelay.SelectedIndex = Bin2Int(UVFault.Substring(5, 3), False)
        End If

        nudExtOTWarnLimit.Value = CDec(DecodeLinear11Value(81))
        nudExtOTFaultLimit.Value = CDec(DecodeLinear11Value(79))
        ' Only 0, 128 and 192 are mapped, to indexes 0, 1 and 2.
        Select Case DecodeLinear11Value(80)
            Case 0
                cboExtOTFaultResponse.SelectedIndex = 0
            Case 128
                cboExtOTFaultResponse.SelectedIndex = 1
            Case 192
                cboExtOTFaultResponse.SelectedIndex = 2
        End Select

        ' A stored 0 takes the threshold from the pin through pinILIMAOCP. Otherwise the register
        ' selector is used as the index directly, and every value above 5 maps to the last entry,
        ' index 6.
        If GetBufferValue(Malibu.ILIM_AOCP_OVERRIDE_PIN) = 0 Then 'From Pins
            For j = 0 To cboExtAOCP.Items.Count - 1
                If cboExtAOCP.Items(j).ToString = pinILIMAOCP(GetBufferValue(Malibu.ILIM_PIN_VALUE)) Then
                    cboExtAOCP.SelectedIndex = j
                    Exit For
                End If
            Next
        Else
            Dim ocProtThres As Integer = GetBufferValue(Malibu.AOCP_THRESH_SEL)

            If ocProtThres > 5 Then
                cboExtAOCP.SelectedIndex = 6
            Else
                cboExtAOCP.SelectedIndex = ocProtThres
            End If
        End If

        ' In pin mode, the combo is indexed directly by the same ILIM pin value used above, and
        ' the numeric box is hidden. In register mode, the decoded limit goes into the numeric box
        ' and the combo is hidden.
        If GetBufferValue(Malibu.ILIM_DOCP_OVERRIDE_PIN) = 0 Then
            cboExtDOCP.SelectedIndex = GetBufferValue(Malibu.ILIM_PIN_VALUE)
            cboExtDOCP.Visible = True
            nudExtDOCP.Visible = False
        Else
            nudExtDOCP.Value = CDec(DecodeLinear11Value(70))
            nudExtDOCP.Visible = True
            cboExtDOCP.Visible = False
        End If

        Dim OCFaultResp As String
        ' The OC list has no ignore entry, so shutdown is index 0 and retry is index 1. The retry
        ' and delay fields use the same positions as OV and UV.
        OCFaultResp = Int2Bin(DecodeLinear11Value(71), 8)
        If OCFaultResp.Substring(0, 5) = strShutdown Then
            cboExtOCFaultResponse.SelectedIndex = 0
        ElseIf OCFaultResp.Substring(0, 2) = strRetry Then
            cboExtOCFaultResponse.SelectedIndex = 1
            cboExtOCFaultResponseRetry.SelectedIndex = Bin2Int(OCFaultResp.Substring(2, 3), False)
            cboExtOCFaultResponseDelay.SelectedIndex = Bin2Int(OCFaultResp.Substring(5, 3), False)
        End If

    End Sub

    ''' <summary>
    ''' SummaryItem columns, as used here: 0 is a flag ("0" = hidden), 1 is the display name, 2 is
    ''' the key that picks the decoding, 3 is "1" for single-byte values, and 4 is a hex code.
    ''' Hidden rows are still listed, with a blank value.
    ''' </summary>
    Private Sub UpdateSummary()
        ' updates value shown on Summary
        Array.Clear(lvwDecodeItem, 0, lvwDecodeItem.Length)

        Dim i As Integer = 0
        Dim index As Integer
        Dim tempBuffer(1) As Byte

        ' One Try covers the whole loop. An exception stops the filling at that row, later rows
        ' stay cleared, a warning is shown, and both lists are still drawn below.
        Try
            For i = 0 To SummaryItem.GetUpperBound(0)
                ' item name 
                lvwDecodeItem(i, 0) = SummaryItem(i, 1)

                'If the item is hidden
                If SummaryItem(i, 0) = "0" Then
                    lvwDecodeItem(i, 1) = ""
                Else
                    'item values
                    Select Case SummaryItem(i, 2)
                        Case "PMBus"
                            ' Both addresses are shown with the device's address offset added, as
                            ' hex padded to two digits.
                            lvwDecodeItem(i, 1) = "0x" & Hex(GetBufferValue(Malibu.PMB_DEVICE_ADDR) + DeviceInDesign.I2CAddressOffset).ToString.PadLeft(2, "0")
                        Case "I2C"
                            lvwDecodeItem(i, 1) = "0x" & Hex(GetBufferValue(Malibu.I2C_DEVICE_ADDR) + DeviceInDesign.I2CAddressOffset).ToString.PadLeft(2, "0")
                        Case "FCCM"
                            ' Uses the same pin-or-register rule as Fsw in
                            ' RestoreExtendedSettings: 1 reads the FCCM_MODE field, and 0 maps the
                            ' TON pin value through pinTONMode.
                            If GetBufferValue(Malibu.TON_OVERRIDE_PIN) = 1 Then '1: using register
                                If GetBufferValue(Malibu.FCCM_MODE) = 0 Then
                                    lvwDecodeItem(i, 1) = "Automatic PowerSave at Light Load"
                                Else
                                    lvwDecodeItem(i, 1) = "Forced Continuous Conduction Mode"
                                End If
                            Else '0: use pin
                                If pinTONMode(GetBufferValue(Malibu.TON_PIN_VALUE)) = 0 Then
                                    lvwDecodeItem(i, 1) = "Automatic PowerSave at Light Load"
                                Else
                                    lvwDecodeItem(i, 1) = "Forced Continuous Conduction Mode"
                                End If
                            End If
                        Case "Vin"
                            lvwDecodeItem(i, 1) = DeviceInDesign.LoopNumber(0).nudVin.ToString & " V"

                        Case "Fsw"
                            lvwDecodeItem(i, 1) = DeviceInDesign.LoopNumber(0).SwitchFrequency & " KHz"
                        Case "Startup"
                            Dim StartupBin As String = ""
                            StartupBin = Int2Bin(DecodeLinear11Value(2), 8)
                            If StartupBin.Substring(3, 1) = "0" Then
                                lvwDecodeItem(i, 1) = "Start when Power present"
                            ElseIf StartupBin.Substring(4, 1) = "1" And StartupBin.Substring(5, 1) = "1" Then
                                lvwDecodeItem(i, 1) = "Respond to Operation on/off AND EN pin"
                            ElseIf StartupBin.Substring(4, 1) = "1" Then
                                lvwDecodeItem(i, 1) = "Respond to Operation on/off only"
                            ElseIf StartupBin.Substring(5, 1) = "1" Then
                                lvwDecodeItem(i, 1) = "Respond to EN pin only"
                            End If
                        Case "EN"
                            lvwDecodeItem(i, 1) = "High"
                        Case "Shutdown"
                            Dim StartupBin As String
                            StartupBin = Int2Bin(DecodeLinear11Value(2), 8)
                            If StartupBin.Substring(7, 1) = "0" Then
                                lvwDecodeItem(i, 1) = "Follow Shutdown Time"
                            Else
                                lvwDecodeItem(i, 1) = "Shutdown Immediately"
                            End If
                        Case "vboot"
                            If DeviceInDesign.DeviceMode = "SVID" Then
                                Dim vBoot As Byte = GetBufferValue(Malibu.SVID_VBOOT)
                                ' &HFE is shown as 0 V. Any other code is offset by 0x31 and
                                ' scaled by vidStep. Example: a code of 0x69 with a 5 mV step
                                ' gives (105 + 49) × 0.005 = 0.770 V.
                                If vBoot = &HFE Then
                                    lvwDecodeItem(i, 1) = "0.000 V"
                                Else
                                    lvwDecodeItem(i, 1) = Format((vBoot + &H31) * vidStep, "0.000") & " V"
                                End If
                            Else
                                Dim vBoot As Single = DecodeLinear16Value(33)
                                lvwDecodeItem(i, 1) = Format(vBoot, "0.000") & " V"
                            End If
                        Case "vid"
                            ' Only an exact 0.01F counts as the 10 mV step. Every other vidStep is
                            ' reported as 5 mV.
                            If vidStep = 0.01F Then
                                lvwDecodeItem(i, 1) = "10 mV Step"
                            Else
                                lvwDecodeItem(i, 1) = "5 mV Step"
                            End If

                        Case "mode"
                            lvwDecodeItem(i, 1) = DeviceInDesign.DeviceMode.ToString
                        Case "svid address"
                            lvwDecodeItem(i, 1) = "0x" & Hex(GetBufferValue(Malibu.SVID_LOCAL_ADDRESS)).PadLeft(2, "0"c)

                        Case "allcall"
                            ' Value 3 enables both all-call addresses, 2 enables only 0x0E, 1
                            ' enables only 0x0F, and anything else enables none.
                            If GetBufferValue(Malibu.SVID_ALLCALL_ACT) = 3 Then
                                lvwDecodeItem(i, 1) = "0x0E & 0x0F"
                            ElseIf GetBufferValue(Malibu.SVID_ALLCALL_ACT) = 2 Then
                                lvwDecodeItem(i, 1) = "0x0E"
                            ElseIf GetBufferValue(Malibu.SVID_ALLCALL_ACT) = 1 Then
                                lvwDecodeItem(i, 1) = "0x0F"
                            Else
                                lvwDecodeItem(i, 1) = "No AllCall Address"
                            End If

                        Case "icc"
                            lvwDecodeItem(i, 1) = GetBufferValue(Malibu.SVID_ICC_MAX).ToString & " A"
                        Case "pwr"
                            ' The raw fields are scaled for display. Power is raw × 2 W.
                            ' Temperature is raw + 64 °C, so 30 shows 94 °C. The alert delay is
                            ' raw × 0.6667 µs, so 3 shows 2.0 us.
                            lvwDecodeItem(i, 1) = (GetBufferValue(Malibu.SVID_PWR_IN_MAX) * 2).ToString & " W"
                        Case "temp"
                            lvwDecodeItem(i, 1) = (GetBufferValue(Malibu.SVID_TEMP_MAX) + 64).ToString & " °C"
                        Case "delay"
                            lvwDecodeItem(i, 1) = Format(GetBufferValue(Malibu.SVID_ALERT_DELAY) * 0.6667, "0.0") & " us"
                        Case "srf"
                            lvwDecodeItem(i, 1) = slewRateFast(GetBufferValue(Malibu.SVID_SLEW_RATE_FAST)).ToString & " mV/s"
                        Case "srs"
                            ' The slow slew rate is the fast rate multiplied by the ratio looked
                            ' up from the slow-rate field.
                            lvwDecodeItem(i, 1) = (slewRateFast(GetBufferValue(Malibu.SVID_SLEW_RATE_FAST)) * slewRateSlowRatio(GetBufferValue(Malibu.SVID_SLEW_RATE_SLOW))).ToString & " mV/s"
                        Case Else
                            ' Each buffer entry holds one byte as a hex string. A code's data
                            ' starts at 512 + code × 2; for example, code "21" gives 512 + 33 × 2
                            ' = 578. Single-byte items take only that entry.
                            If SummaryItem(i, 3) = "1" Then
                                index = 512 + CByte("&H" & SummaryItem(i, 4)) * 2
                                tempBuffer(0) = CByte("&H" & DeviceInDesign.Buffer(index))
                            Else
                                ' For two-byte items, the entry after the start goes into
                                ' tempBuffer(0) and the start entry into tempBuffer(1). With index
                                ' 578, Buffer(579) becomes byte 0 and Buffer(578) becomes byte 1.
                                index = 512 + CByte("&H" & SummaryItem(i, 4)) * 2
                                tempBuffer(0) = CByte("&H" & DeviceInDesign.Buffer(index + 1))
                                tempBuffer(1) = CByte("&H" & DeviceInDesign.Buffer(index))
                            End If
                            lvwDecodeItem(i, 1) = PMBusDecode(CByte("&H" & SummaryItem(i, 4)), tempBuffer)
                    End Select

                End If
            Next
        Catch ex As Exception
            MessageBox.Show("Some summary items could not be decoded: " & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

        ' display on page 
        Dim cornsilk As System.Drawing.Color = System.Drawing.Color.White
        Dim wheat As System.Drawing.Color = System.Drawing.Color.LightGray
        Dim color() As System.Drawing.Color = {cornsilk, wheat}


        '-- first side --
        lvwSummary1.Items.Clear()
        Dim lvi As ListViewItem
        ' Rows 0–24 go to the first list and the rest go to the second list. Shading alternates on
        ' the row number i, so the pattern carries on across both lists. Hidden rows are
        ' highlighted YellowGreen instead.
        For i = 0 To 24
            lvi = lvwSummary1.Items.Add(lvwDecodeItem(i, 0))
            lvi.SubItems.Add(lvwDecodeItem(i, 1))
            If SummaryItem(i, 0) = "0" Then
                lvi.SubItems(0).BackColor = System.Drawing.Color.YellowGreen
                lvi.SubItems(1).BackColor = System.Drawing.Color.YellowGreen
            Else
                lvi.SubItems(0).BackColor = color(i Mod 2)
                lvi.SubItems(1).BackColor = color(i Mod 2)
            End If
        Next

        '-- second side --
        lvwSummary2.Items.Clear()
        For i = 25 To summaryItemLength - 1
            lvi = lvwSummary2.Items.Add(lvwDecodeItem(i, 0))
            lvi.SubItems.Add(lvwDecodeItem(i, 1))
            If SummaryItem(i, 0) = "0" Then
                lvi.SubItems(0).BackColor = System.Drawing.Color.YellowGreen
                lvi.SubItems(1).BackColor = System.Drawing.Color.YellowGreen
            Else
                lvi.SubItems(0).BackColor = color(i Mod 2)
                lvi.SubItems(1).BackColor = color(i Mod 2)
            End If
        Next

    End Sub

    ''' <summary>
    ''' The button's text acts as its state, and each label triggers a different action.
    ''' </summary>
    Private Sub btnWriteToDevice_Click(sender As Object, e As EventArgs) Handles btnWriteToDevice.Click
        Dim str As String = btnWriteToDevice.Text
        Select Case str
            Case "Next"
                ' update Driver
                If btnSettingOptions.Text = "Extended Settings" Then
                    SaveBasicSettings()
                    currentSettings = 0
                Else
                    SaveExtendedSettings()
                    currentSettings = 1
                End If

                ' to summary page
                btnSettingOptions.Text = "Back"
                btnSettingOptions.Visible = True
                btnSaveDeviceFile.Visible = True
                tabDesignWizard.SelectedIndex = 2

                Me.Size = summaryFormSize
                sptDesignWizard.Size = summarySplitterSize
                sptDesignWizard.SplitterDistance = summarySplitDistance
                tabDesignWizard.Size = summaryTabSize

                ' Writing to hardware is offered only in online mode, and only when the selected
                ' device reports I2C OK or the USB module forces the PMBus check. Otherwise the
                ' button only updates the GUI model.
                If (GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).i2cOK Or UsbCommandModule.ForceI2cPMBusOk) And GlobalVariables.OnLineMode Then
                    btnWriteToDevice.Text = "Write to Device"
                Else
                    btnWriteToDevice.Text = "Write to GUI"
                End If

                ' Runs after the save step, so the summary reflects the buffer just saved.
                UpdateSummary()

            Case "Write to GUI"
                ' Places DeviceInDesign into the selected group's selected device slot in the
                ' global board.
                GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex) = DeviceInDesign

            Case "Write to Device"
                WriteToDevice()

        End Select

    End Sub

    ''' <summary>
    ''' Closes the form with no save step of its own.
    ''' </summary>
    Private Sub btnCancelAndExit_Click(sender As Object, e As EventArgs) Handles btnCancelAndExit.Click
        Me.Close()
    End Sub

End Class
