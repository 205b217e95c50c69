Imports System.Globalization
Imports System.IO
Imports Microsoft.Win32

Public Class TahoeMicFileGenerator

    Private lblConfigFile(15) As Label
    Private lblAddress(15) As Label
    Private SelectedIndex As Integer
    Dim recentlyLoadedRegMap As String 'Store the path of the recently loaded register map file.
    Private frmDeviceFileList As DeviceFileList

    Private ConfigData(15, 12) As String 'Format image count followed by _register ID, config data, 
    Private Mcfg0Checksum(15) As String
    Private Mcfg1Checksum(15) As String
    Dim PartNumber As String

#Region "Subroutines"

    Public Sub New(ByVal pn As String)
        InitializeComponent()
        PartNumber = pn
    End Sub
    Private Sub TahoeMicFileGenerator_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim captionLbl As Label
        Dim index As Integer
        Dim XAddr0Arr() As String = {"Open", "38.3K", "29.4K", "22.6K", "17.4K", "13.3K", "10.2K", "7.87K", "6.04K",
            "4.64K", "3.57K", "2.67K", "2.00K", "1.47K", "1.07K", "787"}

        For index = 0 To 15
            captionLbl = New Label()
            captionLbl.AutoSize = True
            captionLbl.Font = New Font("Arial", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            captionLbl.Location = New System.Drawing.Point(20, 25 + (29 * index))
            captionLbl.Text = XAddr0Arr(index)
            captionLbl.Tag = index
            Me.Controls.Add(captionLbl)

            lblConfigFile(index) = New Label()
            lblConfigFile(index).AutoSize = False
            lblConfigFile(index).BackColor = Color.White
            lblConfigFile(index).BorderStyle = BorderStyle.FixedSingle
            lblConfigFile(index).Font = New Font("Arial", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            lblConfigFile(index).Location = New System.Drawing.Point(65, 25 + (29 * index))
            lblConfigFile(index).Size = New System.Drawing.Size(350, 20)
            lblConfigFile(index).Tag = index
            lblConfigFile(index).Name = "lblConfigFile" & index.ToString
            lblConfigFile(index).Text = "Click here to add or delete the configuration file"
            lblConfigFile(index).ForeColor = Color.DarkGray
            AddHandler lblConfigFile(index).Click, AddressOf lblConfigFile_Click
            Me.Controls.Add(lblConfigFile(index))

            lblAddress(index) = New Label()
            lblAddress(index).AutoSize = False
            lblAddress(index).BackColor = Color.White
            lblAddress(index).BorderStyle = BorderStyle.FixedSingle
            lblAddress(index).Font = New Font("Arial", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            lblAddress(index).Location = New System.Drawing.Point(425, 25 + (29 * index))
            lblAddress(index).Size = New System.Drawing.Size(40, 20)
            lblAddress(index).Tag = index
            lblAddress(index).TextAlign = ContentAlignment.TopCenter
            lblAddress(index).Name = "lblAddress" & index.ToString
            Me.Controls.Add(lblAddress(index))
        Next

        Me.Text = PartNumber
    End Sub
    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click

        Dim grb As String
        Dim Line As String, waveType As String
        Dim VecList As New List(Of String)
        Dim counter As Integer = 0
        Dim WaveFileOpener As New OpenFileDialog

        With WaveFileOpener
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
        If WaveFileOpener.ShowDialog() = Windows.Forms.DialogResult.OK Then
            recentlyLoadedRegMap = WaveFileOpener.FileName

            Dim systemFileReader As New StreamReader(WaveFileOpener.FileName)
            Try
                Line = systemFileReader.ReadLine
                Do Until systemFileReader.EndOfStream
                    If Line.Contains("//Device") Then
                        'For checking the waveform file, add one dummy line before the //Device line.
                        waveType = Line.Substring(Line.IndexOf(":") + 2) 'Store the device Name 
                        Line = systemFileReader.ReadLine
                        Line = systemFileReader.ReadLine
                        Line.Substring(Line.IndexOf(":") + 2) 'FamiltyType
                        Line = systemFileReader.ReadLine
                        grb = Line.Substring(Line.IndexOf(":") + 2)
                        VecList.Add(grb & " - " & waveType)
                        counter += 1
                    End If
                    Line = systemFileReader.ReadLine
                Loop
            Catch ex As Exception
                MsgBox("This is not a xsf file.")
                Exit Sub
            Finally
                systemFileReader.Close()
            End Try

            If counter = 0 Then
                MsgBox("This is not a xsf file.")
                Exit Sub
            End If

            If counter > 1 Then
                frmDeviceFileList = New DeviceFileList(VecList)
                If frmDeviceFileList.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
                grb = frmDeviceFileList.cboFileList.SelectedItem.ToString.Substring(0, 4)
                frmDeviceFileList.Dispose()
                frmDeviceFileList = Nothing
            End If

            'Load the selected XSF file
            LoadDeviceFile(WaveFileOpener.FileName, grb)
            WaveFileOpener.Dispose()
            WaveFileOpener = Nothing
        End If

    End Sub
    Private Sub LoadDeviceFile(ByRef systemFile As String, ByVal selectedAddress As String)

        Dim CRC32Checksum As String, fileChecksum As String
        Dim Line As String, lineCount As Integer
        Dim fileData(3000) As String

        Dim filePath As String = System.IO.Path.GetFileNameWithoutExtension(systemFile)

        Dim systemFileReader As New StreamReader(systemFile)
        Try
            Line = systemFileReader.ReadLine
            Do While Line.Contains("CRC32 :") = False
                If systemFileReader.EndOfStream Then
                    MsgBox("This is not a xsf file.")
                    systemFileReader.Close()
                    Exit Sub
                End If
                Line = systemFileReader.ReadLine
            Loop
            fileChecksum = Line.Substring(10)

            lineCount = 0
            Line = systemFileReader.ReadLine

            Do Until Line = "[End]"
                fileData(lineCount) = Line
                lineCount += 1
                Line = systemFileReader.ReadLine
            Loop
            fileData(lineCount) = Line
            lineCount += 1

            CRC32Checksum = Hex(UtilityModule.CalculateCRC32(fileData, lineCount)).PadLeft(8, "0"c)

            If fileChecksum <> CRC32Checksum And fileChecksum <> "00000000" Then
                MsgBox("Error: CRC32 verificatin failed.", MsgBoxStyle.Critical)
                Exit Sub
            End If
            systemFileReader.DiscardBufferedData()
            systemFileReader.BaseStream.Position = 0

            Line = systemFileReader.ReadLine
            Do
                Do While Line.Contains("Part Number") = False
                    Line = systemFileReader.ReadLine
                Loop
                If Line.Substring(Line.IndexOf(":") + 2, 9) <> PartNumber Then
                    systemFileReader.Close()
                    MsgBox("The device part numbers do not match.", MsgBoxStyle.Information)
                    Exit Sub
                End If
                Line = systemFileReader.ReadLine
            Loop While Line.Substring(Line.IndexOf(":") + 2) <> selectedAddress
            Line = systemFileReader.ReadLine()
            Mcfg0Checksum(SelectedIndex) = Line.Substring(Line.LastIndexOf(" ") + 1)

            Do While Line.Contains("[Config Data]") = False
                Line = systemFileReader.ReadLine()
            Loop
            lineCount = 0
            Line = systemFileReader.ReadLine()
            Do While Line.Contains("4000 ----") = False
                ConfigData(SelectedIndex, lineCount) = Line
                Line = systemFileReader.ReadLine()
                lineCount += 1
            Loop

            Mcfg1Checksum(SelectedIndex) = GenerateMcfg1Checksum(SelectedIndex)

        Catch ex As Exception
            MsgBox(ex.ToString)
            Exit Sub
        Finally
            systemFileReader.Close()
        End Try

        lblConfigFile(SelectedIndex).Text = Path.GetFileName(systemFile)
        lblAddress(SelectedIndex).Text = selectedAddress
        lblConfigFile(SelectedIndex).ForeColor = Color.Black

    End Sub
    Private Sub lblConfigFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim tmp As Label
        Dim index As Integer

        tmp = CType(sender, Label)
        For index = 0 To 15
            lblConfigFile(SelectedIndex).BackColor = Color.White
        Next
        tmp.BackColor = Color.LightBlue
        SelectedIndex = CInt(tmp.Tag)

    End Sub
    Private Sub btnClearSelected_Click(sender As Object, e As EventArgs) Handles btnClearSelected.Click
        lblConfigFile(SelectedIndex).Text = "Click here to add or delete the configuration file"
        lblConfigFile(SelectedIndex).ForeColor = Color.DarkGray
        lblAddress(SelectedIndex).Text = ""

    End Sub
    Private Sub btnClearAll_Click(sender As Object, e As EventArgs) Handles btnClearAll.Click

        For index As Integer = 0 To 15
            lblConfigFile(index).Text = "Click here to add or delete the configuration file"
            lblConfigFile(index).ForeColor = Color.DarkGray
            lblAddress(index).Text = ""
        Next
    End Sub
    Private Sub btnCreate_Click(sender As Object, e As EventArgs) Handles btnCreate.Click

        Dim SaveFile As New SaveFileDialog
        Dim fileData(6000) As String
        Dim index As Integer = 0, LineCounter As Integer = 0
        Dim numberOfFile As Integer = 0
        Dim CommitIndex As Integer = -1
        Dim SavedConfigLine As String = ""
        Dim SavedChecksum As String = ""
        Dim regHKLM As RegistryKey
        If Environment.Is64BitOperatingSystem Then
            regHKLM = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry64)
        Else
            regHKLM = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry32)
        End If

        For i As Integer = 0 To 15
            If lblConfigFile(i).Text.Contains("Click here to add") = False Then
                numberOfFile += 1
            End If
        Next

        With SaveFile
            .DefaultExt = "xcf" 'Optional 
            .Filter = "XDP Configuration Files (*.xcf)|*.xcf|All files (*.*)|*.*"
            .FilterIndex = 1
            .OverwritePrompt = True
            .Title = "Save File"
        End With
        If SaveFile.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            Dim systemFileWriter As New StreamWriter(SaveFile.FileName)
            Try
                Me.Text = Path.GetFileName(SaveFile.FileName)
                Dim UStimeFormat As CultureInfo = CultureInfo.CreateSpecificCulture("en-us")

                fileData(index) = "XCF File Version" & " : " & "1.0"
                index += 1
                fileData(index) = "Device Family" & " : " & "Tahoe" & " (" & PartNumber & ")"
                index += 1
                fileData(index) = "Created Date" & " : " & DateTime.Now.ToString("G", UStimeFormat)
                index += 1
                fileData(index) = "Created by" & " : " & SystemInformation.UserName
                index += 1
                Using cvKey As RegistryKey = regHKLM.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion")
                    fileData(index) = "Company" & " : " & cvKey.GetValue("RegisteredOrganization", "").ToString()
                End Using
                index += 1
                fileData(index) = "Image Count" & " : " & numberOfFile.ToString
                index += 1
                For i As Integer = 15 To 0 Step -1
                    If lblConfigFile(i).Text.Contains("Click here to add") = False And i <> 0 Then
                        CommitIndex = i
                        SavedConfigLine = ConfigData(i, 8)
                        SavedChecksum = Mcfg0Checksum(i)
                        Dim reg = Hex(CInt("&H" & ConfigData(i, 8).Substring(70, 1)) Or &H4)
                        ConfigData(i, 8) = ConfigData(i, 8).Substring(0, 70) & reg & ConfigData(i, 8).Substring(71)
                        Mcfg0Checksum(i) = Mcfg1Checksum(i)
                        Exit For
                    End If
                Next

                For i As Integer = 0 To 15
                    If lblConfigFile(i).Text.Contains("Click here to add") = False Then
                        fileData(index) = "[Image " & i.ToString.PadLeft(2, "0"c) & "] : " & Mcfg0Checksum(i)
                        index += 1
                        For j As Integer = 0 To 12
                            fileData(index) = ConfigData(i, j)
                            index += 1
                        Next
                    End If
                Next
                ' The select pin is enabled in this file only, so a later Create enables it for its own last image alone.
                If CommitIndex >= 0 Then
                    ConfigData(CommitIndex, 8) = SavedConfigLine
                    Mcfg0Checksum(CommitIndex) = SavedChecksum
                End If
                fileData(index) = "[End]"
                index += 1
                systemFileWriter.WriteLine("//*********************************")
                systemFileWriter.WriteLine("// Add comments here.")
                systemFileWriter.WriteLine("// Do not edit any line below CRC32")
                systemFileWriter.WriteLine("//*********************************")
                systemFileWriter.WriteLine("CRC32 : " & "0x" & Hex(UtilityModule.CalculateCRC32(fileData, index)).PadLeft(8, "0"c))
                For LineCounter = 0 To index - 1
                    systemFileWriter.WriteLine(fileData(LineCounter))
                Next

                SaveFile.InitialDirectory = Path.GetFullPath(SaveFile.FileName)
                Me.Text = System.IO.Path.GetFileName(SaveFile.FileName) & " file created"
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            Finally
                systemFileWriter.Close()
            End Try

        End If
        SaveFile.Dispose()
        SaveFile = Nothing
        regHKLM.Dispose()

    End Sub
    Private Sub btnLoad_Click(sender As Object, e As EventArgs) Handles btnLoad.Click

        Dim LineText As String, imageIndex As Integer
        Dim archData(3000) As String, lineCount As Integer, fileChecksum As String, CRC32Checksum As String
        Dim OpenSpiConfig As New OpenFileDialog

        With OpenSpiConfig
            .DefaultExt = "xcf" 'Optional 
            .Filter = "XDP Configuration Files (*.xcf)|*.xcf|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Open File"
            .CheckFileExists = True
        End With
        If OpenSpiConfig.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.Text = OpenSpiConfig.FileName

            Dim systemFileReader As New StreamReader(OpenSpiConfig.FileName)

            Try
                LineText = systemFileReader.ReadLine

                While LineText.Contains("CRC32 :") = False
                    LineText = systemFileReader.ReadLine
                End While
                fileChecksum = LineText.Substring(10) 'Extract CRC32 value from the file

                LineText = systemFileReader.ReadLine
                If LineText.Contains("XCF File Version") = False Then
                    MsgBox("This is not an XCF file.", MsgBoxStyle.Information)
                    Exit Sub
                End If

                lineCount = 0
                While LineText <> "[End]"   'Extract until end of file.
                    archData(lineCount) = LineText
                    lineCount += 1
                    LineText = systemFileReader.ReadLine
                End While
                archData(lineCount) = LineText 'Capture [End] record
                lineCount += 1

                'Generate the the checksum for the extracted file and verify
                CRC32Checksum = Hex(UtilityModule.CalculateCRC32(archData, lineCount)).PadLeft(8, "0"c) 'Generate checksum for the loaded file

                If fileChecksum <> CRC32Checksum And fileChecksum <> "00000000" Then
                    MsgBox("Error: CRC32 verificatin failed.", MsgBoxStyle.Critical)
                    Exit Sub
                End If

                For index As Integer = 0 To 15
                    lblConfigFile(index).Text = "Click here to add or delete the configuration file"
                    lblAddress(index).Text = ""
                Next

                systemFileReader.DiscardBufferedData()
                systemFileReader.BaseStream.Position = 0

                LineText = systemFileReader.ReadLine
                Do While LineText.Contains("Image Count") = False
                    LineText = systemFileReader.ReadLine
                Loop
                LineText = systemFileReader.ReadLine
                Do While LineText <> "[End]"
                    imageIndex = CInt(LineText.Substring(7, 2)) 'Extract the image index
                    Mcfg0Checksum(imageIndex) = LineText.Substring(LineText.LastIndexOf(" ") + 1)

                    For lineCount = 0 To 12
                        LineText = systemFileReader.ReadLine()
                        ConfigData(imageIndex, lineCount) = LineText
                    Next
                    lblConfigFile(imageIndex).Text = Mcfg0Checksum(imageIndex)
                    Mcfg1Checksum(imageIndex) = GenerateMcfg1Checksum(imageIndex)
                    imageIndex += 1
                    LineText = systemFileReader.ReadLine
                Loop

            Catch ex As Exception
                MsgBox("The config file is corrupted!", MsgBoxStyle.Critical)
                Exit Sub
            Finally
                systemFileReader.Close()
            End Try

            Me.Text = System.IO.Path.GetFileName(OpenSpiConfig.FileName)
            OpenSpiConfig.InitialDirectory = Path.GetFullPath(OpenSpiConfig.FileName)
            Me.Text = System.IO.Path.GetFileName(OpenSpiConfig.FileName) & " file loaded"
        End If

        OpenSpiConfig.Dispose()
        OpenSpiConfig = Nothing
    End Sub
#End Region

#Region "MCFG1 Checksum implementation"
    'When writing the config to the whole SPI image, update the MCFG1 checksum word in register 8, bit 2
    Private Function GenerateMcfg1Checksum(ByVal imageIndex As Integer) As String
        Dim Word As String
        Dim indexLine As Integer
        Dim Line As String
        Dim ucChecksumData As System.Collections.Generic.List(Of String)

        ucChecksumData = New System.Collections.Generic.List(Of String)

        For indexLine = 0 To 12
            Line = ConfigData(imageIndex, indexLine)
            If indexLine = 8 Then
                Dim reg = Hex(CInt("&H" & Line.Substring(70, 1)) Or &H4)
                Line = Line.Substring(0, 70) & reg & Line.Substring(71)

            End If

            For j As Integer = 0 To 15
                Line = Line.Substring(Line.IndexOf(" ") + 1)
                Word = Line.Substring(0, 4)
                If Word <> "----" Then
                    ucChecksumData.Add(Word)
                End If
            Next

        Next

        Return "0x" & UtilityModule.Checksum(ucChecksumData)

    End Function
#End Region

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(TahoeHelpDocumentsModule.TahoeHelpDocuments.MicFileGenerator)
    End Sub
End Class
