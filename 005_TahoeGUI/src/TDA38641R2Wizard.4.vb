Imports System.IO
Imports System.Math
Imports Microsoft.Win32
Imports System.Globalization
Imports System.Threading

Partial Public Class TDA38641R2Wizard
    Inherits System.Windows.Forms.Form

#Region " Structure and Class Declarations "

#End Region

#Region " Subroutines "

    Private Sub MalibuSaveDeviceFile(ByVal fileName As String, ByVal groupIndex As Integer, ByVal deviceIndex As Integer)
        Dim LinesOfData(6000) As String
        Dim LineCount As Integer = 0
        Dim MyStreamWriter As StreamWriter = Nothing
        Dim checksum As String = ""
        Dim j As Integer

        Dim currentDeviceChecksum As String = MalibuModule.MalibuChecksum(groupIndex, deviceIndex)

        Dim currentKey As Microsoft.Win32.RegistryKey
        If System.Environment.Is64BitOperatingSystem Then
            currentKey = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry64)
        Else
            currentKey = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry32)
        End If
        Try
            Dim usCulture As CultureInfo = CultureInfo.CreateSpecificCulture("en-us")
            MyStreamWriter = New System.IO.StreamWriter(fileName)
            LinesOfData(LineCount) = "XDP System File Version : 3.0"
            LineCount += 1
            LinesOfData(LineCount) = "Culture : " & System.Threading.Thread.CurrentThread.CurrentCulture.Name & CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            LineCount += 1
            LinesOfData(LineCount) = "Created Date : " & DateTime.Now.ToString("G", usCulture)
            LineCount += 1
            LinesOfData(LineCount) = "GUI Build : " & My.Application.Info.Version.Build.ToString
            LineCount += 1
            LinesOfData(LineCount) = "Created by : " & SystemInformation.UserName
            LineCount += 1
            Using versionKey As RegistryKey = currentKey.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion")
                LinesOfData(LineCount) = "Company : " & CStr(versionKey.GetValue("RegisteredOrganization", "").ToString)
            End Using
            LineCount += 1

            If (Use8BitAddress) Then
                LinesOfData(LineCount) = "i2c Address Format : 8-Bit"
            Else
                LinesOfData(LineCount) = "i2c Address Format : 7-Bit"
            End If
            LineCount += 1
            LinesOfData(LineCount) = "Number of Devices : 1"
            LineCount += 1
            LinesOfData(LineCount) = DeviceInDesign.PartNumber & " - "
            If (Use8BitAddress) Then
                LinesOfData(LineCount) &= "0x" & Hex(DeviceInDesign.i2cAddress * 2).PadLeft(2, "0") & " - "
            Else
                LinesOfData(LineCount) &= "0x" & Hex(DeviceInDesign.i2cAddress).PadLeft(2, "0") & " - "
            End If
            LinesOfData(LineCount) &= "0x" & currentDeviceChecksum
            LineCount += 1
            LinesOfData(LineCount) = "//***************************"
            LineCount += 1
            LinesOfData(LineCount) = "//Group 0 : " & Board.Group(groupIndex).GroupName
            LineCount += 1
            LinesOfData(LineCount) = "//Device 0 : " & DeviceInDesign.DeviceText
            LineCount += 1
            LinesOfData(LineCount) = "//***************************"
            LineCount += 1
            LinesOfData(LineCount) = "Part Number : " & DeviceInDesign.PartNumber
            LineCount += 1
            If (Use8BitAddress) Then
                LinesOfData(LineCount) = "i2c Address : 0x" & Hex(DeviceInDesign.i2cAddress * 2).PadLeft(2, "0")
            Else
                LinesOfData(LineCount) = "i2c Address : 0x" & Hex(DeviceInDesign.i2cAddress).PadLeft(2, "0")
            End If
            LineCount += 1
            LinesOfData(LineCount) = "Checksum : 0x" & currentDeviceChecksum
            LineCount += 1
            LinesOfData(LineCount) = "[User Properties]"
            LineCount += 1
            For j = 0 To MalibuModule.MalibuUserProperties.Length - 1
                LinesOfData(LineCount) = MalibuModule.MalibuUserProperties(j) & " = " & DeviceInDesign.UserProperty(MalibuModule.MalibuUserProperties(j)).ToString
                LineCount += 1
            Next
            LinesOfData(LineCount) = "[End User Properties]"
            LineCount += 1
            LinesOfData(LineCount) = "[Config Data] " & DeviceInDesign.PartNumber
            If Use8BitAddress Then
                LinesOfData(LineCount) &= " - 0x" & Hex(DeviceInDesign.i2cAddress * 2).PadLeft(2, "0")
            Else
                LinesOfData(LineCount) &= " - 0x" & Hex(DeviceInDesign.i2cAddress).PadLeft(2, "0")
            End If
            LineCount += 1
            For i As Integer = 0 To 63
                LinesOfData(LineCount) = Hex(i * 16).PadLeft(4, "0") & " "
                For j = 0 To 14
                    LinesOfData(LineCount) &= DeviceInDesign.Buffer((i * 16) + j) & " "
                Next
                LinesOfData(LineCount) &= DeviceInDesign.Buffer((i * 16) + j)
                LineCount += 1
            Next
            LinesOfData(LineCount) = "[End Config Data]"
            LineCount += 1

            LinesOfData(LineCount) = "[End]"
            LineCount += 1

            MyStreamWriter.WriteLine("//*********************************")
            MyStreamWriter.WriteLine("// Add comments here.")
            MyStreamWriter.WriteLine("// Do not edit any line below CRC32")
            MyStreamWriter.WriteLine("//*********************************")
            checksum = Hex(CalculateCRC32(LinesOfData, LineCount)).PadLeft(8, "0")
            MyStreamWriter.WriteLine("CRC32 : 0x" & checksum)

            For i As Integer = 0 To LineCount - 1
                MyStreamWriter.WriteLine(LinesOfData(i))
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            If MyStreamWriter IsNot Nothing Then MyStreamWriter.Close()
            currentKey.Close()
        End Try
    End Sub

    Private Function GetBufferValue(ByVal register As MalibuModule.MalibuRegisterClass) As Integer
        Dim bufferAddress As Integer = register.Address - (register.Address Mod 2)
        Dim bufferBin As String = Hex2Bin(DeviceInDesign.Buffer(bufferAddress + 1), -1) & Hex2Bin(DeviceInDesign.Buffer(bufferAddress), -1)
        Return Bin2Int(bufferBin.Substring(16 - (register.Start + register.Length), register.Length), False)
    End Function

    Private Sub UpdateBufferValue(ByVal register As MalibuModule.MalibuRegisterClass, ByVal registerValue As Integer)
        Dim bufferAddress As Integer = register.Address - (register.Address Mod 2)
        Dim bufferBin As String = Hex2Bin(DeviceInDesign.Buffer(bufferAddress + 1), -1) & Hex2Bin(DeviceInDesign.Buffer(bufferAddress), -1)

        If registerValue > 2 ^ register.Length - 1 Then registerValue = CInt(2 ^ register.Length - 1)
        bufferBin = bufferBin.Substring(0, 16 - (register.Start + register.Length)) & Int2Bin(registerValue, register.Length) & bufferBin.Substring(16 - register.Start)
        DeviceInDesign.Buffer(bufferAddress) = Bin2Hex(bufferBin.Substring(8, 8))
        DeviceInDesign.Buffer(bufferAddress + 1) = Bin2Hex(bufferBin.Substring(0, 8))
    End Sub

    Private Function DecodeLinear11Value(ByVal pmbusCommand As Integer) As Single
        Dim lowByte As Byte
        Dim mantissa As String
        Dim exponent As String
        Dim exponentValue As Single

        Dim bufferIndex As Integer = 512 + (pmbusCommand * 2)
        lowByte = CByte("&H" & DeviceInDesign.Buffer(bufferIndex))

        Dim data As String = Byte2Bin(CByte("&H" & DeviceInDesign.Buffer(bufferIndex + 1))) & Byte2Bin(lowByte)
        mantissa = data.Substring(5)
        exponent = data.Substring(0, 5)

        Dim mantissaValue As Single = Bin2Int(mantissa, False)
        exponentValue = Sbin2Sng(exponent)
        Return CSng(mantissaValue * (2 ^ exponentValue))
    End Function

    Private Function DecodeLinear16Value(ByVal pmbusCommand As Integer) As Single
        Dim lowByte As Byte

        Dim bufferIndex As Integer = 512 + (pmbusCommand * 2)
        lowByte = CByte("&H" & DeviceInDesign.Buffer(bufferIndex))

        Dim data As String = Byte2Bin(CByte("&H" & DeviceInDesign.Buffer(bufferIndex + 1))) & Byte2Bin(lowByte)

        Return CSng(Bin2Int(data, False) * (2 ^ voutMode))
    End Function

    Private Sub EncodeLinear11Value(ByVal pmbusCommand As Integer, Optional ByVal value As Single = 0)
        Dim bufferIndex As Integer = 512 + (pmbusCommand * 2)
        Dim lowByte As Byte
        Dim highByte As Byte

        Select Case pmbusCommand

            Case 51
                If value > 1023 Then
                    highByte = CByte(8 + CLng(value) \ 512)
                    lowByte = CByte((value / 2) Mod 256)
                Else
                    highByte = CByte(CLng(value) \ 256)
                    lowByte = CByte(value Mod 256)
                End If

            Case 41
                'Exponent is always -3 which gives X = value / 2 ^-3
                Dim exponent As Single = -3
                Dim mantissa As Single = CLng(value / (2 ^ exponent))
                lowByte = CByte(mantissa Mod 256)
                highByte = Bin2Byte(Sng2Bin(exponent, 5) & "000") + CByte(CLng(mantissa) \ 256)

            Case 97
                'Exponent is always -1
                Dim exponent As Single = -1
                highByte = Bin2Byte(Sng2Bin(exponent, 5) & "000") + CByte(CLng(value) \ 256)
                lowByte = CByte(value Mod 256)

            Case 39
                'Exponent is always -3 which gives X = value / 2 ^-3
                Dim exponent As Single = -3
                Dim mantissa As Single = CLng(value / (2 ^ exponent))
                highByte = Bin2Byte(Sng2Bin(exponent, 5) & "000") + CByte(CLng(mantissa) \ 256)
                lowByte = CByte(mantissa Mod 256)

            Case 70
                'Exponent is always -4 which gives X = value / 2 ^-4
                Dim exponent As Single = -4
                Dim mantissa As Single = CLng(value / (2 ^ exponent))
                lowByte = CByte(mantissa Mod 256)
                highByte = Bin2Byte(Sng2Bin(exponent, 5) & "000") + CByte(CLng(mantissa) \ 256)

            Case 85
                'Exponent is always -2 which gives X = value / 2 ^-2
                Dim exponent As Single = -2
                Dim mantissa As Single = CLng(value / (2 ^ exponent))
                lowByte = CByte(mantissa Mod 256)
                highByte = Bin2Byte(Sng2Bin(exponent, 5) & "000") + CByte(CLng(mantissa) \ 256)

            Case 79, 81

                'Exponent is always 0 which gives X = value / 2 ^0
                Dim exponent As Single = 0
                Dim mantissa As Single = CLng(value / (2 ^ exponent))
                lowByte = CByte(mantissa Mod 256)
                highByte = Bin2Byte(Sng2Bin(exponent, 5) & "000") + CByte(CLng(mantissa) \ 256)

        End Select

        DeviceInDesign.Buffer(bufferIndex + 1) = Hex(highByte).PadLeft(2, "0")
        DeviceInDesign.Buffer(bufferIndex) = Hex(lowByte).PadLeft(2, "0")
    End Sub

    Private Sub EncodeLinear16Value(ByVal pmbusCommand As Integer, ByVal value As Single)
        Dim bufferIndex As Integer = 512 + (pmbusCommand * 2)

        Dim mantissa As Single = CLng(value / (2 ^ voutMode))

        Dim lowByte As Byte
        Dim highByte As Byte
        highByte = CByte(CLng(mantissa) \ 256)
        lowByte = CByte(mantissa Mod 256)

        DeviceInDesign.Buffer(bufferIndex + 1) = Hex(highByte).PadLeft(2, "0")
        DeviceInDesign.Buffer(bufferIndex) = Hex(lowByte).PadLeft(2, "0")
    End Sub

    Private Sub WriteToDevice()
        Dim returnStatus As Integer = 0

        If (((Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK) Or (ForceI2cPMBusOk)) And (OnLineMode = True)) Then
            Dim currentOffset As Integer = 0
            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.I2C_DISABLE_ADDR_OFFSET) = 0 Then
                MalibuReadRegister(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.ADDR_PIN_VALUE)
                currentOffset = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.ADDR_PIN_VALUE)
            End If
            Dim i2cDeviceAddressValue As Integer = GetBufferValue(MalibuR1.I2C_DEVICE_ADDR)

            'Store the device base address in I2C_DEVICE_ADDR in the Malibu
            i2cWriteRegister(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.I2C_DEVICE_ADDR.Address)

            Dim effectiveAddress As Integer = i2cDeviceAddressValue + currentOffset

            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress = CByte(effectiveAddress)
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).I2CAddressOffset = CByte(currentOffset)

            'If the i2c address offset of the device is disabled, read the address offset from hardware.
            'If the read address offset is not equal to the value set in Design Wizard, save the value read from hardware.
            'If the offset is disabled, the offset value does not matter as the device i2c address is independent of the offset
            Dim actualI2CAddressOffset As Integer = 0
            If GetBufferValue(MalibuR1.I2C_DISABLE_ADDR_OFFSET) = 0 Then
                MalibuReadRegister(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.ADDR_PIN_VALUE)
                actualI2CAddressOffset = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.ADDR_PIN_VALUE)
                If actualI2CAddressOffset <> DeviceInDesign.I2CAddressOffset Then
                    MsgBox("Actual address offset on board is " & actualI2CAddressOffset & vbNewLine & "The address offset entered in Design Wizard is " & CStr(DeviceInDesign.I2CAddressOffset) & vbNewLine & vbNewLine &
                           "The GUI will use the actual address offset on board.")
                End If
                DeviceInDesign.I2CAddressOffset = CByte(actualI2CAddressOffset)
            End If

            i2cWriteRegister(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.I2C_DISABLE_ADDR_OFFSET.Address)
            effectiveAddress = i2cDeviceAddressValue + actualI2CAddressOffset

            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress = CByte(effectiveAddress)
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).I2CAddressOffset = CByte(actualI2CAddressOffset)

            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex) = DeviceInDesign

            returnStatus = WriteMalibu(SelectedGroupIndex, SelectedDeviceIndex)

            If returnStatus = 0 Then
                MainForm.tssMessage.Text = "Ready"
                MainForm.tssMessage.ForeColor = Drawing.Color.Black
            ElseIf returnStatus = -1 Then
                MainForm.tssMessage.Text = "Check USB cable connections"
                MainForm.tssMessage.ForeColor = Drawing.Color.Red
            Else
                MainForm.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                MainForm.tssMessage.ForeColor = Drawing.Color.Red
            End If
        Else
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex) = DeviceInDesign
        End If
    End Sub

#End Region

End Class
