Imports System.IO
Imports Microsoft.Win32
Imports HelpFilesLauncher

Public Class SierraMicFileGenerator

    Dim lblConfigFile(15) As Windows.Forms.Label
    Dim lblAddress(15) As Windows.Forms.Label
    Dim SelectedIndex As Integer
    Dim recentlyLoadedRegMap As String
    Dim frmDeviceFileList As DeviceFileList
    Dim ConfigData(15, 15) As String      'Contains config data of selected XSF file - 16 image files X 16 lines.
    Dim Mcfg0Checksum(15) As String       'Contains checksum of 32 data bytes for a particular McfgX4002
    Dim Mcfg1Checksum(15) As String       'Contains checksum of 32 data bytes for a particular McfgX4000, If in bank A, image is committed
    Dim PartNumber As String

    Public Sub New(ByVal pn As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        PartNumber = pn
    End Sub

    Private Sub SierraMicFileGenerator_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Dim lblImageIndex, lblSave As Windows.Forms.Label
        Dim irc() As String = New String() {"49.9K", "38.3K", "29.4K", "22.6K", "17.4K", "13.3K", "10.2K", "7.87K", "6.04K", "4.64K", "3.57K", "2.67K", "2.00K", "1.47K", "1.07K", "680"}

        For i = 0 To 15

            lblImageIndex = New Windows.Forms.Label
            With lblImageIndex
                .AutoSize = True
                .Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                .Location = New System.Drawing.Point(20, 25 + i * 29)
                .Text = irc(i)
                .Tag = i
                Me.Controls.Add(lblImageIndex)
            End With

            lblSave = New Windows.Forms.Label
            lblConfigFile(i) = lblSave
            With lblSave
                .AutoSize = False
                .BackColor = System.Drawing.Color.White
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                .Location = New System.Drawing.Point(65, 25 + i * 29)
                .Size = New System.Drawing.Size(350, 20)
                .Tag = i
                .Name = "lblConfigFile" + i.ToString
                .Text = "Click here to add or delete the configuration file"
                .ForeColor = Color.DarkGray
                AddHandler .Click, AddressOf lblConfigFile_Click
                Me.Controls.Add(lblSave)
            End With

            lblSave = New Windows.Forms.Label
            lblAddress(i) = lblSave
            With lblSave
                .AutoSize = False
                .BackColor = System.Drawing.Color.White
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                .Location = New System.Drawing.Point(425, 25 + i * 29)
                .Size = New System.Drawing.Size(40, 20)
                .Tag = i
                .TextAlign = ContentAlignment.TopCenter
                .Name = "lblAddress" + i.ToString
                Me.Controls.Add(lblSave)
            End With
        Next

        Me.Text = PartNumber
    End Sub

    Private Sub btnBrowse_Click(sender As System.Object, e As System.EventArgs) Handles btnBrowse.Click

        Dim DialogLine, CurrentAddress As String
        Dim DeviceStringArray As New List(Of String)
        Dim DeviceCount As Integer = 0
        Dim part_number As String
        Dim sr As StreamReader

        'Use a file dialog to prompt the user for what XSF file to open
        '  (yes, I know I can just type the filename into the VB dialog, but
        '   sometimes it is handy to pick a file without knowing the exact name!)
        Dim OpenFileDialog1 As New System.Windows.Forms.OpenFileDialog
        With OpenFileDialog1
            .DefaultExt = "xsf"
            .Filter = "XDP System File (*.xsf)|*.xsf|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Open File"
            .CheckFileExists = True

            'If tehre is no recently loaded regmap, user wants to browse file, else
            '   file location in file dialog box is set to directory containing recently loaded regmap
            If recentlyLoadedRegMap <> "" Then
                .InitialDirectory = Path.GetDirectoryName(recentlyLoadedRegMap)
                .FileName = Path.GetFileName(recentlyLoadedRegMap)
            End If
        End With

        'Now open the file for input (note that this will not work if there are any
        '  formatting errors or unexpected content in the file!)
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            recentlyLoadedRegMap = OpenFileDialog1.FileName

            sr = New StreamReader(OpenFileDialog1.FileName)
            Try
                DialogLine = sr.ReadLine()

                'Add devices from XSF file to combobox
                Do Until sr.EndOfStream
                    'XSF file device section will provide name and slave address, others just need to advance to new line
                    '   Need name and SA to create array to enter into combo box and then
                    '   to make sure a selected device matches the device the regmap belongs to
                    If DialogLine.Contains("//Device") Then
                        part_number = DialogLine.Substring(DialogLine.IndexOf(":") + 2)         ' Get part number

                        DialogLine = sr.ReadLine()      ' Go to next line to move to device i2c address

                        DialogLine = sr.ReadLine()
                        DialogLine.Substring(DialogLine.IndexOf(":") + 2)     ' Get i2c address of device

                        DialogLine = sr.ReadLine()
                        CurrentAddress = DialogLine.Substring(DialogLine.IndexOf(":") + 2)    ' Get i2c address of device

                        DeviceStringArray.Add(CurrentAddress & " - " & part_number)
                        DeviceCount += 1
                    End If

                    DialogLine = sr.ReadLine()
                Loop

            Catch ex As Exception
                MsgBox(ex.Message, vbCritical + vbOKOnly)
                Exit Sub
            Finally
                sr.Close()
            End Try

            'If there is more than one device, present user with a combobox containing all
            '   devices from which to select the one containing the UROM to write to the ASIC
            If DeviceCount > 1 Then
                frmDeviceFileList = New DeviceFileList(DeviceStringArray)

                'If user selects cancel, then do nothing and return otherwise user clicked OK.
                If frmDeviceFileList.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub

                'If there is more than one device, then the user will be prompted for the device i2c
                '   address from which to extract the information, otherwise there is no need because
                '   there is only one device.
                CurrentAddress = frmDeviceFileList.cboFileList.SelectedItem.ToString.Substring(0, 4)
                frmDeviceFileList.Dispose()
                frmDeviceFileList = Nothing

            End If

            LoadDeviceFile(OpenFileDialog1.FileName, CurrentAddress)
            OpenFileDialog1.Dispose()
            OpenFileDialog1 = Nothing

        End If
    End Sub

    Private Sub LoadDeviceFile(ByRef systemFile As String, ByVal selectedAddress As String)

        Dim lineFromRegmap As String
        Dim errormodules(3000) As String
        Dim filename As String = Path.GetFileNameWithoutExtension(systemFile)
        Dim numbererrors As Integer
        Dim index As Integer           'Index Data array
        Dim str As String


        Dim sr As New StreamReader(systemFile)

        Try
            'Seek 'this is not a regmap regmap' file
            lineFromRegmap = sr.ReadLine()
            Do Until lineFromRegmap.Contains("CRC32 :")
                If sr.EndOfStream Then
                    MsgBox("This is not a xsf file.")
                    sr.Close()
                    Exit Sub
                End If
                lineFromRegmap = sr.ReadLine()
            Loop
            str = lineFromRegmap.Substring(10)

            numbererrors = 0

            ' Calculate CRC32 of xsf file
            lineFromRegmap = sr.ReadLine()
            Do Until lineFromRegmap = "[End]"
                errormodules(numbererrors) = lineFromRegmap
                numbererrors += 1
                lineFromRegmap = sr.ReadLine()
            Loop

            'Add the [End] part
            errormodules(numbererrors) = lineFromRegmap
            numbererrors += 1

            Dim strTmp As String = Hex(CalculateCRC32(errormodules, numbererrors)).PadLeft(8, CChar("0"))

            If str <> strTmp And str <> "00000000" Then
                'If checksum failed CRC32 verification, then issue an error message.
                'Note in rev B productization, the developer mode checksum comes expanded out with zeroes.
                MsgBox("Error: CRC32 verificatin failed.", vbCritical + vbOKOnly)
                Exit Sub
            End If

            sr.DiscardBufferedData()
            sr.BaseStream.Position = 0

            'Go to Header section (contains part number and XADDR1
            lineFromRegmap = sr.ReadLine()

            ' If part number does not match Sierra part number, then invalid file
            Do
                Do While Not lineFromRegmap.Contains("Part Number")
                    lineFromRegmap = sr.ReadLine()
                Loop

                If lineFromRegmap.Substring(lineFromRegmap.IndexOf(":") + 2) <> PartNumber Then
                    sr.Close()
                    MsgBox("The device part numbers do not match.", vbInformation + vbOKOnly)
                    Exit Sub
                End If

                lineFromRegmap = sr.ReadLine()                  ' XADDR1 resides on line after part number

                ' XADDR1 is at end of line.  Echo entire line as document
                '   Note - this is read at beginning of file because the next set of reads using
                '          substrings changes the size of 'sectionHeader'

            Loop While lineFromRegmap.Substring(lineFromRegmap.IndexOf(":") + 2) <> selectedAddress

            lineFromRegmap = sr.ReadLine()
            Mcfg0Checksum(SelectedIndex) = lineFromRegmap.Substring(lineFromRegmap.LastIndexOf(" ") + 1)

            Do Until lineFromRegmap.Contains("[Config Data]")
                lineFromRegmap = sr.ReadLine()
            Loop

            index = 0
            lineFromRegmap = sr.ReadLine()
            Do Until lineFromRegmap.Contains("4000 ----")
                ConfigData(SelectedIndex, index) = lineFromRegmap
                lineFromRegmap = sr.ReadLine()
                index += 1
            Loop

            Mcfg1Checksum(SelectedIndex) = GenerateMcfg1Checksum(SelectedIndex)

        Catch ex As Exception
            'An error occured. Show the user the error message
            MsgBox(ex.ToString)
            Exit Sub
        Finally
            sr.Close()
        End Try

        lblConfigFile(SelectedIndex).Text = Path.GetFileName(systemFile)
        lblAddress(SelectedIndex).Text = selectedAddress
        lblConfigFile(SelectedIndex).ForeColor = Color.Black

    End Sub

    Private Sub lblConfigFile_Click(sender As Object, e As System.EventArgs)
        Dim label As Windows.Forms.Label = CType(sender, Windows.Forms.Label)
        'clear ALL labels color
        For Index As Integer = 0 To 15
            lblConfigFile(SelectedIndex).BackColor = Color.White
        Next
        label.BackColor = Color.LightBlue
        SelectedIndex = CInt(label.Tag)
    End Sub

    Private Sub btnClearSelected_Click(sender As System.Object, e As System.EventArgs) Handles btnClearSelected.Click
        lblConfigFile(SelectedIndex).Text = "Click here to add or delete the configuration file"
        lblConfigFile(SelectedIndex).ForeColor = Color.DarkGray
        lblAddress(SelectedIndex).Text = ""
    End Sub

    Private Sub btnClearAll_Click(sender As System.Object, e As System.EventArgs) Handles btnClearAll.Click
        For Index As Integer = 0 To 15
            lblConfigFile(Index).Text = "Click here to add or delete the configuration file"
            lblConfigFile(Index).ForeColor = Color.DarkGray
            lblAddress(Index).Text = ""
        Next
    End Sub

    Private Sub btnCreate_Click(sender As System.Object, e As System.EventArgs) Handles btnCreate.Click

        Dim index As Integer = 0
        Dim SaveFileDialog1 As New System.Windows.Forms.SaveFileDialog
        Dim TmpArray(6000) As String
        Dim WordIndex As Integer = 0
        Dim ImageIndex As Integer = 0
        Dim ImageCount As Integer = 0
        Dim i As Integer
        Dim CommitIndex As Integer = -1
        Dim SavedConfigLine As String = ""
        Dim SavedChecksum As String = ""

        Dim RegistryKey64BitCheck As RegistryKey

        ' The 64 bit environment for the windows registry is different than 32 bit
        '   See if system is running 64 bit

        If (Environment.Is64BitOperatingSystem) Then
            RegistryKey64BitCheck = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry64)
        Else
            RegistryKey64BitCheck = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry32)
        End If

        'Count the images that have a configuration file
        For i = 0 To 15
            If Not lblConfigFile(i).Text.Contains("Click here to add") Then
                ImageCount += 1
            End If
        Next

        'Use a file dialog to prompt the user for what XCF file to save
        '  (yes, I know I can just type the filename into the VB dialog, but
        '   sometimes it is handy to pick a file without knowing the exact name!)
        With SaveFileDialog1
            .DefaultExt = "xcf"
            .Filter = "XDP Configuration Files (*.xcf)|*.xcf|All files (*.*)|*.*"
            .FilterIndex = 1
            .OverwritePrompt = True
            .Title = "Save File"
        End With

        'Now open the file for output (note that this will not work if there are any
        '  formatting errors or unexpected content in the file!)
        If (SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            ' show the file name on the form.
            Me.Text = Path.GetFileName(SaveFileDialog1.FileName)

            Dim fmt As Globalization.CultureInfo = Globalization.CultureInfo.CreateSpecificCulture("en-us")

            'Write the Header text to the output file
            TmpArray(index) = "XCF File Version : " & "1.0"
            index = index + 1

            TmpArray(index) = "Device Family : " & "Sierra (" + PartNumber + ")"
            index = index + 1

            TmpArray(index) = "Created Date : " & DateAndTime.Now.ToString("G", fmt)
            index = index + 1

            TmpArray(index) = "Created by : " & System.Windows.Forms.SystemInformation.UserName
            index = index + 1

            Using CurrentVersionKey As RegistryKey = RegistryKey64BitCheck.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion")
                TmpArray(index) = "Company : " & CurrentVersionKey.GetValue("RegisteredOrganization", "").ToString
            End Using
            index = index + 1

            TmpArray(index) = "Image Count : " & ImageCount.ToString
            index = index + 1


            'Find the last McfgX4000 of a file selected.  If the image is not an all zero image,
            'then the most recently selected image file in configstring is committed. Set commit bit
            '(bit 2 in 4000) and recalculate Mcfg0 checksum.
            For ImageIndex = 15 To 0 Step -1
                If Not lblConfigFile(ImageIndex).Text.Contains("Click here to add") And (ImageIndex <> 0) Then
                    CommitIndex = ImageIndex
                    SavedConfigLine = ConfigData(ImageIndex, 10)
                    SavedChecksum = Mcfg0Checksum(ImageIndex)
                    Dim commitbyte As String = Hex(CInt("&H" + ConfigData(ImageIndex, 10).Substring(70, 1)) Or 4)
                    ConfigData(ImageIndex, 10) = ConfigData(ImageIndex, 10).Substring(0, 70) + commitbyte + ConfigData(ImageIndex, 10).Substring(71)
                    Mcfg0Checksum(ImageIndex) = Mcfg1Checksum(ImageIndex)
                    Exit For
                End If
            Next

            For ImageIndex = 0 To 15
                If Not lblConfigFile(ImageIndex).Text.Contains("Click here to add") Then
                    TmpArray(index) = "[Image " & ImageIndex.ToString.PadLeft(2, CChar("0")) & "] : " & Mcfg0Checksum(ImageIndex)
                    index += 1

                    For WordIndex = 0 To 15
                        TmpArray(index) = ConfigData(ImageIndex, WordIndex)
                        index += 1
                    Next
                End If
            Next

            ' The commit is written to this file only, so a later Create commits only its own last
            ' image.
            If CommitIndex >= 0 Then
                ConfigData(CommitIndex, 10) = SavedConfigLine
                Mcfg0Checksum(CommitIndex) = SavedChecksum
            End If

            TmpArray(index) = "[End]"
            index += 1

            Dim SaveToFile As New StreamWriter(SaveFileDialog1.FileName)

            SaveToFile.WriteLine("//*********************************")
            SaveToFile.WriteLine("// Add comments here.")
            SaveToFile.WriteLine("// Do not edit any line below CRC32")
            SaveToFile.WriteLine("//*********************************")
            SaveToFile.WriteLine("CRC32 : 0x" + Hex(CalculateCRC32(TmpArray, index)).PadLeft(8, CChar("0")))

            'save array to file
            For i = 0 To index - 1
                SaveToFile.WriteLine(TmpArray(i))
            Next

            SaveToFile.Close()
            SaveFileDialog1.InitialDirectory = Path.GetFullPath(SaveFileDialog1.FileName)

            Me.Text = Path.GetFileName(SaveFileDialog1.FileName) + " file created"
        End If
        RegistryKey64BitCheck.Dispose()
        SaveFileDialog1.Dispose()
        SaveFileDialog1 = Nothing
    End Sub

    Private Sub btnLoad_Click(sender As System.Object, e As System.EventArgs) Handles btnLoad.Click

        Dim CurrentImageIndex As Integer      'Current image being processed
        Dim lineFromRegmap As String
        Dim errormoduels(3000) As String
        Dim numbererrors As Integer
        Dim crc As String

        Dim index As Integer           'Index Data array
        Dim str As String
        Dim index2 As Integer

        Dim OpenFileDialog1 As New System.Windows.Forms.OpenFileDialog

        'Use a file dialog to prompt the user for what Regmap file to open
        '  (yes, I know I can just type the filename into the VB dialog, but
        '   sometimes it is handy to pick a file without knowing the exact name!)
        With OpenFileDialog1
            .DefaultExt = "xcf"
            .Filter = "XDP Configuration Files (*.xcf)|*.xcf|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Open File"
            .CheckFileExists = True
        End With

        'Now open the file for input (note that this will not work if there are any
        '  formatting errors or unexpected content in the file!)
        If (OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then

            Me.Text = OpenFileDialog1.FileName
            Dim sr As New StreamReader(OpenFileDialog1.FileName)

            Try
                'Seek 'this is not a regmap regmap' file
                lineFromRegmap = sr.ReadLine()
                Do Until lineFromRegmap.Contains("CRC32 :")
                    lineFromRegmap = sr.ReadLine
                Loop
                crc = lineFromRegmap.Substring(10)

                lineFromRegmap = sr.ReadLine
                If Not lineFromRegmap.Contains("XCF File Version") Then
                    MsgBox("This is not an XCF file.", vbInformation + vbOKOnly)
                    Exit Sub
                End If

                'Calculate CRC32 of xcf file
                numbererrors = 0
                Do Until lineFromRegmap = "[End]"
                    errormoduels(numbererrors) = lineFromRegmap
                    numbererrors += 1
                    lineFromRegmap = sr.ReadLine
                Loop

                'Add the [End] part
                errormoduels(numbererrors) = lineFromRegmap
                numbererrors += 1

                Dim str2 As String = Hex(CalculateCRC32(errormoduels, numbererrors)).PadLeft(8, CChar("0"))

                If crc <> str2 And crc <> "00000000" Then
                    'If checksum failed CRC32 verification, then issue an error message.
                    'Note in rev B productization, the developer mode checksum comes expanded out with zeroes.
                    MsgBox("Error: CRC32 verificatin failed.", vbCritical + vbOKOnly)
                    Exit Sub
                End If

                For index2 = 0 To 15
                    lblConfigFile(index2).Text = "Click here to add or delete the configuration file"
                    lblAddress(index2).Text = ""
                Next

                sr.DiscardBufferedData()
                sr.BaseStream.Position = 0

                lineFromRegmap = sr.ReadLine
                Do Until lineFromRegmap.Contains("Image Count")
                    lineFromRegmap = sr.ReadLine
                Loop
                lineFromRegmap = sr.ReadLine

                Do Until lineFromRegmap = "[End]"
                    'All lineFromRegmap's read will contain an [Image x] tag if it is read.
                    'Otherwise the closing [End] tag has been read
                    CurrentImageIndex = CInt(lineFromRegmap.Substring(7, 2))
                    Mcfg0Checksum(CurrentImageIndex) = lineFromRegmap.Substring(lineFromRegmap.LastIndexOf(" ") + 1)

                    'Load the file data into the arrays
                    index = 0
                    Do While index <= 15
                        lineFromRegmap = sr.ReadLine
                        ConfigData(CurrentImageIndex, index) = lineFromRegmap
                        index += 1
                    Loop

                    'Display the checksum of the loaded image
                    lblConfigFile(CurrentImageIndex).Text = Mcfg0Checksum(CurrentImageIndex)
                    Mcfg1Checksum(CurrentImageIndex) = GenerateMcfg1Checksum(CurrentImageIndex)
                    CurrentImageIndex += 1		' increment CurrentImageIndex to look forward for another image
                    lineFromRegmap = sr.ReadLine

                Loop

            Catch ex As Exception
                'An error occured. Show the user the error message 
                MsgBox("The config file is corrupted!", vbCritical + vbOKOnly)
                Exit Sub
            Finally
                sr.Close()
            End Try

            Me.Text = Path.GetFileName(OpenFileDialog1.FileName)
            OpenFileDialog1.InitialDirectory = Path.GetFullPath(OpenFileDialog1.FileName)
            Me.Text = Path.GetFileName(OpenFileDialog1.FileName) + " file loaded"

        End If
        OpenFileDialog1.Dispose()
        OpenFileDialog1 = Nothing
    End Sub

    Private Function GenerateMcfg1Checksum(ByVal imageIndex As Integer) As String
        Dim comboString As String
        Dim wordIndex As Integer
        Dim byteIndex As Integer
        Dim combo As String
        Dim cksum As New Generic.List(Of String)

        ' Create config file data
        For wordIndex = 0 To 15                'Each page is 32 bytes, each word is two bytes, therefore, a page contains 16 words

            combo = ConfigData(imageIndex, wordIndex)

            ' For the 4000 line (wordIndex 10), set bit 2 to commit the image 
            If wordIndex = 10 Then
                Dim Commitbyte As String = Hex(CInt("&H" + combo.Substring(70, 1)) Or 4)
                combo = combo.Substring(0, 70) + Commitbyte + combo.Substring(71)
            End If

            For byteIndex = 0 To 15
                combo = combo.Substring(combo.IndexOf(" ") + 1)
                comboString = combo.Substring(0, 4)

                If comboString <> "----" Then
                    cksum.Add(comboString)
                End If
            Next byteIndex
        Next wordIndex

        Return ("0x" & Checksum(cksum))

    End Function

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        LaunchHelpFile(SierraHelpDocuments.MicFileGenerator)
    End Sub
End Class
