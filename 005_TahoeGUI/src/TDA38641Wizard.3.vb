Partial Public Class TDA38641Wizard
    Inherits System.Windows.Forms.Form

#Region "Private Sub"

    Private Sub RestoreExtendedSettings()

        Dim searchOn As Integer

        'To avoid multiple kick off
        CleanUpExtendedSettings()

        'Enable/disable controls filed with registers when not in Test mode
        EnableDisableControlsInTestMode()

        ' DeviceMode has to be set here, because the Vboot branch below picks SVID or PMBus
        ' handling from it.
        If GetBufferValue(Malibu.SVID_MODE) = 1 Then
            DeviceInDesign.DeviceMode = "SVID"
        Else
            DeviceInDesign.DeviceMode = "PMBus"
        End If

        'Fsw
        nudExtTonRise.Value = CType(DecodeLinear11Value(97), Decimal)
        ' With the pin in control, the frequency is the pin table entry for TON_PIN_VALUE.
        ' Otherwise it is register 51 matched as a whole number. If nothing matches, the selection
        ' stays.
        If GetBufferValue(Malibu.TON_OVERRIDE_PIN) = 0 Then
            For searchOn = 0 To cboExtFsw.Items.Count - 1
                If cboExtFsw.Items(searchOn).ToString = pinTONFsw(GetBufferValue(Malibu.TON_PIN_VALUE)) Then
                    cboExtFsw.SelectedIndex = searchOn
                    Exit For
                End If
            Next searchOn
        Else
            Dim x As Integer
            x = CInt(DecodeLinear11Value(51))
            For searchOn = 0 To cboFsw.Items.Count - 1
                If x = CInt(cboExtFsw.Items(searchOn)) Then
                    cboExtFsw.SelectedIndex = searchOn
                    Exit For
                End If
            Next searchOn
        End If

        'Startup, EN, and OE pins
        Dim x0 As String

        x0 = ""
        'Get register value
        x0 = Int2Bin(CType(DecodeLinear11Value(2), Integer), 8)

        ' Int2Bin gives the MSB first, so Substring(3) is bit 4, Substring(4) is bit 3,
        ' Substring(5) is bit 2 and Substring(7) is bit 0. This matches the bytes built in
        ' SaveExtendedSettings. If bit 4 is set but neither bit 3 nor bit 2 is, the selection is
        ' left unchanged.
        If x0.Substring(3, 1) = "0" Then
            'only EN is applied
            cboExtStartupCondition.SelectedIndex = 0 'select "Enable Pin"
        Else
            'only OPE is applied
            If x0.Substring(4, 1) = "1" And x0.Substring(5, 1) = "1" Then
                cboExtStartupCondition.SelectedIndex = 3 'select "EN, OPE, SoftStart"
            ElseIf x0.Substring(4, 1) = "1" Then
                cboExtStartupCondition.SelectedIndex = 1 'select "EN + Soft Start"
            ElseIf x0.Substring(5, 1) = "1" Then
                cboExtStartupCondition.SelectedIndex = 2 'select "OPE"
            End If
        End If

        'EN Polarity
        If x0.Substring(7, 1) = "0" Then
            cboExtENPinBehavior.SelectedIndex = 0 ' select Active High
        Else
            cboExtENPinBehavior.SelectedIndex = 1 ' select Active Low
        End If

        'Operation
        Select Case DecodeLinear11Value(1)
            Case &H0S
                'Control pin disabled and immediate off
                cboExtOperation.SelectedIndex = 0
            Case &H40S
                'Control pin disabled, output fast shutdown or margin low with regulation
                cboExtOperation.SelectedIndex = 1
            Case &H80S
                'Control pin disabled, and output set to nominal voltage with regulation
                cboExtOperation.SelectedIndex = 2
            Case &H94S
                'Control pin disabled, output fast shutdown or margin high with regulation
                cboExtOperation.SelectedIndex = 3
            Case &H98S
                'Control pin disabled, output set to the voltage in UBV margin high register
                '(0xF3)
                cboExtOperation.SelectedIndex = 4
            Case &HA4S
                'Control pin disabled, output set to the voltage in UBV margin low register
                '(0xF4)
                cboExtOperation.SelectedIndex = 5
            Case &HA8S
                'Both the control pin and the normal operation bits in the OPERATION command are
                'enabled. If the Control pin is HIGH and the OPERATION command is ON then
                'TDA38640 output voltage is set to the nominal
                cboExtOperation.SelectedIndex = 6
            Case Else
                'Do nothing
        End Select

        ' Sets increment and decimals before Vout max and the margins are loaded further down.
        UpdateControlResolution()

        ' Must run before the Vboot section, which scales the SVID Vboot code by vidStep. Protocol
        ' IDs 4 and 10 mean 10 mV, 7 and 9 mean 5 mV. Any other ID leaves vidStep and the VR radio
        ' buttons as they were.
        Select Case GetBufferValue(Malibu.SVID_PROTOCOL_ID)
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

        'Vboot
        If GetBufferValue(Malibu.VBOOT_OVERRIDE_PIN) = 0 Then
            For searchOn = 0 To cboExtVboot.Items.Count - 1
                If cboExtVboot.Items(searchOn).ToString = pinVBTVboot(GetBufferValue(Malibu.VBOOT_PIN_VALUE)) Then
                    cboExtVboot.SelectedIndex = searchOn
                    Exit For
                End If
            Next searchOn
            If GetBufferValue(Malibu.TON_OVERRIDE_PIN) = 0 Then
                'Ton pin directory reflects on VID step -> VR version
                If CSng(cboExtVboot.SelectedItem.ToString) < 1.6 Then
                    ' When both Vboot and Ton come from pins, the VID step is taken from the Ton
                    ' pin table instead, chosen by whether the pin Vboot is below 1.6 V. This
                    ' overrides the step set from the protocol ID above.
                    vidStep = pinTonVIDMode0To1p5V(GetBufferValue(Malibu.TON_PIN_VALUE))
                Else
                    vidStep = pinTonVIDMode1p6To1p8V(GetBufferValue(Malibu.TON_PIN_VALUE))
                End If
            End If
        ElseIf DeviceInDesign.DeviceMode = "SVID" Then
            'SVID Vboot mode
            Dim newVBoot As Single
            Dim vBootCode As Integer
            vBootCode = GetBufferValue(Malibu.SVID_VBOOT)
            ' &HFE is the code for 0 V. Code 0 leaves newVBoot at its default of 0, so it also
            ' selects a 0 V entry if the list has one.
            If vBootCode = &HFES Then
                newVBoot = 0.0
            Else
                ' We have the offset code, so we need to remember to add the
                ' offset first.
                If vBootCode <> 0 Then
                    ' Register holds the VID code minus 49, so 49 is added back before scaling.
                    ' Example: code 151 at 5 mV gives (151 + 49) * 0.005 = 1.000 V.
                    newVBoot = CType((vBootCode + 49) * vidStep, Single)
                End If
            End If

            ' Update the list
            For searchOn = 0 To cboExtVboot.Items.Count - 1
                ' Exact Single comparison against the list text. If no entry matches, the previous
                ' selection stays.
                If newVBoot = CType(cboExtVboot.Items(searchOn), Single) Then
                    cboExtVboot.SelectedIndex = searchOn
                    Exit For
                End If
            Next
        ElseIf DeviceInDesign.DeviceMode = "PMBus" Then
            'i2c Vboot mode
        End If

        'Max Vout
        nudExtVoutMax.Value = CType(DecodeLinear16Value(36), Decimal)

        'Margin high
        nudExtMarginHigh.Value = CType(DecodeLinear16Value(37), Decimal)

        'Margin low
        nudExtMarginLow.Value = CType(DecodeLinear16Value(38), Decimal)

        'Vout step rate
        nudExtTransitionRate.Value = CType(DecodeLinear11Value(39), Decimal)

        'OV fault response
        Dim x1 As String
        Dim x2 As String

        x1 = Int2Bin(CType(DecodeLinear11Value(65), Integer), 8)
        ' Ignore is tested first on two bits, shutdown on five bits, retry on two bits. The
        ' remaining six bits are the retry count (bits 4-2) and the delay (bits 1-0 plus bit 2 of
        ' that field, Substring(5,3)). They are used as combo indices directly.
        If x1.Substring(0, 2) = strIgnore Then
            cboExtOVFaultResponse.SelectedIndex = 0
        ElseIf x1.Substring(0, 5) = strShutdown Then
            cboExtOVFaultResponse.SelectedIndex = 1
        ElseIf x1.Substring(0, 2) = strRetry Then
            cboExtOVFaultResponse.SelectedIndex = 2
            cboExtOVFaultResponseRetry.SelectedIndex = Bin2Int(x1.Substring(2, 3), False)
            cboExtOVFaultResponseDelay.SelectedIndex = Bin2Int(x1.Substring(5, 3), False)
        End If

        'UV fault response
        x2 = Int2Bin(CType(DecodeLinear11Value(69), Integer), 8)
        If x2.Substring(0, 2) = strIgnore Then
            cboExtUVFaultResponse.SelectedIndex = 0
        ElseIf x2.Substring(0, 5) = strShutdown Then
            cboExtUVFaultResponse.SelectedIndex = 1
        ElseIf x2.Substring(0, 2) = strRetry Then
            cboExtUVFaultResponse.SelectedIndex = 2
            cboExtUVFaultResponseRetry.SelectedIndex = Bin2Int(x2.Substring(2, 3), False)
            cboExtUVFaultResponseDelay.SelectedIndex = Bin2Int(x2.Substring(5, 3), False)
        End If

        'OT warning
        nudExtOTWarnLimit.Value = CType(DecodeLinear11Value(81), Decimal)

        'OT fault limit
        nudExtOTFaultLimit.Value = CType(DecodeLinear11Value(79), Decimal)

        'OT fault response
        Select Case DecodeLinear11Value(80)
            ' An unlisted response byte leaves the previous selection in place.
            Case &H0S
                cboExtOTFaultResponse.SelectedIndex = 0
            Case &H80S
                cboExtOTFaultResponse.SelectedIndex = 1
            Case &HC0S
                cboExtOTFaultResponse.SelectedIndex = 2
            Case Else
        End Select

        'AOCP
        Dim searchItem As Integer

        If GetBufferValue(Malibu.ILIM_AOCP_OVERRIDE_PIN) = 0 Then
            For searchItem = 0 To cboExtAOCP.Items.Count - 1
                If cboExtAOCP.Items(searchItem).ToString = pinILIMAOCP(GetBufferValue(Malibu.ILIM_PIN_VALUE)) Then
                    cboExtAOCP.SelectedIndex = searchItem
                    Exit For
                End If
            Next searchItem
        Else
            Dim valToPick As Integer
            valToPick = GetBufferValue(Malibu.AOCP_THRESH_SEL)

            ' Selector values above 5 all map to the last list entry, index 6. Values 0-5 map to
            ' the index of the same number.
            If valToPick > 5 Then
                cboExtAOCP.SelectedIndex = 6
            Else
                cboExtAOCP.SelectedIndex = valToPick
            End If
        End If

        'Iccmax/Idcmax
        If GetBufferValue(Malibu.ILIM_DOCP_OVERRIDE_PIN) = 1 Then
            nudExtDOCP.Value = CType(DecodeLinear11Value(70), Decimal)
            cboExtDOCP.Visible = False
            nudExtDOCP.Visible = True
        Else
            cboExtDOCP.SelectedIndex = GetBufferValue(Malibu.ILIM_PIN_VALUE)
            nudExtDOCP.Visible = False
            cboExtDOCP.Visible = True
        End If

        'OC fault response
        Dim x4 As String

        x4 = Int2Bin(CType(DecodeLinear11Value(71), Integer), 8)
        If x4.Substring(0, 5) = strShutdown Then
            cboExtOCFaultResponse.SelectedIndex = 0
        ElseIf x4.Substring(0, 2) = strRetry Then
            cboExtOCFaultResponse.SelectedIndex = 1
            cboExtOCFaultResponseRetry.SelectedIndex = Bin2Int(x4.Substring(2, 3), False)
            cboExtOCFaultResponseDelay.SelectedIndex = Bin2Int(x4.Substring(5, 3), False)
        End If

        'SVID address
        nudExtSvidAddress.Value = CType(GetBufferValue(Malibu.SVID_LOCAL_ADDRESS), Decimal)

        'All CALL address
        cboExtAllCallAddr.SelectedIndex = GetBufferValue(Malibu.SVID_ALLCALL_ACT)

        'Iccmax
        nudExtIccMax.Value = CType(GetBufferValue(Malibu.SVID_ICC_MAX), Decimal)

        'Pinmax
        nudExtPinMax.Value = CType(GetBufferValue(Malibu.SVID_PWR_IN_MAX) * 2, Decimal)

        'Tempmax
        nudExtTempMax.Value = CType(GetBufferValue(Malibu.SVID_TEMP_MAX) + 64, Decimal)

        'Alert delay
        nudExtAlertDelay.Value = CType(GetBufferValue(Malibu.SVID_ALERT_DELAY), Decimal)

        'Slew rate fast
        cboExtSlewRateFast.SelectedIndex = GetBufferValue(Malibu.SVID_SLEW_RATE_FAST)

        'Slew rate slow
        cboExtSlewRateSlow.SelectedIndex = GetBufferValue(Malibu.SVID_SLEW_RATE_SLOW)

        'VID Step
        If vidStep = 0.005F Then
            radExt5mV.Checked = True
        Else
            radExt10mV.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' If user has entered values in anyway and the values are different from reg values,
    ''' maxVoutMax, maxMargineLH will all changed. But the control value, nud.Value, stays the same, 
    ''' which will cause rounding issue. So, we put following code to take care that.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateControlResolution()

        ' Margin High
        maxMarginhigh = 2.555
        nudExtMarginHigh.Increment = CDec(0.005)
        nudExtMarginHigh.DecimalPlaces = 3
        ' Margin Low
        maxMarginLow = 2.555
        nudExtMarginLow.Increment = CDec(0.005)
        nudExtMarginLow.DecimalPlaces = 3
        ' VoutMax
        maxVoutMax = 2.555
        nudExtVoutMax.Increment = CDec(0.005)
        nudExtVoutMax.DecimalPlaces = 3

        ' Snaps to the 0.005 grid. Example: 1.2013 / 0.005 = 240.26, rounded to 240, giving 1.200.
        ' Decimal Math.Round rounds halves to even, so 1.2025 (240.5) also becomes 1.200.
        If nudExtVoutMax.Value Mod nudExtVoutMax.Increment <> 0 Then
            Dim y As Decimal
            y = nudExtVoutMax.Value / nudExtVoutMax.Increment
            y = Math.Round(y)
            y = y * nudExtVoutMax.Increment
            nudExtVoutMax.Value = y
        End If

        If nudExtMarginHigh.Value Mod nudExtMarginHigh.Increment <> 0 Then
            Dim y As Decimal
            y = nudExtMarginHigh.Value / nudExtMarginHigh.Increment
            y = Math.Round(y)
            y = y * nudExtMarginHigh.Increment
            nudExtMarginHigh.Value = y
        End If

        If nudExtMarginLow.Value Mod nudExtMarginLow.Increment <> 0 Then
            Dim y As Decimal
            y = nudExtMarginLow.Value / nudExtMarginLow.Increment
            y = Math.Round(y)
            y = y * nudExtMarginLow.Increment
            nudExtMarginLow.Value = y
        End If

    End Sub


    Private Sub btnWriteToDevice_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnWriteToDevice.Click

        ' The button text is the wizard state. "Next" moves to the summary. The other two texts
        ' write and stay on the summary.
        Select Case btnWriteToDevice.Text
            Case "Next"
                If btnSettingOptions.Text = "Extended Settings" Then
                    ' In Basic tab, save the basic settings
                    ' set currentSettings to be basic tab
                    SaveBasicSettings()
                    ' currentSettings records which settings page to return to when Back is
                    ' pressed.
                    currentSettings = 0
                Else
                    SaveExtendedSettings()
                    currentSettings = 1
                End If

                btnSettingOptions.Text = "Back"
                btnSettingOptions.Visible = True
                btnSaveDeviceFile.Visible = True

                tabDesignWizard.SelectedIndex = 2
                ' Resize
                Me.Size = summaryFormSize
                sptDesignWizard.Size = summarySplitterSize
                sptDesignWizard.SplitterDistance = summarySplitDistance
                tabDesignWizard.Size = summaryTabSize

                ' Writing to hardware is offered only online and when I2C is usable, either
                ' reported by the device or forced. Otherwise only the GUI copy is updated.
                If (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK Or UsbCommandModule.ForceI2cPMBusOk) And OnLineMode Then
                    btnWriteToDevice.Text = "Write to Device"
                Else
                    btnWriteToDevice.Text = "Write to GUI"
                End If

                UpdateSummary()

            Case "Write to GUI"
                ' Replaces the selected board device entry with DeviceInDesign.
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex) = DeviceInDesign
                Exit Sub

            Case "Write to Device"
                WriteToDevice()
                Exit Sub
            Case Else

        End Select

    End Sub

    Private Sub btnCancelAndExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelAndExit.Click

        Close()

    End Sub


    Private Sub btnAdvanceOptions_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSettingOptions.Click

        ' Every path here leaves the summary page, so the write button goes back to "Next".
        btnWriteToDevice.Text = "Next"

        Select Case btnSettingOptions.Text
            Case "Extended Settings"
                ' Set to Extended settings
                ' Used to display what has been set in Basic Settings
                SaveBasicSettings()
                RestoreExtendedSettings()
                btnSettingOptions.Text = "Basic Settings"
                tabDesignWizard.SelectedIndex = 1 'page Index become 1

            Case "Basic Settings"
                'Set to Basic Settings
                'Used to display what has been set in Extended Settings

                'Do not do anything here, the previous basic settings remains on the screen
                If MsgBox("Extended Settings will be lost. Continue?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                    RestoreBasicSettings()
                    btnSettingOptions.Text = "Extended Settings"
                    tabDesignWizard.SelectedIndex = 0
                Else
                    Exit Sub
                End If

            Case "Back"
                'Click Back button
                Select Case currentSettings
                    Case 0 'basic settings
                        btnSettingOptions.Text = "Extended Settings"
                        RestoreBasicSettings()
                        btnSettingOptions.Visible = True
                        tabDesignWizard.SelectedIndex = 0
                        btnSaveDeviceFile.Visible = False
                    Case 1 'extended settings
                        btnSettingOptions.Text = "Basic Settings"
                        btnSettingOptions.Visible = True
                        RestoreExtendedSettings()
                        tabDesignWizard.SelectedIndex = 1
                        btnSaveDeviceFile.Visible = False
                End Select

                ' Settings pages use the original layout sizes. The summary uses its own sizes,
                ' set in btnWriteToDevice_Click.
                Me.Size = originalFormSize
                sptDesignWizard.Size = originalSplitterSize
                sptDesignWizard.SplitterDistance = originalSplitDistance
                tabDesignWizard.Size = originalTabSize


        End Select

    End Sub

    Private Sub SaveBasicSettings()

        'Save device name
        DeviceInDesign.DeviceText = txtDeviceName.Text

        'Save loop name
        DeviceInDesign.LoopNumber(0).LoopText = txtRailName.Text

        'Save Vin
        DeviceInDesign.LoopNumber(0).nudVin = CType(nudVin.Value, Single)

        'IOUT_OC_Fault_Response, Iccmax
        '   copy the nud value to device into device buffer
        If GetBufferValue(Malibu.ILIM_DOCP_OVERRIDE_PIN) = 1 Then
            ' when override DOCP
            ' current limit must be an exact value
            Select Case DeviceInDesign.DeviceMode
                Case "SVID"
                    UpdateBufferValue(Malibu.SVID_ICC_MAX, CType(nudIccMax.Value, Integer))
                Case "PMBus"
                    EncodeLinear11Value(70, CType(nudIccMax.Value, Single))
            End Select
        End If

        'SVID Addr
        Dim newAddress As Integer
        ' The basic page stores nudSvidAddress as a plain integer, the same as the extended page
        ' stores nudExtSvidAddress.
        newAddress = CType(nudSvidAddress.Value, Integer)
        UpdateBufferValue(Malibu.SVID_LOCAL_ADDRESS, newAddress)

        'AllCall Addr value
        UpdateBufferValue(Malibu.SVID_ALLCALL_ACT, cboAllCallAddr.SelectedIndex)

        'Vr version
        Dim vrVersion As Integer
        ' vrVersion stays 0 when no VR radio is checked or vidStep is neither 10 mV nor 5 mV. In
        ' that case SVID_PROTOCOL_ID is left as it was.
        vrVersion = 0
        If radVR13.Checked = True Then
            If vidStep = 0.01F Then
                vrVersion = 4
            ElseIf vidStep = 0.005F Then
                vrVersion = 7
            End If
            DeviceInDesign.VRMode = "VR13.0"
        ElseIf radVR14.Checked = True Then
            If vidStep = 0.01F Then
                vrVersion = 10
            ElseIf vidStep = 0.005F Then
                vrVersion = 9
            End If
            DeviceInDesign.VRMode = "VR14.0"
        End If
        If vrVersion <> 0 Then
            UpdateBufferValue(Malibu.SVID_PROTOCOL_ID, vrVersion)
        End If

        ' Override-pin fields on the basic page are written only in test mode, and only for pins
        ' whose override bit is 1.
        If Me.isTestMode Then


            'not necessary to save all extended settings in basic settings page, as the device is going to be written from extended settings.

            'AOCP
            If GetBufferValue(Malibu.ILIM_AOCP_OVERRIDE_PIN) = 1 Then
                UpdateBufferValue(Malibu.AOCP_THRESH_SEL, cboAOCP.SelectedIndex)
            End If

            'LCF_ZERO
            If GetBufferValue(Malibu.LCF_ZERO_OVERRIDE_PIN) = 1 Then
                UpdateBufferValue(Malibu.LOOP_COMPENSATION_FILTER_ZERO_0, cboZeroSettings.SelectedIndex)
            End If

            'VBOOT
            If GetBufferValue(Malibu.VBOOT_OVERRIDE_PIN) = 1 Then
                Dim x As Integer
                x = 0
                If cboVboot.SelectedIndex = 0 Then
                    x = &HFE
                Else
                    ' Inverse of the SVID Vboot decode in RestoreExtendedSettings: volts / vidStep
                    ' - 49. Example: 1.000 V at 5 mV gives 200 - 49 = 151. Index 0 is stored as
                    ' &HFE, which reads back as 0 V.
                    x = CType(CType(cboVboot.SelectedItem.ToString, Single) / vidStep - 49, Integer)
                End If

                UpdateBufferValue(Malibu.SVID_VBOOT, x)
            End If

            'ROVP
            If GetBufferValue(Malibu.ROVP_OVERRIDE_PIN) = 1 Then
                ' A non-zero enable selects a relative threshold index. Otherwise the absolute OV
                ' limit goes to linear16 register 64.
                If GetBufferValue(Malibu.RELATIVE_OVP_THRESH_EN) Then
                    UpdateBufferValue(Malibu.RELATIVE_OVP_THRESH, cboROVP.SelectedIndex)
                Else
                    EncodeLinear16Value(64, CType(nudVoutOVFaultLimit.Value, Single))
                End If
            End If

            'FOVP
            If GetBufferValue(Malibu.FOVP_OVERRIDE_PIN) = 1 Then
                UpdateBufferValue(Malibu.FIXED_OVP_THRESH, cboFOVP.SelectedIndex)
            End If

            'Ton pin
            If GetBufferValue(Malibu.TON_OVERRIDE_PIN) = 1 Then
                EncodeLinear11Value(51, CType(cboFsw.SelectedItem.ToString, Integer))
                DeviceInDesign.LoopNumber(0).SwitchFrequency = CSng(cboFsw.SelectedItem.ToString)
            End If

            'FCCM
            If GetBufferValue(Malibu.FCCM_OVERRIDE_PIN) = 1 Then
                If radFCCM.Checked Then
                    UpdateBufferValue(Malibu.FCCM_MODE, 1)
                Else
                    UpdateBufferValue(Malibu.FCCM_MODE, 0)
                End If
            End If

        End If

    End Sub

    Private Sub SaveExtendedSettings()

        'Fsw
        EncodeLinear11Value(97, CType(nudExtTonRise.Value / 0.5, Single))

        'StartUp ON_OFF_CONFIG, EN, PowerGood pin OPE

        'Startup condition
        Dim x0 As Byte
        Dim x1 As Byte 'Operation

        ' If nothing is selected, x0 keeps its default of 0 and 0 is written. Cases 0 and 1 always
        ' leave bit 0 clear, so EN polarity reads back as Active High.
        Select Case cboExtStartupCondition.SelectedIndex
            Case 0
                'Use EN Only
                'EN Active High and OPE not set
                x0 = &H2S
            Case 1
                'Use EN and Soft Start
                'EN Active High, OPE activate command
                x0 = &H1AS 'x0001_1010
            Case 2
                'Use OPE only
                'EN Active High, OPE Active High
                If cboExtENPinBehavior.SelectedIndex = 0 Then
                    x0 = &H16S 'x0001_0110
                Else
                    x0 = &H17S 'x0001_0111
                End If

            Case 3
                'Use EN, OPE, Soft Start
                'EN Active Low only
                'EN Active Low, OPE Active High
                If cboExtENPinBehavior.SelectedIndex = 0 Then
                    x0 = &H1ES 'x0001_1110
                Else
                    x0 = &H1FS 'x0001_1111
                End If
        End Select

        EncodeLinear11Value(2, x0)

        'EN Pin, Register value from 0x1 supported Operation states PG?
        Select Case cboExtOperation.SelectedIndex
            Case 0
                'control pin disabled anf immediate off
                x1 = &H0S
            Case 1
                'Control pin disabled, output fast shutdown or margin low with regulation
                x1 = &H40S
            Case 2
                'Control pin disabled, and output set to nominal voltage with regulation
                x1 = &H80S
            Case 3
                'Control pin disabled, output fast shutdown or margin high with regulation
                x1 = &H94S
            Case 4
                'Control pin disabled, output set to the voltage in UBV margin high register
                '(0xF3)
                x1 = &H98S 'x1001_1000
            Case 5
                'Control pin disabled, output set to the voltage in UBV margin low register
                '(0xF4)
                x1 = &HA4S 'x1010_0100
            Case 6
                'Both the control pin and the normal operation bits in the OPERATION command are
                'enabled. If the Control pin is HIGH and the OPERATION command is ON then
                'TDA38640 output voltage is set to the nominal
                x1 = &HA8S 'x10101000
        End Select

        EncodeLinear11Value(1, x1)

        'PowerGood pin
        'Power good CANNOT have OV on during fault
        EncodeLinear11Value(41, 0.0)

        '================================================================================
        ' Write Vout settings
        EncodeLinear16Value(36, CType(nudExtVoutMax.Value, Single))
        EncodeLinear16Value(37, CType(nudExtMarginHigh.Value, Single))
        EncodeLinear16Value(38, CType(nudExtMarginLow.Value, Single))
        EncodeLinear11Value(39, CType(nudExtTransitionRate.Value, Single))
        ' Write UVP/OVP settings

        ' OVP
        Dim x3 As String
        Dim x4 As Byte 'FaultResponse Value
        x3 = Int2Bin(0, 8)
        ' ignore response is register bits 765 = 000
        If cboExtOVFaultResponse.SelectedIndex <> 0 Then
            If cboExtOVFaultResponse.SelectedIndex = 1 Then
                ' shutdown response is register bits 765 = 100
                x3 = strShutdown & x3.Substring(5, 3)
            ElseIf cboExtOVFaultResponse.SelectedIndex = 2 Then
                ' retry response is register bits 765 = 001
                x3 = strRetry & Int2Bin(cboExtOVFaultResponseRetry.SelectedIndex, 3) & _
                    Int2Bin(cboExtOVFaultResponseDelay.SelectedIndex, 3)
            End If
        End If
        ' Send it to Tahoe
        x4 = Bin2Byte(x3)
        EncodeLinear11Value(65, x4)

        ' UVP
        Dim x5 As String
        Dim x6 As Byte 'FaultResponse Value
        ' set default to ignore
        x5 = Int2Bin(0, 8)
        If cboExtUVFaultResponse.SelectedIndex <> 0 Then
            If cboExtUVFaultResponse.SelectedIndex = 1 Then
                ' shutdown is register bits 765 = 100
                x5 = strShutdown & x5.Substring(5, 3)
            ElseIf cboExtUVFaultResponse.SelectedIndex = 2 Then
                ' retry is register bits 765 = 001
                x5 = strRetry & Int2Bin(cboExtUVFaultResponseRetry.SelectedIndex, 3) & _
                    Int2Bin(cboExtUVFaultResponseDelay.SelectedIndex, 3)
            End If
        End If
        ' Send it to Tahoe
        x6 = Bin2Byte(x5)
        EncodeLinear11Value(69, x6)

        ' Write OT settings
        EncodeLinear11Value(81, CType(nudExtOTWarnLimit.Value, Single))
        EncodeLinear11Value(79, CType(nudExtOTFaultLimit.Value, Single))
        Dim x7 As Byte ' FaultResponse Value
        ' Any other index leaves x7 at its default of 0, the same byte as index 0.
        Select Case cboExtOTFaultResponse.SelectedIndex
            Case 0
                x7 = &H0S
            Case 1
                x7 = &H80S
            Case 2
                x7 = &HC0S
            Case Else
                ' do nothing
        End Select
        EncodeLinear11Value(80, x7)

        ' IOUT - for just fault limit
        If GetBufferValue(Malibu.ILIM_DOCP_OVERRIDE_PIN) = 1 Then
            EncodeLinear11Value(70, CType(nudExtDOCP.Value, Single))
        End If

        ' IOUT OCP Fault Response
        Dim x8 As String
        Dim x9 As Byte 'FaultResponse Value
        x8 = Int2Bin(0, 8)
        ' The OC response has no Ignore entry, so index 0 is shutdown and index 1 is retry. This
        ' is shifted by one compared with the OV and UV combos.
        If cboExtOCFaultResponse.SelectedIndex = 0 Then
            ' Shutdown is register bits 765 = 100
            x8 = strShutdown & x8.Substring(5, 3)
        ElseIf cboExtOCFaultResponse.SelectedIndex = 1 Then
            ' Retry is register bits 765 = 001
            x8 = strRetry & Int2Bin(cboExtOCFaultResponseRetry.SelectedIndex, 3) & _
                Int2Bin(cboExtOCFaultResponseDelay.SelectedIndex, 3)
        End If
        ' Send it to Tahoe
        x9 = Bin2Byte(x8)
        EncodeLinear11Value(71, x9)

        'SVID address
        UpdateBufferValue(Malibu.SVID_LOCAL_ADDRESS, CType(nudExtSvidAddress.Value, Integer))

        'All CALL address
        UpdateBufferValue(Malibu.SVID_ALLCALL_ACT, cboExtAllCallAddr.SelectedIndex)

        'Iccmax
        UpdateBufferValue(Malibu.SVID_ICC_MAX, CType(nudExtIccMax.Value, Integer))

        'Pinmax
        UpdateBufferValue(Malibu.SVID_PWR_IN_MAX, CType(nudExtPinMax.Value / 2, Integer))

        'Tempmax
        UpdateBufferValue(Malibu.SVID_TEMP_MAX, CType(nudExtTempMax.Value - 64, Integer))

        'Alert delay
        UpdateBufferValue(Malibu.SVID_ALERT_DELAY, CType(nudExtAlertDelay.Value, Integer))

        'Slew rate fast
        UpdateBufferValue(Malibu.SVID_SLEW_RATE_FAST, cboExtSlewRateFast.SelectedIndex)

        'Slew rate slow
        UpdateBufferValue(Malibu.SVID_SLEW_RATE_SLOW, cboExtSlewRateSlow.SelectedIndex)

        'VR version
        Dim vrVersion As Integer
        vrVersion = 0
        If radExtVR13.Checked = True Then
            If vidStep = 0.01F Then
                vrVersion = 4
            ElseIf vidStep = 0.005F Then
                vrVersion = 7
            End If
            DeviceInDesign.VRMode = "VR13.0"
        ElseIf radExtVR14.Checked = True Then
            If vidStep = 0.01F Then
                vrVersion = 10
            ElseIf vidStep = 0.005F Then
                vrVersion = 9
            End If
            DeviceInDesign.VRMode = "VR14.0"
        End If
        If vrVersion <> 0 Then
            UpdateBufferValue(Malibu.SVID_PROTOCOL_ID, vrVersion)
        End If

        If Me.isTestMode Then
            'Ton pin
            If GetBufferValue(Malibu.TON_OVERRIDE_PIN) = 1 Then
                EncodeLinear11Value(51, CType(cboExtFsw.SelectedItem.ToString, Single))
                DeviceInDesign.LoopNumber(0).SwitchFrequency = CSng(cboExtFsw.SelectedItem.ToString)
            End If

            'VOBT Pin
            If GetBufferValue(Malibu.VBOOT_OVERRIDE_PIN) = 1 Then
                ' The extended page stores Vboot as volts in linear16 register 33. The basic page
                ' stores the SVID_VBOOT code instead.
                EncodeLinear16Value(33, CType(cboExtVboot.SelectedItem.ToString, Single))
            End If

            'AOCP pin
            If GetBufferValue(Malibu.ILIM_AOCP_OVERRIDE_PIN) = 1 Then
                UpdateBufferValue(Malibu.AOCP_THRESH_SEL, cboExtAOCP.SelectedIndex)
            End If

        End If

    End Sub

    Private Sub btnSaveDeviceFile_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnSaveDeviceFile.Click

        Dim saveFileDialog1 As New System.Windows.Forms.SaveFileDialog

        saveFileDialog1.DefaultExt = "xsf"
        saveFileDialog1.Filter = "XDP System File (*.xsf)|*.xsf|All files (*.*)|*.*"

        saveFileDialog1.FilterIndex = 1
        saveFileDialog1.OverwritePrompt = True
        saveFileDialog1.Title = "Save File"

        ' Show the dialog.

        If (saveFileDialog1.ShowDialog() = DialogResult.OK) Then

            ' Return the string that contains the file name.
            Call MalibuSaveDeviceFile(saveFileDialog1.FileName, SelectedGroupIndex, SelectedDeviceIndex)
        End If

        ' The dialog is disposed on both OK and cancel.
        saveFileDialog1.Dispose()
        saveFileDialog1 = Nothing

    End Sub

#End Region

End Class
