Partial Public Class TDA38640R1Wizard
    Inherits System.Windows.Forms.Form

    Private Sub WriteToDevice()
        Dim intStatus As Integer = 0

        ' Bus traffic happens only when the link is good (or forced) and the GUI is online.
        ' Otherwise the design is stored in the board model only, at the Else branch.
        If ((Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK Or ForceI2cPMBusOk) And OnLineMode) Then
            Dim addrOffset As Integer = 0
            'by this time we have a populated structure for that device
            'Which means we should be online with a good comm link and populated registers

            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.I2C_DISABLE_ADDR_OFFSET) = False Then
                MalibuReadRegister(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.ADDR_PIN_VALUE)
                addrOffset = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.ADDR_PIN_VALUE)
            End If

            'get the base address first
            Dim intAddr As Integer = GetBufferValue(MalibuR1.I2C_DEVICE_ADDR)

            'Write the whole thing to the device
            'No need to poll to ensure the channel is not busy, as that should be done in the writebyte function where all writes are routed
            i2cWriteRegister(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.I2C_DEVICE_ADDR.Address)

            'Actual address is device address and value of pin register
            Dim i2cAddr As Integer = intAddr + addrOffset

            ' The entry is updated right after the address register is written and before the next
            ' read. It now holds the written base plus the chip's pin offset, e.g. base 0x40 with
            ' pin value 3 gives 0x43.
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress = i2cAddr
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).I2CAddressOffset = addrOffset

            'check if address offset is disable or not, if not, then read
            'actual address for confirmation, warn if it is different
            Dim ActualAddrOffset As Integer = 0
            ' This branch reads the design buffer, not the chip register read above, so the user's
            ' setting decides whether the offset pin is read back. When the buffer says the offset
            ' is disabled, ActualAddrOffset stays 0 and the final address is the base address
            ' alone.
            If GetBufferValue(MalibuR1.I2C_DISABLE_ADDR_OFFSET) = False Then
                MalibuReadRegister(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.ADDR_PIN_VALUE)
                ActualAddrOffset = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.ADDR_PIN_VALUE)

                If Not ActualAddrOffset = DeviceInDesign.I2CAddressOffset Then
                    'Must alert user that the address offset that they entered is different
                    'from what was read on board. The firmware will use the address
                    'offset read on board.

                    MsgBox("Actual address offset on board is " + CStr(ActualAddrOffset) _
                    + ControlChars.CrLf + "The address offset entered in Design Wizard is " + CStr(DeviceInDesign.I2CAddressOffset) _
                    + ControlChars.CrLf + ControlChars.CrLf + "The GUI will use the actual address offset on board.")
                End If

                ' The design object takes the offset read from the board. It replaces the board
                ' entry below, so the board value is the one that survives, whatever was entered
                ' in the wizard.
                DeviceInDesign.I2CAddressOffset = ActualAddrOffset
            End If

            'disable argument doesn't do anything in this case, but we need the struct pointing at the
            'right register for the write to work correctly
            i2cWriteRegister(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.I2C_DISABLE_ADDR_OFFSET.Address)

            'Actual address is device address and value of pin register.
            'If address offset is disabled, then value in the pin register should be 0.

            i2cAddr = intAddr + ActualAddrOffset
            DeviceInDesign.i2cAddress = i2cAddr
            DeviceInDesign.I2CAddressOffset = ActualAddrOffset

            'Write everthing in the device object to EEPROM of the device.
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex) = DeviceInDesign

            ' Status 0 means success and -1 means a USB problem. Any other value is reported as a
            ' power or address problem on the chip.
            intStatus = WriteMalibu(SelectedGroupIndex, SelectedDeviceIndex)

            If intStatus = 0 Then
                MainForm.tssMessage.Text = "Ready"
                MainForm.tssMessage.ForeColor = Color.Black
            ElseIf intStatus = -1 Then
                MainForm.tssMessage.Text = "Check USB cable connections"
                MainForm.tssMessage.ForeColor = Color.Red
            Else
                MainForm.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                MainForm.tssMessage.ForeColor = Color.Red
            End If
        Else
            ' Offline or without a link, the design replaces the board entry in memory only, and
            ' nothing is written to the chip.
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex) = DeviceInDesign
        End If
    End Sub

