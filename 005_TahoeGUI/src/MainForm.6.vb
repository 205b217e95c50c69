Imports System.IO
Imports System.ComponentModel

Partial Public Class MainForm
    Inherits Form
    Implements INotifyPropertyChanged

#Region "Form Objects Declaration"
#End Region


#Region "Form Variables Declaration"
    'will be used to check if a board design was changed or not

#Region "Device Manager Sub Menu Items"
    'Device Manager Sub Menu Items
#End Region

#End Region

#Region "Subroutine Definitions"

    Private Sub tsmDeleteDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmDeleteDevice.Click
        ' Only a level-2 node (a device under a group) can be deleted here.
        If trvDeviceMgr.SelectedNode Is Nothing OrElse trvDeviceMgr.SelectedNode.Level <> 2 Then
            MsgBox("Please select a device  first", MsgBoxStyle.Information)
            Exit Sub
        End If

        'Before deleting, disable USB timer
        UsbCommandModule.StopUsbTimer()

        'change in tree
        DeviceChange = True
        'remove device in system configuration
        Board.Group(trvDeviceMgr.SelectedNode.Parent.Index).Device.RemoveAt(trvDeviceMgr.SelectedNode.Index)
        ' This line reads SelectedNode.Parent.Index again, so it has to run before the node is
        ' removed from the tree on the next lines. After Remove the node has no parent, and this
        ' lookup would fail.
        Board.Group(trvDeviceMgr.SelectedNode.Parent.Index).NumberOfDevices = Board.Group(trvDeviceMgr.SelectedNode.Parent.Index).NumberOfDevices - 1
        'remove device in treeview
        TotalDevices -= 1
        trvDeviceMgr.SelectedNode.Remove()
        'no devices left, re-enable the device menu items
        If TotalDevices = 0 Then
            tsmXDPE10250.Enabled = True
            tsmXDPE10280.Enabled = True
            tsmXDPE10251.Enabled = True
            tsmXDPE10281.Enabled = True
        End If

        ' The selection goes back to the root node. SelectedDeviceIndex = -1 means no device is
        ' selected.
        trvDeviceMgr.SelectedNode = trvDeviceMgr.Nodes(0)
        SelectedGroupIndex = 0
        SelectedDeviceIndex = -1

        'Re-enable USB timer
        UsbCommandModule.StartUsbTimer()

    End Sub

    Private Sub tsmMoveDeviceUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If trvDeviceMgr.SelectedNode Is Nothing Then
            MsgBox("Please select a device first.", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        'I will add room in tahoemain form as well for the "messages" box. I will use 
        'this box to tell the user something in the process is running, please wait... 
        'When this function is used this box is inactive.
        If tssMessage.BackColor = Color.Orange Then Exit Sub
        tssMessage.BackColor = Color.Orange

        Dim i_selected, i, m As Integer
        i_selected = trvDeviceMgr.SelectedNode.Index

        'Only move up a device, not loop, and I don't want to move the first device on top of the group

        If (trvDeviceMgr.SelectedNode.Level = 1 And i_selected > 0) Then

            'Before moving, disable USB timer
            UsbCommandModule.StopUsbTimer()
            FloatingStatus.DisableTimer()

            Dim Node As TreeNode = trvDeviceMgr.SelectedNode
            Dim selectedDevice As DeviceClass = Device(Node.Index)
            ' Node.Index is still the old position here, because the tree node is only removed
            ' further down. For example, a device at index 3 is taken out at 3 and put back at 2.
            ' Moving the tree node first would shift every index used in these lines.
            Device.RemoveAt(Node.Index)
            Device.Insert(Node.Index - 1, selectedDevice)

            Dim DeviceStatusLocalVariable As DeviceStatusUC = DeviceStatus(Node.Index)
            DeviceStatus.RemoveAt(Node.Index)
            DeviceStatus.Insert(Node.Index - 1, DeviceStatusLocalVariable)

            trvDeviceMgr.SelectedNode.Remove()
            trvDeviceMgr.Nodes("Board").Nodes.Insert(i_selected - 1, Node)

            'keep device selected
            trvDeviceMgr.SelectedNode = trvDeviceMgr.Nodes(0).Nodes(i_selected - 1)

            'delete floating status
            Do While pnlBoardStatus.Controls.Count > 0
                pnlBoardStatus.Controls(0).Dispose()
            Loop
            pnlBoardStatus.Controls.Clear()

            ' Every status control is built again from Device after the panel is cleared, so the
            ' swapped DeviceStatus entries above are replaced as well.
            For i = 0 To TotalDevices - 1

                'create object
                DeviceStatus(i) = New DeviceStatusUC(i)

                'define the location
                DeviceStatus(i).Location = New Point(5 + (CInt(5 + 140) * i) * Xscale, 5 * Yscale)

                'start name in "Device #"
                DeviceStatus(i).lblTitle.Text = Device(i).DeviceText

                ' A device with zero loops gets no loop titles.
                For m = 0 To Device(i).NumberOfLoops - 1

                    'start name on each loop as "Loop #"
                    DeviceStatus(i).LoopStatus(m).Title = Device(i).LoopNumber(m).LoopText

                Next
                'connect the device to the panel
                Me.pnlBoardStatus.Controls.Add(DeviceStatus(i))

            Next

            'Re-show the floating status if it was up before doing all this
            If ShowFloatingStatus Then
                FloatingStatus.Show()
                FloatingStatus.EnableTimer()
            Else
                FloatingStatus.Hide()
            End If

            'Re-enable USB timer
            UsbCommandModule.StartUsbTimer()

            'change in tree
            DeviceChange = True
            'Finally, make sure we have a "*" in our title bar to indicate the change
            If Not Me.Text.Contains("*") Then Me.Text &= "*"

        End If

        tssMessage.BackColor = Color.White

    End Sub

    Private Sub tsmMoveDeviceDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If trvDeviceMgr.SelectedNode Is Nothing Then
            MsgBox("Please select a device first.", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        'I will add room in tahoemain form as well for the "messages" box. I will use 
        'this box to tell the user something in the process is running, please wait... 
        'When this function is used this box is inactive.
        If tssMessage.BackColor = Color.Orange Then Exit Sub
        tssMessage.BackColor = Color.Orange

        Dim i_selected, i, m As Integer
        i_selected = trvDeviceMgr.SelectedNode.Index

        'Only move down a device, not loop, and I don't want to move the last device (last children of treenode) down
        If (trvDeviceMgr.SelectedNode.Level = 1 And i_selected < trvDeviceMgr.Nodes(0).Nodes.Count - 1) Then

            'Before moving, disable USB timer
            UsbCommandModule.StopUsbTimer()
            FloatingStatus.DisableTimer()

            Dim Node As TreeNode = trvDeviceMgr.SelectedNode
            Dim selectedDevice As DeviceClass = Device(Node.Index)
            ' Node.Index is still the old position here, because the tree node is only removed
            ' further down. For example, a device at index 1 is taken out at 1 and put back at 2.
            Device.RemoveAt(Node.Index)
            Device.Insert(Node.Index + 1, selectedDevice)

            Dim DeviceStatusLocalVariable As DeviceStatusUC = DeviceStatus(Node.Index)
            DeviceStatus.RemoveAt(Node.Index)
            DeviceStatus.Insert(Node.Index + 1, DeviceStatusLocalVariable)

            trvDeviceMgr.SelectedNode.Remove()
            trvDeviceMgr.Nodes("Board").Nodes.Insert(i_selected + 1, Node)

            'keep device selected
            trvDeviceMgr.SelectedNode = trvDeviceMgr.Nodes(0).Nodes(i_selected + 1)

            'delete floating status
            Do While pnlBoardStatus.Controls.Count > 0
                pnlBoardStatus.Controls(0).Dispose()
            Loop
            pnlBoardStatus.Controls.Clear()

            For i = 0 To TotalDevices - 1

                'create object
                DeviceStatus(i) = New DeviceStatusUC(i)

                'define the location
                DeviceStatus(i).Location = New Point(5 + (CInt(5 + 140) * i) * Xscale, 5 * Yscale)

                'start name in "Device #"
                DeviceStatus(i).lblTitle.Text = Device(i).DeviceText

                For m = 0 To Device(i).NumberOfLoops - 1

                    'start name on each loop as "Loop #"
                    DeviceStatus(i).LoopStatus(m).Title = Device(i).LoopNumber(m).LoopText

                Next
                'connect the device to the panel
                Me.pnlBoardStatus.Controls.Add(DeviceStatus(i))

            Next

            'Re-show the floating status if it was up before doing all this
            If ShowFloatingStatus Then
                FloatingStatus.Show()
                FloatingStatus.EnableTimer()
            Else
                FloatingStatus.Hide()
            End If

            'Re-enable USB timer
            UsbCommandModule.StartUsbTimer()

            'change in tree
            DeviceChange = True
            'Finally, make sure we have a "*" in our title bar to indicate the change
            If Not Me.Text.Contains("*") Then Me.Text &= "*"

        End If

        tssMessage.BackColor = Color.White

    End Sub


    Private Sub m_MruList_OpenFile(ByVal file_name As String) Handles m_MruList.OpenFile

        ' A recent entry whose file is gone only shows a message. The current design and the open
        ' windows stay as they are.
        If File.Exists(file_name) Then
            ' A "*" in the title marks an unsaved change. Cancel keeps the current design, Yes
            ' saves it through the Save menu item, and No drops the change. In both of the last
            ' two cases the "*" is removed.
            If Me.Text.Contains("*") Then
                Dim res As DialogResult
                res = MessageBox.Show("Do you want to save the current board design first?", "", MessageBoxButtons.YesNoCancel)

                'If they want to save, then use the same code as in "Save Click"
                If res = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                ElseIf res = Windows.Forms.DialogResult.Yes Then
                    tsmSaveSystemFile.PerformClick()
                End If

                'Remove the asterix since we do not need it anymore in the title bar
                Me.Text = Me.Text.Replace("*", "")
            End If
            'close all the register table windows
            Dim bActionResult As Boolean
            ' Disposing a form removes it from Application.OpenForms while For Each is still
            ' walking that collection, and the enumerator then throws. The exception is caught and
            ' the pass starts over, until one pass finishes without throwing and only MainForm is
            ' left.
            Do
                bActionResult = True  'if it stays true, it means the action does not generate any exception
                Try
                    For Each opf As Form In Application.OpenForms    'iterate thru the form collection
                        If opf.Name <> "MainForm" Then opf.Dispose()
                    Next
                Catch ex As Exception
                    bActionResult = False
                End Try
            Loop While bActionResult = False
            recentlyLoadedRegMap = file_name
            ' Both timers are stopped while the new file is loaded and restarted once the menus
            ' have been set.
            UsbCommandModule.StopUsbTimer()

            Timer1.Stop()

            LoadSystemFile(file_name, False)
            'enable/disable briveria and torritix menu options
            Select Case Board.Group(0).Device(0).Family
                Case "Tahoe"
                    ' With And rather than AndAlso, the register is read even when the customer
                    ' does not match. Both the register flag and the customer name are needed to
                    ' show the menus.
                    If (GetRegisterValue(0, 0, TahoeRegisterModule.Tahoe.BRIVERIA_MODE) = 1) And (Board.Customer = "BRIVERIA") Then
                        tsmBriveria.Visible = True
                        'activate also briveria register table
                        tsmBriveriaRegisterTable.Visible = True
                    Else
                        tsmBriveria.Visible = False
                        tsmBriveriaRegisterTable.Visible = False
                    End If

                Case "Sierra"
                    If (GetRegisterValue(0, 0, SierraRegisterModule.Sierra.BRIVERIA_MODE) = 1) And (Board.Customer = "BRIVERIA") Then
                        tsmBriveria.Visible = True
                        'activate also briveria register table
                        tsmBriveriaRegisterTable.Visible = True
                    Else
                        tsmBriveria.Visible = False
                        tsmBriveriaRegisterTable.Visible = False
                    End If
                    If (GetRegisterValue(0, 0, SierraRegisterModule.Sierra.PMB_TORRITIX_EN) = 1) And (Board.Customer = "Torritix") Then
                        tsmTorritix.Visible = True
                    Else
                        tsmTorritix.Visible = False
                    End If
                ' SierraB and Sequoia boards share the SierraB register map.
                Case "SierraB", "Sequoia"
                    If (GetRegisterValue(0, 0, SierraBRegisterModule.SierraB.BRIVERIA_MODE) = 1) And (Board.Customer = "BRIVERIA") Then
                        tsmBriveria.Visible = True
                        'activate also briveria register table
                        tsmBriveriaRegisterTable.Visible = True
                    Else
                        tsmBriveria.Visible = False
                        tsmBriveriaRegisterTable.Visible = False
                    End If
                    If (GetRegisterValue(0, 0, SierraBRegisterModule.SierraB.PMB_TORRITIX_EN) = 1) And (Board.Customer = "Torritix") Then
                        tsmTorritix.Visible = True
                    Else
                        tsmTorritix.Visible = False
                    End If
            End Select
            UsbCommandModule.StartUsbTimer()
            Timer1.Start()
        Else
            MsgBox("Cannot find " & file_name, MsgBoxStyle.Critical)
            Exit Sub
        End If
    End Sub

    Private Sub tsmLoadSystemFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmLoadSystemFile.Click, mniLoadSystemFile.Click

        Try


            Dim bActionResult As Boolean

            ' A "*" in the title marks an unsaved change. Cancel keeps the current design, Yes
            ' saves it through the Save menu item, and No drops the change. In both of the last
            ' two cases the "*" is removed.
            If Me.Text.Contains("*") Then
                Dim res As DialogResult
                res = MessageBox.Show("Do you want to save the current board design first?", "", MessageBoxButtons.YesNoCancel)

                'If they want to save, then use the same code as in "Save Click"
                If res = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                ElseIf res = Windows.Forms.DialogResult.Yes Then
                    tsmSaveSystemFile.PerformClick()
                End If

                'Remove the asterix since we do not need it anymore in the title bar
                Me.Text = Me.Text.Replace("*", "")
            End If

            Dim OpenFileDialog1 As New OpenFileDialog

            'close all the register table windows
            Do
                ' Disposing a form removes it from Application.OpenForms while For Each is still
                ' walking that collection, and the enumerator then throws. The exception is caught
                ' and the pass starts over, until one pass finishes without throwing and only
                ' MainForm is left.
                bActionResult = True  'if it stays true, it means the action does not generate any exception
                Try
                    For Each opf As Form In Application.OpenForms    'iterate thru the form collection
                        If opf.Name <> "MainForm" Then opf.Dispose()
                    Next
                Catch ex As Exception
                    bActionResult = False
                End Try
            Loop While bActionResult = False

            With OpenFileDialog1
                .DefaultExt = "xsf"
                .Filter = "XDP System File (*.xsf)|*.xsf|All files (*.*)|*.*"
                .FilterIndex = 1
                .Title = "Open File"
                ' A name that does not exist is accepted here, and a FileNotFoundException raised
                ' while loading is reported by the first Catch.
                .CheckFileExists = False
                If recentlyLoadedRegMap <> "" Then
                    ' For example, C:\cfg\board.xsf gives the folder C:\cfg and the name board.xsf.
                    .InitialDirectory = Path.GetDirectoryName(recentlyLoadedRegMap)
                    .FileName = Path.GetFileName(recentlyLoadedRegMap)
                End If
            End With


            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

                recentlyLoadedRegMap = OpenFileDialog1.FileName
                ' Both timers are stopped while the new file is loaded and restarted once the
                ' menus have been set.
                UsbCommandModule.StopUsbTimer()

                Timer1.Stop()

                LoadSystemFile(OpenFileDialog1.FileName, False)

                'enable/disable briveria and torritix menu options
                Select Case Board.Group(0).Device(0).Family
                    Case "Tahoe"
                        If (GetRegisterValue(0, 0, TahoeRegisterModule.Tahoe.BRIVERIA_MODE) = 1) And (Board.Customer = "BRIVERIA") Then
                            tsmBriveria.Visible = True
                            'activate also briveria register table
                            tsmBriveriaRegisterTable.Visible = True
                        Else
                            tsmBriveria.Visible = False
                            tsmBriveriaRegisterTable.Visible = False
                        End If

                    Case "Sierra"
                        If (GetRegisterValue(0, 0, SierraRegisterModule.Sierra.BRIVERIA_MODE) = 1) And (Board.Customer = "BRIVERIA") Then
                            tsmBriveria.Visible = True
                            'activate also briveria register table
                            tsmBriveriaRegisterTable.Visible = True
                        Else
                            tsmBriveria.Visible = False
                            tsmBriveriaRegisterTable.Visible = False
                        End If
                        If (GetRegisterValue(0, 0, SierraRegisterModule.Sierra.PMB_TORRITIX_EN) = 1) And (Board.Customer = "Torritix") Then
                            tsmTorritix.Visible = True
                        Else
                            tsmTorritix.Visible = False
                        End If
                    ' SierraB and Sequoia boards share the SierraB register map.
                    Case "SierraB", "Sequoia"
                        If (GetRegisterValue(0, 0, SierraBRegisterModule.SierraB.BRIVERIA_MODE) = 1) And (Board.Customer = "BRIVERIA") Then
                            tsmBriveria.Visible = True
                            'activate also briveria register table
                            tsmBriveriaRegisterTable.Visible = True
                        Else
                            tsmBriveria.Visible = False
                            tsmBriveriaRegisterTable.Visible = False
                        End If
                        If (GetRegisterValue(0, 0, SierraBRegisterModule.SierraB.PMB_TORRITIX_EN) = 1) And (Board.Customer = "Torritix") Then
                            tsmTorritix.Visible = True
                        Else
                            tsmTorritix.Visible = False
                        End If
                End Select
                ' The file is added to the recent list only after the load and the menu update
                ' finished without an exception.
                m_MruList.Add(OpenFileDialog1.FileName)
                OpenFileDialog1.Dispose()
                OpenFileDialog1 = Nothing
                UsbCommandModule.StartUsbTimer()
                Timer1.Start()
            End If
        Catch ex As System.IO.FileNotFoundException
            MessageBox.Show("The specified file is not present and could not be loaded")
            UsbCommandModule.StartUsbTimer()
            Timer1.Start()

        Catch ex As Exception
            MessageBox.Show("The file could not be loaded: " & ex.Message)
            UsbCommandModule.StartUsbTimer()
            Timer1.Start()
        End Try
    End Sub


#End Region

End Class
