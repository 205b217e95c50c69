Imports TahoeGUI.MalibuModule
Imports TahoeGUI.MalibuR1RegisterModule
Imports TahoeGUI.UtilityModule
Imports Microsoft.Win32

Partial Public Class TDA38640R2Wizard
    Inherits System.Windows.Forms.Form

#Region "Click Handlers"

    Private Sub btnAdvanceOptions_Click(sender As System.Object, e As System.EventArgs) Handles btnSettingOptions.Click

        btnWriteToDevice.Text = "Next"
        Select Case btnSettingOptions.Text
            Case "Extended Settings"
                SaveBasicSettings()
                RestoreExtendedSettings()
                btnSettingOptions.Text = "Basic Settings"
                tabDesignWizard.SelectedIndex = 1
            Case "Basic Settings"
                If MsgBox("Extended Settings will be lost. Continue?", MsgBoxStyle.OkCancel) <> MsgBoxResult.Ok Then
                    Exit Sub
                End If

                RestoreBasicSettings()
                btnSettingOptions.Text = "Extended Settings"
                tabDesignWizard.SelectedIndex = 0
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

#End Region

#Region "Load and Save Wizard Settings"

    Private Sub SaveBasicSettings()

        DeviceInDesign.DeviceText = txtDeviceName.Text
        DeviceInDesign.LoopNumber(0).LoopText = txtRailName.Text
        DeviceInDesign.LoopNumber(0).nudVin = Convert.ToSingle(nudVin.Value)

        Select Case DeviceInDesign.DeviceMode
            Case "SVID"
                UpdateBufferValue(MalibuR1.SVID_ICC_MAX, CInt(nudIccMax.Value))
            Case "PMBus"
                EncodeLinear11Value(70, nudIccMax.Value)

        End Select

        UpdateBufferValue(MalibuR1.AOCP_THRESH_SEL, cboAOCP.SelectedIndex)
        UpdateBufferValue(MalibuR1.LOOP_COMPENSATION_FILTER_ZERO_0, cboZeroSettings.SelectedIndex)

        UpdateBufferValue(MalibuR1.I2C_DEVICE_ADDR, nudI2cAddress.Value)
        UpdateBufferValue(MalibuR1.I2C_DISABLE_ADDR_OFFSET, Bln2Int(Not chkAddressOffset.Checked))
        DeviceInDesign.I2CAddressOffset = If(chkAddressOffset.Checked, Hex2Int(txtAddrOffset.Text), 0)
        DeviceInDesign.i2cAddress = CInt("&H" & lblActualI2CAddr.Text)
        UpdateBufferValue(MalibuR1.SVID_LOCAL_ADDRESS, CInt(nudSvidAddress.Value))
        UpdateBufferValue(MalibuR1.SVID_ALLCALL_ACT, cboAllCallAddr.SelectedIndex)

        Dim vrmode As Integer = 0
        If radVR13.Checked Then

            If vidStep = 0.01F Then
                vrmode = 4
            ElseIf vidStep = 0.005F Then
                vrmode = 7
            End If

        ElseIf radVR14.Checked Then

            If vidStep = 0.01F Then
                vrmode = 10
            ElseIf vidStep = 0.005F Then
                vrmode = 9
            End If

        End If

        If vrmode <> 0 Then UpdateBufferValue(MalibuR1.SVID_PROTOCOL_ID, vrmode)

        Dim vboot As Integer = 0
        If nudVboot.Value = 0 Then
            vboot = &HFE
        Else
            vboot = CInt(Convert.ToSingle(nudVboot.Value) / vidStep - 49)
        End If
        UpdateBufferValue(MalibuR1.SVID_VBOOT, vboot)

        UpdateBufferValue(MalibuR1.RELATIVE_OVP_THRESH, cboROVP.SelectedIndex)
        UpdateBufferValue(MalibuR1.FIXED_OVP_THRESH, cboFOVP.SelectedIndex)

        EncodeLinear11Value(51, CInt(cboFsw.SelectedItem))
        DeviceInDesign.LoopNumber(0).SwitchFrequency = CSng(cboFsw.SelectedItem)
        If radFCCM.Checked Then
            UpdateBufferValue(MalibuR1.FCCM_MODE, 1)
        Else
            UpdateBufferValue(MalibuR1.FCCM_MODE, 0)
        End If

    End Sub

    Private Sub SaveExtendedSettings()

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

        EncodeLinear11Value(97, nudExtTonRise.Value / 0.5)

        EncodeLinear11Value(51, cboExtFsw.SelectedItem.ToString)
        DeviceInDesign.LoopNumber(0).SwitchFrequency = CSng(cboExtFsw.SelectedItem.ToString)

        Dim enVal As Byte
        Select Case cboExtStartupCondition.SelectedIndex
            Case 0  'Use External Control
                enVal = 2
            Case 1  'Ignore External Control
                enVal = 26
            Case 2  'Rising Edge Triggers
                If cboExtENPinBehavior.SelectedIndex = 0 Then    'PowerUP/High=ON/Low=OFF+Fault
                    enVal = 22
                Else    'PowerUP/High=ON/Low=OFF&Discharge+Fault
                    enVal = 23
                End If

            Case 3  'Falling Edge Triggers
                If cboExtENPinBehavior.SelectedIndex = 0 Then    'PowerUP/High=ON/Low=OFF+Fault
                    enVal = 30
                Else    'PowerUP/High=ON/Low=OFF&Discharge+Fault
                    enVal = 31
                End If

        End Select
        EncodeLinear11Value(2, enVal)

        Dim opVal As Byte
        Select Case cboExtOperation.SelectedIndex
            Case 0  'Regulator Off
                opVal = 0
            Case 1  'Regulator On without Margining
                opVal = 64
            Case 2  'Regulator On with PWM Switching, if ENABLE
                opVal = 128
            Case 3  'Regulator On with Voltage Margin Low, if ENABLE
                opVal = 148
            Case 4  'Regulator On with Voltage Margin Low, if ENABLE
                opVal = 152
            Case 5  'Regulator On with Voltage Margin High, if ENABLE
                opVal = 164
            Case 6  'Regulator On with Voltage Margin High, if ENABLE
                opVal = 168
        End Select
        EncodeLinear11Value(1, opVal)

        Dim vbootVal As Integer
        If nudVboot.Value <> 0 Then vbootVal = CInt(Convert.ToSingle(nudVboot.Value) / vidStep - 49)
        EncodeLinear16Value(36, Convert.ToSingle(nudExtVoutMax.Value))
        EncodeLinear16Value(37, Convert.ToSingle(nudExtMarginHigh.Value))
        EncodeLinear16Value(38, Convert.ToSingle(nudExtMarginLow.Value))
        EncodeLinear11Value(39, Convert.ToSingle(nudExtTransitionRate.Value))

        Dim cmdOVFault As String = Int2Bin(0, 8)
        If cboExtOVFaultResponse.SelectedIndex <> 0 Then
            If cboExtOVFaultResponse.SelectedIndex = 1 Then
                cmdOVFault = strShutdown & cmdOVFault.Substring(5, 3)
            ElseIf cboExtOVFaultResponse.SelectedIndex = 2 Then
                cmdOVFault = strRetry & Int2Bin(cboExtOVFaultResponseRetry.SelectedIndex, 3) _
                             & Int2Bin(cboExtOVFaultResponseDelay.SelectedIndex, 3)
            End If
        End If
        Dim ovf As Byte
        ovf = Bin2Byte(cmdOVFault)
        EncodeLinear11Value(65, ovf)

        Dim cmdUVFault As String = Int2Bin(0, 8)
        If cboExtUVFaultResponse.SelectedIndex <> 0 Then
            If cboExtUVFaultResponse.SelectedIndex = 1 Then
                cmdUVFault = strShutdown & cmdUVFault.Substring(5, 3)
            ElseIf cboExtUVFaultResponse.SelectedIndex = 2 Then
                cmdUVFault = strRetry & Int2Bin(cboExtUVFaultResponseRetry.SelectedIndex, 3) _
                             & Int2Bin(cboExtUVFaultResponseDelay.SelectedIndex, 3)
            End If
        End If
        Dim uvf As Byte
        uvf = Bin2Byte(cmdUVFault)
        EncodeLinear11Value(69, uvf)

        EncodeLinear11Value(81, Convert.ToSingle(nudExtOTWarnLimit.Value))
        EncodeLinear11Value(79, Convert.ToSingle(nudExtOTFaultLimit.Value))

        Dim cmdOTFault As Byte
        Select Case cboExtOTFaultResponse.SelectedIndex
            Case 0
                cmdOTFault = 0
            Case 1
                cmdOTFault = 128
            Case 2
                cmdOTFault = 192
        End Select
        EncodeLinear11Value(80, cmdOTFault)

        UpdateBufferValue(MalibuR1.AOCP_THRESH_SEL, cboExtAOCP.SelectedIndex)
        EncodeLinear11Value(70, Convert.ToSingle(nudExtDOCP.Value))

        Dim cmdOCFault As String = Int2Bin(0, 8)
        If cboExtOCFaultResponse.SelectedIndex = 0 Then
            cmdOCFault = strShutdown & cmdOCFault.Substring(5, 3)
        ElseIf cboExtOCFaultResponse.SelectedIndex = 1 Then
            cmdOCFault = strRetry & Int2Bin(cboExtOCFaultResponseRetry.SelectedIndex, 3) _
                         & Int2Bin(cboExtOCFaultResponseDelay.SelectedIndex, 3)
        End If
        Dim oc As Byte
        oc = Bin2Byte(cmdOCFault)
        EncodeLinear11Value(71, oc)

        UpdateBufferValue(MalibuR1.SVID_LOCAL_ADDRESS, nudExtSvidAddress.Value)
        UpdateBufferValue(MalibuR1.SVID_ALLCALL_ACT, cboExtAllCallAddr.SelectedIndex)
        UpdateBufferValue(MalibuR1.SVID_ICC_MAX, CInt(nudExtIccMax.Value))
        UpdateBufferValue(MalibuR1.SVID_PWR_IN_MAX, nudExtPinMax.Value / 2)
        UpdateBufferValue(MalibuR1.SVID_TEMP_MAX, nudExtTempMax.Value - 64)
        UpdateBufferValue(MalibuR1.SVID_ALERT_DELAY, CInt(nudExtAlertDelay.Value))
        UpdateBufferValue(MalibuR1.SVID_SLEW_RATE_FAST, cboExtSlewRateFast.SelectedIndex)
        UpdateBufferValue(MalibuR1.SVID_SLEW_RATE_SLOW, cboExtSlewRateSlow.SelectedIndex)

        Dim vrmode As Integer = 0
        If radExtVR13.Checked Then
            If vidStep = 0.01F Then
                vrmode = 4
            ElseIf vidStep = 0.005F Then
                vrmode = 7
            End If
            DeviceInDesign.VRMode = "VR13.0"
        ElseIf radExtVR14.Checked Then
            If vidStep = 0.01F Then
                vrmode = 10
            ElseIf vidStep = 0.005F Then
                vrmode = 9
            End If
            DeviceInDesign.VRMode = "VR14.0"
        End If

        If vrmode <> 0 Then UpdateBufferValue(MalibuR1.SVID_PROTOCOL_ID, vrmode)

    End Sub

