' Part of the TDA38640R2Wizard form that pushes the design under edit to the selected board
' device, checks the wizard's inputs on a timer, and keeps dependent controls in step.
' WriteToDevice works out the device's I2C address from the base-address setting plus the board's
' address pins, writes the address registers, copies DeviceInDesign into the Board entry and
' reports the WriteMalibu result on the main form's status bar. The tmrErrorProvider tick
' re-checks only the visible tab, sets ErrorProvider1 messages, then scans that tab's controls to
' set tabError and formError, which decide whether the write button is enabled. Event handlers
' gated by formLoaded show the resulting hex address as the offset or base address changes. Other
' handlers enable the retry and delay boxes only for a "retry" fault response, which the validator
' then requires to be filled.
Partial Public Class TDA38640R2Wizard
    Inherits System.Windows.Forms.Form

#Region "Write To Device button"

    ''' <summary>
    ''' Hardware is touched only when the device's I2C link is marked OK (or forced) and the GUI is
    ''' online; otherwise the design is just stored into the board entry. Address pins are read
    ''' twice: once, gated by the device register, to set the board entry's address, and again,
    ''' gated by the design buffer, to get the offset used for the final address.
    ''' </summary>
    Private Sub WriteToDevice()
        Dim ret As Integer
        ret = 0


        ' Or is not short-circuit, so both operands are always evaluated; the OnLineMode term must
        ' hold whatever the other two give.
        If (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK Or ForceI2cPMBusOk = True) And OnLineMode Then

            Dim addressPinValue As Integer
            addressPinValue = 0


            'Read Address pin value
            'if address offset is disabled, ignore address pin value and use address offset 0
            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.I2C_DISABLE_ADDR_OFFSET) = 0 Then
                ' The register is read from the device first so that GetRegisterValue on the next
                ' line returns the pin value just fetched.
                MalibuReadRegister(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.ADDR_PIN_VALUE)
                addressPinValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.ADDR_PIN_VALUE)

            End If


            'Obtain I2C base address 
            Dim baseAddress As Integer
            ' The base address comes from the design buffer, not from the device.
            baseAddress = GetBufferValue(MalibuR1.I2C_DEVICE_ADDR)

            'Write I2C base address
            i2cWriteRegister(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.I2C_DEVICE_ADDR.Address)


            Dim newI2cAddress As Integer
            ' Example: base 0x40 with pin value 2 gives 0x42. CByte throws OverflowException if
            ' the sum goes above 255.
            newI2cAddress = baseAddress + addressPinValue
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress = CByte(newI2cAddress)
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).I2CAddressOffset = CByte(addressPinValue)

            'read address pin to get actual address offset

            Dim actualAddressOffset As Integer = 0

            'if address offset is not disabled, check the address pin on board, display warning if address pin on board is not the same as address offset in design wizard
            'also override with actual address pin value from board.
            If GetBufferValue(MalibuR1.I2C_DISABLE_ADDR_OFFSET) = 0 Then
                ' This check uses the buffer (design) value of the disable flag, unlike the
                ' earlier one, which used the register value read from the device.
                MalibuReadRegister(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.ADDR_PIN_VALUE)
                actualAddressOffset = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.ADDR_PIN_VALUE)

                ' A mismatch is only reported; the board's pin value always wins on the next line.
                If Not actualAddressOffset = DeviceInDesign.I2CAddressOffset Then
                    MsgBox("Actual address offset on board is " & actualAddressOffset & vbCrLf & "The address offset entered in Design Wizard is " & DeviceInDesign.I2CAddressOffset & vbCrLf & vbCrLf & "The GUI will use the actual address offset on board.")
                End If

                ' When the offset is disabled this block is skipped and actualAddressOffset stays
                ' 0, so the final address is just the base address.
                DeviceInDesign.I2CAddressOffset = CByte(actualAddressOffset)

            End If

            'Write address offset
            i2cWriteRegister(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.I2C_DISABLE_ADDR_OFFSET.Address)


            ' Recomputed with the offset confirmed from the board, e.g. base 0x40 and pins reading
            ' 3 give 0x43.
            newI2cAddress = baseAddress + actualAddressOffset

            DeviceInDesign.i2cAddress = CByte(newI2cAddress)
            DeviceInDesign.I2CAddressOffset = CByte(actualAddressOffset)

            ' The design object becomes the board's device entry, and WriteMalibu writes the
            ' settings from that entry. The address and offset set just above are carried
            ' into the entry by this line.
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex) = DeviceInDesign

            ' WriteMalibu returns 0 on success and -1 for a USB problem; any other value is shown
            ' as a device power or I2C address problem.
            ret = WriteMalibu(SelectedGroupIndex, SelectedDeviceIndex)

            If ret = 0 Then
                MainForm.tssMessage.Text = "Ready"
                MainForm.tssMessage.ForeColor = Color.Black
            Else
                If ret = -1 Then
                    MainForm.tssMessage.Text = "Check USB cable connections"
                    MainForm.tssMessage.ForeColor = Color.Red
                Else
                    MainForm.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                    MainForm.tssMessage.ForeColor = Color.Red
                End If
            End If
        Else
            ' Offline or unreachable device: the design replaces the board entry without any
            ' register traffic, keeping the address fields it already had.
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex) = DeviceInDesign
        End If


    End Sub

