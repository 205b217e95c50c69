Partial Public Class TDA38740Wizard
    Inherits System.Windows.Forms.Form

#Region "Shared Variable"

#End Region

#Region "Shared Feature"
    Private Sub btnAdvanceOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettingOptions.Click
        Dim DoReverse As Boolean
        btnWriteToDevice.Text = "Next"
        Select Case btnSettingOptions.Text
            Case "Extended Settings"
                SaveBasicSettings()
                RestoreExtendedSettings()
                btnSettingOptions.Text = "Basic Settings"
                tabDesignWizard.SelectedIndex = 1
            Case "Basic Settings"
                DoReverse = True
                If MsgBox("Extended Settings will be lost. Continue?", vbOKCancel) = vbOK Then DoReverse = False
                If DoReverse Then Exit Sub
                RestoreBasicSettings()
                btnSettingOptions.Text = "Extended Settings"
                tabDesignWizard.SelectedIndex = 0
            Case "Back"
                Select Case currentSettings
                    Case 0
                        btnSettingOptions.Text = "Extended Settings"
                        RestoreBasicSettings()
                        btnSettingOptions.Visible = True
                        tabDesignWizard.SelectedIndex = 0
                        btnSaveDeviceFile.Visible = False

                    Case 1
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
            Case Else
                'do nothing
        End Select

    End Sub

    Private Sub SaveBasicSettings()
        DeviceInDesign.DeviceText = txtDeviceName.Text
        DeviceInDesign.LoopNumber(0).LoopText = txtRailName.Text
        DeviceInDesign.LoopNumber(0).nudVin = CSng(nudVin.Value)
        '1.3 Case 16363
        If GetBufferValue(Malibu.ILIM_DOCP_OVERRIDE_PIN) = 1 Then
            EncodeLinear11Value(70, CSng(nudDOCP.Value))
        End If
        'AOCP
        If GetBufferValue(Malibu.ILIM_AOCP_OVERRIDE_PIN) = 1 Then
            UpdateBufferValue(Malibu.AOCP_THRESH_SEL, cboAOCP.SelectedIndex)          'update AOCP register
        End If
        'Switcher Programming- Loop Compensation Filter Zeros
        If GetBufferValue(Malibu.LCF_ZERO_OVERRIDE_PIN) = 1 Then
            UpdateBufferValue(Malibu.LOOP_COMPENSATION_FILTER_ZERO_0, cboZeroSettings.SelectedIndex)
        End If
        'i2cAddress'PMBusAddress
        UpdateBufferValue(Malibu.I2C_DEVICE_ADDR, nudI2cAddress.Value)
        UpdateBufferValue(Malibu.PMB_DEVICE_ADDR, nudPMBusAddress.Value)
        UpdateBufferValue(Malibu.I2C_DISABLE_ADDR_OFFSET, Bln2Int(Not chkAddressOffset.Checked))

        If chkAddressOffset.Checked Then
            DeviceInDesign.I2CAddressOffset = CByte(Hex2Int(txtAddrOffset.Text))
            DeviceInDesign.PMBusAddressOffset = CByte(Hex2Int(txtAddrOffset.Text))
        Else
            DeviceInDesign.I2CAddressOffset = 0
            DeviceInDesign.PMBusAddressOffset = 0
        End If
        DeviceInDesign.i2cAddress = CByte(CInt("&H" + lblActualI2CAddr.Text))
        DeviceInDesign.LoopNumber(0).PMBusAddress = CByte(CInt("&H" + lblActualPMBusAddr.Text))

        '1.3 Case 17363
        Dim vidSelection As Integer = 0
        If radVR13.Checked Then
            If vidStep = 0.01F Then
                vidSelection = 4
            ElseIf vidStep = 0.005F Then
                vidSelection = 7
            End If
        ElseIf radVR14.Checked Then
            If vidStep = 0.01F Then
                vidSelection = 10
            ElseIf vidStep = 0.005F Then
                vidSelection = 9
            End If
        End If
        If vidSelection <> Nothing Then UpdateBufferValue(Malibu.SVID_PROTOCOL_ID, vidSelection)

        'VoutScale Loop
        EncodeLinear11Value(41, CSng(cboVoutScaleLoop.SelectedItem.ToString))
        If GetBufferValue(Malibu.VBOOT_OVERRIDE_PIN) = 1 Then
            EncodeLinear16Value(33, CSng(cboVboot.SelectedItem.ToString))
        End If

        '1.3 Case 267
        'ROVP
        If GetBufferValue(Malibu.ROVP_OVERRIDE_PIN) = 1 Then
            'check Relative OVP override is enabled/disabled
            If GetBufferValue(Malibu.RELATIVE_OVP_THRESH_EN) <> 0 Then    'check if enabled 
                UpdateBufferValue(Malibu.RELATIVE_OVP_THRESH, cboROVP.SelectedIndex)
            Else
                EncodeLinear16Value(64, CSng(nudVoutOVFaultLimit.Value))
            End If
        End If
        'FOVP
        If GetBufferValue(Malibu.FOVP_OVERRIDE_PIN) = 1 Then
            UpdateBufferValue(Malibu.FIXED_OVP_THRESH, cboFOVP.SelectedIndex)
        End If

        '1.3 Case 16521
        If GetBufferValue(Malibu.TON_OVERRIDE_PIN) = 1 Then
            EncodeLinear11Value(51, CInt(cboFsw.SelectedItem.ToString))
        End If
        DeviceInDesign.LoopNumber(0).SwitchFrequency = CSng(cboFsw.SelectedItem.ToString)

        If GetBufferValue(Malibu.FCCM_OVERRIDE_PIN) = 1 Then
            'update FCCM_MODE
            If radFCCM.Checked Then
                UpdateBufferValue(Malibu.FCCM_MODE, 1)
            Else                'FCCM Disable
                UpdateBufferValue(Malibu.FCCM_MODE, 0)
            End If
        End If

    End Sub

    Private Sub SaveExtendedSettings()
        'i2cAddress'PMBusAddress
        UpdateBufferValue(Malibu.I2C_DEVICE_ADDR, nudExtI2CAddress.Value)
        UpdateBufferValue(Malibu.PMB_DEVICE_ADDR, nudExtPMBusAddress.Value)
        UpdateBufferValue(Malibu.I2C_DISABLE_ADDR_OFFSET, Bln2Int(Not chkExtUseExtAddressOffset.Checked))

        If chkExtUseExtAddressOffset.Checked Then
            DeviceInDesign.I2CAddressOffset = CByte(Hex2Int(txtExtAddrOffset.Text))
            DeviceInDesign.PMBusAddressOffset = CByte(Hex2Int(txtExtAddrOffset.Text))
        Else
            DeviceInDesign.I2CAddressOffset = 0
            DeviceInDesign.PMBusAddressOffset = 0
        End If
        DeviceInDesign.i2cAddress = CByte(CInt("&H" + lblExtActualI2CAddr.Text))
        DeviceInDesign.LoopNumber(0).PMBusAddress = CByte(CInt("&H" + lblExtActualPMBusAddr.Text))

        EncodeLinear11Value(97, CSng(nudExtTonRise.Value / 0.5))

        If GetBufferValue(Malibu.TON_OVERRIDE_PIN) = 1 Then
            EncodeLinear11Value(51, CSng(cboExtFsw.SelectedItem.ToString))
        End If
        DeviceInDesign.LoopNumber(0).SwitchFrequency = CSng(cboExtFsw.SelectedItem.ToString)

        Dim intStartupType As Byte
        Select Case cboExtStartupCondition.SelectedIndex
            Case 0			 ' Always Autostart
                intStartupType = 2
            Case 1			 ' Driven Loop
                intStartupType = 26
            Case 2			 'Preloaded, External Vboot
                If cboExtENPinBehavior.SelectedIndex = 0 Then
                    intStartupType = 22     'Active High
                Else
                    intStartupType = 23      'Active Low
                End If
            Case 3			 ' Preloaded, Internal Vboot
                If cboExtENPinBehavior.SelectedIndex = 0 Then
                    intStartupType = 30    'Active High
                Else
                    intStartupType = 31     'Active Low
                End If
        End Select

        EncodeLinear11Value(2, intStartupType)

        Dim intOperation As Byte
        Select Case cboExtOperation.SelectedIndex
            Case 0 'Soft start Interrogation mode
                intOperation = 0
            Case 1 'Open Loop Voltage - Slew Rate
                intOperation = 64
            Case 2 'Open Loop Voltage - No Slew Rate
                intOperation = 128
            Case 3 ' Margin Low - Ignore Faults, Slew Rate
                intOperation = 148
            Case 4 ' Margin Low - Act on Faults, Slew Rate
                intOperation = 152
            Case 5 ' Margin High - Ignore Faults, Slew Rate
                intOperation = 164
            Case 6 ' Margin High - Act on Faults, Slew Rate
                intOperation = 168
        End Select

        EncodeLinear11Value(1, intOperation)
        EncodeLinear11Value(41, CSng(cboVoutScaleLoop.SelectedItem))

        If GetBufferValue(Malibu.VBOOT_OVERRIDE_PIN) = 1 Then
            EncodeLinear16Value(33, CSng(cboExtVboot.SelectedItem.ToString))
        End If

        EncodeLinear16Value(36, CSng(nudExtVoutMax.Value))
        EncodeLinear16Value(37, CSng(nudExtMarginHigh.Value))
        EncodeLinear16Value(38, CSng(nudExtMarginLow.Value))

        EncodeLinear11Value(39, CSng(nudExtTransitionRate.Value))

        Dim tmpBin As String
        tmpBin = Int2Bin(0, 8)
        If cboExtOVFaultResponse.SelectedIndex <> 0 Then
            If cboExtOVFaultResponse.SelectedIndex = 1 Then
                tmpBin = strShutdown & tmpBin.Substring(5, 3)
            ElseIf cboExtOVFaultResponse.SelectedIndex = 2 Then
                tmpBin = strRetry & Int2Bin(cboExtOVFaultResponseRetry.SelectedIndex, 3) & Int2Bin(cboExtOVFaultResponseDelay.SelectedIndex, 3)
            End If
        End If
        Dim ovFaultResp As Byte = Bin2Byte(tmpBin)
        EncodeLinear11Value(65, ovFaultResp)
        tmpBin = Int2Bin(0, 8)
        If cboExtUVFaultResponse.SelectedIndex <> 0 Then
            If cboExtUVFaultResponse.SelectedIndex = 1 Then
                tmpBin = strShutdown & tmpBin.Substring(5, 3)
            ElseIf cboExtUVFaultResponse.SelectedIndex = 2 Then
                tmpBin = strRetry & Int2Bin(cboExtUVFaultResponseRetry.SelectedIndex, 3) & Int2Bin(cboExtUVFaultResponseDelay.SelectedIndex, 3)
            End If
        End If
        Dim uvFaultResp As Byte = Bin2Byte(tmpBin)
        EncodeLinear11Value(69, uvFaultResp)
        'OTWarning
        EncodeLinear11Value(81, CSng(nudExtOTWarnLimit.Value))
        'OTFault
        EncodeLinear11Value(79, CSng(nudExtOTFaultLimit.Value))
        'OTFaultResponse
        Dim otFaultResp As Byte
        Select Case cboExtOTFaultResponse.SelectedIndex
            Case 0
                otFaultResp = 0
            Case 1
                otFaultResp = 128
            Case 2
                otFaultResp = 192
        End Select
        EncodeLinear11Value(80, otFaultResp)

        'AOCP
        If GetBufferValue(Malibu.ILIM_AOCP_OVERRIDE_PIN) = 1 Then
            UpdateBufferValue(Malibu.AOCP_THRESH_SEL, cboExtAOCP.SelectedIndex)          'update AOCP register
        End If

        '1.3 Case 16363
        If GetBufferValue(Malibu.ILIM_DOCP_OVERRIDE_PIN) = 1 Then
            EncodeLinear11Value(70, CSng(nudExtDOCP.Value))
        End If
        'OCFaultResponse
        tmpBin = Int2Bin(0, 8)
        If cboExtOCFaultResponse.SelectedIndex = 0 Then
            tmpBin = strShutdown & tmpBin.Substring(5, 3)
        ElseIf cboExtOCFaultResponse.SelectedIndex = 1 Then
            tmpBin = strRetry & Int2Bin(cboExtOCFaultResponseRetry.SelectedIndex, 3) & Int2Bin(cboExtOCFaultResponseDelay.SelectedIndex, 3)
        End If

        Dim ocFaultResp As Byte = Bin2Byte(tmpBin)
        EncodeLinear11Value(71, ocFaultResp)

    End Sub
