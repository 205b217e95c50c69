Option Explicit On
Option Infer Off

Imports System.IO
Imports System.Globalization
Imports System.Threading
Imports Microsoft.Win32

Partial Public Class TDA38641Wizard
    Inherits System.Windows.Forms.Form

    Private Sub MalibuSaveDeviceFile(ByVal fileName As String, ByVal groupIndex As Integer, ByVal deviceIndex As Integer)
        Dim ListOfOutputRows(6000) As String
        Dim LineCount As Integer = 0
        Dim I As Integer
        Dim J As Integer
        Dim objWriter As System.IO.StreamWriter = Nothing
        Dim crc32 As String = ""
        Dim deviceChecksum As String = MalibuChecksum(groupIndex, deviceIndex)
        Dim userCulture As System.Globalization.CultureInfo

        Dim regKey As Microsoft.Win32.RegistryKey

        If (System.Environment.Is64BitOperatingSystem) Then
            regKey = RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry64)
        Else
            regKey = RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry32)
        End If


        Try
            userCulture = CultureInfo.CreateSpecificCulture("en-us")

            'Define file name and path
            objWriter = New System.IO.StreamWriter(fileName)

            ListOfOutputRows(LineCount) = "XDP System File Version : 3.0"
            LineCount += 1
            ListOfOutputRows(LineCount) = "Culture : " & Thread.CurrentThread.CurrentCulture.Name & System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            LineCount += 1
            ListOfOutputRows(LineCount) = "Created Date : " & DateTime.Now.ToString("G", userCulture)

            LineCount += 1
            ListOfOutputRows(LineCount) = "GUI Build : " & My.Application.Info.Version.Build.ToString
            LineCount += 1
            ListOfOutputRows(LineCount) = "Created by : " & SystemInformation.UserName
            LineCount += 1
            Using cvKey As Microsoft.Win32.RegistryKey = regKey.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion")
                ListOfOutputRows(LineCount) = "Company : " & cvKey.GetValue("RegisteredOrganization", "").ToString
            End Using
            LineCount += 1
            If (GlobalVariables.Use8BitAddress = True) Then
                ListOfOutputRows(LineCount) = "i2c Address Format : 8-Bit"
            Else
                ListOfOutputRows(LineCount) = "i2c Address Format : 7-Bit"
            End If
            LineCount += 1
            ListOfOutputRows(LineCount) = "Number of Devices : 1"

            LineCount += 1
            ListOfOutputRows(LineCount) = DeviceInDesign.PartNumber & " - "
            If (GlobalVariables.Use8BitAddress = True) Then
                ListOfOutputRows(LineCount) = ListOfOutputRows(LineCount) & "0x" & Hex(DeviceInDesign.i2cAddress * 2).PadLeft(2, "0"c) & " - "
            Else
                ListOfOutputRows(LineCount) = ListOfOutputRows(LineCount) & "0x" & Hex(DeviceInDesign.i2cAddress).PadLeft(2, "0"c) & " - "
            End If
            ListOfOutputRows(LineCount) = ListOfOutputRows(LineCount) & "0x" & deviceChecksum
            LineCount += 1
            ListOfOutputRows(LineCount) = "//***************************"


            LineCount += 1
            ListOfOutputRows(LineCount) = "//Group 0 : " & GlobalVariables.Board.Group(groupIndex).GroupName
            LineCount += 1
            ListOfOutputRows(LineCount) = "//Device 0 : " & DeviceInDesign.DeviceText
            LineCount += 1
            ListOfOutputRows(LineCount) = "//***************************"

            LineCount += 1
            ListOfOutputRows(LineCount) = "Part Number : " & DeviceInDesign.PartNumber
            LineCount += 1
            If (GlobalVariables.Use8BitAddress = True) Then
                ListOfOutputRows(LineCount) = "i2c Address : 0x" & Hex(DeviceInDesign.i2cAddress * 2).PadLeft(2, "0"c)
            Else
                ListOfOutputRows(LineCount) = "i2c Address : 0x" & Hex(DeviceInDesign.i2cAddress).PadLeft(2, "0"c)
            End If
            LineCount += 1

            ListOfOutputRows(LineCount) = "Checksum : 0x" & deviceChecksum
            LineCount += 1

            ListOfOutputRows(LineCount) = "[User Properties]"
            LineCount += 1
            For I = 0 To MalibuUserProperties.Length - 1
                ListOfOutputRows(LineCount) = MalibuUserProperties(I) & " = " & DeviceInDesign(MalibuUserProperties(I)).ToString
                LineCount += 1
            Next

            ListOfOutputRows(LineCount) = "[End User Properties]"
            LineCount += 1
            ListOfOutputRows(LineCount) = "[Config Data] " & DeviceInDesign.PartNumber
            If (GlobalVariables.Use8BitAddress = True) Then
                ListOfOutputRows(LineCount) = ListOfOutputRows(LineCount) & " - 0x" & Hex(DeviceInDesign.i2cAddress * 2).PadLeft(2, "0"c)
            Else
                ListOfOutputRows(LineCount) = ListOfOutputRows(LineCount) & " - 0x" & Hex(DeviceInDesign.i2cAddress).PadLeft(2, "0"c)
            End If


            LineCount += 1
            For I = 0 To 63
                ListOfOutputRows(LineCount) = Hex(I * 16).PadLeft(4, "0"c) & " "
                For J = 0 To 14
                    ListOfOutputRows(LineCount) = ListOfOutputRows(LineCount) & DeviceInDesign.Buffer(I * 16 + J) & " "
                Next
                ListOfOutputRows(LineCount) = ListOfOutputRows(LineCount) & DeviceInDesign.Buffer(I * 16 + J)
                LineCount += 1
            Next

            ListOfOutputRows(LineCount) = "[End Config Data]"
            LineCount += 1
            ListOfOutputRows(LineCount) = "[End]"
            LineCount += 1

            'Write header
            objWriter.WriteLine("//*********************************")
            objWriter.WriteLine("// Add comments here.")
            objWriter.WriteLine("// Do not edit any line below CRC32")
            objWriter.WriteLine("//*********************************")
            ' Calculate CRC32
            crc32 = Hex(CalculateCRC32(ListOfOutputRows, LineCount)).PadLeft(8, "0"c)
            ' Write CRC32
            objWriter.WriteLine("CRC32 : 0x" & crc32)

            For I = 0 To (LineCount - 1)
                objWriter.WriteLine(ListOfOutputRows(I))
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            If objWriter IsNot Nothing Then
                objWriter.Close()
            End If
            regKey.Close()
        End Try

    End Sub

    Private Function GetBufferValue(ByVal register As MalibuRegisterClass) As Integer
        Dim addr As Integer
        Dim value As String

        ' Get data from buffer base on start and length
        addr = register.Address - (register.Address Mod 2)
        value = Hex2Bin(DeviceInDesign.Buffer(addr + 1), -1) & Hex2Bin(DeviceInDesign.Buffer(addr), -1)
        Return Bin2Int(value.Substring(16 - (register.Start + register.Length), register.Length), False)
    End Function

    Private Sub UpdateBufferValue(ByVal register As MalibuRegisterClass, ByVal registerValue As Integer)
        Dim addr As Integer
        Dim value As String

        ' Get data from buffer base on start and length
        addr = register.Address - (register.Address Mod 2)
        value = Hex2Bin(DeviceInDesign.Buffer(addr + 1), -1) & Hex2Bin(DeviceInDesign.Buffer(addr), -1)

        If registerValue > 2 ^ register.Length - 1 Then registerValue = 2 ^ register.Length - 1
        value = value.Substring(0, 16 - (register.Start + register.Length)) & Int2Bin(registerValue, register.Length) & value.Substring(16 - register.Start)

        DeviceInDesign.Buffer(addr) = Bin2Hex(value.Substring(8, 8))
        DeviceInDesign.Buffer(addr + 1) = Bin2Hex(value.Substring(0, 8))
    End Sub

    Private Function DecodeLinear11Value(ByVal pmbusCommand As Integer) As Single
        Dim addr As Integer
        Dim value As String
        Dim lsb As Byte
        Dim MantissaBin, ExponentBin As String
        Dim MantissaInt As Single
        Dim ExponentSng As Single

        ' Get data from buffer base on start and length
        addr = 512 + pmbusCommand * 2
        lsb = "&H" & DeviceInDesign.Buffer(addr)
        value = Byte2Bin("&H" & DeviceInDesign.Buffer(addr + 1)) & Byte2Bin(lsb)

        MantissaBin = value.Substring(5)
        ExponentBin = value.Substring(0, 5)
        MantissaInt = Bin2Int(MantissaBin, False)
        ExponentSng = Sbin2Sng(ExponentBin)

        Return MantissaInt * (2 ^ ExponentSng)
    End Function

    Private Function DecodeLinear16Value(ByVal pmbusCommand As Integer) As Single
        Dim addr As Integer
        Dim value As String
        Dim lsb As Byte

        addr = 512 + pmbusCommand * 2
        lsb = "&H" & DeviceInDesign.Buffer(addr)
        value = Byte2Bin("&H" & DeviceInDesign.Buffer(addr + 1)) & Byte2Bin(lsb)

        Return Bin2Int(value, False) * (2 ^ voutMode)
    End Function

    Private Sub EncodeLinear11Value(ByVal pmbusCommand As Integer,
    Optional ByVal value As Single = 0)
        Dim addr As Integer
        Dim MantissaByte1, ExponentByte As Byte
        Dim Mantissa, newExponent As Single

        addr = 512 + (pmbusCommand * 2)


        If pmbusCommand = 51 Then
            If value > 1023 Then
                ExponentByte = (8 + value \ 512)
                MantissaByte1 = CByte((value / 2) Mod 256)
            Else
                ExponentByte = value \ 256
                MantissaByte1 = CByte(value Mod 256)
            End If
        ElseIf pmbusCommand = 41 Then
            newExponent = -3
            Mantissa = Math.Round(value / (2 ^ newExponent))
            MantissaByte1 = CByte(Mantissa Mod 256)
            ExponentByte = Bin2Byte(Sng2Bin(newExponent, 5) & "000") + CByte(Mantissa \ 256)
        ElseIf pmbusCommand = 97 Then
            newExponent = -1
            ExponentByte = Bin2Byte(Sng2Bin(newExponent, 5) & "000") + CByte(value \ 256)
            MantissaByte1 = CByte(value Mod 256)
        ElseIf pmbusCommand = 39 Then
            newExponent = -3
            Mantissa = value / (2 ^ newExponent)
            ExponentByte = Bin2Byte(Sng2Bin(newExponent, 5) & "000") + CByte(Mantissa \ 256)
            MantissaByte1 = CByte(Mantissa Mod 256)
        ElseIf pmbusCommand = 70 Then
            newExponent = -4
            Mantissa = Math.Round(value / (2 ^ newExponent))
            MantissaByte1 = CByte(Mantissa Mod 256)
            ExponentByte = Bin2Byte(Sng2Bin(newExponent, 5) & "000") + CByte(Mantissa \ 256)
        ElseIf pmbusCommand = 85 Then
            newExponent = -2
            Mantissa = Math.Round(value / (2 ^ newExponent))
            MantissaByte1 = CByte(Mantissa Mod 256)
            ExponentByte = Bin2Byte(Sng2Bin(newExponent, 5) & "000") + CByte(Mantissa \ 256)
        ElseIf pmbusCommand = 79 Or pmbusCommand = 81 Then
            newExponent = 0
            Mantissa = Math.Round(value / (2 ^ newExponent))
            MantissaByte1 = CByte(Mantissa Mod 256)
            ExponentByte = Bin2Byte(Sng2Bin(newExponent, 5) & "000") + CByte(Mantissa \ 256)
        End If

        DeviceInDesign.Buffer(addr + 1) = Hex(ExponentByte).PadLeft(2, "0"c)
        DeviceInDesign.Buffer(addr) = Hex(MantissaByte1).PadLeft(2, "0"c)
    End Sub

    Private Sub EncodeLinear16Value(ByVal pmbusCommand As Integer,
    ByVal value As Single)
        Dim addr As Integer
        Dim MantissaByte1, MantissaByte0 As Byte
        Dim newMantissa As Single

        addr = 512 + pmbusCommand * 2

        newMantissa = value / (2 ^ voutMode)
        MantissaByte1 = CByte(newMantissa \ 256)
        MantissaByte0 = CByte(newMantissa Mod 256)

        DeviceInDesign.Buffer(addr + 1) = Hex(MantissaByte1).PadLeft(2, "0"c)
        DeviceInDesign.Buffer(addr) = Hex(MantissaByte0).PadLeft(2, "0"c)


    End Sub

    Private Sub WriteToDevice()
        Dim returnValue As Integer = 0
        Dim newI2CAddress, offsetAddress, MalibuAddress As Integer

        ' Check if the device is I2C-OK from device status if the GUI is in OnLine-Mode
        If (((Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).i2cOK Or ForceI2cPMBusOk) And OnLineMode)) Then

            offsetAddress = 0

            ' Read Addr_offset pin only if I2C_DISABLE_ADDR_OFFSET is false
            If (GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Malibu.I2C_DISABLE_ADDR_OFFSET) = 0) Then
                MalibuReadRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Malibu.ADDR_PIN_VALUE)
                offsetAddress = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Malibu.ADDR_PIN_VALUE)
            End If

            ' Calculate i2c address from the desing wizard + the offset address
            MalibuAddress = GetBufferValue(Malibu.I2C_DEVICE_ADDR)

            i2cWriteRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Malibu.I2C_DEVICE_ADDR.Address)

            newI2CAddress = MalibuAddress + offsetAddress                               ' calculate new address

            GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).i2cAddress = newI2CAddress
            GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).I2CAddressOffset = offsetAddress    ' assign offset

            ' Calculate i2c address from the desing wizard + the offset address
            offsetAddress = 0
            If (GetBufferValue(Malibu.I2C_DISABLE_ADDR_OFFSET) = 0) Then
                MalibuReadRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Malibu.ADDR_PIN_VALUE)
                offsetAddress = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Malibu.ADDR_PIN_VALUE)

                If offsetAddress <> DeviceInDesign.I2CAddressOffset Then
                    MsgBox("Actual address offset on board is " & offsetAddress &
                           vbCrLf & "The address offset entered in Design Wizard is " & DeviceInDesign.I2CAddressOffset &
                           vbCrLf & vbCrLf & "The GUI will use the actual address offset on board.")
                End If
                DeviceInDesign.I2CAddressOffset = offsetAddress
            End If
            ' Calculate new address
            i2cWriteRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Malibu.I2C_DISABLE_ADDR_OFFSET.Address)
            newI2CAddress = MalibuAddress + offsetAddress
            GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).i2cAddress = newI2CAddress
            GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).I2CAddressOffset = offsetAddress

            ' Save the design wizard into the main form
            GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex) = DeviceInDesign

            returnValue = MalibuModule.WriteMalibu(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex)

            If (returnValue = 0) Then
                MainForm.tssMessage.Text = "Ready"
                MainForm.tssMessage.ForeColor = Color.Black
            ElseIf (returnValue = -1) Then
                MainForm.tssMessage.Text = "Check USB cable connections"
                MainForm.tssMessage.ForeColor = Color.Red
            Else
                MainForm.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                MainForm.tssMessage.ForeColor = Color.Red
            End If
        Else
            ' Save the design wizard into the main form if the GUI is in OFFLINE_MODE
            GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex) = DeviceInDesign
        End If
    End Sub

End Class
