' Refreshes the loop B SVID panel of the form from register values read through GetRegisterValue
' for the currently selected group and device. Each field is fetched separately, so a call
' reflects whatever GetRegisterValue returns at that moment. The raw values are shown as hex or
' decimal text, telemetry is scaled to real units, the latency byte is decoded, and the status
' bits switch indicator images between red and green.
Imports TahoeGUI.SierraRegisterModule
Imports TahoeGUI.UtilityModule
Imports TahoeGUI.UsbCommandModule
Partial Public Class SierraSVID
    Inherits System.Windows.Forms.Form


    Private Sub RefreshloopB()
        ' Addresses of &HE and above display N/A. Lower values are shown as unpadded hex, so 5
        ' appears as "5" rather than "05".
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_XV_SVADDR) >= &HE Then
            txtLoopBSVIDAddress.Text = "N/A"
        Else
            txtLoopBSVIDAddress.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_XV_SVADDR))

        End If

        ' The same temperature register is shown twice, as two-digit hex and as decimal.
        txtLoopBTemperatureHEX.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_SV_TEMP)).PadLeft(2, "0"c)
        txtLoopBTemperatureDEC.Text = CStr(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_SV_TEMP))
        txtLoopBTemperatureZoneHEX.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_TEMP_ZONE)).PadLeft(2, "0"c)

        Dim loopBHCActive As Int32 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_HC_ACTIVE)
        Dim loopBIccMax As Int32 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_ICC_MAX)
        Dim loopBIccMaxAdd As Int32 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_ICC_MAX_ADD)
        Dim loopBIout As Int32 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_SV_OUTP_CURR)
        Dim loopBMaxCurrent As Int32
        ' When HC_ACTIVE is 1, the full scale includes twice the additional ICC value. For
        ' example, IccMax 100 and IccMaxAdd 10 give 120; any other HC_ACTIVE value gives just 100.
        If loopBHCActive = 1 Then
            loopBMaxCurrent = loopBIccMax + loopBIccMaxAdd * 2
        Else
            loopBMaxCurrent = loopBIccMax
        End If
        ' VB's / operator divides in floating point, so the fraction is kept. A raw reading of 128
        ' with a full scale of 120 shows about 60.24, and a raw 255 shows the full scale.
        txtLoopBTeleActualIout.Text = (loopBIout / 255 * loopBMaxCurrent).ToString
        txtLoopBTeleIout.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_SV_OUTP_CURR)).PadLeft(2, "0"c)


        Dim pinMax As Int32 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.PIN_MAX)
        Dim pinMaxAdd As Int32 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.PIN_MAX_ADD)
        Dim loopBPcurrent As Int32 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_SV_INP_POWER)
        Dim loopBMaxPower As Int32
        ' Power full scale doubles PIN_MAX and adds four times PIN_MAX_ADD when HC is active. For
        ' example, 50 and 5 give 120, or 100 when HC is not active.
        If loopBHCActive = 1 Then
            loopBMaxPower = pinMax * 2 + pinMaxAdd * 4
        Else
            loopBMaxPower = pinMax * 2
        End If
        ' Scaled exactly like current: a raw 255 maps to the full power scale.
        txtLoopBTeleActualPin.Text = (loopBPcurrent / 255 * loopBMaxPower).ToString
        txtLoopBTelePin.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_SV_INP_POWER)).PadLeft(2, "0"c)

        txtLoopBSRSlowDEC.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_DVID_SR_SLOW).ToString

        ' The 8-character binary string is split into a four-character exponent part (first) and a
        ' four-character mantissa part (last). The result is mantissa/16 times 2 to the exponent,
        ' so exponent 3 and mantissa 8 give 8/16*8 = 4.
        Dim loopBEnableToSVIDReadyLatency As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_EN_TO_SVID_RDY_LATENCY), 8)
        Dim loopBEnableToSVIDReadyLatencyHigh As Int32 = Bin2Int(loopBEnableToSVIDReadyLatency.Substring(0, 4), False)
        Dim loopBEnableToSVIDReadyLatencyLow As Int32 = Bin2Int(loopBEnableToSVIDReadyLatency.Substring(4, 4), False)
        txtLoopBEnableToSVIDReadyDEC.Text = CStr(loopBEnableToSVIDReadyLatencyLow / 16 * (2 ^ loopBEnableToSVIDReadyLatencyHigh))


        Dim loopBSVIDStatus2 As String
        loopBSVIDStatus2 = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_STAT2), 8)
        ' STAT2 is re-read for each flag. A character read as True at index 6 or 7 marks the frame
        ' or parity error indicator red.
        If Str2Bln(loopBSVIDStatus2.Substring(6, 1)) = True Then
            picLoopBDataFrameError.BackgroundImage = My.Resources.WhiteRed
        Else
            picLoopBDataFrameError.BackgroundImage = My.Resources.WhiteGreen
        End If

        loopBSVIDStatus2 = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_STAT2), 8)
        If Str2Bln(loopBSVIDStatus2.Substring(7, 1)) = True Then
            picLoopBParityError.BackgroundImage = My.Resources.WhiteRed
        Else
            picLoopBParityError.BackgroundImage = My.Resources.WhiteGreen
        End If

        Dim loopBSVIDStatus1 As String
        loopBSVIDStatus1 = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_STAT1), 8)
        ' STAT1 characters 5 and 6 drive the ICC max and thermal indicators, red when set.
        If Str2Bln(loopBSVIDStatus1.Substring(5, 1)) = True Then
            picLoopBICCMaxError.BackgroundImage = My.Resources.WhiteRed
        Else
            picLoopBICCMaxError.BackgroundImage = My.Resources.WhiteGreen
        End If

        loopBSVIDStatus1 = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_STAT1), 8)
        If Str2Bln(loopBSVIDStatus1.Substring(6, 1)) = True Then
            picLoopBThermalAlert.BackgroundImage = My.Resources.WhiteRed
        Else
            picLoopBThermalAlert.BackgroundImage = My.Resources.WhiteGreen
        End If

        loopBSVIDStatus1 = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_STAT1), 8)
        ' Polarity is reversed here: a set character means settled and shows green.
        If Str2Bln(loopBSVIDStatus1.Substring(7, 1)) = True Then
            picLoopBVRSettled.BackgroundImage = My.Resources.WhiteGreen
        Else
            picLoopBVRSettled.BackgroundImage = My.Resources.WhiteRed
        End If

    End Sub
End Class
