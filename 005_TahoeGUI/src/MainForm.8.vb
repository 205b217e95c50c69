' Handles the main window's toolbar and menu actions for saving the selected device,
' auto-detecting devices on the I2C bus, starting a blank design and checking tree-node renames.
' Auto-detect pauses the USB timer and Timer1 and closes every other open form. It then scans
' addresses into ScanBuffer, turns each responding address into a ScanDevices entry, and hands
' those entries to PopulateDevice, which rebuilds the board as a single group. After that it
' rereads every device by family and restarts both timers. Saving and reading both pick a routine
' by the device's Family string, and the handlers share Board, the GlobalVariables selection
' indexes, TotalDevices and trvDeviceMgr.
Imports System.IO

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the device chosen by GlobalVariables.SelectedGroupIndex and SelectedDeviceIndex, not
    ''' the clicked node itself; the tree check only requires some node at device level or deeper to
    ''' be selected.
    ''' </summary>
    Private Sub tsmSaveDevice_Click(sender As System.Object, e As System.EventArgs) Handles tsmSaveDevice.Click
        If Not (trvDeviceMgr.SelectedNode Is Nothing) AndAlso trvDeviceMgr.SelectedNode.Level >= levels.L2_Device Then
            Dim pathName As SaveFileDialog = New SaveFileDialog()
            Try
                With pathName
                    .DefaultExt = "xsf"
                    .Filter = "XDP System File (*.xsf)|*.xsf|All files (*.*)|*.*"
                    .FilterIndex = 1
                    .OverwritePrompt = True
                    .Title = "Save File"
                    ' With no recently loaded file the dialog keeps its defaults; otherwise it
                    ' opens in that file's folder with that file name.
                    If recentlyLoadedRegMap = "" Then
                    Else
                        .InitialDirectory = Path.GetDirectoryName(recentlyLoadedRegMap)
                        .FileName = Path.GetFileName(recentlyLoadedRegMap)
                    End If
                End With

                ' saved stays False when the dialog is cancelled or the family has no save
                ' routine, so the window title is rewritten only after a file was actually
                ' written.
                Dim saved As Boolean = False
                If pathName.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    saved = True
                    ' The Family string picks the writer; the three Malibu variants share one
                    ' routine.
                    Select Case Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).Family
                        Case "Tahoe"
                            TahoeSaveDeviceFile(pathName.FileName, GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex)
                        Case "Sierra"
                            SierraSaveDeviceFile(pathName.FileName, GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex)
                        Case "SierraB"
                            SierraBSaveDeviceFile(pathName.FileName, GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex)
                        Case "Sequoia"
                            SequoiaSaveDeviceFile(pathName.FileName, GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex)
                        Case "Malibu", "MalibuR1", "MalibuR2"
                            MalibuSaveDeviceFile(pathName.FileName, GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex)
                        Case Else
                            saved = False
                    End Select
                End If

                ' Rebuilding the title drops any "*" unsaved marker and shows the build number
                ' plus the saved file name.
                If saved AndAlso BetaVersion = True Then
                    Me.Text = "#### Beta Still in Development #### PowerClient GUI Build " & My.Application.Info.Version.Build & " - " & System.IO.Path.GetFileName(pathName.FileName)
                ElseIf saved Then
                    Me.Text = "PowerClient GUI Build " & My.Application.Info.Version.Build & " - " & System.IO.Path.GetFileName(pathName.FileName)
                End If
                pathName.Dispose()
                pathName = Nothing
            Catch excpt As PathTooLongException
                MessageBox.Show("The path or file name is too long. Please consider to use shorter name")
            Catch excpt As Exception
                MessageBox.Show(excpt.Message)
                pathName.Dispose()
            End Try
        Else
            MsgBox("Please select a device first", MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Auto-detects devices; it refuses in offline mode and does nothing at all when UsbOk is
    ''' false.
    ''' </summary>
    Private Sub tsbPopulateDevice_Click(sender As System.Object, e As System.EventArgs) Handles tsbAutoPopulate.Click
        ' One slot per 7-bit I2C address (0 to 127); k counts how many slots are filled.
        Dim scanDevice(127) As ScanDevices
        Dim k As Integer = 0
        Dim supportedChecksum() As Byte = New Byte() {&H40, &H41, &H42, &H43, &H44, &H45, &H46, &H47, &H70, &H71, &H72, &H73, &H74, &H75, &H76, &H77}
        If tssOnline.Text = "Offline" Then
            MsgBox("Please uncheck the offline mode first.")
            Exit Sub
        Else
        End If
        If UsbOk Then

            Dim NoErrorsOccurred As Boolean
            Do
                NoErrorsOccurred = True
                Try

                    ' Disposing a form removes it from Application.OpenForms, which breaks the
                    ' running For Each with an exception; the Do loop restarts the pass until one
                    ' completes cleanly, leaving only the main form open.
                    For Each x As Form In Application.OpenForms
                        If x.Name <> "MainForm" Then
                            x.Dispose()
                        Else

                        End If
                    Next

                Catch excpt As Exception
                    NoErrorsOccurred = False
                End Try
            Loop Until NoErrorsOccurred = True

            ' An orange status bar marks a scan in progress, so a click while it is orange skips
            ' the scan but still rereads the existing devices below.
            If tssMessage.BackColor <> Color.Orange Then
                tssMessage.BackColor = Color.Orange
                tssMessage.Text = "Working..."
                Me.Refresh()
                ' Lets any pending USB transfer finish while keeping the UI responsive, then stops
                ' the USB timer so it cannot interleave with the scan.
                While UsbBusy
                    Application.DoEvents()
                End While
                StopUsbTimer()

                ' Spins until Timer1 is enabled, then turns it off for the scan and rereads; it is
                ' switched back on at the end of the handler.
                While Timer1.Enabled = False
                    Application.DoEvents()
                End While

                Timer1.Enabled = False

                InitializeDevMgr()
                Dim res As Integer
                If tsmAutoDetectFullRange.Checked = True Then
                    res = i2cScanAddress(True, True)
                Else
                    res = i2cScanAddress(True, True)
                End If

                ' Zero from i2cScanAddress means success. ScanBuffer is indexed in 128-byte blocks
                ' per address: offset 0 flags a response, offsets 128 and 512 go to IDtoPN, and
                ' offsets 256 and 384 hold two further address bytes.
                If res = 0 Then

                    For i = 127 To 0 Step -1
                        If ScanBuffer(i) = 1 And ValidPartNumber(i) Then
                            scanDevice(k) = New ScanDevices
                            scanDevice(k).i2cAddress = CByte(i)
                            ' When the byte at offset 128 equals &H3B, the part number comes from
                            ' OpusPartNumber using offsets 256 and 384, and no secondary addresses
                            ' are recorded.
                            If ScanBuffer(i + 128) = &H3B Then
                                scanDevice(k).PartNumber = OpusPartNumber(ScanBuffer(i + 256), ScanBuffer(i + 384))
                                scanDevice(k).siliconVersion = 0
                            Else
                                ' Clears the response flag of the address named by this byte so
                                ' the downward loop does not list it as a separate device; e.g.
                                ' &HC5 gives &HC5 Mod 128 = &H45, so address &H45 is skipped and
                                ' stored as pmbAddress1. Entries for addresses above i were
                                ' already added and stay.
                                If ScanBuffer(i + 256) <> 0 Then
                                    ScanBuffer(ScanBuffer(i + 256) Mod 128) = 0
                                Else
                                End If
                                If ScanBuffer(i + 384) <> 0 Then
                                    ScanBuffer(ScanBuffer(i + 384) Mod 128) = 0
                                Else
                                End If
                                scanDevice(k).pmbAddress1 = ScanBuffer(i + 256) Mod 128
                                scanDevice(k).pmbAddress2 = ScanBuffer(i + 384) Mod 128
                                scanDevice(k).PartNumber = IDtoPN(ScanBuffer(i + 128), ScanBuffer(i + 512))
                                scanDevice(k).siliconVersion = 1
                            End If
                            k = k + 1
                        End If
                    Next

                    ' When no valid device responds, the current board is left untouched.
                    If k > 0 Then
                        PopulateDevice(k, scanDevice)
                    Else
                    End If
                    tssMessage.ForeColor = Color.Black
                    tssMessage.Text = "Ready"
                Else
                    tssMessage.Text = "Error: check USB connections"
                    tssMessage.ForeColor = Color.Red
                End If
                tssMessage.BackColor = Color.White
            Else
            End If

            ' Runs whether or not a scan happened. Each device is marked with i2cOK = 2 and tree
            ' image 2, then reread by family; the inner bound is TotalDevices for every group, so
            ' each group must hold that many devices and tree nodes.
            For i = 0 To Board.Group.Count - 1
                For j = 0 To TotalDevices - 1

                    Board.Group(i).Device(j).i2cOK = 2
                    trvDeviceMgr.Nodes(levels.L0_Board).Nodes(i).Nodes(j).ImageIndex = 2
                    trvDeviceMgr.Nodes(levels.L0_Board).Nodes(i).Nodes(j).SelectedImageIndex = 2

                    Select Case Board.Group(i).Device(j).Family
                        Case "Tahoe"
                            ReadTahoe(i, j, True)
                            NotifyPropertyChanged("Tahoe")
                        Case "Sierra"
                            ReadSierra(i, j, True)
                            NotifyPropertyChanged("Sierra")
                        ' Sequoia devices are read with the SierraB routine, ManhattanSVID uses a
                        ' generic register read, and unknown families are skipped.
                        Case "SierraB", "Sequoia"
                            ReadSierraB(i, j, True)
                            NotifyPropertyChanged("SierraB")
                        Case "Opus"
                            ReadOpus(i, j, True)
                        Case "ManhattanSVID"
                            i2cReadAllRegister(i, j)
                        Case "Malibu"
                            ReadMalibu(i, j)
                            NotifyPropertyChanged("Malibu")
                        Case "MalibuR1", "MalibuR2"
                            ReadMalibuR1(i, j)
                            NotifyPropertyChanged("MalibuR1")
                    End Select
                Next
            Next

            ' Only the first device of group 0 decides the customer-specific menus: each appears
            ' when its mode register reads 1 and Board.Customer matches the expected string
            ' exactly. For any other family the menus keep their previous visibility.
            If TotalDevices > 0 Then
                Select Case Board.Group(0).Device(0).Family
                    Case "Tahoe"
                        If GetRegisterValue(0, 0, Tahoe.BRIVERIA_MODE) = 1 And Board.Customer = "BRIVERIA" Then
                            tsmBriveria.Visible = True
                            tsmBriveriaRegisterTable.Visible = True
                        Else
                            tsmBriveria.Visible = False
                            tsmBriveriaRegisterTable.Visible = False
                        End If

                    Case "Sierra"
                        If GetRegisterValue(0, 0, Sierra.BRIVERIA_MODE) = 1 And Board.Customer = "BRIVERIA" Then
                            tsmBriveria.Visible = True
                            tsmBriveriaRegisterTable.Visible = True
                        Else
                            tsmBriveria.Visible = False
                            tsmBriveriaRegisterTable.Visible = False
                        End If

                        If GetRegisterValue(0, 0, Sierra.PMB_TORRITIX_EN) = 1 And Board.Customer = "Torritix" Then
                            tsmTorritix.Visible = True
                        Else
                            tsmTorritix.Visible = False
                        End If

                    Case "SierraB", "Sequoia"
                        If GetRegisterValue(0, 0, SierraB.BRIVERIA_MODE) = 1 And Board.Customer = "BRIVERIA" Then
                            tsmBriveria.Visible = True
                            tsmBriveriaRegisterTable.Visible = True
                        Else
                            tsmBriveria.Visible = False
                            tsmBriveriaRegisterTable.Visible = False
                        End If

                        If GetRegisterValue(0, 0, SierraB.PMB_TORRITIX_EN) = 1 And Board.Customer = "Torritix" Then
                            tsmTorritix.Visible = True
                        Else
                            tsmTorritix.Visible = False
                        End If
                End Select
            Else

            End If
            ' Restarts both timers that were stopped before the scan.
            StartUsbTimer()
            Timer1.Enabled = True
        Else
        End If

    End Sub

    ''' <summary>
    ''' Resets to an empty design, pausing Timer1 and closing every other open form with the same
    ''' retry loop used by auto-detect.
    ''' </summary>
    Private Sub tsbNewDesign_Click_1(sender As System.Object, e As System.EventArgs) Handles tsbNewDesign.Click

        ' As in auto-detect, waits until Timer1 is enabled, then holds it off during the reset and
        ' re-enables it afterwards.
        While Timer1.Enabled = False
            Application.DoEvents()
        End While

        Timer1.Enabled = False

        Dim NoErrorsOccurred As Boolean
        Do
            NoErrorsOccurred = True
            Try

                For Each x As Form In Application.OpenForms
                    If x.Name <> "MainForm" Then
                        x.Dispose()
                    Else

                    End If
                Next

            Catch excpt As Exception
                NoErrorsOccurred = False
            End Try
        Loop Until NoErrorsOccurred = True

        InitializeDevMgr()
        tssMessage.Text = "Ready"
        tssMessage.BackColor = Color.White

        Timer1.Enabled = True
        Exit Sub

    End Sub

    ''' <summary>
    ''' Rebuilds the board as one group holding the first i2cCount entries of scanDevice in array
    ''' order, which is highest address first.
    ''' </summary>
    Private Sub PopulateDevice(i2cCount As Integer, scanDevice() As ScanDevices)
        ' A "*" in the title marks unsaved changes. Cancel aborts the rebuild entirely, Yes runs
        ' the save-system-file menu item first, and either Yes or No resets the title.
        If Text.Contains("*") Then
            Dim answer As System.Windows.Forms.DialogResult = MessageBox.Show("Do you want to save the current board design first?", "", MessageBoxButtons.YesNoCancel)
            If answer = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            ElseIf answer = System.Windows.Forms.DialogResult.Yes Then
                tsmSaveSystemFile.PerformClick()
            End If
            If BetaVersion Then
                Me.Text = "#### Beta Still in Development #### PowerClient GUI Build " & My.Application.Info.Version.Build
            Else
                Me.Text = "PowerClient GUI Build " & My.Application.Info.Version.Build
            End If
        Else
        End If
        RegisterModified = False
        StopUsbTimer()
        ' Any exception during the rebuild is swallowed, so the tree is still selected and
        ' expanded and the USB timer restarted with whatever devices were added before it.
        Try
            TotalDevices = 0
            TotalGroups = 1
            DeviceChange = False
            Device.Clear()
            DeviceStatus.Clear()
            Board.Group.Clear()
            SelectedGroupIndex = 0
            SelectedDeviceIndex = 0
            SelectedLoopIndex = 0

            InitializeDevMgr()
            AddGroup()

            ' Device i of group 0 matches scanDevice(i); only the first loop gets a PMBus address,
            ' taken from pmbAddress1.
            For i = 0 To i2cCount - 1
                AddDevice(0, scanDevice(i).PartNumber, scanDevice(i).i2cAddress)
                Board.Group(0).Device(i).i2cAddress = scanDevice(i).i2cAddress
                Board.Group(0).Device(i).LoopNumber(0).PMBusAddress = scanDevice(i).pmbAddress1
                Board.Group(0).Device(i).SiliconVersion = scanDevice(i).siliconVersion
            Next
        Catch excpt As Exception
        End Try
        trvDeviceMgr.SelectedNode = trvDeviceMgr.Nodes(levels.L0_Board)
        TreeViewExpand = True
        trvDeviceMgr.SelectedNode.ExpandAll()
        StartUsbTimer()

    End Sub

    Private Sub trvDeviceMgr_AfterLabelEdit(sender As System.Object, e As System.Windows.Forms.NodeLabelEditEventArgs) Handles trvDeviceMgr.AfterLabelEdit
        ' A Nothing label means the edit ended without a change, so nothing is done.
        If e.Label Is Nothing Then
        ElseIf e.Label.Length > 0 Then
            ' Labels containing any of '@', '.', ',' or '!' are rejected and the node goes back
            ' into edit mode.
            If e.Label.IndexOfAny(New [Char]() {"@"c, "."c, ","c, "!"c}) = -1 Then
                e.Node.EndEdit(False)
            Else
                ' Cancel the edit and leave the node in edit mode. The node label reverts to its original value.
                e.CancelEdit = True
                MessageBox.Show("Invalid Name." & Chr(13) & "The invalid characters are: '@','.', ',', '!'", "Node Label Edit")
                e.Node.BeginEdit()
            End If
        Else
            ' Cancel the foolish edit and leave the node in edit mode.
            e.CancelEdit = True
            MessageBox.Show("Invalid Name." & Chr(13) & "The name cannot be blank", "Node Label Edit")
            e.Node.BeginEdit()
        End If
    End Sub

End Class
