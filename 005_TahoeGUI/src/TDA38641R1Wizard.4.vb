Imports TahoeGUI.MalibuR1RegisterModule

Partial Public Class TDA38641R1Wizard
    Inherits Form

    Private Sub MalibuSaveDeviceFile(ByVal fileName As String, ByVal groupIndex As Integer, ByVal deviceIndex As Integer)
        ' This file is used when saving a single device on a board to the device library.

        Dim i As Integer, j As Integer
        Dim fileContent(6000) As String
        Dim fileIndex As Integer = 0
        Dim writer As System.IO.StreamWriter = Nothing
        Dim crc As String = ""
        Dim registryKey As Microsoft.Win32.RegistryKey
        Dim checksum As String = MalibuChecksum(groupIndex, deviceIndex)     ' the info is not using I2C page buffer

        If Environment.Is64BitOperatingSystem = True Then
            registryKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry64)
        Else
            registryKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry32)
        End If

        Try
            Dim cultureInfo As System.Globalization.CultureInfo = System.Globalization.CultureInfo.CreateSpecificCulture("en-us")
            writer = New System.IO.StreamWriter(fileName)
            fileContent(fileIndex) = "XDP System File Version : 3.0" : fileIndex += 1
            fileContent(fileIndex) = "Culture : " & Threading.Thread.CurrentThread.CurrentCulture.Name & System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator : fileIndex += 1
            fileContent(fileIndex) = "Created Date : " & System.DateTime.Now.ToString("G", cultureInfo) : fileIndex += 1
            fileContent(fileIndex) = "GUI Build : " & My.Application.Info.Version.Build.ToString() : fileIndex += 1
            fileContent(fileIndex) = "Created by : " & SystemInformation.UserName : fileIndex += 1
            Using subKey As Microsoft.Win32.RegistryKey = registryKey.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion")
                fileContent(fileIndex) = "Company : " & subKey.GetValue("RegisteredOrganization", "").ToString : fileIndex += 1
            End Using
            If GlobalVariables.Use8BitAddress = True Then
                fileContent(fileIndex) = "i2c Address Format : 8-Bit"
            Else
                fileContent(fileIndex) = "i2c Address Format : 7-Bit"
            End If
            fileIndex += 1
            fileContent(fileIndex) = "Number of Devices : 1" : fileIndex += 1
            fileContent(fileIndex) = DeviceInDesign.PartNumber & " - "
            If GlobalVariables.Use8BitAddress = True Then
                fileContent(fileIndex) &= "0x" & Hex(DeviceInDesign.i2cAddress * 2).PadLeft(2, "0") & " - "
            Else
                fileContent(fileIndex) &= "0x" & Hex(DeviceInDesign.i2cAddress).PadLeft(2, "0") & " - "
            End If
            fileContent(fileIndex) &= "0x" & checksum : fileIndex += 1
            fileContent(fileIndex) = "//***************************" : fileIndex += 1
            fileContent(fileIndex) = "//Group 0 : " & GlobalVariables.Board.Group(groupIndex).GroupName : fileIndex += 1
            fileContent(fileIndex) = "//Device 0 : " & DeviceInDesign.DeviceText : fileIndex += 1
            fileContent(fileIndex) = "//***************************" : fileIndex += 1
            fileContent(fileIndex) = "Part Number : " & DeviceInDesign.PartNumber : fileIndex += 1
            If GlobalVariables.Use8BitAddress = True Then
                fileContent(fileIndex) = "i2c Address : 0x" & Hex(DeviceInDesign.i2cAddress * 2).PadLeft(2, "0") : fileIndex += 1
            Else
                fileContent(fileIndex) = "i2c Address : 0x" & Hex(DeviceInDesign.i2cAddress).PadLeft(2, "0") : fileIndex += 1
            End If
            fileContent(fileIndex) = "Checksum : 0x" & checksum : fileIndex += 1
            fileContent(fileIndex) = "[User Properties]" : fileIndex += 1
            For i = 0 To MalibuUserProperties.Length - 1
                fileContent(fileIndex) = MalibuUserProperties(i) & " = " & DeviceInDesign(MalibuUserProperties(i)).ToString
                fileIndex += 1
            Next
            fileContent(fileIndex) = "[End User Properties]" : fileIndex += 1
            fileContent(fileIndex) = "[Config Data] " & DeviceInDesign.PartNumber
            If GlobalVariables.Use8BitAddress = True Then
                fileContent(fileIndex) &= " - 0x" & Hex(DeviceInDesign.i2cAddress * 2).PadLeft(2, "0")
            Else
                fileContent(fileIndex) &= " - 0x" & Hex(DeviceInDesign.i2cAddress).PadLeft(2, "0")
            End If
            fileIndex += 1
            For i = 0 To &H3F
                fileContent(fileIndex) = Hex(i * 16).PadLeft(4, "0") & " "
                For j = 0 To 14
                    fileContent(fileIndex) &= DeviceInDesign.Buffer(i * 16 + j) & " "
                Next
                fileContent(fileIndex) &= DeviceInDesign.Buffer(i * 16 + j)
                fileIndex += 1
            Next
            fileContent(fileIndex) = "[End Config Data]" : fileIndex += 1
            fileContent(fileIndex) = "[End]" : fileIndex += 1

            writer.WriteLine("//*********************************")
            writer.WriteLine("// Add comments here.")
            writer.WriteLine("// Do not edit any line below CRC32")
            writer.WriteLine("//*********************************")
            crc = Hex(CalculateCRC32(fileContent, fileIndex)).PadLeft(8, "0")
            writer.WriteLine("CRC32 : 0x" & crc)
            For i = 0 To fileIndex - 1
                writer.WriteLine(fileContent(i))
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            If writer IsNot Nothing Then writer.Close()
            registryKey.Close()
        End Try

    End Sub

    Private Function GetBufferValue(ByVal register As MalibuModule.MalibuRegisterClass) As Integer

        Dim byteAddress As Integer = register.Address - register.Address Mod 2

        Return UtilityModule.Bin2Int(
            (UtilityModule.Hex2Bin(DeviceInDesign.Buffer(byteAddress + 1), -1) &
            UtilityModule.Hex2Bin(DeviceInDesign.Buffer(byteAddress), -1)).Substring(16 - (register.Start + register.Length),
            register.Length), False)

    End Function

    Private Sub UpdateBufferValue(ByVal register As MalibuModule.MalibuRegisterClass, ByVal registerValue As Integer)

        Dim byteAddress As Integer = register.Address - register.Address Mod 2, textBuffer As String

        textBuffer = UtilityModule.Hex2Bin(DeviceInDesign.Buffer(byteAddress + 1), -1) & UtilityModule.Hex2Bin(DeviceInDesign.Buffer(byteAddress), -1)
        If registerValue > 2 ^ register.Length - 1 Then registerValue = 2 ^ register.Length - 1
        textBuffer = textBuffer.Substring(0, 16 - (register.Start + register.Length)) & UtilityModule.Int2Bin(registerValue, register.Length) & textBuffer.Substring(16 - register.Start)
        DeviceInDesign.Buffer(byteAddress) = UtilityModule.Bin2Hex(textBuffer.Substring(8, 8))
        DeviceInDesign.Buffer(byteAddress + 1) = UtilityModule.Bin2Hex(textBuffer.Substring(0, 8))

    End Sub

    Private Function DecodeLinear11Value(ByVal pmbusCommand As Integer) As Single

        Dim byteAddress As Integer = &H200 + pmbusCommand * 2, exponent As Single, mantissa As Integer

        Dim lowByte As Byte = "&H" & DeviceInDesign.Buffer(byteAddress)
        Dim tempData As String = UtilityModule.Byte2Bin(CByte("&H" & DeviceInDesign.Buffer(byteAddress + 1))) & UtilityModule.Byte2Bin(lowByte)
        Dim textMantissa As String = tempData.Substring(5)
        Dim textExp As String = tempData.Substring(0, 5)

        mantissa = UtilityModule.Bin2Int(textMantissa, False)
        exponent = UtilityModule.Sbin2Sng(textExp)

        Return mantissa * 2 ^ exponent

    End Function

    Private Function DecodeLinear16Value(ByVal pmbusCommand As Integer) As Single

        Dim byteAddress As Integer = &H200 + pmbusCommand * 2

        Dim lowByte As Byte = "&H" & DeviceInDesign.Buffer(byteAddress)
        Dim tempData As String = UtilityModule.Byte2Bin(CByte("&H" & DeviceInDesign.Buffer(byteAddress + 1))) & UtilityModule.Byte2Bin(lowByte)

        Return UtilityModule.Bin2Int(tempData, False) * 2 ^ voutMode

    End Function

    Private Sub EncodeLinear11Value(ByVal pmbusCommand As Integer, Optional ByVal value As Single = 0)

        Dim byteAddress As Integer = &H200 + pmbusCommand * 2, high As Byte, low As Byte, exponent As Single, mantissa As Single

        Select Case pmbusCommand
            Case &H33
                If value > 1023 Then
                    high = 8 + CLng(value) \ 512
                    low = (value / 2) Mod 256
                Else
                    high = CLng(value) \ 256
                    low = value Mod 256
                End If
            Case &H29 ' 5 bits of 0 plus Y=-3
                exponent = -3
                mantissa = CLng(value / 2 ^ exponent)
                low = mantissa Mod 256
                high = UtilityModule.Bin2Byte(UtilityModule.Sng2Bin(exponent, 5) & "000") + CByte(mantissa \ 256)
            Case &H61 ' 5 bits of 0 plus Y=-1
                exponent = -1
                high = UtilityModule.Bin2Byte(UtilityModule.Sng2Bin(exponent, 5) & "000") + CByte(CLng(value) \ 256)
                low = value Mod 256
            Case &H27  ' 5 bits of 0 plus Y=-3
                exponent = -3
                mantissa = value / 2 ^ exponent
                high = UtilityModule.Bin2Byte(UtilityModule.Sng2Bin(exponent, 5) & "000") + CByte(mantissa \ 256)
                low = mantissa Mod 256
            Case &H46  ' 5 bits of 0 plus Y=-4
                exponent = -4
                mantissa = CLng(value / 2 ^ exponent)
                low = mantissa Mod 256
                high = UtilityModule.Bin2Byte(UtilityModule.Sng2Bin(exponent, 5) & "000") + CByte(mantissa \ 256)
            Case &H55 ' 5 bits of 0 plus Y=-2
                exponent = -2
                mantissa = CLng(value / 2 ^ exponent)
                low = mantissa Mod 256
                high = UtilityModule.Bin2Byte(UtilityModule.Sng2Bin(exponent, 5) & "000") + CByte(mantissa \ 256)
            Case &H4F, &H51
                exponent = 0
                mantissa = CLng(value / 2 ^ exponent)
                low = mantissa Mod 256
                high = UtilityModule.Bin2Byte(UtilityModule.Sng2Bin(exponent, 5) & "000") + CByte(mantissa \ 256)
        End Select

        DeviceInDesign.Buffer(byteAddress + 1) = Hex(high).PadLeft(2, "0")
        DeviceInDesign.Buffer(byteAddress) = Hex(low).PadLeft(2, "0")

    End Sub

    Private Sub EncodeLinear16Value(ByVal pmbusCommand As Integer, ByVal value As Single)

        ' This function assume the VOUT_MODE register is already set

        Dim byteAddress As Integer = &H200 + pmbusCommand * 2, high As Byte, low As Byte
        Dim temp As Single = value / 2 ^ voutMode

        high = CLng(temp) \ 256
        low = CLng(temp) Mod 256

        DeviceInDesign.Buffer(byteAddress + 1) = Hex(high).PadLeft(2, "0")
        DeviceInDesign.Buffer(byteAddress) = Hex(low).PadLeft(2, "0")

    End Sub

    Private Sub WriteToDevice()

        Dim writeResult As Integer = 0

        If (GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).i2cOK Or UsbCommandModule.ForceI2cPMBusOk) And GlobalVariables.OnLineMode Then

            Dim addressOffset As Integer = 0

            If GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, MalibuR1.I2C_DISABLE_ADDR_OFFSET) = 0 Then
                MalibuReadRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, MalibuR1.ADDR_PIN_VALUE)
                addressOffset = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, MalibuR1.ADDR_PIN_VALUE)
            End If

            Dim designI2cAddress As Integer = GetBufferValue(MalibuR1.I2C_DEVICE_ADDR)

            ' Update reference design i2c address
            ' Not resetting I2CAddressOffset, it should have the same value as inside device
            i2cWriteRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, MalibuR1.I2C_DEVICE_ADDR.Address)
            Dim intTemp As Integer = designI2cAddress + addressOffset
            GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).i2cAddress = CType(intTemp, Byte)
            GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).I2CAddressOffset = CByte(addressOffset)

            ' Write address on board
            Dim boardAddressOffset As Integer = 0
            ' Not reading address value if it is disabled; no needs in this case
            If GetBufferValue(MalibuR1.I2C_DISABLE_ADDR_OFFSET) = 0 Then
                MalibuReadRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, MalibuR1.ADDR_PIN_VALUE)
                boardAddressOffset = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, MalibuR1.ADDR_PIN_VALUE)
                ' Since the address offset is read without delay (40 ms), show warning if address change
                If boardAddressOffset <> DeviceInDesign.I2CAddressOffset Then
                    MsgBox("Actual address offset on board is " & boardAddressOffset & vbCrLf &
                           "The address offset entered in Design Wizard is " & DeviceInDesign.I2CAddressOffset & vbCrLf & vbCrLf &
                           "The GUI will use the actual address offset on board.")
                End If
                ' The actual address offset on board must be used, otherwise the V(bus) 40 ms address change violates
                DeviceInDesign.I2CAddressOffset = CByte(boardAddressOffset)
            End If
            i2cWriteRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, MalibuR1.I2C_DISABLE_ADDR_OFFSET.Address)
            intTemp = designI2cAddress + boardAddressOffset
            GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).i2cAddress = CType(intTemp, Byte)
            GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).I2CAddressOffset = CByte(boardAddressOffset)

            GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex) = DeviceInDesign

            ' Write to device and update register values
            writeResult = WriteMalibu(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex)
            If writeResult = 0 Then
                MainForm.tssMessage.Text = "Ready"
                MainForm.tssMessage.ForeColor = Color.Black
            ElseIf writeResult = -1 Then
                MainForm.tssMessage.Text = "Check USB cable connections"
                MainForm.tssMessage.ForeColor = Color.Red
            Else
                MainForm.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                MainForm.tssMessage.ForeColor = Color.Red
            End If
        Else
            GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex) = DeviceInDesign
        End If ' Otherwise do not write to device
    End Sub

End Class
