' Loads device register values into the wizard's extended-settings controls, keeps the voltage
' numeric controls on a 0.005 grid, and builds the read-only summary lists.
' RestoreExtendedSettings reads raw fields with GetBufferValue and encoded commands with
' DecodeLinear11Value or DecodeLinear16Value, then maps each value to a control index or value. It
' sets the shared vidStep, which the Vboot scaling, the 5 mV/10 mV radio buttons and the summary
' text all depend on. The wizard button's caption acts as a state: "Next" saves the open page and
' shows the summary. The caption then becomes "Write to Device" or "Write to GUI", and a later
' click on it commits DeviceInDesign.
Partial Public Class TDA38640R2Wizard
    Inherits System.Windows.Forms.Form

    Private Sub RestoreExtendedSettings()
        Dim ExtVoltageStrings() As Single = {10, 15, 20, 25, 30, 35, 40, 45, 50, 55, 60, 65, 70, 80, 85, 90}

        CleanUpExtendedSettings()

        ' A value of 1 selects SVID mode and any other value selects PMBus. The mode decides later
        ' where Vboot is read from, and it is shown in the summary's "mode" row.
        If GetBufferValue(MalibuR1.SVID_MODE) = 1 Then
            DeviceInDesign.DeviceMode = "SVID"
        Else
            DeviceInDesign.DeviceMode = "PMBus"
        End If

        ' Snaps the margin and VoutMax controls to the 0.005 grid before new values are loaded. It
        ' runs again after the operation fields are restored.
        UpdateControlResolution()


        ''I2C Address
        nudExtI2CAddress.Value = GetBufferValue(MalibuR1.I2C_DEVICE_ADDR)
        ' The box is checked when the disable-offset field is 0. It shows whether the offset is in
        ' use, not the offset value.
        chkExtUseExtAddressOffset.Checked = Not (Int2Bln(GetBufferValue(MalibuR1.I2C_DISABLE_ADDR_OFFSET)))
        txtExtAddrOffset.Text = Hex(DeviceInDesign.I2CAddressOffset).PadLeft(2, "0"c)
        ' The actual address is the base address plus the hex offset parsed back from the text
        ' box. For example, a base of 64 (0x40) plus an offset of "08" displays "48".
        lblExtActualI2CAddr.Text = Hex(nudExtI2CAddress.Value + CInt("&H" & txtExtAddrOffset.Text)).PadLeft(2, "0"c)


        nudExtTonRise.Value = DecodeLinear11Value(&H61)

        'FSW
        Dim Fsw As Integer = DecodeLinear11Value(&H33)
        ' Picks the item whose value equals the decoded frequency. If no item matches, the
        ' previous selection stays.
        For s As Integer = 0 To cboFsw.Items.Count - 1
            If Fsw = cboExtFsw.Items(s) Then
                cboExtFsw.SelectedIndex = s
                Exit For
            End If
        Next

        'Startup
        Dim strOpration As String = ""
        ' The value becomes an 8-character bit string with the most significant bit first, so
        ' character k is bit 7-k. For example, 0x1E gives "00011110": bits 4, 3 and 2 are set, so
        ' index 3 is chosen, and bit 0 is 0, so the EN pin behavior index is 0.
        strOpration = Int2Bin(DecodeLinear11Value(&H2), 8)

        ' When bit 4 is set but bits 3 and 2 are both clear, no branch matches and the startup
        ' selection is left unchanged.
        If strOpration.Substring(3, 1) = "0" Then ' Bit[4] = 0
            cboExtStartupCondition.SelectedIndex = 0
        ElseIf strOpration.Substring(4, 1) = "1" And strOpration.Substring(5, 1) = "1" Then 'Bit[3]=1, Bit[2]=1
            cboExtStartupCondition.SelectedIndex = 3
        ElseIf strOpration.Substring(4, 1) = "1" Then 'Bit[3]=1, Bit[2]=0
            cboExtStartupCondition.SelectedIndex = 1
        ElseIf strOpration.Substring(5, 1) = "1" Then 'Bit[3]=0, Bit[2]=1
            cboExtStartupCondition.SelectedIndex = 2
        End If

        'EN pin behavior
        If strOpration.Substring(7, 1) = "0" Then ' Bit[0] = 0
            cboExtENPinBehavior.SelectedIndex = 0
        Else 'Bit[0]=1
            cboExtENPinBehavior.SelectedIndex = 1
        End If

        ' The decoded value is compared against exact codes only. Any value not listed leaves
        ' cboExtOperation on its previous index.
        Dim Opration As Single = DecodeLinear11Value(&H1)
        If Opration = 0 Then
            cboExtOperation.SelectedIndex = 0
        ElseIf Opration = &H40 Then
            cboExtOperation.SelectedIndex = 1
        ElseIf Opration = &H80 Then
            cboExtOperation.SelectedIndex = 2
        ElseIf Opration = &H94 Then
            cboExtOperation.SelectedIndex = 3
        ElseIf Opration = &H98 Then
            cboExtOperation.SelectedIndex = 4
        ElseIf Opration = &HA4 Then
            cboExtOperation.SelectedIndex = 5
        ElseIf Opration = &HA8 Then
            cboExtOperation.SelectedIndex = 6
        End If

        UpdateControlResolution()

        ' The protocol ID sets both the VR radio button and vidStep: 4 gives VR13 at 10 mV, 7
        ' gives VR13 at 5 mV, 9 gives VR14 at 5 mV, and 10 gives VR14 at 10 mV. Any other ID
        ' leaves both unchanged. vidStep must be set here because the Vboot scaling below uses it.
        Dim VRDesign As Integer = GetBufferValue(MalibuR1.SVID_PROTOCOL_ID)

        If VRDesign = 4 Then
            radExtVR13.Checked = True
            vidStep = 0.01
        ElseIf VRDesign = 7 Then
            radExtVR13.Checked = True
            vidStep = 0.005
        ElseIf VRDesign = 9 Then
            radExtVR14.Checked = True
            vidStep = 0.005
        ElseIf VRDesign = 10 Then
            radExtVR14.Checked = True
            vidStep = 0.01
        End If


        If DeviceInDesign.DeviceMode = "SVID" Then
            'Vboot
            Dim BuffValue As Integer = GetBufferValue(MalibuR1.SVID_VBOOT)
            Dim VoltageValue As Single
            ' Raw 254 means 0 V. Raw 0 skips the formula, so the value stays at its default of 0.
            ' Any other code uses (raw + 49) × vidStep. For example, raw 71 gives 0.6 V at 5 mV
            ' steps or 1.2 V at 10 mV steps.
            If BuffValue = 254 Then
                VoltageValue = 0
            Else
                If BuffValue <> 0 Then
                    VoltageValue = ((BuffValue + 49) * vidStep)
                End If
            End If
            ' NumericUpDown throws if the value is outside the control's Minimum and Maximum.
            ' Because the statement is not wrapped in a handler, an out-of-range Vboot stops the
            ' rest of the restore.
            nudExtVboot.Value = VoltageValue
        ElseIf DeviceInDesign.DeviceMode = "PMBus" Then
            'Vboot
            nudExtVboot.Value = DecodeLinear16Value(&H21)
        End If

        'VoutMax
        SetValue(nudExtVoutMax, DecodeLinear16Value(&H24))

        'MarginH
        nudExtMarginHigh.Value = DecodeLinear16Value(&H25)

        'MarginL
        nudExtMarginLow.Value = DecodeLinear16Value(&H26)

        'Transition Rate
        nudExtTransitionRate.Value = DecodeLinear11Value(&H27)


        'Over Voltage Fault Response
        Dim strOVFaultResponse As String = ""
        ' The first two bits are compared with strIgnore and strRetry, and the first five bits
        ' with strShutdown, in that order, so the first match wins. For retry, bits 5-3 give the
        ' retry index and bits 2-0 give the delay index, each 0-7 used directly as a combo index.
        strOVFaultResponse = Int2Bin(DecodeLinear11Value(&H40), 8)

        If strOVFaultResponse.Substring(0, 2) = strIgnore Then
            cboExtOVFaultResponse.SelectedIndex = 0
        ElseIf strOVFaultResponse.Substring(0, 5) = strShutdown Then
            cboExtOVFaultResponse.SelectedIndex = 1
        ElseIf strOVFaultResponse.Substring(0, 2) = strRetry Then
            cboExtOVFaultResponse.SelectedIndex = 2
            cboExtOVFaultResponseRetry.SelectedIndex = Bin2Int(strOVFaultResponse.Substring(2, 3), False)
            cboExtOVFaultResponseDelay.SelectedIndex = Bin2Int(strOVFaultResponse.Substring(5, 3), False)
        End If

        'Under Voltage Fault Response
        Dim strUVFaultResponse As String = ""
        ' Uses the same bit layout and test order as the over-voltage response above.
        strUVFaultResponse = Int2Bin(DecodeLinear11Value(&H44), 8)
        If strUVFaultResponse.Substring(0, 2) = strIgnore Then
            cboExtUVFaultResponse.SelectedIndex = 0
        ElseIf strUVFaultResponse.Substring(0, 5) = strShutdown Then
            cboExtUVFaultResponse.SelectedIndex = 1
        ElseIf strUVFaultResponse.Substring(0, 2) = strRetry Then
            cboExtUVFaultResponse.SelectedIndex = 2
            cboExtUVFaultResponseRetry.SelectedIndex = Bin2Int(strUVFaultResponse.Substring(2, 3), False)
            cboExtUVFaultResponseDelay.SelectedIndex = Bin2Int(strUVFaultResponse.Substring(5, 3), False)
        End If

        'Over Temperature Warning
        nudExtOTWarnLimit.Value = DecodeLinear11Value(&H51)

        'Over Temperature Fault Limit
        nudExtOTFaultLimit.Value = DecodeLinear11Value(&H4F)

        ' Only the exact values 0, &H80 and &HC0 select an item. Any other value keeps the current
        ' selection.
        Dim OTFaultResponse As Single = DecodeLinear11Value(&H50)

        'Over Temperature Fault Response
        If OTFaultResponse = 0 Then
            cboExtOTFaultResponse.SelectedIndex = 0
        ElseIf OTFaultResponse = &H80 Then
            cboExtOTFaultResponse.SelectedIndex = 1
        ElseIf OTFaultResponse = &HC0 Then
            cboExtOTFaultResponse.SelectedIndex = 2
        End If

        'Priority
        Dim AOCPPrority As Integer = GetBufferValue(MalibuR1.AOCP_THRESH_SEL)
        ' Values 0 to 5 select the same combo index. Every larger value collapses into index 6.
        If AOCPPrority > 5 Then
            cboExtAOCP.SelectedIndex = 6
        Else
            cboExtAOCP.SelectedIndex = AOCPPrority
        End If

        'DOCP
        nudExtDOCP.Value = DecodeLinear11Value(&H46)
        ' The DOCP combo is hidden, so DOCP is edited only through the numeric control.
        cboExtDOCP.Visible = False
        'Over Current Fault Response
        Dim strOCFaultResponse As String = ""
        ' Unlike the OV and UV responses, no ignore option is tested here. Shutdown maps to index
        ' 0 and retry to index 1, and the retry and delay fields are taken from the same bit
        ' positions as above.
        strOCFaultResponse = Int2Bin(DecodeLinear11Value(&H47), 8)

        If strOCFaultResponse.Substring(0, 5) = strShutdown Then
            cboExtOCFaultResponse.SelectedIndex = 0
        ElseIf strOCFaultResponse.Substring(0, 2) = strRetry Then
            cboExtOCFaultResponse.SelectedIndex = 1
            cboExtOCFaultResponseRetry.SelectedIndex = Bin2Int(strOCFaultResponse.Substring(2, 3), False)
            cboExtOCFaultResponseDelay.SelectedIndex = Bin2Int(strOCFaultResponse.Substring(5, 3), False)
        End If

        'SVIDAddress
        nudExtSvidAddress.Value = GetBufferValue(MalibuR1.SVID_LOCAL_ADDRESS)

        ' The all-call field is used directly as the combo index. UpdateSummary names the same 0-3
        ' codes.
        cboExtAllCallAddr.SelectedIndex = GetBufferValue(MalibuR1.SVID_ALLCALL_ACT)
        nudExtIccMax.Value = GetBufferValue(MalibuR1.SVID_ICC_MAX)
        ' The field counts 2 W units, so raw 50 shows 100 W.
        nudExtPinMax.Value = (GetBufferValue(MalibuR1.SVID_PWR_IN_MAX)) * 2
        ' The field is stored offset by 64 degrees, so raw 36 shows 100.
        nudExtTempMax.Value = GetBufferValue(MalibuR1.SVID_TEMP_MAX) + 64
        nudExtAlertDelay.Value = GetBufferValue(MalibuR1.SVID_ALERT_DELAY)
        ' The raw slew-rate codes are used directly as combo indexes. The summary looks them up in
        ' its slewRateFast and slewRateSlowRatio tables.
        cboExtSlewRateFast.SelectedIndex = GetBufferValue(MalibuR1.SVID_SLEW_RATE_FAST)
        cboExtSlewRateSlow.SelectedIndex = GetBufferValue(MalibuR1.SVID_SLEW_RATE_SLOW)

        ' The radio button follows vidStep as it is after the protocol check above. An unknown
        ' protocol ID keeps the earlier step.
        If vidStep = 0.005F Then
            radExt5mV.Checked = True
        Else
            radExt10mV.Checked = True
        End If


    End Sub

    ''' <summary>
    ''' Fixes VoutMax, MarginHigh and MarginLow to a 0.005 increment, three decimals and a 2.555
    ''' maximum.
    ''' </summary>
    Private Sub UpdateControlResolution()

        maxMarginhigh = 2.555
        nudExtMarginHigh.Increment = 0.005D
        nudExtMarginHigh.DecimalPlaces = 3
        maxMarginLow = 2.555
        nudExtMarginLow.Increment = 0.005D
        nudExtMarginLow.DecimalPlaces = 3
        maxVoutMax = 2.555
        nudExtVoutMax.Increment = 0.005D
        nudExtVoutMax.DecimalPlaces = 3

        ' A value off the grid is rounded to the nearest multiple of the increment. For example,
        ' 1.2013 / 0.005 = 240.26, which rounds to 240 and gives 1.200. Math.Round on a Decimal
        ' rounds halves to even, so 1.2025 also becomes 1.200.
        If nudExtVoutMax.Value Mod nudExtVoutMax.Increment <> 0 Then
            nudExtVoutMax.Value = Math.Round(nudExtVoutMax.Value / nudExtVoutMax.Increment) * nudExtVoutMax.Increment
        End If

        If nudExtMarginHigh.Value Mod nudExtMarginHigh.Increment <> 0 Then
            nudExtMarginHigh.Value = Math.Round(nudExtMarginHigh.Value / nudExtMarginHigh.Increment) * nudExtMarginHigh.Increment
        End If

        If nudExtMarginLow.Value Mod nudExtMarginLow.Increment <> 0 Then
            nudExtMarginLow.Value = Math.Round(nudExtMarginLow.Value / nudExtMarginLow.Increment) * nudExtMarginLow.Increment
        End If

    End Sub

    ''' <summary>
    ''' Fills lvwDecodeItem from the SummaryItem table, then copies it into the two list views.
    ''' SummaryItem columns used: 0 is a flag ("0" means no value), 1 is the label, 2 is the key, 3
    ''' selects one or two bytes, and 4 is a hex command code.
    ''' </summary>
    Private Sub UpdateSummary()

        Dim i, intPointer As Integer
        Dim PreBuffer(1) As Byte

        ' Clearing first keeps rows from an earlier call from surviving when the loop stops early.
        Array.Clear(lvwDecodeItem, 0, lvwDecodeItem.Length)

        ' Any exception ends the fill loop and shows a message. Rows not yet reached keep the empty
        ' values left by Array.Clear.
        Try
            For i = 0 To SummaryItem.GetUpperBound(0)
                lvwDecodeItem(i, 0) = SummaryItem(i, 1)
                If SummaryItem(i, 0) = "0" Then
                    lvwDecodeItem(i, 1) = ""
                Else
                    Select Case SummaryItem(i, 2)
                        Case "PMBus"
                            ' The PMBus and I2C rows read different address fields but add the
                            ' same offset and pad to two hex digits.
                            lvwDecodeItem(i, 1) = "0x" & Hex(GetBufferValue(MalibuR1.PMB_DEVICE_ADDR) + DeviceInDesign.I2CAddressOffset).ToString.PadLeft(2, "0"c)
                        Case "I2C"
                            lvwDecodeItem(i, 1) = "0x" & Hex((GetBufferValue(MalibuR1.I2C_DEVICE_ADDR) + DeviceInDesign.I2CAddressOffset)).ToString.PadLeft(2, "0"c)
                        Case "FCCM"
                            If GetBufferValue(MalibuR1.FCCM_MODE) = 0 Then
                                lvwDecodeItem(i, 1) = "Automatic PowerSave at Light Load"
                            Else
                                lvwDecodeItem(i, 1) = "Forced Continuous Conduction Mode"
                            End If
                        Case "Vin"
                            lvwDecodeItem(i, 1) = DeviceInDesign.LoopNumber(0).nudVin.ToString & " V"
                        Case "Fsw"
                            lvwDecodeItem(i, 1) = DeviceInDesign.LoopNumber(0).SwitchFrequency & " KHz"
                        Case "Startup"
                            Dim strOpration As String = ""
                            strOpration = Int2Bin(DecodeLinear11Value(&H2), 8)

                            If strOpration.Substring(3, 1) = "0" Then ' Bit[4] = 0
                                lvwDecodeItem(i, 1) = "Start when Power present"
                            ElseIf strOpration.Substring(4, 1) = "1" And strOpration.Substring(5, 1) = "1" Then 'Bit[3]=1, Bit[2]=1
                                lvwDecodeItem(i, 1) = "Respond to Operation on/off AND EN pin"
                            ElseIf strOpration.Substring(4, 1) = "1" Then 'Bit[3]=1, Bit[2]=0
                                lvwDecodeItem(i, 1) = "Respond to Operation on/off only"
                            ElseIf strOpration.Substring(5, 1) = "1" Then 'Bit[3]=0, Bit[2]=1
                                lvwDecodeItem(i, 1) = "Respond to EN pin only"
                            End If

                        Case "EN"
                            ' The EN row always shows "High", whatever the buffer holds.
                            lvwDecodeItem(i, 1) = "High"
                        Case "Shutdown"
                            Dim strMPSStartup As String = ""

                            ' Reads the same bit 0 of command &H2 that RestoreExtendedSettings
                            ' uses for the EN pin behavior combo.
                            strMPSStartup = Int2Bin(DecodeLinear11Value(&H2), 8)
                            If strMPSStartup.Substring(7, 1) = "0" Then
                                lvwDecodeItem(i, 1) = "Follow Shutdown Time"
                            Else
                                lvwDecodeItem(i, 1) = "Shutdown Immediately"
                            End If
                        Case "vboot"
                            Dim BuffValue As Byte = GetBufferValue(MalibuR1.SVID_VBOOT)
                            ' Raw 254 and raw 0 mean 0 V. Other codes use the same (raw + 49) × vidStep
                            ' scale as RestoreExtendedSettings.
                            If BuffValue = 254 Or BuffValue = 0 Then
                                lvwDecodeItem(i, 1) = "0.000 V"
                            Else
                                lvwDecodeItem(i, 1) = Format((BuffValue + 49) * vidStep, "0.000") & " V"
                            End If

                        Case "vid"

                            If vidStep = 0.01F Then
                                lvwDecodeItem(i, 1) = "10 mV Step"
                            Else
                                lvwDecodeItem(i, 1) = "5 mV Step"
                            End If
                        Case "mode"
                            lvwDecodeItem(i, 1) = DeviceInDesign.DeviceMode.ToString

                        Case "svid address"
                            lvwDecodeItem(i, 1) = "0x" & Hex(GetBufferValue(MalibuR1.SVID_LOCAL_ADDRESS)).PadLeft(2, "0"c)
                        Case "allcall"
                            ' Code 3 enables both addresses, 2 only 0x0E and 1 only 0x0F. Any
                            ' other value shows no all-call address.
                            If GetBufferValue(MalibuR1.SVID_ALLCALL_ACT) = 3 Then
                                lvwDecodeItem(i, 1) = "0x0E & 0x0F"
                            ElseIf GetBufferValue(MalibuR1.SVID_ALLCALL_ACT) = 2 Then
                                lvwDecodeItem(i, 1) = "0x0E"
                            ElseIf GetBufferValue(MalibuR1.SVID_ALLCALL_ACT) = 1 Then
                                lvwDecodeItem(i, 1) = "0x0F"
                            Else
                                lvwDecodeItem(i, 1) = "No AllCall Address"
                            End If
                        Case "icc"
                            lvwDecodeItem(i, 1) = GetBufferValue(MalibuR1.SVID_ICC_MAX).ToString & " A"
                        Case "pwr"
                            lvwDecodeItem(i, 1) = (GetBufferValue(MalibuR1.SVID_PWR_IN_MAX) * 2).ToString & " W"
                        Case "temp"
                            lvwDecodeItem(i, 1) = (GetBufferValue(MalibuR1.SVID_TEMP_MAX) + 64).ToString & " °C"
                        Case "delay"
                            ' Each raw unit is 0.6667 us. For example, raw 3 gives 2.0001,
                            ' formatted as "2.0 us".
                            lvwDecodeItem(i, 1) = Format((GetBufferValue(MalibuR1.SVID_ALERT_DELAY) * 0.6667), "0.0") & " us"
                        Case "srf"
                            lvwDecodeItem(i, 1) = slewRateFast(GetBufferValue(MalibuR1.SVID_SLEW_RATE_FAST)).ToString() & " mV/s"
                        Case "srs"
                            ' The slow rate is the fast rate from the fast code, scaled by the
                            ' ratio looked up from the slow code.
                            lvwDecodeItem(i, 1) = (slewRateFast(GetBufferValue(MalibuR1.SVID_SLEW_RATE_FAST)) * slewRateSlowRatio(GetBufferValue(MalibuR1.SVID_SLEW_RATE_SLOW))).ToString() & " mV/s"
                        Case Else
                            If SummaryItem(i, 3) = "1" Then 'Low Byte
                                ' Register words start at buffer index 512, two entries per
                                ' command code, and each entry is a hex string. For example, code
                                ' "21" (33) points to 512 + 66 = 578. One-byte items read index
                                ' 578. Two-byte items put index 579 in PreBuffer(0) and 578 in
                                ' PreBuffer(1).
                                intPointer = 512 + CByte("&H" & SummaryItem(i, 4)) * 2
                                PreBuffer(0) = CByte("&H" & DeviceInDesign.Buffer(intPointer))
                            Else 'High byte
                                intPointer = 512 + CByte("&H" & SummaryItem(i, 4)) * 2
                                PreBuffer(0) = CByte("&H" & DeviceInDesign.Buffer(intPointer + 1))
                                PreBuffer(1) = CByte("&H" & DeviceInDesign.Buffer(intPointer))
                            End If

                            ' The command code and the gathered bytes go to PMBusDecode, which
                            ' returns the display text.
                            lvwDecodeItem(i, 1) = PMBusDecode(CByte("&H" & SummaryItem(i, 4)), PreBuffer)
                    End Select
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("Some summary items could not be decoded: " & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try


        Dim lvi As ListViewItem
        Dim colors() As System.Drawing.Color = {Color.White, Color.LightGray}

        lvwSummary1.Items.Clear()
        ' Rows 0 to 24 go in the first list and the rest in the second, so the table must hold at
        ' least 25 rows. Rows flagged "0" are shaded YellowGreen, and the others alternate white
        ' and light gray by row parity.
        For i = 0 To 24
            lvi = lvwSummary1.Items.Add(lvwDecodeItem(i, 0))
            lvi.SubItems.Add(lvwDecodeItem(i, 1))
            If SummaryItem(i, 0) = "0" Then
                lvi.SubItems(0).BackColor = System.Drawing.Color.YellowGreen
                lvi.SubItems(1).BackColor = System.Drawing.Color.YellowGreen
            Else
                lvi.SubItems(0).BackColor = colors(i Mod 2)
                lvi.SubItems(1).BackColor = colors(i Mod 2)
            End If
        Next

        lvwSummary2.Items.Clear()
        For i = 25 To summaryItemLength - 1
            lvi = lvwSummary2.Items.Add(lvwDecodeItem(i, 0))
            lvi.SubItems.Add(lvwDecodeItem(i, 1))
            If SummaryItem(i, 0) = "0" Then
                lvi.SubItems(0).BackColor = System.Drawing.Color.YellowGreen
                lvi.SubItems(1).BackColor = System.Drawing.Color.YellowGreen
            Else
                lvi.SubItems(0).BackColor = colors(i Mod 2)
                lvi.SubItems(1).BackColor = colors(i Mod 2)
            End If
        Next

    End Sub

    ''' <summary>
    ''' The caption selects the action. "Next" saves the settings page that is showing and switches
    ''' to the summary tab. The two write captions commit the design.
    ''' </summary>
    Private Sub btnWriteToDevice_Click(sender As Object, e As System.EventArgs) Handles btnWriteToDevice.Click

        Select Case btnWriteToDevice.Text

            Case "Next"

                ' When the toggle reads "Extended Settings", the basic page is the one showing.
                ' currentSettings records 0 for basic or 1 for extended.
                If btnSettingOptions.Text = "Extended Settings" Then
                    SaveBasicSettings()
                    currentSettings = 0
                Else
                    SaveExtendedSettings()
                    currentSettings = 1

                End If

                btnSettingOptions.Text = "Back"
                btnSettingOptions.Visible = True
                btnSaveDeviceFile.Visible = True
                tabDesignWizard.SelectedIndex = 2

                Me.Size = summaryFormSize
                sptDesignWizard.Size = summarySplitterSize
                sptDesignWizard.SplitterDistance = summarySplitDistance
                tabDesignWizard.Size = summaryTabSize

                ' A direct write is offered only while online and when the device reports I2C is
                ' working or ForceI2cPMBusOk is set. Otherwise the design is only stored in the
                ' GUI.
                If (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK Or ForceI2cPMBusOk) And OnLineMode Then
                    btnWriteToDevice.Text = "Write to Device"
                Else
                    btnWriteToDevice.Text = "Write to GUI"
                End If

                ' Built last so the summary reflects the values just saved.
                UpdateSummary()

            Case "Write to GUI"
                ' Replaces the selected device's entry in Board with the design.
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex) = DeviceInDesign

            Case "Write to Device"
                WriteToDevice()

        End Select

    End Sub

    Private Sub btnCancelAndExit_Click(sender As Object, e As System.EventArgs) Handles btnCancelAndExit.Click
        ' Closes the wizard without saving or writing anything.
        Me.Close()
    End Sub


End Class
