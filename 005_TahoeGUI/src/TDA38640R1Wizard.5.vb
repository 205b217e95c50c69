Imports System.IO
Imports Microsoft.Win32
Imports TahoeGUI.UtilityModule
Imports TahoeGUI.MalibuModule
Imports TahoeGUI.MalibuR1RegisterModule


Partial Public Class TDA38640R1Wizard
    Inherits System.Windows.Forms.Form


    Private Sub btnAdvanceOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettingOptions.Click
        btnWriteToDevice.Text = "Next"

        Select Case btnSettingOptions.Text

            Case "Extended Settings"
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

            Case "Back"
                Select Case currentSettings
                    Case 0
                        btnSettingOptions.Text = "Extended Settings"
                        btnSettingOptions.Visible = True
                        tabDesignWizard.SelectedIndex = 0
                        btnSaveDeviceFile.Visible = False
                    Case 1
                        btnSettingOptions.Text = "Basic Settings"
                        btnSettingOptions.Visible = True
                        tabDesignWizard.SelectedIndex = 1
                        btnSaveDeviceFile.Visible = False
                End Select
                Me.Size = originalFormSize
                sptDesignWizard.Size = originalSplitterSize
                sptDesignWizard.SplitterDistance = originalSplitDistance
                tabDesignWizard.Size = originalTabSize

        End Select

    End Sub

    Private Sub SaveBasicSettings()
        DeviceInDesign.DeviceText = txtDeviceName.Text
        DeviceInDesign.LoopNumber(0).LoopText = txtRailName.Text
        DeviceInDesign.LoopNumber(0).nudVin = nudVin.Value

        'ICC MAX
        Select Case DeviceInDesign.DeviceMode
            Case "SVID"
                UpdateBufferValue(MalibuR1.SVID_ICC_MAX, nudIccMax.Value)
            Case "PMBus"
                EncodeLinear11Value(70, nudIccMax.Value)
        End Select

        'AOCP
        UpdateBufferValue(MalibuR1.AOCP_THRESH_SEL, cboAOCP.SelectedIndex)

        'Loop Compensation Filter Zero
        UpdateBufferValue(MalibuR1.LOOP_COMPENSATION_FILTER_ZERO_0, cboZeroSettings.SelectedIndex)

        ' I2c Address
        UpdateBufferValue(MalibuR1.I2C_DEVICE_ADDR, nudI2cAddress.Value)
        UpdateBufferValue(MalibuR1.I2C_DISABLE_ADDR_OFFSET, Bln2Int(Not chkAddressOffset.Checked))
        If chkAddressOffset.Checked Then
            DeviceInDesign.I2CAddressOffset = Hex2Int(txtAddrOffset.Text)
        Else
            DeviceInDesign.I2CAddressOffset = 0
        End If
        DeviceInDesign.i2cAddress = CInt("&H" & lblActualI2CAddr.Text)

        'SVID Address
        UpdateBufferValue(MalibuR1.SVID_LOCAL_ADDRESS, nudSvidAddress.Value)
        UpdateBufferValue(MalibuR1.SVID_ALLCALL_ACT, cboAllCallAddr.SelectedIndex)

        ' VID protocol
        Dim VRxxValue As Integer = 0
        If radVR13.Checked = True Then
            If vidStep = 0.01F Then
                VRxxValue = 4
            ElseIf vidStep = 0.005F Then
                VRxxValue = 7
            End If
        ElseIf radVR14.Checked = True Then
            If vidStep = 0.01F Then
                VRxxValue = 10
            ElseIf vidStep = 0.005F Then
                VRxxValue = 9
            End If
        End If

        If VRxxValue <> 0 Then
            'Compute SVID_PROTOCOL_ID value
            UpdateBufferValue(MalibuR1.SVID_PROTOCOL_ID, VRxxValue)
        End If

        ' Voltage boot
        Dim VR_SEL As Integer = 0
        If nudVboot.Value = 0 Then
            VR_SEL = &HFE
        Else
            VR_SEL = (nudVboot.Value / vidStep) - 49
        End If
        UpdateBufferValue(MalibuR1.SVID_VBOOT, VR_SEL)

        'UVP/OVP
        UpdateBufferValue(MalibuR1.RELATIVE_OVP_THRESH, cboROVP.SelectedIndex)
        UpdateBufferValue(MalibuR1.FIXED_OVP_THRESH, cboFOVP.SelectedIndex)

        'Switching Frequency
        EncodeLinear11Value(51, CInt(cboFsw.SelectedItem))
        DeviceInDesign.LoopNumber(0).SwitchFrequency = CSng(cboFsw.SelectedItem)

        'FCCM
        If radFCCM.Checked = True Then
            UpdateBufferValue(MalibuR1.FCCM_MODE, 1)
        Else
            UpdateBufferValue(MalibuR1.FCCM_MODE, 0)
        End If


    End Sub

    Private Sub SaveExtendedSettings()
        'I2C address
        UpdateBufferValue(MalibuR1.I2C_DEVICE_ADDR, nudExtI2CAddress.Value)
        UpdateBufferValue(MalibuR1.I2C_DISABLE_ADDR_OFFSET, Bln2Int(Not chkExtUseExtAddressOffset.Checked))
        If chkExtUseExtAddressOffset.Checked Then
            DeviceInDesign.I2CAddressOffset = Hex2Int(txtExtAddrOffset.Text)
            DeviceInDesign.PMBusAddressOffset = Hex2Int(txtExtAddrOffset.Text)
        Else
            DeviceInDesign.I2CAddressOffset = 0
            DeviceInDesign.PMBusAddressOffset = 0
        End If
        DeviceInDesign.i2cAddress = CInt("&H" & lblExtActualI2CAddr.Text)

        'Tone Rise
        EncodeLinear11Value(97, nudExtTonRise.Value / 0.5)

        'Switching Frequency
        EncodeLinear11Value(51, CSng(cboExtFsw.SelectedItem.ToString))
        DeviceInDesign.LoopNumber(0).SwitchFrequency = CSng(cboExtFsw.SelectedItem.ToString)

        'On_Off_Config
        Dim ConfigValue As Byte
        'Load StartupCondition and ENPinBehavior into mem through ConfigValue
        Select Case cboExtStartupCondition.SelectedIndex
            Case 0
                ' 00 - Controlled by EN only
                ConfigValue = 2
            Case 1
                ' 01 - Controlled by EN only
                ConfigValue = 26
            Case 2
                ' 10 - Controlled by EN and PMBus
                If cboExtENPinBehavior.SelectedIndex = 0 Then
                    ConfigValue = 22
                Else
                    ConfigValue = 23
                End If
            Case 3
                ' 11 - Controlled by PMBus only
                If cboExtENPinBehavior.SelectedIndex = 0 Then
                    ConfigValue = 30
                Else
                    ConfigValue = 31
                End If
        End Select
        EncodeLinear11Value(2, ConfigValue)

        'Operation
        Dim OperationValue As Byte
        Select Case cboExtOperation.SelectedIndex
            Case Is = 0
                '00xx xxxx - Immediate Off
                OperationValue = &H0
            Case Is = 1
                '01xx xxxx - Soft Off
                OperationValue = &H40
            Case Is = 2
                '10xx xxxx (94)- ON With Margin low
                OperationValue = &H80
            Case Is = 3
                '1001 0100 - On with "Slow Triangle" low
                OperationValue = &H94
            Case Is = 4
                '1001 1000 - On VID-25mV on all rails
                OperationValue = &H98
            Case Is = 5
                OperationValue = &HA4
            Case Is = 6
                '1010 1000 - On VID+25mV on all rails
                OperationValue = &HA8
        End Select
        EncodeLinear11Value(1, OperationValue)

        ' Voltage boot
        Dim VR_SEL As Integer = 0
        If nudVboot.Value <> 0 Then
            VR_SEL = (nudVboot.Value / vidStep) - 49
        End If

        'Voltage Commands
        EncodeLinear16Value(36, nudExtVoutMax.Value)
        EncodeLinear16Value(37, nudExtMarginHigh.Value)
        EncodeLinear16Value(38, nudExtMarginLow.Value)
        EncodeLinear11Value(39, nudExtTransitionRate.Value)

        'VOUT_OV_Fault_Response
        Dim strBinLoad As String
        strBinLoad = Int2Bin(0, 8)
        If cboExtOVFaultResponse.SelectedIndex = 0 Then
            'set register value to XXXXXXXX
            'etc done already
        ElseIf cboExtOVFaultResponse.SelectedIndex = 1 Then
            'Set register value to 01XXXXXX
            strBinLoad = strShutdown & strBinLoad.Substring(5, 3)
        ElseIf cboExtOVFaultResponse.SelectedIndex = 2 Then
            'set register value to 10[3bits Retry][3bits_Delay] see labels for bit descriptions and defaults
            strBinLoad = strRetry & Int2Bin(cboExtOVFaultResponseRetry.SelectedIndex, 3) & Int2Bin(cboExtOVFaultResponseDelay.SelectedIndex, 3)
        End If
        EncodeLinear11Value(65, Bin2Byte(strBinLoad))

        'VOUT_UV_Fault_Response
        strBinLoad = Int2Bin(0, 8)
        If cboExtUVFaultResponse.SelectedIndex = 0 Then
            'set register value to XXXXXXXX
            'etc done already
        ElseIf cboExtUVFaultResponse.SelectedIndex = 1 Then
            'Set register value to 01XXXXXX
            strBinLoad = strShutdown & strBinLoad.Substring(5, 3)
        ElseIf cboExtUVFaultResponse.SelectedIndex = 2 Then
            'set register value to 10[3bits Retry][3bits_Delay] see labels for bit descriptions and defaults
            strBinLoad = strRetry & Int2Bin(cboExtUVFaultResponseRetry.SelectedIndex, 3) & Int2Bin(cboExtUVFaultResponseDelay.SelectedIndex, 3)
        End If
        EncodeLinear11Value(69, Bin2Byte(strBinLoad))

        'Temperature
        EncodeLinear11Value(81, nudExtOTWarnLimit.Value)
        EncodeLinear11Value(79, nudExtOTFaultLimit.Value)

        'Over Temperature Fault Response
        Dim OT_Value As Byte
        Select Case cboExtOTFaultResponse.SelectedIndex
            Case 0
                'Ignore (00) by default
                OT_Value = 0
            Case 1
                'Shutdown immediately (10) 
                OT_Value = &H80
            Case 2
                'Shutdown under minimal configuration for autosave(11)
                OT_Value = &HC0
        End Select
        EncodeLinear11Value(80, OT_Value)

        'AOCP
        UpdateBufferValue(MalibuR1.AOCP_THRESH_SEL, cboExtAOCP.SelectedIndex)

        'DOCP
        EncodeLinear11Value(70, nudExtDOCP.Value)

        'Over Current Response
        strBinLoad = Int2Bin(0, 8)
        If cboExtOCFaultResponse.SelectedIndex = 0 Then
            'set register value to 11 xxx xxx
            strBinLoad = strShutdown & strBinLoad.Substring(5, 3)
        ElseIf cboExtOCFaultResponse.SelectedIndex = 1 Then
            'set register value to 10 [3 bits Retry]...[3 bits Delay]xxx
            strBinLoad = strRetry & Int2Bin(cboExtOCFaultResponseRetry.SelectedIndex, 3) & Int2Bin(cboExtOCFaultResponseDelay.SelectedIndex, 3)
        End If
        EncodeLinear11Value(71, Bin2Byte(strBinLoad))

        'SVID local address
        UpdateBufferValue(MalibuR1.SVID_LOCAL_ADDRESS, nudExtSvidAddress.Value)

        'SVID all call activation
        UpdateBufferValue(MalibuR1.SVID_ALLCALL_ACT, cboExtAllCallAddr.SelectedIndex)

        'SVID ICC Max
        UpdateBufferValue(MalibuR1.SVID_ICC_MAX, nudExtIccMax.Value)

        'SVID Pin Max
        UpdateBufferValue(MalibuR1.SVID_PWR_IN_MAX, nudExtPinMax.Value / 2)

        'SVID Temperature Max
        UpdateBufferValue(MalibuR1.SVID_TEMP_MAX, nudExtTempMax.Value - 64)

        'SVID Alert Delay
        UpdateBufferValue(MalibuR1.SVID_ALERT_DELAY, nudExtAlertDelay.Value)

        'SVID Slew Rate
        UpdateBufferValue(MalibuR1.SVID_SLEW_RATE_FAST, cboExtSlewRateFast.SelectedIndex)
        UpdateBufferValue(MalibuR1.SVID_SLEW_RATE_SLOW, cboExtSlewRateSlow.SelectedIndex)

        ' VID protocol
        Dim VRxxValue As Integer = 0
        If radExtVR13.Checked = True Then
            If vidStep = 0.01F Then
                VRxxValue = 4
            ElseIf vidStep = 0.005F Then
                VRxxValue = 7
            End If
            DeviceInDesign.VRMode = "VR13.0"
        ElseIf radExtVR14.Checked = True Then
            If vidStep = 0.01F Then
                VRxxValue = 10
            ElseIf vidStep = 0.005F Then
                VRxxValue = 9
            End If
            DeviceInDesign.VRMode = "VR14.0"
        End If

        If VRxxValue <> 0 Then
            UpdateBufferValue(MalibuR1.SVID_PROTOCOL_ID, VRxxValue)
        End If

    End Sub

    Private Sub btnSaveDeviceFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveDeviceFile.Click
        ' *******************************************************
        ' This method saves the design file to system path value
        ' *******************************************************
        Dim SaveFileDialog As New SaveFileDialog()
        SaveFileDialog.DefaultExt = "xsf"
        SaveFileDialog.Filter = "XDP System File (*.xsf)|*.xsf|All files (*.*)|*.*"
        SaveFileDialog.FilterIndex = 1
        SaveFileDialog.OverwritePrompt = True
        SaveFileDialog.Title = "Save File"
        If SaveFileDialog.ShowDialog() = DialogResult.OK Then
            MalibuSaveDeviceFile(SaveFileDialog.FileName, SelectedGroupIndex, SelectedDeviceIndex)
        End If
        SaveFileDialog.Dispose()
        SaveFileDialog = Nothing
    End Sub

    Private Sub MalibuSaveDeviceFile(ByVal fileName As String, ByVal groupIndex As Integer, ByVal deviceIndex As Integer)
        Dim i, j As Integer
        Dim PacketLines(6000) As String
        Dim iCounter As Integer = 0
        Dim SW As StreamWriter = Nothing
        Dim strCRC32 As String = ""


        ' *******************************************************
        ' * Template Dump File                                  *
        ' *                                                     *
        ' *******************************************************

        ' * GUI Version Header
        Dim K400Reg As RegistryKey
        Dim strChecksum As String = MalibuChecksum(groupIndex, deviceIndex)

        If Environment.Is64BitOperatingSystem = True Then
            K400Reg = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry64)
        Else
            K400Reg = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry32)
        End If

        Try
            Dim enUS As System.Globalization.CultureInfo
            enUS = System.Globalization.CultureInfo.CreateSpecificCulture("en-us")

            SW = New StreamWriter(fileName)

            ' * GUI Version Header
            PacketLines(iCounter) = "XDP System File Version : 3.0"
            iCounter += 1
            PacketLines(iCounter) = "Culture : " & System.Threading.Thread.CurrentThread.CurrentCulture.Name & System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            iCounter += 1
            PacketLines(iCounter) = "Created Date : " & Date.Now.ToString("G", enUS)
            iCounter += 1
            PacketLines(iCounter) = "GUI Build : " & My.Application.Info.Version.Build.ToString
            iCounter += 1
            PacketLines(iCounter) = "Created by : " & SystemInformation.UserName
            iCounter += 1
            Using NTKey As RegistryKey = K400Reg.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion")
                PacketLines(iCounter) = "Company : " & CStr(NTKey.GetValue("RegisteredOrganization", "").ToString)
            End Using
            iCounter += 1
            If Use8BitAddress Then
                PacketLines(iCounter) = "i2c Address Format : 8-Bit"
            Else
                PacketLines(iCounter) = "i2c Address Format : 7-Bit"
            End If
            iCounter += 1

            ' * Dump File Header
            PacketLines(iCounter) = "Number of Devices : 1"
            iCounter += 1
            PacketLines(iCounter) = DeviceInDesign.PartNumber & " - "
            If Use8BitAddress Then
                PacketLines(iCounter) &= "0x" & Hex(DeviceInDesign.i2cAddress * 2).PadLeft(2, "0"c) & " - "
            Else
                PacketLines(iCounter) &= "0x" & Hex(DeviceInDesign.i2cAddress).PadLeft(2, "0"c) & " - "
            End If
            PacketLines(iCounter) &= "0x" & strChecksum
            iCounter += 1
            PacketLines(iCounter) = "//***************************"
            iCounter += 1
            PacketLines(iCounter) = "//Group 0 : " & Board.Group(groupIndex).GroupName
            iCounter += 1
            PacketLines(iCounter) = "//Device 0 : " & DeviceInDesign.DeviceText
            iCounter += 1
            PacketLines(iCounter) = "//***************************"
            iCounter += 1
            PacketLines(iCounter) = "Part Number : " & DeviceInDesign.PartNumber
            iCounter += 1
            If Use8BitAddress Then
                PacketLines(iCounter) = "i2c Address : 0x" & Hex(DeviceInDesign.i2cAddress * 2).PadLeft(2, "0"c)
            Else
                PacketLines(iCounter) = "i2c Address : 0x" & Hex(DeviceInDesign.i2cAddress).PadLeft(2, "0"c)
            End If
            iCounter += 1
            PacketLines(iCounter) = "Checksum : 0x" & strChecksum
            iCounter += 1

            'User Properties
            PacketLines(iCounter) = "[User Properties]"
            iCounter += 1
            For i = 0 To MalibuUserProperties.Length - 1
                PacketLines(iCounter) = MalibuUserProperties(i) & " = " & DeviceInDesign(MalibuUserProperties(i)).ToString
                iCounter += 1
            Next
            PacketLines(iCounter) = "[End User Properties]"
            iCounter += 1

            PacketLines(iCounter) = "[Config Data] " & DeviceInDesign.PartNumber
            If Use8BitAddress Then
                PacketLines(iCounter) &= " - 0x" & Hex(DeviceInDesign.i2cAddress * 2).PadLeft(2, "0"c)
            Else
                PacketLines(iCounter) &= " - 0x" & Hex(DeviceInDesign.i2cAddress).PadLeft(2, "0"c)
            End If
            iCounter += 1

            For i = 0 To 63
                PacketLines(iCounter) = Hex(i * 16).PadLeft(4, "0"c) & " "
                For j = 0 To 14
                    PacketLines(iCounter) &= DeviceInDesign.Buffer(i * 16 + j) & " "
                Next
                PacketLines(iCounter) &= DeviceInDesign.Buffer(i * 16 + j)
                iCounter += 1
            Next
            PacketLines(iCounter) = "[End Config Data]"
            iCounter += 1
            PacketLines(iCounter) = "[End]"
            iCounter += 1
            SW.WriteLine("//*********************************")
            SW.WriteLine("// Add comments here.")
            SW.WriteLine("// Do not edit any line below CRC32")
            SW.WriteLine("//*********************************")
            strCRC32 = Hex(CalculateCRC32(PacketLines, iCounter)).PadLeft(8, "0"c)
            SW.WriteLine("CRC32 : 0x" & strCRC32)

            For i = 0 To iCounter - 1
                SW.WriteLine(PacketLines(i))
            Next

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            If SW IsNot Nothing Then
                SW.Close()
            End If
            K400Reg.Close()
        End Try
    End Sub