#End Region

#Region "Save Device File"

    Private Sub btnSaveDeviceFile_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveDeviceFile.Click

        Dim fd As System.Windows.Forms.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()

        fd.DefaultExt = "xsf"
        fd.Filter = "XDP System File (*.xsf)|*.xsf|All files (*.*)|*.*"
        fd.FilterIndex = 1
        fd.OverwritePrompt = True
        fd.Title = "Save File"

        If fd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            MalibuSaveDeviceFile(fd.FileName, GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex)
        End If
        fd.Dispose()
        fd = Nothing

    End Sub

    Private Sub MalibuSaveDeviceFile(fileName As String, groupIndex As Integer, deviceIndex As Integer)

        Dim i, j As Integer
        Dim arrLine(6000) As String
        Dim lastLine As Integer = 0
        Dim objCrcFile As System.IO.StreamWriter = Nothing
        Dim crc32 As String = ""
        Dim checksum As String
        Dim winReg As RegistryKey
        checksum = MalibuChecksum(groupIndex, deviceIndex)
        If Environment.Is64BitOperatingSystem Then
            winReg = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry64)
        Else
            winReg = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry32)
        End If

        Try
            ' The created date is written in the en-us format.
            Dim writerCulture = Globalization.CultureInfo.CreateSpecificCulture("en-us")
            objCrcFile = New System.IO.StreamWriter(fileName)

            arrLine(lastLine) = "XDP System File Version : 3.0"
            lastLine = lastLine + 1

            arrLine(lastLine) = "Culture : " & System.Threading.Thread.CurrentThread.CurrentCulture.Name & System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            lastLine = lastLine + 1

            arrLine(lastLine) = "Created Date : " & DateTime.Now.ToString("G", writerCulture)
            lastLine = lastLine + 1

            arrLine(lastLine) = "GUI Build : " & My.Application.Info.Version.Build.ToString()
            lastLine = lastLine + 1

            arrLine(lastLine) = "Created by : " & SystemInformation.UserName
            lastLine = lastLine + 1

            Using versionKey As RegistryKey = winReg.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion")
                arrLine(lastLine) = "Company : " & versionKey.GetValue("RegisteredOrganization", "").ToString
            End Using
            lastLine = lastLine + 1

            If GlobalVariables.Use8BitAddress Then
                arrLine(lastLine) = "i2c Address Format : 8-Bit"
            Else
                arrLine(lastLine) = "i2c Address Format : 7-Bit"
            End If
            lastLine = lastLine + 1

            arrLine(lastLine) = "Number of Devices : 1"
            lastLine = lastLine + 1

            arrLine(lastLine) = DeviceInDesign.PartNumber & " - "
            If GlobalVariables.Use8BitAddress Then
                arrLine(lastLine) = arrLine(lastLine) & "0x" & Hex(DeviceInDesign.i2cAddress * 2).PadLeft(2, "0"c) & " - "
            Else
                arrLine(lastLine) = arrLine(lastLine) & "0x" & Hex(DeviceInDesign.i2cAddress).PadLeft(2, "0"c) & " - "
            End If
            arrLine(lastLine) = arrLine(lastLine) & "0x" & checksum
            lastLine = lastLine + 1

            arrLine(lastLine) = "//***************************"
            lastLine = lastLine + 1

            arrLine(lastLine) = "//Group 0 : " & GlobalVariables.Board.Group(groupIndex).GroupName
            lastLine = lastLine + 1

            arrLine(lastLine) = "//Device 0 : " & DeviceInDesign.DeviceText
            lastLine = lastLine + 1

            arrLine(lastLine) = "//***************************"
            lastLine = lastLine + 1

            arrLine(lastLine) = "Part Number : " & DeviceInDesign.PartNumber
            lastLine = lastLine + 1

            If GlobalVariables.Use8BitAddress Then
                arrLine(lastLine) = "i2c Address : 0x" & Hex(DeviceInDesign.i2cAddress * 2).PadLeft(2, "0"c)
            Else
                arrLine(lastLine) = "i2c Address : 0x" & Hex(DeviceInDesign.i2cAddress).PadLeft(2, "0"c)
            End If
            lastLine = lastLine + 1

            arrLine(lastLine) = "Checksum : 0x" & checksum
            lastLine = lastLine + 1

            arrLine(lastLine) = "[User Properties]"
            lastLine = lastLine + 1

            ' Save User Properties
            For i = 0 To MalibuUserProperties.Length - 1
                arrLine(lastLine) = MalibuUserProperties(i) & " = " & DeviceInDesign(MalibuUserProperties(i)).ToString
                lastLine = lastLine + 1
            Next

            arrLine(lastLine) = "[End User Properties]"
            lastLine = lastLine + 1

            ' Store the loop buffer by building up 1 line at a time
            arrLine(lastLine) = "[Config Data] " & DeviceInDesign.PartNumber
            If GlobalVariables.Use8BitAddress Then
                arrLine(lastLine) = arrLine(lastLine) & " - 0x" & Hex(DeviceInDesign.i2cAddress * 2).PadLeft(2, "0"c)
            Else
                arrLine(lastLine) = arrLine(lastLine) & " - 0x" & Hex(DeviceInDesign.i2cAddress).PadLeft(2, "0"c)
            End If
            lastLine = lastLine + 1

            For i = 0 To 63
                arrLine(lastLine) = Hex(i * 16).PadLeft(4, "0"c) & " "

                For j = 0 To 14
                    arrLine(lastLine) = arrLine(lastLine) & DeviceInDesign.Buffer(i * 16 + j) & " "
                Next

                arrLine(lastLine) = arrLine(lastLine) & DeviceInDesign.Buffer(i * 16 + j)
                lastLine = lastLine + 1
            Next

            arrLine(lastLine) = "[End Config Data]"
            lastLine = lastLine + 1

            arrLine(lastLine) = "[End]"
            lastLine = lastLine + 1

            ' Write the first 4 lines to the file. DO NOT WRITE TO THESE LINES
            objCrcFile.WriteLine("//*********************************")
            objCrcFile.WriteLine("// Add comments here.")
            objCrcFile.WriteLine("// Do not edit any line below CRC32")
            objCrcFile.WriteLine("//*********************************")

            crc32 = Hex(CalculateCRC32(arrLine, lastLine)).PadLeft(8, "0"c)
            objCrcFile.WriteLine("CRC32 : 0x" & crc32)

            ' Write the information of the device to the file.
            For i = 0 To lastLine - 1
                objCrcFile.WriteLine(arrLine(i))
            Next

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            If objCrcFile IsNot Nothing Then objCrcFile.Close()
            winReg.Close()
        End Try

    End Sub

