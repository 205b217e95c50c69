Imports System.IO

Public Class MalibuR1MicFileGenerator

    Dim lblConfigFile(15) As Label
    Dim lblResistor(15) As Label
    Dim SelectedIndex As Integer
    Dim recentlyLoadedRegMap As String
    Dim frmDeviceFileList As DeviceFileList
    Dim ConfigData(15, 63) As String
    Dim MalibuR1CRC(15) As String
    Dim PartNumber As String
    Dim NumberOfImages As Integer = 1
    Dim DeviceFileLoaded As Boolean

    Public Sub New(ByVal pn As String)
        InitializeComponent()
        PartNumber = pn
    End Sub


    Private Sub MalibuR1MicFileGenerator_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddConfigFileLabel(0)
        Me.Text = PartNumber
    End Sub

    Private Sub AddConfigFileLabel(ByVal index As Integer)
        Dim ResistorValue As String() = {"SHORT", "5.62 k", "9.53 k", "14 k", "21 k", "30.1 k", "36.5 k", "43.2 k", "51.1 k", "61.9 k", "75 k", "88.7 k", "105 k", "127 k", "150 k", "FLOAT"}
        Dim newLabel As New Label

        newLabel.AutoSize = True
        newLabel.Font = New Font("Arial", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        newLabel.Location = New Point(20, 25 + index * 29)
        newLabel.Text = ResistorValue(index)
        newLabel.Tag = index
        lblResistor(index) = newLabel
        Me.Controls.Add(newLabel)

        newLabel = New Label
        newLabel.AutoSize = False
        newLabel.BackColor = Color.White
        newLabel.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
        newLabel.Font = New Font("Arial", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        newLabel.Location = New Point(85, 25 + index * 29)
        newLabel.Size = New Size(330, 20)
        newLabel.Tag = index
        newLabel.Name = "lblConfigFile" + index.ToString
        newLabel.Text = "Double click here to add the configuration file"
        newLabel.ForeColor = Color.Red
        AddHandler newLabel.Click, AddressOf lblConfigFile_Click
        AddHandler newLabel.DoubleClick, AddressOf btnBrowse_Click
        lblConfigFile(index) = newLabel
        Me.Controls.Add(newLabel)
    End Sub

    Private Sub nudNoImages_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudNoImages.ValueChanged
        Do While nudNoImages.Value > NumberOfImages
            AddConfigFileLabel(NumberOfImages)
            NumberOfImages += 1
        Loop
        Do While nudNoImages.Value < NumberOfImages
            NumberOfImages -= 1
            Me.lblConfigFile(NumberOfImages).Dispose()
            Me.lblResistor(NumberOfImages).Dispose()
        Loop
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim lineOfText, selectedAddress, selectedDevice As String
        Dim deviceFileContent As New List(Of String)
        Dim noOfDevicesFound As Integer = 0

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

        If openFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            recentlyLoadedRegMap = openFile.FileName

            Dim regMapFile As New StreamReader(openFile.FileName)
            lineOfText = regMapFile.ReadLine
            While Not regMapFile.EndOfStream
                'finding the list of devices.
                If lineOfText.Contains("//Device") Then
                    selectedDevice = lineOfText.Substring(lineOfText.IndexOf(":") + 2)
                    lineOfText = regMapFile.ReadLine()
                    lineOfText = regMapFile.ReadLine()
                    lineOfText.Substring(lineOfText.IndexOf(":") + 2)
                    lineOfText = regMapFile.ReadLine()
                    selectedAddress = lineOfText.Substring(lineOfText.IndexOf(":") + 2)

                    deviceFileContent.Add(selectedAddress + " - " + selectedDevice)
                    noOfDevicesFound += 1
                End If

                lineOfText = regMapFile.ReadLine()
            End While

            regMapFile.Close()
            frmDeviceFileList = New DeviceFileList(deviceFileContent)
            If noOfDevicesFound > 1 Then
                frmDeviceFileList = New DeviceFileList(deviceFileContent)
                If frmDeviceFileList.ShowDialog() = DialogResult.Cancel Then
                    Exit Sub
                End If
                selectedAddress = frmDeviceFileList.cboFileList.SelectedItem.ToString().Substring(0, 4)
                frmDeviceFileList.Dispose()
                frmDeviceFileList = Nothing
            End If

            LoadDeviceFile(openFile.FileName, selectedAddress)
            If Not DeviceFileLoaded Then
                lblConfigFile(SelectedIndex).Text = "Double click here to add the configuration file"
                lblConfigFile(SelectedIndex).ForeColor = Color.Red
                Exit Sub
            End If
            lblConfigFile(SelectedIndex).Text = System.IO.Path.GetFileName(openFile.FileName)
            lblConfigFile(SelectedIndex).ForeColor = Color.Black

            openFile.Dispose()
            openFile = Nothing
        End If
    End Sub

    Private Sub LoadDeviceFile(ByRef systemFile As String, ByVal selectedAddress As String)
        Dim lineOfText As String
        Dim configFileContent(3000) As String
        Dim fileName As String = System.IO.Path.GetFileNameWithoutExtension(systemFile)
        Dim Line_Counter As Integer
        Dim devicefileCRC, genSysFileCRC As String
        DeviceFileLoaded = False

        With New StreamReader(systemFile)
            Try
                lineOfText = .ReadLine
                'verify the crc32 checksuM

                While Not lineOfText.Contains("CRC32 :")
                    If .EndOfStream Then
                        MsgBox("This is not a xsf file.")
                        .Close()
                        Exit Sub
                    End If
                    lineOfText = .ReadLine
                End While

                devicefileCRC = lineOfText.Substring(10)

                Line_Counter = 0
                lineOfText = .ReadLine
                While lineOfText <> "[End]"
                    configFileContent(Line_Counter) = lineOfText
                    Line_Counter += 1
                    lineOfText = .ReadLine
                End While

                configFileContent(Line_Counter) = lineOfText
                Line_Counter += 1

                genSysFileCRC = Hex(CalculateCRC32(configFileContent, Line_Counter)).PadLeft(8, "0")

                If (devicefileCRC <> genSysFileCRC) And (devicefileCRC <> "00000000") Then
                    MsgBox("Error: CRC32 verificatin failed.", MsgBoxStyle.Critical)
                    Exit Sub
                End If

                .DiscardBufferedData()
                .BaseStream.Position = 0

                'loop through to find the device address and load in all reg value to ConfigData array.
                lineOfText = .ReadLine
                Do
                    While lineOfText.Contains("Part Number") = False
                        lineOfText = .ReadLine
                    End While
                    lineOfText.Substring(lineOfText.IndexOf(":") + 2)
                    lineOfText = .ReadLine
                Loop While lineOfText.Substring(lineOfText.IndexOf(":") + 2) <> selectedAddress

                lineOfText = .ReadLine
                'CRC checksum
                lineOfText = .ReadLine
                MalibuR1CRC(SelectedIndex) = lineOfText.Substring(lineOfText.LastIndexOf(" ") + 1)

                While lineOfText.Contains("[Config Data]") = False
                    lineOfText = .ReadLine
                End While

                Line_Counter = 0
                lineOfText = .ReadLine
                While lineOfText.Contains("[End Config Data]") = False
                    ConfigData(SelectedIndex, Line_Counter) = lineOfText
                    lineOfText = .ReadLine
                    Line_Counter += 1
                End While
                DeviceFileLoaded = True
            Catch ex As Exception
                MsgBox(ex.ToString, MsgBoxStyle.OkOnly, Nothing)
            Finally
                .Close()
            End Try
        End With
    End Sub

    Private Sub lblConfigFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim selectedLabel As Label = DirectCast(sender, Label)
        For i As Integer = 0 To 15
            lblConfigFile(SelectedIndex).BackColor = Color.White
        Next
        selectedLabel.BackColor = Color.LightBlue
        SelectedIndex = selectedLabel.Tag
    End Sub

    Private Sub btnClearSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearSelected.Click
        lblConfigFile(SelectedIndex).Text = "Click here to add or delete the configuration file"
        lblConfigFile(SelectedIndex).ForeColor = Color.DarkGray
    End Sub

    Private Sub btnClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAll.Click
        For i As Integer = 0 To NumberOfImages - 1
            lblConfigFile(i).Text = "Click here to add or delete the configuration file"
            lblConfigFile(i).ForeColor = Color.DarkGray
        Next
    End Sub

    Private Sub btnCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreate.Click
        Dim lngLineCount As Integer = 0
        Dim sfdRegmap As New SaveFileDialog()
        Dim SystemFileContent(6000) As String
        Dim workptr As Integer = 0
        Dim msgINF(),tmpstr As String
        Dim index, i, chrptr As Integer
        Dim SS, GPR_Data As String

        Dim ImageRegisterOffset() As Integer = {&H200, &H240, &H250, &H260, &H270, &H280, &H290, &H2A0, &H2B0, &H2C0, &H2F0, &H40, &H50, &H60, &H70}
        Dim MyReg As Microsoft.Win32.RegistryKey

        If Environment.Is64BitOperatingSystem = True Then
            MyReg = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry64)
        Else
            MyReg = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry32)
        End If

        For i = 0 To nudNoImages.Value - 1
            If lblConfigFile(i).Text.Contains("Double click") OrElse lblConfigFile(i).Text.Contains("Click here") Then
                MsgBox("Please select configuration files first.")
                Exit Sub
            End If
        Next

        With sfdRegmap
            .DefaultExt = "mic"
            .Filter = "mic Configuration Files (*.mic)|*.mic|All files (*.*)|*.*"
            .FilterIndex = 1
            .OverwritePrompt = True
            .Title = "Save File"
        End With

        If sfdRegmap.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim NewFile As New StreamWriter(sfdRegmap.FileName)
            Me.Text = Path.GetFileName(sfdRegmap.FileName)

            Dim cultureInfo As Globalization.CultureInfo
            cultureInfo = Globalization.CultureInfo.CreateSpecificCulture("en-us")
            SystemFileContent(lngLineCount) = "mic File Version : 1.0"
            lngLineCount += 1
            SystemFileContent(lngLineCount) = "Device Family : MalibuR1 (" + PartNumber + ")"
            lngLineCount += 1
            SystemFileContent(lngLineCount) = "Created Date : " + System.DateTime.Now.ToString("G", cultureInfo)
            lngLineCount += 1
            SystemFileContent(lngLineCount) = "Created by : " + System.Windows.Forms.SystemInformation.UserName
            lngLineCount += 1
            SystemFileContent(lngLineCount) = "Company : " + MyReg.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion").GetValue("RegisteredOrganization", "").ToString
            lngLineCount += 1
            SystemFileContent(lngLineCount) = "Image Count : " + nudNoImages.Value.ToString
            lngLineCount += 1
            SystemFileContent(lngLineCount) = "[CNFG]"
            lngLineCount += 1

            Dim NumberOfInstructions, FirstUserImage, GPR_Offset As String

            NumberOfInstructions = "0" & Hex(nudNoImages.Value - 1)
            FirstUserImage = Hex(nudFirstUSerImage.Value).PadLeft(2, "0")
            GPR_Data = ConfigData(0, 0).Substring(11, 2)
            GPR_Offset = Hex(nudGPR.Value).PadLeft(2, "0")

            SystemFileContent(lngLineCount) = "0000 " + NumberOfInstructions + " " + FirstUserImage + " " + GPR_Data + " " + GPR_Offset
            'the rest of these is all for loops
            lngLineCount += 1

            For index = 0 To nudNoImages.Value - 1

                SystemFileContent(lngLineCount) = "[Image " + index.ToString.PadLeft(2, "0") + "] : " + MalibuR1CRC(index)
                lngLineCount += 1

                For Each chrptr In ImageRegisterOffset
                    SystemFileContent(lngLineCount) = ConfigData(index, chrptr / &H10)
                    lngLineCount += 1
                Next

            Next

            SystemFileContent(lngLineCount) = "[End]"
            lngLineCount += 1

            NewFile.WriteLine("//*********************************")
            NewFile.WriteLine("// Add comments here.")
            NewFile.WriteLine("// Do not edit any line below CRC32")
            NewFile.WriteLine("//*********************************")
            NewFile.WriteLine("CRC32 : 0x" + Hex(CalculateCRC32(SystemFileContent, lngLineCount)).PadLeft(8, "0"))

            For i = 0 To lngLineCount - 1
                NewFile.WriteLine(SystemFileContent(i))
            Next

            NewFile.Close()

            sfdRegmap.InitialDirectory = Path.GetFullPath(sfdRegmap.FileName)
            Me.Text = Path.GetFileName(sfdRegmap.FileName) + " file created"
        End If

        sfdRegmap.Dispose()
        sfdRegmap = Nothing
    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        Dim lineOfText As String
        Dim configFileContent(3000) As String
        Dim Line_Counter, crc32checksum As Integer
        Dim devicefileCRC, genSysFileCRC As String
        Dim ConfigDatas(15) As String
        Dim index As Integer

        Dim openFile As New OpenFileDialog

        With openFile
            .DefaultExt = "mic"
            .Filter = "mic Configuration Files (*.mic)|*.mic|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Open File"
            .CheckFileExists = True
        End With

        If openFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.Text = openFile.FileName

            With New StreamReader(openFile.FileName)

                Try
                    lineOfText = .ReadLine
                    'verify the crc32 checksuM

                    While Not lineOfText.Contains("CRC32 :")
                        lineOfText = .ReadLine
                    End While

                    devicefileCRC = lineOfText.Substring(10)

                    lineOfText = .ReadLine
                    Line_Counter = 0
                    While lineOfText <> "[End]"
                        configFileContent(Line_Counter) = lineOfText
                        Line_Counter += 1
                        lineOfText = .ReadLine
                    End While

                    configFileContent(Line_Counter) = lineOfText
                    Line_Counter += 1

                    genSysFileCRC = Hex(CalculateCRC32(configFileContent, Line_Counter)).PadLeft(8, "0")

                    If (devicefileCRC <> genSysFileCRC) And (devicefileCRC <> "00000000") Then
                        MsgBox("Error: CRC32 verificatin failed.", MsgBoxStyle.Critical)
                        Exit Sub
                    End If

                    .DiscardBufferedData()
                    .BaseStream.Position = 0

                    'loop through to find the device address and load in all reg value to ConfigData array.
                    lineOfText = .ReadLine
                    While lineOfText.Contains("Image Count") = False
                        lineOfText = .ReadLine
                    End While

                    nudNoImages.Value = CInt(lineOfText.Substring(lineOfText.IndexOf(":") + 2))

                    For i As Integer = 0 To nudNoImages.Value - 1
                        lblConfigFile(i).Dispose()
                        lblResistor(i).Dispose()
                    Next

                    For i As Integer = 0 To nudNoImages.Value - 1
                        AddConfigFileLabel(i)
                    Next
                    NumberOfImages = nudNoImages.Value

                    lineOfText = .ReadLine
                    lineOfText = .ReadLine
                    ' Create takes the user bank byte from image 0's row 0000, at the place this line holds it.
                    ConfigData(0, 0) = lineOfText
                    nudFirstUSerImage.Value = CInt("&H" + lineOfText.Substring(8, 2))
                    nudGPR.Value = CInt("&H" + lineOfText.Substring(lineOfText.LastIndexOf(" ") + 1))

                    lineOfText = .ReadLine
                    For i As Integer = 0 To nudNoImages.Value - 1
                        lblConfigFile(i).Text = lineOfText
                        lblConfigFile(i).ForeColor = Color.Black
                        ConfigDatas(i) = lineOfText.Substring(lineOfText.LastIndexOf(" ") + 1)
                        MalibuR1CRC(i) = ConfigDatas(i)

                        lineOfText = .ReadLine

                        While lineOfText.Contains("[") = False
                            index = CInt("&H" + lineOfText.Substring(0, 4)) / &H10

                            ConfigData(i, index) = lineOfText
                            lineOfText = .ReadLine
                        End While
                    Next

                Catch ex As Exception
                    MsgBox("The config file is corrupted!", MsgBoxStyle.Critical)
                    Exit Sub
                Finally
                    .Close()
                End Try
            End With

            Me.Text = Path.GetFileName(openFile.FileName)
            openFile.InitialDirectory = Path.GetFullPath(openFile.FileName)
            Me.Text = Path.GetFileName(openFile.FileName) + " file loaded"
        End If

        openFile.Dispose()
        openFile = Nothing
    End Sub

    Private Function GenerateMcfg1Checksum(ByVal imageIndex As Integer) As String
        Dim GenerallInput As List(Of String) = New List(Of String)
        Dim word, RegLine As String
        Dim j, i As Integer

        For i = 0 To 17
            RegLine = ConfigData(imageIndex, i)

            If i = 12 Then
                Dim newReg As String = Hex(CInt("&H" + RegLine.Substring(70, 1)) Or &H4)
                RegLine = RegLine.Substring(0, 70) + newReg + RegLine.Substring(71)
            End If

            For j = 0 To 15
                RegLine = RegLine.Substring(RegLine.IndexOf(" ") + 1)
                word = RegLine.Substring(0, 4)

                If word <> "----" Then
                    GenerallInput.Add(word)
                End If
            Next

        Next
        Return ("0x" + Checksum(GenerallInput))
    End Function
End Class