#Region " Malibu settings "

    Private Overloads Function GetBufferValue(ByVal register As MalibuRegisterClass) As Integer
        Dim AlignedAddress = register.Address - (register.Address Mod 2)
        Dim binValue As String = Hex2Bin(DeviceInDesign.Buffer(AlignedAddress + 1)) & Hex2Bin(DeviceInDesign.Buffer(AlignedAddress))
        Dim valueString As String = binValue.Substring(16 - (register.Start + register.Length), register.Length)
        Return Bin2Int(valueString)
    End Function

    Private Overloads Sub UpdateBufferValue(ByVal register As MalibuRegisterClass, ByVal registerValue As Integer)
        Dim AlignedAddress = register.Address - (register.Address Mod 2)
        Dim binValue As String = Hex2Bin(DeviceInDesign.Buffer(AlignedAddress + 1)) & Hex2Bin(DeviceInDesign.Buffer(AlignedAddress))

        ' check to make sure the value is not larger than the value of the # of bits to hold it
        If registerValue > 2 ^ register.Length - 1 Then
            registerValue = 2 ^ register.Length - 1
        End If

        binValue = binValue.Substring(0, 16 - (register.Start + register.Length)) & Int2Bin(registerValue, register.Length) & binValue.Substring(16 - register.Start)
        DeviceInDesign.Buffer(AlignedAddress) = Bin2Hex(binValue.Substring(8, 8))
        DeviceInDesign.Buffer(AlignedAddress + 1) = Bin2Hex(binValue.Substring(0, 8))
    End Sub

    Private Function DecodeLinear11Value(ByVal pmbusCommand As Integer) As Single
        ' The expression to transform the linear format data to a real-world value: (Y * 2 ^ N).
        ' N is a 5 bit signed value for the exponent.
        ' Y is a 11 bit signed value for the mantissa.
        Dim AlignedAddress As Integer = 512 + (pmbusCommand * 2)
        Dim vPmbusData As Byte = "&H" & DeviceInDesign.Buffer(AlignedAddress)
        Dim binValue As String = Byte2Bin(CByte("&H" & DeviceInDesign.Buffer(AlignedAddress + 1))) & Byte2Bin(vPmbusData)
        Dim mantissa As String = binValue.Substring(5)
        Dim vExponent As String = binValue.Substring(0, 5)

        'Mantissa:  2's complement of value after truncating signed bit
        Dim yVal As Single = Bin2Int(mantissa)
        'Exponent:  2's complement of value after truncating signed bit
        Dim nVal As Single = Sbin2Sng(vExponent)

        DecodeLinear11Value = CSng(yVal * 2 ^ nVal)

    End Function  'DecodeLinear11Value

    Private Function DecodeLinear16Value(ByVal pmbusCommand As Integer) As Single
        ' The expression to transform the linear format data to a real-world value: (Y * 2 ^ N).
        ' N is a 5 bit signed value for the exponent.
        ' Y is a 16 bit signed value for the mantissa.
        Dim AlignedAddress As Integer = 512 + (pmbusCommand * 2)
        Dim vPmbusData As Byte = "&H" & DeviceInDesign.Buffer(AlignedAddress)
        ' Shift PMBus data before LoByte and expand to accomodate 16bits
        Dim binValue As String = Byte2Bin(CByte("&H" & DeviceInDesign.Buffer(AlignedAddress + 1))) & Byte2Bin(vPmbusData)
        Dim mantissa As Integer = Bin2Int(binValue)

        'Mantissa:  2's complement of value after truncating signed bit
        Dim yVal As Single = mantissa
        'Exponent:  2's complement of value after truncating signed bit
        Dim nVal As Single = voutMode

        DecodeLinear16Value = CSng(yVal * 2 ^ nVal)

    End Function  'DecodeLinear16Value


    Private Overloads Sub EncodeLinear11Value(ByVal pmbusCommand As Integer, Optional ByVal value As Single = 0)
        Dim AlignedAddress As Integer = 512 + (pmbusCommand * 2)
        Dim toByte, fromByte As Byte, N, Y As Single
        Select Case pmbusCommand
            Case 1, 2, 65, 69, 71, 80
                'Byte commands carry the value in the low byte only
                toByte = value
            Case 51
                If value > 1023 Then
                    fromByte = 8 + (CInt(value) \ 2 ^ 9)
                    toByte = (value / 2) Mod 256
                Else
                    fromByte = CInt(value) \ 2 ^ 8
                    toByte = value Mod 256
                End If
            Case 41
                N = -3
                Y = CInt(value / 2 ^ N)
                toByte = Y Mod 256
                fromByte = Bin2Byte((Sng2Bin(N, 5)) & "000") + CInt(Y) \ 2 ^ 8
            Case 97
                N = -1
                fromByte = Bin2Byte((Sng2Bin(N, 5)) & "000") + CInt(value) \ 2 ^ 8
                toByte = value Mod 256
            Case 39
                'Transition rate
                N = -3
                Y = value / 2 ^ N
                fromByte = Bin2Byte((Sng2Bin(N, 5)) & "000") + CInt(Y) \ 2 ^ 8
                toByte = Y Mod 256
            Case 70
                'IOUT_OC_FAULT
                N = -4
                Y = CInt(value / 2 ^ N)
                toByte = Y Mod 256
                fromByte = Bin2Byte((Sng2Bin(N, 5)) & "000") + CInt(Y) \ 2 ^ 8

            Case 85
                'temp_ot_fault
                N = -2
                Y = CInt(value / 2 ^ N)
                toByte = Y Mod 256
                fromByte = Bin2Byte((Sng2Bin(N, 5)) & "000") + CInt(Y) \ 2 ^ 8
            Case 79, 81
                'TEMP_OT_WARN_LIMIT and UT
                Dim XVal As Single
                'temp_ot_warn
                N = 0
                XVal = CInt(value / 2 ^ N)
                toByte = XVal Mod 256
                fromByte = Bin2Byte((Sng2Bin(N, 5)) & "000") + CInt(XVal) \ 2 ^ 8
        End Select
        DeviceInDesign.Buffer(AlignedAddress + 1) = Hex(fromByte).PadLeft(2, "0"c)
        DeviceInDesign.Buffer(AlignedAddress) = Hex(toByte).PadLeft(2, "0"c)
    End Sub  'EncodeLinear11Value


    Private Sub EncodeLinear16Value(ByVal pmbusCommand As Integer, ByVal value As Single)
        Dim AlignedAddress As Integer = 512 + (pmbusCommand * 2)
        'The datasheet show only one sub. from Iout
        Dim Z As Single = value / 2 ^ voutMode
        Dim toByte, fromByte As Byte
        fromByte = CInt(Z) \ 2 ^ 8
        toByte = Z Mod 256
        DeviceInDesign.Buffer(AlignedAddress + 1) = Hex(fromByte).PadLeft(2, "0"c)
        DeviceInDesign.Buffer(AlignedAddress) = Hex(toByte).PadLeft(2, "0"c)
    End Sub

#End Region

End Class
