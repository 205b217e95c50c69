' Pushes the wizard's device design to the board and keeps the design checked while the user edits
' it. WriteToDevice works on the Board slot chosen by SelectedGroupIndex and SelectedDeviceIndex.
' When online with a usable I2C link, it rebuilds the device address from the address-pin offset
' read from the board, stores DeviceInDesign into that slot and calls WriteMalibu, then reports
' the result in the main form's status strip. A timer that restarts itself validates the selected
' wizard tab through ErrorProvider1 and sets tabError and formError, and the write button is
' enabled only while the tab is free of errors. Change handlers keep the computed I2C address
' label and the fault-response retry and delay selectors consistent with the inputs the validator
' checks.
Imports System.Threading

Partial Public Class TDA38640Wizard
    Inherits System.Windows.Forms.Form

#Region " Private Member"

#End Region


#Region "Form method"

    ''' <summary>
    ''' Sends DeviceInDesign to the selected board device. When offline, or when the device's i2cOK
    ''' flag and ForceI2cPMBusOk are both false, nothing is sent and the design is only stored in
    ''' the Board slot. When online, both address registers are written and both address records are
    ''' rebuilt from the board's address-pin offset before WriteMalibu writes the full design.
    ''' </summary>
    Private Sub WriteToDevice()
        'This function is used to write the design to the device on the board
        Dim nResult As Integer = 0

        ' VB's And and Or evaluate both operands here, and the whole condition holds only in
        ' OnLineMode with at least one of the two flags set.
        If (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK Or ForceI2cPMBusOk) And OnLineMode Then
            'First disable I2C address offset and read the actual address offset applied on board.
            'if I2C address has not been disabled, read it from board
            Dim offset As Integer = 0
            ' The offset stays 0 when the register cache shows the offset disabled. Otherwise
            ' ADDR_PIN_VALUE is read from the board before its value is taken.
            If (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Malibu.I2C_DISABLE_ADDR_OFFSET) = 0) Then
                'if I2C address offset has not been disabled, find the actual address offset on board.
                MalibuReadRegister(SelectedGroupIndex, SelectedDeviceIndex, Malibu.ADDR_PIN_VALUE)
                offset = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Malibu.ADDR_PIN_VALUE)
            End If
            'Temporarily disable address offset to write to the device actual address on board
            Dim otherregister As Integer = GetBufferValue(Malibu.I2C_DEVICE_ADDR) 'i2c address is a device specific generic variable
            ' otherregister is the base address held in the design buffer, and the offset is added
            ' only in the host-side records. For example, a base of 0x40 with a pin offset of 3
            ' gives an i2cAddress of 0x43. CByte throws OverflowException if the sum goes past
            ' 255.
            i2cWriteRegister(SelectedGroupIndex, SelectedDeviceIndex, CInt(Malibu.I2C_DEVICE_ADDR.Address))
            'Write back the original register by adding the value read in for address offset
            nResult = otherregister + offset
            'Also update the shared memory
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress = CByte(nResult)
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).I2CAddressOffset = CByte(offset)

            'Then enable the I2C address so that the multiple AF33 devices can be access at a time
            Dim SelectedDeviceInGroupOffsetValue As Integer = 0
            ' This second check reads the design buffer, not the register cache used by the first
            ' check, so it follows what the design will write to I2C_DISABLE_ADDR_OFFSET. When the
            ' buffer has the offset disabled, SelectedDeviceInGroupOffsetValue stays 0 and the
            ' design address becomes the bare base address.
            If (GetBufferValue(Malibu.I2C_DISABLE_ADDR_OFFSET) = 0) Then
                'Change device address offset with the actual value on board and make sure DeviceInDesign and GUI shared device address offset are identical
                'What read from board has to be trusted here.
                MalibuReadRegister(SelectedGroupIndex, SelectedDeviceIndex, Malibu.ADDR_PIN_VALUE)
                SelectedDeviceInGroupOffsetValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Malibu.ADDR_PIN_VALUE)
                ' The message box only informs the user: the board value is assigned at the next
                ' step whether or not it differs.
                If SelectedDeviceInGroupOffsetValue <> DeviceInDesign.I2CAddressOffset Then
                    MsgBox("Actual address offset on board is " & SelectedDeviceInGroupOffsetValue & vbCrLf & "The address offset entered in Design Wizard is " & DeviceInDesign.I2CAddressOffset & vbCrLf & vbCrLf & "The GUI will use the actual address offset on board.")
                End If
                DeviceInDesign.I2CAddressOffset = CByte(SelectedDeviceInGroupOffsetValue)
            End If
            ' Writes the I2C_DISABLE_ADDR_OFFSET register once the design's offset has been set to
            ' the board value.
            i2cWriteRegister(SelectedGroupIndex, SelectedDeviceIndex, CInt(Malibu.I2C_DISABLE_ADDR_OFFSET.Address))
            'Write back the original register by adding the value read in for address offset
            nResult = otherregister + SelectedDeviceInGroupOffsetValue
            ' Uses the same base as before. For example, base 0x40 with a board offset of 3 yields
            ' 0x43 in DeviceInDesign, and a disabled offset leaves 0x40.
            DeviceInDesign.i2cAddress = CByte(nResult)
            DeviceInDesign.I2CAddressOffset = CByte(SelectedDeviceInGroupOffsetValue)

            'Now update the design to the actual hardware.
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex) = DeviceInDesign

            ' A result of 0 shows Ready in black. A result of -1 is reported in red as a USB cable
            ' problem, and every other nonzero value is reported in red as a device supply or I2C
            ' address problem.
            nResult = WriteMalibu(SelectedGroupIndex, SelectedDeviceIndex)
            If nResult = 0 Then
                MainForm.tssMessage.Text = "Ready"
                MainForm.tssMessage.ForeColor = Color.Black
            Else
                If nResult = -1 Then
                    MainForm.tssMessage.Text = "Check USB cable connections"
                    MainForm.tssMessage.ForeColor = Color.Red

                Else
                    MainForm.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                    MainForm.tssMessage.ForeColor = Color.Red

                End If

            End If
        Else
            'Now update the design to the actual hardware.
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex) = DeviceInDesign
        End If

    End Sub

    ''' <summary>
    ''' Validates the selected wizard tab on each tick. The timer is stopped on entry and restarted
    ''' at the end, so each interval counts from the end of the previous pass. tabError and
    ''' formError are reset first and set again only from errors found in this pass. When any tab
    ''' other than the first two is selected, nothing is checked, both flags stay False and the
    ''' write button is enabled.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        tmrErrorProvider.Stop()
        tabError = False
        formError = False

        '============================
        '1) Basic Settings Page
        If (tabDesignWizard.SelectedIndex = 0) Then
            If txtDeviceName.Text = "" Then
                SetError(txtDeviceName, "Device name is blank")
            Else
                SetError(txtDeviceName, "")
            End If
            If txtRailName.Text = "" Then : SetError(txtRailName, "Rail name is blank") : Else : SetError(txtRailName, "") : End If
            ' Both bounds are inclusive: 3 and 17 pass, while 2.9 or 17.1 fail.
            If (nudVin.Value > 17) Or (nudVin.Value < 3) Then : SetError(nudVin, "Vin range is 3V to 17V") : Else : SetError(nudVin, "") : End If
            'check Icc Max
            If (DeviceInDesign.DeviceMode = "SVID") Then
                'check Icc Max
                If nudIccMax.Value > 255 Then
                    ' In SVID mode the hard limit is 255 A, and the second bound is CInt of the
                    ' AOCP selection. With no AOCP item chosen, CInt(Nothing) is 0, so any Icc Max
                    ' above 0 is flagged. An Icc Max equal to the AOCP value passes.
                    SetError(nudIccMax, "Icc Max range is 0A to 255A")
                ElseIf nudIccMax.Value > CInt(cboAOCP.SelectedItem) Then
                    SetError(nudIccMax, "Icc Max should be smaller than AOCP Limit")
                Else
                    SetError(nudIccMax, "")
                End If
            ElseIf (DeviceInDesign.DeviceMode = "PMBus") Then
                'check Icc Max
                If CDbl(nudIccMax.Value) > 63.9375 Then
                    ' PMBus mode caps Icc Max at 63.9375 A, and the AOCP bound applies as in SVID
                    ' mode. In any other DeviceMode, nudIccMax is not touched here and keeps
                    ' whatever error it already had.
                    SetError(nudIccMax, "Icc Max range is 0A to 63.9375A")
                ElseIf nudIccMax.Value > CInt(cboAOCP.SelectedItem) Then
                    SetError(nudIccMax, "Icc max should be smaller than AOCP limit")
                Else
                    SetError(nudIccMax, "")
                End If
            End If

            ' SelectedIndex -1 means no list item is chosen. The same test guards every combo box
            ' on both tabs, and choosing any item clears the error.
            If cboAOCP.SelectedIndex = -1 Then
                SetError(cboAOCP, "Please choose a valid AOCP limit value from the list")
            Else
                SetError(cboAOCP, "")
            End If

            If cboZeroSettings.SelectedIndex = -1 Then
                SetError(cboZeroSettings, "Please choose a valid zero setting value from the list")
            Else
                SetError(cboZeroSettings, "")
            End If

            ' Address isInvalid if nudI2cAddress = 0 and chkAddressOffset is true.
            ' Address isInvalid if nudI2cAddress + Hex(txtAddressOffset) is in listOfInvalidAddress.
            Dim isInvalid As Boolean = False
            ' The loop stops at the first match, and an empty lstInvalidAddress leaves the address
            ' valid.
            If chkAddressOffset.Checked = False Then
                ' Check I2C address only.
                For Each num As Integer In lstInvalidAddress
                    If nudI2cAddress.Value = num Then
                        isInvalid = True
                        Exit For
                    End If
                Next
            Else
                ' Handle the case of zero address in the menu.
                If nudI2cAddress.Value = 0 Then
                    isInvalid = True
                Else
                    ' Check I2C address with address offset.
                    Dim offsetValue As Integer
                    ' Because the hex parse sits inside the loop, offset text that is not hex is
                    ' caught only when lstInvalidAddress has at least one entry.
                    For Each num As Integer In lstInvalidAddress
                        ' The offset text is parsed as hex. For example, base 0x40 and text "0A"
                        ' are compared as 0x4A. Text that is not hex marks the address invalid.
                        If Not Integer.TryParse(txtAddrOffset.Text, System.Globalization.NumberStyles.HexNumber, Nothing, offsetValue) Then
                            isInvalid = True
                            Exit For
                        End If
                        If nudI2cAddress.Value + offsetValue = num Then
                            isInvalid = True
                            Exit For
                        End If
                    Next
                End If
            End If

            If isInvalid Then
                ' One message covers every failing case, including a zero base address and offset
                ' text that is not hex.
                SetError(nudI2cAddress, "Reserved I2C addresses should bea voided: (0x00 to 0x07), 0x08, 0x0c, 0x28, 0x37, 0x61, (0x78 to 0x7F)")
            Else
                SetError(nudI2cAddress, "")
            End If

            ' The missing-VR-mode error is shown on radVR14 only, and it is cleared there as soon
            ' as either radio button is checked.
            If (radVR13.Checked = False) And (radVR14.Checked = False) Then
                SetError(radVR14, "Please choose a valid VR Mode")
            Else
                SetError(radVR14, "")
            End If

            If cboROVP.SelectedIndex = -1 Then
                SetError(cboROVP, "Please choose a valid relative OVP threshold value from the list")
            Else
                SetError(cboROVP, "")
            End If

            If cboFOVP.SelectedIndex = -1 Then
                SetError(cboFOVP, "Please choose a valid fixed OVP threshold value from the list")
            Else
                SetError(cboFOVP, "")
            End If

            If cboFsw.SelectedIndex = -1 Then
                SetError(cboFsw, "Please choose a valid switch frequency value from the list")
            Else
                SetError(cboFsw, "")
            End If

            ' Only direct children of tabBasicSettings are scanned, so a control nested inside a
            ' panel or group box does not raise the flags even when it shows an error. Any other
            ' control with error text sets both flags, and the write button itself is excluded.
            For Each ctrl As Control In tabBasicSettings.Controls
                Dim error1 As String = ErrorProvider1.GetError(ctrl)

                If ctrl.Name <> btnWriteToDevice.Name Then
                    If error1.Length > 0 Then
                        Me.tabError = True
                        Me.formError = True
                    End If
                End If
            Next

            '=============================
            '2) Extra Settings Page
        ElseIf tabDesignWizard.SelectedIndex = 1 Then
            ' Each check below clears its control's error once the input is acceptable, so icons
            ' left from an earlier pass disappear as the user corrects values.
            If cboExtFsw.SelectedIndex = -1 Then
                SetError(cboExtFsw, "Please choose a valid switch frequency value from the list")
            Else
                SetError(cboExtFsw, "")
            End If
            If cboExtStartupCondition.SelectedIndex = -1 Then
                SetError(cboExtStartupCondition, "Please choose a valid startup condition from the list")
            Else
                SetError(cboExtStartupCondition, "")
            End If
            If cboExtENPinBehavior.SelectedIndex = -1 Then
                SetError(cboExtENPinBehavior, "Please choose a valid startup condition from the list")
            Else
                SetError(cboExtENPinBehavior, "")
            End If
            If cboExtOperation.SelectedIndex = -1 Then
                SetError(cboExtOperation, "Please choose a valid startup condition from the list")
            Else
                SetError(cboExtOperation, "")
            End If
            ' Vboot cannot be greater than Vout Max
            If (nudExtVoutMax.Value > maxVoutMax) Then
                ' Vout Max is first checked against maxVoutMax, and only when it passes is it
                ' compared with Vboot. That comparison reads nudExtVboot but places its icon on
                ' nudVboot. While Vout Max is above maxVoutMax, the nudVboot error is left as it
                ' was. Equal Vout Max and Vboot values pass.
                SetError(nudExtVoutMax, "Vout Max is " & maxVoutMax & "V")
            Else
                SetError(nudExtVoutMax, "")
                If (nudExtVoutMax.Value < nudExtVboot.Value) Then
                    SetError(nudExtVoutMax, "Vboot cannot be greater than Vout Max")
                    SetError(nudVboot, "Vboot cannot be greater than Vout Max")
                Else
                    SetError(nudExtVoutMax, "")
                    SetError(nudVboot, "")
                End If
            End If

            ' Margin high should be greater than Vboot voltage
            If (nudExtMarginHigh.Value > maxMarginhigh) Then
                ' Margin High is checked against maxMarginhigh first. The Vboot test runs only
                ' below that bound and allows Margin High to equal Vboot: with Vboot at 1.0 V, 1.0
                ' passes and 0.95 fails.
                SetError(nudExtMarginHigh, "Max = " & maxMarginhigh & " V")
            ElseIf (nudExtMarginHigh.Value < nudExtVboot.Value) Then
                SetError(nudExtMarginHigh, "Margin high should be greater than Vboot voltage")
            Else
                SetError(nudExtMarginHigh, "")
            End If
            ' Margin low should be lower than Vboot voltage
            If (nudExtMarginLow.Value > maxMarginLow) Then
                ' Margin Low mirrors Margin High. Above maxMarginLow it fails on the bound;
                ' otherwise it fails only when it exceeds Vboot, so a value equal to Vboot passes.
                SetError(nudExtMarginLow, "Max = " & maxMarginLow & " V")
            ElseIf (nudExtMarginLow.Value > nudExtVboot.Value) Then
                SetError(nudExtMarginLow, "Margin low should be lower than Vboot voltage")
            Else
                SetError(nudExtMarginLow, "")
            End If

            If (cboExtOVFaultResponse.SelectedIndex = -1) Then
                SetError(cboExtOVFaultResponse, "Please select a valid value from the list")
            Else
                SetError(cboExtOVFaultResponse, "")
                ' Index 2 is the Retry choice, matching
                ' cboExtOVFaultResponse_SelectedIndexChanged. Only then must a retry count and a
                ' delay be picked; otherwise their errors are cleared, since that handler has
                ' disabled both selectors.
                If (cboExtOVFaultResponse.SelectedIndex = 2) Then
                    If (cboExtOVFaultResponseRetry.SelectedIndex = -1) Then
                        SetError(cboExtOVFaultResponseRetry, "Please select a valid value from the list")
                    Else
                        SetError(cboExtOVFaultResponseRetry, "")
                    End If
                    If (cboExtOVFaultResponseDelay.SelectedIndex = -1) Then
                        SetError(cboExtOVFaultResponseDelay, "Please select a valid value from the list")
                    Else
                        SetError(cboExtOVFaultResponseDelay, "")
                    End If
                Else
                    SetError(cboExtOVFaultResponseRetry, "")
                    SetError(cboExtOVFaultResponseDelay, "")
                End If
            End If

            If (cboExtUVFaultResponse.SelectedIndex = -1) Then
                SetError(cboExtUVFaultResponse, "Please select a valid value from the list")
            Else
                SetError(cboExtUVFaultResponse, "")
                ' The UV response uses the same Retry index 2 and the same retry and delay rule as
                ' OV.
                If (cboExtUVFaultResponse.SelectedIndex = 2) Then
                    If (cboExtUVFaultResponseRetry.SelectedIndex = -1) Then
                        SetError(cboExtUVFaultResponseRetry, "Please select a valid value from the list")
                    Else
                        SetError(cboExtUVFaultResponseRetry, "")
                    End If
                    If (cboExtUVFaultResponseDelay.SelectedIndex = -1) Then
                        SetError(cboExtUVFaultResponseDelay, "Please select a valid value from the list")
                    Else
                        SetError(cboExtUVFaultResponseDelay, "")
                    End If
                Else
                    SetError(cboExtUVFaultResponseRetry, "")
                    SetError(cboExtUVFaultResponseDelay, "")
                End If
            End If

            ' A warn limit equal to the fault limit passes. Only a warn limit above the fault
            ' limit flags both controls.
            If (nudExtOTFaultLimit.Value < nudExtOTWarnLimit.Value) Then
                SetError(nudExtOTFaultLimit, "OT Warn Limit cannot be greater than OT Fault Limit")
                SetError(nudExtOTWarnLimit, "OT Warn Limit cannot be greater than OT Fault Limit")
            Else
                SetError(nudExtOTFaultLimit, "")
                SetError(nudExtOTWarnLimit, "")
            End If

            If (cboExtOTFaultResponse.SelectedIndex = -1) Then
                SetError(cboExtOTFaultResponse, "Please select a valid value from the list")
            Else
                SetError(cboExtOTFaultResponse, "")
            End If

            If (cboExtAOCP.SelectedIndex = -1) Then
                SetError(cboExtAOCP, "Please select a valid value from the list")
            Else
                SetError(cboExtAOCP, "")
                'Digital oc fault limit should not be greater than analog oc fault limit
                If (CSng(cboExtAOCP.SelectedItem.ToString) < nudExtDOCP.Value) Then
                    SetError(cboExtAOCP, "Digital OC Fault Limit should not be greater than Analog OC Fault Limit")
                    SetError(nudExtDOCP, "Digital OC Fault Limit should not be greater than Analog OC Fault Limit")
                Else
                    SetError(cboExtAOCP, "")
                    SetError(nudExtDOCP, "")
                End If
            End If

            If (cboExtOCFaultResponse.SelectedIndex = -1) Then
                SetError(cboExtOCFaultResponse, "Please select a valid value from the list")
            Else
                SetError(cboExtOCFaultResponse, "")
                ' For OC, Retry is index 1, unlike the index 2 used for OV and UV, matching
                ' cboExtOCFaultResponse_SelectedIndexChanged.
                If (cboExtOCFaultResponse.SelectedIndex = 1) Then
                    If (cboExtOCFaultResponseRetry.SelectedIndex = -1) Then
                        SetError(cboExtOCFaultResponseRetry, "Please select a valid value from the list")
                    Else
                        SetError(cboExtOCFaultResponseRetry, "")
                    End If
                    If (cboExtOCFaultResponseDelay.SelectedIndex = -1) Then
                        SetError(cboExtOCFaultResponseDelay, "Please select a valid value from the list")
                    Else
                        SetError(cboExtOCFaultResponseDelay, "")
                    End If
                Else
                    SetError(cboExtOCFaultResponseRetry, "")
                    SetError(cboExtOCFaultResponseDelay, "")
                End If
            End If

            If (cboExtAllCallAddr.SelectedIndex = -1) Then
                SetError(cboExtAllCallAddr, "Please select a valid value from the list")
            Else
                SetError(cboExtAllCallAddr, "")
            End If

            If (cboExtSlewRateFast.SelectedIndex = -1) Then
                SetError(cboExtSlewRateFast, "Please select a valid value from the list")
            Else
                SetError(cboExtSlewRateFast, "")
            End If

            If (cboExtSlewRateSlow.SelectedIndex = -1) Then
                SetError(cboExtSlewRateSlow, "Please select a valid value from the list")
            Else
                SetError(cboExtSlewRateSlow, "")
            End If

            ' Unlike the basic page, this scan looks one level down: it checks the children of
            ' each direct child of tabExtSettings, such as controls inside a group box, but not
            ' those direct children themselves. Exit For leaves only the inner loop, so the outer
            ' loop keeps scanning after the flags are set.
            For Each ctrl As Control In tabExtSettings.Controls
                For Each ctrl1 As Control In ctrl.Controls
                    Dim error1 As String = ErrorProvider1.GetError(ctrl1)

                    If ctrl1.Name <> btnWriteToDevice.Name Then
                        If error1.Length > 0 Then
                            Me.tabError = True
                            Me.formError = True
                            Exit For
                        End If
                    End If
                Next
            Next
        End If

        ' The write button's state follows only the tab validated in this pass.
        If (Me.tabError = True) Then
            'If there is an error on this page, then disable the write button
            btnWriteToDevice.Enabled = False
            errWriteButton.SetError(btnWriteToDevice, "Please correct all errors on this page before going to next step.")
        Else
            btnWriteToDevice.Enabled = True
            errWriteButton.SetError(btnWriteToDevice, "")
        End If

        ' Restarting here makes the full validation pass repeat on every interval.
        tmrErrorProvider.Start()

    End Sub

    ''' <summary>
    ''' Walks the whole control tree depth-first and sets every control's error icon on Provider to
    ''' sit at the middle right, with one pixel of padding from the control.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each ctl As Control In controls
            Provider.SetIconPadding(ctl, 1)
            Provider.SetIconAlignment(ctl, ErrorIconAlignment.MiddleRight)
            ' Recursive call for each child control
            setIconPadding(Provider, ctl.Controls)
        Next
    End Sub

    ' Fill a list with the errors.
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, _
     ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        ' Each control is visited before its children, so messages come in depth-first order.
        ' Empty messages are skipped and duplicates are kept. errors is appended to, never
        ' cleared, so results add to whatever the caller's list already holds.
        Dim msg As String
        For Each ctl As Control In controls
            ' Get error for control.
            msg = provider.GetError(ctl)
            If msg.Length > 0 Then
                ' Add to list.
                errors.Add(msg)
            End If
            ' Recursive call for each child control
            ErrorProviderErrorsList(provider, ctl.Controls, errors)
        Next
    End Sub

    ''' <summary>
    ''' Reads the error text that ErrorProvider1 holds for a control; an empty string means the
    ''' control has no error.
    ''' </summary>
    Private Function GetError(ByVal sender As Object) As String
        Return Me.ErrorProvider1.GetError(sender)
    End Function

    ''' <summary>
    ''' Passing an empty string clears the control's error icon, and every check in the tick handler
    ''' relies on this to remove stale errors.
    ''' </summary>
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        Me.ErrorProvider1.SetError(sender, errorString)
    End Sub

    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
    End Sub

#End Region


#Region "Form Events"
    ''' <summary>
    ''' Shows the computed-address panel only while an address offset is in use. Changes raised
    ''' before formLoaded is set are ignored, so the panel keeps its initial visibility until then.
    ''' </summary>
    Private Sub chkAddressOffset_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAddressOffset.CheckedChanged
        If formLoaded Then
            If chkAddressOffset.Checked Then
                pnlActualAddr.Visible = True
            Else
                pnlActualAddr.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Pads the offset to at least two upper-case characters and refreshes the computed address.
    ''' For example, typing "a" becomes "0A", and with base 0x40 the label shows 4A. Text longer
    ''' than two characters is kept as it is, and text that is not hex leaves the label at its
    ''' previous value.
    ''' </summary>
    Private Sub txtAddrOffset_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddrOffset.TextChanged
        If formLoaded Then
            txtAddrOffset.Text = txtAddrOffset.Text.PadLeft(2, "0"c).ToUpper()
            Dim offsetValue As Integer
            If Integer.TryParse(txtAddrOffset.Text, System.Globalization.NumberStyles.HexNumber, Nothing, offsetValue) Then
                lblActualI2CAddr.Text = Hex(nudI2cAddress.Value + offsetValue).PadLeft(2, "0"c)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the computed-address label current when the base address changes, using the same
    ''' base-plus-hex-offset sum as txtAddrOffset_TextChanged.
    ''' </summary>
    Private Sub nudI2cAddress_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudI2cAddress.ValueChanged
        If formLoaded Then
            ' The label is updated only when txtAddrOffset holds hex digits.
            Dim offsetValue As Integer
            If Integer.TryParse(txtAddrOffset.Text, System.Globalization.NumberStyles.HexNumber, Nothing, offsetValue) Then
                lblActualI2CAddr.Text = Hex(nudI2cAddress.Value + offsetValue).PadLeft(2, "0"c)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Choosing Retry (index 2) enables the retry and delay selectors and clears their selection,
    ''' so the validator flags them until the user picks values. Any other choice disables them and
    ''' shows N/A, and the validator then clears their errors.
    ''' </summary>
    Private Sub cboExtOVFaultResponse_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboExtOVFaultResponse.SelectedIndexChanged
        If (cboExtOVFaultResponse.SelectedIndex = 2) Then 'Retry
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
    ''' Applies the same rule to the UV fault response, with Retry also at index 2.
    ''' </summary>
    Private Sub cboExtUVFaultResponse_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboExtUVFaultResponse.SelectedIndexChanged
        If (cboExtUVFaultResponse.SelectedIndex = 2) Then 'Retry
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
    ''' Applies the same rule to the OC fault response, except that Retry is index 1, as the
    ''' validator also assumes.
    ''' </summary>
    Private Sub cboExtOCFaultResponse_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboExtOCFaultResponse.SelectedIndexChanged
        If (cboExtOCFaultResponse.SelectedIndex = 1) Then 'Retry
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
#End Region 'Forms Events

End Class
