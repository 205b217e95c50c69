Imports System.IO
Imports TahoeGUI.MalibuR1RegisterModule
Imports Microsoft.Win32
Imports TahoeGUI.MalibuModule

Partial Public Class TDA38740R1Wizard
    Inherits System.Windows.Forms.Form

    Private Sub btnAdvanceOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettingOptions.Click

        btnWriteToDevice.Text = "Next"

        Select Case btnSettingOptions.Text
            Case "Extended Settings"
                SaveBasicSettings()
                RestoreExtendedSettings()
                btnSettingOptions.Text = "Basic Settings"
                tabDesignWizard.SelectedIndex = 1
                Exit Sub

            Case "Basic Settings"

                If MsgBox("Extended Settings will be lost. Continue?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then

                    RestoreBasicSettings()

                    btnSettingOptions.Text = "Extended Settings"
                    tabDesignWizard.SelectedIndex = 0
                End If
                Exit Sub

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

                Size = originalFormSize
                sptDesignWizard.Size = originalSplitterSize


                sptDesignWizard.SplitterDistance = originalSplitDistance
                tabDesignWizard.Size = originalTabSize
        End Select

    End Sub

    Private Sub SaveBasicSettings()
        'Saving general device Info
        DeviceInDesign.DeviceText = txtDeviceName.Text
        DeviceInDesign.LoopNumber(0).LoopText = txtRailName.Text

        DeviceInDesign.LoopNumber(0).nudVin = Convert.ToSingle(nudVin.Value)

        'Verifying if DOCP is calculated by the GUI
        If GetBufferValue(MalibuR1RegisterModule.MalibuR1.ILIM_DOCP_OVERRIDE_PIN) = 1 Then
            EncodeLinear11Value(70, Convert.ToSingle(nudDOCP.Value))
        End If

        'Verifying if AOCP Thresh sel is calculated by the GUI
        If GetBufferValue(MalibuR1RegisterModule.MalibuR1.ILIM_AOCP_OVERRIDE_PIN) = 1 Then
            UpdateBufferValue(MalibuR1RegisterModule.MalibuR1.AOCP_THRESH_SEL, cboAOCP.SelectedIndex)
        End If

        'Verifying if the Zero configuration is calculated by the GUI
        If GetBufferValue(MalibuR1RegisterModule.MalibuR1.LCF_ZERO_OVERRIDE_PIN) = 1 Then
            UpdateBufferValue(MalibuR1RegisterModule.MalibuR1.LOOP_COMPENSATION_FILTER_ZERO_0, cboZeroSettings.SelectedIndex)
        End If

        'Saving Address and Page
        UpdateBufferValue(MalibuR1RegisterModule.MalibuR1.I2C_DEVICE_ADDR, Convert.ToInt32(nudI2cAddress.Value))
        UpdateBufferValue(MalibuR1RegisterModule.MalibuR1.PMB_DEVICE_ADDR, Convert.ToInt32(nudPMBusAddress.Value))


        UpdateBufferValue(MalibuR1RegisterModule.MalibuR1.I2C_DISABLE_ADDR_OFFSET, Bln2Int(chkAddressOffset.Checked = False))
        If chkAddressOffset.Checked Then
            DeviceInDesign.I2CAddressOffset = Hex2Int(txtAddrOffset.Text)
            DeviceInDesign.PMBusAddressOffset = Hex2Int(txtAddrOffset.Text)
        Else
            DeviceInDesign.I2CAddressOffset = 0
            DeviceInDesign.PMBusAddressOffset = 0
        End If
        DeviceInDesign.i2cAddress = CInt("&H" + lblActualI2CAddr.Text)
        DeviceInDesign.LoopNumber(0).PMBusAddress = CInt("&H" + lblActualPMBusAddr.Text)

        'Setting Protocol ID
        Dim ProtocolID As Integer = 0

        If radVR13.Checked Then
            If vidStep = 0.01F Then
                ProtocolID = 4
            ElseIf vidStep = vidSvid5mv Then
                ProtocolID = 7
            End If
        ElseIf radVR14.Checked Then
            If vidStep = 0.01F Then
                ProtocolID = 10
            ElseIf vidStep = vidSvid5mv Then
                ProtocolID = 9
            End If
        End If

        If Not ProtocolID = 0 Then
            UpdateBufferValue(MalibuR1RegisterModule.MalibuR1.SVID_PROTOCOL_ID, ProtocolID)
        End If

        'Update Vout Scale Loop
        EncodeLinear11Value(41, cboVoutScaleLoop.SelectedItem.ToString())

        'Verify if Vboot was calculated by the GUI
        If GetBufferValue(MalibuR1RegisterModule.MalibuR1.VBOOT_OVERRIDE_PIN) = 1 Then
            EncodeLinear16Value(33, cboVboot.SelectedItem.ToString())
        End If

        'Verifying if Relative OVP was calculated by the GUI
        If GetBufferValue(MalibuR1RegisterModule.MalibuR1.ROVP_OVERRIDE_PIN) = 1 Then

            'Verifying if Relative OVP selected was a level or a %
            If GetBufferValue(MalibuR1RegisterModule.MalibuR1.RELATIVE_OVP_THRESH_EN) <> 0 Then
                'Is Level
                UpdateBufferValue(MalibuR1RegisterModule.MalibuR1.RELATIVE_OVP_THRESH, cboROVP.SelectedIndex)

            Else
                EncodeLinear16Value(64, Convert.ToSingle(nudVoutOVFaultLimit.Value))
            End If
        End If

        'Verify if Fixed OVP was calculated by the GUI
        If GetBufferValue(MalibuR1RegisterModule.MalibuR1.FOVP_OVERRIDE_PIN) = 1 Then
            UpdateBufferValue(MalibuR1RegisterModule.MalibuR1.FIXED_OVP_THRESH, cboFOVP.SelectedIndex)
        End If

        'Verify if Fsw was calculated by the GUI
        If GetBufferValue(MalibuR1RegisterModule.MalibuR1.TON_OVERRIDE_PIN) = 1 Then
            EncodeLinear11Value(51, CInt(cboFsw.SelectedItem.ToString()))
        End If
        DeviceInDesign.LoopNumber(0).SwitchFrequency = CSng(cboFsw.SelectedItem.ToString())

        'Verify if FCCM was calculated by the GUI
        If GetBufferValue(MalibuR1RegisterModule.MalibuR1.FCCM_OVERRIDE_PIN) = 1 Then

            If radFCCM.Checked Then
                UpdateBufferValue(MalibuR1RegisterModule.MalibuR1.FCCM_MODE, 1)
            Else
                UpdateBufferValue(MalibuR1RegisterModule.MalibuR1.FCCM_MODE, 0)
            End If
        End If
    End Sub

    Private Sub SaveExtendedSettings()

        'Saving Address and Page
        UpdateBufferValue(MalibuR1RegisterModule.MalibuR1.I2C_DEVICE_ADDR, Convert.ToInt32(nudExtI2CAddress.Value))
        UpdateBufferValue(MalibuR1RegisterModule.MalibuR1.PMB_DEVICE_ADDR, Convert.ToInt32(nudExtPMBusAddress.Value))


        UpdateBufferValue(MalibuR1RegisterModule.MalibuR1.I2C_DISABLE_ADDR_OFFSET, Bln2Int(chkExtUseExtAddressOffset.Checked = False))
        If chkExtUseExtAddressOffset.Checked Then
            DeviceInDesign.I2CAddressOffset = Hex2Int(txtExtAddrOffset.Text)
            DeviceInDesign.PMBusAddressOffset = Hex2Int(txtExtAddrOffset.Text)
        Else
            DeviceInDesign.I2CAddressOffset = 0
            DeviceInDesign.PMBusAddressOffset = 0
        End If
        DeviceInDesign.i2cAddress = CInt("&H" + lblExtActualI2CAddr.Text)
        DeviceInDesign.LoopNumber(0).PMBusAddress = CInt("&H" + lblExtActualPMBusAddr.Text)

        'Saving Ton Rise
        EncodeLinear11Value(97, CDbl(nudExtTonRise.Value) / 0.5)

        'Verify if Tsw was calculated by the GUI
        If GetBufferValue(MalibuR1RegisterModule.MalibuR1.TON_OVERRIDE_PIN) = 1 Then
            EncodeLinear11Value(51, cboExtFsw.SelectedItem.ToString())
        End If
        DeviceInDesign.LoopNumber(0).SwitchFrequency = CSng(cboExtFsw.SelectedItem.ToString())

        'Verifying Start UP Condition Codes
        Dim startupCode As Byte = 0

        Select Case cboExtStartupCondition.SelectedIndex
            Case 0
                startupCode = 2
            Case 1
                startupCode = 26
            Case 2
                If cboExtENPinBehavior.SelectedIndex = 0 Then
                    startupCode = 22
                Else
                    startupCode = 23
                End If
            Case 3
                If cboExtENPinBehavior.SelectedIndex = 0 Then
                    startupCode = 30
                Else
                    startupCode = 31
                End If
        End Select

        EncodeLinear11Value(2, startupCode)

        'Verifying Operation Codes
        Dim operationCode As Byte = 0

        Select Case cboExtOperation.SelectedIndex
            Case 0
                operationCode = 0
            Case 1
                operationCode = 64
            Case 2
                operationCode = 128
            Case 3
                operationCode = 128 + 16 + 4
            Case 4
                operationCode = 128 + 16 + 8
            Case 5
                operationCode = 128 + 32 + 4
            Case 6
                operationCode = 128 + 32 + 8
        End Select
        EncodeLinear11Value(1, operationCode)

        'Update Vout Scale Loop
        EncodeLinear11Value(41, cboVoutScaleLoop.SelectedItem)

        'Verify if Vboot was calculated by the GUI
        If GetBufferValue(MalibuR1RegisterModule.MalibuR1.VBOOT_OVERRIDE_PIN) = 1 Then
            EncodeLinear16Value(33, cboExtVboot.SelectedItem.ToString())
        End If

        'Saving Vout Max
        EncodeLinear16Value(36, Convert.ToSingle(nudExtVoutMax.Value))

        'Saving Vout MarginHigh
        EncodeLinear16Value(37, Convert.ToSingle(nudExtMarginHigh.Value))

        'Saving Vout MarginLow
        EncodeLinear16Value(38, Convert.ToSingle(nudExtMarginLow.Value))

        'Saving Vout Transition Rate
        EncodeLinear11Value(39, Convert.ToSingle(nudExtTransitionRate.Value))

        'Saving OV Fault Response
        Dim OVResponseBin As String = Int2Bin(0, 8)

        If cboExtOVFaultResponse.SelectedIndex <> 0 Then
            If cboExtOVFaultResponse.SelectedIndex = 1 Then
                OVResponseBin = strShutdown + OVResponseBin.Substring(5, 3)
            ElseIf cboExtOVFaultResponse.SelectedIndex = 2 Then
                OVResponseBin = strRetry + Int2Bin(cboExtOVFaultResponseRetry.SelectedIndex, 3) + Int2Bin(cboExtOVFaultResponseDelay.SelectedIndex, 3)
            End If
        End If

        Dim OVResponse As Byte = Bin2Byte(OVResponseBin)
        EncodeLinear11Value(65, OVResponse)

        'Saving UV Fault Response
        Dim UVResponseBin As String = Int2Bin(0, 8)

        If cboExtUVFaultResponse.SelectedIndex <> 0 Then
            If cboExtUVFaultResponse.SelectedIndex = 1 Then
                UVResponseBin = strShutdown + UVResponseBin.Substring(5, 3)
            ElseIf cboExtUVFaultResponse.SelectedIndex = 2 Then
                UVResponseBin = strRetry + Int2Bin(cboExtUVFaultResponseRetry.SelectedIndex, 3) + Int2Bin(cboExtUVFaultResponseDelay.SelectedIndex, 3)
            End If
        End If

        Dim UVResponse As Byte = Bin2Byte(UVResponseBin)
        EncodeLinear11Value(69, UVResponse)

        'Saving OT Warn Limit
        EncodeLinear11Value(81, Convert.ToSingle(nudExtOTWarnLimit.Value))

        'Saving OT Fault Limit
        EncodeLinear11Value(79, Convert.ToSingle(nudExtOTFaultLimit.Value))

        'Saving OT Fault Response
        Dim OTFaultResponse As Byte

        Select Case cboExtOTFaultResponse.SelectedIndex
            Case 0
                OTFaultResponse = 0
            Case 1
                OTFaultResponse = 128
            Case 2
                OTFaultResponse = 192
        End Select
        EncodeLinear11Value(80, OTFaultResponse)

        'Saving AOCP Thresh Sel if no override pin by GUI
        If GetBufferValue(MalibuR1RegisterModule.MalibuR1.ILIM_AOCP_OVERRIDE_PIN) = 1 Then
            UpdateBufferValue(MalibuR1RegisterModule.MalibuR1.AOCP_THRESH_SEL, cboExtAOCP.SelectedIndex)
        End If

        'Saving DOCP if no override pin by GUI
        If GetBufferValue(MalibuR1RegisterModule.MalibuR1.ILIM_DOCP_OVERRIDE_PIN) = 1 Then
            EncodeLinear11Value(70, Convert.ToSingle(nudExtDOCP.Value))
        End If

        'Saving OC Fault Response
        Dim OCResponseBin As String = Int2Bin(0, 8)

        If cboExtOCFaultResponse.SelectedIndex = 0 Then
            OCResponseBin = strShutdown + OCResponseBin.Substring(5, 3)
        ElseIf cboExtOCFaultResponse.SelectedIndex = 1 Then
            OCResponseBin = strRetry + Int2Bin(cboExtOCFaultResponseRetry.SelectedIndex, 3) + Int2Bin(cboExtOCFaultResponseDelay.SelectedIndex, 3)
        End If

        Dim OCResponse As Byte = Bin2Byte(OCResponseBin)
        EncodeLinear11Value(71, OCResponse)

    End Sub


    Private Sub btnSaveDeviceFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSaveDeviceFile.Click

        Dim objSaveFileDialog As New SaveFileDialog()

        objSaveFileDialog.DefaultExt = "xsf"
        objSaveFileDialog.Filter = "XDP System File (*.xsf)|*.xsf|All files (*.*)|*.*"
        objSaveFileDialog.FilterIndex = 1
        objSaveFileDialog.OverwritePrompt = True
        objSaveFileDialog.Title = "Save File"


        If objSaveFileDialog.ShowDialog = DialogResult.OK Then
            MalibuSaveDeviceFile(objSaveFileDialog.FileName, SelectedGroupIndex, SelectedDeviceIndex)
        End If

        objSaveFileDialog.Dispose()
        objSaveFileDialog = Nothing


    End Sub

    Private Sub MalibuSaveDeviceFile(ByVal fileName As String, ByVal groupIndex As Integer, ByVal deviceIndex As Integer)
        Dim swDevice As StreamWriter = Nothing
        Dim arrNotes(6000) As String
        Dim intNotesIndex As Integer = 0
        Dim i As Integer
        Dim j As Integer
        Dim crc32 As String = ""

        Dim getOs64Bits As RegistryKey

        Dim calculatedChecksum As String = MalibuChecksum(groupIndex, deviceIndex)

        'Open the Registry base key associated with the current OS (64bit OS or 32bit OS)
        If Environment.Is64BitOperatingSystem = True Then
            getOs64Bits = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry64)
        Else
            getOs64Bits = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry32)
        End If

        Try

            Dim objProvider As System.Globalization.CultureInfo = Globalization.CultureInfo.CreateSpecificCulture("en-us")

            'Create the File
            swDevice = New StreamWriter(fileName)

            arrNotes(intNotesIndex) = "XDP System File Version : 3.0"
            intNotesIndex += 1

            arrNotes(intNotesIndex) = "Culture : " + Threading.Thread.CurrentThread.CurrentCulture.Name + Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            intNotesIndex += 1

            arrNotes(intNotesIndex) = "Created Date : " + Date.Now.ToString("G", objProvider)
            intNotesIndex += 1

            arrNotes(intNotesIndex) = "GUI Build : " + My.Application.Info.Version.Build.ToString()
            intNotesIndex += 1

            arrNotes(intNotesIndex) = "Created by : " + SystemInformation.UserName
            intNotesIndex += 1


            Using cvKey As RegistryKey = getOs64Bits.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion")
                arrNotes(intNotesIndex) = "Company : " + cvKey.GetValue("RegisteredOrganization", "").ToString()
            End Using
            intNotesIndex += 1

            'Selection Address Format
            If Use8BitAddress Then
                arrNotes(intNotesIndex) = "i2c Address Format : 8-Bit"
            Else
                arrNotes(intNotesIndex) = "i2c Address Format : 7-Bit"
            End If
            intNotesIndex += 1

            arrNotes(intNotesIndex) = "Number of Devices : 1"
            intNotesIndex += 1

            'Starting to save device string

            arrNotes(intNotesIndex) = DeviceInDesign.PartNumber & " - "

            'getting device address
            If Use8BitAddress Then
                arrNotes(intNotesIndex) += "0x" + Hex(DeviceInDesign.i2cAddress * 2).PadLeft(2, "0") & " - "
            Else
                arrNotes(intNotesIndex) += "0x" + Hex(DeviceInDesign.i2cAddress).PadLeft(2, "0") & " - "
            End If
            arrNotes(intNotesIndex) += "0x" + calculatedChecksum

            intNotesIndex += 1

            'Getting device notes
            arrNotes(intNotesIndex) = "//***************************"
            intNotesIndex += 1

            arrNotes(intNotesIndex) = "//Group 0 : " + Board.Group(groupIndex).GroupName
            intNotesIndex += 1

            arrNotes(intNotesIndex) = "//Device 0 : " + DeviceInDesign.DeviceText
            intNotesIndex += 1

            arrNotes(intNotesIndex) = "//***************************"
            intNotesIndex += 1


            arrNotes(intNotesIndex) = "Part Number : " + DeviceInDesign.PartNumber
            intNotesIndex += 1

            'Getting device address
            If Use8BitAddress Then
                arrNotes(intNotesIndex) = "i2c Address : 0x" + Hex(DeviceInDesign.i2cAddress * 2).PadLeft(2, "0")
            Else
                arrNotes(intNotesIndex) = "i2c Address : 0x" + Hex(DeviceInDesign.i2cAddress).PadLeft(2, "0")
            End If
            intNotesIndex += 1

            'Getting device checksum
            arrNotes(intNotesIndex) = "Checksum : 0x" + calculatedChecksum
            intNotesIndex += 1

            arrNotes(intNotesIndex) = "[User Properties]"
            intNotesIndex += 1


            For j = 0 To MalibuUserProperties.Length - 1

                arrNotes(intNotesIndex) = MalibuUserProperties(j) + " = " + DeviceInDesign(MalibuUserProperties(j)).ToString()
                intNotesIndex += 1

            Next j


            arrNotes(intNotesIndex) = "[End User Properties]"
            intNotesIndex += 1

            arrNotes(intNotesIndex) = "[Config Data] " + DeviceInDesign.PartNumber
            'getting device address
            If Use8BitAddress Then
                arrNotes(intNotesIndex) = arrNotes(intNotesIndex) + " - 0x" + Hex(DeviceInDesign.i2cAddress * 2).PadLeft(2, "0")
            Else
                arrNotes(intNotesIndex) = arrNotes(intNotesIndex) + " - 0x" + Hex(DeviceInDesign.i2cAddress).PadLeft(2, "0")
            End If

            intNotesIndex += 1

            For j = 0 To 63
                arrNotes(intNotesIndex) = Hex(j * 16).PadLeft(4, "0") + " "

                For i = 0 To 14

                    arrNotes(intNotesIndex) = arrNotes(intNotesIndex) & DeviceInDesign.Buffer(j * 16 + i) & " "

                Next i

                arrNotes(intNotesIndex) = arrNotes(intNotesIndex) & DeviceInDesign.Buffer(j * 16 + 15)
                intNotesIndex += 1


            Next j

            arrNotes(intNotesIndex) = "[End Config Data]"
            intNotesIndex += 1

            arrNotes(intNotesIndex) = "[End]"
            intNotesIndex += 1

            swDevice.WriteLine("//*********************************")
            swDevice.WriteLine("// Add comments here.")
            swDevice.WriteLine("// Do not edit any line below CRC32")
            swDevice.WriteLine("//*********************************")

            crc32 = Hex(CalculateCRC32(arrNotes, intNotesIndex)).PadLeft(8, "0")

            swDevice.WriteLine("CRC32 : 0x" + crc32)


            'Writing the notes
            For i = 0 To intNotesIndex - 1


                swDevice.WriteLine(arrNotes(i))


            Next i

        Catch ex As System.Exception
            MsgBox(ex.ToString)

        Finally

            If swDevice IsNot Nothing Then
                swDevice.Close()
            End If
            getOs64Bits.Close()

        End Try

    End Sub

    Private Function GetBufferValue(ByVal register As MalibuModule.MalibuRegisterClass) As Integer

        Dim writeAddress As Integer

        writeAddress = register.Address - (register.Address Mod 2)

        ' Calculate 16 bits as string
        ' Swap bytes (LSB, MSB)
        Return Bin2Int((Hex2Bin(DeviceInDesign.Buffer(writeAddress + 1), -1) + _
        Hex2Bin(DeviceInDesign.Buffer(writeAddress), -1)).Substring(16 - (register.Start + register.Length), register.Length), False)

    End Function

    Private Sub UpdateBufferValue(ByVal register As MalibuRegisterClass, ByVal registerValue As Integer)

        ' Get the first address of the current register
        Dim writeAddress As Integer = register.Address - (register.Address Mod 2)


        ' Calculate 16 bits as string 
        ' Swap bytes (LSB, MSB)
        Dim buffer As String = Hex2Bin(DeviceInDesign.Buffer(writeAddress + 1), -1) & _
           Hex2Bin(DeviceInDesign.Buffer(writeAddress), -1)

        If registerValue > 2 ^ register.Length - 1 Then
            registerValue = CInt(2 ^ register.Length - 1)
        End If

        ' Replace the string with the new register value
        buffer =
           buffer.Substring(0, 16 - (register.Start + register.Length)) &
           Int2Bin(registerValue, register.Length) &
           buffer.Substring(16 - register.Start)

        ' Split the string
        ' Swap Bytes (LSB, MSB)
        DeviceInDesign.Buffer(writeAddress) = Bin2Hex(buffer.Substring(8, 8))
        DeviceInDesign.Buffer(writeAddress + 1) = Bin2Hex(buffer.Substring(0, 8))

    End Sub

    Private Function DecodeLinear11Value(ByVal pmbusCommand As Integer) As Single

        Dim pmbusElements As Integer
        Dim mantissa As Byte
        Dim exp As String
        Dim mantissaSng As Single
        Dim expSng As Single

        ' Read the buffer
        pmbusElements = 256 * 2 + pmbusCommand * 2
        ' Swap  byte LSB then MSB
        mantissa = CByte("&H" & DeviceInDesign.Buffer(pmbusElements))


        ' Calculate 16 bits as string 
        ' Swap bytes (LSB, MSB)
        Dim buffer As String = Byte2Bin(CByte("&H" & DeviceInDesign.Buffer(pmbusElements + 1))) & _
           Byte2Bin(mantissa)

        ' Extract exponent and mantissa
        exp = buffer.Substring(0, 5)
        mantissaSng = Bin2Int(buffer.Substring(5), False)

        ' Calculate sign extended integer values
        expSng = Sbin2Sng(exp)

        ' Calculate value
        Return mantissaSng * 2.0 ^ expSng


    End Function


    Private Function DecodeLinear16Value(ByVal pmbusCommand As Integer) As Single

        Dim pmbusElements As Integer
        Dim mantissa As Byte


        ' Read the buffer
        pmbusElements = 256 * 2 + pmbusCommand * 2
        ' Swap  byte LSB then MSB
        mantissa = CByte("&H" & DeviceInDesign.Buffer(pmbusElements))


        ' Calculate 16 bits as string 
        ' Swap bytes (LSB, MSB)
        Dim buffer As String = Byte2Bin(CByte("&H" & DeviceInDesign.Buffer(pmbusElements + 1))) & _
           Byte2Bin(mantissa)


        ' Calculate value
        Return Bin2Int(buffer.Substring(0), False) * 2.0 ^ voutMode


    End Function

    Private Sub EncodeLinear11Value(ByVal pmbusCommand As Integer, Optional ByVal value As Single = 0.0F)

        Dim pmbusElements As Integer
        pmbusElements = 256 * 2 + pmbusCommand * 2
        Dim mantissaLow As Byte
        Dim mantissaHigh As Byte
        Dim exp As Single
        Dim mantissa As Single

        Select Case pmbusCommand

            Case 51
                If value > 1023 Then
                    mantissaHigh = 8 + CLng(Math.Round(value)) \ 512
                    mantissaLow = (value / 2) Mod 256
                Else
                    mantissaHigh = CLng(Math.Round(value)) \ 256
                    mantissaLow = value Mod 256
                End If
            Case 41
                exp = -3
                mantissa = Math.Round(value / 2 ^ exp)

                mantissaLow = mantissa Mod 256
                mantissaHigh = Bin2Byte(Sng2Bin(exp, 5) + "000") + CLng(Math.Round(mantissa)) \ 256

            Case 97
                exp = -1
                mantissaHigh = Bin2Byte(Sng2Bin(exp, 5) + "000") + CLng(Math.Round(value)) \ 256
                mantissaLow = value Mod 256

            Case 39
                exp = -3
                mantissa = (value / 2 ^ exp)
                mantissaHigh = Bin2Byte(Sng2Bin(exp, 5) + "000") + CLng(Math.Round(mantissa)) \ 256
                mantissaLow = mantissa Mod 256
            Case 70
                exp = -4
                mantissa = Math.Round(value / 2 ^ exp)

                mantissaLow = mantissa Mod 256
                mantissaHigh = Bin2Byte(Sng2Bin(exp, 5) + "000") + CLng(Math.Round(mantissa)) \ 256

            Case 85
                exp = -2
                mantissa = Math.Round(value / 2 ^ exp)

                mantissaLow = mantissa Mod 256
                mantissaHigh = Bin2Byte(Sng2Bin(exp, 5) + "000") + CLng(Math.Round(mantissa)) \ 256

            Case 1, 2, 65, 69, 71, 80
                mantissaLow = value Mod 256

            Case 79, 81
                exp = 0
                mantissa = Math.Round(value / 2 ^ exp)

                mantissaLow = mantissa Mod 256
                mantissaHigh = Bin2Byte(Sng2Bin(exp, 5) + "000") + CLng(Math.Round(mantissa)) \ 256

        End Select

        ' Write Bytes
        DeviceInDesign.Buffer(pmbusElements + 1) = Hex(mantissaHigh).PadLeft(2, "0")
        DeviceInDesign.Buffer(pmbusElements) = Hex(mantissaLow).PadLeft(2, "0")

    End Sub

    Private Sub EncodeLinear16Value(ByVal pmbusCommand As Integer, ByVal value As Single)

        Dim pmbusElements As Integer
        pmbusElements = 256 * 2 + pmbusCommand * 2
        Dim mantissaLow As Byte
        Dim mantissaHigh As Byte
        Dim exp As Single
        Dim mantissa As Single


        exp = -8
        mantissa = value / 2 ^ exp
        mantissaHigh = mantissa \ 256
        mantissaLow = mantissa Mod 256

        ' Write Bytes
        DeviceInDesign.Buffer(pmbusElements + 1) = Hex(mantissaHigh).PadLeft(2, "0")
        DeviceInDesign.Buffer(pmbusElements) = Hex(mantissaLow).PadLeft(2, "0")
    End Sub
End Class
