Imports System.IO
Imports System.Globalization
Public Class SierraBMicFileGenerator

    Private lblConfigFile(15) As System.Windows.Forms.Label
    Private lblAddress(15) As System.Windows.Forms.Label
    Private SelectedIndex As Integer
    Private recentlyLoadedRegMap As String
    Private frmDeviceFileList As DeviceFileList
    Private ConfigData(15, 17) As String
    Private Mcfg0Checksum(15) As String
    Private Mcfg1Checksum(15) As String
    Private PartNumber As String

    Public Sub New(ByVal pn As String)

        ' This call is Required by the designer.
        InitializeComponent()
        PartNumber = pn

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub SierraBMicFileGenerator_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '                                       12345678901234567890
        Dim DeviceList() As String = New String(15) {"Single Device/49.9K", _
                                                     "38.3K", _
                                                     "29.4K", _
                                                     "22.6K", _
                                                     "17.4K", _
                                                     "13.3K", _
                                                     "10.2K", _
                                                     "7.87K", _
                                                     "6.04K", _
                                                     "4.64K", _
                                                     "3.57K", _
                                                     "2.67K", _
                                                     "2.00K", _
                                                     "1.47K", _
                                                     "1.07K", _
                                                     "680"}

        Dim lblTemp As Label
        For i As Integer = 0 To 15
            ' Device file type labelfor Microphones
            lblTemp = New Label()
            lblTemp.AutoSize = True
            lblTemp.Font = New Font("Arial", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            lblTemp.Location = New System.Drawing.Point(5, 30 + (i * 29))
            If i = 0 Then
                lblTemp.Text = DeviceList(i)
            Else
                lblTemp.Text = "                   " & DeviceList(i)
            End If
            lblTemp.Tag = i
            Me.Controls.Add(lblTemp)

            ' config file name label
            lblTemp = New Label()
            lblTemp.AutoSize = False
            lblTemp.BackColor = System.Drawing.Color.White
            lblTemp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            lblTemp.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            lblTemp.Location = New System.Drawing.Point(140, 30 + (i * 29))
            lblTemp.Size = New System.Drawing.Size(350, 20)
            lblTemp.Tag = i
            lblTemp.Name = "lblConfigFile" & i.ToString()
            lblTemp.Text = "Click here to add or delete the configuration file"
            lblTemp.ForeColor = Color.DarkGray
            AddHandler lblTemp.Click, AddressOf lblConfigFile_Click
            AddHandler lblTemp.DoubleClick, AddressOf btnBrowse_Click
            lblConfigFile(i) = lblTemp
            Me.Controls.Add(lblTemp)

            ' Address label
            lblTemp = New Label()
            lblTemp.AutoSize = False
            lblTemp.BackColor = System.Drawing.Color.White
            lblTemp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            lblTemp.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            lblTemp.Location = New System.Drawing.Point(510, 30 + (i * 29))
            lblTemp.Size = New System.Drawing.Size(40, 20)
            lblTemp.Tag = i
            lblTemp.TextAlign = ContentAlignment.TopCenter
            lblTemp.Name = "lblAddress" & i.ToString()
            lblAddress(i) = lblTemp
            Me.Controls.Add(lblTemp)
        Next

        Me.Text = PartNumber
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim regMaps As New List(Of String)
        Dim devicePartNumber As String
        Dim currentLine As String
        Dim RegMapCount As Integer = 0
        Dim i2cAddress As String
        Dim openFile As New OpenFileDialog

        With openFile
            .DefaultExt = "xsf"
            .Filter = "XDP System File (*.xsf)|*.xsf|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Open File"
            .CheckFileExists = True
            If recentlyLoadedRegMap <> "" Then
                .InitialDirectory = Path.GetDirectoryName(recentlyLoadedRegMap)
                .FileName = Path.GetFileName(recentlyLoadedRegMap)
            End If
        End With

        If openFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            recentlyLoadedRegMap = openFile.FileName : Dim sr As New StreamReader(openFile.FileName)
            Try
                currentLine = sr.ReadLine

                While Not sr.EndOfStream
                    If currentLine.Contains("//Device") Then
                        devicePartNumber = currentLine.Substring(currentLine.IndexOf(":") + 2)
                        currentLine = sr.ReadLine : currentLine = sr.ReadLine
                        currentLine.Substring(currentLine.IndexOf(":") + 2)
                        currentLine = sr.ReadLine : i2cAddress = currentLine.Substring(currentLine.IndexOf(":") + 2)
                        regMaps.Add(i2cAddress + " - " + devicePartNumber)
                        RegMapCount += 1
                    End If
                    currentLine = sr.ReadLine
                End While
            Catch ex As Exception
                MsgBox(ex.ToString)
                GoTo ExitMe
            Finally
                sr.Close()
            End Try

            If RegMapCount > 1 Then
                frmDeviceFileList = New DeviceFileList(regMaps)
                If frmDeviceFileList.ShowDialog = Windows.Forms.DialogResult.Cancel Then GoTo ExitMe
                i2cAddress = frmDeviceFileList.cboFileList.SelectedItem.ToString.Substring(0, 4)
                frmDeviceFileList.Dispose() : frmDeviceFileList = Nothing
            End If

            LoadDeviceFile(openFile.FileName, i2cAddress)
            openFile.Dispose() : openFile = Nothing
        End If
ExitMe:
        If frmDeviceFileList IsNot Nothing Then frmDeviceFileList.Dispose() : frmDeviceFileList = Nothing
        If openFile IsNot Nothing Then openFile.Dispose() : openFile = Nothing
    End Sub

    Private Sub LoadDeviceFile(ByRef systemFile As String, ByVal selectedAddress As String)
        Dim i As Integer
        Dim line As String
        Dim data(3000) As String
        Dim filename As String
        Dim crc32 As String
        Dim calcCRC32 As String
        Dim countData As Integer

        filename = Path.GetFileNameWithoutExtension(systemFile)

        '' Read data from file
        Dim sr As New StreamReader(systemFile)
        Try
            '' Verify the CRC32 checksum
            line = sr.ReadLine
            While Not line.Contains("CRC32 :")
                If sr.EndOfStream Then
                    MsgBox("This is not a xsf file.")
                    sr.Close()
                    Exit Sub
                End If
                line = sr.ReadLine
            End While

            '' Grab the reference CRC32 key
            crc32 = line.Substring(10)
            i = 0
            line = sr.ReadLine
            While line <> "[End]"
                data(i) = line
                i += 1
                line = sr.ReadLine
            End While
            data(i) = line : i += 1   ' grab the [End] line to recalculate the CRC

            '' Calc CRC32 checksum
            calcCRC32 = Hex(CalculateCRC32(data, i)).PadLeft(8, "0"c)     ' Calculate checksum for the i2cregisters only

            ' check to see if there is a checksum error
            If crc32 <> calcCRC32 And crc32 <> "00000000" Then MsgBox("Error: CRC32 verificatin failed.", MsgBoxStyle.Critical) : Exit Sub

            sr.DiscardBufferedData() : sr.BaseStream.Position = 0

            '' Look for part number and address
            line = sr.ReadLine
            Do
                While Not line.Contains("Part Number")
                    line = sr.ReadLine
                End While
                If line.Substring(line.IndexOf(":") + 2).Substring(0, 9) <> PartNumber.Substring(0, 9) Then
                    sr.Close()
                    MsgBox("The device part numbers do not match.", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' Check the address
                line = sr.ReadLine
            Loop While line.Substring(line.IndexOf(":") + 2) <> selectedAddress
            ' Look for Mcfg0 checksum
            line = sr.ReadLine : Mcfg0Checksum(SelectedIndex) = line.Substring(line.LastIndexOf(" ") + 1)
            ' Look for Config Data tag
            While Not line.Contains("[Config Data]")
                line = sr.ReadLine
            End While
            ' start reading Config Data
            countData = 0
            line = sr.ReadLine
            While Not line.Contains("4000 ----")
                ConfigData(SelectedIndex, countData) = line
                line = sr.ReadLine : countData += 1
            End While


            Mcfg1Checksum(SelectedIndex) = GenerateMcfg1Checksum(SelectedIndex)

        Catch ex As Exception
            MsgBox(ex.ToString)
            Exit Sub
        Finally
            sr.Close()
        End Try

        lblConfigFile(SelectedIndex).Text = Path.GetFileName(systemFile)
        lblAddress(SelectedIndex).Text = selectedAddress
        lblConfigFile(SelectedIndex).ForeColor = Color.Black
    End Sub

    Private Sub lblConfigFile_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim currentLabel As Label = DirectCast(sender, Label)
        For i As Integer = 0 To 15
            lblConfigFile(SelectedIndex).BackColor = Color.White
        Next
        currentLabel.BackColor = Color.LightBlue
        SelectedIndex = CInt(currentLabel.Tag)
    End Sub

    Private Sub btnClearSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearSelected.Click
        lblConfigFile(SelectedIndex).Text = "Click here to add or delete the configuration file"
        lblConfigFile(SelectedIndex).ForeColor = Color.DarkGray
        lblAddress(SelectedIndex).Text = ""
    End Sub

    Private Sub btnClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAll.Click
        For i As Integer = 0 To 15
            lblConfigFile(i).Text = "Click here to add or delete the configuration file"
            lblConfigFile(i).ForeColor = Color.DarkGray
            lblAddress(i).Text = ""
        Next
    End Sub

    Private Sub btnCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreate.Click
        Dim i As Integer = 0
        Dim saveFile As New SaveFileDialog
        Dim data(6000) As String
        Dim ctImages As Integer = 0
        Dim RegChecksum As Integer
        Dim CommitIndex As Integer = -1
        Dim SavedConfigLine As String = ""
        Dim SavedChecksum As String = ""
        Dim regTemp As Microsoft.Win32.RegistryKey

        If System.Environment.Is64BitOperatingSystem Then
            regTemp = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry64)
        Else
            regTemp = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry32)
        End If

        ' count if any image is exist to save
        For addressIndex As Integer = 0 To 15
            If Not lblConfigFile(addressIndex).Text.Contains("Click here to add") Then ctImages += 1
        Next

        ' Format File to save as
        With saveFile
            .DefaultExt = "xcf"
            .Filter = "XDP Configuration Files (*.xcf)|*.xcf|All files (*.*)|*.*"
            .FilterIndex = 1
            .OverwritePrompt = True
            .Title = "Save File"
        End With
        ' Save File to selected location.
        If saveFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim SW As New StreamWriter(saveFile.FileName)
            Me.Text = Path.GetFileName(saveFile.FileName)
            '' Write header info
            Dim cultureInfo As CultureInfo = CultureInfo.CreateSpecificCulture("en-us")
            data(i) = "XCF File Version : 1.0" : i += 1
            data(i) = "Device Family : SierraB (" & PartNumber & ")" : i += 1
            data(i) = "Created Date : " & DateTime.Now.ToString("G", cultureInfo) : i += 1
            data(i) = "Created by : " & System.Windows.Forms.SystemInformation.UserName : i += 1
            Dim regSub As Microsoft.Win32.RegistryKey = regTemp.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion")
            data(i) = "Company : " & _
                regSub.GetValue("RegisteredOrganization", "").ToString : i += 1
            regSub.Close()
            data(i) = "Image Count : " & ctImages.ToString : i += 1


            '' Enable image select pin
            For lb As Integer = 15 To 0 Step -1
                If Not lblConfigFile(lb).Text.Contains("Click here to add") And lb <> 0 Then
                    CommitIndex = lb
                    SavedConfigLine = ConfigData(lb, 12)
                    SavedChecksum = Mcfg0Checksum(lb)
                    RegChecksum = CInt("&H" & ConfigData(lb, 12).Substring(70, 1)) Or &H4
                    ConfigData(lb, 12) = ConfigData(lb, 12).Substring(0, 70) & Hex(RegChecksum) & _
                            ConfigData(lb, 12).Substring(71)
                    Mcfg0Checksum(lb) = Mcfg1Checksum(lb)
                    Exit For
                End If
            Next
            ''
            '' generate i2c data
            For k As Integer = 0 To 15
                If Not lblConfigFile(k).Text.Contains("Click here to add") Then
                    data(i) = "[Image " & k.ToString.PadLeft(2, "0"c) & "] : " & Mcfg0Checksum(k) : i += 1
                    For ii As Integer = 0 To 17
                        data(i) = ConfigData(k, ii) : i += 1
                    Next
                End If
            Next
            ' The select pin is enabled in this file only, so a later Create enables it for its own last image alone.
            If CommitIndex >= 0 Then
                ConfigData(CommitIndex, 12) = SavedConfigLine
                Mcfg0Checksum(CommitIndex) = SavedChecksum
            End If
            data(i) = "[End]" : i += 1

            SW.WriteLine("//*********************************")
            SW.WriteLine("// Add comments here.")
            SW.WriteLine("// Do not edit any line below CRC32")
            SW.WriteLine("//*********************************")
            SW.WriteLine("CRC32 : 0x" & Hex(CalculateCRC32(data, i)).PadLeft(8, "0"c))

            For m As Integer = 0 To i - 1
                SW.WriteLine(data(m))
            Next
            SW.Close()
            saveFile.InitialDirectory = Path.GetFullPath(saveFile.FileName)
            Me.Text = Path.GetFileName(saveFile.FileName) & " file created"
        End If

        saveFile.Dispose() : saveFile = Nothing
        regTemp.Close()

    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        Dim imageIndex As Integer
        Dim line As String
        Dim data(3000) As String
        Dim itemCount As Integer
        Dim crc32 As String
        Dim calcCRC32 As String
        Dim openFile As New OpenFileDialog
        With openFile
            .DefaultExt = "xcf"
            .Filter = "XDP Configuration Files (*.xcf)|*.xcf|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Open File"
            .CheckFileExists = True
        End With

        If openFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.Text = openFile.FileName

            Dim sr As New StreamReader(openFile.FileName)

            Try
                '' Verify the CRC32 checksum
                line = sr.ReadLine
                While Not line.Contains("CRC32 :")
                    line = sr.ReadLine
                End While

                '' Grab the reference CRC32 key
                crc32 = line.Substring(10)

                '' Verify if this is a SierraB Micfile
                line = sr.ReadLine
                If Not line.Contains("XCF File Version") Then MsgBox("This is not an XCF file.", MsgBoxStyle.Information) : Exit Sub

                itemCount = 0
                While line <> "[End]"
                    data(itemCount) = line
                    itemCount += 1
                    line = sr.ReadLine
                End While
                data(itemCount) = line : itemCount += 1   ' grab the [End] line to recalculate the CRC


                '' Calc CRC32 checksum
                calcCRC32 = Hex(CalculateCRC32(data, itemCount)).PadLeft(8, "0"c)

                ' check to see if there is a checksum error
                If crc32 <> calcCRC32 And crc32 <> "00000000" Then MsgBox("Error: CRC32 verificatin failed.", MsgBoxStyle.Critical) : Exit Sub

                '' Clears the display
                For i As Integer = 0 To 15
                    lblConfigFile(i).Text = "Click here to add or delete the configuration file"
                    lblAddress(i).Text = ""
                Next


                sr.DiscardBufferedData() : sr.BaseStream.Position = 0

                '' Look start of first image
                line = sr.ReadLine
                While Not line.Contains("Image Count")
                    line = sr.ReadLine
                End While
                '' read all the images and save the data
                line = sr.ReadLine
                While line <> "[End]"
                    imageIndex = CInt(line.Substring(7, 2))
                    Mcfg0Checksum(imageIndex) = line.Substring(line.LastIndexOf(" ") + 1)
                    itemCount = 0
                    While itemCount <= 17
                        line = sr.ReadLine
                        ConfigData(imageIndex, itemCount) = line
                        itemCount += 1
                    End While
                    lblConfigFile(imageIndex).Text = Mcfg0Checksum(imageIndex)
                    Mcfg1Checksum(imageIndex) = GenerateMcfg1Checksum(imageIndex)
                    imageIndex += 1

                    line = sr.ReadLine ' reads to the next line and does the while condition check
                End While

            Catch ex As Exception
                MsgBox("The config file is corrupted!", MsgBoxStyle.Critical)
                Exit Sub
            Finally
                sr.Close()
            End Try


            Me.Text = Path.GetFileName(openFile.FileName)
            openFile.InitialDirectory = Path.GetFullPath(openFile.FileName)
            Me.Text = Path.GetFileName(openFile.FileName) & " file loaded"
        End If

        openFile.Dispose() : openFile = Nothing
    End Sub

    Private Function GenerateMcfg1Checksum(ByVal imageIndex As Integer) As String
        Dim ChecksumTxt As List(Of String) = New List(Of String)
        Dim tmp As String
        Dim line As String

        For i As Integer = 0 To 17
            line = ConfigData(imageIndex, i)

            If i = 12 Then
                Dim RegChecksum As String = Hex(CInt("&H" & line.Substring(70, 1)) Or &H4)
                line = line.Substring(0, 70) & RegChecksum & line.Substring(71)
            End If

            '' work value column
            '' work value 1
            For ii As Integer = 0 To 15
                line = line.Substring(line.IndexOf(" ") + 1)
                tmp = line.Substring(0, 4)

                If tmp <> "----" Then
                    ChecksumTxt.Add(tmp)
                End If
            Next

        Next

        Return "0x" & Checksum(ChecksumTxt)

    End Function

    Private Sub btnHelp_Click(sender As System.Object, e As System.EventArgs) Handles btnHelp.Click
        LaunchHelpFile(SierraBHelpDocuments.MicFileGenerator)
    End Sub
End Class