#Region "Error Provider Control"

    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' The timer is stopped during the pass and restarted at the end. The interval then counts
        ' from the end of each check, and the page is rechecked on every tick for as long as the
        ' timer runs.
        tmrErrorProvider.Stop()

        ' Flags are cleared every pass. Only the tab shown now is checked, so errors left on the
        ' other tab never disable the write button.
        tabError = False
        formError = False

        If tabDesignWizard.SelectedIndex = DesignWizaedInfo.BasicSettingsTab Then

            '========== Check all the control on tab basic setting and set the error messages appropriately
            'Check device name
            If txtDeviceName.Text = "" Then
                SetError(txtDeviceName, "Device name is blank")
            Else
                SetError(txtDeviceName, "")
            End If

            'check rail name
            If txtRailName.Text = "" Then
                SetError(txtRailName, "Rail name is blank")
            Else
                SetError(txtRailName, "")
            End If

            'Check Vin range
            If (CDbl(nudVin.Value) > 17 Or CDbl(nudVin.Value) < 3) Then
                SetError(nudVin, "Vin range is 3V to 17V")
            Else
                SetError(nudVin, "")
            End If

            'I cc max limit depends on other control values including device mode (SVID or PMbus)

            If DeviceInDesign.DeviceMode = "SVID" Then
                If nudIccMax.Value > 255 Then
                    SetError(nudIccMax, "Icc Max range is 0A to 255A")
                ElseIf nudIccMax.Value > CInt(cboAOCP.SelectedItem) Then
                    SetError(nudIccMax, "Icc Max should be smaller than AOCP Limit")
                Else
                    SetError(nudIccMax, "")
                End If

            ElseIf DeviceInDesign.DeviceMode = "PMBus" Then
                If CDbl(nudIccMax.Value) > 63.9375 Then
                    SetError(nudIccMax, "Icc Max range is 0A to 63.9375A")
                ElseIf nudIccMax.Value > CInt(cboAOCP.SelectedItem) Then
                    SetError(nudIccMax, "Icc max should be smaller than AOCP limit")
                Else
                    SetError(nudIccMax, "")
                End If
            End If

            'Check AOCP value
            If cboAOCP.SelectedIndex = -1 Then
                SetError(cboAOCP, "Please choose a valid AOCP limit value from the list")
            Else
                SetError(cboAOCP, "")
            End If

            'check what zero setting value was choosen
            If cboZeroSettings.SelectedIndex = -1 Then
                SetError(cboZeroSettings, "Please choose a valid zero setting value from the list")
            Else
                SetError(cboZeroSettings, "")
            End If

            'warn user if they are using an invalid targeted address or an address offset that will render an invalid target address
            Dim i2cAddressFound As Boolean = False
            ' Without an offset, the typed address itself is compared with the reserved list. With
            ' an offset, a base of 0 is always rejected. Otherwise base plus offset is compared,
            ' e.g. base 0x5F with offset "2" gives 0x61.
            If chkAddressOffset.Checked = False Then
                For Each addr As Integer In lstInvalidAddress
                    If nudI2cAddress.Value = addr Then
                        i2cAddressFound = True
                        Exit For
                    End If
                Next
            Else
                If nudI2cAddress.Value = 0 Then
                    i2cAddressFound = True
                Else
                    ' The offset text is parsed as hex; text that is not hex marks the target
                    ' address as invalid.
                    Dim offsetValue As Integer
                    If Not Integer.TryParse(txtAddrOffset.Text, System.Globalization.NumberStyles.HexNumber, System.Globalization.CultureInfo.InvariantCulture, offsetValue) Then
                        i2cAddressFound = True
                    End If
                    For Each addr As Integer In lstInvalidAddress
                        If nudI2cAddress.Value + offsetValue = addr Then
                            i2cAddressFound = True
                            Exit For
                        End If
                    Next
                End If
            End If

            If i2cAddressFound = True Then
                SetError(nudI2cAddress, "Reserved I2C addresses should bea voided: (0x00 to 0x07), 0x08, 0x0c, 0x28, 0x37, 0x61, (0x78 to 0x7F)")
            Else
                SetError(nudI2cAddress, "")
            End If

            'check what vrMode was choosen
            If radVR13.Checked = False And radVR14.Checked = False Then
                SetError(radVR14, "Please choose a valid VR Mode")
            Else
                SetError(radVR14, "")
            End If

            'check what relative ovp was choosen
            If cboROVP.SelectedIndex = -1 Then
                SetError(cboROVP, "Please choose a valid relative OVP threshold value from the list")
            Else
                SetError(cboROVP, "")
            End If

            'check what fixed ovp was choosen
            If cboFOVP.SelectedIndex = -1 Then
                SetError(cboFOVP, "Please choose a valid fixed OVP threshold value from the list")
            Else
                SetError(cboFOVP, "")
            End If

            'check what switch frequency was choosen
            If cboFsw.SelectedIndex = -1 Then
                SetError(cboFsw, "Please choose a valid switch frequency value from the list")
            Else
                SetError(cboFsw, "")
            End If

            'if a button is disable, the next page in the wizard probably loaded up while there are still errors
            'on the basic setting tab for the wizard
            '=================================
            'Loop and check for any error
            '=================================
            For Each ctl As Control In tabBasicSettings.Controls
                Dim errMsg As String = ErrorProvider1.GetError(ctl) 'get error for every control in tab 0
                If ctl.Name <> btnWriteToDevice.Name Then
                    If errMsg.Length > 0 Then
                        tabError = True
                        formError = True
                    End If
                End If
            Next

            '===================================================
            ' Set all the controls in tab Extended Settings
            '===================================================
        ElseIf tabDesignWizard.SelectedIndex = DesignWizaedInfo.ExtendedSettingsTab Then

            'check what switch frequency was choosen
            If cboExtFsw.SelectedIndex = -1 Then
                SetError(cboExtFsw, "Please choose a valid switch frequency value from the list")
            Else
                SetError(cboExtFsw, "")
            End If

            'check what startup condition was choosen
            If cboExtStartupCondition.SelectedIndex = -1 Then
                SetError(cboExtStartupCondition, "Please choose a valid startup condition from the list")
            Else
                SetError(cboExtStartupCondition, "")
            End If

            'check and set error for ENPinBehavior
            If cboExtENPinBehavior.SelectedIndex = -1 Then
                SetError(cboExtENPinBehavior, "Please choose a valid startup condition from the list")
            Else
                SetError(cboExtENPinBehavior, "")
            End If

            'check and set error for Operation
            If cboExtOperation.SelectedIndex = -1 Then
                SetError(cboExtOperation, "Please choose a valid startup condition from the list")
            Else
                SetError(cboExtOperation, "")
            End If

            ' Vboot is compared only when Vout Max is within its limit. The Vboot error also lands
            ' on nudVboot on the basic tab, which this tab's scan below does not visit.
            If CSng(nudExtVoutMax.Value) > maxVoutMax Then
                SetError(nudExtVoutMax, "Vout Max is " + CStr(maxVoutMax) + "V")
            Else
                SetError(nudExtVoutMax, "")
                'Also check for Vboot, if Vboot is greater than Vout Max, warn the user
                If nudExtVoutMax.Value < nudExtVboot.Value Then
                    SetError(nudExtVoutMax, "Vboot cannot be greater than Vout Max")
                    SetError(nudVboot, "Vboot cannot be greater than Vout Max")
                Else
                    SetError(nudExtVoutMax, "")
                    SetError(nudVboot, "")
                End If
            End If

            'Also check that the VMarginHigh is higher than the Vboot voltage which it should be...
            If CSng(nudExtMarginHigh.Value) > maxMarginhigh Then
                SetError(nudExtMarginHigh, "Max = " + CStr(maxMarginhigh) + " V")
            ElseIf nudExtMarginHigh.Value < nudExtVboot.Value Then
                SetError(nudExtMarginHigh, "Margin high should be greater than Vboot voltage")
            Else
                SetError(nudExtMarginHigh, "")
            End If

            If CSng(nudExtMarginLow.Value) > maxMarginLow Then
                SetError(nudExtMarginLow, "Max = " + CStr(maxMarginLow) + " V")
            ElseIf nudExtMarginLow.Value > nudExtVboot.Value Then
                SetError(nudExtMarginLow, "Margin low should be lower than Vboot voltage")
            Else
                SetError(nudExtMarginLow, "")
            End If

            'check response and retry / delay
            If cboExtOVFaultResponse.SelectedIndex = -1 Then
                SetError(cboExtOVFaultResponse, "Please select a valid value from the list")
            Else
                SetError(cboExtOVFaultResponse, "")  'reset the error text to none

                ' Index 2 is the retry entry in the OV and UV lists, matching their
                ' SelectedIndexChanged handlers. Retry and delay are required only then, and are
                ' cleared otherwise.
                If cboExtOVFaultResponse.SelectedIndex = 2 Then 'retry
                    If cboExtOVFaultResponseRetry.SelectedIndex = -1 Then
                        SetError(cboExtOVFaultResponseRetry, "Please select a valid value from the list")
                    Else
                        SetError(cboExtOVFaultResponseRetry, "")
                    End If

                    If cboExtOVFaultResponseDelay.SelectedIndex = -1 Then
                        SetError(cboExtOVFaultResponseDelay, "Please select a valid value from the list")
                    Else
                        SetError(cboExtOVFaultResponseDelay, "")
                    End If
                Else
                    SetError(cboExtOVFaultResponseRetry, "")
                    SetError(cboExtOVFaultResponseDelay, "")
                End If
            End If

            If cboExtUVFaultResponse.SelectedIndex = -1 Then
                SetError(cboExtUVFaultResponse, "Please select a valid value from the list")
            Else
                SetError(cboExtUVFaultResponse, "")  'reset the error text to none

                If cboExtUVFaultResponse.SelectedIndex = 2 Then 'retry
                    If cboExtUVFaultResponseRetry.SelectedIndex = -1 Then
                        SetError(cboExtUVFaultResponseRetry, "Please select a valid value from the list")
                    Else
                        SetError(cboExtUVFaultResponseRetry, "")
                    End If

                    If cboExtUVFaultResponseDelay.SelectedIndex = -1 Then
                        SetError(cboExtUVFaultResponseDelay, "Please select a valid value from the list")
                    Else
                        SetError(cboExtUVFaultResponseDelay, "")
                    End If
                Else
                    SetError(cboExtUVFaultResponseRetry, "")
                    SetError(cboExtUVFaultResponseDelay, "")
                End If
            End If
            'check OT warn and fault vs. fault limit
            If nudExtOTFaultLimit.Value < nudExtOTWarnLimit.Value Then
                SetError(nudExtOTFaultLimit, "OT Warn Limit cannot be greater than OT Fault Limit")
                SetError(nudExtOTWarnLimit, "OT Warn Limit cannot be greater than OT Fault Limit")

            Else
                SetError(nudExtOTFaultLimit, "")
                SetError(nudExtOTWarnLimit, "")
            End If

            'check OT fault response
            If cboExtOTFaultResponse.SelectedIndex = -1 Then
                SetError(cboExtOTFaultResponse, "Please select a valid value from the list")
            Else
                SetError(cboExtOTFaultResponse, "")  'reset the error text to none
            End If

            If cboExtAOCP.SelectedIndex = -1 Then
                SetError(cboExtAOCP, "Please select a valid value from the list")
            Else
                ' This cleared text is set again below if DOCP exceeds AOCP. Equal values pass.
                SetError(cboExtAOCP, "")  'reset the error text to none

                ' The selected item is converted from its display text, so the list entries must
                ' stay numeric.
                If CSng(cboExtAOCP.SelectedItem.ToString) < CSng(nudExtDOCP.Value) Then
                    SetError(cboExtAOCP, "Digital OC Fault Limit should not be greater than Analog OC Fault Limit")
                    SetError(nudExtDOCP, "Digital OC Fault Limit should not be greater than Analog OC Fault Limit")
                Else
                    SetError(cboExtAOCP, "")  'reset the error text to none
                    SetError(nudExtDOCP, "")
                End If

            End If

            'check response and retry / delay
            If cboExtOCFaultResponse.SelectedIndex = -1 Then
                SetError(cboExtOCFaultResponse, "Please select a valid value from the list")
            Else
                SetError(cboExtOCFaultResponse, "")  'reset the error text to none

                ' For overcurrent the retry entry is index 1, not 2 as for OV and UV. Keep this in
                ' step with cboExtOCFaultResponse_SelectedIndexChanged.
                If cboExtOCFaultResponse.SelectedIndex = 1 Then 'retry
                    If cboExtOCFaultResponseRetry.SelectedIndex = -1 Then
                        SetError(cboExtOCFaultResponseRetry, "Please select a valid value from the list")
                    Else
                        SetError(cboExtOCFaultResponseRetry, "")
                    End If

                    If cboExtOCFaultResponseDelay.SelectedIndex = -1 Then
                        SetError(cboExtOCFaultResponseDelay, "Please select a valid value from the list")
                    Else
                        SetError(cboExtOCFaultResponseDelay, "")
                    End If
                Else
                    SetError(cboExtOCFaultResponseRetry, "")
                    SetError(cboExtOCFaultResponseDelay, "")
                End If
            End If

            'Check All Call Address
            If cboExtAllCallAddr.SelectedIndex = -1 Then
                SetError(cboExtAllCallAddr, "Please select a valid value from the list")
            Else
                SetError(cboExtAllCallAddr, "")
            End If

            'Check Slew Rate Fast
            If cboExtSlewRateFast.SelectedIndex = -1 Then
                SetError(cboExtSlewRateFast, "Please select a valid value from the list")
            Else
                SetError(cboExtSlewRateFast, "")
            End If

            'Check Slew Rate Slow
            If cboExtSlewRateSlow.SelectedIndex = -1 Then
                SetError(cboExtSlewRateSlow, "Please select a valid value from the list")
            Else
                SetError(cboExtSlewRateSlow, "")
            End If

            'enabled or disable the write button depending on whether there is an error or not.
            'but only show the error provider on the button, not over all the controls.
            For Each ctl As Control In tabExtSettings.Controls
                For Each c As Control In ctl.Controls
                    Dim errMsg As String = ErrorProvider1.GetError(c)
                    If c.Name <> btnWriteToDevice.Name Then
                        If errMsg.Length > 0 Then
                            tabError = True
                            formError = True
                            Exit For
                        End If
                    End If
                Next
            Next
        End If

        'enable write to device button only if form does not have error
        'for tab specific error, use the btnWriteToDevice to enable that tab only.

        If tabError Then
            btnWriteToDevice.Enabled = False
            'set error message on that button
            errWriteButton.SetError(btnWriteToDevice, "Please correct all errors on this page before going to next step.")
        Else
            btnWriteToDevice.Enabled = True
            errWriteButton.SetError(btnWriteToDevice, "")
        End If

        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' Recurses through every descendant, so controls inside panels and tab pages get the same icon
    ''' placement.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each ctl As Control In controls
            Provider.SetIconPadding(ctl, 1)
            Provider.SetIconAlignment(ctl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctl.Controls)
        Next ctl
    End Sub

    ''' <summary>
    ''' Walks the whole tree depth-first and appends non-empty messages to the caller's list. The
    ''' list is never cleared here.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        For Each ctl As Control In controls
            Dim tempError As String = provider.GetError(ctl)
            If tempError.Length > 0 Then
                errors.Add(tempError)
            End If
            ErrorProviderErrorsList(provider, ctl.Controls, errors)
        Next ctl 'put all errors strings into the cumulative list
    End Sub

    ''' <summary>
    ''' The sender must be a Control; anything else makes the cast throw.
    ''' </summary>
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(CType(sender, Control))
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(CType(sender, Control), errorString)
    End Sub

    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
    End Sub

#End Region

#Region "Make separate object for address offset to translate between hex and number"

    Private Sub chkAddressOffset_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAddressOffset.CheckedChanged
        ' Events raised while the form is still loading are ignored, so setting initial values
        ' does not toggle the panel.
        If formLoaded Then
            If chkAddressOffset.Checked = True Then
                pnlActualAddr.Visible = True
            Else
                pnlActualAddr.Visible = False
            End If
        End If
    End Sub

    Private Sub txtAddrOffset_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddrOffset.TextChanged
        If formLoaded Then
            ' Setting Text raises TextChanged once more. The padded text is already in final form,
            ' so that second pass leaves it unchanged. For example, "a" becomes "0A", and with
            ' base 0x40 the label shows "4A".
            txtAddrOffset.Text = txtAddrOffset.Text.PadLeft(2, "0").ToUpper
            ' PadLeft only adds leading zeros, so a sum above 0xFF shows three digits.
            Dim offsetValue As Integer
            If Integer.TryParse(txtAddrOffset.Text, System.Globalization.NumberStyles.HexNumber, System.Globalization.CultureInfo.InvariantCulture, offsetValue) Then
                lblActualI2CAddr.Text = Hex(nudI2cAddress.Value + offsetValue).PadLeft(2, "0")
            End If
        End If
    End Sub

    Private Sub nudI2cAddress_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudI2cAddress.ValueChanged
        If formLoaded Then
            ' Uses the current offset text even when the offset box is unchecked, so the label
            ' always shows base plus the typed offset; text that is not hex leaves it unchanged.
            Dim offsetValue As Integer
            If Integer.TryParse(txtAddrOffset.Text, System.Globalization.NumberStyles.HexNumber, System.Globalization.CultureInfo.InvariantCulture, offsetValue) Then
                lblActualI2CAddr.Text = Hex(nudI2cAddress.Value + offsetValue).PadLeft(2, "0")
            End If
        End If
    End Sub

#End Region

#Region "Enable disable response and retry/delay"
    Private Sub cboExtOVFaultResponse_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboExtOVFaultResponse.SelectedIndexChanged
        'disable retry and delay when a fault response does not warrant it
        If cboExtOVFaultResponse.SelectedIndex = 2 Then
            cboExtOVFaultResponseRetry.Enabled = True
            cboExtOVFaultResponseDelay.Enabled = True
            cboExtOVFaultResponseRetry.Text = ""
            cboExtOVFaultResponseDelay.Text = ""
            cboExtOVFaultResponseRetry.SelectedIndex = -1
            cboExtOVFaultResponseDelay.SelectedIndex = -1
        Else
            ' For other responses the boxes are disabled and show "N/A". The validation pass
            ' clears their errors for these responses.
            cboExtOVFaultResponseRetry.Enabled = False
            cboExtOVFaultResponseRetry.Text = "N/A"
            cboExtOVFaultResponseDelay.Enabled = False
            cboExtOVFaultResponseDelay.Text = "N/A"
        End If
    End Sub

    Private Sub cboExtUVFaultResponse_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboExtUVFaultResponse.SelectedIndexChanged
        'disable retry and delay when a fault response does not warrant it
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

    Private Sub cboExtOCFaultResponse_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboExtOCFaultResponse.SelectedIndexChanged
        'disable retry and delay when a fault response does not warrant it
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

#End Region

End Class
