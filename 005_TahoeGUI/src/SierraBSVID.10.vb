Partial Public Class SierraBSVID
    Inherits System.Windows.Forms.Form

#Region "LOOPB Functions"
    ''' <summary>
    ''' Refreshes data on form from device
    ''' </summary>
    Private Sub RefreshloopB()
        'TELEMETRY
        'Get SVID Address and update on form
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_XV_SVADDR) < 14 Then
            ' Only register values 0 to 13 are shown, in hex. Any value of 14 or more is reported
            ' as not available.
            txtLoopBSVIDAddress.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_XV_SVADDR))
        Else
            txtLoopBSVIDAddress.Text = "N/A"
        End If
        'Get DEC temperature and update on form
        txtLoopBTemperatureHEX.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_SV_TEMP)).PadLeft(2, "0")
        'Get DEC temperature from telemetry and update on form
        txtLoopBTemperatureDEC.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_SV_TEMP)
        'Get temperature zone and update on form
        txtLoopBTemperatureZoneHEX.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_TEMP_ZONE)).PadLeft(2, "0")
        'Get Iout in amps from telemetry and update on form
        Dim HcActive As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_HC_ACTIVE)
        Dim IccMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ICC_MAX)
        Dim IccMaxAdd As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ICC_MAX_ADD)
        Dim SVOutputCurrent As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_SV_OUTP_CURR)

        Dim VR13HcSupport As Integer
        If HcActive = 1 Then
            ' With the high-current option active, full scale is IccMax plus twice the extra
            ' amount. For example, IccMax 100 and IccMaxAdd 10 give 120 A.
            VR13HcSupport = IccMax + (IccMaxAdd * 2)
        Else
            VR13HcSupport = IccMax
        End If

        'LP1_sv_outp_curr
        txtLoopBTeleActualIout.Text = ((SVOutputCurrent / 255) * VR13HcSupport).ToString

        'Pad to two hex digits
        txtLoopBTeleIout.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_SV_OUTP_CURR)).PadLeft(2, "0")
        'Get Pin in watts from telemetry and update on form
        Dim PinMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIN_MAX)
        Dim PinMaxAdd As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIN_MAX_ADD)
        Dim SVInputPower As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_SV_INP_POWER)

        Dim VR13InputPower As Integer
        If HcActive = 1 Then
            ' Input-power full scale is twice PinMax, plus four times PinMaxAdd when high current
            ' is active. For example, PinMax 50 and PinMaxAdd 5 give 120 W.
            VR13InputPower = (PinMax * 2) + (PinMaxAdd * 4)
        Else
            VR13InputPower = PinMax * 2
        End If

        'Pin
        txtLoopBTeleActualPin.Text = ((SVInputPower / 255) * VR13InputPower).ToString

        'Pad to two hex digits
        txtLoopBTelePin.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_SV_INP_POWER)).PadLeft(2, "0")

        'Get SR slow zone and update on form
        txtLoopBSRSlowDEC.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_DVID_SR_SLOW).ToString

        '(EN_TO_SVID_RDY_LATENCY bits 4-7 - 10000xxx, bits 0-3 from bits 0-6)/16
        'calculate SR enable to svid ready bits 0-6 + bits 4-7 * 2^(bits 0-3)
        Dim EnableToSVIDReady As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_EN_TO_SVID_RDY_LATENCY), 8)
        ' Int2Bin pads to 8 characters, so both Substring calls always have four characters to
        ' read. The first four are used as a power-of-two exponent and the last four as a count of
        ' sixteenths.
        Dim EnableToSVIDReadyHigh As Integer = Bin2Int(EnableToSVIDReady.Substring(0, 4), False)
        Dim EnableToSVIDReadyLow As Integer = Bin2Int(EnableToSVIDReady.Substring(4, 4), False)
        ' The latency is low/16 × 2^high, calculated in Double. For example, high = 3 and low = 8
        ' gives 8/16 × 8 = 4.
        txtLoopBEnableToSVIDReadyDEC.Text = EnableToSVIDReadyLow / 16 * (2 ^ EnableToSVIDReadyHigh)

        'Get status bits and update form
        'Bit 6 = LP1 LP1_SV_INP_PARITY_ERR 
        'Bit 7 = LP1 LP1_SV_INP_DF_ERR 
        If Str2Bln((Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_STAT2), 8)).Substring(6, 1)) Then
            picLoopBDataFrameError.BackgroundImage = My.Resources.WhiteRed
        Else
            picLoopBDataFrameError.BackgroundImage = My.Resources.WhiteGreen
        End If
        If Str2Bln((Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_STAT2), 8)).Substring(7, 1)) Then
            picLoopBParityError.BackgroundImage = My.Resources.WhiteRed
        Else
            picLoopBParityError.BackgroundImage = My.Resources.WhiteGreen
        End If

        'Bit 5 = LP1_SV_ICC_MAX_ALERT 
        'Bit 6 = LP1_SV_THERMAL_ALERT 
        'Bit 7 = LP1_SV_VID_SETTLED 
        If Str2Bln((Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_STAT1), 8)).Substring(5, 1)) Then
            picLoopBICCMaxError.BackgroundImage = My.Resources.WhiteRed
        Else
            picLoopBICCMaxError.BackgroundImage = My.Resources.WhiteGreen
        End If
        If Str2Bln((Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_STAT1), 8)).Substring(6, 1)) Then
            picLoopBThermalAlert.BackgroundImage = My.Resources.WhiteRed
        Else
            picLoopBThermalAlert.BackgroundImage = My.Resources.WhiteGreen
        End If
        If Str2Bln((Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_STAT1), 8)).Substring(7, 1)) Then
            ' This light is inverted compared with the others: a set bit means the output has
            ' settled, so it shows green.
            picLoopBVRSettled.BackgroundImage = My.Resources.WhiteGreen
        Else
            picLoopBVRSettled.BackgroundImage = My.Resources.WhiteRed
        End If
    End Sub
#End Region

#Region "General Events"
    ''' <summary>
    ''' Indicate on Copy/Write button that changes have not been written yet
    ''' </summary>
    Private Sub txtCapability_TextChanged(sender As Object, e As EventArgs) Handles txtCapability.TextChanged
        ' Any edit marks the form as having unsaved changes.
        btnWrite.Text = "Write to device*"
    End Sub
