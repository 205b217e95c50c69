Option Strict On

Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports System.Threading.Thread
Imports System.Globalization

Partial Public Class MainForm
    Inherits Form
    Implements INotifyPropertyChanged

    Private Function SaveSystemFile(ByVal fileName As String) As String
        Dim tempRegisterValue As Integer
        Dim byteLocation As Integer
        Dim line(6000) As String
        Dim lineCount As Integer = 0
        Dim sw As System.IO.StreamWriter = Nothing
        Dim date0 As Date = Date.Now
        Dim crcValue As String = ""
        Dim RegisterArray As List(Of String)
        Dim cultureName As String = "en-us"
        Dim culture As CultureInfo = CultureInfo.CreateSpecificCulture(cultureName)
        Dim registeredOrganization As String

        'Get the registered organization name
        Try
            Dim regKey As Microsoft.Win32.RegistryKey
            If Environment.Is64BitOperatingSystem Then
                regKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry64)
            Else
                regKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry32)
            End If
            Try
                Using subKey As Microsoft.Win32.RegistryKey = regKey.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion")
                    registeredOrganization = subKey.GetValue("RegisteredOrganization").ToString()
                End Using
            Finally
                regKey.Dispose()
            End Try
        Catch ex As Exception
            registeredOrganization = "Unknown Organization"
        End Try

        Try
            sw = New System.IO.StreamWriter(fileName)

            line(lineCount) = "XDP System File Version : 3.0"
            lineCount += 1
            line(lineCount) = "Culture : " & Threading.Thread.CurrentThread.CurrentCulture.Name & CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            lineCount += 1
            line(lineCount) = "Created Date : " & Date.Now.ToString("G", culture)
            lineCount += 1
            line(lineCount) = "GUI Build : " & My.Application.Info.Version.Build.ToString
            lineCount += 1
            line(lineCount) = "Created by : " & SystemInformation.UserName
            lineCount += 1
            line(lineCount) = "Company : " & registeredOrganization
            lineCount += 1
            If Use8BitAddress Then
                line(lineCount) = "i2c Address Format : 8-Bit"
            Else
                line(lineCount) = "i2c Address Format : 7-Bit"
            End If
            lineCount += 1
            line(lineCount) = "Number of Devices : " & TotalDevices.ToString
            lineCount += 1

            For group As Integer = 0 To Board.Group.Count - 1
                For device As Integer = 0 To Board.Group(group).Device.Count - 1
                    line(lineCount) = Board.Group(group).Device(device).PartNumber & " - "

                    If Use8BitAddress Then
                        line(lineCount) &= "0x" & Hex(Board.Group(group).Device(device).i2cAddress * 2).PadLeft(2, "0"c) & " - "
                    Else
                        line(lineCount) &= "0x" & Hex(Board.Group(group).Device(device).i2cAddress).PadLeft(2, "0"c) & " - "
                    End If

                    Select Case Board.Group(group).Device(device).Family
                        Case "Tahoe"
                            RegisterArray = GenerateTahoeChecksumArray(group, device, 0)
                            line(lineCount) &= "0x" & Checksum(RegisterArray)
                        Case "Sierra"
                            RegisterArray = GenerateSierraChecksumArray(group, device, 0)
                            line(lineCount) &= "0x" & Checksum(RegisterArray)
                        Case "SierraB", "Sequoia"
                            RegisterArray = GenerateSierraBChecksumArray(group, device, 0)
                            line(lineCount) &= "0x" & Checksum(RegisterArray)
                        Case "Opus"
                            RegisterArray = GenerateOpusChecksumArray(group, device, 0)
                            line(lineCount) &= "0x" & Checksum(RegisterArray)
                        Case "ManhattanSVID"
                        Case "Malibu", "MalibuR1", "MalibuR2"
                            line(lineCount) &= "0x" & "12345678"
                    End Select

                    lineCount += 1
                Next
            Next

            For group As Integer = 0 To Board.Group.Count - 1
                For device As Integer = 0 To Board.Group(group).Device.Count - 1
                    line(lineCount) = "//***************************"
                    lineCount += 1
                    line(lineCount) = "//Group " & group.ToString & " : " & Board.Group(group).GroupName
                    lineCount += 1
                    line(lineCount) = "//Device " & device.ToString & " : " & Board.Group(group).Device(device).DeviceText
                    lineCount += 1
                    line(lineCount) = "//***************************"
                    lineCount += 1
                    line(lineCount) = "Part Number : " & Board.Group(group).Device(device).PartNumber
                    lineCount += 1
                    If Use8BitAddress Then
                        line(lineCount) = "i2c Address : 0x" & Hex(Board.Group(group).Device(device).i2cAddress * 2).PadLeft(2, "0"c)
                    Else
                        line(lineCount) = "i2c Address : 0x" & Hex(Board.Group(group).Device(device).i2cAddress).PadLeft(2, "0"c)
                    End If
                    lineCount += 1

                    If Board.Group(group).Device(device).Family = "ManhattanSVID" Or Board.Group(group).Device(device).Family = "Malibu" Or Board.Group(group).Device(device).Family = "MalibuR1" Or Board.Group(group).Device(device).Family = "MalibuR2" Then
                        If Use8BitAddress Then
                            line(lineCount) = "pmb Address : 0x" & Hex(Board.Group(group).Device(device).LoopNumber(0).PMBusAddress * 2).PadLeft(2, "0"c)
                        Else
                            line(lineCount) = "pmb Address : 0x" & Hex(Board.Group(group).Device(device).LoopNumber(0).PMBusAddress).PadLeft(2, "0"c)
                        End If
                        lineCount += 1
                    End If

                    Select Case Board.Group(group).Device(device).Family
                        Case "Tahoe"
                            tempRegisterValue = GetRegisterValue(group, device, TahoeRegisterModule.Tahoe.MCFG_EN)
                            UpdateRegisterValue(group, device, TahoeRegisterModule.Tahoe.MCFG_EN, 0)
                            RegisterArray = GenerateTahoeChecksumArray(group, device, 0)
                            line(lineCount) = "Checksum : 0x" & Checksum(RegisterArray)
                        Case "Sierra"
                            tempRegisterValue = GetRegisterValue(group, device, SierraRegisterModule.Sierra.MCFG_EN)
                            UpdateRegisterValue(group, device, SierraRegisterModule.Sierra.MCFG_EN, 0)
                            RegisterArray = GenerateSierraChecksumArray(group, device, 0)
                            line(lineCount) = "Checksum : 0x" & Checksum(RegisterArray)
                        Case "SierraB", "Sequoia"
                            tempRegisterValue = GetRegisterValue(group, device, SierraBRegisterModule.SierraB.MCFG_EN)
                            UpdateRegisterValue(group, device, SierraBRegisterModule.SierraB.MCFG_EN, 0)
                            RegisterArray = GenerateSierraBChecksumArray(group, device, 0)
                            line(lineCount) = "Checksum : 0x" & Checksum(RegisterArray)
                        Case "Opus"
                            RegisterArray = GenerateOpusChecksumArray(group, device, 0)
                            line(lineCount) = "Checksum : 0x" & Checksum(RegisterArray)
                        Case "ManhattanSVID"
                            line(lineCount) = "Checksum : N/A"
                        Case "Malibu", "MalibuR1", "MalibuR2"
                            line(lineCount) = "Checksum : " & "0x12345678"
                    End Select

                    lineCount += 1
                    line(lineCount) = "[User Properties]"
                    lineCount += 1

                    Select Case Board.Group(group).Device(device).Family
                        Case "Tahoe"
                            For prop As Integer = 0 To TahoeUserProperties.Length - 1
                                line(lineCount) = TahoeUserProperties(prop) & " = " & Board.Group(group).Device(device).Item(TahoeUserProperties(prop)).ToString
                                lineCount += 1
                            Next
                        Case "Sierra"
                            For prop As Integer = 0 To SierraUserProperties.Length - 1
                                line(lineCount) = SierraUserProperties(prop) & " = " & Board.Group(group).Device(device).Item(SierraUserProperties(prop)).ToString
                                lineCount += 1
                            Next
                        Case "SierraB"
                            For prop As Integer = 0 To SierraBUserProperties.Length - 1
                                line(lineCount) = SierraBUserProperties(prop) & " = " & Board.Group(group).Device(device).Item(SierraBUserProperties(prop)).ToString
                                lineCount += 1
                            Next
                        Case "Sequoia"
                            For prop As Integer = 0 To SequoiaUserProperties.Length - 1
                                line(lineCount) = SequoiaUserProperties(prop) & " = " & Board.Group(group).Device(device).Item(SequoiaUserProperties(prop)).ToString
                                lineCount += 1
                            Next
                        Case "Opus"
                        Case "ManhattanSVID"
                        Case "Malibu", "MalibuR1", "MalibuR2"
                            For prop As Integer = 0 To MalibuUserProperties.Length - 1
                                line(lineCount) = MalibuUserProperties(prop) & " = " & Board.Group(group).Device(device).Item(MalibuUserProperties(prop)).ToString
                                lineCount += 1
                            Next

                    End Select

                    line(lineCount) = "[End User Properties]"
                    lineCount += 1
                    line(lineCount) = "[Config Data] " & Board.Group(group).Device(device).PartNumber
                    If Use8BitAddress Then
                        line(lineCount) &= " - " & "0x" & Hex(Board.Group(group).Device(device).i2cAddress * 2).PadLeft(2, "0"c)
                    Else
                        line(lineCount) &= " - " & "0x" & Hex(Board.Group(group).Device(device).i2cAddress).PadLeft(2, "0"c)
                    End If
                    lineCount += 1

                    Select Case Board.Group(group).Device(device).Family
                        Case "Tahoe"
                            'Write Register values
                            For page As Integer = 0 To 3
                                line(lineCount) = "20" & Hex(page * 16).PadLeft(2, "0"c) & " "
                                For byteLocation = 0 To 14
                                    If page * 16 + byteLocation >= 1 And page * 16 + byteLocation <= 56 Then
                                        line(lineCount) &= Board.Group(group).Device(device).PageBuffer(0, page * 16 + byteLocation) & " "
                                    Else
                                        line(lineCount) &= "---- "
                                    End If
                                Next byteLocation
                                If page * 16 + byteLocation >= 1 And page * 16 + byteLocation <= 56 Then
                                    line(lineCount) &= Board.Group(group).Device(device).PageBuffer(0, page * 16 + byteLocation)
                                Else
                                    line(lineCount) &= "----"
                                End If

                                lineCount += 1
                            Next page

                            For page As Integer = 0 To 3
                                line(lineCount) = "21" & Hex(page * 16).PadLeft(2, "0"c) & " "
                                For byteLocation = 0 To 14
                                    If page * 16 + byteLocation >= 1 And page * 16 + byteLocation <= 56 Then
                                        line(lineCount) &= Board.Group(group).Device(device).PageBuffer(1, page * 16 + byteLocation) & " "
                                    Else
                                        line(lineCount) &= "---- "
                                    End If
                                Next byteLocation
                                If page * 16 + byteLocation >= 1 And page * 16 + byteLocation <= 56 Then
                                    line(lineCount) &= Board.Group(group).Device(device).PageBuffer(1, page * 16 + byteLocation)
                                Else
                                    line(lineCount) &= "----"
                                End If

                                lineCount += 1
                            Next page

                            For page As Integer = 0 To 4
                                line(lineCount) = "22" & Hex(page * 16).PadLeft(2, "0"c) & " "
                                For byteLocation = 0 To 14
                                    If page * 16 + byteLocation >= 1 And page * 16 + byteLocation <= 70 Then
                                        line(lineCount) &= Board.Group(group).Device(device).PageBuffer(2, page * 16 + byteLocation) & " "
                                    Else
                                        line(lineCount) &= "---- "
                                    End If
                                Next byteLocation
                                If page * 16 + byteLocation >= 1 And page * 16 + byteLocation <= 70 Then
                                    line(lineCount) &= Board.Group(group).Device(device).PageBuffer(2, page * 16 + byteLocation)
                                Else
                                    line(lineCount) &= "----"
                                End If

                                lineCount += 1
                            Next page

                            For page As Integer = 0 To 2
                                line(lineCount) = "40" & Hex(page * 16).PadLeft(2, "0"c) & " "
                                For byteLocation = 0 To 14
                                    If page * 16 + byteLocation >= 1 And page * 16 + byteLocation <= 46 Then
                                        line(lineCount) &= Board.Group(group).Device(device).PageBuffer(6, page * 16 + byteLocation) & " "
                                    Else
                                        line(lineCount) &= "---- "
                                    End If
                                Next byteLocation
                                If page * 16 + byteLocation >= 1 And page * 16 + byteLocation <= 46 Then
                                    line(lineCount) &= Board.Group(group).Device(device).PageBuffer(6, page * 16 + byteLocation)
                                Else
                                    line(lineCount) &= "----"
                                End If

                                lineCount += 1
                            Next page

                            'Make sure EEPROM reads back original data
                            UpdateRegisterValue(group, device, TahoeRegisterModule.Tahoe.MCFG_EN, tempRegisterValue)
                        Case "Sierra"
                            'Write Register values
                            For page As Integer = 0 To 4
                                line(lineCount) = "20" & Hex(page * 16).PadLeft(2, "0"c) & " "
                                For byteLocation = 0 To 14
                                    If page * 16 + byteLocation >= 1 And page * 16 + byteLocation <= 72 Then
                                        line(lineCount) &= Board.Group(group).Device(device).PageBuffer(0, page * 16 + byteLocation) & " "
                                    Else
                                        line(lineCount) &= "---- "
                                    End If
                                Next byteLocation
                                If page * 16 + byteLocation >= 1 And page * 16 + byteLocation <= 72 Then
                                    line(lineCount) &= Board.Group(group).Device(device).PageBuffer(0, page * 16 + byteLocation)
                                Else
                                    line(lineCount) &= "----"
                                End If

                                lineCount += 1
                            Next page

                            For page As Integer = 0 To 4
                                line(lineCount) = "21" & Hex(page * 16).PadLeft(2, "0"c) & " "
                                For byteLocation = 0 To 14
                                    If page * 16 + byteLocation >= 1 And page * 16 + byteLocation <= 72 Then
                                        line(lineCount) &= Board.Group(group).Device(device).PageBuffer(1, page * 16 + byteLocation) & " "
                                    Else
                                        line(lineCount) &= "---- "
                                    End If
                                Next byteLocation
                                If page * 16 + byteLocation >= 1 And page * 16 + byteLocation <= 72 Then
                                    line(lineCount) &= Board.Group(group).Device(device).PageBuffer(1, page * 16 + byteLocation)
                                Else
                                    line(lineCount) &= "----"
                                End If

                                lineCount += 1
                            Next page

                            For page As Integer = 0 To 5
                                line(lineCount) = "22" & Hex(page * 16).PadLeft(2, "0"c) & " "
                                For byteLocation = 0 To 14
                                    If page * 16 + byteLocation >= 1 And page * 16 + byteLocation <= 86 Then
                                        line(lineCount) &= Board.Group(group).Device(device).PageBuffer(2, page * 16 + byteLocation) & " "
                                    Else
                                        line(lineCount) &= "---- "
                                    End If
                                Next byteLocation
                                If page * 16 + byteLocation >= 1 And page * 16 + byteLocation <= 86 Then
                                    line(lineCount) &= Board.Group(group).Device(device).PageBuffer(2, page * 16 + byteLocation)
                                Else
                                    line(lineCount) &= "----"
                                End If

                                lineCount += 1
                            Next page

                            For page As Integer = 0 To 2
                                line(lineCount) = "40" & Hex(page * 16).PadLeft(2, "0"c) & " "
                                For byteLocation = 0 To 14
                                    If page * 16 + byteLocation >= 1 And page * 16 + byteLocation <= 46 Then
                                        line(lineCount) &= Board.Group(group).Device(device).PageBuffer(6, page * 16 + byteLocation) & " "
                                    Else
                                        line(lineCount) &= "---- "
                                    End If
                                Next byteLocation
                                If page * 16 + byteLocation >= 1 And page * 16 + byteLocation <= 46 Then
                                    line(lineCount) &= Board.Group(group).Device(device).PageBuffer(6, page * 16 + byteLocation)
                                Else
                                    line(lineCount) &= "----"
                                End If

                                lineCount += 1
                            Next page

                            'Make sure EEPROM reads back original data
                            UpdateRegisterValue(group, device, SierraRegisterModule.Sierra.MCFG_EN, tempRegisterValue)
                        Case "SierraB", "Sequoia"
                            'Write Register values
                            For page As Integer = 0 To 5
                                line(lineCount) = "20" & Hex(page * 16).PadLeft(2, "0"c) & " "
                                For byteLocation = 0 To 14
                                    If page * 16 + byteLocation >= 1 And page * 16 + byteLocation <= 88 Then
                                        line(lineCount) &= Board.Group(group).Device(device).PageBuffer(0, page * 16 + byteLocation) & " "
                                    Else
                                        line(lineCount) &= "---- "
                                    End If
                                Next byteLocation
                                If page * 16 + byteLocation >= 1 And page * 16 + byteLocation <= 88 Then
                                    line(lineCount) &= Board.Group(group).Device(device).PageBuffer(0, page * 16 + byteLocation)
                                Else
                                    line(lineCount) &= "----"
                                End If

                                lineCount += 1
                            Next page

                            For page As Integer = 0 To 5
                                line(lineCount) = "21" & Hex(page * 16).PadLeft(2, "0"c) & " "
                                For byteLocation = 0 To 14
                                    If page * 16 + byteLocation >= 1 And page * 16 + byteLocation <= 88 Then
                                        line(lineCount) &= Board.Group(group).Device(device).PageBuffer(1, page * 16 + byteLocation) & " "
                                    Else
                                        line(lineCount) &= "---- "
                                    End If
                                Next byteLocation
                                If page * 16 + byteLocation >= 1 And page * 16 + byteLocation <= 88 Then
                                    line(lineCount) &= Board.Group(group).Device(device).PageBuffer(1, page * 16 + byteLocation)
                                Else
                                    line(lineCount) &= "----"
                                End If

                                lineCount += 1
                            Next page

                            For page As Integer = 0 To 5
                                line(lineCount) = "22" & Hex(page * 16).PadLeft(2, "0"c) & " "
                                For byteLocation = 0 To 14
                                    If page * 16 + byteLocation >= 1 And page * 16 + byteLocation <= 94 Then
                                        line(lineCount) &= Board.Group(group).Device(device).PageBuffer(2, page * 16 + byteLocation) & " "
                                    Else
                                        line(lineCount) &= "---- "
                                    End If
                                Next byteLocation
                                If page * 16 + byteLocation >= 1 And page * 16 + byteLocation <= 94 Then
                                    line(lineCount) &= Board.Group(group).Device(device).PageBuffer(2, page * 16 + byteLocation)
                                Else
                                    line(lineCount) &= "----"
                                End If

                                lineCount += 1
                            Next page

                            For page As Integer = 0 To 2
                                line(lineCount) = "40" & Hex(page * 16).PadLeft(2, "0"c) & " "
                                For byteLocation = 0 To 14
                                    If page * 16 + byteLocation >= 1 And page * 16 + byteLocation <= 46 Then
                                        line(lineCount) &= Board.Group(group).Device(device).PageBuffer(6, page * 16 + byteLocation) & " "
                                    Else
                                        line(lineCount) &= "---- "
                                    End If
                                Next byteLocation
                                If page * 16 + byteLocation >= 1 And page * 16 + byteLocation <= 46 Then
                                    line(lineCount) &= Board.Group(group).Device(device).PageBuffer(6, page * 16 + byteLocation)
                                Else
                                    line(lineCount) &= "----"
                                End If

                                lineCount += 1
                            Next page

                            'Make sure EEPROM reads back original data
                            UpdateRegisterValue(group, device, SierraBRegisterModule.SierraB.MCFG_EN, tempRegisterValue)
                        Case "Opus"
                            'Write Register values
                            For loop_index As Integer = 0 To 2
                                For page As Integer = 0 To 8
                                    line(lineCount) = "2" & loop_index.ToString & Hex(page * 16).PadLeft(2, "0"c) & " "
                                    For byteLocation = 0 To 14
                                        If page * 16 + byteLocation >= 1 And page * 16 + byteLocation <= 136 Then
                                            line(lineCount) &= Board.Group(group).Device(device).PageBuffer(loop_index, page * 16 + byteLocation) & " "
                                        Else
                                            line(lineCount) &= "---- "
                                        End If
                                    Next byteLocation
                                    If page * 16 + byteLocation >= 1 And page * 16 + byteLocation <= 136 Then
                                        line(lineCount) &= Board.Group(group).Device(device).PageBuffer(loop_index, page * 16 + byteLocation)
                                    Else
                                        line(lineCount) &= "----"
                                    End If

                                    lineCount += 1
                                Next page
                            Next loop_index

                            line(lineCount) = "2300 ---- "
                            line(lineCount) &= Board.Group(group).Device(device).PageBuffer(3, 0) & " "
                            line(lineCount) &= Board.Group(group).Device(device).PageBuffer(3, 1) & " "
                            For byteLocation = 3 To 14
                                line(lineCount) &= "---- "
                            Next byteLocation
                            line(lineCount) &= "----"
                            lineCount += 1

                            For page As Integer = 0 To 6
                                line(lineCount) = "2F" & Hex(page * 16).PadLeft(2, "0"c) & " "
                                For byteLocation = 0 To 14
                                    If page * 16 + byteLocation >= 1 And page * 16 + byteLocation <= 96 Then
                                        line(lineCount) &= Board.Group(group).Device(device).PageBuffer(4, page * 16 + byteLocation) & " "
                                    Else
                                        line(lineCount) &= "---- "
                                    End If
                                Next byteLocation
                                If page * 16 + byteLocation >= 1 And page * 16 + byteLocation <= 96 Then
                                    line(lineCount) &= Board.Group(group).Device(device).PageBuffer(4, page * 16 + byteLocation)
                                Else
                                    line(lineCount) &= "----"
                                End If
                                lineCount += 1
                            Next page

                            For page As Integer = 0 To 4
                                line(lineCount) = "4F" & Hex(page * 16).PadLeft(2, "0"c) & " "
                                For byteLocation = 0 To 14
                                    If page * 16 + byteLocation >= 1 And page * 16 + byteLocation <= 78 Then
                                        line(lineCount) &= Board.Group(group).Device(device).PageBuffer(10, page * 16 + byteLocation) & " "
                                    Else
                                        line(lineCount) &= "---- "
                                    End If
                                Next byteLocation
                                If page * 16 + byteLocation >= 1 And page * 16 + byteLocation <= 78 Then
                                    line(lineCount) &= Board.Group(group).Device(device).PageBuffer(10, page * 16 + byteLocation)
                                Else
                                    line(lineCount) &= "----"
                                End If
                                lineCount += 1
                            Next page

                        Case "ManhattanSVID"
                            For page As Integer = 0 To 15
                                line(lineCount) = "00" & Hex(page * 16).PadLeft(2, "0"c) & " "
                                For byteLocation = 0 To 14
                                    line(lineCount) &= Board.Group(group).Device(device).Buffer(page * 16 + byteLocation) & " "
                                Next byteLocation
                                line(lineCount) &= Board.Group(group).Device(device).Buffer(page * 16 + byteLocation)
                                lineCount += 1
                            Next page

                        Case "Malibu", "MalibuR1", "MalibuR2"
                            For page As Integer = 0 To 63
                                line(lineCount) = Hex(page * 16).PadLeft(4, "0"c) & " "
                                For byteLocation = 0 To 14
                                    line(lineCount) &= Board.Group(group).Device(device).Buffer(page * 16 + byteLocation) & " "
                                Next byteLocation
                                line(lineCount) &= Board.Group(group).Device(device).Buffer(page * 16 + byteLocation)
                                lineCount += 1
                            Next page

                        Case Else
                    End Select
                    line(lineCount) = "[End Config Data]"
                    lineCount += 1
                Next
            Next

            line(lineCount) = "[End]"
            lineCount += 1

            sw.WriteLine("//*********************************")
            sw.WriteLine("// Add comments here.")
            sw.WriteLine("// Do not edit any line below CRC32")
            sw.WriteLine("//*********************************")

            crcValue = Hex(CalculateCRC32(line, lineCount)).PadLeft(8, "0"c)
            sw.WriteLine("CRC32 : 0x" & crcValue)
            For i As Integer = 0 To lineCount - 1
                sw.WriteLine(line(i))
            Next i

        Catch ex As Exception
            MsgBox(ex.ToString)
            Return Nothing
        Finally
            If sw IsNot Nothing Then sw.Close()
        End Try

        If tsmAppendCRC.Checked And fileName.Contains("DefaultSystem") = False Then
            Dim pattern As String = "_[0-9A-F]{8}_[0-9]{8}_[0-9]{6}"
            Dim rgx As New Regex(pattern)
            Dim newFileName As String = IO.Path.GetFileName(fileName)
            newFileName = rgx.Replace(newFileName, "")
            newFileName = newFileName.Substring(0, newFileName.LastIndexOf("."))

            newFileName &= "_" & SystemChecksum() & "_" & CStr(date0.Year) & date0.Month.ToString.PadLeft(2, "0"c) & date0.Day.ToString.PadLeft(2, "0"c) & "_" & date0.Hour.ToString.PadLeft(2, "0"c) & date0.Minute.ToString.PadLeft(2, "0"c) & date0.Second.ToString.PadLeft(2, "0"c) & ".xsf"
            My.Computer.FileSystem.RenameFile(fileName, newFileName)
            fileName = newFileName
        End If

        fileName = fileName.Substring(fileName.LastIndexOf("\") + 1)
        Return fileName
    End Function

End Class
