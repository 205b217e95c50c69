Imports System.Globalization
Imports Microsoft.Win32

Public Class ConfigFileGeneratorForm

    Private ucProgrammingList(15) As ConfigFileListUC

    Dim NoID As Integer = 0
    Dim lblCnfgSquare(4), lblTrimSquare(2) As Label
    Dim lblUserSquare(26) As Label
    Dim CnfgLeft, TrimLeft, UserLeft As Integer

    Private Sub MultiDeviceProgrammer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' create multiple progamming list if enabling multiple progamming
        AddConfigFileList()

        AddHandler nudProgMax.ValueChanged, AddressOf nudProgMax_ValueChanged

        For i = 0 To 15
            For j = 0 To 3072 - 1
            Next
        Next

    End Sub

    ' Adding the Configuration File List UC
    Private Sub AddConfigFileList()
        Dim topPos As Integer
        Dim colPos As Integer

        Dim dblText() As String = {"845", "1.30K", "1.78K", "2.32K", "2.87K", "3.48K", "4.12K", "4.75K", "5.49K", "6.19K", _
                                   "6.98K", "7.87K", "8.87K", "10.0K", "11.0K", "12.1K"}

        Dim ucCnfgFileList As ConfigFileListUC
        Dim UCtopPos As Integer = 3
        For iRow As Integer = 0 To nudProgMax.Value - 1
            ucCnfgFileList = New ConfigFileListUC
            ucCnfgFileList.Location = New Point(2 * Xscale, UCtopPos * Yscale)
            ucCnfgFileList.lblConfigFile.Tag = (topPos * colPos + iRow).ToString
            ucProgrammingList(topPos * colPos + iRow) = ucCnfgFileList
            Panel1.Controls.Add(ucCnfgFileList)
            UCtopPos = UCtopPos + 20
            ucProgrammingList(topPos * colPos + iRow).lblProg.Text = dblText(iRow)
            ucProgrammingList(topPos * colPos + iRow).lbConfigNo.Text = (topPos * colPos + iRow + 1).ToString
            ucProgrammingList(topPos * colPos + iRow).Enabled = True
        Next
    End Sub

    Private Sub nudProgMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudProgMax.ValueChanged
        For i As Integer = Panel1.Controls.Count - 1 To 0 Step -1
            Panel1.Controls(i).Dispose()
        Next
        Panel1.Controls.Clear()
        AddConfigFileList()
    End Sub

    Private Sub btnLoadConfigFile_Click(sender As Object, e As EventArgs) Handles btnLoadConfigFile.Click
        Dim OpenFileDialog1 As New OpenFileDialog

        OpenFileDialog1.DefaultExt = "xcf"
        OpenFileDialog1.Filter = "XDP Configuration Files (*.xcf)|*.xcf|All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.Title = "Open File"
        OpenFileDialog1.CheckFileExists = True
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.Text = OpenFileDialog1.FileName
            Dim sr As New IO.StreamReader(OpenFileDialog1.FileName)
            Dim iConfigNo As Integer
            Dim tempcrc32 As String
            Dim strRead As String
            Dim linetemp(3000) As String
            Dim linecount As Integer
            Try
                strRead = sr.ReadLine
                While strRead.Contains("CRC32 :") = False
                    strRead = sr.ReadLine
                End While
                tempcrc32 = strRead.Substring(10)

                strRead = sr.ReadLine
                If strRead.Contains("XCF File Version") = False Then
                    MsgBox("This is not an XCF file.", MsgBoxStyle.Information)
                    Exit Sub
                End If
                linecount = 0
                While strRead <> "[End]"
                    linetemp(linecount) = strRead
                    linecount = linecount + 1
                    strRead = sr.ReadLine
                End While
                linetemp(linecount) = strRead
                linecount = linecount + 1

                ' Verify CRC32
                Dim Temp As String = Hex(CalculateCRC32(linetemp, linecount)).PadLeft(8, "0")

                If (tempcrc32 <> Temp) And (tempcrc32 <> "00000000") Then
                    MsgBox("Error: CRC32 verificatin failed.", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                ' Go to the beginning
                sr.DiscardBufferedData()
                sr.BaseStream.Position = 0

                strRead = sr.ReadLine
                While strRead.Contains("Image Count") = False
                    strRead = sr.ReadLine
                End While

                SetValue(nudProgMax, Hex2Int(strRead.Substring(strRead.LastIndexOf(" ") + 1)))

                strRead = sr.ReadLine
                While strRead <> "[End]"

                    'Read Config File name
                    iConfigNo = strRead.Substring(7, 2)

                    ucProgrammingList(iConfigNo).lblConfigFile.Text = strRead.Substring(13)
                    ucProgrammingList(iConfigNo).lblConfigFile.ForeColor = Color.Black

                    For i = 0 To 12
                        strRead = sr.ReadLine
                        ConfigData(iConfigNo, i) = strRead
                    Next
                    iConfigNo = iConfigNo + 1
                    strRead = sr.ReadLine
                End While

            Catch ex As Exception
                MsgBox("The config file is corrupted!", MsgBoxStyle.Critical)
                Exit Sub
            Finally
                sr.Close()
            End Try

            Me.Text = IO.Path.GetFileName(OpenFileDialog1.FileName)
            OpenFileDialog1.InitialDirectory = IO.Path.GetFullPath(OpenFileDialog1.FileName)
        End If

        OpenFileDialog1.Dispose()
        OpenFileDialog1 = Nothing

    End Sub

    ' Saving a configuration file
    Private Sub btnSaveConfigFile_Click(sender As Object, e As EventArgs) Handles btnSaveConfigFile.Click
        Dim linecount As Integer = 0
        Dim SaveFileDialog1 As New SaveFileDialog
        Dim linetemp(6000) As String

        Dim jReg As Integer = 0
        Dim k As Integer = 0

        For k = 0 To nudProgMax.Value - 1
            If ucProgrammingList(k).lblConfigFile.Text = "Click to select an XSF device file" Then
                MsgBox("Please select all XSF device files first.")
                Exit Sub
            End If
        Next


        'Get OSs Configuration
        Dim localKey As RegistryKey

        If Environment.Is64BitOperatingSystem Then
            localKey = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry64)
        Else
            localKey = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry32)
        End If

        SaveFileDialog1.DefaultExt = "xcf"
        SaveFileDialog1.Filter = "XDP Configuration Files (*.xcf)|*.xcf|All files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.OverwritePrompt = True
        SaveFileDialog1.Title = "Save File"

        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim WriteFile As New IO.StreamWriter(SaveFileDialog1.FileName)
            Try
                Me.Text = IO.Path.GetFileName(SaveFileDialog1.FileName)

                Dim enus = CultureInfo.CreateSpecificCulture("en-us")

                linetemp(linecount) = "XCF File Version : 1.0"
                linecount = linecount + 1

                linetemp(linecount) = "Device Family : Tahoe"
                linecount = linecount + 1

                linetemp(linecount) = "Created Date : " & Date.Now.ToString("G", enus)
                linecount = linecount + 1

                linetemp(linecount) = "Created by : " & SystemInformation.UserName
                linecount = linecount + 1

                Using cvKey As RegistryKey = localKey.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion")
                    linetemp(linecount) = "Company : " & cvKey.GetValue("RegisteredOrganization", "").ToString
                End Using
                linecount = linecount + 1

                linetemp(linecount) = "Image Count : " & nudProgMax.Value.ToString
                linecount = linecount + 1

                For k = 0 To nudProgMax.Value - 1

                    linetemp(linecount) = "[Image " & k.ToString.PadLeft(2, "0") & "] : " & ucProgrammingList(k).lblConfigFile.Text
                    linecount = linecount + 1

                    For jReg = 0 To 12
                        linetemp(linecount) = ConfigData(k, jReg)
                        linecount = linecount + 1
                    Next
                Next

                linetemp(linecount) = "[End]"
                linecount = linecount + 1

                WriteFile.WriteLine("//*********************************")
                WriteFile.WriteLine("// Add comments here.")
                WriteFile.WriteLine("// Do not edit any line below CRC32")
                WriteFile.WriteLine("//*********************************")

                WriteFile.WriteLine("CRC32 : 0x" & Hex(CalculateCRC32(linetemp, linecount)).PadLeft(8, "0"))

                For j = 0 To linecount - 1
                    WriteFile.WriteLine(linetemp(j))
                Next
            Finally
                WriteFile.Close()
            End Try

            SaveFileDialog1.InitialDirectory = IO.Path.GetFullPath(SaveFileDialog1.FileName)
        End If

        localKey.Close()

        SaveFileDialog1.Dispose()
        SaveFileDialog1 = Nothing

    End Sub


    Private Function GetWordRegisterData(ByVal deviceIndex As Integer, ByVal address As Integer) As String
        address = address - (address Mod 2)
        Return Device(deviceIndex).Buffer(address + 1) & Device(deviceIndex).Buffer(address)
    End Function

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub
End Class