#End Region

#Region "LOOPB Events"
    Private Sub cboLoopBVr13HcSupport_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoopBVr13HcSupport.SelectedIndexChanged
        ' This is skipped until the form has finished loading, so setting up the combo box neither
        ' marks unsaved changes nor shows the group.
        If FormLoaded Then
            Dim cbo = CType(sender, ComboBox)
            ' SelectedIndex is -1 when nothing is selected. That is the only case that raises the
            ' error.
            If cboLoopBVr13HcSupport.SelectedIndex >= 0 Then
                If cboLoopBVr13HcSupport.SelectedIndex = 0 Then
                    'NO add required
                    grpLoopBVR13HC.Visible = False
                    txtLoopBActualIccMax.Text = nudLoopBIccMax.Value.ToString
                Else
                    'Add required
                    grpLoopBVR13HC.Visible = True
                    ' This adds IccMax and IccMaxAdd as entered, without doubling the extra
                    ' amount.
                    txtLoopBActualIccMax.Text = (nudLoopBIccMax.Value + nudLoopBIccMaxAdd.Value).ToString
                End If
                nudloopBPinAlert_ValueChanged(nudLoopBPinAlert, EventArgs.Empty)
                SetError(cbo, "")
                ' The asterisk marks values that have not yet been written to the device.
                btnWrite.Text = "Write to device*"
            Else
                SetError(cbo, "Select a valid item")
            End If
        End If
    End Sub

    Private Function GetVidValue(ByVal vidTable As Integer, ByVal registerValue As Integer) As String
        'Values here are from the selected VID Table and value
        Select Case vidTable
            Case 0
                'Table 0
                If registerValue = 0 Then
                    Return "0.000V"
                Else
                    ' Register value 1 maps to 0.500 V, and each step adds 10 mV. For example, 11
                    ' gives 0.600.
                    Return Format(0.5 + (0.01 * (registerValue - 1)), "0.000")
                End If
            Case 1
                'Table 1
                If registerValue = 0 Then
                    Return "0.000"
                Else
                    ' Register value 1 maps to 0.250 V, and each step adds 5 mV. For example, 11
                    ' gives 0.300.
                    Return Format(0.25 + (0.005 * (registerValue - 1)), "0.000")
                End If
            Case 3
                'Table 3
                If registerValue = 0 Then
                    Return "0.000"
                Else
                    ' Register value 1 maps to 0.200 V, and each step adds 10 mV. For example, 11
                    ' gives 0.300.
                    Return Format(0.2 + (0.01 * (registerValue - 1)), "0.000")
                End If
            ' Table 2 and any other table number have no mapping and return "N/A".
            Case Else
                Return "N/A"
        End Select
    End Function

    ''' <summary>
    ''' Help button click event
    ''' </summary>
    Private Sub btnHelp_Click_1(sender As Object, e As EventArgs) Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(SierraBHelpDocuments.SVID)
    End Sub

#End Region 'LOOPB EVENTS

End Class
