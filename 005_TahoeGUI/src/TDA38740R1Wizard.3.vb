' Loads the wizard's extended-settings controls from decoded register values, builds a two-list
' summary of the configured device, and runs the bottom button through its Next, Write to GUI and
' Write to Device states. Values are read through GetBufferValue, DecodeLinear11Value and
' DecodeLinear16Value. Generic summary rows are read straight from DeviceInDesign.Buffer. Next
' first calls SaveBasicSettings or SaveExtendedSettings, then switches to the summary tab and
' calls UpdateSummary, so the summary is built after the save. The button's text acts as the state
' that picks what a click does next.
Partial Public Class TDA38740R1Wizard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' CleanUpExtendedSettings runs first, then each control is filled from its register. For the
    ''' pin-strapped items (Fsw, Vboot, AOCP) a pin lookup table is used when the override field is
    ''' 0, and the decoded register is used otherwise. Drop-downs are matched by item text or
    ''' numeric value. If no item matches, that control's selection is left as it was.
    ''' </summary>
    Private Sub RestoreExtendedSettings()

        ' All float path arrays need to have the same number of elements as table in UpdateControlResolution() 
        Dim slewRateSlowAddr() As Single = {10, 15, 20, 25, 30, 35, 40, 45, 50, 55, 60, 65, 70, 80, 85, 90}

        ' This part is devoted to extended settings
        CleanUpExtendedSettings()

        ' DeviceMode is forced to PMBus here whatever it was before, so UpdateSummary's vboot row
        ' later takes the Linear16 branch rather than the SVID one.
        DeviceInDesign.DeviceMode = "PMBus"
        ' I2C and PMBus device address
        nudExtI2CAddress.Value = GetBufferValue(MalibuR1RegisterModule.MalibuR1.I2C_DEVICE_ADDR)
        nudExtPMBusAddress.Value = GetBufferValue(MalibuR1RegisterModule.MalibuR1.PMB_DEVICE_ADDR)

        ' I2C address offset
        chkExtUseExtAddressOffset.Checked = Not Int2Bln(GetBufferValue(MalibuR1RegisterModule.MalibuR1.I2C_DISABLE_ADDR_OFFSET))
        ' The offset is shown as two hex digits, so an offset of 5 displays as "05". It must be
        ' written before the next two lines, which parse it back from this text box.
        txtExtAddrOffset.Text = Hex(DeviceInDesign.I2CAddressOffset).PadLeft(2, "0")
        ' The actual address is the base address plus the offset text read as hex. For example,
        ' base 0x40 with offset "05" shows "45".
        lblExtActualI2CAddr.Text = Hex(nudExtI2CAddress.Value + CInt("&H" + txtExtAddrOffset.Text)).PadLeft(2, "0")
        lblExtActualPMBusAddr.Text = Hex(nudExtPMBusAddress.Value + CInt("&H" + txtExtAddrOffset.Text)).PadLeft(2, "0")

        ' Slew Rate fast
        nudExtTonRise.Value = DecodeLinear11Value(&H61)

        ' Fsw
        Dim i, j As Integer
        ' With override 0, TON_PIN_VALUE indexes pinTONFsw and the resulting string is compared
        ' with each item's text. Otherwise the decoded register value is compared with each item
        ' as a number.
        If GetBufferValue(MalibuR1RegisterModule.MalibuR1.TON_OVERRIDE_PIN) = 0 Then
            For i = 0 To cboExtFsw.Items.Count - 1
                If cboExtFsw.Items(i).ToString = pinTONFsw(GetBufferValue(MalibuR1RegisterModule.MalibuR1.TON_PIN_VALUE)) Then
                    cboExtFsw.SelectedIndex = i
                    Exit For
                End If
            Next
        Else
            ' Storing the decoded value in the Integer i rounds away any fraction before it is
            ' compared with the list items.
            i = DecodeLinear11Value(&H33)
            For j = 0 To cboExtFsw.Items.Count - 1
                If i = cboExtFsw.Items(j) Then
                    cboExtFsw.SelectedIndex = j
                    Exit For
                End If
            Next
        End If

        ' Startup Control and EN Pin
        Dim strStartupControl As String = ""
        ' The decoded value becomes an 8-character binary string, and single character positions
        ' are tested as flags.
        strStartupControl = Int2Bin(DecodeLinear11Value(2), 8)
        ' Order matters here. Position 3 being "0" wins over everything else. Positions 4 and 5
        ' both set are tested before either one alone, or the combined case would be caught by a
        ' single-flag branch. If position 3 is "1" while 4 and 5 are both "0", no branch matches
        ' and the selection is unchanged.
        If strStartupControl.Substring(3, 1) = "0" Then
            cboExtStartupCondition.SelectedIndex = 0
        ElseIf strStartupControl.Substring(4, 1) = "1" And strStartupControl.Substring(5, 1) = "1" Then
            cboExtStartupCondition.SelectedIndex = 3
        ElseIf strStartupControl.Substring(4, 1) = "1" Then
            cboExtStartupCondition.SelectedIndex = 1
        ElseIf strStartupControl.Substring(5, 1) = "1" Then
            cboExtStartupCondition.SelectedIndex = 2
        End If
        ' Only character 7 decides the EN pin behavior: "0" gives item 0 and anything else gives
        ' item 1.
        If strStartupControl.Substring(7, 1) = "0" Then
            cboExtENPinBehavior.SelectedIndex = 0
        Else
            cboExtENPinBehavior.SelectedIndex = 1
        End If

        ' Operation Coefficient
        Select Case DecodeLinear11Value(&H1)
            ' Select Case on the decoded Single compares exactly. Only these seven values map to
            ' items 0–6, and any other value leaves cboExtOperation untouched.
            Case 0.0
                cboExtOperation.SelectedIndex = 0
            Case 64.0
                cboExtOperation.SelectedIndex = 1
            Case 128.0
                cboExtOperation.SelectedIndex = 2
            Case 148.0
                cboExtOperation.SelectedIndex = 3
            Case 152.0
                cboExtOperation.SelectedIndex = 4
            Case 164.0
                cboExtOperation.SelectedIndex = 5
            Case 168.0
                cboExtOperation.SelectedIndex = 6
        End Select

        ' Output Voltage Scale Loop: It is no longer read-only
        Dim k, l As Integer
        Dim s1 As Single
        ' Each item is converted to Single and compared exactly with s1, so an item must parse to
        ' exactly the decoded value to be selected.
        s1 = DecodeLinear11Value(&H29)
        For k = 0 To cboExtVoutScaleLoop.Items.Count - 1
            If CSng(cboExtVoutScaleLoop.Items(k)) = s1 Then
                cboExtVoutScaleLoop.SelectedIndex = k
                Exit For
            End If
        Next
        ' update szie after the selection changes
        ' Potentially affects some other drop-down boxes 
        UpdateControlResolution()

        ' Vboot
        Dim m As Integer
        Dim t1 As Single
        ' This uses the same scheme as Fsw. Override 0 looks up pinVBTVboot by VBOOT_PIN_VALUE and
        ' matches on text. Otherwise the Linear16 value is matched numerically.
        If GetBufferValue(MalibuR1RegisterModule.MalibuR1.VBOOT_OVERRIDE_PIN) = 0 Then
            For m = 0 To cboExtVboot.Items.Count - 1
                If cboExtVboot.Items(m).ToString = pinVBTVboot(GetBufferValue(MalibuR1RegisterModule.MalibuR1.VBOOT_PIN_VALUE)) Then
                    cboExtVboot.SelectedIndex = m
                    Exit For
                End If
            Next
        Else
            ' The decoded voltage is rounded to two decimals before comparing, so 0.8999 matches
            ' an item reading "0.9". The loop reuses l, declared earlier beside k.
            t1 = DecodeLinear16Value(&H21)
            For l = 0 To cboExtVboot.Items.Count - 1
                If CSng(Math.Round(t1, 2)) = CSng(cboExtVboot.Items(l)) Then
                    cboExtVboot.SelectedIndex = l
                    Exit For
                End If
            Next
        End If

        ' Vout Max
        nudExtVoutMax.Value = DecodeLinear16Value(&H24)
        ' Margin_High
        nudExtMarginHigh.Value = DecodeLinear16Value(&H25)
        ' Margin_Low
        nudExtMarginLow.Value = DecodeLinear16Value(&H26)
        ' Transition rate
        nudExtTransitionRate.Value = DecodeLinear11Value(&H27)

        ' OVFaultResponse
        Dim strOverVoltageFR As String = Int2Bin(DecodeLinear11Value(&H40), 8)
        ' The first two characters select the mode. strIgnore is tested first, then the
        ' five-character strShutdown prefix, then strRetry. For retry, characters 2–4 and 5–7 are
        ' read as unsigned 3-bit indexes (0–7); "101" selects retry item 5. A pattern that matches
        ' none of these leaves all three lists unchanged.
        If strOverVoltageFR.Substring(0, 2) = strIgnore Then
            cboExtOVFaultResponse.SelectedIndex = 0
        ElseIf strOverVoltageFR.Substring(0, 5) = strShutdown Then
            cboExtOVFaultResponse.SelectedIndex = 1
        ElseIf strOverVoltageFR.Substring(0, 2) = strRetry Then
            cboExtOVFaultResponse.SelectedIndex = 2
            cboExtOVFaultResponseRetry.SelectedIndex = Bin2Int(strOverVoltageFR.Substring(2, 3), False)
            cboExtOVFaultResponseDelay.SelectedIndex = Bin2Int(strOverVoltageFR.Substring(5, 3), False)
        End If

        ' UVFaultresponse
        Dim strUnderVoltageFR As String = Int2Bin(DecodeLinear11Value(&H44), 8)
        ' The under-voltage byte uses the same character layout and test order as the over-voltage
        ' byte above.
        If strUnderVoltageFR.Substring(0, 2) = strIgnore Then
            cboExtUVFaultResponse.SelectedIndex = 0
        ElseIf strUnderVoltageFR.Substring(0, 5) = strShutdown Then
            cboExtUVFaultResponse.SelectedIndex = 1
        ElseIf strUnderVoltageFR.Substring(0, 2) = strRetry Then
            cboExtUVFaultResponse.SelectedIndex = 2
            cboExtUVFaultResponseRetry.SelectedIndex = Bin2Int(strUnderVoltageFR.Substring(2, 3), False)
            cboExtUVFaultResponseDelay.SelectedIndex = Bin2Int(strUnderVoltageFR.Substring(5, 3), False)
        End If

        ' open temperature limit and warning limit
        nudExtOTWarnLimit.Value = DecodeLinear11Value(&H51)
        nudExtOTFaultLimit.Value = DecodeLinear11Value(&H4F)

        ' OTFaultResponse
        Dim s2 As Single = DecodeLinear11Value(&H50)
        ' Only 0, 128 and 192 are recognised, as exact matches. Any other decoded value leaves
        ' cboExtOTFaultResponse as it was.
        Select Case s2
            Case 0.0
                cboExtOTFaultResponse.SelectedIndex = 0
            Case 128.0
                cboExtOTFaultResponse.SelectedIndex = 1
            Case 192.0
                cboExtOTFaultResponse.SelectedIndex = 2
        End Select

        ' AOCP
        Dim n As Integer
        ' In pin mode, ILIM_PIN_VALUE indexes pinILIMAOCP and the result is matched on text. In
        ' override mode, AOCP_THRESH_SEL is used directly as the index, and any value above 5
        ' collapses to item 6, so 7 selects item 6.
        If GetBufferValue(MalibuR1RegisterModule.MalibuR1.ILIM_AOCP_OVERRIDE_PIN) = 0 Then
            For n = 0 To cboExtAOCP.Items.Count - 1
                If cboExtAOCP.Items(n).ToString = pinILIMAOCP(GetBufferValue(MalibuR1RegisterModule.MalibuR1.ILIM_PIN_VALUE)) Then
                    cboExtAOCP.SelectedIndex = n
                    Exit For
                End If
            Next
        Else
            Dim pinValue As Integer = GetBufferValue(MalibuR1RegisterModule.MalibuR1.AOCP_THRESH_SEL)

            If pinValue > 5 Then
                cboExtAOCP.SelectedIndex = 6
            Else
                cboExtAOCP.SelectedIndex = pinValue
            End If
        End If

        ' DOCP
        If GetBufferValue(MalibuR1RegisterModule.MalibuR1.ILIM_DOCP_OVERRIDE_PIN) = 0 Then
            ' In pin mode the raw ILIM_PIN_VALUE, the same pin value AOCP uses, becomes the list
            ' index directly. The list order must therefore follow the pin codes.
            cboExtDOCP.SelectedIndex = GetBufferValue(MalibuR1RegisterModule.MalibuR1.ILIM_PIN_VALUE)

            ' Make one visible and one invisible
            cboExtDOCP.Visible = True
            nudExtDOCP.Visible = False
        Else
            ' In override mode the numeric control takes the decoded value, but the drop-down
            ' keeps whatever selection it already had.
            nudExtDOCP.Value = DecodeLinear11Value(&H46)

            ' Register indicates differently, but PMBus wants to make sure they are consistent with AOCP
            ' Make both visible so kick out checking routine can go ahead and force a choice of over current faults
            ' and set shutdown after five retries
            nudExtDOCP.Visible = True
            cboExtDOCP.Visible = True
        End If

        ' Over Current Fault Response
        Dim strOverCurrentFR As String = Int2Bin(DecodeLinear11Value(&H47), 8)
        ' There is no Ignore branch for over-current. The shutdown prefix is tested before the
        ' retry prefix, and retry count and delay come from the same 3-bit fields as the voltage
        ' responses. An unmatched pattern leaves the lists unchanged.
        If strOverCurrentFR.Substring(0, 5) = strShutdown Then
            ' Shutdown after 5 retries
            cboExtOCFaultResponse.SelectedIndex = 0
        ElseIf strOverCurrentFR.Substring(0, 2) = strRetry Then
            ' retry several times with delay
            cboExtOCFaultResponse.SelectedIndex = 1
            cboExtOCFaultResponseRetry.SelectedIndex = Bin2Int(strOverCurrentFR.Substring(2, 3), False)
            cboExtOCFaultResponseDelay.SelectedIndex = Bin2Int(strOverCurrentFR.Substring(5, 3), False)
        End If
    End Sub

    ' update control SUMMARY tabs
    Private Sub UpdateSummary()
        ' NOTE: Do not list power good limits for VR11
        ' PG limit depends on VID settings
        ' only list what you can not see somewhere else in the GUI

        Array.Clear(lvwDecodeItem, 0, lvwDecodeItem.Length)

        ' Each row of SummaryItem gives a separator flag (column 0, "0" means separator), a
        ' display name (1), a key for special cases (2), a single-byte flag (3, "1" means one
        ' byte) and a hex command code (4). Column 0 of lvwDecodeItem gets the name and column 1
        ' gets the decoded text.
        Dim i As Integer = 0
        Dim n As Integer
        Dim value(1) As Byte

        ' The Try wraps the whole loop, so the first row that throws stops decoding for every
        ' later row. Those rows stay empty after Array.Clear but are still listed below, and the
        ' warning is shown once.
        Try

            ' on to remaining sequenced items fill with sequence order decode
            For i = 0 To SummaryItem.GetUpperBound(0)
                ' get parameter name
                lvwDecodeItem(i, 0) = SummaryItem(i, 1)

                ' there are several special case to address
                If SummaryItem(i, 0) = "0" Then
                    ' This is a separator only
                    lvwDecodeItem(i, 1) = ""
                    ' Separator rows carry only a name and skip decoding entirely.
                    Continue For
                End If

                ' case based on name found above
                Select Case SummaryItem(i, 2)

                    ' I2C Address or SMBus address
                    Case "PMBus"
                        ' The summary adds DeviceInDesign.I2CAddressOffset directly rather than
                        ' the text box value. A base of 0x40 with offset 2 shows "0x42".
                        lvwDecodeItem(i, 1) = "0x" & Hex(GetBufferValue(MalibuR1RegisterModule.MalibuR1.PMB_DEVICE_ADDR) + DeviceInDesign.I2CAddressOffset).ToString.PadLeft(2, CChar("0"))
                    Case "I2C"
                        lvwDecodeItem(i, 1) = "0x" & Hex(GetBufferValue(MalibuR1RegisterModule.MalibuR1.I2C_DEVICE_ADDR) + DeviceInDesign.I2CAddressOffset).ToString.PadLeft(2, CChar("0"))

                        ' Fix Frequency Continuous Conduction Mode
                    Case "FCCM"
                        ' The test here is override = 1, the reverse of the Fsw restore test. When
                        ' set, the FCCM_MODE register decides. Otherwise pinTONMode, indexed by
                        ' TON_PIN_VALUE, decides, and 0 means power-save in both cases.
                        If GetBufferValue(MalibuR1RegisterModule.MalibuR1.TON_OVERRIDE_PIN) = 1 Then
                            If GetBufferValue(MalibuR1RegisterModule.MalibuR1.FCCM_MODE) = 0 Then
                                lvwDecodeItem(i, 1) = "Automatic PowerSave at Light Load"
                            Else
                                lvwDecodeItem(i, 1) = "Forced Continuous Conduction Mode"
                            End If
                        Else
                            If pinTONMode(GetBufferValue(MalibuR1RegisterModule.MalibuR1.TON_PIN_VALUE)) = 0 Then
                                lvwDecodeItem(i, 1) = "Automatic PowerSave at Light Load"
                            Else
                                lvwDecodeItem(i, 1) = "Forced Continuous Conduction Mode"
                            End If
                        End If

                    Case "Vin"
                        ' Vin and Fsw come from loop 0 of DeviceInDesign rather than from the
                        ' register buffer.
                        lvwDecodeItem(i, 1) = DeviceInDesign.LoopNumber(0).nudVin.ToString + " V"
                    Case "Fsw"
                        lvwDecodeItem(i, 1) = DeviceInDesign.LoopNumber(0).SwitchFrequency & " KHz"

                    Case "Startup"
                        Dim strStartupControl As String = ""
                        ' These are the same flag positions and test order as in
                        ' RestoreExtendedSettings, so the summary text agrees with the selected
                        ' startup item.
                        strStartupControl = Int2Bin(DecodeLinear11Value(&H2), 8)
                        'R1
                        If strStartupControl.Substring(3, 1) = "0" Then
                            lvwDecodeItem(i, 1) = "Start when Power present"
                        ElseIf strStartupControl.Substring(4, 1) = "1" And strStartupControl.Substring(5, 1) = "1" Then
                            lvwDecodeItem(i, 1) = "Respond to Operation on/off AND EN pin"
                        ElseIf strStartupControl.Substring(4, 1) = "1" Then
                            lvwDecodeItem(i, 1) = "Respond to Operation on/off only"
                        ElseIf strStartupControl.Substring(5, 1) = "1" Then
                            lvwDecodeItem(i, 1) = "Respond to EN pin only"
                        End If
                    Case "EN"
                        ' EN is always reported as "High", whatever the registers hold.
                        lvwDecodeItem(i, 1) = "High"
                    Case "Shutdown"
                        Dim strStartupControl As String = Int2Bin(DecodeLinear11Value(&H2), 8)
                        'R1
                        If strStartupControl.Substring(7, 1) = "0" Then
                            lvwDecodeItem(i, 1) = "Follow Shutdown Time"
                        Else
                            lvwDecodeItem(i, 1) = "Shutdown Immediately"
                        End If
                    Case "vboot"
                        ' In SVID mode a code of 254 shows "0.000 V". Any other code is shifted by
                        ' manualVoutAdjustVID000V, multiplied by vidStep and shown to three
                        ' decimals. In any other mode the Linear16 value is shown.
                        If DeviceInDesign.DeviceMode = "SVID" Then
                            Dim vBootValue As Byte = GetBufferValue(MalibuR1RegisterModule.MalibuR1.SVID_VBOOT)

                            If vBootValue = 254 Then
                                lvwDecodeItem(i, 1) = "0.000 V"
                            Else
                                lvwDecodeItem(i, 1) = Format(CSng(Val(vBootValue) + manualVoutAdjustVID000V) * vidStep, "0.000") + " V"
                            End If
                        Else
                            Dim VbootValue As Single = DecodeLinear16Value(&H21)
                            lvwDecodeItem(i, 1) = Format(VbootValue, "0.000") + " V"
                        End If
                    Case "vid"
                        ' Only an exact match with vidSvid5mv reports 5 mV. Every other step value
                        ' reports 10 mV.
                        If vidStep = vidSvid5mv Then
                            lvwDecodeItem(i, 1) = "5 mV Step"
                        Else
                            lvwDecodeItem(i, 1) = "10 mV Step"
                        End If

                        ' VID Mode
                    Case "mode"
                        lvwDecodeItem(i, 1) = DeviceInDesign.DeviceMode.ToString

                    Case "svid address"
                        lvwDecodeItem(i, 1) = "0x" & Hex(GetBufferValue(MalibuR1RegisterModule.MalibuR1.SVID_LOCAL_ADDRESS)).PadLeft(2, CChar("0"))
                    Case "allcall"
                        If GetBufferValue(MalibuR1RegisterModule.MalibuR1.SVID_ALLCALL_ACT) = 3 Then
                            lvwDecodeItem(i, 1) = "0x0E & 0x0F"
                        ElseIf GetBufferValue(MalibuR1RegisterModule.MalibuR1.SVID_ALLCALL_ACT) = 2 Then
                            lvwDecodeItem(i, 1) = "0x0E"
                        ElseIf GetBufferValue(MalibuR1RegisterModule.MalibuR1.SVID_ALLCALL_ACT) = 1 Then
                            lvwDecodeItem(i, 1) = "0x0F"
                        Else
                            lvwDecodeItem(i, 1) = "No AllCall Address"
                        End If
                    Case "icc"
                        lvwDecodeItem(i, 1) = (GetBufferValue(MalibuR1RegisterModule.MalibuR1.SVID_ICC_MAX)).ToString + " A"
                    Case "pwr"
                        ' R1's SVID_PWR_IN_MAX has 2W resolution
                        lvwDecodeItem(i, 1) = (GetBufferValue(MalibuR1RegisterModule.MalibuR1.SVID_PWR_IN_MAX) * 2).ToString + " W"
                    Case "temp"
                        ' The stored temperature is offset by 64, so a raw 36 shows "100 °C".
                        lvwDecodeItem(i, 1) = (GetBufferValue(MalibuR1RegisterModule.MalibuR1.SVID_TEMP_MAX) + 64).ToString + " °C"
                    Case "delay"
                        ' The raw count is scaled by 0.6667 and shown with one decimal. A raw 3
                        ' gives 2.0001, displayed as "2.0 us".
                        lvwDecodeItem(i, 1) = Format(GetBufferValue(MalibuR1RegisterModule.MalibuR1.SVID_ALERT_DELAY) * 0.6667, "0.0") & " us"

                    Case "srf"
                        ' use look up tables for which list items are affected by VID
                        lvwDecodeItem(i, 1) = slewRateFast(GetBufferValue(MalibuR1RegisterModule.MalibuR1.SVID_SLEW_RATE_FAST)).ToString + " mV/s"

                    Case "srs"
                        ' The slow rate is the fast rate multiplied by a ratio looked up from the
                        ' slow field. Both tables are indexed by raw register values, so an index
                        ' past either table throws and lands in the Catch.
                        lvwDecodeItem(i, 1) = (slewRateFast(GetBufferValue(MalibuR1RegisterModule.MalibuR1.SVID_SLEW_RATE_FAST)) _
                        * slewRateSlowRatio(GetBufferValue(MalibuR1RegisterModule.MalibuR1.SVID_SLEW_RATE_SLOW))).ToString + " mV/s"

                    ' For generic rows the buffer position is 512 plus twice the command code, and
                    ' each entry is a hex string. Command "21" gives 512 + 33 × 2 = 578. Word rows
                    ' put Buffer(n+1) into value(0) and Buffer(n) into value(1) before
                    ' PMBusDecode.
                    Case Else
                        ' find index of parameter and get data from buffer
                        If SummaryItem(i, 3) = "1" Then
                            ' single byte decode
                            n = 512 + CByte("&H" + SummaryItem(i, 4)) * 2

                            ' value has front byte of data only
                            value(0) = CByte("&H" + DeviceInDesign.Buffer(n))

                        Else
                            ' word decode
                            n = 512 + CByte("&H" + SummaryItem(i, 4)) * 2

                            ' value has front and rear byte of data
                            value(0) = CByte("&H" + DeviceInDesign.Buffer(n + 1))
                            value(1) = CByte("&H" + DeviceInDesign.Buffer(n))
                        End If

                        ' decode based on command
                        lvwDecodeItem(i, 1) = PMBusDecode(CByte("&H" + SummaryItem(i, 4)), value)
                End Select

            Next
        Catch ex As Exception
            ' After this warning the listing below still runs, showing whatever rows were filled
            ' in.
            MessageBox.Show("Some summary items could not be decoded: " & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

        ' add to listview control
        ' define jitter colors
        Dim colorJitter() As Color = {Color.White, Color.LightGray}

        ' ok show list 1
        lvwSummary1.Items.Clear()

        ' add the items to co mmand selection list
        For i = 0 To 24
            ' Rows 0–24 go to lvwSummary1 and the rest to lvwSummary2. Separator rows are
            ' YellowGreen, and other rows alternate White and LightGray by their overall index,
            ' even indexes being White.
            Dim lvwMain As ListViewItem = lvwSummary1.Items.Add(lvwDecodeItem(i, 0))
            lvwMain.SubItems.Add(lvwDecodeItem(i, 1))

            ' re design page
            If SummaryItem(i, 0) = "0" Then
                lvwMain.SubItems(0).BackColor = Color.YellowGreen
                lvwMain.SubItems(1).BackColor = Color.YellowGreen
            Else
                lvwMain.SubItems(0).BackColor = colorJitter(i Mod 2)
                lvwMain.SubItems(1).BackColor = colorJitter(i Mod 2)
            End If
        Next

        ' ok show list 1
        lvwSummary2.Items.Clear()

        ' add the items to co mmand selection list
        For i = 25 To summaryItemLength - 1
            ' The colour uses the overall index, so lvwSummary2's first row (index 25) starts
            ' LightGray.
            Dim lvwMain As ListViewItem = lvwSummary2.Items.Add(lvwDecodeItem(i, 0))
            lvwMain.SubItems.Add(lvwDecodeItem(i, 1))

            ' re design page
            If SummaryItem(i, 0) = "0" Then
                lvwMain.SubItems(0).BackColor = Color.YellowGreen
                lvwMain.SubItems(1).BackColor = Color.YellowGreen
            Else
                lvwMain.SubItems(0).BackColor = colorJitter(i Mod 2)
                lvwMain.SubItems(1).BackColor = colorJitter(i Mod 2)
            End If
        Next

    End Sub

    ''' <summary>
    ''' The WithEvents declaration lets Handles clauses bind to this button's events.
    ''' </summary>
    Private WithEvents btnSaveConfig As System.Windows.Forms.Button

    ' Handles "view summary" "save file" etc.
    Private Sub btnWriteToDevice_Click(sender As System.Object, e As System.EventArgs) Handles btnWriteToDevice.Click

        ' The button's own caption is the wizard state: Next leads to the summary, then one of the
        ' two write actions.
        Select Case btnWriteToDevice.Text

            Case "Next"
                '  all devices comes to here
                ' for Basic or Extended settings
                If btnSettingOptions.Text = "Extended Settings" Then
                    ' When the options button reads "Extended Settings" the basic page is saved,
                    ' otherwise the extended page is. currentSettings records which one was used.
                    SaveBasicSettings()
                    currentSettings = MalibuSettings.basic
                Else
                    SaveExtendedSettings()
                    currentSettings = MalibuSettings.extended
                End If

                ' The options button becomes "Back", and it is shown alongside the save-file
                ' button.
                btnSettingOptions.Text = "Back"

                ' show "save" button
                btnSettingOptions.Visible = True
                btnSaveDeviceFile.Visible = True

                ' go to summary tab
                tabDesignWizard.SelectedIndex = 2

                ' increase form size
                Me.Size = summaryFormSize
                ' The form, splitter and tab are resized together to the summary layout. The
                ' splitter distance is set after the splitter's size.
                sptDesignWizard.Size = summarySplitterSize
                sptDesignWizard.SplitterDistance = summarySplitDistance
                tabDesignWizard.Size = summaryTabSize

                ' Determine which button will be displayed
                If ((Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK) Or ForceI2cPMBusOk) And OnLineMode = True Then
                    ' "Write to Device" is offered only when OnLineMode is True and either the
                    ' selected device reported i2cOK or ForceI2cPMBusOk is set. Otherwise the
                    ' click can only write to the GUI.
                    btnWriteToDevice.Text = "Write to Device"
                Else
                    btnWriteToDevice.Text = "Write to GUI"
                End If

                ' update control summary
                UpdateSummary()

            ' The caption is not changed here, so each later click repeats the assignment.
            Case "Write to GUI"
                ' be careful about writing to DeviceInDesign within the wizard, or
                ' GUI stuff could write to the buffer and wizard options will be ignored afterwards
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex) = DeviceInDesign

            Case "Write to Device"
                WriteToDevice()

        End Select
    End Sub

    ''' <summary>
    ''' Closes the form without any save step.
    ''' </summary>
    Private Sub btnCancelAndExit_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelAndExit.Click
        Me.Close()
    End Sub

End Class
