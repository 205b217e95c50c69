Imports System.IO

Partial Public Class TDA38740R2Wizard
    Inherits System.Windows.Forms.Form

#Region "General Functions"

    Private Sub btnAdvanceOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettingOptions.Click

        btnWriteToDevice.Text = "Next"

        Select Case btnSettingOptions.Text
            Case "Extended Settings"

                SaveBasicSettings()

                RestoreExtendedSettings()

                btnSettingOptions.Text = "Basic Settings"

                tabDesignWizard.SelectedIndex = 1

            Case "Basic Settings"

                Dim diaRes As MsgBoxResult = MsgBox("Extended Settings will be lost. Continue?", MsgBoxStyle.OkCancel)

                If (diaRes <> MsgBoxResult.Ok) Then Exit Sub

                RestoreBasicSettings()

                btnSettingOptions.Text = "Extended Settings"

                tabDesignWizard.SelectedIndex = 0

            Case "Back"

                Select Case (currentSettings)
                    Case VR13ImvpSettings.Basic
                        btnSettingOptions.Text = "Extended Settings"
                        RestoreBasicSettings()

                        btnSettingOptions.Visible = True

                        tabDesignWizard.SelectedIndex = 0
                        btnSaveDeviceFile.Visible = False
                    Case VR13ImvpSettings.Advanced
                        btnSettingOptions.Text = "Basic Settings"

                        btnSettingOptions.Visible = True
                        RestoreExtendedSettings()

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

        'Save device info
        DeviceInDesign.DeviceText = txtDeviceName.Text
        DeviceInDesign.LoopNumber(0).LoopText = txtRailName.Text

        'Save input voltage
        DeviceInDesign.LoopNumber(0).nudVin = nudVin.Value

        'Save overcurrent protection
        If GetBufferValue(MalibuR1.ILIM_DOCP_OVERRIDE_PIN) = 1 Then
            EncodeLinear11Value(70, nudDOCP.Value)
        End If

        If GetBufferValue(MalibuR1.ILIM_AOCP_OVERRIDE_PIN) = 1 Then
            UpdateBufferValue(MalibuR1.AOCP_THRESH_SEL, cboAOCP.SelectedIndex)
        End If

        'Save zero selection
        If GetBufferValue(MalibuR1.LCF_ZERO_OVERRIDE_PIN) = 1 Then
            UpdateBufferValue(MalibuR1.LOOP_COMPENSATION_FILTER_ZERO_0, cboZeroSettings.SelectedIndex)
        End If

        'Save i2c/pmbus device address

        UpdateBufferValue(MalibuR1.I2C_DEVICE_ADDR, nudI2cAddress.Value)
        UpdateBufferValue(MalibuR1.PMB_DEVICE_ADDR, nudPMBusAddress.Value)
        UpdateBufferValue(MalibuR1.I2C_DISABLE_ADDR_OFFSET, Bln2Int(Not chkAddressOffset.Checked))

        If (chkAddressOffset.Checked) Then
            DeviceInDesign.I2CAddressOffset = CByte(Hex2Int(txtAddrOffset.Text))
            DeviceInDesign.PMBusAddressOffset = CByte(Hex2Int(txtAddrOffset.Text))
        Else
            DeviceInDesign.I2CAddressOffset = 0
            DeviceInDesign.PMBusAddressOffset = 0
        End If


        DeviceInDesign.i2cAddress = CByte(CInt("&H" & lblActualI2CAddr.Text))
        DeviceInDesign.LoopNumber(0).PMBusAddress = CByte(CInt("&H" & lblActualPMBusAddr.Text))


        '-- SVID Protocol --
        Dim svidValue As Integer = 0
        If radVR13.Checked Then
            If vidStep = 0.01F Then 'VR13
                svidValue = 4
            ElseIf vidStep = 0.005F Then 'VR13 HV
                svidValue = 7
            End If
        ElseIf radVR14.Checked Then
            If vidStep = 0.01F Then 'IMVP-8
                svidValue = 10
            ElseIf vidStep = 0.005F Then 'IMVP-8 HV
                svidValue = 9
            End If
        End If

        If svidValue Then UpdateBufferValue(MalibuR1.SVID_PROTOCOL_ID, svidValue)

        'Save voltage range
        EncodeLinear11Value(&H29, CSng(cboVoutScaleLoop.SelectedItem.ToString))

        'Save vboot
        If GetBufferValue(MalibuR1.VBOOT_OVERRIDE_PIN) = 1 Then
            EncodeLinear16Value(&H21, CSng(cboVboot.SelectedItem.ToString))
        End If

        'Save relative/fixed OVP
        If GetBufferValue(MalibuR1.ROVP_OVERRIDE_PIN) = 1 Then '-- ROVP is enabled --
            If GetBufferValue(MalibuR1.RELATIVE_OVP_THRESH_EN) Then
                UpdateBufferValue(MalibuR1.RELATIVE_OVP_THRESH, cboROVP.SelectedIndex)
            Else
                EncodeLinear16Value(&H40, nudVoutOVFaultLimit.Value)
            End If
        End If

        'Save Fixed OVP Selection

        If GetBufferValue(MalibuR1.FOVP_OVERRIDE_PIN) = 1 Then
            UpdateBufferValue(MalibuR1.FIXED_OVP_THRESH, cboFOVP.SelectedIndex)
        End If

        'Save Fsw
        If GetBufferValue(MalibuR1.TON_OVERRIDE_PIN) = 1 Then
            EncodeLinear11Value(&H33, CInt(cboFsw.SelectedItem.ToString))
        End If

        DeviceInDesign.LoopNumber(0).SwitchFrequency = CSng(cboFsw.SelectedItem.ToString)

        If GetBufferValue(MalibuR1.FCCM_OVERRIDE_PIN) = 1 Then

            If radFCCM.Checked Then
                UpdateBufferValue(MalibuR1.FCCM_MODE, 1)
            Else
                UpdateBufferValue(MalibuR1.FCCM_MODE, 0)
            End If

        End If

    End Sub


    Private Sub SaveExtendedSettings()

        UpdateBufferValue(MalibuR1.I2C_DEVICE_ADDR, nudExtI2CAddress.Value)
        UpdateBufferValue(MalibuR1.PMB_DEVICE_ADDR, nudExtPMBusAddress.Value)
        UpdateBufferValue(MalibuR1.I2C_DISABLE_ADDR_OFFSET, Bln2Int(Not chkExtUseExtAddressOffset.Checked))

        If (chkExtUseExtAddressOffset.Checked) Then
            DeviceInDesign.I2CAddressOffset = CByte(Hex2Int(txtExtAddrOffset.Text))
            DeviceInDesign.PMBusAddressOffset = CByte(Hex2Int(txtExtAddrOffset.Text))
        Else
            DeviceInDesign.I2CAddressOffset = 0
            DeviceInDesign.PMBusAddressOffset = 0
        End If

        DeviceInDesign.i2cAddress = CByte(CInt("&H" & lblExtActualI2CAddr.Text))
        DeviceInDesign.LoopNumber(0).PMBusAddress = CByte(CInt("&H" & lblExtActualPMBusAddr.Text))
        EncodeLinear11Value(&H61, nudExtTonRise.Value / 0.5)

        If GetBufferValue(MalibuR1.TON_OVERRIDE_PIN) = 1 Then
            EncodeLinear11Value(&H33, CSng(cboExtFsw.SelectedItem.ToString))
        End If
        DeviceInDesign.LoopNumber(0).SwitchFrequency = CSng(cboExtFsw.SelectedItem.ToString)

        '-----------------------------------------------------
        '-- Save startup condition and operation selection --
        '-----------------------------------------------------

        Dim SoftStartSync As Byte
        Dim VDFCTL_field As Byte

        Select Case cboExtStartupCondition.SelectedIndex

            Case 0
                ' auto start
                SoftStartSync = 2

            Case 1
                ' serial vid on
                SoftStartSync = 26 '00011010 

            Case 2
                ' pwr_good high
                If (cboExtENPinBehavior.SelectedIndex = 0) Then ' SS disabled
                    SoftStartSync = 22
                Else ' SS sync
                    SoftStartSync = 23
                End If

            Case 3
                ' pwr_good Low
                If (cboExtENPinBehavior.SelectedIndex = 0) Then ' SS disabled
                    SoftStartSync = 30
                Else ' SS sync
                    SoftStartSync = 31
                End If
        End Select

        EncodeLinear11Value(&H2, SoftStartSync)

        Select Case (cboExtOperation.SelectedIndex)
            Case 0 'Enable

                VDFCTL_field = &H0

            Case 1 'Disable

                VDFCTL_field = &H40

            Case 2 'Soft Disable (Scale-to-Zero)

                VDFCTL_field = &H80

            Case 3 'Margin Low (SVID fast)

                VDFCTL_field = &H94

            Case 4 'Margin Low (SVID slow)

                VDFCTL_field = &H98

            Case 5 'Margin High (SVID fast)

                VDFCTL_field = &HA4

            Case 6 'Margin High (SVID slow)

                VDFCTL_field = &HA8

        End Select

        EncodeLinear11Value(&H1, VDFCTL_field)

        'Save voltage range
        EncodeLinear11Value(&H29, CSng(cboVoutScaleLoop.SelectedItem))

        'Save VBoot
        If GetBufferValue(MalibuR1.VBOOT_OVERRIDE_PIN) = 1 Then

            EncodeLinear16Value(&H21, CSng(cboExtVboot.SelectedItem.ToString))

        End If

        EncodeLinear16Value(&H24, nudExtVoutMax.Value)
        EncodeLinear16Value(&H25, nudExtMarginHigh.Value)
        EncodeLinear16Value(&H26, nudExtMarginLow.Value)
        EncodeLinear11Value(&H27, nudExtTransitionRate.Value)

        '------------------------------------------ 
        '-- Save Over Voltage Fault & Warn Limit --
        '------------------------------------------ 

        Dim sVOUT_OV_FAULT_RESPONSE As String
        Dim nVOUT_OV_FAULT_RESPONSE_byte As Byte

        sVOUT_OV_FAULT_RESPONSE = Int2Bin(0, 8)

        Select Case cboExtOVFaultResponse.SelectedIndex

            Case 0 'None


            Case 1 'Shutdown

                sVOUT_OV_FAULT_RESPONSE = strShutdown & sVOUT_OV_FAULT_RESPONSE.Substring(5, 3)

            Case 2 'Retry

                sVOUT_OV_FAULT_RESPONSE = strRetry &
                                         Int2Bin(cboExtOVFaultResponseRetry.SelectedIndex, 3) & Int2Bin(cboExtOVFaultResponseDelay.SelectedIndex, 3)

        End Select

        nVOUT_OV_FAULT_RESPONSE_byte = Bin2Byte(sVOUT_OV_FAULT_RESPONSE) 'Convert from Binary to Byte

        ' VOUT Over Voltage Fault Response Command
        EncodeLinear11Value(&H41, nVOUT_OV_FAULT_RESPONSE_byte)


        '------------------------------------------ 
        '-- Save Under Voltage Fault & Warn Limit --
        '------------------------------------------ 

        Dim sVOUT_UV_FAULT_RESPONSE As String
        Dim nVOUT_UV_FAULT_RESPONSE_byte As Byte

        sVOUT_UV_FAULT_RESPONSE = Int2Bin(0, 8)

        Select Case cboExtUVFaultResponse.SelectedIndex

            Case 0 'None


            Case 1 'Shutdown

                sVOUT_UV_FAULT_RESPONSE = strShutdown & sVOUT_UV_FAULT_RESPONSE.Substring(5, 3)

            Case 2 'Retry

                sVOUT_UV_FAULT_RESPONSE = strRetry &
                                         Int2Bin(cboExtUVFaultResponseRetry.SelectedIndex, 3) & Int2Bin(cboExtUVFaultResponseDelay.SelectedIndex, 3)

        End Select

        nVOUT_UV_FAULT_RESPONSE_byte = Bin2Byte(sVOUT_UV_FAULT_RESPONSE) 'Convert from Binary to Byte

        ' VOUT Under Voltage Fault Response Command
        EncodeLinear11Value(&H45, nVOUT_UV_FAULT_RESPONSE_byte)


        EncodeLinear11Value(&H51, nudExtOTWarnLimit.Value)
        EncodeLinear11Value(&H4F, nudExtOTFaultLimit.Value)

        Dim OtpWrite As Byte

        Select Case cboExtOTFaultResponse.SelectedIndex
            Case 0
                OtpWrite = &H0
            Case 1
                OtpWrite = &H80
            Case 2
                OtpWrite = &HC0
        End Select
        EncodeLinear11Value(&H50, OtpWrite)

        'Save AOCP

        If (GetBufferValue(MalibuR1.ILIM_AOCP_OVERRIDE_PIN) = 1) Then
            UpdateBufferValue(MalibuR1.AOCP_THRESH_SEL, cboExtAOCP.SelectedIndex)
        End If

        If GetBufferValue(MalibuR1.ILIM_DOCP_OVERRIDE_PIN) = 1 Then
            EncodeLinear11Value(&H46, nudExtDOCP.Value)
        End If


        '------------------------------------------ 
        '-- Save Over Current Fault  --
        '------------------------------------------ 

        Dim sIOUT_OC_FAULT_RESPONSE As String
        Dim nIOUT_OC_FAULT_RESPONSE_byte As Byte

        sIOUT_OC_FAULT_RESPONSE = Int2Bin(0, 8)

        Select Case cboExtOCFaultResponse.SelectedIndex

            Case 0 'Shutdown

                sIOUT_OC_FAULT_RESPONSE = strShutdown & sIOUT_OC_FAULT_RESPONSE.Substring(5, 3)

            Case 1 'Retry

                sIOUT_OC_FAULT_RESPONSE = strRetry &
                                         Int2Bin(cboExtOCFaultResponseRetry.SelectedIndex, 3) & Int2Bin(cboExtOCFaultResponseDelay.SelectedIndex, 3)

        End Select

        nIOUT_OC_FAULT_RESPONSE_byte = Bin2Byte(sIOUT_OC_FAULT_RESPONSE) 'Convert from Binary to Byte

        ' IOUT Over Current Fault Response Command
        EncodeLinear11Value(&H47, nIOUT_OC_FAULT_RESPONSE_byte)

    End Sub

    Private Sub btnSaveDeviceFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveDeviceFile.Click

        Dim dlgSaveFile As New SaveFileDialog
        dlgSaveFile.DefaultExt = "xsf"
        dlgSaveFile.Filter = "XDP System File (*.xsf)|*.xsf|All files (*.*)|*.*"
        dlgSaveFile.FilterIndex = 1
        dlgSaveFile.OverwritePrompt = True
        dlgSaveFile.Title = "Save File"

        If (dlgSaveFile.ShowDialog = Windows.Forms.DialogResult.OK) Then MalibuSaveDeviceFile(dlgSaveFile.FileName, GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex)
        dlgSaveFile.Dispose()
        dlgSaveFile = Nothing

    End Sub

    Private Sub MalibuSaveDeviceFile(ByVal fileName As String, ByVal groupIndex As Integer, ByVal deviceIndex As Integer)

        Dim iIndex As Integer
        Dim jIndex As Integer

        Dim strLines(6000) As String
        Dim iLineNumber As Integer

        Dim streamDevFile As StreamWriter = Nothing

        Dim strCRC As String = ""

        Dim reg As Microsoft.Win32.RegistryKey
        Dim checksumValue As String

        checksumValue = MalibuChecksum(groupIndex, deviceIndex)

        iLineNumber = 0

        If (Environment.Is64BitOperatingSystem) Then
            reg = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry64)
        Else
            reg = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry32)
        End If

        Try
            Dim ci As Globalization.CultureInfo = Globalization.CultureInfo.CreateSpecificCulture("en-us")

            streamDevFile = New StreamWriter(fileName)

            strLines(iLineNumber) = "XDP System File Version : 3.0"
            iLineNumber += 1

            strLines(iLineNumber) = "Culture : " & Threading.Thread.CurrentThread.CurrentCulture.Name & Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            iLineNumber += 1

            strLines(iLineNumber) = "Created Date : " & DateTime.Now.ToString("G", ci)
            iLineNumber += 1

            strLines(iLineNumber) = "GUI Build : " & My.Application.Info.Version.Build.ToString
            iLineNumber += 1

            strLines(iLineNumber) = "Created by : " & SystemInformation.UserName
            iLineNumber += 1

            Using regVersion As Microsoft.Win32.RegistryKey = reg.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion")
                strLines(iLineNumber) = "Company : " & regVersion.GetValue("RegisteredOrganization", "").ToString
            End Using
            iLineNumber += 1

            If GlobalVariables.Use8BitAddress Then
                strLines(iLineNumber) = "i2c Address Format : 8-Bit"
            Else
                strLines(iLineNumber) = "i2c Address Format : 7-Bit"
            End If

            iLineNumber += 1

            strLines(iLineNumber) = "Number of Devices : 1"
            iLineNumber += 1

            strLines(iLineNumber) = DeviceInDesign.PartNumber & " - "

            If GlobalVariables.Use8BitAddress Then
                strLines(iLineNumber) &= "0x" & Hex(DeviceInDesign.i2cAddress * 2).PadLeft(2, "0"c) & " - "
            Else
                strLines(iLineNumber) &= "0x" & Hex(DeviceInDesign.i2cAddress).PadLeft(2, "0"c) & " - "
            End If

            strLines(iLineNumber) &= "0x" & checksumValue

            iLineNumber += 1

            strLines(iLineNumber) = "//***************************"
            iLineNumber += 1

            strLines(iLineNumber) = "//Group 0 : " & GlobalVariables.Board.Group(groupIndex).GroupName
            iLineNumber += 1

            strLines(iLineNumber) = "//Device 0 : " & DeviceInDesign.DeviceText
            iLineNumber += 1

            strLines(iLineNumber) = "//***************************"
            iLineNumber += 1

            strLines(iLineNumber) = "Part Number : " & DeviceInDesign.PartNumber
            iLineNumber += 1

            If GlobalVariables.Use8BitAddress Then
                strLines(iLineNumber) = "i2c Address : 0x" & Hex(DeviceInDesign.i2cAddress * 2).PadLeft(2, "0"c)
            Else
                strLines(iLineNumber) = "i2c Address : 0x" & Hex(DeviceInDesign.i2cAddress).PadLeft(2, "0"c)
            End If

            iLineNumber += 1

            strLines(iLineNumber) = "Checksum : 0x" & checksumValue
            iLineNumber += 1

            strLines(iLineNumber) = "[User Properties]"
            iLineNumber += 1

            For iIndex = 0 To MalibuUserProperties.Length - 1
                strLines(iLineNumber) = MalibuUserProperties(iIndex) & " = " & DeviceInDesign(MalibuUserProperties(iIndex)).ToString
                iLineNumber += 1
            Next

            strLines(iLineNumber) = "[End User Properties]"
            iLineNumber += 1

            strLines(iLineNumber) = "[Config Data] " & DeviceInDesign.PartNumber

            If GlobalVariables.Use8BitAddress Then
                strLines(iLineNumber) &= " - 0x" & Hex(DeviceInDesign.i2cAddress * 2).PadLeft(2, "0"c)
            Else
                strLines(iLineNumber) &= " - 0x" & Hex(DeviceInDesign.i2cAddress).PadLeft(2, "0"c)
            End If

            iLineNumber += 1

            For iIndex = 0 To 63
                strLines(iLineNumber) = Hex(iIndex * 16).PadLeft(4, "0"c) & " "

                For jIndex = 0 To 14
                    strLines(iLineNumber) &= DeviceInDesign.Buffer(iIndex * 16 + jIndex) & " "
                Next

                strLines(iLineNumber) &= DeviceInDesign.Buffer(iIndex * 16 + jIndex)
                iLineNumber += 1
            Next

            strLines(iLineNumber) = "[End Config Data]"
            iLineNumber += 1

            strLines(iLineNumber) = "[End]"
            iLineNumber += 1

            streamDevFile.WriteLine("//*********************************")
            streamDevFile.WriteLine("// Add comments here.")
            streamDevFile.WriteLine("// Do not edit any line below CRC32")
            streamDevFile.WriteLine("//*********************************")


            strCRC = Hex(CalculateCRC32(strLines, iLineNumber)).PadLeft(8, "0"c)

            streamDevFile.WriteLine("CRC32 : 0x" & strCRC)

            For iIndex = 0 To iLineNumber - 1
                streamDevFile.WriteLine(strLines(iIndex))
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            If streamDevFile IsNot Nothing Then streamDevFile.Close()
            reg.Close()
        End Try

    End Sub


