' Moves a voltage regulator design between the wizard's basic and extended settings pages, a
' shared register buffer and the device. Restore routines read the buffer through GetBufferValue
' and the Linear11/Linear16 decoders into controls. Save routines run the reverse encoders, so
' each control's value goes back to the register it came from. The two footer buttons form a small
' state machine keyed on their own captions. btnSettingOptions swaps pages and records in
' currentSettings which page to return to. btnWriteToDevice advances to the summary, then either
' stores DeviceInDesign in the board model or writes to hardware.
Imports System.Math

Partial Public Class TDA38641R2Wizard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the extended-settings controls from the register buffer, so the order of steps
    ''' matters. DeviceMode is set first because the Vboot branch reads it. vidStep is taken from
    ''' the SVID protocol ID and may then be replaced from a pin table. It is then used to turn a
    ''' VID code into volts, and at the end it is mirrored into the 5 mV/10 mV radio buttons. A
    ''' value that matches no case leaves that control's previous selection in place.
    ''' </summary>
    Private Sub RestoreExtendedSettings()
        Dim i As Integer
        Dim opValue As Integer

        Dim vidCodeValue As Integer   'In SVID
        Dim vcoreValue As Single

        Dim onBoardFanSpeeds() As Single = {10.0, 15.0, 20.0, 25.0, 30.0, 35.0, 40.0, 45.0, 50.0, 55.0, 60.0, 65.0, 70.0, 80.0, 85.0, 90.0}

        'Restore Extended settings
        CleanUpExtendedSettings()
        EnableDisableControlsInTestMode()

        ' SVID_MODE 1 selects SVID; any other value, including 0, is treated as PMBus. The Vboot
        ' decoding below and SaveBasicSettings both branch on this string.
        If GetBufferValue(MalibuR1.SVID_MODE) = 1 Then
            DeviceInDesign.DeviceMode = "SVID"
        Else
            DeviceInDesign.DeviceMode = "PMBus"

        End If

        ' Register 97 is the one SaveExtendedSettings writes from this control. Assigning a
        ' NumericUpDown a value outside its Minimum and Maximum throws
        ' ArgumentOutOfRangeException, so decoded values assigned here and below must fit each
        ' control's range.
        nudExtTonRise.Value = DecodeLinear11Value(97)

        'Switching Freq

        If GetBufferValue(MalibuR1.TON_OVERRIDE_PIN) = 0 Then
            ' Override pin 0 means the frequency comes from the pin: the pin value indexes
            ' pinTONFsw and the combo item with the same text is selected. With no match the
            ' selection is left unchanged.
            For i = 0 To cboExtFsw.Items.Count - 1
                If cboExtFsw.Items(i).ToString = pinTONFsw(GetBufferValue(MalibuR1.TON_PIN_VALUE)) Then
                    cboExtFsw.SelectedIndex = i
                    Exit For
                End If
            Next i
        Else
            ' With the override set, the frequency is the integer decoded from register 51,
            ' compared with each item through CInt. This is the same register the Save routines
            ' write in test mode.
            opValue = DecodeLinear11Value(51)
            For i = 0 To cboExtFsw.Items.Count - 1
                If opValue = CInt(cboExtFsw.Items(i)) Then
                    cboExtFsw.SelectedIndex = i
                    Exit For
                End If
            Next i
        End If

        Dim strOperation As String = ""

        'Operation
        strOperation = Int2Bin(DecodeLinear11Value(2), 8)

        ' Reverses the startup table in SaveExtendedSettings. Read most significant bit first, 26
        ' is 00011010: characters 3 and 4 are 1 and character 5 is 0, giving index 1. 30
        ' (00011110) has both 4 and 5 set and gives index 3. 2 (00000010) has 0 at character 3 and
        ' gives index 0. If character 3 is 1 while 4 and 5 are both 0, no index is set.
        If strOperation.Substring(3, 1) = "0" Then
            'Disable unit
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

        'EN
        If strOperation.Substring(7, 1) = "0" Then
            ' The last character separates the paired codes, so 22 (ending 0) restores index 0 and
            ' 23 (ending 1) restores index 1, matching what SaveExtendedSettings picks from this
            ' combo.
            cboExtENPinBehavior.SelectedIndex = 0
        Else
            cboExtENPinBehavior.SelectedIndex = 1
        End If

        ' Register 1 holds one of seven bytes that SaveExtendedSettings writes from the same combo
        ' index. These cases are that table inverted, and any other value leaves the selection as
        ' it was.
        Select Case DecodeLinear11Value(1)
            Case &H0
                cboExtOperation.SelectedIndex = 0
            Case &H40
                cboExtOperation.SelectedIndex = 1
            Case &H80
                cboExtOperation.SelectedIndex = 2
            Case &H94
                cboExtOperation.SelectedIndex = 3
            Case &H98
                cboExtOperation.SelectedIndex = 4
            Case &HA4
                cboExtOperation.SelectedIndex = 5
            Case &HA8
                cboExtOperation.SelectedIndex = 6
        End Select

        'Set VID setp...
        UpdateControlResolution()

        'VCore
        Dim svidProtocalID As Integer
        ' The protocol ID fixes both the VR family radio and the VID step: 4 and 10 use 10 mV,
        ' while 7 and 9 use 5 mV. Both Save routines map the radio and step back to these same
        ' four IDs. An unlisted ID leaves vidStep at its previous value.
        svidProtocalID = GetBufferValue(MalibuR1.SVID_PROTOCOL_ID)
        Select Case svidProtocalID
            Case 4 'VR13.0,
                radExtVR13.Checked = True
                Me.vidStep = 10.0 / 1000.0
            Case 7 'VR13.5,
                radExtVR13.Checked = True
                Me.vidStep = 5.0 / 1000.0
            Case 9 'VR14.0,
                radExtVR14.Checked = True
                Me.vidStep = 5.0 / 1000.0
            Case 10 'VR14.5,
                radExtVR14.Checked = True
                Me.vidStep = 10.0 / 1000.0
        End Select

        ' With Vboot override pin 0, the Vboot combo is matched by text against pinVBTVboot for
        ' the pin value, the same way as switching frequency above.
        If GetBufferValue(MalibuR1.VBOOT_OVERRIDE_PIN) = 0 Then
            For i = 0 To cboExtVboot.Items.Count - 1
                If cboExtVboot.Items(i).ToString = pinVBTVboot(GetBufferValue(MalibuR1.VBOOT_PIN_VALUE)) Then
                    cboExtVboot.SelectedIndex = i
                    Exit For
                End If
            Next i

            'Get VID Mode
            If GetBufferValue(MalibuR1.TON_OVERRIDE_PIN) = 0 Then
                ' When the frequency also comes from the pin, the TON pin value sets the VID step
                ' instead of the protocol ID. The Vboot just selected chooses the table: below 1.6
                ' V the low-voltage one, otherwise the high-voltage one.
                If CSng(cboExtVboot.SelectedItem.ToString) < 1.6 Then 'Low Voltage VID Mode-- Vboot Range from 0.5V~1.5V
                    Me.vidStep = pinTonVIDMode0To1p5V(GetBufferValue(MalibuR1.TON_PIN_VALUE))  'phase slew rate according to the vid step setting

                Else 'High Voltage VID Mode -- Vboot Range from 1.6V~1.8V
                    Me.vidStep = pinTonVIDMode1p6To1p8V(GetBufferValue(MalibuR1.TON_PIN_VALUE))  'phase slew rate according to the vid step setting
                End If
            End If

        Else
            ' With the override set, only SVID mode decodes Vboot; PMBus mode leaves the combo
            ' untouched.
            If DeviceInDesign.DeviceMode = "SVID" Then
                vidCodeValue = GetBufferValue(MalibuR1.SVID_VBOOT)
                ' &HFE is the off code, which SaveBasicSettings writes for combo index 0. Any
                ' other nonzero code converts as (code + 49) * vidStep; for example, 151 at 5 mV
                ' gives 200 * 0.005 = 1.0 V. Code 0 keeps vcoreValue at 0 from its declaration.
                If vidCodeValue = &HFE Then 'Off
                    vcoreValue = 0
                ElseIf vidCodeValue <> 0 Then
                    vcoreValue = (vidCodeValue + 49) * Me.vidStep
                End If

                'Find Vboot combo selected index
                For i = 0 To cboExtVboot.Items.Count - 1
                    ' Each item is compared to vcoreValue as an exact Single value; with no match
                    ' the selection is left unchanged.
                    If vcoreValue = CSng(cboExtVboot.Items(i)) Then
                        cboExtVboot.SelectedIndex = i
                        Exit For
                    End If
                Next i

            ElseIf DeviceInDesign.DeviceMode = "PMBus" Then
            End If
        End If

        'Vout MAX
        nudExtVoutMax.Value = DecodeLinear16Value(36)

        'Margin High
        nudExtMarginHigh.Value = DecodeLinear16Value(37)

        'Margin Low
        nudExtMarginLow.Value = DecodeLinear16Value(38)

        'VBoot transition rate
        nudExtTransitionRate.Value = DecodeLinear11Value(39)

        'OV Fault Response
        Dim ovResponse As String
        ' The response byte is split as an eight-character binary string whose leading characters
        ' identify the action: strIgnore and strRetry are compared on two characters, strShutdown
        ' on five. For retry, characters 2-4 give the retry index and 5-7 the delay index. Ignore
        ' is tested first, so a code matching it is never read as shutdown.
        ovResponse = Int2Bin(DecodeLinear11Value(65), 8)

        If ovResponse.Substring(0, 2) = strIgnore Then 'Ignore
            cboExtOVFaultResponse.SelectedIndex = 0
        ElseIf ovResponse.Substring(0, 5) = strShutdown Then 'Shutdown
            cboExtOVFaultResponse.SelectedIndex = 1
        ElseIf ovResponse.Substring(0, 2) = strRetry Then 'Retry
            cboExtOVFaultResponse.SelectedIndex = 2
            cboExtOVFaultResponseRetry.SelectedIndex = Bin2Int(ovResponse.Substring(2, 3), False)
            cboExtOVFaultResponseDelay.SelectedIndex = Bin2Int(ovResponse.Substring(5, 3), False)
        End If

        'UV Fault Response
        Dim uvResponse As String
        ' Uses the same layout and order of checks as the OV response above, for register 69.
        uvResponse = Int2Bin(DecodeLinear11Value(69), 8)
        If uvResponse.Substring(0, 2) = strIgnore Then 'Ignore
            cboExtUVFaultResponse.SelectedIndex = 0
        ElseIf uvResponse.Substring(0, 5) = strShutdown Then 'Shutdown
            cboExtUVFaultResponse.SelectedIndex = 1
        ElseIf uvResponse.Substring(0, 2) = strRetry Then 'Retry
            cboExtUVFaultResponse.SelectedIndex = 2
            cboExtUVFaultResponseRetry.SelectedIndex = Bin2Int(uvResponse.Substring(2, 3), False)
            cboExtUVFaultResponseDelay.SelectedIndex = Bin2Int(uvResponse.Substring(5, 3), False)
        End If

        'OT Waring Limit
        nudExtOTWarnLimit.Value = DecodeLinear11Value(81)
        nudExtOTFaultLimit.Value = DecodeLinear11Value(79)

        'OT Fault Response
        Select Case DecodeLinear11Value(80)
            ' Only 0, 128 and 192 are recognised, the three bytes SaveExtendedSettings writes for
            ' this combo; any other value leaves it unchanged.
            Case 0
                cboExtOTFaultResponse.SelectedIndex = 0
            Case 128
                cboExtOTFaultResponse.SelectedIndex = 1
            Case 192
                cboExtOTFaultResponse.SelectedIndex = 2
        End Select

        'AOCP
        If GetBufferValue(MalibuR1.ILIM_AOCP_OVERRIDE_PIN) = 0 Then
            ' Pin mode matches pinILIMAOCP text as above. Override mode uses AOCP_THRESH_SEL
            ' directly as the index, with anything above 5 shown as index 6, so 7 also appears as
            ' 6.
            For i = 0 To cboExtAOCP.Items.Count - 1
                If cboExtAOCP.Items(i).ToString = pinILIMAOCP(GetBufferValue(MalibuR1.ILIM_PIN_VALUE)) Then
                    cboExtAOCP.SelectedIndex = i
                    Exit For
                End If
            Next i
        Else
            Dim aocpValue As Integer
            aocpValue = GetBufferValue(MalibuR1.AOCP_THRESH_SEL)
            If aocpValue > 5 Then
                cboExtAOCP.SelectedIndex = 6
            Else
                cboExtAOCP.SelectedIndex = aocpValue

            End If

        End If

        'DOCP
        If GetBufferValue(MalibuR1.ILIM_DOCP_OVERRIDE_PIN) = 1 Then
            ' In override mode the numeric box shows register 70 and the combo is hidden;
            ' otherwise the combo index is the raw ILIM pin value. Which control is visible
            ' matches whether SaveExtendedSettings writes register 70.
            nudExtDOCP.Value = DecodeLinear11Value(70)
            cboExtDOCP.Visible = False
            nudExtDOCP.Visible = True
        Else
            cboExtDOCP.SelectedIndex = GetBufferValue(MalibuR1.ILIM_PIN_VALUE)
            nudExtDOCP.Visible = False
            cboExtDOCP.Visible = True
        End If

        'OC Fault Response
        Dim ocfrValue As String
        ' Decoded like the OV response, but there is no Ignore entry, so shutdown is index 0 and
        ' retry is index 1.
        ocfrValue = Int2Bin(DecodeLinear11Value(71), 8)
        If ocfrValue.Substring(0, 5) = strShutdown Then 'Shutdown
            cboExtOCFaultResponse.SelectedIndex = 0
        ElseIf ocfrValue.Substring(0, 2) = strRetry Then 'Retry
            cboExtOCFaultResponse.SelectedIndex = 1
            cboExtOCFaultResponseRetry.SelectedIndex = Bin2Int(ocfrValue.Substring(2, 3), False)
            cboExtOCFaultResponseDelay.SelectedIndex = Bin2Int(ocfrValue.Substring(5, 3), False)
        End If

        'SVID Address
        nudExtSvidAddress.Value = GetBufferValue(MalibuR1.SVID_LOCAL_ADDRESS)

        'All Call Address
        cboExtAllCallAddr.SelectedIndex = GetBufferValue(MalibuR1.SVID_ALLCALL_ACT)

        'VR ICC_MAX --IOUt_MAX
        nudExtIccMax.Value = GetBufferValue(MalibuR1.SVID_ICC_MAX)

        'PIN_MAX -- 2.0A/Count
        nudExtPinMax.Value = GetBufferValue(MalibuR1.SVID_PWR_IN_MAX) * 2

        'Temp_MAX -- 1 Deg/Count, -64 Offset
        nudExtTempMax.Value = GetBufferValue(MalibuR1.SVID_TEMP_MAX) + &H40

        'Alert Delay
        nudExtAlertDelay.Value = GetBufferValue(MalibuR1.SVID_ALERT_DELAY)

        'Slew Rate Fast
        cboExtSlewRateFast.SelectedIndex = GetBufferValue(MalibuR1.SVID_SLEW_RATE_FAST) 'Not used

        'Slew Rate Slow
        cboExtSlewRateSlow.SelectedIndex = GetBufferValue(MalibuR1.SVID_SLEW_RATE_SLOW) 'Not used

        ' Runs last so the radio reflects whichever step was settled on above, from the protocol
        ' ID or from the TON pin table. Any step other than 5 mV selects 10 mV.
        If Me.vidStep = 0.005F Then
            radExt5mV.Checked = True
        Else
            radExt10mV.Checked = True
        End If

    End Sub
    ''' <summary>
    ''' Stores 2.555 in the three max fields and gives margin high, margin low and Vout max 5 mV
    ''' steps with three decimals, then snaps each current value to the nearest step. Decimal Mod is
    ''' exact: 1.0023 leaves a remainder, 1.0023 / 0.005 = 200.46 rounds to 200, and the value
    ''' becomes 1.000. Math.Round on Decimal rounds midpoints to even.
    ''' </summary>
    Private Sub UpdateControlResolution()
        Me.maxMarginhigh = 2.555
        Me.nudExtMarginHigh.Increment = 0.005  'vout setting resolution is 5 mV
        Me.nudExtMarginHigh.DecimalPlaces = 3

        Me.maxMarginLow = 2.555
        Me.nudExtMarginLow.Increment = 0.005  'vout setting resolution is 5 mV
        Me.nudExtMarginLow.DecimalPlaces = 3

        Me.maxVoutMax = 2.555
        Me.nudExtVoutMax.Increment = 0.005  'vout setting resolution is 5 mV
        Me.nudExtVoutMax.DecimalPlaces = 3

        If nudExtVoutMax.Value Mod nudExtVoutMax.Increment <> 0 Then
            nudExtVoutMax.Value = Round(nudExtVoutMax.Value / nudExtVoutMax.Increment) * nudExtVoutMax.Increment
        End If

        If nudExtMarginHigh.Value Mod nudExtMarginHigh.Increment <> 0 Then
            nudExtMarginHigh.Value = Round(nudExtMarginHigh.Value / nudExtMarginHigh.Increment) * nudExtMarginHigh.Increment
        End If

        If nudExtMarginLow.Value Mod nudExtMarginLow.Increment <> 0 Then
            nudExtMarginLow.Value = Round(nudExtMarginLow.Value / nudExtMarginLow.Increment) * nudExtMarginLow.Increment
        End If
    End Sub

    ''' <summary>
    ''' Dispatches on the button's own caption. Next saves the current page and opens the summary,
    ''' after which the caption shows which write path is available.
    ''' </summary>
    Private Sub btnWriteToDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteToDevice.Click
        Select Case Me.btnWriteToDevice.Text
            Case "Next"
                ' The options button reads "Extended Settings" while the basic page is showing, so
                ' it tells which page to save; currentSettings records this for Back.
                If Me.btnSettingOptions.Text = "Extended Settings" Then
                    SaveBasicSettings()
                    Me.currentSettings = 0
                Else 'Back from extend settings
                    SaveExtendedSettings()
                    Me.currentSettings = 1
                End If

                ' On the summary page the options button now means Back, the file-save button
                ' appears, and the form switches to its summary layout sizes.
                Me.btnSettingOptions.Text = "Back"
                Me.btnSettingOptions.Visible = True
                Me.btnSaveDeviceFile.Visible = True
                Me.tabDesignWizard.SelectedIndex = 2

                Me.Size = Me.summaryFormSize
                Me.sptDesignWizard.Size = Me.summarySplitterSize
                Me.sptDesignWizard.SplitterDistance = Me.summarySplitDistance
                Me.tabDesignWizard.Size = Me.summaryTabSize


                ' Writing to hardware is offered only when online and when the selected device has
                ' answered on I2C or the USB module forces that state. Otherwise the design can
                ' only be stored back into the board model.
                If (GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).i2cOK Or UsbCommandModule.ForceI2cPMBusOk) And GlobalVariables.OnLineMode Then btnWriteToDevice.Text = "Write to Device" Else btnWriteToDevice.Text = "Write to GUI" ' Online Available?
                UpdateSummary()

            Case "Write to GUI"
                ' Places DeviceInDesign in the selected group's device slot; no register traffic
                ' happens here.
                GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex) = DeviceInDesign
            Case "Write to Device"
                WriteToDevice()

        End Select
    End Sub

    Private Sub btnCancelAndExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelAndExit.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Resets the write button to Next first, since any page change leaves the summary flow.
    ''' Extended Settings saves the basic page into the buffer before restoring the extended page,
    ''' so the extended controls show the basic edits.
    ''' </summary>
    Private Sub btnAdvanceOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettingOptions.Click
        Me.btnWriteToDevice.Text = "Next"
        Select Case Me.btnSettingOptions.Text
            Case "Extended Settings"
                SaveBasicSettings()
                RestoreExtendedSettings()

                Me.btnSettingOptions.Text = "Basic Settings"

                Me.tabDesignWizard.SelectedIndex = 1

            Case "Basic Settings"
                ' Returning to basic settings does not save the extended page, hence the
                ' confirmation; Cancel leaves everything as it is.
                If MsgBox("Extended Settings will be lost. Continue?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then

                    RestoreBasicSettings()

                    Me.btnSettingOptions.Text = "Extended Settings"

                    Me.tabDesignWizard.SelectedIndex = 0

                End If

            Case "Back"
                ' Back from the summary restores the page that Next saved, without saving
                ' anything, and returns the form to its original layout.
                Select Case currentSettings
                    Case 0
                        Me.btnSettingOptions.Text = "Extended Settings"
                        RestoreBasicSettings()
                        Me.btnSettingOptions.Visible = True

                        Me.tabDesignWizard.SelectedIndex = 0
                        Me.btnSaveDeviceFile.Visible = False

                    Case 1
                        Me.btnSettingOptions.Text = "Basic Settings"
                        Me.btnSettingOptions.Visible = True
                        RestoreExtendedSettings()
                        Me.tabDesignWizard.SelectedIndex = 1
                        Me.btnSaveDeviceFile.Visible = False

                End Select

                Me.Size = Me.originalFormSize
                Me.sptDesignWizard.Size = Me.originalSplitterSize
                Me.sptDesignWizard.SplitterDistance = Me.originalSplitDistance
                Me.tabDesignWizard.Size = Me.originalTabSize

        End Select
    End Sub

    ''' <summary>
    ''' Copies the basic page into DeviceInDesign and the register buffer. Pin-related fields are
    ''' written only in test mode, and only when that function's override bit is already set in the
    ''' buffer.
    ''' </summary>
    Private Sub SaveBasicSettings()
        DeviceInDesign.DeviceText = Me.txtDeviceName.Text
        DeviceInDesign.LoopNumber(0).LoopText = Me.txtRailName.Text

        DeviceInDesign.LoopNumber(0).nudVin = nudVin.Value

        ' ICC max is stored only when DOCP is overridden. In SVID mode it goes to SVID_ICC_MAX as
        ' a raw count; in PMBus mode it is stored as Linear11 at register 70, the register the
        ' extended page shows in its DOCP box.
        If GetBufferValue(MalibuR1.ILIM_DOCP_OVERRIDE_PIN) = 1 Then
            Select Case DeviceInDesign.DeviceMode
                Case "SVID"
                    UpdateBufferValue(MalibuR1.SVID_ICC_MAX, nudIccMax.Value)
                Case "PMBus"
                    EncodeLinear11Value(70, nudIccMax.Value)
            End Select
        End If

        'SVID Address
        UpdateBufferValue(MalibuR1.SVID_LOCAL_ADDRESS, nudSvidAddress.Value)

        'All Call Address
        UpdateBufferValue(MalibuR1.SVID_ALLCALL_ACT, cboAllCallAddr.SelectedIndex)

        'VVID mode
        Dim vidModeValue As Integer
        vidModeValue = 0
        ' The VR family radio plus vidStep choose the protocol ID, the inverse of the table in
        ' RestoreExtendedSettings. If no radio is checked or the step is neither 5 nor 10 mV, the
        ' ID stays 0 and is not written, because a zero Integer tests as False.
        If radVR13.Checked Then

            If vidStep = 0.01F Then
                vidModeValue = 4 'VR13.0;
            ElseIf vidStep = 0.005F Then
                vidModeValue = 7 'VR13.5
            End If

            ' VRMode names the family only: it is VR13.0 for both the 10 mV and 5 mV steps.
            DeviceInDesign.VRMode = "VR13.0"
        ElseIf radVR14.Checked Then
            If vidStep = 0.01F Then
                vidModeValue = 10 'VR14.5;
            ElseIf vidStep = 0.005F Then
                vidModeValue = 9 'VR14.0
            End If

            DeviceInDesign.VRMode = "VR14.0"
        End If
        If vidModeValue Then
            UpdateBufferValue(MalibuR1.SVID_PROTOCOL_ID, vidModeValue)
        End If

        If isTestMode Then
            '_______________________Pin Override____________________
            'AOCP
            If GetBufferValue(MalibuR1.ILIM_AOCP_OVERRIDE_PIN) = 1 Then
                UpdateBufferValue(MalibuR1.AOCP_THRESH_SEL, cboAOCP.SelectedIndex)
            End If

            'Zero setting
            If GetBufferValue(MalibuR1.LCF_ZERO_OVERRIDE_PIN) = 1 Then
                UpdateBufferValue(MalibuR1.LOOP_COMPENSATION_FILTER_ZERO_0, cboZeroSettings.SelectedIndex)
            End If

            'Vboot
            If GetBufferValue(MalibuR1.VBOOT_OVERRIDE_PIN) = 1 Then
                Dim vBootByte As Integer
                vBootByte = 0
                ' Index 0 is the off entry and writes &HFE. Otherwise the volts become a VID code
                ' by reversing the restore formula: 1.0 V at 5 mV gives 1.0 / 0.005 - 49 = 151.
                ' The implicit Single to Integer conversion rounds to the nearest whole number.
                If cboVboot.SelectedIndex = 0 Then
                    vBootByte = &HFE
                Else
                    vBootByte = CSng(cboVboot.SelectedItem.ToString) / vidStep - 49
                End If

                UpdateBufferValue(MalibuR1.SVID_VBOOT, vBootByte)
            End If

            'Overvoltage protection
            If GetBufferValue(MalibuR1.ROVP_OVERRIDE_PIN) = 1 Then
                ' When relative OVP is enabled, the combo index is the threshold; otherwise the
                ' absolute limit is stored as Linear16 at &H40.
                If GetBufferValue(MalibuR1.RELATIVE_OVP_THRESH_EN) Then 'Relative to VID
                    UpdateBufferValue(MalibuR1.RELATIVE_OVP_THRESH, cboROVP.SelectedIndex)

                Else ' Absolute
                    EncodeLinear16Value(&H40, nudVoutOVFaultLimit.Value) 'ov fault limit
                End If
            End If

            'Over voltage protection
            If GetBufferValue(MalibuR1.FOVP_OVERRIDE_PIN) = 1 Then
                UpdateBufferValue(MalibuR1.FIXED_OVP_THRESH, cboFOVP.SelectedIndex)

            End If

            'Fsw frequency
            If GetBufferValue(MalibuR1.TON_OVERRIDE_PIN) = 1 Then
                ' The selected frequency is stored both in register 51 and as the loop's
                ' SwitchFrequency.
                EncodeLinear11Value(51, CInt(cboFsw.SelectedItem.ToString))
                DeviceInDesign.LoopNumber(0).SwitchFrequency = CSng(cboFsw.SelectedItem.ToString)

            End If

            'CCM
            If GetBufferValue(MalibuR1.FCCM_OVERRIDE_PIN) = 1 Then
                ' The forced CCM radio writes 1 to FCCM_MODE; any other choice writes 0.
                If radFCCM.Checked Then
                    UpdateBufferValue(MalibuR1.FCCM_MODE, 1)
                Else
                    UpdateBufferValue(MalibuR1.FCCM_MODE, 0)

                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Encodes the extended page into the buffer, each control to the register
    ''' RestoreExtendedSettings reads it from. The startup, operation and OT response tables here
    ''' must stay in step with the decoding there.
    ''' </summary>
    Private Sub SaveExtendedSettings()
        Dim bValue, operationByte As Byte
        Dim valueByte As Byte
        Dim otValueByte As Byte
        Dim OVFR, UVFR, OCFR As String

        ' The control value is divided by 0.5 before encoding, so 10 is sent as 20.
        EncodeLinear11Value(97, nudExtTonRise.Value / 0.5) 'Ramp Time (default 10ms)

        ' Startup condition and EN behaviour combine into one byte for register 2, and indexes 0
        ' and 1 ignore the EN combo. An index outside 0-3 leaves bValue at 0.
        Select Case cboExtStartupCondition.SelectedIndex
            Case 0
                bValue = 2 'Disable Unit

            Case 1
                bValue = 26 'Soft Start Via EN+VCC pin

            Case 2
                If cboExtENPinBehavior.SelectedIndex = 0 Then
                    bValue = 22 'Start+Ignore EN+ Soft Start Via PWR_GOOD Delay Time Only
                Else
                    bValue = 23 'Start+Follow EN+VCC
                End If

            Case 3
                If cboExtENPinBehavior.SelectedIndex = 0 Then
                    bValue = 30 'Start+Ignore EN
                Else
                    bValue = 31 'Start+Follow EN
                End If

        End Select
        EncodeLinear11Value(2, bValue) 'OPERATION

        ' Maps the combo index to the byte for register 1, the inverse of the Select Case in
        ' RestoreExtendedSettings.
        Select Case cboExtOperation.SelectedIndex 'Turn on/off and output margining
            Case 0
                operationByte = &H0
            Case 1
                operationByte = &H40
            Case 2
                operationByte = &H80
            Case 3
                operationByte = &H94
            Case 4
                operationByte = &H98
            Case 5
                operationByte = &HA4
            Case 6
                operationByte = &HA8

        End Select
        EncodeLinear11Value(1, operationByte) 'Disable Unit/ Output ON(default)
        'clear clear_fault register
        EncodeLinear11Value(41, 0)

        'Vout max
        EncodeLinear16Value(36, nudExtVoutMax.Value)  'Linear format

        'Margin high
        EncodeLinear16Value(37, nudExtMarginHigh.Value)

        'Margin low
        EncodeLinear16Value(38, nudExtMarginLow.Value)

        'V0set transition rate
        EncodeLinear11Value(39, nudExtTransitionRate.Value)

        'OV Fault Response
        OVFR = Int2Bin(0, 8)
        ' Starts from all zeros, which is what the Ignore entry (index 0) writes. Shutdown keeps
        ' the last three zero characters after strShutdown. Retry appends the retry and delay
        ' indexes as three bits each; for example, retry 7 and delay 1 give strRetry + 111 + 001.
        If cboExtOVFaultResponse.SelectedIndex Then 'Not Ignore
            If cboExtOVFaultResponse.SelectedIndex = 1 Then
                OVFR = strShutdown + OVFR.Substring(5, 3)
            ElseIf cboExtOVFaultResponse.SelectedIndex = 2 Then
                OVFR = strRetry + Int2Bin(cboExtOVFaultResponseRetry.SelectedIndex, 3) + Int2Bin(cboExtOVFaultResponseDelay.SelectedIndex, 3)
            End If
        End If
        ' Bin2Byte turns the eight-character string back into the byte stored at register 65.
        valueByte = Bin2Byte(OVFR)
        EncodeLinear11Value(65, valueByte) 'Response/delay/retry

        'UV Fault Response
        UVFR = Int2Bin(0, 8)
        ' Built the same way as the OV response and stored at register 69.
        If cboExtUVFaultResponse.SelectedIndex Then 'Not Ignore
            If cboExtUVFaultResponse.SelectedIndex = 1 Then
                UVFR = strShutdown + UVFR.Substring(5, 3)
            ElseIf cboExtUVFaultResponse.SelectedIndex = 2 Then
                UVFR = strRetry + Int2Bin(cboExtUVFaultResponseRetry.SelectedIndex, 3) + Int2Bin(cboExtUVFaultResponseDelay.SelectedIndex, 3)
            End If
        End If
        valueByte = Bin2Byte(UVFR)
        EncodeLinear11Value(69, valueByte) 'Response/delay/retry

        'OT Warning Limit
        EncodeLinear11Value(81, nudExtOTWarnLimit.Value)

        'OT Fault Limit
        EncodeLinear11Value(79, nudExtOTFaultLimit.Value)

        'OT Fault Response
        Select Case cboExtOTFaultResponse.SelectedIndex
            ' These three bytes are the ones RestoreExtendedSettings recognises; an unset index
            ' writes 0.
            Case 0
                otValueByte = 0
            Case 1
                otValueByte = 128
            Case 2
                otValueByte = 192
        End Select
        EncodeLinear11Value(80, otValueByte)

        'Vcore Ocp
        If GetBufferValue(MalibuR1.ILIM_DOCP_OVERRIDE_PIN) = 1 Then
            ' Register 70 is written only when DOCP is overridden, matching the numeric box
            ' RestoreExtendedSettings shows in that case.
            EncodeLinear11Value(70, nudExtDOCP.Value)
        End If

        'OC Fault Response
        OCFR = Int2Bin(0, 8)
        ' OC has no ignore option: index 0 is shutdown and index 1 is retry. Any other index
        ' leaves the all-zero string.
        If cboExtOCFaultResponse.SelectedIndex = 0 Then 'Shutdown
            OCFR = strShutdown + OCFR.Substring(5, 3)
        ElseIf cboExtOCFaultResponse.SelectedIndex = 1 Then 'Retry
            OCFR = strRetry + Int2Bin(cboExtOCFaultResponseRetry.SelectedIndex, 3) + Int2Bin(cboExtOCFaultResponseDelay.SelectedIndex, 3)
        End If
        bValue = Bin2Byte(OCFR)
        EncodeLinear11Value(71, bValue)

        'SVID ADDR
        UpdateBufferValue(MalibuR1.SVID_LOCAL_ADDRESS, nudExtSvidAddress.Value)

        'All Call Address
        UpdateBufferValue(MalibuR1.SVID_ALLCALL_ACT, Me.cboExtAllCallAddr.SelectedIndex)

        'VR ICC_MAX --IOUt_MAX
        UpdateBufferValue(MalibuR1.SVID_ICC_MAX, nudExtIccMax.Value)

        'PIN_MAX -- 2.0A/Count
        UpdateBufferValue(MalibuR1.SVID_PWR_IN_MAX, nudExtPinMax.Value / 2)

        'Temp_MAX -- 1 Deg/Count, -64 Offset
        UpdateBufferValue(MalibuR1.SVID_TEMP_MAX, nudExtTempMax.Value - &H40)

        'Alert Delay
        UpdateBufferValue(MalibuR1.SVID_ALERT_DELAY, nudExtAlertDelay.Value)

        'Slew Rate Fast
        UpdateBufferValue(MalibuR1.SVID_SLEW_RATE_FAST, cboExtSlewRateFast.SelectedIndex) 'Not used

        'Slew Rate Slow
        UpdateBufferValue(MalibuR1.SVID_SLEW_RATE_SLOW, cboExtSlewRateSlow.SelectedIndex) 'Not used

        'VVID mode
        Dim vidModeValue As Integer
        vidModeValue = 0
        ' Uses the same protocol ID table as SaveBasicSettings, driven by the extended page's
        ' radios.
        If radExtVR13.Checked Then

            If vidStep = 0.01F Then
                vidModeValue = 4 'VR13.0;
            ElseIf vidStep = 0.005F Then
                vidModeValue = 7 'VR13.5
            End If

            DeviceInDesign.VRMode = "VR13.0"
        ElseIf radExtVR14.Checked Then
            If vidStep = 0.01F Then
                vidModeValue = 10 'VR14.5;
            ElseIf vidStep = 0.005F Then
                vidModeValue = 9 'VR14.0
            End If

            DeviceInDesign.VRMode = "VR14.0"
        End If
        If vidModeValue Then
            UpdateBufferValue(MalibuR1.SVID_PROTOCOL_ID, vidModeValue)
        End If

        If isTestMode Then
            '_______________________Pin Override____________________

            If GetBufferValue(MalibuR1.TON_OVERRIDE_PIN) = 1 Then
                ' In test mode with the TON override set, the frequency text goes to register 51
                ' and to the loop's SwitchFrequency.
                EncodeLinear11Value(51, cboExtFsw.SelectedItem.ToString)
                DeviceInDesign.LoopNumber(0).SwitchFrequency = CSng(cboExtFsw.SelectedItem.ToString)

            End If


            If GetBufferValue(MalibuR1.VBOOT_OVERRIDE_PIN) = 1 Then
                ' With the Vboot override set, the selected voltage is stored as Linear16 at
                ' register 33.
                EncodeLinear16Value(33, cboExtVboot.SelectedItem.ToString)
            End If
            'AOCP
            If GetBufferValue(MalibuR1.ILIM_AOCP_OVERRIDE_PIN) = 1 Then
                UpdateBufferValue(MalibuR1.AOCP_THRESH_SEL, cboExtAOCP.SelectedIndex)
            End If

        End If
    End Sub
    ''' <summary>
    ''' Asks for an .xsf path, overwriting only after confirmation, and saves the selected group and
    ''' device through MalibuSaveDeviceFile. Cancelling saves nothing, and the dialog is disposed
    ''' either way.
    ''' </summary>
    Private Sub btnSaveDeviceFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveDeviceFile.Click
        Dim XSFSaveFile As System.Windows.Forms.SaveFileDialog = New System.Windows.Forms.SaveFileDialog

        'Set default options
        XSFSaveFile.DefaultExt = "xsf"
        XSFSaveFile.Filter = "XDP System File (*.xsf)|*.xsf|All files (*.*)|*.*"
        XSFSaveFile.FilterIndex = 1
        XSFSaveFile.OverwritePrompt = True
        XSFSaveFile.Title = "Save File"

        'Display dialog
        If XSFSaveFile.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            MalibuSaveDeviceFile(XSFSaveFile.FileName, GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex)

        End If

        'Dispose of the save dialog
        XSFSaveFile.Dispose()
        XSFSaveFile = Nothing

    End Sub


End Class
