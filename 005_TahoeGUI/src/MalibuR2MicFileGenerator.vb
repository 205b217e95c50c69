Imports System.IO
Imports Microsoft.Win32

Public Class MalibuR2MicFileGenerator
    Dim lblConfigFile(15) As Label
    Dim lblResistor(15) As Label
    Dim SelectedIndex As Integer
    Dim recentlyLoadedRegMap As String
    Dim frmDeviceFileList As DeviceFileList
    Dim ConfigData(15, 63) As String
    Dim MalibuR2CRC(15) As String
    Dim PartNumber As String
    Dim NumberOfImages As Integer = 1
    Dim DeviceFileLoaded As Boolean

    Sub New(ByVal pn As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        PartNumber = pn

    End Sub

    Private Sub MalibuR2MicFileGenerator_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddConfigFileLabel(0)
        Me.Text = PartNumber
    End Sub

    Private Sub AddConfigFileLabel(ByVal index As Integer)
        Dim resistor() = {"SHORT", "5.62 k", "9.53 k", "14 k", "21 k", "30.1 k", "36.5 k", _
                          "43.2 k", "51.1 k", "61.9 k", "75 k", "88.7 k", "105 k", "127 k", "150 k", "FLOAT"}

        Dim lbl As New Label
        lbl.AutoSize = True
        lbl.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbl.Location = New System.Drawing.Point(20, 25 + (index * 29))
        lbl.Text = resistor(index)
        lbl.Tag = index
        lblResistor(index) = lbl
        Me.Controls.Add(lblResistor(index))

        lblConfigFile(index) = New Label
        lblConfigFile(index).AutoSize = False
        lblConfigFile(index).BackColor = Color.White
        lblConfigFile(index).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblConfigFile(index).Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblConfigFile(index).Location = New System.Drawing.Point(85, 25 + (index * 29))
        lblConfigFile(index).Size = New System.Drawing.Size(330, 20)
        lblConfigFile(index).Tag = index
        lblConfigFile(index).Name = "lblConfigFile" & index.ToString
        lblConfigFile(index).Text = "Double click here to add the configuration file"
        lblConfigFile(index).ForeColor = Color.Red
        AddHandler lblConfigFile(index).Click, AddressOf Me.lblConfigFile_Click
        AddHandler lblConfigFile(index).DoubleClick, AddressOf Me.btnBrowse_Click
        Me.Controls.Add(lblConfigFile(index))
    End Sub

    Private Sub nudNoImages_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudNoImages.ValueChanged
        Do While nudNoImages.Value > CDec(NumberOfImages)
            AddConfigFileLabel(NumberOfImages)
            NumberOfImages += 1
        Loop
        Do While nudNoImages.Value < CDec(NumberOfImages)
            NumberOfImages -= 1
            lblConfigFile(NumberOfImages).Dispose()
            lblResistor(NumberOfImages).Dispose()
        Loop
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim PartNumber As String
        Dim strLine As String
        Dim description As String
        Dim fileList As New List(Of String)
        Dim count As Integer = 0

        Dim dlg As OpenFileDialog = New OpenFileDialog()
        With dlg
            .DefaultExt = "xsf"
            .Filter = "XDP System File (*.xsf)|*.xsf|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Open File"
            .CheckFileExists = True

            If (recentlyLoadedRegMap <> "") Then
                .InitialDirectory = Path.GetDirectoryName(recentlyLoadedRegMap)
                .FileName = Path.GetFileName(recentlyLoadedRegMap)
            End If
        End With

        If (dlg.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            recentlyLoadedRegMap = dlg.FileName
            Dim srArray As StreamReader = New StreamReader(dlg.FileName)
            Try
                strLine = srArray.ReadLine

                Do While srArray.EndOfStream = False
                    If strLine.Contains("//Device") Then
                        description = strLine.Substring(strLine.IndexOf(":") + 2)
                        strLine = srArray.ReadLine
                        strLine = srArray.ReadLine
                        strLine.Substring(strLine.IndexOf(":") + 2)
                        strLine = srArray.ReadLine
                        PartNumber = strLine.Substring(strLine.IndexOf(":") + 2)
                        fileList.Add(PartNumber + " - " + description)
                        count = count + 1
                    End If
                    strLine = srArray.ReadLine
                Loop
            Catch ex As Exception
                MsgBox(ex.ToString)
                Exit Sub
            Finally
                srArray.Close()
            End Try

            frmDeviceFileList = New DeviceFileList(fileList)

            If count > 1 Then
                'displays the file list 
                frmDeviceFileList = New DeviceFileList(fileList)
                If frmDeviceFileList.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
                PartNumber = frmDeviceFileList.cboFileList.SelectedItem().ToString.Substring(0, 4)
                frmDeviceFileList.Dispose()
                frmDeviceFileList = Nothing
            End If

            LoadDeviceFile(dlg.FileName, PartNumber)
            If Not DeviceFileLoaded Then
                lblConfigFile(SelectedIndex).Text = "Double click here to add the configuration file"
                lblConfigFile(SelectedIndex).ForeColor = Color.Red
                Exit Sub
            End If
            lblConfigFile(SelectedIndex).Text = Path.GetFileName(dlg.FileName)
            lblConfigFile(SelectedIndex).ForeColor = Color.Black
            dlg.Dispose()
            dlg = Nothing
        End If
    End Sub


    Private Sub LoadDeviceFile(ByRef systemFile As String, ByVal selectedAddress As String)
        Dim line As String
        Dim fileContent(3000) As String
        Dim sysFile = Path.GetFileNameWithoutExtension(systemFile)
        DeviceFileLoaded = False
        Dim index As Integer
        Dim CRC As String

        Dim srArray As StreamReader = New StreamReader(systemFile)
        Try
            line = srArray.ReadLine

            Do Until line.Contains("CRC32 :")
                If srArray.EndOfStream Then
                    MsgBox("This is not a xsf file.")
                    srArray.Close()
                    Exit Sub
                End If
                line = srArray.ReadLine
            Loop

            CRC = line.Substring(10)
            index = 0
            line = srArray.ReadLine
            Do Until line = "[End]"
                fileContent(index) = line
                index += 1
                line = srArray.ReadLine
            Loop

            fileContent(index) = line
            index += 1
            Dim finalCRC As String = Hex(UtilityModule.CalculateCRC32(fileContent, index)).PadLeft(8, CChar("0"))
            If CRC <> finalCRC And CRC <> "00000000" Then
                MsgBox("Error: CRC32 verificatin failed.", vbCritical)
                Exit Sub
            End If

            srArray.DiscardBufferedData()
            srArray.BaseStream.Position = 0

            line = srArray.ReadLine
            Do
                While line.Contains("Part Number") = False
                    line = srArray.ReadLine
                End While
                line.Substring(line.IndexOf(":") + 2)
                line = srArray.ReadLine
            Loop While line.Substring(line.IndexOf(":") + 2) <> selectedAddress

            line = srArray.ReadLine
            line = srArray.ReadLine

            MalibuR2CRC(SelectedIndex) = line.Substring(line.LastIndexOf(" ") + 1)
            While line.Contains("[Config Data]") = False
                line = srArray.ReadLine
            End While

            index = 0
            line = srArray.ReadLine
            Do Until line.Contains("[End Config Data]")
                ConfigData(SelectedIndex, index) = line
                line = srArray.ReadLine
                index += 1
            Loop
            DeviceFileLoaded = True

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            srArray.Close()
        End Try
    End Sub

    Private Sub lblConfigFile_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim clickedlbl As Label
        clickedlbl = CType(sender, Label)
        For i = 0 To 15
            lblConfigFile(SelectedIndex).BackColor = Color.White
        Next
        clickedlbl.BackColor = Color.LightBlue
        SelectedIndex = clickedlbl.Tag
    End Sub

    Private Sub btnClearSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearSelected.Click
        lblConfigFile(SelectedIndex).Text = "Click here to add or delete the configuration file"
        lblConfigFile(SelectedIndex).ForeColor = Color.DarkGray
    End Sub

    Private Sub btnClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAll.Click
        For i = 0 To NumberOfImages - 1
            lblConfigFile(i).Text = "Click here to add or delete the configuration file"
            lblConfigFile(i).ForeColor = Color.DarkGray
        Next i
    End Sub

    Private Sub btnCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreate.Click
        Dim index As Integer = 0
        Dim dlg As SaveFileDialog
        Dim strLine(6000) As String
        Dim i As Integer
        Dim data As Integer
        Dim xadr() As Integer = {&H200, &H240, &H250, &H260, &H270, &H280, &H290, &H2A0, &H2B0, &H2C0, &H2F0, _
                                &H40, &H50, &H60, &H70}
        Dim reg As RegistryKey
        If Environment.Is64BitOperatingSystem = True Then
            reg = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry64)
        Else
            reg = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry32)
        End If
        dlg = New SaveFileDialog

        For i = 0 To nudNoImages.Value - 1
            If lblConfigFile(i).Text.Contains("Double click") OrElse lblConfigFile(i).Text.Contains("Click here") Then
                MsgBox("Please select configuration files first.")
                Exit Sub
            End If
        Next

        With dlg
            .DefaultExt = "mic"
            .Filter = "mic Configuration Files (*.mic)|*.mic|All files (*.*)|*.*"
            .FilterIndex = 1
            .OverwritePrompt = True
            .Title = "Save File"

        End With

        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim streamWriter As New StreamWriter(dlg.FileName)
            Try
                Me.Text = Path.GetFileName(dlg.FileName)
                Dim cultureInfo As Globalization.CultureInfo = Globalization.CultureInfo.CreateSpecificCulture("en-us")

                strLine(index) = "mic File Version : 1.0"
                index += 1
                strLine(index) = "Device Family : MalibuR2 (" & PartNumber & ")"
                index += 1
                strLine(index) = "Created Date : " & DateTime.Now.ToString("G", cultureInfo)
                index += 1
                strLine(index) = "Created by : " & SystemInformation.UserName
                index += 1
                strLine(index) = "Company : " & reg.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion").GetValue("RegisteredOrganization", "").ToString
                index += 1
                strLine(index) = "Image Count : " & nudNoImages.Value.ToString
                index += 1
                strLine(index) = "[CNFG]"
                index += 1
                Dim imageCount As String = "0" & Hex(nudNoImages.Value - 1)
                Dim firstUserImage As String = Hex(nudFirstUSerImage.Value).PadLeft(2, CChar("0"))
                Dim userbankValue As String = ConfigData(0, 0).Substring(11, 2)
                Dim GPR As String = Hex(nudGPR.Value).PadLeft(2, CChar("0"))
                strLine(index) = "0000 " & imageCount & " " & firstUserImage & " " & userbankValue & " " & GPR
                index += 1

                For i = 0 To nudNoImages.Value - 1
                    strLine(index) = "[Image " & i.ToString.PadLeft(2, CChar("0")) & "] : " & MalibuR2CRC(i)
                    index = index + 1
                    For Each data In xadr
                        strLine(index) = ConfigData(i, CInt(data / 16))
                        index += 1
                    Next
                Next
                strLine(index) = "[End]"
                index = index + 1
                streamWriter.WriteLine("//*********************************")
                streamWriter.WriteLine("// Add comments here.")
                streamWriter.WriteLine("// Do not edit any line below CRC32")
                streamWriter.WriteLine("//*********************************")
                streamWriter.WriteLine("CRC32 : 0x" & Hex(UtilityModule.CalculateCRC32(strLine, index)).PadLeft(8, CChar("0")))

                For i = 0 To index - 1
                    streamWriter.WriteLine(strLine(i))
                Next

            Finally
                streamWriter.Close()
            End Try
            dlg.InitialDirectory = Path.GetFullPath(dlg.FileName)
            Me.Text = Path.GetFileName(dlg.FileName) & " file created"

        End If
        dlg.Dispose()
        dlg = Nothing
    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click

        Dim strLine As String
        Dim fileContent(3000) As String
        Dim index As Integer
        Dim CRC As String
        Dim imageOffset() As String = New String(15) {}
        Dim j As Integer
        Dim dlg As OpenFileDialog = New OpenFileDialog()

        With dlg
            .DefaultExt = "mic"
            .Filter = "mic Configuration Files (*.mic)|*.mic|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Open File"
            .CheckFileExists = True
        End With

        If (dlg.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Me.Text = dlg.FileName
            Dim srArray As StreamReader = New StreamReader(dlg.FileName)

            Try
                strLine = srArray.ReadLine

                Do Until strLine.Contains("CRC32 :")
                    strLine = srArray.ReadLine
                Loop

                CRC = strLine.Substring(10)
                strLine = srArray.ReadLine
                index = 0

                Do Until strLine = "[End]"
                    fileContent(index) = strLine
                    index = index + 1
                    strLine = srArray.ReadLine
                Loop

                fileContent(index) = strLine
                index += 1
                Dim finalCRC As String = Hex(UtilityModule.CalculateCRC32(fileContent, index)).PadLeft(8, CChar("0"))

                If CRC <> finalCRC And CRC <> "00000000" Then
                    MsgBox("Error: CRC32 verificatin failed.", vbCritical)
                    Exit Sub
                End If

                srArray.DiscardBufferedData()
                srArray.BaseStream.Position = 0

                strLine = srArray.ReadLine
                Do Until strLine.Contains("Image Count")
                    strLine = srArray.ReadLine
                Loop
                nudNoImages.Value = CInt(strLine.Substring(strLine.IndexOf(":") + 2))

                For j = 0 To nudNoImages.Value - 1
                    lblConfigFile(j).Dispose()
                    lblResistor(j).Dispose()
                Next

                For j = 0 To nudNoImages.Value - 1
                    AddConfigFileLabel(j)
                Next

                NumberOfImages = nudNoImages.Value
                strLine = srArray.ReadLine
                strLine = srArray.ReadLine
                ' Create takes the user bank byte from image 0's row 0000, at the place this line holds it.
                ConfigData(0, 0) = strLine


                nudFirstUSerImage.Value = CInt("&H" & strLine.Substring(8, 2))
                nudGPR.Value = CInt("&H" & strLine.Substring(strLine.LastIndexOf(" ") + 1))

                strLine = srArray.ReadLine
                For j = 0 To nudNoImages.Value - 1
                    lblConfigFile(j).Text = strLine
                    lblConfigFile(j).ForeColor = Color.Black

                    imageOffset(j) = strLine.Substring(strLine.LastIndexOf(" ") + 1)
                    MalibuR2CRC(j) = imageOffset(j)
                    strLine = srArray.ReadLine

                    While strLine.Contains("[") = False
                        index = CInt(CInt("&H" & strLine.Substring(0, 4)) / 16)
                        ConfigData(j, index) = strLine
                        strLine = srArray.ReadLine
                    End While
                Next

            Catch ex As Exception
                MsgBox("The config file is corrupted!", MsgBoxStyle.Critical)
                Exit Sub
            Finally
                srArray.Close()
            End Try

            Me.Text = Path.GetFileName(dlg.FileName)
            dlg.InitialDirectory = Path.GetFullPath(dlg.FileName)
            Me.Text = Path.GetFileName(dlg.FileName) & " file loaded"
        End If
        dlg.Dispose()
        dlg = Nothing
    End Sub

    Private Function GenerateMcfg1Checksum(ByVal imageIndex As Integer) As String
        Dim data As String
        Dim sequence As Integer = 0
        Dim j As Integer
        Dim part As String

        Dim finalList As New List(Of String)

        For sequence = 0 To 17
            data = ConfigData(imageIndex, sequence)

            If sequence = 12 Then
                Dim PIClatch As String = Hex(CInt("&H" & data.Substring(70, 1)) Or &H4)
                data = data.Substring(0, 70) & PIClatch & data.Substring(71)
            End If

            For j = 0 To 15
                data = data.Substring(data.IndexOf(" ") + 1)
                part = data.Substring(0, 4)
                If part <> "----" Then
                    finalList.Add(part)
                End If
            Next
        Next
        Return "0x" & UtilityModule.Checksum(finalList)
    End Function

End Class
