Imports System.IO

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Family-independent menu and toolbar handlers "

    ''' <summary>
    ''' The menu item and the toolbar button both land here. The selected device's Family string
    ''' picks the family-specific phase and frequency routine. If no device is selected, nothing
    ''' happens. An exception raised anywhere inside ends the handler without a message.
    ''' </summary>
    Private Sub tsmPhaseFrequency_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmPhaseFrequency.Click, tsbPhaseFrequency.Click
        Try
            TerribleSpaghettiHack()
            ' -1 is the value LoadSystemFile sets when the board node is selected rather than a
            ' device.
            If SelectedDeviceIndex <> -1 Then
                Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                    Case "Tahoe"
                        TahoePhaseAndFrequency()
                    Case "Sierra"
                        SierraPhaseAndFrequency()
                    Case "SierraB"
                        SierraBPhaseAndFrequency()
                    Case "Sequoia"
                        SequoiaPhaseAndFrequency()
                    Case Else
                        MsgBox("Not a supported device")
                End Select
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the phase, engineering and estimator dispatchers, input settings also has cases for
    ''' MalibuR1 and MalibuR2.
    ''' </summary>
    Private Sub tsmInputSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmInputSettings.Click, tsbInputSettings.Click
        Try
            TerribleSpaghettiHack()
            If SelectedDeviceIndex <> -1 Then
                Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                    Case "Tahoe"
                        TahoeInputSettings()
                    Case "Sierra"
                        SierraInputSettings()
                    Case "SierraB"
                        SierraBInputSettings()
                    Case "Sequoia"
                        SequoiaInputSettings()
                    Case "MalibuR1"
                        MalibuR1InputSettings()
                    Case "MalibuR2"
                        MalibuR2InputSettings()
                    Case Else
                        MsgBox("Not a supported device")
                End Select
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Only the menu item is wired to this handler; there is no toolbar button for it.
    ''' </summary>
    Private Sub tsmEngineering_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEngineering.Click
        Try
            TerribleSpaghettiHack()
            If SelectedDeviceIndex <> -1 Then
                Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                    Case "Tahoe"
                        TahoeEngineering()
                    Case "Sierra"
                        SierraEngineering()
                    Case "SierraB"
                        SierraBEngineering()
                    Case "Sequoia"
                        SequoiaEngineering()
                    Case Else
                        MsgBox("Not a supported device")
                End Select
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tsmCurrentSenseEstimator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCurrentSenseEstimator.Click
        Try
            TerribleSpaghettiHack()
            If SelectedDeviceIndex <> -1 Then
                Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                    Case "Tahoe"
                        TahoeCurrentSenseEstimator()
                    Case "Sierra"
                        SierraCurrentSenseEstimator()
                    Case "SierraB"
                        SierraBCurrentSenseEstimator()
                    Case "Sequoia"
                        SequoiaCurrentSenseEstimator()
                    Case Else
                        MsgBox("Not a supported device")
                End Select
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The three password handlers have no Tahoe case, so a Tahoe device gets "Not a supported
    ''' device". They also have no Try block, so an exception from a family routine reaches the
    ''' caller.
    ''' </summary>
    Private Sub tsmSetTrimPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSetTrimPassword.Click
        If SelectedDeviceIndex <> -1 Then
            Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                Case "Sierra"
                    SierraSetTrimPassword()
                Case "SierraB"
                    SierraBSetTrimPassword()
                Case "Sequoia"
                    SequoiaSetTrimPassword()
                Case Else
                    MsgBox("Not a supported device")
            End Select
        End If
    End Sub

    Private Sub tsmSetNvmPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSetNvmPassword.Click
        If SelectedDeviceIndex <> -1 Then
            Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                Case "Sierra"
                    SierraSetNvmPassword()
                Case "SierraB"
                    SierraBSetNvmPassword()
                Case "Sequoia"
                    SequoiaSetNvmPassword()
                Case Else
                    MsgBox("Not a supported device")
            End Select
        End If
    End Sub

    Private Sub tsmSetRegPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSetRegPassword.Click
        If SelectedDeviceIndex <> -1 Then
            Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                Case "Sierra"
                    SierraSetRegPassword()
                Case "SierraB"
                    SierraBSetRegPassword()
                Case "Sequoia"
                    SequoiaSetRegPassword()
                Case Else
                    MsgBox("Not a supported device")
            End Select
        End If
    End Sub

    ''' <summary>
    ''' One RegisterCRCForm instance is kept in frmRegisterCRC. It is created again only when none
    ''' exists yet or the user has closed it, which disposes it. An already visible form is brought
    ''' forward instead of being shown a second time.
    ''' </summary>
    Private Sub tsmShowCRC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmShowCRC.Click
        If frmRegisterCRC Is Nothing OrElse frmRegisterCRC.IsDisposed Then
            frmRegisterCRC = New RegisterCRCForm
        End If
        If frmRegisterCRC.Visible Then
            frmRegisterCRC.BringToFront()
        Else
            frmRegisterCRC.Show()
        End If
    End Sub

    ''' <summary>
    ''' The status bar label switches between Online and Offline; Timer1_Tick reads the mode.
    ''' </summary>
    Private Sub tssOnline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tssOnline.Click
        ' This only flips the flag; the status bar changes when Timer1_Tick next reads
        ' StatusBarOnlineMode.
        StatusBarOnlineMode = Not StatusBarOnlineMode
    End Sub

#End Region

#Region " System and device files "

    ''' <summary>
    ''' Save System File and Save Whole System As: asks for the file and writes the whole board.
    ''' </summary>
    Private Sub tsmSaveSystemFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSaveSystemFile.Click, mniSaveWholeSystem.Click
        Dim SaveFileDialog1 As New SaveFileDialog
        With SaveFileDialog1
            .DefaultExt = "xsf"
            .Filter = "XDP System File (*.xsf)|*.xsf|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Save File"
            ' The dialog opens on the last file loaded or saved, so a plain Save overwrites it
            ' unless the user picks another name.
            If recentlyLoadedRegMap <> "" Then .FileName = recentlyLoadedRegMap
        End With
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The file may have been renamed (Append CRC and Time Stamp): list the name it was saved under.
            ' A failed save gives Nothing and leaves the design marked as unsaved.
            Dim savedName As String = SaveSystemFile(SaveFileDialog1.FileName)
            If savedName IsNot Nothing Then
                ' savedName holds only a file name, so it is joined to the folder the user chose.
                ' For example, choosing dir\a.xsf with a returned name b.xsf records dir\b.xsf.
                Dim savedFile As String = IO.Path.Combine(IO.Path.GetDirectoryName(SaveFileDialog1.FileName), savedName)
                recentlyLoadedRegMap = savedFile
                m_MruList.Add(savedFile)
                ' Removing "*" from the title marks the design as saved; tsmLoadDevice adds the
                ' "*" back.
                Me.Text = Me.Text.Replace("*", "")
            End If
        End If
        SaveFileDialog1.Dispose()
    End Sub

    ''' <summary>
    ''' Adds the devices of a device or system file to the selected group.
    ''' </summary>
    Private Sub tsmLoadDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmLoadDevice.Click
        Dim OpenFileDialog1 As New OpenFileDialog
        With OpenFileDialog1
            .Filter = "XDP Device File (*.xdf;*.xsf;*.txt)|*.xdf;*.xsf;*.txt|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Open File"
        End With
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Both timers are stopped while devices are added to the board. They are restarted
            ' afterwards even when the load fails, because the Catch only shows the message.
            StopUsbTimer()
            Timer1.Stop()
            Try
                ' SelectedGroupIndex is never -1 here, so LoadDevices ignores the file's "//Group"
                ' lines and puts every device into the selected group.
                LoadDevices(File.ReadAllLines(OpenFileDialog1.FileName), SelectedGroupIndex)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            ' The title is marked modified even when the load failed part way.
            If Not Me.Text.Contains("*") Then Me.Text &= "*"
            Timer1.Start()
            StartUsbTimer()
        End If
        OpenFileDialog1.Dispose()
    End Sub

    ''' <summary>
    ''' Replaces the board with the groups and devices of a system file (see SaveSystemFile for
    ''' the format). isDefault is set for DefaultSystem.xsf at start.
    ''' </summary>
    Private Sub LoadSystemFile(ByVal fileName As String, ByVal isDefault As Boolean)
        ' The whole file is read before anything is cleared, so an unreadable file leaves the
        ' current board untouched.
        Dim lines() As String = File.ReadAllLines(fileName)
        RegisterModified = False
        DeviceChange = False
        Device.Clear()
        DeviceStatus.Clear()
        InitializeDevMgr()
        For Each lineItem As String In lines
            ' The address format must be known before LoadDevices runs, because LoadDevices halves
            ' addresses when Use8BitAddress is set. Only the first matching line counts. If the
            ' file has no such line, the previous setting stays.
            If lineItem.StartsWith("i2c Address Format : ") Then
                Use8BitAddress = lineItem.Contains("8-Bit")
                tsmUse8BitAddress.Checked = Use8BitAddress
                Exit For
            End If
        Next
        ' Passing -1 makes the groups and group names come from the file's "//Group" lines.
        LoadDevices(lines, -1)
        If Board.Group.Count = 0 Then AddGroup()
        trvDeviceMgr.SelectedNode = trvDeviceMgr.Nodes(levels.L0_Board)
        SelectedGroupIndex = 0
        SelectedDeviceIndex = -1
        TreeViewExpand = True
        trvDeviceMgr.SelectedNode.ExpandAll()
        ' When the default file is loaded at start, the title is left as it is.
        If Not isDefault Then Me.Text = Me.Text.Replace("*", "")
    End Sub

    ''' <summary>
    ''' Adds each device section of a system or device file. With groupIndex -1 a device goes
    ''' into the group its "//Group n : name" line names, else into groupIndex. Parts that no Add
    ''' routine knows are left out.
    ''' </summary>
    Private Sub LoadDevices(ByVal lines() As String, ByVal groupIndex As Integer)
        ' group starts at groupIndex, or at 0 when groupIndex is -1 and the file is expected to
        ' name the groups.
        Dim group As Integer = Math.Max(groupIndex, 0)
        Dim deviceText As String = ""
        Dim partNumber As String = ""
        Dim dev As DeviceClass = Nothing
        Dim indx As Integer = 0
        ' A single index walks the lines so that the section loops below can consume their own
        ' lines and resume from there.
        While indx < lines.Length
            Dim lineItem As String = lines(indx)
            If lineItem.StartsWith("//Group ") AndAlso groupIndex = -1 Then
                ' For "//Group 3 : Rails", " : " is at index 9, so Substring(8, 1) gives "3".
                ' Groups are appended until the count reaches 4, and group 3 is named "Rails".
                group = CInt(lineItem.Substring(8, lineItem.IndexOf(" : ") - 8))
                While Board.Group.Count <= group
                    AddGroup()
                End While
                Board.Group(group).GroupName = lineItem.Substring(lineItem.IndexOf(" : ") + 3)
                trvDeviceMgr.Nodes(levels.L0_Board).Nodes(group).Text = Board.Group(group).GroupName
            ElseIf lineItem.StartsWith("//Device ") Then
                ' The device text is held until the next "i2c Address" line creates the device.
                deviceText = lineItem.Substring(lineItem.IndexOf(" : ") + 3)
            ElseIf lineItem.StartsWith("Part Number : ") Then
                partNumber = lineItem.Substring(14).Trim
            ElseIf lineItem.StartsWith("i2c Address : ") Then
                ' Substring(16) skips the 14-character label and the two characters after it; the
                ' rest is read as hex. A remainder "60" gives 96, or 48 when Use8BitAddress halves
                ' it.
                Dim address As Integer = CInt("&H" & lineItem.Substring(16).Trim)
                If Use8BitAddress Then address \= 2
                If Board.Group.Count = 0 Then AddGroup()
                ' Comparing the count before and after AddDevice shows whether a device was
                ' appended. For an unknown part number dev becomes Nothing, so that device's pmb,
                ' property and config lines are skipped.
                Dim count As Integer = Board.Group(group).Device.Count
                AddDevice(group, partNumber, CByte(address))
                If Board.Group(group).Device.Count > count Then
                    dev = Board.Group(group).Device(count)
                    dev.i2cAddress = CByte(address)
                    dev.DeviceText = deviceText
                Else
                    dev = Nothing
                End If
            ElseIf dev IsNot Nothing AndAlso lineItem.StartsWith("pmb Address : ") Then
                Dim address As Integer = CInt("&H" & lineItem.Substring(16).Trim)
                If Use8BitAddress Then address \= 2
                ' The PMBus address uses the same 16-character skip, hex parse and halving, and is
                ' stored on loop 0 only.
                dev.LoopNumber(0).PMBusAddress = CByte(address)
            ElseIf dev IsNot Nothing AndAlso lineItem.StartsWith("[User Properties]") Then
                ' Each line up to the one containing "End User Properties" is a property. The key
                ' is the text before the first space, and the value starts two characters after
                ' "=". For example, "Vout = 1.2" sets "Vout" to "1.2". A line that fails is
                ' skipped.
                indx += 1
                While Not lines(indx).Contains("End User Properties")
                    lineItem = lines(indx)
                    Try
                        dev(lineItem.Substring(0, lineItem.IndexOf(" "))) = lineItem.Substring(lineItem.IndexOf("=") + 2)
                    Catch ex As Exception
                    End Try
                    indx += 1
                End While
            ElseIf dev IsNot Nothing AndAlso lineItem.StartsWith("[Config Data]") Then
                indx += 1
                While Not lines(indx).Contains("End Config Data")
                    LoadConfigRow(dev, lines(indx))
                    indx += 1
                End While
                ' Clearing dev after the config section means later pmb or property lines are not
                ' attached to it until another "i2c Address" line appears.
                dev = Nothing
            End If
            ' This step also moves past the end-marker line that ended a section loop.
            indx += 1
        End While
    End Sub

    ''' <summary>
    ''' One row of config data: four hex digits giving the page and first register (for Malibu
    ''' and Manhattan parts the first byte address), then the words of consecutive registers;
    ''' "----" leaves a register as it is.
    ''' </summary>
    Private Sub LoadConfigRow(ByVal dev As DeviceClass, ByVal lineItem As String)
        Dim words() As String = lineItem.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        ' Rows with fewer than two fields, or whose first field is not four characters long, are
        ' ignored.
        If words.Length < 2 OrElse words(0).Length <> 4 Then Exit Sub
        Dim page As Integer = -1
        Dim register As Integer
        Select Case dev.Family
            Case "ManhattanSVID", "Malibu", "MalibuR1", "MalibuR2"
                ' For these families all four hex digits give the byte address into Buffer, and
                ' page stays -1.
                register = CInt("&H" & words(0))
            Case Else
                ' Otherwise the last two hex digits give the register and the first two select the
                ' page. For example, "2110 ABCD" writes "ABCD" to page 1, register 16. A row with
                ' an unlisted prefix is dropped whole.
                register = CInt("&H" & words(0).Substring(2, 2))
                Select Case words(0).Substring(0, 2)
                    Case "20" : page = 0
                    Case "21" : page = 1
                    Case "22" : page = 2
                    Case "23" : page = 3
                    Case "2F" : page = 4
                    Case "40" : page = 6
                    Case "4F" : page = 10
                    Case Else : Exit Sub
                End Select
        End Select
        ' The words fill consecutive registers. register advances for "----" too, so skipping a
        ' word keeps the words after it at their positions.
        For wrd As Integer = 1 To words.Length - 1
            If words(wrd) <> "----" Then
                If page = -1 Then
                    dev.Buffer(register) = words(wrd)
                Else
                    dev.PageBuffer(page, register) = words(wrd)
                End If
            End If
            register += 1
        Next
    End Sub

#End Region

End Class
