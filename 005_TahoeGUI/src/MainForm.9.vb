' Handles the device-manager tree and the tool menus of the main window. The tree has four levels
' (board, group, device, page). A mouse-down on a node writes the selected group and device
' indices into GlobalVariables, where the rest of the program reads them. Moving to a device of
' another family first closes every other open form. Selecting a device then calls SetModeMenu,
' which enables the mode menu items by user level, by part number and, for some parts, by live
' register reads. Drag and drop moves a device node to another group or reorders it within its
' group, changing the Board.Group device lists in step with the tree so that a node index stays
' equal to its list position.
#Region " Imports "

Imports System.IO
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Runtime.InteropServices

#End Region

Partial Public Class MainForm
    Inherits Form
    Implements INotifyPropertyChanged

#Region " Variable "

#End Region

#Region " Controls "
#End Region

#Region " TreeView Events "


    ''' <summary>
    ''' Selection is driven from mouse-down. The node under the cursor is kept in nodeClicked, which
    ''' the double-click handler reuses, and the global indices are set before SelectedNode is
    ''' changed further down.
    ''' </summary>
    Private Sub trvDeviceMgr_MouseDown(sender As Object, e As MouseEventArgs) Handles trvDeviceMgr.MouseDown

        Dim OpenForm As Form

        ' GetNodeAt returns Nothing for a click on empty space. In that case no index changes,
        ' nothing is selected and no context menu appears.
        nodeClicked = trvDeviceMgr.GetNodeAt(e.X, e.Y)

        If nodeClicked IsNot Nothing Then

            Select Case nodeClicked.Level
                Case 0  'board

                    GlobalVariables.SelectedGroupIndex = 0
                    GlobalVariables.SelectedDeviceIndex = -1
                Case 1  'group

                    GlobalVariables.SelectedGroupIndex = nodeClicked.Index
                    GlobalVariables.SelectedDeviceIndex = -1
                Case 2  'device

                    ' With no device selected before (-1), there is no old family to compare
                    ' against, so no forms are closed.
                    If GlobalVariables.SelectedDeviceIndex <> -1 Then

                        ' The clicked device is found through its parent node's index (the group)
                        ' and its own index (the device). This lookup depends on tree node indices
                        ' matching the positions in Board.Group and Device.
                        If GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).Family <> GlobalVariables.Board.Group(nodeClicked.Parent.Index).Device(nodeClicked.Index).Family Then
                            ' User is swtiching a different device is selected - Close all the Open Forms except main

                            Dim continuelooping As Boolean
                            ' Disposing a form removes it from Application.OpenForms, which makes
                            ' the running For Each throw. The Catch sets continuelooping to False,
                            ' and the Do then rescans from the start. The loop ends only after a
                            ' full pass that disposes nothing. Example: with two tool windows
                            ' open, pass 1 disposes one and throws, pass 2 disposes the other and
                            ' throws, and pass 3 finds only MainForm and exits.
                            Do

                                continuelooping = True

                                Try
                                    For Each OpenForm In Application.OpenForms
                                        If OpenForm.Name <> "MainForm" Then
                                            OpenForm.Dispose()
                                        End If
                                    Next

                                Catch ex As Exception
                                    continuelooping = False
                                End Try

                            Loop While continuelooping = False
                        End If
                    End If

                    ' The indices are updated only after the family check, because that check must
                    ' read the old selection first.
                    GlobalVariables.SelectedDeviceIndex = nodeClicked.Index
                    GlobalVariables.SelectedGroupIndex = nodeClicked.Parent.Index

                    ' The notification name is the device's family string, so listeners can tell
                    ' which family became selected.
                    Select Case GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).Family
                        Case "Tahoe"
                            NotifyPropertyChanged("Tahoe")
                        Case "Sierra"
                            NotifyPropertyChanged("Sierra")
                        Case "SierraB"
                            NotifyPropertyChanged("SierraB")
                        Case "Sequoia"
                            NotifyPropertyChanged("Sequoia")
                        ' Opus and ManhattanSVID are accepted silently: no notification is raised
                        ' and no message is shown. Any other family still updates the selection
                        ' indices before the message appears.
                        Case "Opus", "ManhattanSVID"
                        Case "Malibu"
                            NotifyPropertyChanged("Malibu")
                        Case "MalibuR1"
                            NotifyPropertyChanged("MalibuR1")
                        Case "MalibuR2"
                            NotifyPropertyChanged("MalibuR2")
                        Case Else
                            MsgBox("Not a supported device")
                    End Select

                    ' SetModeMenu reads the indices just set. It is called for device clicks only,
                    ' so clicking a page node does not refresh the mode menus.
                    SetModeMenu()

                ' A page node's parent is its device and its grandparent is its group. The same
                ' close-forms and notification steps run here, with every index taken one level
                ' higher.
                Case 3   'page

                    If GlobalVariables.SelectedDeviceIndex <> -1 Then

                        If GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).Family <> GlobalVariables.Board.Group(nodeClicked.Parent.Parent.Index).Device(nodeClicked.Parent.Index).Family Then
                            ' User is swtiching a different device is selected - Close all the Open Forms except main

                            Dim continuelooping As Boolean
                            Do

                                continuelooping = True

                                Try
                                    For Each OpenForm In Application.OpenForms
                                        If OpenForm.Name <> "MainForm" Then
                                            OpenForm.Dispose()
                                        End If
                                    Next

                                Catch ex As Exception
                                    continuelooping = False
                                End Try

                            Loop While continuelooping = False
                        End If
                    End If

                    GlobalVariables.SelectedDeviceIndex = nodeClicked.Parent.Index
                    GlobalVariables.SelectedGroupIndex = nodeClicked.Parent.Parent.Index

                    Select Case GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).Family
                        Case "Tahoe"
                            NotifyPropertyChanged("Tahoe")
                        Case "Sierra"
                            NotifyPropertyChanged("Sierra")
                        Case "SierraB"
                            NotifyPropertyChanged("SierraB")
                        Case "Sequoia"
                            NotifyPropertyChanged("Sequoia")
                        Case "Opus", "ManhattanSVID"
                        Case "Malibu"
                            NotifyPropertyChanged("Malibu")
                        Case "MalibuR1"
                            NotifyPropertyChanged("MalibuR1")
                        Case "MalibuR2"
                            NotifyPropertyChanged("MalibuR2")
                        Case Else
                            MsgBox("Not a supported device")
                    End Select

            End Select
        End If

        ' Both buttons select the clicked node. The right button also opens the context menu for
        ' the node's level. Page nodes (level 3) get no menu.
        If e.Button = Windows.Forms.MouseButtons.Left And nodeClicked IsNot Nothing Then
            trvDeviceMgr.SelectedNode = nodeClicked
        End If

        If e.Button = Windows.Forms.MouseButtons.Right And nodeClicked IsNot Nothing Then
            trvDeviceMgr.SelectedNode = nodeClicked
            If trvDeviceMgr.SelectedNode.Level = 0 Then
                cmsBoard.Show(trvDeviceMgr, New Point(e.X, e.Y))
            ElseIf trvDeviceMgr.SelectedNode.Level = 1 Then
                cmsGroup.Show(trvDeviceMgr, New Point(e.X, e.Y))
            ElseIf trvDeviceMgr.SelectedNode.Level = 2 Then
                cmsDevice.Show(trvDeviceMgr, New Point(e.X, e.Y))
            End If

        End If


    End Sub

    ''' <summary>
    ''' SelectedGroupIndex and SelectedDeviceIndex must point at an existing device, because every
    ''' branch indexes Board.Group(...).Device(...) with them. The user-level test comes first; only
    ''' non-elevated levels reach the part-number rules.
    ''' </summary>
    Public Sub SetModeMenu()

        ' Any level other than the two tested values goes through the part-number rules. For the
        ' two tested levels, all four mode items are enabled regardless of part, and the NVM save
        ' and restore items are left as they were.
        If GlobalVariables.Board.UserLevel <> "MOUNTAIN" And GlobalVariables.Board.UserLevel <> "POWERUSER" Then
            ' NVM save and restore are enabled for every family except the single one tested here.
            If GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).Family <> "MalibuR1" Then
                tsmRestoreRegistersFromNVM.Enabled = True
                tsmSaveRegistersToNVM.Enabled = True
            Else
                tsmRestoreRegistersFromNVM.Enabled = False
                tsmSaveRegistersToNVM.Enabled = False
            End If

            ' A part number not listed leaves all four mode items as the previous selection set
            ' them. The TDA cases touch only the Intel items, so the LANLETRA and Nvidia items keep
            ' their earlier state.
            Select Case GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PartNumber

                ' For these part numbers, and for the next two lists, the mode items are fixed by
                ' part number alone and nothing is read from the device.
                Case "XDPE10250", "XDPE10280", "XDPE10250B", "XDPE10280B"
                    tsbIntelSVID.Enabled = True
                    tsmIntelSVID.Enabled = True
                    tsmAMDSVI2.Enabled = False
                    tsmNvidiaPWM.Enabled = False
                Case "XDPE10251", "XDPE10281", "XDPE10251B", "XDPE10281B"
                    tsbIntelSVID.Enabled = False
                    tsmIntelSVID.Enabled = False
                    tsmAMDSVI2.Enabled = True
                    tsmNvidiaPWM.Enabled = True
                Case "XDPE12283A", "XDPE12283B", "XDPE12283C"
                    tsbIntelSVID.Enabled = False
                    tsmIntelSVID.Enabled = False
                    tsmAMDSVI2.Enabled = True
                    tsmNvidiaPWM.Enabled = True
                Case "XDPE12254A", "XDPE12250A", "XDPE12284A", "XDPE12286A"
                    ' Each read here is a register query for the selected device. Intel SVID is
                    ' enabled only when both runtime flags read 0 and the first two characters of
                    ' the 16-character binary string are "00". Otherwise LANLETRA and Nvidia are
                    ' enabled instead.
                    Dim RuntimeSVIModeBit0 As Integer = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraRegisterModule.Sierra.SVI2_ENABLE_CFG)
                    ' This case reads three registers through the SierraRegisterModule addresses.
                    ' The next two cases run the identical test using their own register modules'
                    ' addresses for the same three registers.
                    Dim RuntimeSVIModeBit1 As Integer = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraRegisterModule.Sierra.PWM_VID_EN)
                    Dim BootSVIOptionLp0SpareCfg5 As String = UtilityModule.Int2Bin(UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_SPARE_CFG5), 16)

                    'no ready cuz BOOT at SVI3 mode
                    If RuntimeSVIModeBit0 = 0 And RuntimeSVIModeBit1 = 0 And BootSVIOptionLp0SpareCfg5.Substring(0, 2) = "00" Then
                        tsbIntelSVID.Enabled = True
                        tsmIntelSVID.Enabled = True
                        tsmAMDSVI2.Enabled = False
                        tsmNvidiaPWM.Enabled = False
                    Else
                        tsbIntelSVID.Enabled = False
                        tsmIntelSVID.Enabled = False
                        tsmAMDSVI2.Enabled = True
                        tsmNvidiaPWM.Enabled = True
                    End If
                Case "XDPE12254B", "XDPE12250B", "XDPE12284B", "XDPE12286B", "XDPE12254C", "XDPE12250C", "XDPE12284C", "XDPE12286C"
                    ' This is the same three-register test as the case above, with addresses taken
                    ' from SierraBRegisterModule.
                    Dim RuntimeSVIModeBit0 As Integer = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.SVI2_ENABLE_CFG)
                    Dim RuntimeSVIModeBit1 As Integer = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.PWM_VID_EN)
                    Dim BootSVIOptionLp0SpareCfg5 As String = UtilityModule.Int2Bin(UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_SPARE_CFG5), 16)

                    'no ready cuz BOOT at SVI3 mode
                    If RuntimeSVIModeBit0 = 0 And RuntimeSVIModeBit1 = 0 And BootSVIOptionLp0SpareCfg5.Substring(0, 2) = "00" Then
                        tsbIntelSVID.Enabled = True
                        tsmIntelSVID.Enabled = True
                        tsmAMDSVI2.Enabled = False
                        tsmNvidiaPWM.Enabled = False
                    Else
                        tsbIntelSVID.Enabled = False
                        tsmIntelSVID.Enabled = False
                        tsmAMDSVI2.Enabled = True
                        tsmNvidiaPWM.Enabled = True
                    End If
                Case "XDPE14283A", "XDPE14284A", "XDPE14286A", "XDPE14243A", "XDPE18284A", "XDPE18287A"
                    ' This is the same test again, with addresses taken from
                    ' SequoiaRegisterModule.
                    Dim RuntimeSVIModeBit0 As Integer = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.SVI2_ENABLE_CFG)
                    Dim RuntimeSVIModeBit1 As Integer = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.PWM_VID_EN)
                    Dim BootSVIOptionLp0SpareCfg5 As String = UtilityModule.Int2Bin(UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_SPARE_CFG5), 16)

                    'no ready cuz BOOT at SVI3 mode
                    If RuntimeSVIModeBit0 = 0 And RuntimeSVIModeBit1 = 0 And BootSVIOptionLp0SpareCfg5.Substring(0, 2) = "00" Then
                        tsbIntelSVID.Enabled = True
                        tsmIntelSVID.Enabled = True
                        tsmAMDSVI2.Enabled = False
                        tsmNvidiaPWM.Enabled = False
                    Else
                        tsbIntelSVID.Enabled = False
                        tsmIntelSVID.Enabled = False
                        tsmAMDSVI2.Enabled = True
                        tsmNvidiaPWM.Enabled = True
                    End If

                Case DeviceClassConstants.PN_TDA38640R1, DeviceClassConstants.PN_TDA38641R1
                    tsbIntelSVID.Enabled = True
                    tsmIntelSVID.Enabled = True

                Case DeviceClassConstants.PN_TDA38740R1
                    tsbIntelSVID.Enabled = False
                    tsmIntelSVID.Enabled = False

            End Select
        Else
            ' For the two tested user levels, all four mode items are available whatever the
            ' selected part.
            tsbIntelSVID.Enabled = True
            tsmIntelSVID.Enabled = True
            tsmAMDSVI2.Enabled = True
            tsmNvidiaPWM.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' A left-button drag starts a Move whose data is the TreeNode itself; DragDrop reads it back
    ''' with GetData(GetType(TreeNode)). A right-button drag starts nothing.
    ''' </summary>
    Private Sub trvDeviceMgr_ItemDrag(sender As Object, e As ItemDragEventArgs) Handles trvDeviceMgr.ItemDrag

        If e.Button() = MouseButtons.Left Then
            ' Set the drag node and initiate the DragDrop

            DoDragDrop(e.Item, DragDropEffects.Move)
        ElseIf e.Button() = MouseButtons.Right Then
        End If

    End Sub

    ''' <summary>
    ''' Accepting AllowedEffect means the Move set by ItemDrag reaches DragDrop unchanged.
    ''' </summary>
    Private Sub trvDeviceMgr_DragEnter(sender As Object, e As DragEventArgs) Handles trvDeviceMgr.DragEnter
        ' Detemine whether the dragged data contained in this DragEventArgs
        ' instance can be copied to the TreeView at the mouse location.

        e.Effect = e.AllowedEffect
    End Sub

    ''' <summary>
    ''' This handler acts on nodeClicked, set by the preceding MouseDown, rather than on e.Node.
    ''' Board and page nodes are ignored, a device node opens the editor and a group node starts a
    ''' label edit.
    ''' </summary>
    Private Sub trvDeviceMgr_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles trvDeviceMgr.NodeMouseDoubleClick

        If nodeClicked.Level <> 0 And nodeClicked.Level <> 3 Then

            If nodeClicked.Level = 2 Then
                Dim deviceForm As New DeviceEditor

                ' In 8-bit mode the editor shows twice the stored 7-bit address and steps by 2, so
                ' the value stays even; the maximum 254 is 127 × 2. Example: a stored address of
                ' 64 is shown as 128.
                If GlobalVariables.Use8BitAddress Then
                    deviceForm.nudI2cAddress.Maximum = 254
                    deviceForm.nudI2cAddress.Increment = 2

                    deviceForm.nudPmbusAddress.Maximum = 254
                    deviceForm.nudPmbusAddress.Increment = 2
                Else
                    deviceForm.nudI2cAddress.Maximum = 127
                    deviceForm.nudI2cAddress.Increment = 1

                    deviceForm.nudPmbusAddress.Maximum = 127
                    deviceForm.nudPmbusAddress.Increment = 1
                End If

                If GlobalVariables.Use8BitAddress Then
                    deviceForm.nudI2cAddress.Value = GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).i2cAddress * 2
                    deviceForm.nudPmbusAddress.Value = GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusAddress * 2
                Else
                    deviceForm.nudI2cAddress.Value = GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).i2cAddress
                    deviceForm.nudPmbusAddress.Value = GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusAddress
                End If

                deviceForm.txtDescription.Text = GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).DeviceText

                If deviceForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If GlobalVariables.Use8BitAddress Then
                        ' The value is halved back on OK, so 128 is stored as 64. Only the PMBus
                        ' address of the first loop, LoopNumber(0), is edited.
                        GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).i2cAddress = (deviceForm.nudI2cAddress.Value / 2)
                        GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusAddress = (deviceForm.nudPmbusAddress.Value / 2)
                    Else
                        GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).i2cAddress = deviceForm.nudI2cAddress.Value
                        GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusAddress = deviceForm.nudPmbusAddress.Value
                    End If

                    ' The description, like the two addresses, is copied back only on OK.
                    GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).DeviceText = deviceForm.txtDescription.Text
                End If

                ' The editor is disposed whether or not the user pressed OK.
                deviceForm.Dispose()
                deviceForm = Nothing

            Else
                ' The Parent check limits label editing to non-root nodes. At this point that
                ' means group nodes, because levels 0, 2 and 3 are handled before this branch.
                If nodeClicked IsNot Nothing And nodeClicked.Parent IsNot Nothing Then
                    trvDeviceMgr.SelectedNode = nodeClicked
                    trvDeviceMgr.LabelEdit = True

                    If Not nodeClicked.IsEditing Then
                        nodeClicked.BeginEdit()
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Cancelling the collapse of the root node keeps the board's groups visible at all times.
    ''' </summary>
    Private Sub trvDeviceMgr_BeforeCollpase(sender As Object, e As TreeViewCancelEventArgs) Handles trvDeviceMgr.BeforeCollapse
        If e.Node.Level = 0 Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' e.X and e.Y are screen coordinates, hence PointToClient. Selecting the node under the
    ''' pointer shows the user the current drop target while dragging.
    ''' </summary>
    Private Sub trvDeviceMgr_DragOver(sender As Object, e As DragEventArgs) Handles trvDeviceMgr.DragOver
        ' Retrieve the client coordinates of the mouse position.
        Dim targetPoint As Point = trvDeviceMgr.PointToClient(New Point(e.X, e.Y))

        ' Select the node at the mouse position.
        Dim targetNode As TreeNode = trvDeviceMgr.GetNodeAt(targetPoint)
        If targetNode IsNot Nothing Then trvDeviceMgr.SelectedNode = targetNode
    End Sub

    Private Sub trvDeviceMgr_DragDrop(sender As Object, e As DragEventArgs) Handles trvDeviceMgr.DragDrop
        ' Retrieve the client coordinates of the drop location.
        Dim targetPoint As Point = trvDeviceMgr.PointToClient(New Point(e.X, e.Y))

        ' Retrieve the node at the drop location.
        Dim targetNode As TreeNode = trvDeviceMgr.GetNodeAt(targetPoint)

        ' Retrieve the node that was dragged.
        Dim draggedNode As TreeNode = CType(e.Data.GetData(GetType(TreeNode)), TreeNode)

        ' Confirm that the node at the drop location is not 
        ' the dragged node or a descendant of the dragged node.
        If targetNode Is Nothing Or draggedNode Is Nothing Then Return
        ' Only device nodes (level 2) can be moved, and drops on the board root are rejected. A
        ' drop on a page node matches no case below, so nothing moves, but the selection lines at
        ' the end still run.
        If targetNode.Level = 0 Or draggedNode.Level <> 2 Then Return

        Select Case targetNode.Level
            Case 1
                If draggedNode.Equals(targetNode) OrElse ContainsNode(draggedNode, targetNode) Then Return

                ' If it is a move operation, remove the node from its current 
                ' location and add it to the node at the drop location.
                If e.Effect = DragDropEffects.Move Then
                    Dim nSourceIndex As Integer
                    Dim tmpDeviceClass As DeviceClass

                    ' nSourceIndex holds the target group's index here, and it is read before
                    ' anything is removed.
                    nSourceIndex = targetNode.Index
                    tmpDeviceClass = GlobalVariables.Board.Group(draggedNode.Parent.Index).Device(draggedNode.Index)
                    ' The device is taken out of its source group's list, and that group's
                    ' NumberOfDevices is lowered, before the tree node is moved. Both the node and
                    ' the device are then appended at the end of the target, so the node index
                    ' still equals the list position. Example: dropping a device onto a group that
                    ' holds 3 devices puts it at index 3 in both the tree and Group(n).Device, and
                    ' that group's count goes from 3 to 4.
                    GlobalVariables.Board.Group(draggedNode.Parent.Index).Device.RemoveAt(draggedNode.Index)
                    GlobalVariables.Board.Group(draggedNode.Parent.Index).NumberOfDevices -= 1
                    draggedNode.Remove()
                    targetNode.Nodes.Add(draggedNode)

                    GlobalVariables.Board.Group(nSourceIndex).Device.Add(tmpDeviceClass)
                    GlobalVariables.Board.Group(nSourceIndex).NumberOfDevices += 1
                ElseIf e.Effect = DragDropEffects.Copy Then
                    targetNode.Nodes.Add(CType(draggedNode.Clone(), TreeNode))
                End If

                ' Expands the node at the drop location to show the dragged node.
                targetNode.Expand()
            ' Dropping onto a device in the same group reorders the group. Dropping onto a device
            ' in another group changes nothing.
            Case 2
                ' Reorder the dragged node within its own group.
                If targetNode.Parent.Index = draggedNode.Parent.Index Then
                    Dim draggedNode2 As TreeNode
                    Dim nSourceIndex As Integer
                    Dim nSourceIndexParent As Integer
                    Dim tmpDeviceClass As DeviceClass

                    draggedNode2 = draggedNode
                    ' The target index is read before the removal. Example: in a group of 5,
                    ' dragging index 1 onto index 3 shifts the former target to index 2, so
                    ' inserting at 3 places the dragged device just after it. Dragging index 3
                    ' onto index 1 places it at 1, ahead of the former target. NumberOfDevices is
                    ' left unchanged because the count stays the same.
                    nSourceIndex = targetNode.Index
                    nSourceIndexParent = targetNode.Parent.Index
                    tmpDeviceClass = GlobalVariables.Board.Group(draggedNode.Parent.Index).Device(draggedNode.Index)
                    GlobalVariables.Board.Group(draggedNode.Parent.Index).Device.RemoveAt(draggedNode.Index)
                    draggedNode.Remove()

                    GlobalVariables.Board.Group(nSourceIndexParent).Device.Insert(nSourceIndex, tmpDeviceClass)
                    trvDeviceMgr.Nodes(0).Nodes(nSourceIndexParent).Nodes.Insert(nSourceIndex, draggedNode2)
                End If

        End Select

        ' The dragged device stays selected, where it now stands.
        trvDeviceMgr.SelectedNode = draggedNode
        ' The global indices follow the dragged node to its new position. When nothing moved, they
        ' point at its unchanged position.
        GlobalVariables.SelectedGroupIndex = draggedNode.Parent.Index
        GlobalVariables.SelectedDeviceIndex = draggedNode.Index
    End Sub

    ' Determine whether one node is a parent 
    ' or ancestor of a second node.
    Private Function ContainsNode(ByVal node1 As TreeNode, ByVal node2 As TreeNode) As Boolean
        ' Check the parent node of the second node.
        If node2.Parent Is Nothing Then
            Return False
        End If
        ' The method walks up from node2 by one parent per call. Example: with node1 a group and
        ' node2 a page under one of its devices, the first call compares the device, the recursive
        ' call compares the group and returns True. Reaching the root without a match returns
        ' False.
        If node2.Parent.Equals(node1) Then
            Return True
        End If

        ' If the parent node is not null or equal to the first node, 
        ' call the ContainsNode method recursively using the parent of 
        ' the second node.
        Return ContainsNode(node1, node2.Parent)
    End Function
#End Region

#Region " Toolstrip Events "

    ''' <summary>
    ''' A "*" in the window title marks unsaved changes. Cancel leaves before anything is cleared,
    ''' Yes runs the save menu item's Click handler first, and No discards the changes.
    ''' </summary>
    Private Sub tsbNewDesign_Click(sender As Object, e As EventArgs)
        Dim DialogResult As DialogResult

        If Me.Text.Contains("*") Then
            ' new file was created prior to asking for new file.  Prompt user to save file
            DialogResult = MessageBox.Show("Do you want to save the current board design first?", "", MessageBoxButtons.YesNoCancel)
            If DialogResult = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            ElseIf DialogResult = Windows.Forms.DialogResult.Yes Then
                tsmSaveSystemFile.PerformClick()
            End If
            Me.Text = Me.Text.Replace("*", "")
        End If

        'New File/Design was created.  Set the Register Modification parameter to false.
        GlobalVariables.RegisterModified = False

        'Since a new device need to be created, Stop the Monitoring of Registers
        UsbCommandModule.StopUsbTimer()

        GlobalVariables.TotalDevices = 0
        DeviceChange = False

        GlobalVariables.Device.Clear()
        GlobalVariables.DeviceStatus.Clear()
        GlobalVariables.Board.Group.Clear()

        ' The device index is reset to 0 here, not to the -1 that MouseDown uses for "no device".
        GlobalVariables.SelectedDeviceIndex = 0
        GlobalVariables.SelectedLoopIndex = 0

        GlobalVariables.ActivePanel = ""

        ' InitializeDevMgr rebuilds the tree from the emptied board. The node keyed "Board" is
        ' then selected and fully expanded, with TreeViewExpand set before ExpandAll.
        InitializeDevMgr()

        If BetaVersion Then
            ' Rewriting the title also drops any "*", and the build number comes from the
            ' application's assembly version.
            Me.Text = "#### Beta Still in Development #### PowerClient GUI Build " & My.Application.Info.Version.Build
        Else
            Me.Text = "PowerClient GUI Build " & My.Application.Info.Version.Build
        End If

        trvDeviceMgr.SelectedNode = trvDeviceMgr.Nodes("Board")
        TreeViewExpand = True
        trvDeviceMgr.SelectedNode.ExpandAll()

        ' The board status panel is emptied, shown and recorded as CurrentPanel.
        pnlBoardStatus.Controls.Clear()
        pnlBoardStatus.Show()
        CurrentPanel = pnlBoardStatus

        ' A floating status window, if one exists, is closed and disposed.
        If FloatingStatus IsNot Nothing Then
            FloatingStatus.Close()
            FloatingStatus.Dispose()
        End If

        UsbCommandModule.StartUsbTimer()
    End Sub

    Private Sub tsmScanAddress_Click(sender As Object, e As EventArgs) Handles tsmScanAddress.Click
        ' Only one bus-scan window exists at a time. A new one is created only when none exists
        ' yet or the last one was closed (disposed); otherwise the existing one is focused.
        If frmI2CBus Is Nothing OrElse frmI2CBus.IsDisposed Then
            frmI2CBus = New i2cBusForm
            frmI2CBus.Show()
            frmI2CBus.Focus()
        Else
            frmI2CBus.Focus()
        End If
    End Sub

    Private Sub tsmUse8BitAddress_Click(sender As Object, e As EventArgs) Handles tsmUse8BitAddress.Click
        If Me.tsmUse8BitAddress.Checked Then
            Me.tss8BitAddress.Text = "8-Bit"
            GlobalVariables.Use8BitAddress = True
        Else
            Me.tss8BitAddress.Text = "7-Bit"
            GlobalVariables.Use8BitAddress = False
        End If
    End Sub

    Private Sub tsmForceI2cPMBusOk_Click(sender As Object, e As EventArgs) Handles tsmForceI2cPMBusOk.Click
        ' The global flag in UsbCommandModule mirrors the menu item's Checked state.
        If tsmForceI2cPMBusOk.Checked Then
            UsbCommandModule.ForceI2cPMBusOk = True
        Else
            UsbCommandModule.ForceI2cPMBusOk = False
        End If
    End Sub

    Private Sub tsmI2cDebugger_Click(sender As Object, e As EventArgs) Handles tsmI2cDebugger.Click
        ' The debugger works on the bus, not on one device. Each family keeps its own window; with no
        ' device selected, or for another family, the Tahoe one is used.
        Dim family As String = ""
        If SelectedDeviceIndex <> -1 Then
            family = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
        End If
        Select Case family
            Case "Sierra"
                ShowToolForm(frmSierraI2CBusDebugger)
            Case "SierraB"
                ShowToolForm(frmSierraBI2CBusDebugger)
            Case "Sequoia"
                ShowToolForm(frmSequoiaI2CBusDebugger)
            Case Else
                ShowToolForm(frmTahoeI2CBusDebugger)
        End Select
    End Sub

    ''' <summary>
    ''' Shows a modeless tool window, creating it again once the user has closed (disposed) it.
    ''' </summary>
    Private Sub ShowToolForm(Of T As {Form, New})(ByRef frm As T)
        ' frm is passed ByRef, so the caller's field receives any new instance and later calls
        ' find it. Example: after the user closes the calculator window, IsDisposed is True and a
        ' fresh one is created and shown. A window that is still visible is brought to the front
        ' instead of shown again.
        If frm Is Nothing OrElse frm.IsDisposed Then
            frm = New T
        End If
        If frm.Visible = True Then
            frm.BringToFront()
        Else : frm.Show()
        End If
    End Sub

    Private Sub tsbLinearFormat_Click(sender As Object, e As EventArgs) Handles tsbLinearFormat.Click
        ShowToolForm(frmLinearFormatCalculator)
    End Sub

    Private Sub tsmSvi2Emulator_Click(sender As Object, e As EventArgs) Handles tsmSvi2Emulator.Click
        ShowToolForm(frmLanletraSvi2)
    End Sub

    Private Sub tsmSvi3Emulator_Click(sender As Object, e As EventArgs) Handles tsmSvi3Emulator.Click
        ShowToolForm(frmLanletraSvi3)
    End Sub

    Private Sub tsmSvidEmulator_Click(sender As Object, e As EventArgs) Handles tsmSvidEmulator.Click
        ShowToolForm(frmIntelSVIDEmulator)
    End Sub

    Private Sub tsmPwmEmulator_Click(sender As Object, e As EventArgs) Handles tsmPwmEmulator.Click
        ShowToolForm(frmnPwmEmulator)
    End Sub

    Private Sub tsmHighSpeedI2cMaster_Click(sender As Object, e As EventArgs) Handles tsmHighSpeedI2cMaster.Click
        ShowToolForm(frmHighSpeedI2CMaster)
    End Sub

    Private Sub tsmFirmwareUpdate_Click(sender As Object, e As EventArgs) Handles tsmFirmwareUpdate.Click
        ' The same hex file Timer1_Tick offers for an old dongle: <StartupPath>\<DonglePN>_GardeTo.hex.
        Dim DownloadAlert As New TahoeGUI.DownloadForm
        ' The hex file path is handed to the download form before its existence is checked, but
        ' the form is shown modally only when the file exists.
        DongleHexFile = Windows.Forms.Application.StartupPath & "\" & DonglePN & "_GardeTo.hex"
        DownloadAlert.SetHexFile = DongleHexFile
        If File.Exists(DongleHexFile) Then
            DownloadAlert.ShowDialog()
        Else
            MsgBox(DonglePN & "_GardeTo.hex is missing", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub tsmCustomerLogin_Click(sender As Object, e As EventArgs) Handles tsmCustomerLogin.Click
        ' The customer menus shown are those LoadOptions shows for the same Board.Customer.
        Using login As New CustomerLogin
            ' Using disposes the login dialog in every case. Menus are revealed only on OK,
            ' Board.Customer is read after the dialog returns, and a customer value not listed
            ' reveals nothing.
            If login.ShowDialog() = DialogResult.OK Then
                Select Case Board.Customer
                    Case "BRIVERIA"
                        tsmBriveria.Visible = True
                        tsmBriveriaRegisterTable.Visible = True
                    Case "NORRANO"
                        tsmNorrano.Visible = True
                    Case "Sony"
                        tsmSonyRegisterTable.Visible = True
                    Case "Torritix"
                        tsmTorritix.Visible = True
                End Select
            End If
        End Using
    End Sub

    Private Sub tsmPelrebexUserLogin_Click(sender As Object, e As EventArgs) Handles tsmPelrebexUserLogin.Click
        ' MOUNTAIN and POWERUSER reveal what LoadOptions reveals for them.
        Using login As New PelrebexUserLogin
            ' Board.UserLevel is read after the dialog returns, so only OK combined with one of
            ' the two tested levels reveals these items. This handler never hides any of them.
            If login.ShowDialog() = DialogResult.OK AndAlso (Board.UserLevel = "MOUNTAIN" Or Board.UserLevel = "POWERUSER") Then
                tsmBriveria.Visible = True
                tsmBriveriaRegisterTable.Visible = True
                tsmNorrano.Visible = True
                tsmSonyRegisterTable.Visible = True
                tsmTorritix.Visible = True
                tsmSvi2Emulator.Visible = True
                tsmSvi3Emulator.Visible = True
                tsmSvidEmulator.Visible = True
                tsmPwmEmulator.Visible = True
                mnuEngineering.Visible = True
                mnuEngineering.Enabled = True
                tsbRegisterTable.Visible = True
                tsmOpus.Visible = True
                tsmManhattanSVID.Visible = True
                tsmSequoia.Visible = True
            End If
        End Using
    End Sub

#End Region

End Class