#End Region
#Region "Save / Load Device File"
    Private Sub btnSaveDeviceFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveDeviceFile.Click
        Dim SaveFileDialog As New SaveFileDialog
        SaveFileDialog.DefaultExt = "xsf"
        '1.3 Case 15948
        SaveFileDialog.Filter = "XDP System File (*.xsf)|*.xsf|All files (*.*)|*.*"
        SaveFileDialog.FilterIndex = 1
        SaveFileDialog.OverwritePrompt = True
        SaveFileDialog.Title = "Save File"

        If SaveFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            MalibuSaveDeviceFile(SaveFileDialog.FileName, GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex)
        End If

        SaveFileDialog.Dispose()
        SaveFileDialog = Nothing

    End Sub

    Private Sub MalibuSaveDeviceFile(ByVal fileName As String, ByVal groupIndex As Integer, ByVal deviceIndex As Integer)
        Dim i, x As Integer
        Dim FileStrings(6000) As String
        Dim rowCount As Integer = 0
        Dim fs As System.IO.StreamWriter = Nothing
        Dim crcCalc As String = ""
        Dim reg As Microsoft.Win32.RegistryKey
        Dim checksum As String = MalibuChecksum(groupIndex, deviceIndex)

        If System.Environment.Is64BitOperatingSystem = True Then
            reg = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry64)
        Else
            reg = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry32)
        End If

        Try
            Dim ci As System.Globalization.CultureInfo = System.Globalization.CultureInfo.CreateSpecificCulture("en-us")
            fs = New System.IO.StreamWriter(fileName)
            FileStrings(rowCount) = "XDP System File Version : 3.0"
            rowCount += 1
            FileStrings(rowCount) = "Culture : " + System.Threading.Thread.CurrentThread.CurrentCulture.Name + System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            rowCount += 1
            FileStrings(rowCount) = "Created Date : " + Date.Now.ToString("G", ci)
            rowCount += 1
            FileStrings(rowCount) = "GUI Build : " + My.Application.Info.Version.Build.ToString
            rowCount += 1
            FileStrings(rowCount) = "Created by : " + System.Windows.Forms.SystemInformation.UserName
            rowCount += 1
            Using subKey As Microsoft.Win32.RegistryKey = reg.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion")
                FileStrings(rowCount) = "Company : " + subKey.GetValue("RegisteredOrganization", "").ToString
            End Using
            rowCount += 1
            If GlobalVariables.Use8BitAddress Then
                FileStrings(rowCount) = "i2c Address Format : 8-Bit"
            Else
                FileStrings(rowCount) = "i2c Address Format : 7-Bit"
            End If
            rowCount += 1
            FileStrings(rowCount) = "Number of Devices : 1"
            rowCount += 1
            FileStrings(rowCount) = DeviceInDesign.PartNumber + " - "
            If GlobalVariables.Use8BitAddress Then
                FileStrings(rowCount) = FileStrings(rowCount) + "0x" + Hex(DeviceInDesign.i2cAddress * 2).PadLeft(2, "0"c) + " - "
            Else
                FileStrings(rowCount) = FileStrings(rowCount) + "0x" + Hex(DeviceInDesign.i2cAddress).PadLeft(2, "0"c) + " - "
            End If
            FileStrings(rowCount) = FileStrings(rowCount) + "0x" + checksum
            rowCount += 1
            FileStrings(rowCount) = "//***************************"
            rowCount += 1
            FileStrings(rowCount) = "//Group 0 : " + GlobalVariables.Board.Group(groupIndex).GroupName
            rowCount += 1
            FileStrings(rowCount) = "//Device 0 : " + DeviceInDesign.DeviceText
            rowCount += 1
            FileStrings(rowCount) = "//***************************"
            rowCount += 1
            FileStrings(rowCount) = "Part Number : " + DeviceInDesign.PartNumber
            rowCount += 1
            If GlobalVariables.Use8BitAddress Then
                FileStrings(rowCount) = "i2c Address : 0x" + Hex(DeviceInDesign.i2cAddress * 2).PadLeft(2, "0"c)
            Else
                FileStrings(rowCount) = "i2c Address : 0x" + Hex(DeviceInDesign.i2cAddress).PadLeft(2, "0"c)
            End If
            rowCount += 1
            FileStrings(rowCount) = "Checksum : 0x" + checksum
            rowCount += 1
            FileStrings(rowCount) = "[User Properties]"
            rowCount += 1
            'Save User Properties
            For i = 0 To MalibuUserProperties.Length - 1
                FileStrings(rowCount) = MalibuUserProperties(i) + " = " + DeviceInDesign(MalibuUserProperties(i)).ToString
                rowCount += 1
            Next
            FileStrings(rowCount) = "[End User Properties]"
            rowCount += 1
            FileStrings(rowCount) = "[Config Data] " + DeviceInDesign.PartNumber
            If GlobalVariables.Use8BitAddress Then
                FileStrings(rowCount) = FileStrings(rowCount) + " - 0x" + Hex(DeviceInDesign.i2cAddress * 2).PadLeft(2, "0"c)
            Else
                FileStrings(rowCount) = FileStrings(rowCount) + " - 0x" + Hex(DeviceInDesign.i2cAddress).PadLeft(2, "0"c)
            End If
            rowCount += 1
            'Save Config Data
            'A1530
            For i = 0 To 63
                FileStrings(rowCount) = Hex(i * 16).PadLeft(4, "0"c) + " "
                For x = 0 To 14
                    FileStrings(rowCount) = FileStrings(rowCount) + DeviceInDesign.Buffer(i * 16 + x) + " "
                Next x
                FileStrings(rowCount) = FileStrings(rowCount) + DeviceInDesign.Buffer(i * 16 + x)
                rowCount += 1
            Next i
            FileStrings(rowCount) = "[End Config Data]"
            rowCount += 1
            FileStrings(rowCount) = "[End]"
            rowCount += 1
            fs.WriteLine("//*********************************")
            fs.WriteLine("// Add comments here.")
            fs.WriteLine("// Do not edit any line below CRC32")
            fs.WriteLine("//*********************************")
            crcCalc = Hex(CalculateCRC32(FileStrings, rowCount)).PadLeft(8, "0"c)
            fs.WriteLine("CRC32 : 0x" + crcCalc)
            For i = 0 To rowCount - 1
                fs.WriteLine(FileStrings(i))
            Next i

        Catch ex As Exception
            MsgBox(ex.ToString)

        Finally
            If fs IsNot Nothing Then fs.Close()
            reg.Close()
        End Try

    End Sub

    Private Function GetBufferValue(ByVal register As MalibuRegisterClass) As Integer

        Dim RegStartIndex As Integer = register.Address - (register.Address Mod 2)
        Dim DoubleBuffer As String = Hex2Bin(DeviceInDesign.Buffer(RegStartIndex + 1), -1) & Hex2Bin(DeviceInDesign.Buffer(RegStartIndex), -1)

        GetBufferValue = Bin2Int(DoubleBuffer.Substring(16 - (register.Start + register.Length), register.Length), False)

    End Function

    Private Sub UpdateBufferValue(ByVal register As MalibuRegisterClass, ByVal registerValue As Integer)

        Dim RegStartIndex As Integer = register.Address - (register.Address Mod 2)
        Dim DoubleBuffer As String = Hex2Bin(DeviceInDesign.Buffer(RegStartIndex + 1), -1) & Hex2Bin(DeviceInDesign.Buffer(RegStartIndex), -1)

        'Error Prevention
        If registerValue > 2 ^ register.Length - 1 Then registerValue = CInt(2 ^ register.Length - 1)

        'Update Temporary Buffer
        DoubleBuffer = DoubleBuffer.Substring(0, 16 - (register.Start + register.Length)) & Int2Bin(registerValue, register.Length) & DoubleBuffer.Substring(16 - register.Start)

        'Write to Buffer
        DeviceInDesign.Buffer(RegStartIndex) = Bin2Hex(DoubleBuffer.Substring(8, 8))
        DeviceInDesign.Buffer(RegStartIndex + 1) = Bin2Hex(DoubleBuffer.Substring(0, 8))

    End Sub

    Private Function DecodeLinear11Value(ByVal pmbusCommand As Integer) As Single
        Dim byteLowHex As Byte
        Dim startIndex As Integer
        Dim buffString, tempString As String
        Dim exp, yValue As Single
        startIndex = 512 + (pmbusCommand * 2)
        byteLowHex = CByte("&H" + DeviceInDesign.Buffer(startIndex))
        buffString = Byte2Bin(CByte("&H" + DeviceInDesign.Buffer(startIndex + 1))) + Byte2Bin(byteLowHex)
        tempString = buffString.Substring(5)
        buffString = buffString.Substring(0, 5)

        yValue = Bin2Int(tempString, False)
        exp = Sbin2Sng(buffString)
        DecodeLinear11Value = CSng(yValue * (2 ^ exp))
        Return DecodeLinear11Value
    End Function

    Private Function DecodeLinear16Value(ByVal pmbusCommand As Integer) As Single
        Dim byteLowHex As Byte
        Dim startIndex As Integer
        Dim buffString As String

        startIndex = 512 + (pmbusCommand * 2)
        byteLowHex = CByte("&H" + DeviceInDesign.Buffer(startIndex))	 'get the low byte from the buffer
        buffString = Byte2Bin(CByte("&H" + DeviceInDesign.Buffer(startIndex + 1))) + Byte2Bin(byteLowHex)
        DecodeLinear16Value = CSng(CSng(Bin2Int(buffString, False)) * (2 ^ voutMode))
    End Function

    Private Sub EncodeLinear11Value(ByVal pmbusCommand As Integer, Optional ByVal value As Single = 0.0)
        Dim startIndex As Integer
        Dim buffLowHex As Byte
        Dim buffHighHex As Byte
        Dim exp As Single
        Dim xValue As Single
        startIndex = 512 + (pmbusCommand * 2)

        Select Case pmbusCommand
            Case 51
                If value > 1023.0 Then
                    buffHighHex = CByte(8 + (Math.Round(value) \ 512))
                    buffLowHex = CByte((value / 2) Mod 256)
                Else
                    buffHighHex = CByte((Math.Round(value)) \ 256)
                    buffLowHex = CByte(value Mod 256)
                End If

            Case 41
                exp = -3
                xValue = CSng(Math.Round(value / (2 ^ exp)))
                buffLowHex = CByte(xValue Mod 256)
                buffHighHex = CByte(Bin2Byte(Sng2Bin(exp, 5) & "000") + CByte(xValue \ 256))

            Case 97
                exp = -1
                buffHighHex = CByte(Bin2Byte(Sng2Bin(exp, 5) & "000") + CByte(value \ 256))
                buffLowHex = CByte(value Mod 256)

            Case 39
                exp = -3
                xValue = CSng(value / (2 ^ exp))
                buffHighHex = CByte(Bin2Byte(Sng2Bin(exp, 5) & "000") + CByte(xValue \ 256))
                buffLowHex = CByte(xValue Mod 256)

            Case 70
                exp = -4
                xValue = CSng(Math.Round(value / (2 ^ exp)))
                buffLowHex = CByte(xValue Mod 256)
                buffHighHex = CByte(Bin2Byte(Sng2Bin(exp, 5) & "000") + CByte(xValue \ 256))

            Case 85
                exp = -2
                xValue = CSng(Math.Round(value / (2 ^ exp)))
                buffLowHex = CByte(xValue Mod 256)
                buffHighHex = CByte(Bin2Byte(Sng2Bin(exp, 5) & "000") + CByte(xValue \ 256))

            Case 1, 2, 65, 69, 71, 80
                buffLowHex = CByte(value)

            Case 79, 81
                exp = 0
                xValue = CSng(Math.Round(value / (2 ^ exp)))
                buffLowHex = CByte(xValue Mod 256)
                buffHighHex = CByte(Bin2Byte(Sng2Bin(exp, 5) & "000") + CByte(xValue \ 256))

        End Select
        DeviceInDesign.Buffer(startIndex + 1) = Hex(buffHighHex).PadLeft(2, "0"c)
        DeviceInDesign.Buffer(startIndex) = Hex(buffLowHex).PadLeft(2, "0"c)
    End Sub
    Private Sub EncodeLinear16Value(ByVal pmbusCommand As Integer, ByVal value As Single)
        Dim startIndex As Integer
        Dim buffLowHex As Byte
        Dim buffHighHex As Byte
        Dim exp, xValue As Single
        startIndex = 512 + (pmbusCommand * 2)

        exp = -8
        xValue = CSng(value / (2 ^ exp))
        buffHighHex = CByte(xValue \ 256)
        buffLowHex = CByte(xValue Mod 256)

        DeviceInDesign.Buffer(startIndex + 1) = Hex(buffHighHex).PadLeft(2, "0"c)
        DeviceInDesign.Buffer(startIndex) = Hex(buffLowHex).PadLeft(2, "0"c)
    End Sub
#End Region

End Class
