Imports System.Globalization
Imports System.IO
Imports System.Threading

Partial Public Class TDA38640Wizard
    Inherits System.Windows.Forms.Form

    Private Sub btnAdvanceOptions_Click(sender As Object, e As EventArgs) Handles btnSettingOptions.Click
        btnWriteToDevice.Text = "Next"
        Select Case btnSettingOptions.Text
            Case "Back"
                Select Case currentSettings
                    Case 0 'user was in basic setting

                        btnSettingOptions.Text = "Extended Settings"
                        btnSettingOptions.Visible = True
                        tabDesignWizard.SelectedIndex = 0
                        btnSaveDeviceFile.Visible = False
                    Case 1 'user was in advance options
                        btnSettingOptions.Text = "Basic Settings"
                        btnSettingOptions.Visible = True
                        tabDesignWizard.SelectedIndex = 1
                        btnSaveDeviceFile.Visible = False

                End Select
                Me.Size = originalFormSize
                sptDesignWizard.Size = originalSplitterSize
                sptDesignWizard.SplitterDistance = originalSplitDistance
                tabDesignWizard.Size = originalTabSize

            Case "Extended Settings" 'advance Setting Options
                SaveBasicSettings()
                RestoreExtendedSettings()
                btnSettingOptions.Text = "Basic Settings"
                tabDesignWizard.SelectedIndex = 1
            Case "Basic Settings"
                If MsgBox("Extended Settings will be lost. Continue?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                    RestoreBasicSettings()
                    btnSettingOptions.Text = "Extended Settings"
                    tabDesignWizard.SelectedIndex = 0
                End If
        End Select
    End Sub

    Private Sub SaveBasicSettings()
        Dim vidSteps As Integer
        Dim temp As Integer

        DeviceInDesign.DeviceText = txtDeviceName.Text
        DeviceInDesign.LoopNumber(0).LoopText = txtRailName.Text

        DeviceInDesign.LoopNumber(0).nudVin = nudVin.Value
        Select Case DeviceInDesign.DeviceMode
            Case "SVID"
                UpdateBufferValue(Malibu.SVID_ICC_MAX, nudIccMax.Value)
            Case "PMBus"
                EncodeLinear11Value(PMBusCommands.IOUT_OC_FAULT_LIMIT, nudIccMax.Value)
        End Select

        UpdateBufferValue(Malibu.AOCP_THRESH_SEL, cboAOCP.SelectedIndex)
        UpdateBufferValue(Malibu.LOOP_COMPENSATION_FILTER_ZERO_0, cboZeroSettings.SelectedIndex)
        UpdateBufferValue(Malibu.I2C_DEVICE_ADDR, nudI2cAddress.Value)
        UpdateBufferValue(Malibu.I2C_DISABLE_ADDR_OFFSET, Bln2Int(Not chkAddressOffset.Checked))

        If chkAddressOffset.Checked = True Then
            DeviceInDesign.I2CAddressOffset = Hex2Int(txtAddrOffset.Text)
        Else
            DeviceInDesign.I2CAddressOffset = 0
        End If

        DeviceInDesign.i2cAddress = CInt("&H" & lblActualI2CAddr.Text)
        UpdateBufferValue(Malibu.SVID_LOCAL_ADDRESS, nudSvidAddress.Value)
        UpdateBufferValue(Malibu.SVID_ALLCALL_ACT, cboAllCallAddr.SelectedIndex)

        temp = 0
        If radVR13.Checked = True Then
            If vidStep = 0.01F Then
                temp = 4
            ElseIf vidStep = 0.005F Then
                temp = 7
            End If
        ElseIf radVR14.Checked = True Then
            If vidStep = 0.01F Then
                temp = 10
            ElseIf vidStep = 0.005F Then
                temp = 9
            End If
        End If

        If temp <> 0 Then
            UpdateBufferValue(Malibu.SVID_PROTOCOL_ID, temp)
        End If

        vidSteps = 0
        If nudVboot.Value = 0 Then
            vidSteps = 254
        Else
            vidSteps = (nudVboot.Value / vidStep) - 49  ''this formula is for both vr13 and vr14 proc.
        End If
        UpdateBufferValue(Malibu.SVID_VBOOT, vidSteps)
        UpdateBufferValue(Malibu.RELATIVE_OVP_THRESH, cboROVP.SelectedIndex)
        UpdateBufferValue(Malibu.FIXED_OVP_THRESH, cboFOVP.SelectedIndex)
        EncodeLinear11Value(PMBusCommands.FREQUENCY_SWITCH, CInt(cboFsw.SelectedItem))
        DeviceInDesign.LoopNumber(0).SwitchFrequency = CSng(cboFsw.SelectedItem)
        If radFCCM.Checked = True Then
            UpdateBufferValue(Malibu.FCCM_MODE, 1)
        Else
            UpdateBufferValue(Malibu.FCCM_MODE, 0)
        End If
    End Sub

    Private Sub SaveExtendedSettings()
        Dim temp As Integer

        UpdateBufferValue(Malibu.I2C_DEVICE_ADDR, nudExtI2CAddress.Value)
        UpdateBufferValue(Malibu.I2C_DISABLE_ADDR_OFFSET, Bln2Int(Not chkExtUseExtAddressOffset.Checked))
        If chkExtUseExtAddressOffset.Checked = True Then
            DeviceInDesign.I2CAddressOffset = Hex2Int(txtExtAddrOffset.Text)
            DeviceInDesign.PMBusAddressOffset = Hex2Int(txtExtAddrOffset.Text)
        Else
            DeviceInDesign.I2CAddressOffset = 0
            DeviceInDesign.PMBusAddressOffset = 0
        End If

        DeviceInDesign.i2cAddress = CInt("&H" & lblExtActualI2CAddr.Text)

        'Save the Voltage Data
        EncodeLinear11Value(PMBusCommands.TIME_ON_RISE, nudExtTonRise.Value / 0.5) ' The actual value is twice what the GUI displays.

        EncodeLinear11Value(PMBusCommands.FREQUENCY_SWITCH, cboExtFsw.SelectedItem.ToString)
        DeviceInDesign.LoopNumber(0).SwitchFrequency = CSng(cboExtFsw.SelectedItem.ToString)

        Dim tempEnPinConfig As Byte
        Select Case cboExtStartupCondition.SelectedIndex
            Case ExtStartup.ENOnlyControl

                tempEnPinConfig = 2  'Puts at 2 so that SVID is ignored

            Case ExtStartup.SVIDOnlyControl

                tempEnPinConfig = 26  'Puts at 26 that enables the SVID ignore

            Case ExtStartup.ENAndSVIDControl

                If cboExtENPinBehavior.SelectedIndex = ExtENBehavior.Shutdown Then

                    tempEnPinConfig = 22  'Puts at 22 That means shutdown when EN tristated

                Else

                    tempEnPinConfig = 23  'Puts at 23 That means latch when EN tristated

                End If

            Case ExtStartup.ENAndSVIDIgnoreControl

                If cboExtENPinBehavior.SelectedIndex = ExtENBehavior.Shutdown Then

                    tempEnPinConfig = 30  'Puts at 30 That means shutdown when EN tristated

                Else

                    tempEnPinConfig = 31  'Puts at 31 That means latch when EN tristated

                End If

        End Select
        EncodeLinear11Value(PMBusCommands.ON_OFF_CONFIG, tempEnPinConfig)


        'Save the Operation Data
        Dim tempOperation As Byte
        Select Case cboExtOperation.SelectedIndex
            Case ExtOperation.NoMargin
                tempOperation = 0
            Case ExtOperation.MarginLow
                tempOperation = 64
            Case ExtOperation.MarginHigh
                tempOperation = 128
            Case ExtOperation.ImmediateMarginLow
                tempOperation = 148
            Case ExtOperation.ImmediateMarginHigh
                tempOperation = 152
            Case ExtOperation.SoftOn
                tempOperation = 164
            Case ExtOperation.SoftOff
                tempOperation = 168
        End Select
        EncodeLinear11Value(PMBusCommands.OPERATION, tempOperation)

        'Save the Voltage Data
        Dim vidSteps As Integer

        vidSteps = 254
        If nudVboot.Value = 0 Then
            vidSteps = 0
        Else
            'VBOAT is recalculated because it depends on the step of the chip
            vidSteps = (nudVboot.Value / vidStep) - 49  ''this formula is for both vr13 and vr14 proc.
        End If

        ''This will fix the Vout Max Register so that it correctly handles being changed in extended settings
        EncodeLinear16Value(PMBusCommands.VO_MAX, nudExtVoutMax.Value)

        EncodeLinear16Value(PMBusCommands.MARGIN_HIGH, nudExtMarginHigh.Value)
        EncodeLinear16Value(PMBusCommands.MARGIN_LOW, nudExtMarginLow.Value)
        EncodeLinear11Value(PMBusCommands.RATE, nudExtTransitionRate.Value)

        'Save the Fault Limits
        Dim tempOVFaultResponse As String
        tempOVFaultResponse = Int2Bin(0, 8)

        If cboExtOVFaultResponse.SelectedIndex = ExtFaultResponseType.Continue_Without_Regulation Then
            'Do Nothing

        ElseIf cboExtOVFaultResponse.SelectedIndex = ExtFaultResponseType.Shutdown Then
            tempOVFaultResponse = strShutdown & tempOVFaultResponse.Substring(5, 3)

        ElseIf cboExtOVFaultResponse.SelectedIndex = ExtFaultResponseType.Retry Then

            tempOVFaultResponse = strRetry & Int2Bin(cboExtOVFaultResponseRetry.SelectedIndex, 3) & Int2Bin(cboExtOVFaultResponseDelay.SelectedIndex, 3)

        End If

        Dim ovFaultResponse As Byte
        ovFaultResponse = Bin2Byte(tempOVFaultResponse)
        EncodeLinear11Value(PMBusCommands.FAULT_RESPONSE_OV_FAULT, ovFaultResponse)

        Dim tempUVFaultResponse As String
        tempUVFaultResponse = Int2Bin(0, 8)

        If cboExtUVFaultResponse.SelectedIndex = ExtFaultResponseType.Continue_Without_Regulation Then
            'Do Nothing

        ElseIf cboExtUVFaultResponse.SelectedIndex = ExtFaultResponseType.Shutdown Then
            tempUVFaultResponse = strShutdown & tempUVFaultResponse.Substring(5, 3)

        ElseIf cboExtUVFaultResponse.SelectedIndex = ExtFaultResponseType.Retry Then
            tempUVFaultResponse = strRetry & Int2Bin(cboExtUVFaultResponseRetry.SelectedIndex, 3) & Int2Bin(cboExtUVFaultResponseDelay.SelectedIndex, 3)
        End If
        Dim uvFaultResponse As Byte
        uvFaultResponse = Bin2Byte(tempUVFaultResponse)
        EncodeLinear11Value(PMBusCommands.FAULT_RESPONSE_UV_FAULT, uvFaultResponse)


        EncodeLinear11Value(PMBusCommands.OT_WARN, nudExtOTWarnLimit.Value)
        EncodeLinear11Value(PMBusCommands.OT_FAULT, nudExtOTFaultLimit.Value)
        Dim otFaultResponse As Byte
        Select Case cboExtOTFaultResponse.SelectedIndex
            Case 0
                otFaultResponse = 0
            Case 1
                otFaultResponse = 128
            Case 2
                otFaultResponse = 192
        End Select

        EncodeLinear11Value(PMBusCommands.OT_FAULT_RESPONSE, otFaultResponse)


        'Save the Over Current Limits
        'The current limit buffer value is set when the lost focus event is raise.
        UpdateBufferValue(Malibu.AOCP_THRESH_SEL, cboExtAOCP.SelectedIndex)
        EncodeLinear11Value(PMBusCommands.IOUT_OC_FAULT_LIMIT, nudExtDOCP.Value)

        Dim tempOCFaultShutdown As String
        tempOCFaultShutdown = Int2Bin(0, 8)

        If cboExtOCFaultResponse.SelectedIndex = 0 Then  '0 is value of shutdown
            tempOCFaultShutdown = strShutdown & tempOCFaultShutdown.Substring(5, 3)
        ElseIf cboExtOCFaultResponse.SelectedIndex = 1 Then
            tempOCFaultShutdown = strRetry & Int2Bin(cboExtOCFaultResponseRetry.SelectedIndex, 3) & Int2Bin(cboExtOCFaultResponseDelay.SelectedIndex, 3)
        End If
        Dim ocFaultResponseShutdown As Byte
        ocFaultResponseShutdown = Bin2Byte(tempOCFaultShutdown)
        EncodeLinear11Value(PMBusCommands.IOUT_OC_FAULT_RESPONSE, ocFaultResponseShutdown)

        'Save the SVID Data
        UpdateBufferValue(Malibu.SVID_LOCAL_ADDRESS, nudExtSvidAddress.Value)
        UpdateBufferValue(Malibu.SVID_ALLCALL_ACT, cboExtAllCallAddr.SelectedIndex)

        UpdateBufferValue(Malibu.SVID_ICC_MAX, nudExtIccMax.Value)
        UpdateBufferValue(Malibu.SVID_PWR_IN_MAX, nudExtPinMax.Value / 2)
        UpdateBufferValue(Malibu.SVID_TEMP_MAX, nudExtTempMax.Value - 64)
        UpdateBufferValue(Malibu.SVID_ALERT_DELAY, nudExtAlertDelay.Value)
        UpdateBufferValue(Malibu.SVID_SLEW_RATE_FAST, cboExtSlewRateFast.SelectedIndex)
        UpdateBufferValue(Malibu.SVID_SLEW_RATE_SLOW, cboExtSlewRateSlow.SelectedIndex)

        temp = 0
        If radExtVR13.Checked = True Then
            If vidStep = 0.01F Then
                temp = 4
            ElseIf vidStep = 0.005F Then
                temp = 7
            End If
            DeviceInDesign.VRMode = "VR13.0"
        ElseIf radExtVR14.Checked = True Then
            If vidStep = 0.01F Then
                temp = 10
            ElseIf vidStep = 0.005F Then
                temp = 9
            End If
            DeviceInDesign.VRMode = "VR14.0"
        End If

        If temp <> 0 Then
            UpdateBufferValue(Malibu.SVID_PROTOCOL_ID, temp)
        End If

    End Sub

    Private Sub btnSaveDeviceFile_Click(sender As Object, e As EventArgs) Handles btnSaveDeviceFile.Click
        Dim myFileDialog As New SaveFileDialog


        myFileDialog.DefaultExt = "xsf"
        myFileDialog.Filter = "XDP System File (*.xsf)|*.xsf|All files (*.*)|*.*"
        myFileDialog.FilterIndex = 1
        myFileDialog.OverwritePrompt = True
        myFileDialog.Title = "Save File"

        If myFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            MalibuSaveDeviceFile(myFileDialog.FileName, SelectedGroupIndex, SelectedDeviceIndex)
        End If

        myFileDialog.Dispose()
        myFileDialog = Nothing
    End Sub

    Private Sub MalibuSaveDeviceFile(fileName As String, groupIndex As Integer, deviceIndex As Integer)
        Dim i As Integer
        Dim j As Integer
        Dim scriptData(6000) As String
        Dim scriptCount As Integer = 0
        Dim scriptwriter As StreamWriter = Nothing

        Dim scriptCrc32 As String = ""
        Dim myReg As Microsoft.Win32.RegistryKey

        Dim tempCRC32 As String

        tempCRC32 = MalibuChecksum(SelectedGroupIndex, SelectedDeviceIndex)

        If Environment.Is64BitOperatingSystem Then
            myReg = (Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry64))
        Else
            myReg = (Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry32))
        End If


        Try
            Dim enUS As CultureInfo
            enUS = CultureInfo.CreateSpecificCulture("en-us")


            scriptwriter = New StreamWriter(fileName)

            scriptData(scriptCount) = "XDP System File Version : " & "3.0"
            scriptCount += 1
            scriptData(scriptCount) = "Culture : " + Thread.CurrentThread.CurrentCulture.Name + CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            scriptCount += 1
            scriptData(scriptCount) = "Created Date : " & Date.Now.ToString("G", enUS)
            scriptCount += 1
            scriptData(scriptCount) = "GUI Build : " & My.Application.Info.Version.Build.ToString
            scriptCount += 1
            scriptData(scriptCount) = "Created by : " & SystemInformation.UserName
            scriptCount += 1
            Using versionKey As Microsoft.Win32.RegistryKey = myReg.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion")
                scriptData(scriptCount) = "Company : " + versionKey.GetValue("RegisteredOrganization", "").ToString()
            End Using

            scriptCount += 1
            If Use8BitAddress Then
                scriptData(scriptCount) = "i2c Address Format : 8-Bit"
            Else
                scriptData(scriptCount) = "i2c Address Format : 7-Bit"
            End If

            scriptCount += 1

            scriptData(scriptCount) = "Number of Devices : 1"

            scriptCount += 1
            scriptData(scriptCount) = DeviceInDesign.PartNumber & " - "
            If Use8BitAddress Then
                scriptData(scriptCount) += "0x" & Hex(DeviceInDesign.i2cAddress * 2).PadLeft(2, "0") & " - "
            Else
                scriptData(scriptCount) += "0x" & Hex(DeviceInDesign.i2cAddress).PadLeft(2, "0") & " - "
            End If
            scriptData(scriptCount) += "0x" & tempCRC32

            scriptCount += 1
            scriptData(scriptCount) = "//***************************"
            scriptCount += 1
            scriptData(scriptCount) = "//Group " & 0 & " : " & Board.Group(groupIndex).GroupName
            scriptCount += 1
            scriptData(scriptCount) = "//Device " & 0 & " : " & DeviceInDesign.DeviceText
            scriptCount += 1
            scriptData(scriptCount) = "//***************************"
            scriptCount += 1

            scriptData(scriptCount) = "Part Number : " & DeviceInDesign.PartNumber
            scriptCount += 1
            If Use8BitAddress Then
                scriptData(scriptCount) = "i2c Address : 0x" & Hex(DeviceInDesign.i2cAddress * 2).PadLeft(2, "0")
            Else
                scriptData(scriptCount) = "i2c Address : 0x" & Hex(DeviceInDesign.i2cAddress).PadLeft(2, "0")
            End If
            scriptCount += 1
            scriptData(scriptCount) = "Checksum : 0x" & tempCRC32

            scriptCount += 1
            scriptData(scriptCount) = "[User Properties]"
            scriptCount += 1
            For i = 0 To MalibuUserProperties.Length - 1
                scriptData(scriptCount) = MalibuUserProperties(i) + " = " + DeviceInDesign(MalibuUserProperties(i)).ToString
                scriptCount += 1
            Next
            scriptData(scriptCount) = "[End User Properties]"

            scriptCount += 1
            scriptData(scriptCount) = "[Config Data] " + DeviceInDesign.PartNumber
            If Use8BitAddress Then
                scriptData(scriptCount) = scriptData(scriptCount) + " - " & "0x" & Hex(DeviceInDesign.i2cAddress * 2).PadLeft(2, "0")
            Else
                scriptData(scriptCount) = scriptData(scriptCount) + " - " & "0x" & Hex(DeviceInDesign.i2cAddress).PadLeft(2, "0")
            End If

            scriptCount += 1
            For i = 0 To 63

                scriptData(scriptCount) = Hex(i * 16).PadLeft(4, "0") & " "
                For j = 0 To 14

                    scriptData(scriptCount) += DeviceInDesign.Buffer(i * 16 + j) & " "
                Next
                scriptData(scriptCount) += DeviceInDesign.Buffer(i * 16 + j)
                scriptCount += 1
            Next
            scriptData(scriptCount) = "[End Config Data]"
            scriptCount += 1
            scriptData(scriptCount) = "[End]"
            scriptCount += 1
            scriptwriter.WriteLine("//*********************************")
            scriptwriter.WriteLine("// Add comments here.")
            scriptwriter.WriteLine("// Do not edit any line below CRC32")
            scriptwriter.WriteLine("//*********************************")

            scriptCrc32 = Hex(CalculateCRC32(scriptData, scriptCount)).PadLeft(8, "0")
            scriptwriter.WriteLine("CRC32 : 0x" & scriptCrc32)

            For i = 0 To scriptCount - 1
                scriptwriter.WriteLine(scriptData(i))
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            If scriptwriter IsNot Nothing Then
                scriptwriter.Close()
            End If
            myReg.Close()
        End Try
    End Sub

    Private Function GetBufferValue(register As MalibuModule.MalibuRegisterClass) As Integer
        Dim tempAddress As Integer

        ' Get the register address that corresponds to even address byte.
        tempAddress = register.Address - (register.Address Mod 2)

        ' Combine the odd and even address byte, get the sub string as specified by the Start (counted from bit 0) and Length parameters, and
        ' convert that sub string to its integer equivalent.
        GetBufferValue = Bin2Int((Hex2Bin(DeviceInDesign.Buffer(tempAddress + 1), -1) & Hex2Bin(DeviceInDesign.Buffer(tempAddress), -1)).Substring(16 - (register.Start + register.Length), register.Length), False)
    End Function

    Private Sub UpdateBufferValue(register As MalibuModule.MalibuRegisterClass, registerValue As Integer)
        Dim tempAddress As Integer
        Dim tempString As String

        ' Get the register address that corresponds to even address byte.
        tempAddress = register.Address - (register.Address Mod 2)
        tempString = Hex2Bin(DeviceInDesign.Buffer(tempAddress + 1), -1) & Hex2Bin(DeviceInDesign.Buffer(tempAddress), -1)

        If registerValue > (2 ^ register.Length) - 1 Then
            ' Protect against any manipulation of the index that would result in out-of-range value for a register.
            registerValue = (2 ^ register.Length) - 1
        End If
        ' Replace the applicable sub-string with the new value of the specified register, then break the new string into two 8-bit values.
        ' Convert each of them to its hexadecimal equivalent and save in the buffer.
        tempString = tempString.Substring(0, 16 - (register.Start + register.Length)) & Int2Bin(registerValue, register.Length) & tempString.Substring(16 - register.Start)
        DeviceInDesign.Buffer(tempAddress) = Bin2Hex(tempString.Substring(8, 8))
        DeviceInDesign.Buffer(tempAddress + 1) = Bin2Hex(tempString.Substring(0, 8))
    End Sub

    Private Function DecodeLinear11Value(pmbusCommand As Integer) As Single
        Dim exponent As String
        Dim lsb As Byte
        Dim mantissa As String
        Dim mantissaValue As Single
        Dim exponentValue As Single
        Dim index As Integer

        ' Linear values may span two bytes. By convention, the low byte comes first.
        index = 512 + pmbusCommand * 2
        lsb = CByte("&H" & DeviceInDesign.Buffer(index))

        Dim tempString As String = (Byte2Bin(CByte("&H" & DeviceInDesign.Buffer(index + 1))) & Byte2Bin(lsb))
        mantissa = tempString.Substring(5)
        exponent = tempString.Substring(0, 5)

        mantissaValue = Bin2Int(mantissa, False)
        exponentValue = Sbin2Sng(exponent)

        Return mantissaValue * (2 ^ exponentValue)
    End Function

    Private Function DecodeLinear16Value(pmbusCommand As Integer) As Single
        Dim lsb As Byte
        Dim index As Integer

        ' Linear values may span two bytes. By convention, the low byte comes first.
        index = 512 + pmbusCommand * 2
        lsb = CByte("&H" & DeviceInDesign.Buffer(index))
        Return Bin2Int(Byte2Bin(CByte("&H" & DeviceInDesign.Buffer(index + 1))) & Byte2Bin(lsb), False) * (2 ^ voutMode)
    End Function

    Private Sub EncodeLinear11Value(pmbusCommand As Integer, Optional value As Single = 0)
        Dim mantissaValue As Single
        Dim exponentValue As Single
        Dim lsb As Byte
        Dim msb As Byte
        Dim index As Integer

        ' Linear values may span two bytes. By convention, the low byte comes first.
        index = 512 + pmbusCommand * 2

        'Select mode based on command type, PMBUS specification defines different operations for each command
        Select Case pmbusCommand
            'Exponent set is calculated to fit the value amount different value length
            Case PMBusCommands.FREQUENCY_SWITCH
                'this section of code fixes a bug that occurs when the value is > 1023
                If value > 1023 Then
                    msb = 8 + value \ 512
                    lsb = ((value / 2) Mod 256)
                Else
                    msb = value \ 256
                    lsb = value Mod 256
                End If

            Case 41

                exponentValue = -3
                mantissaValue = Math.Round(value / (2 ^ exponentValue))

                'Low Byte of mantissa is 8 bits
                lsb = (mantissaValue Mod 256)

                'High Byte of mantissa is 3 bits - thus divided by 256
                msb = Bin2Byte(Sng2Bin(exponentValue, 5) & "000") + (mantissaValue \ 256)

            Case PMBusCommands.TIME_ON_RISE

                exponentValue = -1
                'Already in correct form for linear11
                'High Byte of mantissa is 3 bits - thus divided by 256
                msb = Bin2Byte(Sng2Bin(exponentValue, 5) & "000") + (value \ 256)
                'Low Byte of mantissa is 8 bits
                lsb = value Mod 256

            Case PMBusCommands.RATE

                exponentValue = -3
                mantissaValue = value / 2 ^ exponentValue

                lsb = mantissaValue Mod 256

                msb = Bin2Byte(Sng2Bin(exponentValue, 5) & "000") + (mantissaValue \ 256)

            Case PMBusCommands.IOUT_OC_FAULT_LIMIT

                exponentValue = -4
                mantissaValue = Math.Round(value / 2 ^ exponentValue)
                'Low Byte of mantissa is 8 bits
                lsb = mantissaValue Mod 256
                'High Byte of mantissa is 3 bits - thus divided by 256
                msb = Bin2Byte(Sng2Bin(exponentValue, 5) & "000") + (mantissaValue \ 256)

            Case 85

                exponentValue = -2
                mantissaValue = Math.Round(value / 2 ^ exponentValue)
                'Low Byte of mantissa is 8 bits
                lsb = mantissaValue Mod 256
                'High Byte of mantissa is 3 bits - thus divided by 256
                msb = Bin2Byte(Sng2Bin(exponentValue, 5) & "000") + (mantissaValue \ 256)

            Case PMBusCommands.OT_FAULT, PMBusCommands.OT_WARN

                exponentValue = 0
                mantissaValue = Math.Round(value / 2 ^ exponentValue)
                'Low Byte of mantissa is 8 bits
                lsb = mantissaValue Mod 256
                'High Byte of mantissa is 3 bits - thus divided by 256
                msb = Bin2Byte(Sng2Bin(exponentValue, 5) & "000") + (mantissaValue \ 256)

            Case PMBusCommands.ON_OFF_CONFIG, PMBusCommands.OPERATION, PMBusCommands.FAULT_RESPONSE_OV_FAULT, PMBusCommands.FAULT_RESPONSE_UV_FAULT, PMBusCommands.IOUT_OC_FAULT_RESPONSE, PMBusCommands.OT_FAULT_RESPONSE

                'Byte commands carry the value in the low byte only
                msb = 0
                lsb = value

        End Select
        ' The low byte occupies the lower index.
        'Flips the Hex value so bytes are in the correct order, then pads with 0s
        DeviceInDesign.Buffer(index + 1) = Hex(msb).PadLeft(2, "0")
        DeviceInDesign.Buffer(index) = Hex(lsb).PadLeft(2, "0")
    End Sub

    Private Sub EncodeLinear16Value(pmbusCommand As Integer, value As Single)
        Dim lsb As Byte
        Dim msb As Byte
        Dim index As Integer
        Dim mantissaValue As Single

        ' Linear values may span two bytes. By convention, the low byte comes first.
        index = 512 + pmbusCommand * 2
        mantissaValue = value / (2 ^ voutMode)
        msb = mantissaValue \ 256
        lsb = mantissaValue Mod 256
        DeviceInDesign.Buffer(index + 1) = Hex(msb).PadLeft(2, "0")
        DeviceInDesign.Buffer(index) = Hex(lsb).PadLeft(2, "0")

    End Sub

End Class