#End Region

#Region "Error Provider Code"
    ''' <summary>
    ''' Stopping at entry and restarting at the end means the next interval is counted from the end
    ''' of this pass. tabError and formError are cleared first and only set again by the scan at the
    ''' end, so errors corrected by the user disappear on the next tick. For any tab other than 0 or
    ''' 1 nothing is checked, and the write button is enabled.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        tmrErrorProvider.Stop()
        tabError = False
        formError = False

        If tabDesignWizard.SelectedIndex = 0 Then


            'txtDeviceName check for blank
            If txtDeviceName.Text = "" Then
                SetError(txtDeviceName, "Device name is blank")
            Else
                ' Passing an empty string to ErrorProvider.SetError removes the error icon; every
                ' check below pairs a message with such a clear.
                SetError(txtDeviceName, "")
            End If

            'txtRailName check for blank
            If txtRailName.Text = "" Then
                SetError(txtRailName, "Rail name is blank")
            Else
                SetError(txtRailName, "")
            End If

            'nudVin range check
            If nudVin.Value > 17 Or nudVin.Value < 3 Then
                SetError(nudVin, "Vin range is 3V to 17V")
            Else
                SetError(nudVin, "")
            End If

            'nudIccMax range check
            If DeviceInDesign.DeviceMode = "SVID" Then
                If nudIccMax.Value > 255 Then
                    SetError(nudIccMax, "Icc Max range is 0A to 255A")
                ElseIf nudIccMax.Value > CInt(cboAOCP.SelectedItem) Then
                    SetError(nudIccMax, "Icc Max should be smaller than AOCP Limit")
                Else
                    SetError(nudIccMax, "")
                End If
            ElseIf DeviceInDesign.DeviceMode = "PMBus" Then
                If nudIccMax.Value > 63.9375 Then
                    SetError(nudIccMax, "Icc Max range is 0A to 63.9375A")
                ElseIf nudIccMax.Value > CInt(cboAOCP.SelectedItem) Then
                    SetError(nudIccMax, "Icc max should be smaller than AOCP limit")
                Else
                    SetError(nudIccMax, "")
                End If
            End If

            'cboAOCP check
            If cboAOCP.SelectedIndex = -1 Then
                SetError(cboAOCP, "Please choose a valid AOCP limit value from the list")
            Else
                SetError(cboAOCP, "")
            End If

            'cboZeroSettings check
            If cboZeroSettings.SelectedIndex = -1 Then
                SetError(cboZeroSettings, "Please choose a valid zero setting value from the list")
            Else
                SetError(cboZeroSettings, "")
            End If


            'I2C Address Check
            Dim invalidAddress As Boolean
            invalidAddress = False
            'check in the list, only if the address offset is disabled
            If chkAddressOffset.Checked = False Then 'no address offset
                For Each value In lstInvalidAddress
                    If nudI2cAddress.Value = value Then
                        invalidAddress = True
                        Exit For
                    End If
                Next
            Else
                Dim addrOffset As Integer
                ' Parsing with HexNumber reads "0A" as 10; TryParse returns False for text such as
                ' "G1" or an empty box.
                If nudI2cAddress.Value = 0 OrElse Not Integer.TryParse(txtAddrOffset.Text, System.Globalization.NumberStyles.HexNumber, Nothing, addrOffset) Then
                    invalidAddress = True
                Else
                    For Each value In lstInvalidAddress
                        ' Non-hex text in the offset box is treated as an invalid address
                        ' above.
                        If nudI2cAddress.Value + addrOffset = value Then
                            invalidAddress = True
                            Exit For
                        End If
                    Next
                End If
            End If
            If invalidAddress Then
                SetError(nudI2cAddress, "Reserved I2C addresses should bea voided: (0x00 to 0x07), 0x08, 0x0c, 0x28, 0x37, 0x61, (0x78 to 0x7F)")
            Else
                SetError(nudI2cAddress, "")
            End If

            'VR13 VR14 check
            If radVR13.Checked = False And radVR14.Checked = False Then
                SetError(radVR14, "Please choose a valid VR Mode")
            Else
                SetError(radVR14, "")
            End If

            'ROVP check
            If cboROVP.SelectedIndex = -1 Then
                SetError(cboROVP, "Please choose a valid relative OVP threshold value from the list")
            Else
                SetError(cboROVP, "")
            End If

            'FOVP check
            If cboFOVP.SelectedIndex = -1 Then
                SetError(cboFOVP, "Please choose a valid fixed OVP threshold value from the list")
            Else
                SetError(cboFOVP, "")
            End If

            'switching frequency check
            If cboFsw.SelectedIndex = -1 Then
                SetError(cboFsw, "Please choose a valid switch frequency value from the list")
            Else
                SetError(cboFsw, "")
            End If

            'check for existence of error in other controls

            For Each ctrl As Control In tabBasicSettings.Controls
                Dim err As String = ErrorProvider1.GetError(ctrl)
                'temporary solution, deal with write button error here
                If Not ctrl.Name = btnWriteToDevice.Name Then
                    If err.Length > 0 Then
                        tabError = True 'if there is error in tab index 0, set tab error flag
                        formError = True 'if there is error in tab index 0, set form error flag
                    End If
                End If
            Next

        ElseIf tabDesignWizard.SelectedIndex = 1 Then
            'cboExtFsw check
            If cboExtFsw.SelectedIndex = -1 Then
                SetError(cboExtFsw, "Please choose a valid switch frequency value from the list")
            Else
                SetError(cboExtFsw, "")
            End If

            'cboEXTStartupCondition check
            If cboExtStartupCondition.SelectedIndex = -1 Then
                SetError(cboExtStartupCondition, "Please choose a valid startup condition from the list")
            Else
                SetError(cboExtStartupCondition, "")
            End If

            'Pin behaviour
            If cboExtENPinBehavior.SelectedIndex = -1 Then
                SetError(cboExtENPinBehavior, "Please choose a valid startup condition from the list")
            Else
                SetError(cboExtENPinBehavior, "")
            End If

            'cboEXTOperation check
            If cboExtOperation.SelectedIndex = -1 Then
                SetError(cboExtOperation, "Please choose a valid startup condition from the list")
            Else
                SetError(cboExtOperation, "")
            End If


            'nudEXTVoutMax, Vboot range check and error
            If nudExtVoutMax.Value > maxVoutMax Then
                SetError(nudExtVoutMax, "Vout Max is " & maxVoutMax & "V")
            Else
                SetError(nudExtVoutMax, "")
                If nudExtVoutMax.Value < nudExtVboot.Value Then
                    SetError(nudExtVoutMax, "Vboot cannot be greater than Vout Max")
                    SetError(nudExtVboot, "Vboot cannot be greater than Vout Max")
                Else
                    SetError(nudExtVoutMax, "")
                    SetError(nudExtVboot, "")
                End If
            End If

            'nudEXTMarginHigh check
            If nudExtMarginHigh.Value > maxMarginhigh Then
                ' Margin high must lie between Vboot and maxMarginhigh, and margin low must not
                ' exceed maxMarginLow or Vboot; equal values pass both checks.
                SetError(nudExtMarginHigh, "Max = " & maxMarginhigh & " V")
            ElseIf nudExtMarginHigh.Value < nudExtVboot.Value Then
                SetError(nudExtMarginHigh, "Margin high should be greater than Vboot voltage")
            Else
                SetError(nudExtMarginHigh, "")
            End If

            'nudEXTMarginLow check
            If nudExtMarginLow.Value > maxMarginLow Then
                SetError(nudExtMarginLow, "Max = " & maxMarginLow & " V")
            ElseIf nudExtMarginLow.Value > nudExtVboot.Value Then
                SetError(nudExtMarginLow, "Margin low should be lower than Vboot voltage")
            Else
                SetError(nudExtMarginLow, "")
            End If

            'cboEXTOVFaultResponse check
            If cboExtOVFaultResponse.SelectedIndex = -1 Then
                SetError(cboExtOVFaultResponse, "Please select a valid value from the list")
            Else
                SetError(cboExtOVFaultResponse, "")
                ' Index 2 is the retry entry for OV and UV responses (index 1 for OC below); only
                ' then are retry count and delay required, otherwise their errors are cleared to
                ' match the disabled "N/A" boxes.
                If cboExtOVFaultResponse.SelectedIndex = 2 Then

                    'cboEXTOVFaultResponseRetry check
                    If cboExtOVFaultResponseRetry.SelectedIndex = -1 Then
                        SetError(cboExtOVFaultResponseRetry, "Please select a valid value from the list")
                    Else
                        SetError(cboExtOVFaultResponseRetry, "")
                    End If

                    'cboEXTOVFaultResponseDelay check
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

            'cboEXTUVFaultResponse check
            If cboExtUVFaultResponse.SelectedIndex = -1 Then
                SetError(cboExtUVFaultResponse, "Please select a valid value from the list")
            Else
                SetError(cboExtUVFaultResponse, "")
                If cboExtUVFaultResponse.SelectedIndex = 2 Then

                    'cboEXTUVFaultResponseRetry check
                    If cboExtUVFaultResponseRetry.SelectedIndex = -1 Then
                        SetError(cboExtUVFaultResponseRetry, "Please select a valid value from the list")
                    Else
                        SetError(cboExtUVFaultResponseRetry, "")
                    End If

                    'cboEXTUVFaultResponseDelay check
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

            'nudEXTOTFaultLimit vs OTWarnLimit check
            If nudExtOTFaultLimit.Value < nudExtOTWarnLimit.Value Then
                SetError(nudExtOTFaultLimit, "OT Warn Limit cannot be greater than OT Fault Limit")
                SetError(nudExtOTWarnLimit, "OT Warn Limit cannot be greater than OT Fault Limit")
            Else
                SetError(nudExtOTFaultLimit, "")
                SetError(nudExtOTWarnLimit, "")
            End If

            'cboEXTOTFaultResponse check
            If cboExtOTFaultResponse.SelectedIndex = -1 Then
                SetError(cboExtOTFaultResponse, "Please select a valid value from the list")
            Else
                SetError(cboExtOTFaultResponse, "")
            End If

            'cboEXTAOCP check
            If cboExtAOCP.SelectedIndex = -1 Then
                SetError(cboExtAOCP, "Please select a valid value from the list")
            Else
                SetError(cboExtAOCP, "")
                ' SelectedItem is non-null here because SelectedIndex was checked above; its text
                ' must convert with CSng or an InvalidCastException is raised.
                If CSng(cboExtAOCP.SelectedItem.ToString) < CSng(nudExtDOCP.Value) Then
                    SetError(cboExtAOCP, "Digital OC Fault Limit should not be greater than Analog OC Fault Limit")
                    SetError(nudExtDOCP, "Digital OC Fault Limit should not be greater than Analog OC Fault Limit")
                Else
                    SetError(cboExtAOCP, "")
                    SetError(nudExtDOCP, "")
                End If
            End If

            'cboEXTOCFaultResponse check
            If cboExtOCFaultResponse.SelectedIndex = -1 Then
                SetError(cboExtOCFaultResponse, "Please select a valid value from the list")
            Else
                SetError(cboExtOCFaultResponse, "")
                If cboExtOCFaultResponse.SelectedIndex = 1 Then

                    'cboEXTOCFaultResponseRetry check
                    If cboExtOCFaultResponseRetry.SelectedIndex = -1 Then
                        SetError(cboExtOCFaultResponseRetry, "Please select a valid value from the list")
                    Else
                        SetError(cboExtOCFaultResponseRetry, "")
                    End If

                    'cboEXTOCFaultResponseDelay check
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

            'cboEXTAllCallAddr check
            If cboExtAllCallAddr.SelectedIndex = -1 Then
                SetError(cboExtAllCallAddr, "Please select a valid value from the list")
            Else
                SetError(cboExtAllCallAddr, "")
            End If

            'cboEXTSlewRateFast check
            If cboExtSlewRateFast.SelectedIndex = -1 Then
                SetError(cboExtSlewRateFast, "Please select a valid value from the list")
            Else
                SetError(cboExtSlewRateFast, "")
            End If

            'cboEXTSlewRateSlow check
            If cboExtSlewRateSlow.SelectedIndex = -1 Then
                SetError(cboExtSlewRateSlow, "Please select a valid value from the list")
            Else
                SetError(cboExtSlewRateSlow, "")
            End If

            'check for existence of error in other controls

            For Each ctrl As Control In tabExtSettings.Controls
                For Each ctrl2 As Control In ctrl.Controls
                    Dim err As String = ErrorProvider1.GetError(ctrl2)
                    'temporary solution, deal with write button error here
                    If Not ctrl2.Name = btnWriteToDevice.Name Then
                        If err.Length > 0 Then
                            tabError = True 'if there is error in tab index 1, set tab error flag
                            formError = True 'if there is error in tab index 1, set form error flag
                            ' Exit For leaves only the inner loop over ctrl2; the outer loop
                            ' continues with the next container, which does not change the result
                            ' once the flags are True.
                            Exit For
                        End If
                    End If
                Next
            Next

        End If

        ' tabError reflects only the tab checked in this pass, so errors left on the other tab do
        ' not disable the button here.
        If tabError Then
            'error found, disable write button
            btnWriteToDevice.Enabled = False
            errWriteButton.SetError(btnWriteToDevice, "Please correct all errors on this page before going to next step.")
        Else
            btnWriteToDevice.Enabled = True
            errWriteButton.SetError(btnWriteToDevice, "")
        End If
        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' Recursively visits the whole control tree under the given collection, so every nested
    ''' control gets its icon one pixel to the right, centred vertically.
    ''' </summary>
    Private Sub setIconPadding( _
                                        ByVal Provider As ErrorProvider, _
                                        ByVal controls As Control.ControlCollection)
        For Each ctrl As Control In controls
            Provider.SetIconPadding(ctrl, 1)
            Provider.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctrl.Controls)
        Next
    End Sub
    ''' <summary>
    ''' Walks the tree depth-first and appends each non-empty message, parent before its children.
    ''' The caller's list is added to, never cleared, so passing a used list keeps its earlier
    ''' entries.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList( _
                                        ByVal provider As ErrorProvider, _
                                        ByVal controls As Control.ControlCollection, _
                                        ByVal errors As List(Of String))
        Dim err As String
        For Each ctrl As Control In controls
            err = provider.GetError(ctrl)
            If err.Length > 0 Then errors.Add(err)
            ErrorProviderErrorsList(provider, ctrl.Controls, errors)
        Next
    End Sub


    ''' <summary>
    ''' Thin wrappers over ErrorProvider1, so the validation code above can call SetError with any
    ''' control.
    ''' </summary>
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
    End Sub
#End Region


#Region "Basic Settings Tab"
    ''' <summary>
    ''' formLoaded keeps these handlers inactive while the form is being filled during loading. The
    ''' panel showing the computed address is visible only while the offset box is checked.
    ''' </summary>
    Private Sub chkAddressOffset_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAddressOffset.CheckedChanged
        If formLoaded Then
            If chkAddressOffset.Checked Then
                pnlActualAddr.Visible = True
            Else
                pnlActualAddr.Visible = False
            End If

        End If
    End Sub
    Private Sub txtAddrOffset_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddrOffset.TextChanged
        If formLoaded Then
            ' Example: typing "a" becomes "0A". Assigning Text raises TextChanged once more, but
            ' the second pass yields the same text, so it settles. Text already two or more
            ' characters long is only upper-cased.
            txtAddrOffset.Text = txtAddrOffset.Text.PadLeft(2, "0").ToUpper
            Dim offsetValue As Integer
            ' If the offset text is not valid hex, the label keeps its last value rather than
            ' being cleared.
            If Integer.TryParse(txtAddrOffset.Text, System.Globalization.NumberStyles.HexNumber, Nothing, offsetValue) Then
                ' nudI2cAddress.Value is a Decimal, so the sum is Decimal and Hex formats its
                ' whole-number value, e.g. 0x40 + 3 = 67 shows as "43".
                lblActualI2CAddr.Text = Hex(nudI2cAddress.Value + offsetValue).PadLeft(2, "0")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same computation as the offset handler, so the label follows changes to either the base
    ''' address or the offset.
    ''' </summary>
    Private Sub nudI2cAddress_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudI2cAddress.ValueChanged
        If formLoaded Then
            Dim offsetValue As Integer
            If Integer.TryParse(txtAddrOffset.Text, System.Globalization.NumberStyles.HexNumber, Nothing, offsetValue) Then
                lblActualI2CAddr.Text = Hex(nudI2cAddress.Value + offsetValue).PadLeft(2, "0")
            End If
        End If
    End Sub
#End Region

#Region "Extended Settings Tab"
    ''' <summary>
    ''' Choosing retry (index 2) enables the retry and delay boxes and clears their selection, so
    ''' the validator flags them until the user picks values. Any other choice disables them and
    ''' shows "N/A", and the validator then clears their errors.
    ''' </summary>
    Private Sub cboExtOVFaultResponse_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboExtOVFaultResponse.SelectedIndexChanged
        If cboExtOVFaultResponse.SelectedIndex = 2 Then 'retry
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
    ''' Same pattern as the OV handler: index 2 is retry for the UV response, and the two dependent
    ''' boxes follow it.
    ''' </summary>
    Private Sub cboExtUVFaultResponse_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboExtUVFaultResponse.SelectedIndexChanged
        If cboExtUVFaultResponse.SelectedIndex = 2 Then 'retry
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
    ''' For the OC response the retry entry is index 1, not 2, matching the index the validator
    ''' checks for cboExtOCFaultResponse.
    ''' </summary>
    Private Sub cboExtOCFaultResponse_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboExtOCFaultResponse.SelectedIndexChanged
        If cboExtOCFaultResponse.SelectedIndex = 1 Then 'retry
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
