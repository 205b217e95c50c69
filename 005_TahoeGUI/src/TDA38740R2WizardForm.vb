' Pushes the device settings from this wizard to the selected board device and keeps the address
' and limit controls consistent while the user edits them. WriteToDevice works out an address
' offset, writes the address registers over I2C, copies DeviceInDesign into GlobalVariables.Board
' and calls MalibuModule.WriteMalibu, then reports the result in MainForm's status strip. The
' address handlers show each actual I2C or PMBus address as the base address plus a hex offset.
' The Ext margin and Vout handlers snap values onto the step chosen by cboExtVoutScaleLoop. The
' fault-response handlers enable the retry and delay boxes only for one option of each list.
Partial Public Class TDA38740R2Wizard
    Inherits System.Windows.Forms.Form

    Private Sub WriteToDevice()

        ' Stays 0 unless WriteMalibu runs, so it only matters on the online path.
        Dim funcReturn As Integer
        funcReturn = 0

        ' Hardware is touched only when the device answered on I2C or ForceI2cPMBusOk is set, and
        ' GlobalVariables.OnLineMode is on. Otherwise the Else branch only copies DeviceInDesign
        ' into the board device. No registers are written and the status text is left as it was.
        If ((GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).i2cOK Or _
         ForceI2cPMBusOk) And GlobalVariables.OnLineMode) Then

        Dim actualBoardAddrOffset As Integer

        actualBoardAddrOffset = 0
        ' This test reads the cached register value, not the wizard buffer used at 47. The offset
        ' is read from the board only when that cached value is 0, and it stays 0 otherwise.
        If UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.I2C_DISABLE_ADDR_OFFSET) = 0 Then
            ' If "Asser GA0 is NOT used, then get the address offset from the board.
            UsbCommandModule.MalibuReadRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.ADDR_PIN_VALUE)
            ' The offset is the value that MalibuReadRegister just fetched into the register
            ' cache, so the read must come before this call.
            actualBoardAddrOffset = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.ADDR_PIN_VALUE)

        End If

        Dim bufSlaveAddress As Integer
        ' GetBufferValue returns the base address held in this wizard, which excludes any offset.
        ' The two addresses below are built from it.
        bufSlaveAddress = Me.GetBufferValue(MalibuR1RegisterModule.MalibuR1.I2C_DEVICE_ADDR)
        ' Only the register's address is passed, so WriteToDevice does not choose the value
        ' written.
        UsbCommandModule.i2cWriteRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.I2C_DEVICE_ADDR.Address)

        Dim bufPMBusAddress As Integer
        bufPMBusAddress = Me.GetBufferValue(MalibuR1RegisterModule.MalibuR1.PMB_DEVICE_ADDR)
        UsbCommandModule.i2cWriteRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.PMB_DEVICE_ADDR.Address)

        'First process as if no "Disable Addr Offset" - but get the ADDR_PIN_VALUE value
        Dim Address As Integer
        ' For example, a buffered base of 0x40 with a pin offset of 2 gives 0x42. With the offset
        ' left at 0, the address is just the base.
        Address = bufSlaveAddress + actualBoardAddrOffset

        Dim PMBusAddress As Integer
        PMBusAddress = bufPMBusAddress + actualBoardAddrOffset

        ' These four fields are overwritten at 72-75, so they hold the first-pass values only
        ' during the register accesses in between.
        GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).i2cAddress = Address
        GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).I2CAddressOffset = actualBoardAddrOffset
        GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusAddress = PMBusAddress
        GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PMBusAddressOffset = actualBoardAddrOffset

        '****** Now process depending on I2C_DISABLE_ADDR_OFFSET ***
        Dim actualCalculatedOffset As Integer
        ' Stays 0 when the buffer asks to disable the offset, so the final addresses then equal
        ' the buffered bases.
        actualCalculatedOffset = 0

        ' Unlike 16, this reads the wizard buffer, so the new setting decides the final offset
        ' even if the device's cached value differs.
        If Me.GetBufferValue(MalibuR1RegisterModule.MalibuR1.I2C_DISABLE_ADDR_OFFSET) = 0 Then
            '*** Assume address pin is weak pull up/down, then "I2C_DISABLE_ADDR_OFFSET" register should be left alone as "0" 
            'This means "Assert GA0" is NOT used, then get the offset from the board 
            UsbCommandModule.MalibuReadRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.ADDR_PIN_VALUE)
            ' The pin value is read a second time, so this comparison uses a current reading
            ' rather than the one from 19.
            actualCalculatedOffset = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.ADDR_PIN_VALUE)

            ' A mismatch only shows a message and does not stop the write. The board value then
            ' replaces the design value, so the saved device matches the hardware.
            If actualCalculatedOffset <> DeviceInDesign.I2CAddressOffset Then
                ' if the designed offset doesn't agree with actual calculated offset display message - this better not happen. 
                MsgBox("Actual address offset on board is " & actualCalculatedOffset & vbCrLf & _
                       "The address offset entered in Design Wizard is " & DeviceInDesign.I2CAddressOffset & vbCrLf & vbCrLf & _
                       "The GUI will use the actual address offset on board.")
            End If
            'Use the actual address offset on board
            DeviceInDesign.I2CAddressOffset = actualCalculatedOffset
        End If

        ' Write Register "I2C_DISABLE_ADDR_OFFSET" in case PMBus master changed it while GUI was running
        UsbCommandModule.i2cWriteRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.I2C_DISABLE_ADDR_OFFSET.Address)

        ' Rebuilt from the same buffered bases, so the first-pass sums from 33 and 36 are
        ' discarded.
        Address = bufSlaveAddress + actualCalculatedOffset
        PMBusAddress = bufPMBusAddress + actualCalculatedOffset

        'Save device from design wizard to board device
        GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex) = DeviceInDesign

        ' Set after DeviceInDesign is stored at 70, so these computed values win over any address
        ' fields DeviceInDesign carried. Both offset fields get the same value, and only loop 0
        ' receives a PMBus address.
        GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).i2cAddress = Address
        GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).I2CAddressOffset = actualCalculatedOffset
        GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusAddress = PMBusAddress
        GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PMBusAddressOffset = actualCalculatedOffset

        ' Runs only after the board device holds its final addresses, since WriteMalibu works from
        ' the selected group and device indexes.
        funcReturn = MalibuModule.WriteMalibu(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex)

        If funcReturn = 0 Then
            ' Only a return of 0 gives a black "Ready". -1 points to the USB link, and every other
            ' value points to the device's supply or I2C address.
            MainForm.tssMessage.Text = "Ready"
            MainForm.tssMessage.ForeColor = Color.Black
        ElseIf funcReturn = -1 Then
            MainForm.tssMessage.Text = "Check USB cable connections"
            MainForm.tssMessage.ForeColor = Color.Red
        Else
            MainForm.tssMessage.Text = "Check device 3.3V and i2c connection/address"
            MainForm.tssMessage.ForeColor = Color.Red
        End If

        Else
            'Save device from design wizard to board device
            GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex) = DeviceInDesign

        End If

    End Sub

    Private Sub chkAddressOffset_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAddressOffset.CheckedChanged

        ' formLoaded keeps these handlers from acting while the form's controls are being set up.
        If formLoaded Then

            If chkAddressOffset.Checked Then
                ' The panel shows the computed actual addresses, so it appears only while the
                ' offset is in use.
                pnlActualAddr.Visible = True
            Else
                pnlActualAddr.Visible = False
            End If
        End If

    End Sub

    Private Sub txtAddrOffset_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddrOffset.TextChanged
        If formLoaded Then

            'Ensure that 2 characters are always displayed in textbox 
            txtAddrOffset.Text = System.Text.RegularExpressions.Regex.Replace(txtAddrOffset.Text, "[^0-9A-Fa-f]", "").PadLeft(2, "0").ToUpper()
            ' Characters that are not hex digits are dropped above. For example, "A" pads to
            ' "0A", and 0x40 + 0x0A shows as "4A". PadLeft keeps results below 0x10 at two
            ' characters.
            lblActualI2CAddr.Text = Hex(nudI2cAddress.Value + CInt("&h" & txtAddrOffset.Text)).PadLeft(2, "0")
            ' Uses the same offset as the I2C label, so both addresses move together when the
            ' offset changes.
            lblActualPMBusAddr.Text = Hex(nudPMBusAddress.Value + CInt("&h" & txtAddrOffset.Text)).PadLeft(2, "0")
        End If
    End Sub

    Private Sub nudI2cAddress_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudI2cAddress.ValueChanged
        If formLoaded Then
            ' Relies on txtAddrOffset already holding valid hex, which its TextChanged handler
            ' ensures once the form is loaded.
            lblActualI2CAddr.Text = Hex(nudI2cAddress.Value + CInt("&h" & txtAddrOffset.Text)).PadLeft(2, "0")
        End If
    End Sub

    Private Sub nudPMBusAddress_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPMBusAddress.ValueChanged
        If formLoaded Then
            ' A PMBus address of 0 is shown as "Disabled", and lblActualPMBusAddr keeps its
            ' previous text.
            If nudPMBusAddress.Value = 0 Then
                lblPMBusDisabled.Visible = True
                lblActualPMBusAddrDisabled.Text = "Disabled"
            Else
                lblPMBusDisabled.Visible = False
                lblActualPMBusAddrDisabled.Text = "0 x"
                ' For example, a base of 0x58 with offset "03" shows "5B".
                lblActualPMBusAddr.Text = Hex(nudPMBusAddress.Value + CInt("&H" & txtAddrOffset.Text)).PadLeft(2, "0")
            End If
        End If
    End Sub

    ''' <summary>
    ''' This handler has no formLoaded check, so the panel follows the check box during setup as
    ''' well.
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

            'Ensure that 2 characters are always displayed in textbox 
            txtExtAddrOffset.Text = System.Text.RegularExpressions.Regex.Replace(txtExtAddrOffset.Text, "[^0-9A-Fa-f]", "").PadLeft(2, "0").ToUpper()
            lblExtActualI2CAddr.Text = Hex(nudExtI2CAddress.Value + CInt("&h" & txtExtAddrOffset.Text)).PadLeft(2, "0")
            lblExtActualPMBusAddr.Text = Hex(nudExtPMBusAddress.Value + CInt("&h" & txtExtAddrOffset.Text)).PadLeft(2, "0")
        End If
    End Sub

    Private Sub nudextI2cAddress_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudExtI2CAddress.ValueChanged
        If formLoaded Then
            lblExtActualI2CAddr.Text = Hex(nudExtI2CAddress.Value + CInt("&h" & txtExtAddrOffset.Text)).PadLeft(2, "0")
        End If
    End Sub

    Private Sub nudextPMBusAddress_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudExtPMBusAddress.ValueChanged
        If formLoaded Then
            ' Mirrors nudPMBusAddress_ValueChanged for the Ext controls, with 0 meaning disabled.
            If nudExtPMBusAddress.Value = 0 Then
                lblExtPMBusDisabled.Visible = True
                lblExtActualPMBusAddrDisabled.Text = "Disabled"
            Else
                lblExtPMBusDisabled.Visible = False
                lblExtActualPMBusAddrDisabled.Text = "0 x"
                lblExtActualPMBusAddr.Text = Hex(nudExtPMBusAddress.Value + CInt("&H" & txtExtAddrOffset.Text)).PadLeft(2, "0")
            End If
        End If
    End Sub
    Private Sub cboExtVoutScaleLoop_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboExtVoutScaleLoop.SelectedIndexChanged
        ' A scale change can make current values fall off the new step, so they are snapped again.
        UpdateControlResolution()
    End Sub

    Private Sub UpdateControlResolution()
        ' Index 0 selects 0.01 steps with a 5.11 limit, and any other index selects 0.005 steps
        ' with a 2.555 limit. Both limits equal 511 steps.
        If cboExtVoutScaleLoop.SelectedIndex = 0 Then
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

        'Ensures that each control is at the correct resolution
        If nudExtVoutMax.Value Mod nudExtVoutMax.Increment <> 0 Then
            nudExtVoutMax.Value = Math.Round(CDec(nudExtVoutMax.Value / nudExtVoutMax.Increment)) * nudExtVoutMax.Increment
        End If

        If nudExtMarginHigh.Value Mod nudExtMarginHigh.Increment <> 0 Then
            nudExtMarginHigh.Value = Math.Round(CDec(nudExtMarginHigh.Value / nudExtMarginHigh.Increment)) * nudExtMarginHigh.Increment
        End If

        If nudExtMarginLow.Value Mod nudExtMarginLow.Increment <> 0 Then
            nudExtMarginLow.Value = Math.Round(CDec(nudExtMarginLow.Value / nudExtMarginLow.Increment)) * nudExtMarginLow.Increment
        End If
    End Sub

    Private Sub nudExtVoutMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudExtVoutMax.ValueChanged
        ' Prevents you from selecting an index that is not a multiple of the increment by rounding to the nearest 
        ' increment.
        If nudExtVoutMax.Value Mod nudExtVoutMax.Increment <> 0 Then
            ' Setting Value raises ValueChanged again. The new value is an exact multiple, so the
            ' Mod test ends the second pass.
            nudExtVoutMax.Value = Math.Round(CDec(nudExtVoutMax.Value / nudExtVoutMax.Increment)) * nudExtVoutMax.Increment
        End If
    End Sub

    Private Sub nudExtMarginHigh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudExtMarginHigh.ValueChanged
        ' Prevents you from selecting an index that is not a multiple of the increment by rounding to the nearest 
        ' increment.
        If nudExtMarginHigh.Value Mod nudExtMarginHigh.Increment <> 0 Then
            ' Same snapping as nudExtVoutMax, so a typed 1.003 with step 0.005 becomes 1.005.
            nudExtMarginHigh.Value = Math.Round(CDec(nudExtMarginHigh.Value / nudExtMarginHigh.Increment)) * nudExtMarginHigh.Increment
        End If
    End Sub

    Private Sub nudExtMarginLow_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudExtMarginLow.ValueChanged
        ' Prevents you from selecting an index that is not a multiple of the increment by rounding to the nearest 
        ' increment.
        If nudExtMarginLow.Value Mod nudExtMarginLow.Increment <> 0 Then
            ' With step 0.01, a typed 0.456 gives 45.6, which rounds to 46 and becomes 0.46.
            nudExtMarginLow.Value = Math.Round(CDec(nudExtMarginLow.Value / nudExtMarginLow.Increment)) * nudExtMarginLow.Increment
        End If
    End Sub

    Private Sub cboExtOVFaultResponse_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboExtOVFaultResponse.SelectedIndexChanged
        ' Only index 2 uses the retry and delay settings. Clearing both boxes and setting
        ' SelectedIndex to -1 forces a fresh choice instead of keeping the "N/A" placeholder.
        If cboExtOVFaultResponse.SelectedIndex = 2 Then
            cboExtOVFaultResponseRetry.Enabled = True
            cboExtOVFaultResponseDelay.Enabled = True
            cboExtOVFaultResponseRetry.Text = ""
            cboExtOVFaultResponseDelay.Text = ""
            cboExtOVFaultResponseRetry.SelectedIndex = -1
            cboExtOVFaultResponseDelay.SelectedIndex = -1
        Else
            ' Disabled boxes show "N/A", but their SelectedIndex is not reset here.
            cboExtOVFaultResponseRetry.Enabled = False
            cboExtOVFaultResponseRetry.Text = "N/A"
            cboExtOVFaultResponseDelay.Enabled = False
            cboExtOVFaultResponseDelay.Text = "N/A"
        End If
    End Sub

    Private Sub cboExtUVFaultResponse_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboExtUVFaultResponse.SelectedIndexChanged
        ' Same scheme as the OV response, also keyed on index 2.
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

    Private Sub cboExtOCFaultResponse_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboExtOCFaultResponse.SelectedIndexChanged
        ' For the OC response the retry option is index 1, not 2 as in the OV and UV lists.
        If cboExtOCFaultResponse.SelectedIndex = 1 Then
            cboExtOCFaultResponseRetry.Enabled = True
            cboExtOCFaultResponseDelay.Enabled = True
            cboExtOCFaultResponseRetry.Text = ""
            cboExtOCFaultResponseDelay.Text = ""
            cboExtOCFaultResponseRetry.SelectedIndex = -1
            cboExtOCFaultResponseDelay.SelectedIndex = -1
        Else
            ' As in the other fault handlers, any other choice disables both boxes and shows
            ' "N/A".
            cboExtOCFaultResponseRetry.Enabled = False
            cboExtOCFaultResponseRetry.Text = "N/A"
            cboExtOCFaultResponseDelay.Enabled = False
            cboExtOCFaultResponseDelay.Text = "N/A"
        End If
    End Sub

End Class
