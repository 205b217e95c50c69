' Refreshes the loop B panel of the form from register values that GetRegisterValue returns for
' the currently selected group and device. Raw bytes are shown as hex or decimal text. Current and
' power telemetry are scaled against maximums that depend on the HC active flag. Status bits are
' drawn as red or green pictures. Editing the capability text marks the Write button caption with
' an asterisk.
Partial Public Class SequoiaSVID
    Inherits System.Windows.Forms.Form

    Private Sub RefreshloopB()
        ' Address values of &HE and above show "N/A"; lower values show unpadded hex, so &HD shows
        ' "D".
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_XV_SVADDR) >= &HE Then
            txtLoopBSVIDAddress.Text = "N/A"
        Else
            txtLoopBSVIDAddress.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_XV_SVADDR))
        End If

        ' PadLeft keeps single-digit values two characters wide, so 5 shows "05".
        txtLoopBTemperatureHEX.Text = (Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_SV_TEMP))).PadLeft(2, "0"c)

        txtLoopBTemperatureDEC.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_SV_TEMP)

        txtLoopBTemperatureZoneHEX.Text = (Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_TEMP_ZONE))).PadLeft(2, "0"c)

        Dim HCActiveFlag = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_HC_ACTIVE)
        Dim Iccmax = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ICC_MAX)
        Dim IccmaxAdd = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ICC_MAX_ADD)
        Dim LP1_SV_OUTP_CURR = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_SV_OUTP_CURR)

        Dim IccmaxMacro As Integer
        ' Only a flag of exactly 1 adds twice the extra maximum, so Iccmax 100 with an add of 10
        ' gives 120; any other flag value uses Iccmax alone.
        If HCActiveFlag = 1 Then
            IccmaxMacro = Iccmax + IccmaxAdd * 2
        Else
            IccmaxMacro = Iccmax
        End If

        ' The current register is taken as a fraction of 255 and scaled by the maximum; / yields a
        ' Double, so 128 with a maximum of 120 shows about 60.235 rather than a truncated value.
        txtLoopBTeleActualIout.Text = ((LP1_SV_OUTP_CURR / &HFF) * IccmaxMacro).ToString()
        txtLoopBTeleIout.Text = (Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_SV_OUTP_CURR))).PadLeft(2, "0"c)

        Dim PIN_MAX = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIN_MAX)
        Dim PIN_MAX_ADD = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIN_MAX_ADD)
        Dim LP1_SV_INP_POWER = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_SV_INP_POWER)

        Dim PINMACRO As Integer
        ' With HC active, PIN_MAX 50 and an add of 5 give 50*2 + 5*4 = 120; otherwise the result
        ' is 100.
        If HCActiveFlag = 1 Then
            PINMACRO = PIN_MAX * 2 + PIN_MAX_ADD * 4
        Else
            PINMACRO = PIN_MAX * 2
        End If
        txtLoopBTeleActualPin.Text = ((LP1_SV_INP_POWER / &HFF) * PINMACRO).ToString()
        txtLoopBTelePin.Text = (Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_SV_INP_POWER))).PadLeft(2, "0"c)

        txtLoopBSRSlowDEC.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_DVID_SR_SLOW).ToString()

        ' The byte is split into its first four and last four binary characters, which serve as an
        ' exponent and a numerator.
        Dim LP1_EN_TO_SVID_RDY_LATENCY = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_EN_TO_SVID_RDY_LATENCY), 8)
        Dim tmp_DVID_SR_PRERAMP = Bin2Int(LP1_EN_TO_SVID_RDY_LATENCY.Substring(0, 4), False)
        Dim tmp_SVID_SR_DECREASE = Bin2Int(LP1_EN_TO_SVID_RDY_LATENCY.Substring(4, 4), False)


        ' The value is numerator/16 times 2 to the exponent; an exponent of 2 with a numerator of
        ' 8 gives 8/16*4 = 2.
        txtLoopBEnableToSVIDReadyDEC.Text = (tmp_SVID_SR_DECREASE / 16) * (2 ^ tmp_DVID_SR_PRERAMP)

        ' Checkbox at Status2 bit1 is dataframe error
        If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_STAT2), 8).Substring(6, 1)) Then
            ' Red marks a set bit, which means an error was flagged.
            picLoopBDataFrameError.BackgroundImage = My.Resources.WhiteRed
        Else
            picLoopBDataFrameError.BackgroundImage = My.Resources.WhiteGreen
        End If

        ' Checkbox at Status2 bit0 is parity error
        If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_STAT2), 8).Substring(7, 1)) Then
            picLoopBParityError.BackgroundImage = My.Resources.WhiteRed
        Else
            picLoopBParityError.BackgroundImage = My.Resources.WhiteGreen
        End If

        ' Checkbox at Status1 bit2 is Iccmax error
        If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_STAT1), 8).Substring(5, 1)) Then
            picLoopBICCMaxError.BackgroundImage = My.Resources.WhiteRed
        Else
            picLoopBICCMaxError.BackgroundImage = My.Resources.WhiteGreen
        End If

        ' Checkbox at Status1 bit1 is thermal alert
        If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_STAT1), 8).Substring(6, 1)) Then
            picLoopBThermalAlert.BackgroundImage = My.Resources.WhiteRed
        Else
            picLoopBThermalAlert.BackgroundImage = My.Resources.WhiteGreen
        End If

        ' Checkbox at Status1 bit0 is VR ready
        If Not Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_STAT1), 8).Substring(7, 1)) Then
            ' This check is inverted: a clear ready bit shows red and a set bit shows green.
            picLoopBVRSettled.BackgroundImage = My.Resources.WhiteRed
        Else
            picLoopBVRSettled.BackgroundImage = My.Resources.WhiteGreen
        End If
    End Sub

#Region "Write button marked when any input changes"
    Private Sub txtCapability_TextChanged(sender As Object, e As System.EventArgs) Handles txtCapability.TextChanged
        ' Any edit to the capability text marks the caption as pending, and nothing in this method
        ' clears the mark.
        btnWrite.Text = "Write to device*"
    End Sub
#End Region

End Class
