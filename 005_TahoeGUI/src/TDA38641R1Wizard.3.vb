' Moves the device design wizard between a basic view, an extended view and a summary view,
' copying values between the form's controls and a register buffer. RestoreExtendedSettings reads
' the buffer through GetBufferValue and the Linear11 and Linear16 decoders and fills the extended
' controls. SaveBasicSettings and SaveExtendedSettings write the controls back through
' UpdateBufferValue and the encoders. Button captions act as state: btnSettingOptions' text picks
' the view to switch to, and btnWriteToDevice's text goes from "Next" to a write action.
' currentSettings records which view "Next" saved so that "Back" can reopen it. The shared vidStep
' is set from the protocol ID on restore and turned back into a protocol ID on save, and it also
' scales VBOOT codes.
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms.DataVisualization.Charting
Imports TahoeGUI.UtilityModule
Imports TahoeGUI.GlobalVariables
Imports TahoeGUI.MalibuR1RegisterModule
Imports TahoeGUI.MalibuR1RegisterModule.MalibuR1
Imports TahoeGUI.UsbCommandModule
Imports TahoeGUI.MalibuROMModule
Partial Public Class TDA38641R1Wizard
    Inherits System.Windows.Forms.Form

    ' Functions and procedures used to restore extended settings to device
    Private Sub RestoreExtendedSettings()

        Dim deltaVoutMaxList() As Single = {10.0F, 15.0F, 20.0F, 25.0F, 30.0F, 35.0F, 40.0F, 45.0F, 50.0F, 55.0F, 60.0F, 65.0F, 70.0F, 80.0F, 85.0F, 90.0F}
        Dim i As Integer

        ' Both calls run before any field below is filled, so the register values loaded next are
        ' what the controls show.
        CleanUpExtendedSettings()
        EnableDisableControlsInTestMode()

        ' Configuration
        If GetBufferValue(MalibuR1.SVID_MODE) = 1 Then
            ' DeviceMode must be set here because the VBOOT section further down reads it to pick
            ' the SVID conversion branch.
            DeviceInDesign.DeviceMode = "SVID"
        Else
            DeviceInDesign.DeviceMode = "PMBus"
        End If

        ' TON RISE
        nudExtTonRise.Value = DecodeLinear11Value(97)

        ' SWITCHING FREQUENCY
        If GetBufferValue(MalibuR1.TON_OVERRIDE_PIN) = 0 Then
            ' With the TON pin not overridden, the frequency comes from the pinTONFsw table
            ' indexed by TON_PIN_VALUE and is matched against each item's text; if no item
            ' matches, the selection is left as it was.
            For i = 0 To cboExtFsw.Items.Count - 1
                If cboExtFsw.Items(i).ToString = pinTONFsw(GetBufferValue(MalibuR1.TON_PIN_VALUE)) Then
                    cboExtFsw.SelectedIndex = i
                    Exit For
                End If
            Next
        Else
            ' In the override case register 51 is decoded, truncated to an Integer and compared
            ' with each combo item converted by CInt, the same register SaveBasicSettings and
            ' SaveExtendedSettings write the chosen frequency to.
            Dim lFsw As Integer = DecodeLinear11Value(51)
            For i = 0 To cboFsw.Items.Count - 1
                If lFsw = CInt(cboExtFsw.Items(i)) Then
                    cboExtFsw.SelectedIndex = i
                    Exit For
                End If
            Next
        End If

        ' STARTUP CONDITION
        Dim strOperation As String = ""
        ' Register 2 becomes an 8-character bit string; characters 3, 4 and 5 choose the startup
        ' condition and character 7 the EN pin behaviour. If Int2Bin puts the most significant bit
        ' first, the bytes SaveExtendedSettings writes come back unchanged: 0x1A = 00011010 gives
        ' index 1, 0x16 = 00010110 gives index 2, 0x1E = 00011110 gives index 3, and 0x02 gives
        ' index 0.
        strOperation = Int2Bin(DecodeLinear11Value(2), 8)
        ' When character 3 is "1" but characters 4 and 5 are both "0", none of the inner branches
        ' runs and the startup selection keeps its previous value.
        If strOperation.Substring(3, 1) = "0" Then
            cboExtStartupCondition.SelectedIndex = 0
        Else
            If strOperation.Substring(4, 1) = "1" And strOperation.Substring(5, 1) = "1" Then
                cboExtStartupCondition.SelectedIndex = 3
            ElseIf strOperation.Substring(4, 1) = "1" Then
                cboExtStartupCondition.SelectedIndex = 1
            ElseIf strOperation.Substring(5, 1) = "1" Then
                cboExtStartupCondition.SelectedIndex = 2
            End If
        End If

        ' ENABLE PIN BEHAVIOUR
        If strOperation.Substring(7, 1) = "0" Then
            ' Only the last character is read here, which is the one bit that separates 0x16 from
            ' 0x17 and 0x1E from 0x1F in SaveExtendedSettings.
            cboExtENPinBehavior.SelectedIndex = 0
        Else
            cboExtENPinBehavior.SelectedIndex = 1
        End If

        ' OPERATION
        Select Case DecodeLinear11Value(1)
            ' The OPERATION register is matched against the exact byte codes SaveExtendedSettings
            ' writes (0x00, 0x40, 0x80, 0x94, 0x98, 0xA4, 0xA8 as decimals); any other value
            ' leaves cboExtOperation unchanged.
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


        ' Runs before VOUT_MAX and the margins are loaded below, so its rounding acts on the
        ' values those controls hold at this point, not on the register values assigned
        ' afterwards.
        UpdateControlResolution()

        '' PROTOCOL
        Select Case GetBufferValue(MalibuR1.SVID_PROTOCOL_ID)
            ' Each protocol ID sets both the VR radio button and vidStep: IDs 4 and 10 give 0.01,
            ' and 7 and 9 give 0.005. Any other ID leaves both unchanged. SaveBasicSettings and
            ' SaveExtendedSettings reverse this mapping.
            Case 4
                radExtVR13.Checked = True
                vidStep = 0.01
            Case 7
                radExtVR13.Checked = True
                vidStep = 0.005
            Case 9
                radExtVR14.Checked = True
                vidStep = 0.005
            Case 10
                radExtVR14.Checked = True
                vidStep = 0.01
        End Select

        ' VBOOT
        Dim svidVBoot As Integer
        Dim vbootInPMBusMode As Single
        ' In the pin case the VBOOT item is matched from the pinVBTVboot table. If TON is also
        ' pin-set, the vidStep just taken from the protocol ID is replaced from one of two pin
        ' tables.
        If GetBufferValue(MalibuR1.VBOOT_OVERRIDE_PIN) = 0 Then
            'When Vboot is set by pin
            For i = 0 To cboExtVboot.Items.Count - 1
                If cboExtVboot.Items(i).ToString = pinVBTVboot(GetBufferValue(MalibuR1.VBOOT_PIN_VALUE)) Then
                    cboExtVboot.SelectedIndex = i
                    Exit For
                End If
            Next

            'Table 7 of the datasheet
            ' Get the correct vidstep
            If GetBufferValue(MalibuR1.TON_OVERRIDE_PIN) = 0 Then
                ' The table is chosen by the selected VBOOT voltage: for example, 1.2 V uses
                ' pinTonVIDMode0To1p5V, while 1.6 V and above use pinTonVIDMode1p6To1p8V, both
                ' indexed by TON_PIN_VALUE.
                Dim tempVbootValue As Single = CSng(cboExtVboot.SelectedItem.ToString)
                If tempVbootValue < 1.6 Then
                    vidStep = pinTonVIDMode0To1p5V(GetBufferValue(MalibuR1.TON_PIN_VALUE))
                Else
                    vidStep = pinTonVIDMode1p6To1p8V(GetBufferValue(MalibuR1.TON_PIN_VALUE))
                End If
            End If
        ElseIf DeviceInDesign.DeviceMode = "SVID" Then
            ' Turns the SVID VBOOT code into volts: 254 is read as 0 V (the OFF code
            ' SaveBasicSettings writes), and any other nonzero code c gives (c + 49) * vidStep.
            ' For example, 51 at 0.01 gives 1.0 V, and 71 at 0.005 gives 0.6 V. Code 0 leaves the
            ' value at 0. The item is then matched by exact Single equality.
            svidVBoot = GetBufferValue(MalibuR1.SVID_VBOOT)
            If svidVBoot = 254 Then
                vbootInPMBusMode = 0
            ElseIf svidVBoot <> 0 Then
                vbootInPMBusMode = (svidVBoot + 49) * vidStep
            End If
            For i = 0 To cboExtVboot.Items.Count - 1
                If vbootInPMBusMode = CSng(cboExtVboot.Items(i)) Then
                    cboExtVboot.SelectedIndex = i
                    Exit For
                End If
            Next
        ElseIf DeviceInDesign.DeviceMode = "PMBus" Then
        End If

        ' VOUT_MAX
        nudExtVoutMax.Value = DecodeLinear16Value(36)

        ' VOUT_MARGIN_HIGH
        nudExtMarginHigh.Value = DecodeLinear16Value(37)

        ' VOUT_MARGIN_LOW
        nudExtMarginLow.Value = DecodeLinear16Value(38)

        ' VOUT_TRANSITION_RATE
        nudExtTransitionRate.Value = DecodeLinear11Value(39)

        ' VOUT_OV_FAULT_RESPONSE
        Dim strVoutOVFR As String = ""

        ' The fault response byte is tested against strIgnore (two characters), then strShutdown
        ' (five), then strRetry (two), in that order, and a value matching none leaves the
        ' selection unchanged. For retry, characters 2–4 and 5–7 are 3-bit indices from 0 to 7 for
        ' the retry and delay combos.
        strVoutOVFR = Int2Bin(DecodeLinear11Value(65), 8)
        If strVoutOVFR.Substring(0, 2) = strIgnore Then
            cboExtOVFaultResponse.SelectedIndex = 0
        ElseIf strVoutOVFR.Substring(0, 5) = strShutdown Then
            cboExtOVFaultResponse.SelectedIndex = 1
        ElseIf strVoutOVFR.Substring(0, 2) = strRetry Then
            cboExtOVFaultResponse.SelectedIndex = 2
            cboExtOVFaultResponseRetry.SelectedIndex = Bin2Int(strVoutOVFR.Substring(2, 3), False)
            cboExtOVFaultResponseDelay.SelectedIndex = Bin2Int(strVoutOVFR.Substring(5, 3), False)
        End If

        ' VOUT_UV_FAULT_RESPONSE
        Dim strVoutUVFR As String = ""

        ' Same bit layout and test order as the OV fault response, applied to register 69.
        strVoutUVFR = Int2Bin(DecodeLinear11Value(69), 8)
        If strVoutUVFR.Substring(0, 2) = strIgnore Then
            cboExtUVFaultResponse.SelectedIndex = 0
        ElseIf strVoutUVFR.Substring(0, 5) = strShutdown Then
            cboExtUVFaultResponse.SelectedIndex = 1
        ElseIf strVoutUVFR.Substring(0, 2) = strRetry Then
            cboExtUVFaultResponse.SelectedIndex = 2
            cboExtUVFaultResponseRetry.SelectedIndex = Bin2Int(strVoutUVFR.Substring(2, 3), False)
            cboExtUVFaultResponseDelay.SelectedIndex = Bin2Int(strVoutUVFR.Substring(5, 3), False)
        End If

        ' OT_WARN_LIMIT
        nudExtOTWarnLimit.Value = DecodeLinear11Value(81)

        ' OT_FAULT_LIMIT
        nudExtOTFaultLimit.Value = DecodeLinear11Value(79)

        ' OT_FAULT_RESPONSE
        Select Case DecodeLinear11Value(80)
            ' The codes 0, 128 and 192 are the bytes SaveExtendedSettings writes for indices 0 to
            ' 2; other values leave the selection as it was.
            Case 0
                cboExtOTFaultResponse.SelectedIndex = 0
            Case 128
                cboExtOTFaultResponse.SelectedIndex = 1
            Case 192
                cboExtOTFaultResponse.SelectedIndex = 2
        End Select

        ' AOCP
        If GetBufferValue(MalibuR1.ILIM_AOCP_OVERRIDE_PIN) = 0 Then
            ' The pin case matches the pinILIMAOCP entry for ILIM_PIN_VALUE by text.
            For i = 0 To cboExtAOCP.Items.Count - 1
                If cboExtAOCP.Items(i).ToString = pinILIMAOCP(GetBufferValue(MalibuR1.ILIM_PIN_VALUE)) Then
                    cboExtAOCP.SelectedIndex = i
                    Exit For
                End If
            Next
        Else
            Dim svidAOCPSetting As Integer

            'Get AOCP setting if set by SVID command
            svidAOCPSetting = GetBufferValue(MalibuR1.AOCP_THRESH_SEL)
            ' AOCP_THRESH_SEL values 0 to 5 map straight to combo indices, and anything larger is
            ' shown as index 6, so the combo needs at least seven items.
            If svidAOCPSetting > 5 Then
                cboExtAOCP.SelectedIndex = 6
            Else
                cboExtAOCP.SelectedIndex = svidAOCPSetting
            End If
        End If

        ' DOCP
        If GetBufferValue(MalibuR1.ILIM_DOCP_OVERRIDE_PIN) = 1 Then
            ' Only one of the two DOCP controls is visible at a time. SaveExtendedSettings writes
            ' register 70 from nudExtDOCP only in this case.
            nudExtDOCP.Value = DecodeLinear11Value(70)
            cboExtDOCP.Visible = False
            nudExtDOCP.Visible = True
        Else
            ' The DOCP combo index is the raw ILIM_PIN_VALUE, the same pin value the AOCP pin
            ' lookup above uses.
            cboExtDOCP.SelectedIndex = GetBufferValue(MalibuR1.ILIM_PIN_VALUE)
            nudExtDOCP.Visible = False
            cboExtDOCP.Visible = True
        End If

        ' IOUT_OC_Fault_Response
        Dim strIoutOCFR As String = ""

        ' This combo has no Ignore entry, so Shutdown is index 0 and Retry is index 1, one lower
        ' than in the OV and UV combos; a strIgnore-prefixed value leaves it unchanged.
        strIoutOCFR = Int2Bin(DecodeLinear11Value(71), 8)
        If strIoutOCFR.Substring(0, 5) = strShutdown Then
            cboExtOCFaultResponse.SelectedIndex = 0
        ElseIf strIoutOCFR.Substring(0, 2) = strRetry Then
            cboExtOCFaultResponse.SelectedIndex = 1
            cboExtOCFaultResponseRetry.SelectedIndex = Bin2Int(strIoutOCFR.Substring(2, 3), False)
            cboExtOCFaultResponseDelay.SelectedIndex = Bin2Int(strIoutOCFR.Substring(5, 3), False)
        End If

        ' SMBUS/SVID settings

        ' SVID_ADDRESS
        nudExtSvidAddress.Value = GetBufferValue(MalibuR1.SVID_LOCAL_ADDRESS)

        ' SVID_ALL_CALL
        cboExtAllCallAddr.SelectedIndex = GetBufferValue(MalibuR1.SVID_ALLCALL_ACT)

        ' SVID_ICC_MAX
        nudExtIccMax.Value = GetBufferValue(MalibuR1.SVID_ICC_MAX)

        ' SVID_POUT_MAX
        nudExtPinMax.Value = GetBufferValue(MalibuR1.SVID_PWR_IN_MAX) * 2

        ' SVID_TEMP_MAX
        nudExtTempMax.Value = GetBufferValue(MalibuR1.SVID_TEMP_MAX) + 64

        ' SVID_ALERT_DELAY
        nudExtAlertDelay.Value = GetBufferValue(MalibuR1.SVID_ALERT_DELAY)

        ' SVID_SLEW_RATE
        cboExtSlewRateFast.SelectedIndex = GetBufferValue(MalibuR1.SVID_SLEW_RATE_FAST)
        ' The fast and slow slew rate fields are written straight to combo indices, so each raw
        ' value must be below that combo's item count.
        cboExtSlewRateSlow.SelectedIndex = GetBufferValue(MalibuR1.SVID_SLEW_RATE_SLOW)

        ' Get the VID step
        If vidStep = 0.005F Then
            ' Uses vidStep as it stands after the protocol and pin overrides above; any value
            ' other than 0.005 selects the 10 mV button.
            radExt5mV.Checked = True
        Else
            radExt10mV.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Fixes the three output voltage spinners to 5 mV steps with three decimals and sets the 2.555
    ''' limits kept in maxMarginhigh, maxMarginLow and maxVoutMax, then snaps each current value
    ''' onto that grid.
    ''' </summary>
    Private Sub UpdateControlResolution()
        maxMarginhigh = 2.555
        nudExtMarginHigh.Increment = 0.005
        nudExtMarginHigh.DecimalPlaces = 3

        maxMarginLow = 2.555
        nudExtMarginLow.Increment = 0.005
        nudExtMarginLow.DecimalPlaces = 3

        maxVoutMax = 2.555
        nudExtVoutMax.Increment = 0.005
        nudExtVoutMax.DecimalPlaces = 3

        'Round up voltages
        If (nudExtVoutMax.Value Mod nudExtVoutMax.Increment) <> 0 Then
            ' Decimal Mod is exact, so only values off the 5 mV grid are rewritten. For example,
            ' 1.2013 / 0.005 = 240.26 rounds to 240, giving 1.200. Math.Round on a Decimal rounds
            ' halves to even, so 240.5 steps also become 240.
            nudExtVoutMax.Value = Math.Round(nudExtVoutMax.Value / nudExtVoutMax.Increment) * nudExtVoutMax.Increment
        End If
        If (nudExtMarginHigh.Value Mod nudExtMarginHigh.Increment) <> 0 Then
            nudExtMarginHigh.Value = Math.Round(nudExtMarginHigh.Value / nudExtMarginHigh.Increment) * nudExtMarginHigh.Increment
        End If
        If (nudExtMarginLow.Value Mod nudExtMarginLow.Increment) <> 0 Then
            nudExtMarginLow.Value = Math.Round(nudExtMarginLow.Value / nudExtMarginLow.Increment) * nudExtMarginLow.Increment
        End If
    End Sub

    ' Functions and procedures used to write setting to device
    Private Sub btnWriteToDevice_Click(sender As Object, e As EventArgs) Handles btnWriteToDevice.Click
        ' "Next" saves whichever view is showing (the caption "Extended Settings" means the basic
        ' view is up) and records it in currentSettings. It then switches to tab 2 with the
        ' summary sizes.
        Select Case btnWriteToDevice.Text
            Case "Next"
                ' Save basic settings when extended settings are shown
                ' Save extended settings when basic setting are shown
                If btnSettingOptions.Text = "Extended Settings" Then
                    ' currentSettings = 0 tells the "Back" case in btnAdvanceOptions_Click to
                    ' reopen the basic view; 1 reopens the extended view.
                    SaveBasicSettings()
                    currentSettings = 0
                Else
                    SaveExtendedSettings()
                    currentSettings = 1
                End If

                'Show summary
                btnSettingOptions.Text = "Back"
                btnSettingOptions.Visible = True
                btnSaveDeviceFile.Visible = True
                tabDesignWizard.SelectedIndex = 2
                Me.Size = summaryFormSize
                sptDesignWizard.Size = summarySplitterSize
                sptDesignWizard.SplitterDistance = summarySplitDistance
                tabDesignWizard.Size = summaryTabSize

                'Change button text to 'Write ...'
                If (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK Or ForceI2cPMBusOk) And OnLineMode Then
                    ' A real device write is offered only when the selected device reports i2cOK
                    ' (or ForceI2cPMBusOk is set) and the GUI is online; otherwise the summary can
                    ' only be written into the board model.
                    btnWriteToDevice.Text = "Write to Device"
                Else
                    btnWriteToDevice.Text = "Write to GUI"
                End If

                'Update summary
                UpdateSummary()

            Case "Write to GUI"
                ' Puts DeviceInDesign into the selected board slot; nothing is sent to hardware on
                ' this path.
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex) = DeviceInDesign

            Case "Write to Device"
                WriteToDevice()

        End Select
    End Sub

    Private Sub btnCancelAndExit_Click(sender As Object, e As EventArgs) Handles btnCancelAndExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Handles btnSettingOptions despite its name; its caption decides which of three transitions
    ''' happens.
    ''' </summary>
    Private Sub btnAdvanceOptions_Click(sender As Object, e As EventArgs) Handles btnSettingOptions.Click
        ' Each view change resets the write button to "Next", so a write action is only reachable
        ' again from the summary.
        btnWriteToDevice.Text = "Next"
        Select Case btnSettingOptions.Text
            Case "Extended Settings"
                ' Basic values are saved first so that RestoreExtendedSettings reads a buffer that
                ' already holds the basic edits.
                SaveBasicSettings()
                RestoreExtendedSettings()
                btnSettingOptions.Text = "Basic Settings"
                tabDesignWizard.SelectedIndex = 1
            Case "Basic Settings"
                ' SaveExtendedSettings is not called on this path, so edits made in the extended
                ' controls never reach the buffer if the user confirms.
                If MsgBox("Extended Settings will be lost. Continue?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                    RestoreBasicSettings()
                    btnSettingOptions.Text = "Extended Settings"
                    tabDesignWizard.SelectedIndex = 0
                End If
            Case "Back"
                ' Reopens the view that "Next" saved, then restores the original form, splitter
                ' and tab geometry that the summary replaced.
                Select Case currentSettings
                    Case 0
                        btnSettingOptions.Text = "Extended Settings"
                        RestoreBasicSettings()
                        btnSettingOptions.Visible = True
                        tabDesignWizard.SelectedIndex = 0
                        btnSaveDeviceFile.Visible = False

                    Case 1
                        btnSettingOptions.Text = "Basic Settings"
                        btnSettingOptions.Visible = True
                        RestoreExtendedSettings()
                        tabDesignWizard.SelectedIndex = 1
                        btnSaveDeviceFile.Visible = False

                End Select
                Me.Size = originalFormSize
                sptDesignWizard.Size = originalSplitterSize
                sptDesignWizard.SplitterDistance = originalSplitDistance
                tabDesignWizard.Size = originalTabSize
        End Select

    End Sub

    ''' <summary>
    ''' Copies the basic view into DeviceInDesign and the register buffer. Fields that can also be
    ''' set by a pin are written only in test mode, and only when that field's override bit is 1.
    ''' </summary>
    Private Sub SaveBasicSettings()

        ' DEVICE_NAME
        DeviceInDesign.DeviceText = txtDeviceName.Text

        ' R0_LOOP_NAME

        DeviceInDesign.LoopNumber(0).LoopText = txtRailName.Text
        DeviceInDesign.LoopNumber(0).nudVin = CSng(nudVin.Value)


        ' SVID_ICC_MAX/ICC_MAX
        If GetBufferValue(MalibuR1.ILIM_DOCP_OVERRIDE_PIN) = 1 Then
            ' The current limit is written only when the DOCP override bit is set: as a raw
            ' SVID_ICC_MAX integer in SVID mode, or as a Linear11 value in register 70 in PMBus
            ' mode (the register the extended DOCP spinner uses).
            Select Case DeviceInDesign.DeviceMode
                Case "SVID"
                    UpdateBufferValue(MalibuR1.SVID_ICC_MAX, CInt(nudIccMax.Value))
                Case "PMBus"
                    EncodeLinear11Value(70, CSng(nudIccMax.Value))
            End Select
        End If

        ' SVID_ADDRESS
        UpdateBufferValue(MalibuR1.SVID_LOCAL_ADDRESS, CInt(nudSvidAddress.Value))

        ' SVID_ALL_CALL
        UpdateBufferValue(MalibuR1.SVID_ALLCALL_ACT, cboAllCallAddr.SelectedIndex)

        ' PROTOCOL
        Dim SVIDProtocol As Integer = 0

        ' Reverses the restore mapping (VR13 gives 4 or 7, VR14 gives 10 or 9, for 10 mV or 5 mV).
        ' With no radio checked or an unexpected vidStep, SVIDProtocol stays 0 and the register
        ' keeps its value.
        If radVR13.Checked Then
            If vidStep = 0.01F Then
                SVIDProtocol = 4
            ElseIf vidStep = 0.005F Then
                SVIDProtocol = 7
            End If
            DeviceInDesign.VRMode = "VR13.0"
        ElseIf radVR14.Checked Then
            If vidStep = 0.01F Then
                SVIDProtocol = 10
            ElseIf vidStep = 0.005F Then
                SVIDProtocol = 9
            End If
            DeviceInDesign.VRMode = "VR14.0"
        End If
        If SVIDProtocol <> 0 Then
            UpdateBufferValue(MalibuR1.SVID_PROTOCOL_ID, SVIDProtocol)
        End If

        ' Every write in this block is gated twice: by isTestMode, and by the matching override
        ' bit being 1, so pin-set fields are never overwritten here.
        If isTestMode Then
            ' AOCP
            If GetBufferValue(MalibuR1.ILIM_AOCP_OVERRIDE_PIN) = 1 Then
                UpdateBufferValue(MalibuR1.AOCP_THRESH_SEL, cboAOCP.SelectedIndex)
            End If

            ' Zero cycles
            If GetBufferValue(MalibuR1.LCF_ZERO_OVERRIDE_PIN) = 1 Then
                UpdateBufferValue(MalibuR1.LOOP_COMPENSATION_FILTER_ZERO_0, cboZeroSettings.SelectedIndex)
            End If


            'SVID_VBOOT

            If GetBufferValue(MalibuR1.VBOOT_OVERRIDE_PIN) = 1 Then
                ' Reverses the restore conversion: index 0 (0 V) becomes the OFF code 254, and any
                ' other voltage v becomes v / vidStep − 49. For example, 1.0 V at 0.01 gives 51,
                ' stored in an Integer.
                Dim svidVbootValue As Integer = 0
                If cboVboot.SelectedIndex = 0 Then       '0V is selected
                    svidVbootValue = 254 'OFF command
                Else
                    svidVbootValue = CSng(cboVboot.SelectedItem.ToString) / vidStep - 49
                End If
                UpdateBufferValue(MalibuR1.SVID_VBOOT, svidVbootValue)
            End If

            ' OVP type
            If GetBufferValue(MalibuR1.ROVP_OVERRIDE_PIN) = 1 Then
                ' RELATIVE_OVP_THRESH_EN picks the form: a nonzero value stores a combo index as a
                ' relative threshold, and zero stores an absolute voltage as Linear16 in register
                ' 64.
                If GetBufferValue(MalibuR1.RELATIVE_OVP_THRESH_EN) <> 0 Then
                    UpdateBufferValue(MalibuR1.RELATIVE_OVP_THRESH, cboROVP.SelectedIndex) 'Relative OVP
                Else
                    EncodeLinear16Value(64, CSng(nudVoutOVFaultLimit.Value))      'Fixed OVP 
                End If
            End If

            ' FOVP
            If GetBufferValue(MalibuR1.FOVP_OVERRIDE_PIN) = 1 Then
                UpdateBufferValue(MalibuR1.FIXED_OVP_THRESH, cboFOVP.SelectedIndex)
            End If

            ' Switching frequency
            If GetBufferValue(MalibuR1.TON_OVERRIDE_PIN) = 1 Then
                ' Register 51 is the register RestoreExtendedSettings decodes when TON is
                ' overridden; the value is also copied into the loop model.
                EncodeLinear11Value(51, CInt(cboFsw.SelectedItem.ToString))
                DeviceInDesign.LoopNumber(0).SwitchFrequency = CSng(cboFsw.SelectedItem.ToString)
            End If

            '=================================================
            ' FCCM
            If GetBufferValue(MalibuR1.FCCM_OVERRIDE_PIN) = 1 Then
                If radFCCM.Checked Then
                    UpdateBufferValue(MalibuR1.FCCM_MODE, 1)
                Else
                    UpdateBufferValue(MalibuR1.FCCM_MODE, 0)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Copies the extended view into the buffer, mostly as reversals of RestoreExtendedSettings.
    ''' The SVID power limit is stored halved (301 becomes 150, because CInt rounds halves to even)
    ''' and the temperature limit less 64 (100 becomes 36), matching the ×2 and +64 applied when
    ''' loading.
    ''' </summary>
    Private Sub SaveExtendedSettings()

        Dim tempInt As Integer
        Dim dblValue As Double

        ' TON_RISE
        dblValue = nudExtTonRise.Value / 0.5
        ' The spinner value is divided by 0.5 before encoding, so 2.5 is stored as 5.0.
        EncodeLinear11Value(97, CSng(dblValue))

        ' CONFIG
        Dim OnOffConfig As Byte = Nothing
        ' The EN pin behaviour only changes the low bit in cases 2 and 3; an unmatched index
        ' leaves OnOffConfig at 0.
        Select Case cboExtStartupCondition.SelectedIndex

            Case 0 'No start-up condition
                OnOffConfig = &H2       'VendorByte2 = 0x02

            Case 1 'VIN Only
                OnOffConfig = &H1A      'VendorByte2 = 0x1A

            Case 2 'ENABLE Pin Only
                If cboExtENPinBehavior.SelectedIndex = 0 Then 'ENAbel Pin absent
                    OnOffConfig = &H16  'VendorByte2 = 0x16
                Else                      'ENAbel Pin present
                    OnOffConfig = &H17  'VendorByte2 = 0x17
                End If

            Case 3 'ENABLE Pin and VIN
                If cboExtENPinBehavior.SelectedIndex = 0 Then 'ENAbel Pin absent
                    OnOffConfig = &H1E  'VendorByte2 = 0x1E
                Else                      'ENAbel Pin present
                    OnOffConfig = &H1F  'VendorByte2 = 0x1F
                End If
        End Select
        ' This byte goes to register 2, the register RestoreExtendedSettings decodes as a bit
        ' string for startup and EN behaviour.
        EncodeLinear11Value(2, OnOffConfig)

        '!------------------------------------------------
        'OPERATION
        Dim OperationSetting As Byte = Nothing
        ' The index-to-byte table is the exact reverse of the OPERATION Select Case in
        ' RestoreExtendedSettings; with no selection the byte stays 0.
        Select Case cboExtOperation.SelectedIndex

            Case 0 'OFF: Immediate off (no sequencing)
                OperationSetting = &H0    'VendorByte1 = 0x00

            Case 1 'SOFT OFF:
                OperationSetting = &H40   'VendorByte1 = 0x40

            Case 2 ' ON
                OperationSetting = &H80   'VendorByte1 = 0x80

            Case 3 'ON: Grade 1
                OperationSetting = &H94   'VendorByte1 = 0x94

            Case 4 'ON: Grade 2
                OperationSetting = &H98   'VendorByte1 = 0x98

            Case 5 'ON: Grade 1
                OperationSetting = &HA4   'VendorByte1 = 0xA4

            Case 6 'ON: Grade 2
                OperationSetting = &HA8   'VendorByte1 = 0xA8
        End Select
        ' Register 1 is written as Linear11 and read back through DecodeLinear11Value.
        EncodeLinear11Value(1, OperationSetting)

        '!------------------------------------------------
        'ON_OFF_CONFIG
        '- Set to 0
        EncodeLinear11Value(41, 0)

        '!------------------------------------------------
        'VOUT_MAX
        EncodeLinear16Value(36, CSng(nudExtVoutMax.Value))

        '!------------------------------------------------
        'VOUT_MARGIN_HIGH
        EncodeLinear16Value(37, CSng(nudExtMarginHigh.Value))

        '!------------------------------------------------
        'VOUT_MARGIN_LOW
        EncodeLinear16Value(38, CSng(nudExtMarginLow.Value))

        '!------------------------------------------------
        'VOUT_TRANSITION_RATE
        EncodeLinear11Value(39, CSng(nudExtTransitionRate.Value))

        '!------------------------------------------------
        'VOUT_OV_FAULT_RESPONSE
        Dim strVoutOVFR As String = Int2Bin(0, 8)
        ' Starts from eight zeros, which is kept for index 0. Shutdown keeps the last three zero
        ' characters after strShutdown, and retry adds two 3-bit fields after strRetry. For
        ' example, retry index 3 and delay 5 give strRetry & "011" & "101", the positions
        ' RestoreExtendedSettings reads.
        If cboExtOVFaultResponse.SelectedIndex <> 0 Then
            If cboExtOVFaultResponse.SelectedIndex = 1 Then
                'Shutdown
                strVoutOVFR = strShutdown & strVoutOVFR.Substring(5, 3)
            ElseIf cboExtOVFaultResponse.SelectedIndex = 2 Then
                'Retry
                strVoutOVFR = strRetry & Int2Bin(cboExtOVFaultResponseRetry.SelectedIndex, 3) & Int2Bin(cboExtOVFaultResponseDelay.SelectedIndex, 3)
            End If
        End If
        ' Bin2Byte turns the bit string back into a byte before it is encoded into register 65.
        tempInt = Bin2Byte(strVoutOVFR)
        EncodeLinear11Value(65, tempInt)

        '!------------------------------------------------
        'VOUT_UV_FAULT_RESPONSE
        Dim strVoutUVFR As String = Int2Bin(0, 8)
        If cboExtUVFaultResponse.SelectedIndex <> 0 Then
            If cboExtUVFaultResponse.SelectedIndex = 1 Then
                'Shutdown
                strVoutUVFR = strShutdown & strVoutUVFR.Substring(5, 3)
            ElseIf cboExtUVFaultResponse.SelectedIndex = 2 Then
                'Retry
                strVoutUVFR = strRetry & Int2Bin(cboExtUVFaultResponseRetry.SelectedIndex, 3) & Int2Bin(cboExtUVFaultResponseDelay.SelectedIndex, 3)
            End If
        End If
        tempInt = Bin2Byte(strVoutUVFR)
        EncodeLinear11Value(69, tempInt)

        '------------------------------------------------
        ' OT_WARN_LIMIT
        EncodeLinear11Value(81, CSng(nudExtOTWarnLimit.Value))

        ' OT_FAULT_LIMIT
        EncodeLinear11Value(79, CSng(nudExtOTFaultLimit.Value))

        ' OT_FAULT_RESPONSE
        Dim tempByte As Byte = Nothing
        ' 0, 128 and 192 are the codes RestoreExtendedSettings maps back to indices 0, 1 and 2; an
        ' unmatched index stays 0.
        Select Case cboExtOTFaultResponse.SelectedIndex

            Case 0 'Ignore
                tempByte = 0 'VendorByte1 = 0x00

            Case 1 'Shutdown
                tempByte = 128 '                  0x80

            Case 2 'part shutdown
                tempByte = 192 'VendorByte1 = 0xC0

        End Select
        EncodeLinear11Value(80, tempByte)

        ' IOUT_OC_FAULT_LIMIT
        If GetBufferValue(MalibuR1.ILIM_DOCP_OVERRIDE_PIN) = 1 Then
            ' Written only when the DOCP override bit is set, the same condition under which
            ' RestoreExtendedSettings shows nudExtDOCP instead of the pin combo.
            EncodeLinear11Value(70, CSng(nudExtDOCP.Value))
        End If

        'IOUT_OC_Fault_Response
        Dim strIoutOCFR As String = Int2Bin(0, 8)
        ' Index 0 is Shutdown here, with no Ignore option; with no selection the byte stays all
        ' zeros.
        If cboExtOCFaultResponse.SelectedIndex = 0 Then
            ' Shutdown
            strIoutOCFR = strShutdown & strIoutOCFR.Substring(5, 3)
        ElseIf cboExtOCFaultResponse.SelectedIndex = 1 Then
            ' Retry
            strIoutOCFR = strRetry & Int2Bin(cboExtOCFaultResponseRetry.SelectedIndex, 3) & Int2Bin(cboExtOCFaultResponseDelay.SelectedIndex, 3)
        End If
        ' tempByte is reused from OT_FAULT_RESPONSE; the value encoded into register 71 comes only
        ' from strIoutOCFR.
        tempByte = Bin2Byte(strIoutOCFR)
        EncodeLinear11Value(71, tempByte)

        'SMBUS/SVID settings

        ' SVID_ADDRESS
        UpdateBufferValue(MalibuR1.SVID_LOCAL_ADDRESS, CInt(nudExtSvidAddress.Value))

        ' SVID_ALL_CALL
        UpdateBufferValue(MalibuR1.SVID_ALLCALL_ACT, cboExtAllCallAddr.SelectedIndex)

        ' SVID_ICC_MAX/ICC_MAX

        UpdateBufferValue(MalibuR1.SVID_ICC_MAX, CInt(nudExtIccMax.Value))

        ' SVID_POUT_MAX
        UpdateBufferValue(MalibuR1.SVID_PWR_IN_MAX, CInt(nudExtPinMax.Value / 2))

        ' SVID_TEMP_MAX
        UpdateBufferValue(MalibuR1.SVID_TEMP_MAX, CInt(nudExtTempMax.Value - 64))

        ' SVID_ALERT_DELAY
        UpdateBufferValue(MalibuR1.SVID_ALERT_DELAY, CInt(nudExtAlertDelay.Value))

        ' SVID_SLEW_RATE
        UpdateBufferValue(MalibuR1.SVID_SLEW_RATE_FAST, cboExtSlewRateFast.SelectedIndex)
        UpdateBufferValue(MalibuR1.SVID_SLEW_RATE_SLOW, cboExtSlewRateSlow.SelectedIndex)

        ' PROTOCOL
        Dim SVIDProtocol As Integer = 0

        ' Same protocol mapping as in SaveBasicSettings, but reading the extended radio buttons.
        If radExtVR13.Checked Then
            If vidStep = 0.01F Then
                SVIDProtocol = 4
            ElseIf vidStep = 0.005F Then
                SVIDProtocol = 7
            End If
            DeviceInDesign.VRMode = "VR13.0"
        ElseIf radExtVR14.Checked Then
            If vidStep = 0.01F Then
                SVIDProtocol = 10
            ElseIf vidStep = 0.005F Then
                SVIDProtocol = 9
            End If
            DeviceInDesign.VRMode = "VR14.0"
        End If
        ' A zero protocol means no VR radio was checked or vidStep was not 0.005 or 0.01, so the
        ' protocol register keeps its current value.
        If SVIDProtocol <> 0 Then
            UpdateBufferValue(MalibuR1.SVID_PROTOCOL_ID, SVIDProtocol)
        End If

        ' As in the basic save, pin-overridable fields are written only in test mode with their
        ' override bit set.
        If isTestMode Then
            'Switching frequency
            If GetBufferValue(MalibuR1.TON_OVERRIDE_PIN) = 1 Then
                ' VBOOT below goes as a Linear16 voltage to register 33, while SaveBasicSettings
                ' writes an SVID code to SVID_VBOOT instead.
                EncodeLinear11Value(51, CSng(cboExtFsw.SelectedItem.ToString))
                DeviceInDesign.LoopNumber(0).SwitchFrequency = CSng(cboExtFsw.SelectedItem.ToString)
            End If

            ' SVID_VBOOT/VOUT_COMMAND
            If GetBufferValue(MalibuR1.VBOOT_OVERRIDE_PIN) = 1 Then
                'THIS IS SVID MODE
                EncodeLinear16Value(33, CSng(cboExtVboot.SelectedItem.ToString))
            End If

            ' AOCP
            If GetBufferValue(MalibuR1.ILIM_AOCP_OVERRIDE_PIN) = 1 Then
                ' Stores the combo index directly; RestoreExtendedSettings shows any stored value
                ' above 5 as index 6.
                UpdateBufferValue(MalibuR1.AOCP_THRESH_SEL, cboExtAOCP.SelectedIndex)
            End If
        End If
    End Sub

    ' Save settings to file
    Private Sub btnSaveDeviceFile_Click(sender As Object, e As EventArgs) Handles btnSaveDeviceFile.Click
        ' Offers .xsf files first, with overwrite confirmation; the file is written only when the
        ' user confirms.
        Dim SaveFileDialog As New System.Windows.Forms.SaveFileDialog
        SaveFileDialog.DefaultExt = "xsf"
        SaveFileDialog.Filter = "XDP System File (*.xsf)|*.xsf|All files (*.*)|*.*"
        SaveFileDialog.FilterIndex = 1
        SaveFileDialog.OverwritePrompt = True
        SaveFileDialog.Title = "Save File"

        ' MalibuSaveDeviceFile receives the selected group and device indices rather than
        ' DeviceInDesign, so what it saves depends on what those indices refer to.
        If SaveFileDialog.ShowDialog = DialogResult.OK Then
            MalibuSaveDeviceFile(SaveFileDialog.FileName, SelectedGroupIndex, SelectedDeviceIndex)
        End If
        ' The dialog is disposed whether or not a file was chosen.
        SaveFileDialog.Dispose()
        SaveFileDialog = Nothing
    End Sub


End Class
