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

    Private Sub MalibuR1InputSettings()
        If frmMalibuR1InputSettings Is Nothing OrElse frmMalibuR1InputSettings.IsDisposed Then
            frmMalibuR1InputSettings = New MalibuR1InputSettings
        End If

        If frmMalibuR1InputSettings.Visible Then
            frmMalibuR1InputSettings.BringToFront()
        Else
            frmMalibuR1InputSettings.Show()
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
            frmMalibuR1Svid = New MalibuIntelSvid
        End If

        If frmMalibuR1Svid.Visible Then
            frmMalibuR1Svid.BringToFront()
        Else
            frmMalibuR1Svid.Show()
        End If
    End Sub

    Private Sub MalibuR2Svid()
        If frmMalibuR2Svid Is Nothing OrElse frmMalibuR2Svid.IsDisposed Then
            frmMalibuR2Svid = New MalibuIntelSvid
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
        SelectDevice.Dispose()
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
                    Case "Tahoe"
                        TahoeSummary()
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
        SelectDevice.Dispose()
    End Sub

    Private Sub tsmReadDevice_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmReadDevice.Click
        Try
            ' The group is the parent node's index and the device is the node's own index, so the
            ' tree's order must match Board.Group and Device. With a group node or nothing
            ' selected, Parent is Nothing and the Catch ends the handler.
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
            tssMessage.BackColor = Color.White
            tssMessage.Text = "Ready"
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
                ' The ready state is restored when the loop finishes, and by the Catch when an
                ' exception ends it.
                tssMessage.BackColor = Color.White
                tssMessage.Text = "Ready"
            End If
        Catch ex As Exception
            tssMessage.BackColor = Color.White
            tssMessage.Text = "Ready"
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
            tssMessage.BackColor = Color.White
            tssMessage.Text = "Ready"
        End Try
    End Sub

    Private Sub tsmWriteAllDevices_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmWriteAllDevices.Click
        Try
            Dim Selected_Group As Integer = If(trvDeviceMgr.SelectedNode Is Nothing OrElse trvDeviceMgr.SelectedNode.Parent Is Nothing, -1, trvDeviceMgr.SelectedNode.Parent.Index)
            Dim Selected_Device As Integer = If(trvDeviceMgr.SelectedNode Is Nothing, -1, trvDeviceMgr.SelectedNode.Index)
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
            tssMessage.BackColor = Color.White
            tssMessage.Text = "Ready"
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
            tssMessage.BackColor = Color.White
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
            tssMessage.BackColor = Color.White
        End Try
    End Sub

    Private Sub tsmExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmExit.Click
        Close()
    End Sub

    Private Sub MalibuTelemetry()
        If frmMalibuTelemetry Is Nothing OrElse frmMalibuTelemetry.IsDisposed Then
            frmMalibuTelemetry = New MalibuTelemetry
        End If

        If frmMalibuTelemetry.Visible Then
            frmMalibuTelemetry.BringToFront()
        Else
            frmMalibuTelemetry.Show()
        End If
    End Sub

    Private Sub MalibuPMBusCommand()
        If frmMalibuPMBus Is Nothing OrElse frmMalibuPMBus.IsDisposed Then
            frmMalibuPMBus = New MalibuPMBus
        End If

        If frmMalibuPMBus.Visible Then
            frmMalibuPMBus.BringToFront()
        Else
            frmMalibuPMBus.Show()
        End If
    End Sub

    Private Sub MalibuR1PMBusCommand()
        If frmMalibuR1PMBus Is Nothing OrElse frmMalibuR1PMBus.IsDisposed Then
            frmMalibuR1PMBus = New MalibuR1PMBus
        End If

        If frmMalibuR1PMBus.Visible Then
            frmMalibuR1PMBus.BringToFront()
        Else
            frmMalibuR1PMBus.Show()
        End If
    End Sub

    Private Sub MalibuR2PMBusCommand()
        If frmMalibuR2PMBus Is Nothing OrElse frmMalibuR2PMBus.IsDisposed Then
            frmMalibuR2PMBus = New MalibuR2PMBus
        End If

        If frmMalibuR2PMBus.Visible Then
            frmMalibuR2PMBus.BringToFront()
        Else
            frmMalibuR2PMBus.Show()
        End If
    End Sub

    Private Sub MalibuRegisterTable()
        If frmMalibuRegisterTable Is Nothing OrElse frmMalibuRegisterTable.IsDisposed Then
            ' The dictionary is filled before the form is constructed, as for SierraB.
            BuildMalibuRegisterDictionary(MalibuRegisterModule.MalibuRegisterDictionary, MalibuRegisterModule.MalibuRegisterArray)
            frmMalibuRegisterTable = New MalibuRegisterTable
        End If

        If frmMalibuRegisterTable.Visible Then
            frmMalibuRegisterTable.BringToFront()
        Else
            frmMalibuRegisterTable.Show()
        End If
    End Sub

    Private Sub MalibuR1RegisterTable()
        If frmMalibuR1RegisterTable Is Nothing OrElse frmMalibuR1RegisterTable.IsDisposed Then
            BuildMalibuRegisterDictionary(MalibuR1RegisterModule.MalibuR1RegisterDictionary, MalibuR1RegisterModule.MalibuR1RegisterArray)
            frmMalibuR1RegisterTable = New MalibuR1RegisterTable
        End If

        If frmMalibuR1RegisterTable.Visible Then
            frmMalibuR1RegisterTable.BringToFront()
        Else
            frmMalibuR1RegisterTable.Show()
        End If
    End Sub

    Private Sub MalibuR2RegisterTable()
        If frmMalibuR2RegisterTable Is Nothing OrElse frmMalibuR2RegisterTable.IsDisposed Then
            BuildMalibuRegisterDictionary(MalibuR2RegisterModule.MalibuR2RegisterDictionary, MalibuR2RegisterModule.MalibuR2RegisterArray)
            frmMalibuR2RegisterTable = New MalibuR2RegisterTable
        End If

        If frmMalibuR2RegisterTable.Visible Then
            frmMalibuR2RegisterTable.BringToFront()
        Else
            frmMalibuR2RegisterTable.Show()
        End If
    End Sub

    ''' <summary>
    ''' Fills a Malibu register dictionary with one register per row of its table, whose ten
    ''' columns are the arguments of the MalibuRegisterClass constructor in order.
    ''' </summary>
    Private Sub BuildMalibuRegisterDictionary(ByVal dictionary As Dictionary(Of String, MalibuModule.MalibuRegisterClass), ByVal table As String(,))
        dictionary.Clear()
        For i As Integer = 0 To table.GetUpperBound(0)
            dictionary(table(i, 0)) = New MalibuModule.MalibuRegisterClass(table(i, 0), table(i, 1), table(i, 2), table(i, 3), table(i, 4), table(i, 5), table(i, 6), table(i, 7), table(i, 8), table(i, 9))
        Next
    End Sub

    ''' <summary>
    ''' Writes one Malibu device as a system file of one device, in the layout of SaveSystemFile.
    ''' </summary>
    Private Sub MalibuSaveDeviceFile(ByVal fileName As String, ByVal groupIndex As Integer, ByVal deviceIndex As Integer)
        Dim i, j As Integer
        Dim PacketLines(6000) As String
        Dim iCounter As Integer = 0
        Dim SW As System.IO.StreamWriter = Nothing
        Dim device As DeviceClass = Board.Group(groupIndex).Device(deviceIndex)
        Dim strChecksum As String = MalibuChecksum(groupIndex, deviceIndex)
        Dim registeredOrganization As String

        Try
            Dim regKey As Microsoft.Win32.RegistryKey
            If Environment.Is64BitOperatingSystem Then
                regKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry64)
            Else
                regKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry32)
            End If
            registeredOrganization = regKey.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion").GetValue("RegisteredOrganization").ToString()
        Catch ex As Exception
            registeredOrganization = "Unknown Organization"
        End Try

        Try
            Dim enUS As System.Globalization.CultureInfo = System.Globalization.CultureInfo.CreateSpecificCulture("en-us")
            SW = New System.IO.StreamWriter(fileName)

            PacketLines(iCounter) = "XDP System File Version : 3.0"
            iCounter += 1
            PacketLines(iCounter) = "Culture : " & System.Threading.Thread.CurrentThread.CurrentCulture.Name & System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            iCounter += 1
            PacketLines(iCounter) = "Created Date : " & Date.Now.ToString("G", enUS)
            iCounter += 1
            PacketLines(iCounter) = "GUI Build : " & My.Application.Info.Version.Build.ToString
            iCounter += 1
            PacketLines(iCounter) = "Created by : " & SystemInformation.UserName
            iCounter += 1
            PacketLines(iCounter) = "Company : " & registeredOrganization
            iCounter += 1
            If Use8BitAddress Then
                PacketLines(iCounter) = "i2c Address Format : 8-Bit"
            Else
                PacketLines(iCounter) = "i2c Address Format : 7-Bit"
            End If
            iCounter += 1

            PacketLines(iCounter) = "Number of Devices : 1"
            iCounter += 1
            PacketLines(iCounter) = device.PartNumber & " - "
            If Use8BitAddress Then
                PacketLines(iCounter) &= "0x" & Hex(device.i2cAddress * 2).PadLeft(2, "0"c) & " - "
            Else
                PacketLines(iCounter) &= "0x" & Hex(device.i2cAddress).PadLeft(2, "0"c) & " - "
            End If
            PacketLines(iCounter) &= "0x" & strChecksum
            iCounter += 1
            PacketLines(iCounter) = "//***************************"
            iCounter += 1
            PacketLines(iCounter) = "//Group 0 : " & Board.Group(groupIndex).GroupName
            iCounter += 1
            PacketLines(iCounter) = "//Device 0 : " & device.DeviceText
            iCounter += 1
            PacketLines(iCounter) = "//***************************"
            iCounter += 1
            PacketLines(iCounter) = "Part Number : " & device.PartNumber
            iCounter += 1
            If Use8BitAddress Then
                PacketLines(iCounter) = "i2c Address : 0x" & Hex(device.i2cAddress * 2).PadLeft(2, "0"c)
            Else
                PacketLines(iCounter) = "i2c Address : 0x" & Hex(device.i2cAddress).PadLeft(2, "0"c)
            End If
            iCounter += 1
            If Use8BitAddress Then
                PacketLines(iCounter) = "pmb Address : 0x" & Hex(device.LoopNumber(0).PMBusAddress * 2).PadLeft(2, "0"c)
            Else
                PacketLines(iCounter) = "pmb Address : 0x" & Hex(device.LoopNumber(0).PMBusAddress).PadLeft(2, "0"c)
            End If
            iCounter += 1
            PacketLines(iCounter) = "Checksum : 0x" & strChecksum
            iCounter += 1

            PacketLines(iCounter) = "[User Properties]"
            iCounter += 1
            For i = 0 To MalibuUserProperties.Length - 1
                PacketLines(iCounter) = MalibuUserProperties(i) & " = " & device(MalibuUserProperties(i)).ToString
                iCounter += 1
            Next
            PacketLines(iCounter) = "[End User Properties]"
            iCounter += 1

            PacketLines(iCounter) = "[Config Data] " & device.PartNumber
            If Use8BitAddress Then
                PacketLines(iCounter) &= " - 0x" & Hex(device.i2cAddress * 2).PadLeft(2, "0"c)
            Else
                PacketLines(iCounter) &= " - 0x" & Hex(device.i2cAddress).PadLeft(2, "0"c)
            End If
            iCounter += 1

            For i = 0 To 63
                PacketLines(iCounter) = Hex(i * 16).PadLeft(4, "0"c) & " "
                For j = 0 To 14
                    PacketLines(iCounter) &= device.Buffer(i * 16 + j) & " "
                Next
                PacketLines(iCounter) &= device.Buffer(i * 16 + j)
                iCounter += 1
            Next
            PacketLines(iCounter) = "[End Config Data]"
            iCounter += 1
            PacketLines(iCounter) = "[End]"
            iCounter += 1

            SW.WriteLine("//*********************************")
            SW.WriteLine("// Add comments here.")
            SW.WriteLine("// Do not edit any line below CRC32")
            SW.WriteLine("//*********************************")
            SW.WriteLine("CRC32 : 0x" & Hex(CalculateCRC32(PacketLines, iCounter)).PadLeft(8, "0"c))
            For i = 0 To iCounter - 1
                SW.WriteLine(PacketLines(i))
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            If SW IsNot Nothing Then SW.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Adds a Manhattan SVID device and its loop nodes to the board, after AddOpusDevice.
    ''' </summary>
    Private Sub AddManhattanSVIDDevice(ByVal groupIndex As Integer, ByVal partNumber As String, ByVal i2cAddress As Byte)
        Dim SeedVariable As Integer = Generator.Next(1, 10000)
        Dim newDevice As New DeviceClass(partNumber)
        Board.Group(groupIndex).Device.Add(newDevice)
        Dim NodeItem As New TreeNode
        NodeItem.Name = "Device" & SeedVariable.ToString
        NodeItem.NodeFont = New Font(trvDeviceMgr.Font, FontStyle.Bold)
        NodeItem.ImageIndex = 0
        NodeItem.SelectedImageIndex = 0
        If Use8BitAddress Then
            NodeItem.Text = newDevice.DeviceText & " - 0x" & Hex(i2cAddress * 2).PadLeft(2, "0"c) & " (" & newDevice.PartNumber & ")"
        Else
            NodeItem.Text = newDevice.DeviceText & " - 0x" & Hex(i2cAddress).PadLeft(2, "0"c) & " (" & newDevice.PartNumber & ")"
        End If
        NodeItem.ToolTipText = "Blue : Offline" & vbCrLf & "Green : Online no faults." & vbCrLf & "Red : Online with faults." & vbCrLf & "Yellow : Wrong product ID" & vbCrLf & "Grey : Incorrect i2c address"
        trvDeviceMgr.Nodes("Board").Nodes(groupIndex).Nodes.Add(NodeItem)

        If newDevice.NumberOfLoops >= 1 Then
            Dim LoopNodeItem As New TreeNode
            LoopNodeItem.Name = "LoopA"
            LoopNodeItem.Text = "Loop A - Vout : 0.000V Iout : 0.00A T : 0°C"
            LoopNodeItem.ToolTipText = "Blue : Offline" & vbCrLf & "Green : Online no faults." & vbCrLf & "Red : Online with faults." & vbCrLf & "Grey : Incorrect i2c address"
            trvDeviceMgr.Nodes("Board").Nodes(groupIndex).Nodes(NodeItem.Name).Nodes.Add(LoopNodeItem)
        End If
        If newDevice.NumberOfLoops >= 2 Then
            Dim LoopNodeItem As New TreeNode
            LoopNodeItem.Name = "LoopB"
            LoopNodeItem.Text = "Loop B - Vout : 0.000V Iout : 0.00A T : 0°C"
            LoopNodeItem.ToolTipText = "Blue : Offline" & vbCrLf & "Green : Online no faults." & vbCrLf & "Red : Online with faults." & vbCrLf & "Grey : Incorrect i2c address"
            trvDeviceMgr.Nodes("Board").Nodes(groupIndex).Nodes(NodeItem.Name).Nodes.Add(LoopNodeItem)
        End If

        Board.Group(groupIndex).NumberOfDevices = Board.Group(groupIndex).NumberOfDevices + 1
        TotalDevices = TotalDevices + 1
        trvDeviceMgr.SelectedNode = trvDeviceMgr.Nodes("Board")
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
                sw.WriteLine(line(i))
            Next
        End Using
    End Sub

End Class
