Imports System.IO
Imports Microsoft.Win32

Public Class SequoiaMicFileGenerator

    Private lblConfigFile(15) As Label
    Private lblAddress(15) As Label
    Private SelectedIndex As Integer

    Private recentlyLoadedRegMap As String

    Private frmDeviceFileList As DeviceFileList
    Private ConfigData(15, 17) As String
    Private Mcfg0Checksum(15) As String
    Private Mcfg1Checksum(15) As String

    Private PartNumber As String

    Public Sub New(ByVal pn As String)
        InitializeComponent()
        PartNumber = pn
    End Sub

    Private Sub SequoiaMicFileGenerator_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim thisLabel As Label
        Dim configLabels() As String = {"Single Device/49.9K", "38.3K", "29.4K", "22.6K", "17.4K", "13.3K", "10.2K", "7.87K", "6.04K", "4.64K", "3.57K", "2.67K", "2.00K", "1.47K", "1.07K", "680"}

        For index As Integer = 0 To 15

            thisLabel = New Label
            thisLabel.AutoSize = True
            thisLabel.Font = New Font("Arial", 9.75, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            thisLabel.Location = New Point(5, 30 + index * 29)
            If index = 0 Then
                thisLabel.Text = configLabels(index)
            Else
                thisLabel.Text = "                   " & configLabels(index)
            End If
            thisLabel.Tag = index
            Me.Controls.Add(thisLabel)

            thisLabel = New Label
            thisLabel.AutoSize = False
            thisLabel.BackColor = Color.White
            thisLabel.BorderStyle = BorderStyle.FixedSingle
            thisLabel.Font = New Font("Arial", 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            thisLabel.Location = New Point(140, 30 + index * 29)
            thisLabel.Size = New Size(350, 20)
            thisLabel.Tag = index
            thisLabel.Name = "lblConfigFile" + index.ToString
            thisLabel.Text = "Click here to add or delete the configuration file"
            thisLabel.ForeColor = Color.DarkGray
            AddHandler thisLabel.Click, AddressOf lblConfigFile_Click
            AddHandler thisLabel.DoubleClick, AddressOf btnBrowse_Click
            lblConfigFile(index) = thisLabel
            Me.Controls.Add(thisLabel)

            thisLabel = New Label
            thisLabel.AutoSize = False
            thisLabel.BackColor = Color.White
            thisLabel.BorderStyle = BorderStyle.FixedSingle
            thisLabel.Font = New Font("Arial", 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            thisLabel.Location = New Point(510, 30 + index * 29)
            thisLabel.Size = New Size(40, 20)
            thisLabel.Tag = index
            thisLabel.TextAlign = ContentAlignment.TopCenter
            thisLabel.Name = "lblAddress" + index.ToString
            lblAddress(index) = thisLabel
            Me.Controls.Add(thisLabel)

        Next

        Text = PartNumber

    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click

        Dim selectedAddress As String
        Dim thisString As String
        Dim addressList As New List(Of String)
        Dim addressCount As Integer = 0
        Dim deviceName As String

        Dim OpenFileDialog1 As New OpenFileDialog

        With OpenFileDialog1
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

        Dim sr As IO.StreamReader
        Dim line As String

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then

            recentlyLoadedRegMap = OpenFileDialog1.FileName
            sr = New IO.StreamReader(OpenFileDialog1.FileName)

            Try
                line = sr.ReadLine
                Do Until sr.EndOfStream
                    If line.Contains("//Device") Then

                        deviceName = line.Substring(line.IndexOf(":") + 2)

                        'Skip 1 line.
                        line = sr.ReadLine
                        line = sr.ReadLine

                        'Next line must contain "XADDR1".
                        line.Substring(line.IndexOf(":") + 2)

                        'Next line must contain "i2c address".
                        line = sr.ReadLine
                        selectedAddress = line.Substring(line.IndexOf(":") + 2)

                        addressList.Add(selectedAddress & " - " & deviceName)
                        addressCount += 1
                    End If
                    line = sr.ReadLine
                Loop
            Catch ex As Exception
                MsgBox(ex.ToString)
                Exit Sub
            Finally
                sr.Close()
            End Try

            If addressCount > 1 Then    'Create a new form for the user to select "Config file";
                'Since there's more than 1 address availalbe within the reg map.
                frmDeviceFileList = New DeviceFileList(addressList)
                If frmDeviceFileList.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
                selectedAddress = frmDeviceFileList.cboFileList.SelectedItem.ToString.Substring(0, 4)
                frmDeviceFileList.Dispose()
                frmDeviceFileList = Nothing
            End If

            'Load the XsfFile:
            LoadDeviceFile(OpenFileDialog1.FileName, selectedAddress)

            OpenFileDialog1.Dispose()
            OpenFileDialog1 = Nothing
            lblConfigFile(SelectedIndex).ForeColor = Color.Black
        End If

    End Sub

    Private Sub LoadDeviceFile(ByRef systemFile As String, ByVal selectedAddress As String)

        Dim currentLine As String
        Dim lineIndex As Integer
        Dim totalReadData(3000) As String
        Dim fileName As String = IO.Path.GetFileNameWithoutExtension(systemFile)
        Dim storedCRC32 As String

        Dim sr As New IO.StreamReader(systemFile)

        Dim oldData(17) As String
        Dim oldMcfg0 As String = Mcfg0Checksum(SelectedIndex)
        Dim oldMcfg1 As String = Mcfg1Checksum(SelectedIndex)
        For i As Integer = 0 To 17
            oldData(i) = ConfigData(SelectedIndex, i)
        Next

        Try

            'Find the [CRC32] line.
            currentLine = sr.ReadLine
            While Not currentLine.Contains("CRC32 :")
                'If end of file is reach, it is not a xsf file.
                If sr.EndOfStream Then
                    MsgBox("This is not a xsf file.", MsgBoxStyle.OkOnly)
                    sr.Close()
                    Exit Sub
                End If
                currentLine = sr.ReadLine
            End While
            storedCRC32 = currentLine.Substring(10)
            lineIndex = 0

            'Read everything until the "[End]" of the file.
            currentLine = sr.ReadLine
            While currentLine <> "[End]"
                totalReadData(lineIndex) = currentLine
                lineIndex += 1
                currentLine = sr.ReadLine
            End While
            totalReadData(lineIndex) = currentLine
            lineIndex += 1

            Dim CRC32 As String = Hex(CalculateCRC32(totalReadData, lineIndex)).PadLeft(8, "0")

            If storedCRC32 <> CRC32 And storedCRC32 <> "00000000" Then
                MsgBox("Error: CRC32 verificatin failed.", MsgBoxStyle.Critical)
                Exit Sub
            End If

            'Going back to the top of the file.
            sr.DiscardBufferedData()
            sr.BaseStream.Position = 0

            'Find the [Device setting].
            currentLine = sr.ReadLine
            Do
                While Not currentLine.Contains("Part Number")
                    currentLine = sr.ReadLine
                End While

                'Part Number:
                currentLine.Substring(currentLine.IndexOf(":") + 2)
                currentLine = sr.ReadLine
            Loop While currentLine.Substring(currentLine.IndexOf(":") + 2) <> selectedAddress

            'getKey last checksum
            currentLine = sr.ReadLine
            Mcfg0Checksum(SelectedIndex) = currentLine.Substring(currentLine.LastIndexOf(" ") + 1)

            'Find the Data Arrays:
            While Not currentLine.Contains("[Config Data]")
                currentLine = sr.ReadLine
            End While

            'Store the next 18 configration files.
            lineIndex = 0
            currentLine = sr.ReadLine
            While Not currentLine.Contains("4000 ----")
                ConfigData(SelectedIndex, lineIndex) = currentLine
                currentLine = sr.ReadLine
                lineIndex += 1
            End While

            'Calculate the checksum for Reg4001 too:
            Mcfg1Checksum(SelectedIndex) = GenerateMcfg1Checksum(SelectedIndex)

        Catch ex As Exception
            Mcfg0Checksum(SelectedIndex) = oldMcfg0
            Mcfg1Checksum(SelectedIndex) = oldMcfg1
            For i As Integer = 0 To 17
                ConfigData(SelectedIndex, i) = oldData(i)
            Next
            MsgBox(ex.ToString)
            Exit Sub
        Finally
            sr.Close()
        End Try

        lblConfigFile(SelectedIndex).Text = IO.Path.GetFileName(systemFile)
        lblAddress(SelectedIndex).Text = selectedAddress

    End Sub

    Private Sub lblConfigFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim lb As Label = CType(sender, Label)
        Dim i As Integer

        For i = 0 To 15
            lblConfigFile(SelectedIndex).BackColor = Color.White
        Next
        lb.BackColor = Color.LightBlue
        SelectedIndex = lb.Tag

    End Sub

    Private Sub btnClearSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearSelected.Click
        lblConfigFile(SelectedIndex).Text = "Click here to add or delete the configuration file"
        lblConfigFile(SelectedIndex).ForeColor = Color.DarkGray
        lblAddress(SelectedIndex).Text = ""

    End Sub

    Private Sub btnClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAll.Click
        For index As Integer = 0 To 15
            lblConfigFile(index).Text = "Click here to add or delete the configuration file"
            lblConfigFile(index).ForeColor = Color.DarkGray
            lblAddress(index).Text = ""
        Next
    End Sub

    Private Sub btnCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreate.Click

        'Create a new file.
        Dim SaveFileDialog1 As New SaveFileDialog
        Dim lineIndex As Integer = 0
        Dim totalWriteData(6000) As String
        Dim index1 As Integer = 0
        Dim index2 As Integer = 0
        Dim imageCount As Integer = 0
        Dim CommitIndex As Integer = -1
        Dim SavedConfigLine As String = ""
        Dim SavedChecksum As String = ""
        Dim MyRegKey As RegistryKey
        If Environment.Is64BitOperatingSystem Then
            MyRegKey = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry64)
        Else
            MyRegKey = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry32)
        End If

        'Find how many Image Count:
        For i As Integer = 0 To 15
            If Not lblConfigFile(i).Text.Contains("Click here to add") Then
                imageCount += 1
            End If
        Next

        With SaveFileDialog1
            .DefaultExt = "xcf"
            .Filter = "XDP Configuration Files (*.xcf)|*.xcf|All files (*.*)|*.*"
            .FilterIndex = 1
            .OverwritePrompt = True
            .Title = "Save File"
        End With

        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim sw As StreamWriter = New StreamWriter(SaveFileDialog1.FileName)
            Dim cvKey As RegistryKey = Nothing
            Try

                Text = Path.GetFileName(SaveFileDialog1.FileName)

                Dim ciEnUs As System.Globalization.CultureInfo = System.Globalization.CultureInfo.CreateSpecificCulture("en-us")

                totalWriteData(lineIndex) = "XCF File Version : 1.0"
                lineIndex += 1
                totalWriteData(lineIndex) = "Device Family : Sequoia (" & PartNumber & ")"
                lineIndex += 1
                totalWriteData(lineIndex) = "Created Date : " & DateTime.Now.ToString("G", ciEnUs)
                lineIndex += 1
                totalWriteData(lineIndex) = "Created by : " & SystemInformation.UserName
                lineIndex += 1
                cvKey = MyRegKey.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion")
                totalWriteData(lineIndex) = "Company : " & cvKey.GetValue("RegisteredOrganization", "").ToString
                lineIndex += 1
                totalWriteData(lineIndex) = "Image Count : " & imageCount.ToString
                lineIndex += 1

                'Generate the MCFG1 parameters for Image 01 and fix MCFG0 checksum:
                For index1 = 15 To 0 Step -1
                    If Not lblConfigFile(index1).Text.Contains("Click here to add") And index1 <> 0 Then
                        'Correct the MCFG0 parameter and checksum:
                        CommitIndex = index1
                        SavedConfigLine = ConfigData(index1, 12)
                        SavedChecksum = Mcfg0Checksum(index1)
                        Dim newByte As String = Hex(CInt("&H" & ConfigData(index1, 12).Substring(70, 1)) Or &H4)
                        ConfigData(index1, 12) = ConfigData(index1, 12).Substring(0, 70) & newByte & ConfigData(index1, 12).Substring(71)
                        Mcfg1Checksum(index1) = GenerateMcfg1Checksum(index1)
                        Mcfg0Checksum(index1) = Mcfg1Checksum(index1)

                        Exit For
                    End If
                Next

                For index1 = 0 To 15
                    If Not lblConfigFile(index1).Text.Contains("Click here to add") Then

                        totalWriteData(lineIndex) = "[Image " & index1.ToString.PadLeft(2, "0") & "] : " & Mcfg0Checksum(index1)
                        lineIndex += 1
                        For index2 = 0 To 17
                            totalWriteData(lineIndex) = ConfigData(index1, index2)
                            lineIndex += 1
                        Next
                    End If
                Next

                ' The select pin is enabled in this file only, so a later Create enables it for its own last image alone.
                If CommitIndex >= 0 Then
                    ConfigData(CommitIndex, 12) = SavedConfigLine
                    Mcfg0Checksum(CommitIndex) = SavedChecksum
                End If

                totalWriteData(lineIndex) = "[End]"
                lineIndex += 1

                'Write to file:
                sw.WriteLine("//*********************************")
                sw.WriteLine("// Add comments here.")
                sw.WriteLine("// Do not edit any line below CRC32")
                sw.WriteLine("//*********************************")
                sw.WriteLine("CRC32 : 0x" & Hex(CalculateCRC32(totalWriteData, lineIndex)).PadLeft(8, "0"))
                For index1 = 0 To lineIndex - 1
                    sw.WriteLine(totalWriteData(index1))
                Next

                sw.Close()
                SaveFileDialog1.InitialDirectory = IO.Path.GetFullPath(SaveFileDialog1.FileName)
                Text = IO.Path.GetFileName(SaveFileDialog1.FileName) & " file created"
            Catch ex As Exception
                MsgBox(ex.ToString)
            Finally
                sw.Close()
                If cvKey IsNot Nothing Then cvKey.Close()
            End Try
        End If
        MyRegKey.Close()
        SaveFileDialog1.Dispose()
        SaveFileDialog1 = Nothing
    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click

        Dim selectedIndexFromFile As Integer
        Dim currentLine As String
        Dim totalReadData(3000) As String
        Dim lineIndex As Integer
        Dim storedCRC32 As String

        Dim OpenFileDialog1 As New OpenFileDialog

        With OpenFileDialog1
            .DefaultExt = "xcf"
            .Filter = "XDP Configuration Files (*.xcf)|*.xcf|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Open File"
            .CheckFileExists = True
        End With

        Dim sr As IO.StreamReader
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then

            Text = OpenFileDialog1.FileName
            sr = New IO.StreamReader(OpenFileDialog1.FileName)

            Try

                'Find the [CRC32] line.
                currentLine = sr.ReadLine
                While Not currentLine.Contains("CRC32 :")
                    currentLine = sr.ReadLine
                End While
                storedCRC32 = currentLine.Substring(10)

                currentLine = sr.ReadLine
                If Not currentLine.Contains("XCF File Version") Then
                    MsgBox("This is not an XCF file.", MsgBoxStyle.Information)
                    Exit Sub
                End If

                lineIndex = 0

                'Read everything until the "[End]" of the file.
                While currentLine <> "[End]"
                    totalReadData(lineIndex) = currentLine
                    lineIndex += 1
                    currentLine = sr.ReadLine
                End While
                totalReadData(lineIndex) = currentLine
                lineIndex += 1

                Dim CRC32 As String = Hex(CalculateCRC32(totalReadData, lineIndex)).PadLeft(8, "0")

                If storedCRC32 <> CRC32 And storedCRC32 <> "00000000" Then
                    MsgBox("Error: CRC32 verificatin failed.", MsgBoxStyle.Critical)
                    Exit Sub
                End If

                'Clear everything:
                For index As Integer = 0 To 15
                    lblConfigFile(index).Text = "Click here to add or delete the configuration file"
                    lblAddress(index).Text = ""
                Next

                'Going back to the top of the file.
                sr.DiscardBufferedData()
                sr.BaseStream.Position = 0

                'Find the First image.
                currentLine = sr.ReadLine
                While Not currentLine.Contains("Image Count")
                    currentLine = sr.ReadLine
                End While
                currentLine = sr.ReadLine

                While currentLine <> "[End]"

                    'getKey index from the current line.
                    selectedIndexFromFile = CInt(currentLine.Substring(7, 2))

                    'getKey checksum from the current line.
                    Mcfg0Checksum(selectedIndexFromFile) = currentLine.Substring(currentLine.LastIndexOf(" ") + 1)

                    'Grab the next 18 lines.
                    lineIndex = 0
                    Do While (lineIndex <= 17)
                        currentLine = sr.ReadLine
                        ConfigData(selectedIndexFromFile, lineIndex) = currentLine
                        lineIndex += 1
                    Loop

                    'Update text in the image list:
                    lblConfigFile(selectedIndexFromFile).Text = Mcfg0Checksum(selectedIndexFromFile)

                    selectedIndexFromFile += 1

                    'Go to the next line.
                    currentLine = sr.ReadLine
                End While

            Catch ex As Exception
                MsgBox("The config file is corrupted!", MsgBoxStyle.Critical)
                Exit Sub
            Finally
                sr.Close()
            End Try

            'Add the file name to the form title:
            Text = IO.Path.GetFileName(OpenFileDialog1.FileName)
            OpenFileDialog1.InitialDirectory = IO.Path.GetFullPath(OpenFileDialog1.FileName)
            Text = IO.Path.GetFileName(OpenFileDialog1.FileName) & " file loaded"
        End If
        OpenFileDialog1.Dispose()
        OpenFileDialog1 = Nothing

    End Sub

    Private Function GenerateMcfg1Checksum(ByVal imageIndex As Integer) As String

        'Calculate checksum for all mtps registers;
        Dim thisHexString As String
        Dim currentLine As String
        Dim charIndex As Integer
        Dim regValues As New List(Of String)

        For lineIndex As Integer = 0 To 17
            'Get the current line:
            currentLine = ConfigData(imageIndex, lineIndex)

            If lineIndex = 12 Then 'Set MCFG1 bit to "1" for active image.
                Dim newByte As String = Hex(CInt("&H" & currentLine.Substring(70, 1)) Or &H4)
                currentLine = currentLine.Substring(0, 70) & newByte & currentLine.Substring(71)
            End If

            'Search for 4 hex values.
            For counter As Integer = 0 To 15
                currentLine = currentLine.Substring(currentLine.IndexOf(" ") + 1)
                thisHexString = currentLine.Substring(0, 4)
                If thisHexString <> "----" Then
                    regValues.Add(thisHexString)
                End If
            Next
        Next
        Return "0x" & Checksum(regValues)

    End Function

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Call HelpDocuments.LaunchHelpFile(SequoiaHelpDocuments.MicFileGenerator)
    End Sub

End Class
