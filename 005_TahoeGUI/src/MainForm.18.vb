Imports System.ComponentModel
Imports TahoeGUI.GlobalVariables

Partial Public Class MainForm
    Inherits Form
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' Keeps one instance per window: a new one is built only when there is none yet or the user
    ''' closed the last one (closing a form shown with Show disposes it). An open window is brought
    ''' to the front instead of being duplicated.
    ''' </summary>
    Private Sub MalibuR2InputSettings()
        If frmMalibuR2InputSettings Is Nothing OrElse frmMalibuR2InputSettings.IsDisposed Then
            frmMalibuR2InputSettings = New MalibuR2InputSettings
        End If

        If frmMalibuR2InputSettings.Visible Then
            frmMalibuR2InputSettings.BringToFront()
        Else
            frmMalibuR2InputSettings.Show()
        End If
    End Sub

    ''' <summary>
    ''' Same single-instance pattern as the input settings window.
    ''' </summary>
    Private Sub MalibuR1OutputSettings()
        If frmMalibuR1OutputSettings Is Nothing OrElse frmMalibuR1OutputSettings.IsDisposed Then
            frmMalibuR1OutputSettings = New MalibuR1OutputSettings
        End If

        If frmMalibuR1OutputSettings.Visible Then
            frmMalibuR1OutputSettings.BringToFront()
        Else
            frmMalibuR1OutputSettings.Show()
        End If
    End Sub

    Private Sub MalibuR2OutputSettings()
        If frmMalibuR2OutputSettings Is Nothing OrElse frmMalibuR2OutputSettings.IsDisposed Then
            frmMalibuR2OutputSettings = New MalibuR2OutputSettings
        End If

        If frmMalibuR2OutputSettings.Visible Then
            frmMalibuR2OutputSettings.BringToFront()
        Else
            frmMalibuR2OutputSettings.Show()
        End If
    End Sub

    Private Sub MalibuR1Svid()
        If frmMalibuR1Svid Is Nothing OrElse frmMalibuR1Svid.IsDisposed Then
            frmMalibuR1Svid = New MalibuR1Svid
        End If

        If frmMalibuR1Svid.Visible Then
            frmMalibuR1Svid.BringToFront()
        Else
            frmMalibuR1Svid.Show()
        End If
    End Sub

    Private Sub MalibuR2Svid()
        If frmMalibuR2Svid Is Nothing OrElse frmMalibuR2Svid.IsDisposed Then
            frmMalibuR2Svid = New MalibuR2Svid
        End If

        If frmMalibuR2Svid.Visible Then
            frmMalibuR2Svid.BringToFront()
        Else
            frmMalibuR2Svid.Show()
        End If
    End Sub

    Private Sub MalibuR1Telemetry()
        If frmMalibuR1Telemetry Is Nothing OrElse frmMalibuR1Telemetry.IsDisposed Then
            frmMalibuR1Telemetry = New MalibuR1Telemetry
        End If

        If frmMalibuR1Telemetry.Visible Then
            frmMalibuR1Telemetry.BringToFront()
        Else
            frmMalibuR1Telemetry.Show()
        End If
    End Sub

    Private Sub MalibuR2Telemetry()
        If frmMalibuR2Telemetry Is Nothing OrElse frmMalibuR2Telemetry.IsDisposed Then
            frmMalibuR2Telemetry = New MalibuR2Telemetry
        End If

        If frmMalibuR2Telemetry.Visible Then
            frmMalibuR2Telemetry.BringToFront()
        Else
            frmMalibuR2Telemetry.Show()
        End If
    End Sub

    ''' <summary>
    ''' partNumber is used only when the generator window is created; if one is already open it just
    ''' gets focus and keeps the part number it was opened with.
    ''' </summary>
    Private Sub MalibuR1GenerateMicFile(partNumber As String)
        If frmMalibuR1MicFile Is Nothing OrElse frmMalibuR1MicFile.IsDisposed Then
            frmMalibuR1MicFile = New MalibuR1MicFileGenerator(partNumber)
            frmMalibuR1MicFile.Show()
            frmMalibuR1MicFile.Focus()
        Else
            frmMalibuR1MicFile.Focus()
        End If
    End Sub

    ''' <summary>
    ''' partNumber is used only when the generator window is created; if one is already open it just
    ''' gets focus and keeps the part number it was opened with.
    ''' </summary>
    Private Sub MalibuR2GenerateMicFile(partNumber As String)
        If frmMalibuR2MicFile Is Nothing OrElse frmMalibuR2MicFile.IsDisposed Then
            frmMalibuR2MicFile = New MalibuR2MicFileGenerator(partNumber)
            frmMalibuR2MicFile.Show()
            frmMalibuR2MicFile.Focus()
        Else
            frmMalibuR2MicFile.Focus()
        End If
    End Sub

    Private Sub tsmGenerateConfigFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmGenerateMicFile.Click
        Dim SelectDevice As New SelectDevice()
        ' The radios are read after ShowDialog returns. This relies on a dialog being hidden, not
        ' disposed, when it closes. If no radio is checked, nothing is generated.
        SelectDevice.ShowDialog()
        If SelectDevice.radTahoe.Checked Then
            TahoeGenerateMicFile(SelectDevice.cboTahoe.SelectedItem.ToString())
        ElseIf SelectDevice.radSierraA.Checked Then
            SierraGenerateMicFile(SelectDevice.cboSierraA.SelectedItem.ToString())
        ElseIf SelectDevice.radSierraB.Checked Then
            SierraBGenerateMicFile(SelectDevice.cboSierraB.SelectedItem.ToString())
        ElseIf SelectDevice.radSequoia.Checked Then
            SequoiaGenerateMicFile(SelectDevice.cboSequoia.SelectedItem.ToString())
        End If
    End Sub

    Private Sub tsmTelemetry_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmTelemetry.Click, tsbTelemetry.Click
        Try
            TerribleSpaghettiHack()
            If SelectedDeviceIndex <> -1 Then
                ' The family strings must match the stored Family values exactly. Any other value
                ' reports "Not a supported device". Nothing happens when no device is selected
                ' (index -1).
                Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                    Case "Tahoe"
                        TahoeTelemetry()
                    Case "Sierra"
                        SierraTelemetry()
                    Case "SierraB"
                        SierraBTelemetry()
                    Case "Sequoia"
                        SequoiaTelemetry()
                    Case "Opus"
                        OpusTelemetry()
                    Case "ManhattanSVID"
                        ManhattanSVIDTelemetry()
                    Case "Malibu"
                        MalibuTelemetry()
                    Case "MalibuR1"
                        MalibuR1Telemetry()
                    Case "MalibuR2"
                        MalibuR2Telemetry()
                    Case Else
                        MsgBox("Not a supported device")
                End Select
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only the Sierra, SierraB and Sequoia families have a summary window.
    ''' </summary>
    Private Sub tsbSummary_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSummary.Click
        Try
            If SelectedDeviceIndex <> -1 Then
                Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                    Case "Sierra"
                        SierraSummary()
                    Case "SierraB"
                        SierraBSummary()
                    Case "Sequoia"
                        SequoiaSummary()
                    Case Else
                        MsgBox("Not a supported device")
                End Select
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only Sequoia parts have this summary. Other families get a message, and nothing happens when
    ''' no device is selected.
    ''' </summary>
    Private Sub tsmSonySequoiaSummary_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmSonySequoiaSummary.Click
        Try
            If SelectedDeviceIndex <> -1 Then
                Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                    Case "Sequoia"
                        SonySequoiaSummary()
                    Case Else
                        MsgBox("Not a supported device")
                End Select
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsbConfigComparator_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbConfigComparator.Click
        Dim SelectDevice As New SelectComparator()
        SelectDevice.ShowDialog()
        ' Tahoe and SierraA have no comparator. Any state other than these three radios, including
        ' no choice at all, falls through to the Sequoia comparator.
        If SelectDevice.radTahoe.Checked Then
            MsgBox("Not a supported device")
        ElseIf SelectDevice.radSierraA.Checked Then
            MsgBox("Not a supported device")
        ElseIf SelectDevice.radSierraB.Checked Then
            SierraBConfigComparator()
        Else
            SequoiaConfigComparator()
        End If
    End Sub

    Private Sub tsmReadDevice_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmReadDevice.Click
        Try
            ' The group is the parent node's index and the device is the node's own index, so the
            ' tree's order must match Board.Group and Device. With a group node or nothing
            ' selected, Parent is Nothing and the empty Catch ends the handler.
            Dim Group As Integer = trvDeviceMgr.SelectedNode.Parent.Index
            Dim Device As Integer = trvDeviceMgr.SelectedNode.Index
            ' The orange status colour is the busy flag for every long operation, so a second
            ' click while one is running does nothing. Refresh repaints the label before the loop
            ' blocks the UI thread.
            If tssMessage.BackColor <> Color.Orange Then
                tssMessage.BackColor = Color.Orange
                tssMessage.Text = "Reading..."
                Refresh()
                Select Case Board.Group(Group).Device(Device).Family
                    Case "Tahoe"
                        ReadTahoe(Group, Device, False)
                        ' The family name is used as the property name, so listeners bound to that
                        ' name refresh after each device is read.
                        NotifyPropertyChanged("Tahoe")
                    Case "Sierra"
                        ReadSierra(Group, Device, False)
                        NotifyPropertyChanged("Sierra")
                    ' A single-device read sends Sequoia parts through the SierraB reader and
                    ' raises the "SierraB" notification, whereas the read-all loop uses
                    ' ReadSequoia and "Sequoia".
                    Case "SierraB", "Sequoia"
                        ReadSierraB(Group, Device, False)
                        NotifyPropertyChanged("SierraB")
                    Case "Malibu"
                        ReadMalibu(Group, Device)
                        NotifyPropertyChanged("Malibu")
                    Case "MalibuR1"
                        ReadMalibuR1(Group, Device)
                        NotifyPropertyChanged("MalibuR1")
                    Case "MalibuR2"
                        ReadMalibuR2(Group, Device)
                        NotifyPropertyChanged("MalibuR2")
                End Select
                tssMessage.BackColor = Color.White
                tssMessage.Text = "Ready"
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsmReadAllDevices_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmReadAllDevices.Click
        Try
            If tssMessage.BackColor <> Color.Orange Then
                tssMessage.BackColor = Color.Orange
                tssMessage.Text = "Reading..."
                Refresh()

                ' This loop is bounded by TotalGroups, while the clear-all loop uses
                ' Board.Group.Count, so both must describe the same set of groups.
                For i As Integer = 0 To TotalGroups - 1
                    For j As Double = 0 To Board.Group(i).NumberOfDevices - 1
                        ' Families without a case here, including Malibu, are skipped with no
                        ' message.
                        Select Case Board.Group(i).Device(j).Family
                            Case "Tahoe"
                                ReadTahoe(i, j, False)
                                NotifyPropertyChanged("Tahoe")
                            Case "Sierra"
                                ReadSierra(i, j, False)
                                NotifyPropertyChanged("Sierra")
                            Case "SierraB"
                                ReadSierraB(i, j, False)
                                NotifyPropertyChanged("SierraB")
                            Case "Sequoia"
                                ReadSequoia(i, j, False)
                                NotifyPropertyChanged("Sequoia")
                            Case "MalibuR1"
                                ReadMalibuR1(i, j)
                                NotifyPropertyChanged("MalibuR1")
                            Case "MalibuR2"
                                ReadMalibuR2(i, j)
                                NotifyPropertyChanged("MalibuR2")
                        End Select
                    Next
                Next
                ' The ready state is restored only when the loop finishes. An exception skips
                ' these lines.
                tssMessage.BackColor = Color.White
                tssMessage.Text = "Ready"
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsmWriteDevice_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmWriteDevice.Click
        Try
            Dim Group As Integer = trvDeviceMgr.SelectedNode.Parent.Index
            Dim Device As Integer = trvDeviceMgr.SelectedNode.Index
            If tssMessage.BackColor <> Color.Orange Then
                tssMessage.BackColor = Color.Orange
                tssMessage.Text = "Writing..."
                Refresh()
                ' Single-device writes cover only the Malibu families; any other family shows a
                ' message and writes nothing.
                Select Case Board.Group(Group).Device(Device).Family
                    Case "Malibu"
                        WriteMalibu(Group, Device)
                        NotifyPropertyChanged("Malibu")
                    Case "MalibuR1"
                        WriteMalibuR1(Group, Device)
                        NotifyPropertyChanged("MalibuR1")
                    Case "MalibuR2"
                        WriteMalibuR2(Group, Device)
                        NotifyPropertyChanged("MalibuR2")
                    Case Else
                        MsgBox("Unsupported device.")
                End Select
                tssMessage.BackColor = Color.White
                tssMessage.Text = "Ready"
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsmWriteAllDevices_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmWriteAllDevices.Click
        Try
            Dim Selected_Group As Integer = trvDeviceMgr.SelectedNode.Parent.Index
            Dim Selected_Device As Integer = trvDeviceMgr.SelectedNode.Index
            If tssMessage.BackColor <> Color.Orange Then
                tssMessage.BackColor = Color.Orange
                tssMessage.Text = "Writing..."
                Refresh()
                For i As Integer = 0 To TotalGroups - 1
                    For j As Integer = 0 To Board.Group(i).NumberOfDevices - 1
                        ' Write-all covers only Tahoe, Sierra, SierraB and Sequoia. Devices of any
                        ' other family are passed over with no message.
                        Select Case Board.Group(i).Device(j).Family
                            Case "Tahoe"
                                WriteTahoe(i, j, False)
                                NotifyPropertyChanged("Tahoe")
                            Case "Sierra"
                                WriteSierra(i, j, False)
                                NotifyPropertyChanged("Sierra")
                            Case "SierraB"
                                WriteSierraB(i, j, False)
                                NotifyPropertyChanged("SierraB")
                            Case "Sequoia"
                                WriteSequoia(i, j, False)
                                NotifyPropertyChanged("Sequoia")
                        End Select
                    Next
                Next
                tssMessage.BackColor = Color.White
                tssMessage.Text = "Ready"
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsmClearAllFaults_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmClearAllFaults.Click
        Try
            If tssMessage.BackColor <> Color.Orange Then
                tssMessage.BackColor = Color.Orange
                Refresh()
                For i As Integer = 0 To Board.Group.Count - 1
                    For j As Integer = 0 To Board.Group(i).NumberOfDevices - 1
                        ' Every unsupported device raises its own modal message box inside the
                        ' loop, so a board with several such parts shows one box per device. Only
                        ' the colour changes here; the status text is left as it was.
                        Select Case Board.Group(i).Device(j).Family
                            Case "Tahoe"
                                WriteRegister(i, j, Tahoe.CLR_FAULTS_SEND_BYTE)
                            Case "Sierra"
                                WriteRegister(i, j, Sierra.CLR_FAULTS_SEND_BYTE)
                            Case "SierraB", "Sequoia"
                                WriteRegister(i, j, SierraB.CLR_FAULTS_SEND_BYTE)
                            Case Else
                                MsgBox("Not a supported device")
                        End Select
                    Next
                Next
                tssMessage.BackColor = Color.White
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsmClearDeviceFaults_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmClearDeviceFaults.Click
        Try
            ' This handler does not check for -1 and does not use the busy flag. Any failure ends
            ' silently in the empty Catch.
            Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                Case "Tahoe"
                    WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CLR_FAULTS_SEND_BYTE)
                Case "Sierra"
                    WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CLR_FAULTS_SEND_BYTE)
                Case "SierraB", "Sequoia"
                    WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CLR_FAULTS_SEND_BYTE)
                Case "Malibu"
                    ' Malibu and MalibuR1 parts get the PMBus CLEAR_FAULTS send-byte first, then a
                    ' raw write of "01" to register &HC0 at the device's I2C address.
                    Dim Clear_Faults As New stPMBusCommand("CLEAR_FAULTS", 3, 0, "SEND_0", False, 1, 0, 0, 0, 0, "", "Send Byte", "", "", "The CLEAR_FAULTS command is write-only. It clears SALERT and all STATUS registers in the current PAGE. There is no register storage for this command.")
                    MalibuWritePMBusCommand(SelectedGroupIndex, SelectedDeviceIndex, Clear_Faults, False)
                    MalibuWriteRegister(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress, 0, &HC0, "01")
                Case "MalibuR1"
                    Dim Clear_Faults As New stPMBusCommand("CLEAR_FAULTS", 3, 0, "SEND_0", False, 1, 0, 0, 0, 0, "", "Send Byte", "", "", "The CLEAR_FAULTS command is write-only. It clears SALERT and all STATUS registers in the current PAGE. There is no register storage for this command.")
                    MalibuWritePMBusCommand(SelectedGroupIndex, SelectedDeviceIndex, Clear_Faults, False)
                    MalibuWriteRegister(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress, 0, &HC0, "01")
                Case Else
                    MsgBox("Not a supported device")
            End Select
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsmClearGroupFaults_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmClearGroupFaults.Click
        Try
            If tssMessage.BackColor <> Color.Orange Then
                tssMessage.BackColor = Color.Orange
                Refresh()
                For i As Integer = 0 To Board.Group(SelectedGroupIndex).NumberOfDevices - 1
                    ' The loop clears faults only in the selected group, sending each family's own
                    ' clear-faults send-byte in turn.
                    Select Case Board.Group(SelectedGroupIndex).Device(i).Family
                        Case "Tahoe"
                            WriteRegister(SelectedGroupIndex, i, Tahoe.CLR_FAULTS_SEND_BYTE)
                        Case "Sierra"
                            WriteRegister(SelectedGroupIndex, i, Sierra.CLR_FAULTS_SEND_BYTE)
                        Case "SierraB", "Sequoia"
                            WriteRegister(SelectedGroupIndex, i, SierraB.CLR_FAULTS_SEND_BYTE)
                        Case Else
                            MsgBox("Not a supported device")
                    End Select
                Next
                tssMessage.BackColor = Color.White
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsmExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmExit.Click
        Close()
    End Sub

    ''' <summary>
    ''' Saves one Tahoe device as an XDP system file holding that device alone, in the layout of
    ''' SaveSystemFile: the header, the device line with its checksum, the device's user properties
    ''' and its configuration pages (20h, 21h, 22h and 40h), then the CRC32 of the lines.
    ''' </summary>
    Private Sub TahoeSaveDeviceFile(ByVal fileName As String, ByVal groupIndex As Integer, ByVal deviceIndex As Integer)
        Dim line(6000) As String
        Dim lineCount As Integer = 0
        Dim culture As Globalization.CultureInfo = Globalization.CultureInfo.CreateSpecificCulture("en-us")
        Dim dev As DeviceClass = Board.Group(groupIndex).Device(deviceIndex)
        Dim address As String = "0x" & Hex(If(Use8BitAddress, dev.i2cAddress * 2, dev.i2cAddress)).PadLeft(2, "0"c)
        Dim registeredOrganization As String
        Dim tempRegisterValue As Integer

        Try
            registeredOrganization = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion").GetValue("RegisteredOrganization").ToString()
        Catch ex As Exception
            registeredOrganization = "Unknown Organization"
        End Try

        line(0) = "XDP System File Version : 3.0"
        line(1) = "Culture : " & Threading.Thread.CurrentThread.CurrentCulture.Name & Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        line(2) = "Created Date : " & Date.Now.ToString("G", culture)
        line(3) = "GUI Build : " & My.Application.Info.Version.Build.ToString
        line(4) = "Created by : " & SystemInformation.UserName
        line(5) = "Company : " & registeredOrganization
        line(6) = "i2c Address Format : " & If(Use8BitAddress, "8-Bit", "7-Bit")
        line(7) = "Number of Devices : 1"
        line(8) = dev.PartNumber & " - " & address & " - 0x" & Checksum(GenerateTahoeChecksumArray(groupIndex, deviceIndex, 0))
        line(9) = "//***************************"
        line(10) = "//Group " & groupIndex.ToString & " : " & Board.Group(groupIndex).GroupName
        line(11) = "//Device " & deviceIndex.ToString & " : " & dev.DeviceText
        line(12) = "//***************************"
        line(13) = "Part Number : " & dev.PartNumber
        line(14) = "i2c Address : " & address
        ' As in SaveSystemFile, the checksum and the pages are taken with MCFG_EN at 0, and
        ' MCFG_EN is put back afterwards.
        tempRegisterValue = GetRegisterValue(groupIndex, deviceIndex, TahoeRegisterModule.Tahoe.MCFG_EN)
        UpdateRegisterValue(groupIndex, deviceIndex, TahoeRegisterModule.Tahoe.MCFG_EN, 0)
        line(15) = "Checksum : 0x" & Checksum(GenerateTahoeChecksumArray(groupIndex, deviceIndex, 0))
        line(16) = "[User Properties]"
        lineCount = 17
        For Each prop As String In TahoeUserProperties
            line(lineCount) = prop & " = " & dev.Item(prop).ToString
            lineCount += 1
        Next
        line(lineCount) = "[End User Properties]"
        line(lineCount + 1) = "[Config Data] " & dev.PartNumber & " - " & address
        lineCount += 2

        ' Each page is written 16 words a line; words outside the page's range are "----".
        For Each pageInfo As Integer() In {New Integer() {&H20, 0, 56}, New Integer() {&H21, 1, 56}, New Integer() {&H22, 2, 70}, New Integer() {&H40, 6, 46}}
            For row As Integer = 0 To pageInfo(2) \ 16
                line(lineCount) = Hex(pageInfo(0)) & Hex(row * 16).PadLeft(2, "0"c)
                For byteLocation As Integer = row * 16 To row * 16 + 15
                    If byteLocation >= 1 And byteLocation <= pageInfo(2) Then
                        line(lineCount) &= " " & dev.PageBuffer(pageInfo(1), byteLocation)
                    Else
                        line(lineCount) &= " ----"
                    End If
                Next
                lineCount += 1
            Next
        Next
        UpdateRegisterValue(groupIndex, deviceIndex, TahoeRegisterModule.Tahoe.MCFG_EN, tempRegisterValue)

        line(lineCount) = "[End Config Data]"
        line(lineCount + 1) = "[End]"
        lineCount += 2

        Using sw As New IO.StreamWriter(fileName)
            sw.WriteLine("//*********************************")
            sw.WriteLine("// Add comments here.")
            sw.WriteLine("// Do not edit any line below CRC32")
            sw.WriteLine("//*********************************")
            sw.WriteLine("CRC32 : 0x" & Hex(CalculateCRC32(line, lineCount)).PadLeft(8, "0"c))
            For i As Integer = 0 To lineCount - 1
                sw.WriteLine(line(i), culture)
            Next
        End Using
    End Sub

End Class
