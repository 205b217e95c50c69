Partial Public Class TDA38740R1Wizard
    Inherits System.Windows.Forms.Form

    Private Sub WriteToDevice()
        Dim Status As Integer

        ' Set default status to 0
        Status = 0

        ' The registers are written only when the device answered on I2C (or ForceI2cPMBusOk is
        ' set) and the GUI is online. Otherwise the design is only stored in the board model.
        If (GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).i2cOK Or ForceI2cPMBusOk) And _
            GlobalVariables.OnLineMode = True Then

            ' Get Actual Address Pin Value if address offset not disabled
            Dim AddrOffset As Integer
            AddrOffset = 0
            ' This test uses the register value, while the later one uses the buffer value. The
            ' pin offset is read here only when the register value shows the offset as enabled;
            ' otherwise AddrOffset stays 0.
            If GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, MalibuR1.I2C_DISABLE_ADDR_OFFSET) = 0 Then
                MalibuReadRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, MalibuR1.ADDR_PIN_VALUE)
                AddrOffset = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, MalibuR1.ADDR_PIN_VALUE)
            End If

            ' Write desired device address (from GUI address value)
            Dim DesiredI2CAddr As Integer
            DesiredI2CAddr = GetBufferValue(MalibuR1.I2C_DEVICE_ADDR)
            i2cWriteRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, MalibuR1.I2C_DEVICE_ADDR.Address)
            Dim DesiredPMBusAddr As Integer
            DesiredPMBusAddr = GetBufferValue(MalibuR1.PMB_DEVICE_ADDR)
            i2cWriteRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, MalibuR1.PMB_DEVICE_ADDR.Address)

            ' Now to keep track of device address, we add address offset (if not disabled) on the GUI address
            Dim ActualI2CAddr As Integer
            Dim ActualPMBusAddr As Integer
            ActualI2CAddr = DesiredI2CAddr + AddrOffset
            ActualPMBusAddr = DesiredPMBusAddr + AddrOffset
            ' The board entry gets the new address right away, so the ADDR_PIN_VALUE read further
            ' down goes to the address the device answers on after the address registers are
            ' written. Example: GUI address 0x40 with pin value 3 gives 0x43.
            GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).i2cAddress = ActualI2CAddr
            GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).I2CAddressOffset = AddrOffset
            GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusAddress = ActualPMBusAddr
            GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PMBusAddressOffset = AddrOffset

            ' Disable address offset (if necessary), and reenable the device
            Dim ActualAddressOffset As Integer
            ActualAddressOffset = 0
            ' ActualAddressOffset stays 0 when the buffer disables the offset, so the addresses
            ' set below equal the GUI addresses.
            If GetBufferValue(MalibuR1.I2C_DISABLE_ADDR_OFFSET) = 0 Then
                MalibuReadRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, MalibuR1.ADDR_PIN_VALUE)
                ActualAddressOffset = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, MalibuR1.ADDR_PIN_VALUE)
                If ActualAddressOffset <> DeviceInDesign.I2CAddressOffset Then
                    MsgBox("Actual address offset on board is " & ActualAddressOffset & vbCrLf & _
                           "The address offset entered in Design Wizard is " & DeviceInDesign.I2CAddressOffset & _
                           vbCrLf & vbCrLf & "The GUI will use the actual address offset on board.")
                End If

                ' From here on, the design object carries the offset read from the board, not the
                ' one typed in Design Wizard.
                DeviceInDesign.I2CAddressOffset = ActualAddressOffset
            End If
            ' The disable-offset setting is written only after the address registers, and the
            ' addresses are recomputed right after with the offset that applies once it is
            ' written.
            i2cWriteRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, MalibuR1.I2C_DISABLE_ADDR_OFFSET.Address)

            ' Now to keep track of device address, we add the address offset of the device back on the GUI address
            ActualI2CAddr = DesiredI2CAddr + ActualAddressOffset
            ActualPMBusAddr = DesiredPMBusAddr + ActualAddressOffset

            ' The board entry is replaced by the design object before WriteMalibu, so the write
            ' uses the wizard's settings with the addresses set below.
            GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex) = DeviceInDesign
            GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).i2cAddress = ActualI2CAddr
            GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).I2CAddressOffset = ActualAddressOffset
            GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusAddress = ActualPMBusAddr
            GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PMBusAddressOffset = ActualAddressOffset

            ' ----Writing part is of MalibuR1wizard_CloseFormAndWriteAll module changed accordingly----
            Status = WriteMalibu(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex)

            ' A status of 0 means success and -1 points to the USB link. Any other value points to
            ' the device's supply or its I2C connection and address.
            If Status = 0 Then
                ' Update Status Bar
                MainForm.tssMessage.Text = "Ready"
                MainForm.tssMessage.ForeColor = Color.Black
            ElseIf Status = -1 Then
                ' Update Status Bar
                MainForm.tssMessage.Text = "Check USB cable connections"
                MainForm.tssMessage.ForeColor = Color.Red
            Else
                ' Update Status Bar
                MainForm.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                MainForm.tssMessage.ForeColor = Color.Red
            End If
        Else
            GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex) = DeviceInDesign
        End If
    End Sub

    Private Sub chkAddressOffset_CheckedChanged(sender As Object, e As EventArgs) Handles chkAddressOffset.CheckedChanged
        ' Address handlers do nothing until formLoaded is True, so events raised while the
        ' controls are being filled are ignored.
        If formLoaded = True Then
            If chkAddressOffset.Checked = True Then
                pnlActualAddr.Visible = True
            Else
                pnlActualAddr.Visible = False
            End If
        End If
    End Sub

    Private Sub txtAddrOffset_TextChanged(sender As Object, e As EventArgs) Handles txtAddrOffset.TextChanged
        If formLoaded = True Then
            ' Setting Text here raises TextChanged again. The second pass finds the text already
            ' padded and upper-cased, so it stops. Empty text becomes "00", and "3" becomes "03".
            ' Characters that are not hex digits are dropped, so CInt with "&h" always parses.
            txtAddrOffset.Text = System.Text.RegularExpressions.Regex.Replace(txtAddrOffset.Text, "[^0-9A-Fa-f]", "").PadLeft(2, "0"c).ToUpper
            ' Change offset and update the address pin value
            lblActualI2CAddr.Text = Hex(nudI2cAddress.Value + CInt("&h" & txtAddrOffset.Text)).PadLeft(2, "0"c)
            ' The sum is shown in hex, padded to two digits. Example: 0x50 plus offset "03" shows
            ' "53", and a sum of 5 shows "05".
            lblActualPMBusAddr.Text = Hex(nudPMBusAddress.Value + CInt("&h" & txtAddrOffset.Text)).PadLeft(2, "0"c)
        End If
    End Sub


    Private Sub nudI2cAddress_ValueChanged(sender As Object, e As EventArgs) Handles nudI2cAddress.ValueChanged
        If formLoaded = True Then
            lblActualI2CAddr.Text = Hex(nudI2cAddress.Value + CInt("&h" & txtAddrOffset.Text)).PadLeft(2, "0"c)
        End If
    End Sub

    Private Sub nudPMBusAddress_ValueChanged(sender As Object, e As EventArgs) Handles nudPMBusAddress.ValueChanged
        If formLoaded = True Then
            ' A PMBus address of 0 means PMBus is disabled. The actual-address label is then left
            ' as it was.
            If nudPMBusAddress.Value = 0 Then
                'PMBus address set to 0, disabled
                lblPMBusDisabled.Visible = True
                lblActualPMBusAddrDisabled.Text = "Disabled"
            Else
                lblPMBusDisabled.Visible = False
                lblActualPMBusAddrDisabled.Text = "0 x"
                lblActualPMBusAddr.Text = Hex(nudPMBusAddress.Value + CInt("&H" & txtAddrOffset.Text)).PadLeft(2, "0"c)
            End If
        End If
    End Sub

    Private Sub chkExtUseExtAddrOffset_CheckedChanged(sender As Object, e As EventArgs) Handles chkExtUseExtAddressOffset.CheckedChanged
        ' This handler has no formLoaded check, so the panel also follows the box while the form
        ' is being set up.
        If chkExtUseExtAddressOffset.Checked = True Then
            pnlExtActualAddr.Visible = True
        Else
            pnlExtActualAddr.Visible = False
        End If
    End Sub

    Private Sub txtextAddrOffset_TextChanged(sender As Object, e As EventArgs) Handles txtExtAddrOffset.TextChanged
        If formLoaded = True Then
            txtExtAddrOffset.Text = System.Text.RegularExpressions.Regex.Replace(txtExtAddrOffset.Text, "[^0-9A-Fa-f]", "").PadLeft(2, "0"c).ToUpper
            ' Change offset and update the address pin value
            lblExtActualI2CAddr.Text = Hex(nudExtI2CAddress.Value + CInt("&h" & txtExtAddrOffset.Text)).PadLeft(2, "0"c)
            lblExtActualPMBusAddr.Text = Hex(nudExtPMBusAddress.Value + CInt("&h" & txtExtAddrOffset.Text)).PadLeft(2, "0"c)
        End If
    End Sub
    Private Sub nudextI2cAddress_ValueChanged(sender As Object, e As EventArgs) Handles nudExtI2CAddress.ValueChanged
        If formLoaded = True Then
            lblExtActualI2CAddr.Text = Hex(nudExtI2CAddress.Value + CInt("&h" & txtExtAddrOffset.Text)).PadLeft(2, "0"c)
        End If
    End Sub

    Private Sub nudextPMBusAddress_ValueChanged(sender As Object, e As EventArgs) Handles nudExtPMBusAddress.ValueChanged
        If formLoaded = True Then
            ' A value of 0 disables the external PMBus address, the same as for the main address.
            If nudExtPMBusAddress.Value = 0 Then
                'PMBus address set to 0, disabled
                lblExtPMBusDisabled.Visible = True
                lblExtActualPMBusAddrDisabled.Text = "Disabled"
            Else
                lblExtPMBusDisabled.Visible = False
                lblExtActualPMBusAddrDisabled.Text = "0 x"
                lblExtActualPMBusAddr.Text = Hex(nudExtPMBusAddress.Value + CInt("&H" & txtExtAddrOffset.Text)).PadLeft(2, "0"c)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Each new scale selection resets the increments, the decimal places and the max fields, then
    ''' snaps the three values.
    ''' </summary>
    Private Sub cboExtVoutScaleLoop_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboExtVoutScaleLoop.SelectedIndexChanged
        UpdateControlResolution()
    End Sub

    Private Sub UpdateControlResolution()
        ' Both ranges have 511 steps: 5.11 / 0.01 = 511 and 2.555 / 0.005 = 511.
        If cboExtVoutScaleLoop.SelectedIndex = 0 Then
            'Ext Vout Scale loop = 10.
            maxMarginhigh = 5.11
            nudExtMarginHigh.Increment = 0.01D
            nudExtMarginHigh.DecimalPlaces = 2
            maxMarginLow = 5.11
            nudExtMarginLow.Increment = 0.01D
            nudExtMarginLow.DecimalPlaces = 2
            maxVoutMax = 5.11
            nudExtVoutMax.Increment = 0.01D
            nudExtVoutMax.DecimalPlaces = 2
        Else
            'Ext Vout Scale loop = 1.25
            maxMarginhigh = 2.555
            nudExtMarginHigh.Increment = 0.005D
            nudExtMarginHigh.DecimalPlaces = 3
            maxMarginLow = 2.555
            nudExtMarginLow.Increment = 0.005D
            nudExtMarginLow.DecimalPlaces = 3
            maxVoutMax = 2.555
            nudExtVoutMax.Increment = 0.005D
            nudExtVoutMax.DecimalPlaces = 3
        End If

        'Snap each value to a multiple of its increment
        If nudExtVoutMax.Value Mod nudExtVoutMax.Increment <> 0 Then nudExtVoutMax.Value = Math.Round(nudExtVoutMax.Value / nudExtVoutMax.Increment) * nudExtVoutMax.Increment
        If nudExtMarginHigh.Value Mod nudExtMarginHigh.Increment <> 0 Then nudExtMarginHigh.Value = Math.Round(nudExtMarginHigh.Value / nudExtMarginHigh.Increment) * nudExtMarginHigh.Increment
        If nudExtMarginLow.Value Mod nudExtMarginLow.Increment <> 0 Then nudExtMarginLow.Value = Math.Round(nudExtMarginLow.Value / nudExtMarginLow.Increment) * nudExtMarginLow.Increment

    End Sub

    Private Sub nudExtVoutMax_ValueChanged(sender As Object, e As EventArgs) Handles nudExtVoutMax.ValueChanged
        ' Setting Value here raises ValueChanged again. The second pass finds a whole multiple of
        ' Increment and changes nothing.
        If nudExtVoutMax.Value Mod nudExtVoutMax.Increment <> 0 Then nudExtVoutMax.Value = Math.Round(nudExtVoutMax.Value / nudExtVoutMax.Increment) * nudExtVoutMax.Increment
    End Sub

    Private Sub nudExtMarginHigh_ValueChanged(sender As Object, e As EventArgs) Handles nudExtMarginHigh.ValueChanged
        If nudExtMarginHigh.Value Mod nudExtMarginHigh.Increment <> 0 Then nudExtMarginHigh.Value = Math.Round(nudExtMarginHigh.Value / nudExtMarginHigh.Increment) * nudExtMarginHigh.Increment
    End Sub
    Private Sub nudExtMarginLow_ValueChanged(sender As Object, e As EventArgs) Handles nudExtMarginLow.ValueChanged
        If nudExtMarginLow.Value Mod nudExtMarginLow.Increment <> 0 Then nudExtMarginLow.Value = Math.Round(nudExtMarginLow.Value / nudExtMarginLow.Increment) * nudExtMarginLow.Increment
    End Sub

    Private Sub cboExtOVFaultResponse_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboExtOVFaultResponse.SelectedIndexChanged
        ' Only index 2 is a response with retries, so only then are retry and delay enabled. Both
        ' are cleared to no selection so that a value must be picked again.
        If cboExtOVFaultResponse.SelectedIndex = 2 Then
            'Fault repsonse containing the retry words
            'Set retry limit and delay time to their default values
            cboExtOVFaultResponseRetry.Enabled = True
            cboExtOVFaultResponseDelay.Enabled = True
            cboExtOVFaultResponseRetry.Text = ""
            cboExtOVFaultResponseDelay.Text = ""
            cboExtOVFaultResponseRetry.SelectedIndex = -1
            cboExtOVFaultResponseDelay.SelectedIndex = -1
        Else
            'Fault response without retry words
            'Set retry and delay to N/A since they are useless for the fault selected
            cboExtOVFaultResponseRetry.Enabled = False
            cboExtOVFaultResponseRetry.Text = "N/A"
            cboExtOVFaultResponseDelay.Enabled = False
            cboExtOVFaultResponseDelay.Text = "N/A"
        End If
    End Sub

    Private Sub cboExtUVFaultResponse_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboExtUVFaultResponse.SelectedIndexChanged
        ' The UV response uses the same rule as OV: index 2 is the one with retries.
        If cboExtUVFaultResponse.SelectedIndex = 2 Then
            'Fault repsonse containing the retry words
            'Set retry limit and delay time to their default values
            cboExtUVFaultResponseRetry.Enabled = True
            cboExtUVFaultResponseDelay.Enabled = True
            cboExtUVFaultResponseRetry.Text = ""
            cboExtUVFaultResponseDelay.Text = ""
            cboExtUVFaultResponseRetry.SelectedIndex = -1
            cboExtUVFaultResponseDelay.SelectedIndex = -1
        Else
            'Fault response without retry words
            'Set retry and delay to N/A since they are useless for the fault selected
            cboExtUVFaultResponseRetry.Enabled = False
            cboExtUVFaultResponseRetry.Text = "N/A"
            cboExtUVFaultResponseDelay.Enabled = False
            cboExtUVFaultResponseDelay.Text = "N/A"
        End If
    End Sub

    Private Sub cboExtOCFaultResponse_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboExtOCFaultResponse.SelectedIndexChanged
        ' The OC list has its retry response at index 1, not at index 2 as in the OV and UV lists.
        If cboExtOCFaultResponse.SelectedIndex = 1 Then
            'Fault repsonse containing the retry words
            'Set retry limit and delay time to their default values
            cboExtOCFaultResponseRetry.Enabled = True
            cboExtOCFaultResponseDelay.Enabled = True
            cboExtOCFaultResponseRetry.Text = ""
            cboExtOCFaultResponseDelay.Text = ""
            cboExtOCFaultResponseRetry.SelectedIndex = -1
            cboExtOCFaultResponseDelay.SelectedIndex = -1
        Else
            'Fault response without retry words
            'Set retry and delay to N/A since they are useless for the fault selected
            cboExtOCFaultResponseRetry.Enabled = False
            cboExtOCFaultResponseRetry.Text = "N/A"
            cboExtOCFaultResponseDelay.Enabled = False
            cboExtOCFaultResponseDelay.Text = "N/A"
        End If
    End Sub

End Class
