' Pushes the wizard's device settings to the board and keeps the address-offset, output-voltage
' and fault-response controls consistent while the user edits them. WriteToDevice writes the
' address registers and works out the pin-derived offset. It then puts DeviceInDesign into the
' board model, calls WriteMalibu and reports the result in the main form's status strip; offline,
' it only stores the design. The address handlers rebuild the hex address labels from a base
' address plus an offset box, and most of them wait for formLoaded so they do nothing during
' setup. The voltage handlers share the step size chosen by UpdateControlResolution and snap each
' value to a multiple of it.
Partial Public Class TDA38740Wizard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in two passes. The first pass gets the offset from the device's current register state
    ''' and stamps the addresses on the existing board entry. The second pass gets the offset from
    ''' the wizard buffer, checks it against the pins and stamps the addresses again on the design
    ''' before WriteMalibu sends everything.
    ''' </summary>
    Private Sub WriteToDevice()
        Dim ErrorCode As Integer = 0
        Dim i2cAddress As Integer
        Dim pmbusAddress As Integer

        '----- Only send command to board if online mode is selected.
        If (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK Or ForceI2cPMBusOk) And OnLineMode Then
            ' Reached only when the device answered on I2C (or ForceI2cPMBusOk is set) and the
            ' form is online; AddrOffset stays 0 when the device's own disable flag is nonzero.
            Dim AddrOffset As Integer = 0

            ' Tests the device's register state via GetRegisterValue, not the wizard buffer, and
            ' reads the pin register fresh before taking its value as the offset.
            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Malibu.I2C_DISABLE_ADDR_OFFSET) = 0 Then
                MalibuReadRegister(SelectedGroupIndex, SelectedDeviceIndex, Malibu.ADDR_PIN_VALUE)
                AddrOffset = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Malibu.ADDR_PIN_VALUE)
            End If

            '----- Get address (without the offset portion)
            Dim i2cDevAddr As Integer = GetBufferValue(Malibu.I2C_DEVICE_ADDR)
            ' The buffer value is the base address alone; the offset is only added further down
            ' when the full address is built.
            i2cWriteRegister(SelectedGroupIndex, SelectedDeviceIndex, Malibu.I2C_DEVICE_ADDR.Address)  '----- Write to RAM

            '----- Get address (without the offset portion)
            Dim pmbDevAddr As Integer = GetBufferValue(Malibu.PMB_DEVICE_ADDR)
            i2cWriteRegister(SelectedGroupIndex, SelectedDeviceIndex, Malibu.PMB_DEVICE_ADDR.Address)  '----- Write to RAM

            ' Example: base 0x40 with a pin offset of 3 gives 0x43; a PMBus base of 0x10 becomes
            ' 0x13 with the same offset.
            i2cAddress = i2cDevAddr + AddrOffset
            pmbusAddress = pmbDevAddr + AddrOffset
            '----- Store offset address in device object
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress = i2cAddress
            ' CByte raises an OverflowException for an offset outside 0 to 255.
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).I2CAddressOffset = CByte(AddrOffset)
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopNumber(0).PMBusAddress = pmbusAddress
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusAddressOffset = CByte(AddrOffset)

            ' Stays 0 when the wizard buffer disables the offset, so the final addresses are then
            ' the bare base addresses.
            Dim actualAddrOffset As Integer = 0

            ' Unlike the earlier test, this reads the wizard buffer, so the two checks can
            ' disagree when the user has just changed the disable setting.
            If GetBufferValue(Malibu.I2C_DISABLE_ADDR_OFFSET) = 0 Then
                '----- Get pin address values on board and then update design address offset
                MalibuReadRegister(SelectedGroupIndex, SelectedDeviceIndex, Malibu.ADDR_PIN_VALUE)
                actualAddrOffset = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Malibu.ADDR_PIN_VALUE)

                '----- Look to see if the address offset in the design matches the address offset read from the board
                If actualAddrOffset <> DeviceInDesign.I2CAddressOffset Then
                    MsgBox("Actual address offset on board is " & actualAddrOffset & vbCrLf & _
                           "The address offset entered in Design Wizard is " & DeviceInDesign.I2CAddressOffset & vbCrLf & vbCrLf & _
                           "The GUI will use the actual address offset on board.")
                End If
                DeviceInDesign.I2CAddressOffset = CByte(actualAddrOffset)
            End If
            i2cWriteRegister(SelectedGroupIndex, SelectedDeviceIndex, Malibu.I2C_DISABLE_ADDR_OFFSET.Address)  '----- Write to RAM

            ' Example: base 0x40 with pins reading 5 gives 0x45, even if the design wizard said 3.
            i2cAddress = i2cDevAddr + actualAddrOffset
            pmbusAddress = pmbDevAddr + actualAddrOffset

            ' The address fields are set again right after this, so the board entry ends with the
            ' addresses built from the measured offset.
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex) = DeviceInDesign
            '----- Store offset address in device object
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress = i2cAddress
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).I2CAddressOffset = CByte(actualAddrOffset)
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopNumber(0).PMBusAddress = pmbusAddress
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusAddressOffset = CByte(actualAddrOffset)
            ' 0 shows Ready in black, -1 points at the USB cable, and any other code points at the
            ' device supply or I2C address; both faults show in red.
            ErrorCode = WriteMalibu(SelectedGroupIndex, SelectedDeviceIndex)
            If ErrorCode = 0 Then
                MainForm.tssMessage.Text = "Ready"
                MainForm.tssMessage.ForeColor = Color.Black
            ElseIf ErrorCode = -1 Then
                MainForm.tssMessage.Text = "Check USB cable connections"
                MainForm.tssMessage.ForeColor = Color.Red
            Else
                MainForm.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                MainForm.tssMessage.ForeColor = Color.Red
            End If
        Else
            ' Offline or unreachable device: the design only goes into the board model, nothing is
            ' written and the status strip is left as it was.
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex) = DeviceInDesign
        End If
    End Sub

    Private Sub chkAddressOffset_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAddressOffset.CheckedChanged
        ' The formLoaded guard ignores events raised while the form is still being set up.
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
            ' Padding turns "A" into "0A" and an empty box into "00", which is 0. Setting Text
            ' raises TextChanged once more, but the padded text is already two digits, so it stops
            ' there. Characters that are not hex digits are dropped, so CInt always parses.
            txtAddrOffset.Text = System.Text.RegularExpressions.Regex.Replace(txtAddrOffset.Text, "[^0-9A-Fa-f]", "").PadLeft(2, "0"c).ToUpper
            ' Example: base 64 (0x40) plus offset "03" gives 67, shown as "43"; a sum below 16
            ' such as 5 is padded to "05".
            lblActualI2CAddr.Text = Hex(nudI2cAddress.Value + CInt("&h" & txtAddrOffset.Text)).PadLeft(2, "0"c)
            lblActualPMBusAddr.Text = Hex(nudPMBusAddress.Value + CInt("&h" & txtAddrOffset.Text)).PadLeft(2, "0"c)
        End If
    End Sub
    Private Sub nudI2cAddress_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudI2cAddress.ValueChanged
        If formLoaded Then
            ' Relies on txtAddrOffset already holding hex text, which its TextChanged handler
            ' enforces once the form is loaded.
            lblActualI2CAddr.Text = Hex(nudI2cAddress.Value + CInt("&h" & txtAddrOffset.Text)).PadLeft(2, "0"c)
        End If
    End Sub
    Private Sub nudPMBusAddress_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPMBusAddress.ValueChanged
        If formLoaded Then
            ' A PMBus address of 0 means disabled: the label reads "Disabled" and
            ' lblActualPMBusAddr keeps whatever text it had.
            If nudPMBusAddress.Value = 0 Then
                lblPMBusDisabled.Visible = True
                lblActualPMBusAddrDisabled.Text = "Disabled"
            Else
                lblPMBusDisabled.Visible = False
                lblActualPMBusAddrDisabled.Text = "0 x"
                lblActualPMBusAddr.Text = Hex(nudPMBusAddress.Value + CInt("&H" & txtAddrOffset.Text)).PadLeft(2, "0"c)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other address handlers this one is not guarded by formLoaded, so it also runs
    ''' during setup.
    ''' </summary>
    Private Sub chkExtUseExtAddrOffset_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkExtUseExtAddressOffset.CheckedChanged
        If chkExtUseExtAddressOffset.Checked Then
            pnlExtActualAddr.Visible = True
        Else
            pnlExtActualAddr.Visible = False
        End If
    End Sub
    Private Sub txtextAddrOffset_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExtAddrOffset.TextChanged
        If formLoaded Then
            ' Applies the same cleanup and padding as the main offset box to the external one.
            txtExtAddrOffset.Text = System.Text.RegularExpressions.Regex.Replace(txtExtAddrOffset.Text, "[^0-9A-Fa-f]", "").PadLeft(2, "0"c).ToUpper
            lblExtActualI2CAddr.Text = Hex(nudExtI2CAddress.Value + CInt("&h" & txtExtAddrOffset.Text)).PadLeft(2, "0"c)
            lblExtActualPMBusAddr.Text = Hex(nudExtPMBusAddress.Value + CInt("&h" & txtExtAddrOffset.Text)).PadLeft(2, "0"c)
        End If
    End Sub
    Private Sub nudextI2cAddress_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudExtI2CAddress.ValueChanged
        If formLoaded Then
            lblExtActualI2CAddr.Text = Hex(nudExtI2CAddress.Value + CInt("&h" & txtExtAddrOffset.Text)).PadLeft(2, "0"c)
        End If
    End Sub
    Private Sub nudextPMBusAddress_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudExtPMBusAddress.ValueChanged
        If formLoaded Then
            ' Zero again means disabled; the computed PMBus label is left unchanged in that case.
            If nudExtPMBusAddress.Value = 0 Then
                lblExtPMBusDisabled.Visible = True
                lblExtActualPMBusAddrDisabled.Text = "Disabled"
            Else
                lblExtPMBusDisabled.Visible = False
                lblExtActualPMBusAddrDisabled.Text = "0 x"
                lblExtActualPMBusAddr.Text = Hex(nudExtPMBusAddress.Value + CInt("&H" & txtExtAddrOffset.Text)).PadLeft(2, "0"c)
            End If
        End If
    End Sub

    Private Sub cboExtVoutScaleLoop_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboExtVoutScaleLoop.SelectedIndexChanged
        ' Changing the scale loop changes the step size, so the three voltage values are
        ' re-snapped to the new grid.
        UpdateControlResolution()
    End Sub
    ''' <summary>
    ''' Index 0 gives 0.01 steps with a 5.11 ceiling, and any other index gives 0.005 steps with a
    ''' 2.555 ceiling. Both ceilings equal 511 steps of their increment. The max fields keep the
    ''' ceilings, and the spin boxes get the matching increment and decimal places before their
    ''' values are rounded.
    ''' </summary>
    Private Sub UpdateControlResolution()
        '----- Check the voltage scale loop configuration for VOUT_SCALE_LOOP
        If cboExtVoutScaleLoop.SelectedIndex = 0 Then
            maxMarginhigh = 5.11F
            nudExtMarginHigh.Increment = 0.01D
            nudExtMarginHigh.DecimalPlaces = 2
            maxMarginLow = 5.11F
            nudExtMarginLow.Increment = 0.01D
            nudExtMarginLow.DecimalPlaces = 2
            maxVoutMax = 5.11F
            nudExtVoutMax.Increment = 0.01D
            nudExtVoutMax.DecimalPlaces = 2
        Else
            maxMarginhigh = 2.555F
            nudExtMarginHigh.Increment = 0.005D
            nudExtMarginHigh.DecimalPlaces = 3
            maxMarginLow = 2.555F
            nudExtMarginLow.Increment = 0.005D
            nudExtMarginLow.DecimalPlaces = 3
            maxVoutMax = 2.555F
            nudExtVoutMax.Increment = 0.005D
            nudExtVoutMax.DecimalPlaces = 3
        End If
        '----- Round the buffer value to match the incrementation scale
        If (nudExtVoutMax.Value Mod nudExtVoutMax.Increment) <> 0 Then
            nudExtVoutMax.Value = Math.Round(nudExtVoutMax.Value / nudExtVoutMax.Increment) * nudExtVoutMax.Increment
        End If
        If (nudExtMarginHigh.Value Mod nudExtMarginHigh.Increment) <> 0 Then
            nudExtMarginHigh.Value = Math.Round(nudExtMarginHigh.Value / nudExtMarginHigh.Increment) * nudExtMarginHigh.Increment
        End If
        If (nudExtMarginLow.Value Mod nudExtMarginLow.Increment) <> 0 Then
            nudExtMarginLow.Value = Math.Round(nudExtMarginLow.Value / nudExtMarginLow.Increment) * nudExtMarginLow.Increment
        End If
    End Sub

    ''' <summary>
    ''' Setting Value raises ValueChanged again, but the snapped value is an exact multiple of the
    ''' step, so Mod gives 0 and the second call does nothing.
    ''' </summary>
    Private Sub nudExtVoutMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudExtVoutMax.ValueChanged
        If (nudExtVoutMax.Value Mod nudExtVoutMax.Increment) <> 0 Then
            nudExtVoutMax.Value = Math.Round(nudExtVoutMax.Value / nudExtVoutMax.Increment) * nudExtVoutMax.Increment
        End If
    End Sub
    ''' <summary>
    ''' Same snapping as the VOUT max box, using the margin-high box's own increment.
    ''' </summary>
    Private Sub nudExtMarginHigh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudExtMarginHigh.ValueChanged
        If (nudExtMarginHigh.Value Mod nudExtMarginHigh.Increment) <> 0 Then
            nudExtMarginHigh.Value = Math.Round(nudExtMarginHigh.Value / nudExtMarginHigh.Increment) * nudExtMarginHigh.Increment
        End If
    End Sub
    ''' <summary>
    ''' Same snapping again, using the margin-low box's own increment.
    ''' </summary>
    Private Sub nudExtMarginLow_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudExtMarginLow.ValueChanged
        If (nudExtMarginLow.Value Mod nudExtMarginLow.Increment) <> 0 Then
            nudExtMarginLow.Value = Math.Round(nudExtMarginLow.Value / nudExtMarginLow.Increment) * nudExtMarginLow.Increment
        End If
    End Sub

    ''' <summary>
    ''' Only index 2 enables retry and delay; both are cleared and deselected so a fresh choice is
    ''' required. Any other index disables them and shows "N/A".
    ''' </summary>
    Private Sub cboExtOVFaultResponse_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboExtOVFaultResponse.SelectedIndexChanged
        If cboExtOVFaultResponse.SelectedIndex = 2 Then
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
    ''' Same rule as the OV response: index 2 enables and clears the retry and delay boxes.
    ''' </summary>
    Private Sub cboExtUVFaultResponse_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboExtUVFaultResponse.SelectedIndexChanged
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
    ''' <summary>
    ''' Here index 1, not 2, is the one that enables and clears the retry and delay boxes.
    ''' </summary>
    Private Sub cboExtOCFaultResponse_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboExtOCFaultResponse.SelectedIndexChanged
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

End Class