#End Region

#Region "Buffer Functions"


    Private Function GetBufferValue(ByVal register As MalibuRegisterClass) As Integer
        'Read one register function (16 bits CMDs)

        'Find the starting address of the register
        Dim address As Integer = register.Address - (register.Address Mod 2)

        'Convert a string, then convert to binary and extract the length and start bits as a string
        Dim strregisterValueBin As String = Hex2Bin(DeviceInDesign.Buffer(address + 1)) & Hex2Bin(DeviceInDesign.Buffer(address))
        strregisterValueBin = strregisterValueBin.Substring(16 - (register.Start + register.Length), register.Length)

        'Convert the binary string to an integer
        Return Bin2Int(strregisterValueBin, False)
    End Function
    Private Sub UpdateBufferValue(ByVal register As MalibuRegisterClass, ByVal registerValue As Integer)
        'Change one register function (16 bits CMDs)

        'Find the starting address of the register
        Dim address As Integer = register.Address - (register.Address Mod 2)
        Dim registerBin As String

        registerBin = Hex2Bin(DeviceInDesign.Buffer(address + 1)) & Hex2Bin(DeviceInDesign.Buffer(address))

        If registerValue > (2 ^ register.Length) - 1 Then
            registerValue = 2 ^ register.Length - 1
        End If
        'Convert registerValue to binary string, length dependent
        'Overwrite the value to the appropriate spot in registerBin (bits overwritten dependent on length)
        registerBin = registerBin.Substring(0, 16 - (register.Start + register.Length)) & Int2Bin(registerValue, register.Length) & registerBin.Substring(16 - register.Start)

        'Write the new registerBin to the buffer
        DeviceInDesign.Buffer(address) = Bin2Hex(registerBin.Substring(8, 8))
        DeviceInDesign.Buffer(address + 1) = Bin2Hex(registerBin.Substring(0, 8))
    End Sub

    Private Function DecodeLinear11Value(ByVal pmbusCommand As Integer) As Single

        Dim pmbusCommandHex As String
        Dim pmbusCommandByte As Byte
        Dim exponentBin As String
        Dim mantisaBin As String
        Dim mantisaInt As Single
        Dim exponentInt As Single

        'Determine the device's buffer command
        pmbusCommand = 512 + pmbusCommand * 2

        'Extract values from the buffer
        pmbusCommandHex = "&H" & DeviceInDesign.Buffer(pmbusCommand)
        pmbusCommandByte = CByte(pmbusCommandHex)

        Dim strPaarse As String = Byte2Bin(CByte("&H" & DeviceInDesign.Buffer(pmbusCommand + 1))) & Byte2Bin(pmbusCommandByte)
        mantisaBin = strPaarse.Substring(5)
        exponentBin = strPaarse.Substring(0, 5)

        'Convert the values to a single
        mantisaInt = Bin2Int(mantisaBin, False)
        exponentInt = Sbin2Sng(exponentBin)

        Return CSng(mantisaInt * (2 ^ exponentInt))
    End Function

    Private Function DecodeLinear16Value(ByVal pmbusCommand As Integer) As Single

        Dim pmbusCommandHex As String
        Dim pmbusCommandByte As Byte

        'Determine the device's buffer command
        pmbusCommand = 512 + pmbusCommand * 2

        'Extract values from the buffer
        pmbusCommandHex = "&H" & DeviceInDesign.Buffer(pmbusCommand)
        pmbusCommandByte = CByte(pmbusCommandHex)

        Return CSng(Bin2Int(Byte2Bin(CByte("&H" & DeviceInDesign.Buffer(pmbusCommand + 1))) & Byte2Bin(pmbusCommandByte), False) * (2 ^ voutMode))
    End Function

    Private Sub EncodeLinear11Value(ByVal pmbusCommand As Integer, Optional ByVal value As Single = 0.0F)

        Dim pmbusCommandByte0 As Byte
        Dim pmbusCommandByte1 As Byte

        ' Define Mantissa and Exponent
        Dim intExponent As Single
        Dim intMantissa As Single

        'Determine the device's buffer command
        Dim hexCommand As Integer = 512 + pmbusCommand * 2

        Select Case pmbusCommand

            Case &H33      'FREQUENCY_SWITCH (changing the high bits)

                If (value > 1023) Then

                    pmbusCommandByte1 = 8 + CInt(value) \ 512
                    pmbusCommandByte0 = CInt(value / 2) Mod 256

                Else

                    pmbusCommandByte1 = CInt(value) \ 256
                    pmbusCommandByte0 = CInt(value) Mod 256

                End If

            Case &H29      'Vout Scale Loop (multiplied by 8 for mantissa)
                intExponent = -3
                intMantissa = Math.Round(value / (2 ^ intExponent))
                pmbusCommandByte0 = CInt(intMantissa) Mod 256
                pmbusCommandByte1 = (Bin2Byte(Sng2Bin(intExponent, 5) & Int2Bin(0, 3))) + CInt(intMantissa) \ 256

            Case &H61 'TON_RISE
                intExponent = -1
                pmbusCommandByte1 = (Bin2Byte(Sng2Bin(intExponent, 5) & Int2Bin(0, 3))) + CInt(value) \ 256
                pmbusCommandByte0 = CInt(value) Mod 256

            Case &H27 'Vout Tranistion Rate
                intExponent = -3
                intMantissa = value / 2 ^ intExponent
                pmbusCommandByte1 = (Bin2Byte(Sng2Bin(intExponent, 5) & Int2Bin(0, 3))) + CInt(intMantissa) \ 256
                pmbusCommandByte0 = CInt(intMantissa) Mod 256

            Case &H46 'IOUT_OC_FAULT_LIMIT
                intExponent = -4
                intMantissa = Math.Round(value / (2 ^ intExponent))
                pmbusCommandByte0 = CInt(intMantissa) Mod 256
                pmbusCommandByte1 = (Bin2Byte(Sng2Bin(intExponent, 5) & Int2Bin(0, 3))) + CInt(intMantissa) \ 256

            Case &H55 'VIN_OV_FAULT_LIMIT
                intExponent = -2
                intMantissa = Math.Round(value / (2 ^ intExponent))
                pmbusCommandByte0 = CInt(intMantissa) Mod 256
                pmbusCommandByte1 = (Bin2Byte(Sng2Bin(intExponent, 5) & Int2Bin(0, 3))) + CInt(intMantissa) \ 256

            Case &H1, &H2, &H41, &H45, &H47, &H50 ' Single byte commands
                pmbusCommandByte0 = CInt(value) Mod 256

            Case &H4F, &H51 ' Exp = 0

                intExponent = 0
                intMantissa = Math.Round(value / (2 ^ intExponent))
                pmbusCommandByte0 = CInt(intMantissa) Mod 256
                pmbusCommandByte1 = (Bin2Byte(Sng2Bin(intExponent, 5) & Int2Bin(0, 3))) + CInt(intMantissa) \ 256

        End Select

        ' Write command values
        DeviceInDesign.Buffer(hexCommand + 1) = Hex(pmbusCommandByte1).PadLeft(2, "0"c)
        DeviceInDesign.Buffer(hexCommand) = Hex(pmbusCommandByte0).PadLeft(2, "0"c)

    End Sub

    Private Sub EncodeLinear16Value(ByVal pmbusCommand As Integer, ByVal value As Single)
        Dim pmbusCommandByte0 As Byte
        Dim pmbusCommandByte1 As Byte
        Dim hexCommand As Integer = 512 + pmbusCommand * 2
        Dim exp As Single = -8
        Dim mantissa As Single = value / (2 ^ exp)
        pmbusCommandByte1 = (CInt(mantissa) \ 256)
        pmbusCommandByte0 = CInt(mantissa) Mod 256

        DeviceInDesign.Buffer(hexCommand + 1) = Hex(pmbusCommandByte1).PadLeft(2, "0"c)
        DeviceInDesign.Buffer(hexCommand) = Hex(pmbusCommandByte0).PadLeft(2, "0"c)

    End Sub

#End Region

End Class