#End Region

#Region "Helper Functions"

    Private Function GetBufferValue(register As MalibuModule.MalibuRegisterClass) As Integer

        Dim bufStartIdx As Integer = register.Address - register.Address Mod 2
        Dim bufString As String = Hex2Bin(DeviceInDesign.Buffer(bufStartIdx + 1), -1) & Hex2Bin(DeviceInDesign.Buffer(bufStartIdx), -1)
        Dim ibin As String = bufString.Substring(16 - (register.Start + register.Length), register.Length)
        Return Bin2Int(ibin, False)

    End Function

    Private Sub UpdateBufferValue(register As MalibuModule.MalibuRegisterClass, registerValue As Integer)

        Dim bufStartIdx As Integer = register.Address - register.Address Mod 2
        Dim bufString As String = Hex2Bin(DeviceInDesign.Buffer(bufStartIdx + 1), -1) & Hex2Bin(DeviceInDesign.Buffer(bufStartIdx), -1)
        If registerValue > (2 ^ register.Length) - 1 Then registerValue = 2 ^ register.Length - 1
        bufString = bufString.Substring(0, 16 - (register.Start + register.Length)) & Int2Bin(registerValue, register.Length) & bufString.Substring(16 - register.Start)

        DeviceInDesign.Buffer(bufStartIdx) = Bin2Hex(bufString.Substring(8, 8))
        DeviceInDesign.Buffer(bufStartIdx + 1) = Bin2Hex(bufString.Substring(0, 8))

    End Sub

    Private Function DecodeLinear11Value(pmbusCommand As Integer) As Single

        Dim i, m As String
        Dim bufStartIdx As Integer
        Dim lsb As Byte

        bufStartIdx = 256 * 2 + pmbusCommand * 2
        lsb = CByte("&H" & DeviceInDesign.Buffer(bufStartIdx))

        '* Assemble the linear 11 data
        Dim bufString As String = Byte2Bin(CByte("&H" & DeviceInDesign.Buffer(bufStartIdx + 1))) & Byte2Bin(lsb)
        m = bufString.Substring(5)
        i = bufString.Substring(0, 5)

        '* Derive the value = (M * 2^I)
        Dim mInt As Single = Bin2Int(m, False)
        Dim iSng As Single = Sbin2Sng(i)
        Return CSng(mInt * 2 ^ iSng)

    End Function

    Private Function DecodeLinear16Value(pmbusCommand As Integer) As Single

        Dim bufStartIdx As Integer
        Dim lsb As Byte

        bufStartIdx = 256 * 2 + pmbusCommand * 2
        lsb = CByte("&H" & DeviceInDesign.Buffer(bufStartIdx))

        '* Assemble the linear 16 data
        Dim bufString As String = Byte2Bin(CByte("&H" & DeviceInDesign.Buffer(bufStartIdx + 1))) & Byte2Bin(lsb)

        '* Derive the value = (M * 2^VOUT_MODE)
        Return CSng(Bin2Int(bufString, False) * 2 ^ voutMode)

    End Function

    Private Sub EncodeLinear11Value(pmbusCommand As Integer, Optional value As Single = 0)

        Dim bufStartIdx As Integer = 256 * 2 + pmbusCommand * 2
        Dim i, m As Byte
        Dim ival, mval As Single

        Select Case pmbusCommand
            Case 51 ' Switching Frequency - VID Step / kHz
                If value > 1023 Then
                    m = 8 + value \ 512
                    i = CByte((value / 2) Mod 256)

                Else
                    m = value \ 256
                    i = CByte(value Mod 256)

                End If

            Case 41 'Current Warning Threshold - A
                ival = -3
                mval = Math.Round(value / 2 ^ ival)
                i = CByte(mval Mod 256)
                m = Bin2Byte(Sng2Bin(ival, 5) & "000") + CByte(mval \ 256)

            Case 97    ' Rise Time - us
                ival = -1
                m = Bin2Byte(Sng2Bin(ival, 5) & "000") + CByte(value \ 256)
                i = CByte(value Mod 256)

            Case 39   ' Margin Transition - mV/Us
                ival = -3
                mval = value / 2 ^ ival
                m = Bin2Byte(Sng2Bin(ival, 5) & "000") + CByte(mval \ 256)
                i = CByte(mval Mod 256)

            Case 70   ' DCM Threshold Max - A
                ival = -4
                mval = Math.Round(value / 2 ^ ival)
                i = CByte(mval Mod 256)
                m = Bin2Byte(Sng2Bin(ival, 5) & "000") + CByte(mval \ 256)

            Case 85    ' PSI_TH - A
                ival = -2
                mval = Math.Round(value / 2 ^ ival)
                i = CByte(mval Mod 256)
                m = Bin2Byte(Sng2Bin(ival, 5) & "000") + CByte(mval \ 256)

            Case 1, 2, 65, 69, 71, 80 ' Single byte commands
                i = CByte(value)

            Case 79, 81 ' OT_FAULT_LIMIT & OT_WARN_LIMIT
                ival = 0
                mval = Math.Round(value / 2 ^ ival)
                i = CByte(mval Mod 256)
                m = Bin2Byte(Sng2Bin(ival, 5) & "000") + CByte(mval \ 256)

        End Select

        DeviceInDesign.Buffer(bufStartIdx + 1) = Hex(m).PadLeft(2, "0"c)
        DeviceInDesign.Buffer(bufStartIdx) = Hex(i).PadLeft(2, "0"c)

    End Sub

    Private Sub EncodeLinear16Value(pmbusCommand As Integer, value As Single)

        Dim bufStartIdx As Integer
        Dim msb As Byte
        Dim lsb As Byte

        bufStartIdx = 256 * 2 + pmbusCommand * 2

        Dim m As Single = value / (2 ^ voutMode)

        '* Calculate the Msb
        msb = CByte(m \ 256)

        '* Calculate the Lsb
        lsb = CByte(m Mod 256)

        DeviceInDesign.Buffer(bufStartIdx + 1) = Hex(msb).PadLeft(2, "0"c)
        DeviceInDesign.Buffer(bufStartIdx) = Hex(lsb).PadLeft(2, "0"c)

    End Sub

#End Region

End Class
