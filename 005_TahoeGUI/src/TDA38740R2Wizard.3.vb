' Loads the wizard's extended-settings controls from the device image held in DeviceInDesign,
' builds the two-column summary lists from that same image, and handles the wizard's bottom
' buttons. RestoreExtendedSettings reads raw fields through GetBufferValue and command values
' through DecodeLinear11Value and DecodeLinear16Value, then turns them into combo selections and
' numeric values. The Next button first saves the page the user was on, then switches to the
' summary tab and calls UpdateSummary so the summary reflects the saved values. The same button's
' caption then acts as its state, selecting between copying the design into the board model and
' calling WriteToDevice.
Imports System.Math

Partial Public Class TDA38740R2Wizard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refills every extended control from the buffer after CleanUpExtendedSettings has reset them.
    ''' Combo lookups that find no match leave that combo as the cleanup left it. Several settings
    ''' come either from a pin-strap table or from a register, depending on an override flag in the
    ''' buffer.
    ''' </summary>
    Private Sub RestoreExtendedSettings()
        Dim fswLinear As Single()
        fswLinear = {10, 15, 20, 25, 30, 35, 40, 45, 50, 55, 60, 65, 70, 80, 85, 90}
        Dim i As Integer
        Dim tempValue As Integer
        Dim tempSingle As Single
        Dim binValue As String

        CleanUpExtendedSettings()

        ' Forces PMBus mode whenever the extended page is restored, whatever mode the design held
        ' before.
        DeviceInDesign.DeviceMode = "PMBus"

        nudExtI2CAddress.Value = GetBufferValue(MalibuR1.I2C_DEVICE_ADDR)
        nudExtPMBusAddress.Value = GetBufferValue(MalibuR1.PMB_DEVICE_ADDR)
        chkExtUseExtAddressOffset.Checked = Not Int2Bln(GetBufferValue(MalibuR1.I2C_DISABLE_ADDR_OFFSET))
        txtExtAddrOffset.Text = Hex(DeviceInDesign.I2CAddressOffset).PadLeft(2, "0")

        ' The displayed addresses are base address plus the hex offset shown in the text box; for
        ' example, base 0x10 with offset "02" shows "12".
        lblExtActualI2CAddr.Text = Hex(nudExtI2CAddress.Value + CInt("&H" & txtExtAddrOffset.Text)).PadLeft(2, "0")
        lblExtActualPMBusAddr.Text = Hex(nudExtPMBusAddress.Value + CInt("&H" & txtExtAddrOffset.Text)).PadLeft(2, "0")

        nudExtTonRise.Value = DecodeLinear11Value(97)

        ' With the override flag clear, the frequency comes from the pinTONFsw table indexed by
        ' the strapped pin value and is matched as text. Otherwise the register value is matched
        ' numerically against the items.
        If GetBufferValue(MalibuR1.TON_OVERRIDE_PIN) = 0 Then
            For i = 0 To cboExtFsw.Items.Count - 1
                If cboExtFsw.Items(i).ToString = pinTONFsw(GetBufferValue(MalibuR1.TON_PIN_VALUE)) Then
                    cboExtFsw.SelectedIndex = i
                    Exit For
                End If
            Next
        Else
            ' tempValue is an Integer, so a fractional decoded value is rounded before it is
            ' compared with the combo items.
            tempValue = DecodeLinear11Value(51)
            For i = 0 To cboExtFsw.Items.Count - 1
                If tempValue = cboExtFsw.Items(i) Then
                    cboExtFsw.SelectedIndex = i
                    Exit For
                End If
            Next
        End If

        binValue = ""
        ' Checks are made on characters of the 8-character string from Int2Bin. If the fourth
        ' character is "0", the other startup characters are ignored. For example, "00011110" has
        ' "1" at positions 3, 4 and 5 and selects index 3 (both on/off and EN). Its last character
        ' is "0", so EN behavior gets index 0.
        binValue = Int2Bin(DecodeLinear11Value(2), 8)
        If binValue.Substring(3, 1) = "0" Then
            cboExtStartupCondition.SelectedIndex = 0
        ElseIf binValue.Substring(4, 1) = "1" And binValue.Substring(5, 1) = "1" Then
            cboExtStartupCondition.SelectedIndex = 3
        ElseIf binValue.Substring(4, 1) = "1" Then
            cboExtStartupCondition.SelectedIndex = 1
        ElseIf binValue.Substring(5, 1) = "1" Then
            cboExtStartupCondition.SelectedIndex = 2
        End If

        If binValue.Substring(7, 1) = "0" Then
            cboExtENPinBehavior.SelectedIndex = 0
        Else
            cboExtENPinBehavior.SelectedIndex = 1
        End If

        ' Only these seven values map to operation entries; any other decoded value leaves the
        ' selection unchanged.
        Select Case DecodeLinear11Value(1)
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

        tempSingle = DecodeLinear11Value(41)

        For i = 0 To cboExtVoutScaleLoop.Items.Count - 1
            If CSng(cboExtVoutScaleLoop.Items(i)) = tempSingle Then
                cboExtVoutScaleLoop.SelectedIndex = i
                Exit For
            End If
        Next

        ' Runs once the scale-loop combo is set, and before the voltage values below are loaded
        ' into their controls.
        UpdateControlResolution()

        If GetBufferValue(MalibuR1.VBOOT_OVERRIDE_PIN) = 0 Then
            For i = 0 To cboExtVboot.Items.Count - 1
                If cboExtVboot.Items(i).ToString = pinVBTVboot(GetBufferValue(MalibuR1.VBOOT_PIN_VALUE)) Then
                    cboExtVboot.SelectedIndex = i
                    Exit For
                End If
            Next
        Else
            ' The decoded voltage is rounded to two decimals before the Single comparison, so a
            ' Linear16 result such as 0.8999 still matches a 0.9 item.
            tempSingle = DecodeLinear16Value(33)
            For i = 0 To cboExtVboot.Items.Count - 1
                If CSng(Math.Round(tempSingle, 2)) = CSng(cboExtVboot.Items(i)) Then
                    cboExtVboot.SelectedIndex = i
                    Exit For
                End If
            Next
        End If

        nudExtVoutMax.Value = DecodeLinear16Value(36)
        nudExtMarginHigh.Value = DecodeLinear16Value(37)
        nudExtMarginLow.Value = DecodeLinear16Value(38)
        nudExtTransitionRate.Value = DecodeLinear11Value(39)

        binValue = ""
        ' The fault byte is tested against prefix strings in order, and the first match wins: the
        ' first 2 characters for Ignore, the first 5 for Shutdown, and the first 2 for Retry. Only
        ' Retry reads the rest: characters 2–4 become the retry index and 5–7 the delay index.
        binValue = Int2Bin(DecodeLinear11Value(64), 8)
        If binValue.Substring(0, 2) = strIgnore Then
            cboExtOVFaultResponse.SelectedIndex = 0 'Ignore
        ElseIf binValue.Substring(0, 5) = strShutdown Then
            cboExtOVFaultResponse.SelectedIndex = 1
        ElseIf binValue.Substring(0, 2) = strRetry Then
            cboExtOVFaultResponse.SelectedIndex = 2
            cboExtOVFaultResponseRetry.SelectedIndex = Bin2Int(binValue.Substring(2, 3), False)
            cboExtOVFaultResponseDelay.SelectedIndex = Bin2Int(binValue.Substring(5, 3), False)
        End If

        binValue = ""
        ' Same prefix tests and bit layout as the OV response above, applied to the UV response.
        binValue = Int2Bin(DecodeLinear11Value(68), 8)
        If binValue.Substring(0, 2) = strIgnore Then
            cboExtUVFaultResponse.SelectedIndex = 0 'Ignore
        ElseIf binValue.Substring(0, 5) = strShutdown Then
            cboExtUVFaultResponse.SelectedIndex = 1
        ElseIf binValue.Substring(0, 2) = strRetry Then
            cboExtUVFaultResponse.SelectedIndex = 2
            cboExtUVFaultResponseRetry.SelectedIndex = Bin2Int(binValue.Substring(2, 3), False)
            cboExtUVFaultResponseDelay.SelectedIndex = Bin2Int(binValue.Substring(5, 3), False)

        End If

        nudExtOTWarnLimit.Value = DecodeLinear11Value(81)
        nudExtOTFaultLimit.Value = DecodeLinear11Value(79)

        ' Only 0, 128 and 192 select an entry; other values leave the OT response combo unchanged.
        Select Case DecodeLinear11Value(80)
            Case 0
                cboExtOTFaultResponse.SelectedIndex = 0
            Case 128
                cboExtOTFaultResponse.SelectedIndex = 1
            Case 192
                cboExtOTFaultResponse.SelectedIndex = 2
        End Select

        If GetBufferValue(MalibuR1.ILIM_AOCP_OVERRIDE_PIN) = 0 Then
            For i = 0 To cboExtAOCP.Items.Count - 1
                If cboExtAOCP.Items(i).ToString = pinILIMAOCP(GetBufferValue(MalibuR1.ILIM_PIN_VALUE)) Then
                    cboExtAOCP.SelectedIndex = i
                    Exit For
                End If
            Next
        Else
            ' In override mode the raw threshold select value is used directly as the combo index,
            ' and anything above 5 falls onto index 6. For example, 3 selects index 3 and 9
            ' selects index 6.
            tempValue = GetBufferValue(MalibuR1.AOCP_THRESH_SEL)
            If tempValue > 5 Then
                cboExtAOCP.SelectedIndex = 6
            Else
                cboExtAOCP.SelectedIndex = tempValue
            End If
        End If

        ' Exactly one of the two DOCP controls is left visible: the combo for pin-strapped mode,
        ' the numeric box for register mode.
        If GetBufferValue(MalibuR1.ILIM_DOCP_OVERRIDE_PIN) = 0 Then
            cboExtDOCP.SelectedIndex = GetBufferValue(MalibuR1.ILIM_PIN_VALUE)
            cboExtDOCP.Visible = True
            nudExtDOCP.Visible = False
        Else
            nudExtDOCP.Value = DecodeLinear11Value(70)
            nudExtDOCP.Visible = True
            cboExtDOCP.Visible = False
        End If

        binValue = ""
        ' This response has no Ignore entry, so Shutdown is index 0 and Retry is index 1 with the
        ' same retry and delay fields.
        binValue = Int2Bin(DecodeLinear11Value(71), 8)
        If binValue.Substring(0, 5) = strShutdown Then
            cboExtOCFaultResponse.SelectedIndex = 0
        ElseIf binValue.Substring(0, 2) = strRetry Then
            cboExtOCFaultResponse.SelectedIndex = 1
            cboExtOCFaultResponseRetry.SelectedIndex = Bin2Int(binValue.Substring(2, 3), False)
            cboExtOCFaultResponseDelay.SelectedIndex = Bin2Int(binValue.Substring(5, 3), False)
        End If
    End Sub

    ''' <summary>
    ''' Fills lvwDecodeItem from the SummaryItem table and shows it in two list views. In a
    ''' SummaryItem row, column 0 "0" marks a heading row, column 1 is the label, and column 2 is a
    ''' key for special decoding. Columns 3 and 4 feed the default PMBus decode.
    ''' </summary>
    Private Sub UpdateSummary()

        Array.Clear(lvwDecodeItem, 0, lvwDecodeItem.Length)

        Dim i As Integer = 0
        Dim tempBuffer(1) As Byte
        Dim address As Integer
        Dim tempLvwItem As ListViewItem
        Dim bgColor() As Color
        Dim tempValue As Single

        ' One Try wraps the whole loop, so an exception stops decoding at that row. Later rows
        ' keep the cleared entries, and the user gets a single warning.
        Try
            For i = 0 To SummaryItem.GetUpperBound(0)
                lvwDecodeItem(i, 0) = SummaryItem(i, 1)

                If SummaryItem(i, 0) = "0" Then
                    lvwDecodeItem(i, 1) = ""
                Else
                    Select Case SummaryItem(i, 2)
                        Case "PMBus"
                            lvwDecodeItem(i, 1) = "0x" & Hex(GetBufferValue(MalibuR1.PMB_DEVICE_ADDR) + DeviceInDesign.I2CAddressOffset).ToString.PadLeft(2, "0")
                        Case "I2C"
                            lvwDecodeItem(i, 1) = "0x" & Hex(GetBufferValue(MalibuR1.I2C_DEVICE_ADDR) + DeviceInDesign.I2CAddressOffset).ToString.PadLeft(2, "0")
                        Case "FCCM"
                            ' FCCM mode comes from the register when the on-time override flag is
                            ' 1; otherwise it comes from the pinTONMode table indexed by the
                            ' strapped pin value.
                            If GetBufferValue(MalibuR1.TON_OVERRIDE_PIN) = 1 Then
                                If GetBufferValue(MalibuR1.FCCM_MODE) = 0 Then
                                    lvwDecodeItem(i, 1) = "Automatic PowerSave at Light Load"
                                Else
                                    lvwDecodeItem(i, 1) = "Forced Continuous Conduction Mode"
                                End If
                            Else
                                If pinTONMode(GetBufferValue(MalibuR1.TON_PIN_VALUE)) = 0 Then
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
                            Dim binValue As String = ""
                            binValue = Int2Bin(DecodeLinear11Value(2), 8)
                            If binValue.Substring(3, 1) = "0" Then
                                lvwDecodeItem(i, 1) = "Start when Power present"
                            ElseIf binValue.Substring(4, 1) = "1" And binValue.Substring(5, 1) = "1" Then
                                lvwDecodeItem(i, 1) = "Respond to Operation on/off AND EN pin"
                            ElseIf binValue.Substring(4, 1) = "1" Then
                                lvwDecodeItem(i, 1) = "Respond to Operation on/off only"
                            ElseIf binValue.Substring(5, 1) = "1" Then
                                lvwDecodeItem(i, 1) = "Respond to EN pin only"
                            End If

                        Case "EN"
                            lvwDecodeItem(i, 1) = "High"

                        Case "Shutdown"
                            If Int2Bin(DecodeLinear11Value(2), 8).Substring(7, 1) = "0" Then
                                lvwDecodeItem(i, 1) = "Follow Shutdown Time"
                            Else
                                lvwDecodeItem(i, 1) = "Shutdown Immediately"
                            End If

                        Case "vboot"
                            If DeviceInDesign.DeviceMode = "SVID" Then
                                Dim tempSVID As Byte
                                tempSVID = GetBufferValue(MalibuR1.SVID_VBOOT)
                                If tempSVID = 254 Then
                                    lvwDecodeItem(i, 1) = "0.000 V"
                                Else
                                    ' The SVID code is offset by 49 before scaling; code 254 is
                                    ' shown as zero. For example, with vidStep 0.01 a code of 51
                                    ' gives (51+49)*0.01 = "1.000 V".
                                    lvwDecodeItem(i, 1) = Format((tempSVID + 49) * vidStep, "0.000") & " V"
                                End If
                            Else
                                tempValue = DecodeLinear16Value(33)
                                lvwDecodeItem(i, 1) = Format(tempValue, "0.000") & " V"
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
                            ' The raw byte is scaled by 2 W per count, so 50 shows as "100 W".
                            lvwDecodeItem(i, 1) = (GetBufferValue(MalibuR1.SVID_PWR_IN_MAX) * 2).ToString & " W"
                        Case "temp"
                            ' The raw byte is offset by 64, so 20 shows as "84 °C".
                            lvwDecodeItem(i, 1) = (GetBufferValue(MalibuR1.SVID_TEMP_MAX) + 64).ToString & " °C"
                        Case "delay"
                            ' Each count is 0.6667 us; 3 counts give 2.0001, formatted as "2.0
                            ' us".
                            lvwDecodeItem(i, 1) = Format(GetBufferValue(MalibuR1.SVID_ALERT_DELAY) * 0.6667, "0.0") & " us"
                        Case "srf"
                            lvwDecodeItem(i, 1) = slewRateFast(GetBufferValue(MalibuR1.SVID_SLEW_RATE_FAST)).ToString & " mV/s"
                        Case "srs"
                            ' The slow rate is the fast rate multiplied by the ratio from
                            ' slewRateSlowRatio for the slow-rate code.
                            lvwDecodeItem(i, 1) = (slewRateFast(GetBufferValue(MalibuR1.SVID_SLEW_RATE_FAST)) * slewRateSlowRatio(GetBufferValue(MalibuR1.SVID_SLEW_RATE_SLOW))).ToString & " mV/s"

                        Case Else
                            If SummaryItem(i, 3) = "1" Then
                                ' Buffer holds hex strings, two entries per command, starting at
                                ' 0x200. For command "21" the address is 0x200 + 0x21*2 = 578. A
                                ' one-byte item reads entry 578. A two-byte item places entry 579
                                ' in tempBuffer(0) and entry 578 in tempBuffer(1).
                                address = &H200 + CByte("&H" & SummaryItem(i, 4)) * 2
                                tempBuffer(0) = CByte("&H" & DeviceInDesign.Buffer(address))
                            Else
                                address = &H200 + CByte("&H" & SummaryItem(i, 4)) * 2
                                tempBuffer(0) = CByte("&H" & DeviceInDesign.Buffer(address + 1))
                                tempBuffer(1) = CByte("&H" & DeviceInDesign.Buffer(address))
                            End If

                            lvwDecodeItem(i, 1) = PMBusDecode(CByte("&H" & SummaryItem(i, 4)), tempBuffer)
                    End Select
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("Some summary items could not be decoded: " & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

        bgColor = {Color.White, Color.LightGray}

        lvwSummary1.Items.Clear()

        ' Rows 0–24 go to the first list and the rest to the second. Shading follows the overall
        ' row index, so row 25, the first row of the second list, is light gray. Heading rows are
        ' always YellowGreen.
        For i = 0 To 24
            tempLvwItem = lvwSummary1.Items.Add(lvwDecodeItem(i, 0))
            tempLvwItem.SubItems.Add(lvwDecodeItem(i, 1))
            If SummaryItem(i, 0) = "0" Then
                tempLvwItem.SubItems(0).BackColor = Color.YellowGreen
                tempLvwItem.SubItems(1).BackColor = Color.YellowGreen
            Else
                tempLvwItem.SubItems(0).BackColor = bgColor(i Mod 2)
                tempLvwItem.SubItems(1).BackColor = bgColor(i Mod 2)
            End If
        Next

        lvwSummary2.Items.Clear()

        For i = 25 To summaryItemLength - 1
            tempLvwItem = lvwSummary2.Items.Add(lvwDecodeItem(i, 0))
            tempLvwItem.SubItems.Add(lvwDecodeItem(i, 1))
            If SummaryItem(i, 0) = "0" Then
                tempLvwItem.SubItems(0).BackColor = Color.YellowGreen
                tempLvwItem.SubItems(1).BackColor = Color.YellowGreen
            Else
                tempLvwItem.SubItems(0).BackColor = bgColor(i Mod 2)
                tempLvwItem.SubItems(1).BackColor = bgColor(i Mod 2)
            End If
        Next


    End Sub
    ''' <summary>
    ''' The button's caption is its state. "Next" saves the current page and moves to the summary.
    ''' "Write to GUI" stores the design into the board model. "Write to Device" calls
    ''' WriteToDevice. Any other caption does nothing.
    ''' </summary>
    Private Sub btnWriteToDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteToDevice.Click

        Select Case Me.btnWriteToDevice.Text

            Case "Next"
                ' While the toggle button offers "Extended Settings", the user is on the basic
                ' page, so the basic values are the ones saved.
                If Me.btnSettingOptions.Text = "Extended Settings" Then
                    SaveBasicSettings()
                    currentSettings = SettingOptions.oneClick
                Else
                    SaveExtendedSettings()
                    currentSettings = SettingOptions.Adnvanced
                End If

                Me.btnSettingOptions.Text = "Back"
                Me.btnSettingOptions.Visible = True
                Me.btnSaveDeviceFile.Visible = True
                Me.tabDesignWizard.SelectedIndex = 2
                Me.Size = summaryFormSize
                Me.sptDesignWizard.Size = summarySplitterSize
                Me.sptDesignWizard.SplitterDistance = summarySplitDistance
                Me.tabDesignWizard.Size = summaryTabSize

                ' The caption becomes "Write to Device" only in online mode, and only when the
                ' selected device reported I2C OK or ForceI2cPMBusOk is set; otherwise it becomes
                ' "Write to GUI".
                If (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK Or ForceI2cPMBusOk) And OnLineMode Then
                    Me.btnWriteToDevice.Text = "Write to Device"
                Else
                    Me.btnWriteToDevice.Text = "Write to GUI"
                End If

                ' Runs after the save above, so the summary is built from the values just stored.
                UpdateSummary()

            Case "Write to GUI"
                ' Puts DeviceInDesign into the selected group and device slot of the board model;
                ' nothing is sent to hardware.
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex) = DeviceInDesign

            Case "Write to Device"
                WriteToDevice()

            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Closes the wizard without saving or writing anything.
    ''' </summary>
    Private Sub btnCancelAndExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelAndExit.Click
        Me.Close()
    End Sub

End Class
