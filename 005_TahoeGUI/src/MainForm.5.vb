' Keeps the device-manager tree and the board's group and device lists in step, so that tree node
' Nodes(0).Nodes(i).Nodes(j) stands for Board.Group(i).Device(j). InitializeDevMgr builds the root
' node and icon list and empties the board. AddGroup appends a group node and a GroupClass
' together. The device menu handler adds a device through AddDevice and then fills it from a named
' text resource with LoadDefaultFile. The USB timer and Timer1 are stopped while these lists
' change and are started again afterwards. Option Strict Off lets LoadDefaultFile call split on
' the untyped resource object.
Option Strict Off
Option Explicit On
Imports System.ComponentModel
Imports System.Threading
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form
    Implements INotifyPropertyChanged

#Region "Device Manager Treeview functions  "
    ''' <summary>
    ''' Sets every group and device node back to image 0, the grey no-I2C icon. It walks Board.Group
    ''' counts rather than node counts, so it relies on the tree holding a node for each group and
    ''' device.
    ''' </summary>
    Private Sub ClearTreeView()
        For i As Integer = 0 To Board.Group.Count - 1
            trvDeviceMgr.Nodes(0).Nodes(i).ImageIndex = 0
            trvDeviceMgr.Nodes(0).Nodes(i).SelectedImageIndex = 0
            For j As Integer = 0 To Board.Group(i).Device.Count - 1
                trvDeviceMgr.Nodes(0).Nodes(i).Nodes(j).ImageIndex = 0
                trvDeviceMgr.Nodes(0).Nodes(i).Nodes(j).SelectedImageIndex = 0
            Next
        Next

    End Sub
    ''' <summary>
    ''' Starts the tree over with one root node, "Board", and resets the counters and selection so
    ''' that the tree and the board are both empty below that root.
    ''' </summary>
    Private Sub InitializeDevMgr()
        Dim SystemNode As TreeNode
        Dim myImgList As ImageList
        trvDeviceMgr.Nodes.Clear()
        SystemNode = New TreeNode
        SystemNode.NodeFont = New Font("Calibri", 11, FontStyle.Regular)
        SystemNode.Name = "Board"
        SystemNode.Text = "System Board"
        SystemNode.ImageIndex = 0
        SystemNode.SelectedImageIndex = 0
        SystemNode.ToolTipText = "Blue : Offline" & vbCrLf & "Green : Online no faults." & vbCrLf & "Red : Online with faults." & vbCrLf & "Grey : No i2c "
        trvDeviceMgr.Nodes.Add(SystemNode)

        ' Every node this code creates uses image 0. The other indexes exist for callers that show
        ' online and fault state.
        myImgList = New ImageList()
        'with white background
        myImgList.Images.Add(My.Resources.WhiteGray) 'no I2C- image index 0
        myImgList.Images.Add(My.Resources.WhiteYellow) 'offline - image index 1
        myImgList.Images.Add(My.Resources.WhiteGreen) 'online no error - image index 2
        myImgList.Images.Add(My.Resources.WhiteRed) 'online error - image index 3
        myImgList.Images.Add(My.Resources.WhiteBlue) 'image index 4
        'set imagelist to tree
        trvDeviceMgr.ImageList = myImgList
        trvDeviceMgr.AllowDrop = True
        ' The counters and SelectedDeviceIndex = -1 mean no groups, no devices and no device
        ' selected, matching the cleared board below.
        TotalDevices = 0
        TotalGroups = 0
        SelectedDeviceIndex = -1
        Board.ClearGrounp()
    End Sub
    ''' <summary>
    ''' Draws only the node text, not its icon. A selected node gets a yellow fill with black text,
    ''' and every other node gets the window background and window text colour.
    ''' </summary>
    Private Sub trvDeviceMgr_DrawNode(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawTreeNodeEventArgs)
        Dim textColor As Color

        If (e.State And TreeNodeStates.Selected) <> 0 Then
            e.Graphics.FillRectangle(Brushes.Yellow, e.Bounds)
            ' Color.Empty as the back colour draws the text with no background of its own, so the
            ' yellow fill stays visible behind it.
            textColor = Color.Empty
            TextRenderer.DrawText(e.Graphics, e.Node.Text, e.Node.NodeFont, e.Bounds, Color.Black, textColor, TextFormatFlags.VerticalCenter)
        Else
            'set the drawing background to tree's background
            e.Graphics.FillRectangle(SystemBrushes.Window, e.Bounds)
            textColor = SystemColors.WindowText
            TextRenderer.DrawText(e.Graphics, e.Node.Text, e.Node.NodeFont, e.Bounds, textColor, Color.Empty, TextFormatFlags.VerticalCenter)
        End If

    End Sub
    ''' <summary>
    ''' Chooses the device class by part family. The B and C suffixes and the XDPE14/18 parts all
    ''' share AddSierraBDevice. A part number that matches no case adds nothing. The device added
    ''' takes the address its node shows.
    ''' </summary>
    Private Sub AddDevice(ByVal groupIndex As Integer, ByVal partNumber As String, Optional ByVal i2cAddress As Byte = 62)
        ' The count is taken before the add so that, if a helper appends a device, Device(count)
        ' is the new one. For example, a group with 2 devices has count = 2, and after the add the
        ' address goes to Device(2).
        Dim count As Integer = Board.Group(groupIndex).Device.Count
        Select Case partNumber
            Case "XDPE10250", "XDPE10251", "XDPE10280", "XDPE10281", "XDPE10282", "XDPE10283"
                AddTahoeDevice(groupIndex, partNumber, i2cAddress)
            Case "XDPE12254A", "XDPE12250A", "XDPE12283A", "XDPE12284A", "XDPE12286A"
                AddSierraDevice(groupIndex, partNumber, i2cAddress)
            Case "XDPE12254B", "XDPE12250B", "XDPE12283B", "XDPE12284B", "XDPE12286B"
                AddSierraBDevice(groupIndex, partNumber, i2cAddress)
            Case "XDPE12254C", "XDPE12250C", "XDPE12283C", "XDPE12284C", "XDPE12286C"
                AddSierraBDevice(groupIndex, partNumber, i2cAddress)
            Case DeviceClassConstants.PN_PXC1331C, DeviceClassConstants.PN_PXC1410C, DeviceClassConstants.PN_PXE1100C, DeviceClassConstants.PN_PXE1110C, DeviceClassConstants.PN_PXE1211C, DeviceClassConstants.PN_PXE1331C, DeviceClassConstants.PN_PXE1410C, DeviceClassConstants.PN_PXE1610C, DeviceClassConstants.PN_PXE1520C, DeviceClassConstants.PN_PXM1200C, DeviceClassConstants.PN_PXM1310C, DeviceClassConstants.PN_PXM1311C, DeviceClassConstants.PN_PXM1330C
                AddOpusDevice(groupIndex, partNumber, i2cAddress)
            Case "IR38163", "IR38165", "IR38263", "IR38265", "IR38363", "IR38365"
                AddManhattanSVIDDevice(groupIndex, partNumber, i2cAddress)
            Case DeviceClassConstants.PN_TDA38640, DeviceClassConstants.PN_TDA38641, DeviceClassConstants.PN_TDA38740, DeviceClassConstants.PN_TDA38640R1, DeviceClassConstants.PN_TDA38641R1, DeviceClassConstants.PN_TDA38740R1, DeviceClassConstants.PN_TDA38640R2, DeviceClassConstants.PN_TDA38641R2, DeviceClassConstants.PN_TDA38740R2
                ' Malibu parts are one-loop devices like the Manhattan ones and are added the same way.
                AddManhattanSVIDDevice(groupIndex, partNumber, i2cAddress)
            Case "XDPE14283A", "XDPE14284A", "XDPE14286A", "XDPE14243A", "XDPE18284A", "XDPE18287A"
                AddSierraBDevice(groupIndex, partNumber, i2cAddress)
            ' An unknown part number adds nothing, so the count test below fails and no address is
            ' written.
            Case Else

        End Select
        ' Callers that pass no address get the default of 62, as the menu handler does.
        If Board.Group(groupIndex).Device.Count > count Then Board.Group(groupIndex).Device(count).i2cAddress = i2cAddress
    End Sub
    ''' <summary>
    ''' Deletes the selected group together with its devices. Only a level-1 node, a group directly
    ''' under the root, gets past the check; a device node or the root shows the message.
    ''' </summary>
    Private Sub cmsDeleteGroup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmsDeleteGroup.Click
        If (trvDeviceMgr.SelectedNode Is Nothing) OrElse (trvDeviceMgr.SelectedNode.Level <> 1) Then
            MsgBox("Please select a device or group first", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The timer is stopped so that polling does not touch Board.Group while an entry is
        ' removed.
        StopUsbTimer()
        DeviceChange = True
        ' The device count comes from SelectedGroupIndex, but the removal uses the selected node's
        ' index, so both must point at the same group for TotalDevices to stay right.
        TotalDevices -= Board.Group(SelectedGroupIndex).NumberOfDevices
        ' The board entry and the tree node are removed at the same index, which keeps positions i
        ' in Board.Group and the tree aligned for the groups that remain.
        Board.Group.RemoveAt(trvDeviceMgr.SelectedNode.Index)
        trvDeviceMgr.SelectedNode.Remove()
        'Select the Board node
        trvDeviceMgr.SelectedNode = trvDeviceMgr.Nodes(0)
        ' After the delete, the selection returns to the root, with group 0 and no device.
        SelectedGroupIndex = 0
        SelectedDeviceIndex = -1
        ' When no devices are left on the board, the four menu items named here are enabled again.
        If (TotalDevices = 0) Then
            tsmXDPE10250.Enabled = True
            tsmXDPE10280.Enabled = True
            tsmXDPE10251.Enabled = True
            tsmXDPE10281.Enabled = True
        End If
        StartUsbTimer()
    End Sub
    Private Sub tsmAddGroup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tsmAddGroup.Click
        AddGroup()
    End Sub
    ''' <summary>
    ''' Handles every add-device menu item. The clicked item's name gives the part number, the
    ''' device is added to the selected group, and then that part's default configuration is loaded.
    ''' </summary>
    Private Sub tsmAddDevice_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tsmXDPE10250.Click, tsmXDPE10251.Click, tsmXDPE10280.Click, tsmXDPE10281.Click,
                                                                                    tsmXDPE12250A.Click, tsmXDPE12284A.Click, tsmXDPE12286A.Click, tsmXDPE12283A.Click, tsmXDPE12254A.Click,
                                                                                    tsmXDPE12250B.Click, tsmXDPE12254B.Click, tsmXDPE12283B.Click, tsmXDPE12284B.Click, tsmXDPE12286B.Click,
                                                                                    tsmPXC1331C.Click, tsmPXC1410C.Click, tsmPXE1100C.Click, tsmPXE1110C.Click, tsmPXE1211C.Click, tsmPXE1331C.Click, tsmPXE1410C.Click, tsmPXE1610C.Click, tsmPXE1520C.Click, tsmPXM1200C.Click, tsmPXM1310C.Click, tsmPXM1311C.Click, tsmPXM1330C.Click,
                                                                                    tsmIR38163.Click, tsmIR38165.Click, tsmIR38263.Click, tsmIR38363.Click, tsmIR38365.Click,
                                                                                    tsmXDPE12250C.Click, tsmXDPE12254C.Click, tsmXDPE12283C.Click, tsmXDPE12284C.Click, tsmXDPE12286C.Click,
                                                                                    tsmXDPE14243A.Click, tsmXDPE14283A.Click, tsmXDPE14284A.Click, tsmXDPE14286A.Click, tsmXDPE18287A.Click, tsmXDPE18284A.Click
        Dim ToolItem As ToolStripMenuItem
        Dim indx As Integer
        Dim PartNumber As String
        Dim DcrOrIntegrated As IntelDcrOrIntegrated
        Dim LanletraDcrOrIntegrated As LanletraDcrOrIntegrated
        Dim Sierra4 As LANLETRAIntelDCRIntegrated

        ToolItem = DirectCast(eventSender, ToolStripMenuItem)
        ' Drops the three-character prefix of the item name; for example, tsmXDPE12284A gives
        ' "XDPE12284A".
        PartNumber = ToolItem.Name.Substring(3)

        ' Stops adding at 99 devices, returning before any timer is stopped.
        If TotalDevices >= 99 Then Exit Sub
        Timer1.Stop()
        StopUsbTimer()


        ' No address is passed, so AddDevice uses its default of 62.
        AddDevice(SelectedGroupIndex, PartNumber)
        ' The defaults are written to the last position counted by NumberOfDevices, so they reach
        ' the new device only when that count already includes it.
        indx = Board.Group(SelectedGroupIndex).NumberOfDevices - 1
        ' Some parts ask for a sensing or interface variant in a modal dialog, and others load one
        ' fixed resource. A part with no case here, such as the PXC, PXE, PXM or IR parts, gets no
        ' defaults.
        Select Case PartNumber
            Case "XDPE10250"
                DcrOrIntegrated = New IntelDcrOrIntegrated
                ' The dialog's result is not checked. Whichever radio button is checked when it
                ' closes decides the file, and the Else branch catches every other state.
                DcrOrIntegrated.ShowDialog()
                If DcrOrIntegrated.radIntelDcr.Checked Then
                    LoadDefaultFile("XDPE10250A_INTEL_DCRsense", SelectedGroupIndex, indx)
                Else
                    LoadDefaultFile("XDPE10250A_INTEL_Integrated", SelectedGroupIndex, indx)
                End If

            Case "XDPE10250B"
                DcrOrIntegrated = New IntelDcrOrIntegrated
                DcrOrIntegrated.ShowDialog()
                If DcrOrIntegrated.radIntelDcr.Checked Then
                    LoadDefaultFile("XDPE10250A_INTEL_DCRsense", SelectedGroupIndex, indx)
                Else
                    LoadDefaultFile("XDPE10250A_INTEL_Integrated", SelectedGroupIndex, indx)
                End If
            Case "XDPE10280"
                DcrOrIntegrated = New IntelDcrOrIntegrated
                DcrOrIntegrated.ShowDialog()
                If DcrOrIntegrated.radIntelDcr.Checked Then
                    LoadDefaultFile("XDPE10280A_INTEL_DCRsense", SelectedGroupIndex, indx)
                Else
                    LoadDefaultFile("XDPE10280A_INTEL_Integrated", SelectedGroupIndex, indx)
                End If
            Case "XDPE10280B"
                DcrOrIntegrated = New IntelDcrOrIntegrated
                DcrOrIntegrated.ShowDialog()
                If DcrOrIntegrated.radIntelDcr.Checked Then
                    LoadDefaultFile("XDPE10280A_INTEL_DCRsense", SelectedGroupIndex, indx)
                Else
                    LoadDefaultFile("XDPE10280A_INTEL_Integrated", SelectedGroupIndex, indx)
                End If

            Case "XDPE10251"
                LanletraDcrOrIntegrated = New LanletraDcrOrIntegrated
                LanletraDcrOrIntegrated.ShowDialog()
                ' Four variants: SVI2 with DCR sense, SVI2 integrated, PWM with DCR sense, and the
                ' PWM integrated file as the fall-through.
                If LanletraDcrOrIntegrated.radSvi2Dcr.Checked Then
                    LoadDefaultFile("XDPE10251A_LANLETRA_DCRsense", SelectedGroupIndex, indx)
                ElseIf LanletraDcrOrIntegrated.radSvi2Integrated.Checked Then
                    LoadDefaultFile("XDPE10251A_LANLETRA_Integrated", SelectedGroupIndex, indx)
                ElseIf LanletraDcrOrIntegrated.radPwmDcr.Checked Then
                    LoadDefaultFile("XDPE10251A_nVidia_DCRSense", SelectedGroupIndex, indx)
                Else
                    LoadDefaultFile("XDPE10251A_nVidia_Integrated", SelectedGroupIndex, indx)
                End If
            Case "XDPE10251B"
                LanletraDcrOrIntegrated = New LanletraDcrOrIntegrated
                LanletraDcrOrIntegrated.ShowDialog()
                If LanletraDcrOrIntegrated.radSvi2Dcr.Checked Then
                    LoadDefaultFile("XDPE10251A_LANLETRA_DCRsense", SelectedGroupIndex, indx)
                ElseIf LanletraDcrOrIntegrated.radSvi2Integrated.Checked Then
                    LoadDefaultFile("XDPE10251A_LANLETRA_Integrated", SelectedGroupIndex, indx)
                ElseIf LanletraDcrOrIntegrated.radPwmDcr.Checked Then
                    LoadDefaultFile("XDPE10251A_nVidia_DCRSense", SelectedGroupIndex, indx)
                Else
                    LoadDefaultFile("XDPE10251A_nVidia_Integrated", SelectedGroupIndex, indx)
                End If
            Case "XDPE10281"
                LanletraDcrOrIntegrated = New LanletraDcrOrIntegrated
                LanletraDcrOrIntegrated.ShowDialog()
                If LanletraDcrOrIntegrated.radSvi2Dcr.Checked Then
                    LoadDefaultFile("XDPE10281A_LANLETRA_DCRsense", SelectedGroupIndex, indx)
                ElseIf LanletraDcrOrIntegrated.radSvi2Integrated.Checked Then
                    LoadDefaultFile("XDPE10281A_LANLETRA_Integrated", SelectedGroupIndex, indx)
                ElseIf LanletraDcrOrIntegrated.radPwmDcr.Checked Then
                    LoadDefaultFile("XDPE10281A_nVidia_DCRsense", SelectedGroupIndex, indx)
                Else
                    LoadDefaultFile("XDPE10281A_nVidia_Integrated", SelectedGroupIndex, indx)
                End If
            Case "XDPE10281B"
                LanletraDcrOrIntegrated = New LanletraDcrOrIntegrated
                LanletraDcrOrIntegrated.ShowDialog()
                If LanletraDcrOrIntegrated.radSvi2Dcr.Checked Then
                    LoadDefaultFile("XDPE10281A_LANLETRA_DCRsense", SelectedGroupIndex, indx)
                ElseIf LanletraDcrOrIntegrated.radSvi2Integrated.Checked Then
                    LoadDefaultFile("XDPE10281A_LANLETRA_Integrated", SelectedGroupIndex, indx)
                ElseIf LanletraDcrOrIntegrated.radPwmDcr.Checked Then
                    LoadDefaultFile("XDPE10281A_nVidia_DCRsense", SelectedGroupIndex, indx)
                Else
                    LoadDefaultFile("XDPE10281A_nVidia_Integrated", SelectedGroupIndex, indx)
                End If
            Case "XDPE12250A"
                DcrOrIntegrated = New IntelDcrOrIntegrated
                DcrOrIntegrated.ShowDialog()
                If DcrOrIntegrated.radIntelDcr.Checked Then
                    LoadDefaultFile("XDPE12250A_Intel_DCR", SelectedGroupIndex, indx)
                Else
                    LoadDefaultFile("XDPE12250A_Intel_Integrated", SelectedGroupIndex, indx)
                End If
            Case "XDPE12254A"
                LoadDefaultFile("XDPE12254A_Intel_Integrated", SelectedGroupIndex, indx)
            Case "XDPE12254C"
                LoadDefaultFile("XDPE12254C_4Plus1_rev3p1_15C50340_20200424_110810", SelectedGroupIndex, indx)
            Case "XDPE12283A"
                LoadDefaultFile("XDPE12283A_LANLETRA_Integrated", SelectedGroupIndex, indx)
            Case "XDPE12283C"
                LoadDefaultFile("XDPE12283C_7Plus1_rev7p1_A6C20931_20200424_111125", SelectedGroupIndex, indx)
            Case "XDPE12284A"
                LoadDefaultFile("XDPE12284A_Intel_Integrated", SelectedGroupIndex, indx)
            Case "XDPE12284C"
                LoadDefaultFile("XDPE12284C_7Plus1_rev6p1_0F298CC4_20200424_110555", SelectedGroupIndex, indx)
            Case "XDPE12286A"
                ' Four variants again, LANLETRA or Intel, each with DCR or integrated sensing; the
                ' Intel integrated file is the fall-through.
                Sierra4 = New LANLETRAIntelDCRIntegrated
                Sierra4.ShowDialog()
                If Sierra4.radLanletraDcr.Checked Then
                    LoadDefaultFile("XDPE12286A_LANLETRA_DCR", SelectedGroupIndex, indx)
                ElseIf Sierra4.radLanletraIntegrated.Checked Then
                    LoadDefaultFile("XDPE12286A_LANLETRA_Integrated", SelectedGroupIndex, indx)
                ElseIf Sierra4.radIntelDcr.Checked Then
                    LoadDefaultFile("XDPE12286A_Intel_DCR", SelectedGroupIndex, indx)
                Else
                    LoadDefaultFile("XDPE12286A_Intel_Integrated", SelectedGroupIndex, indx)
                End If
            Case "XDPE12286C"
                LoadDefaultFile("XDPE12286C_Intel_rev4p1_5F81EADE_20190613_203145", SelectedGroupIndex, indx)
            Case "XDPE14243A"
                LoadDefaultFile("XDPE14243A_3Plus1_CBA1B1A8_20210118_083751", SelectedGroupIndex, indx)
            Case "XDPE14283A"
                LoadDefaultFile("XDPE14283A_7Plus1_rev2p1_8E001BDA_20200426_155935", SelectedGroupIndex, indx)
            Case "XDPE18287A"
                LoadDefaultFile("XDPE18287A_7Plus1_rev2p1_20200426", SelectedGroupIndex, indx)
            Case "XDPE14284A"
                LoadDefaultFile("XDPE14284A_7Plus1_rev2p1_0E8AD971_20201130_133614", SelectedGroupIndex, indx)
            Case "XDPE18284A"
                LoadDefaultFile("XDPE18284A_7Plus1_rev2p1_20201130", SelectedGroupIndex, indx)
            Case "XDPE14286A"
                LoadDefaultFile("XDPE14286A_LANLETRA_rev2p1_FADC13A0_20200426_160251", SelectedGroupIndex, indx)
            Case Else

        End Select
        ' Forms shown with ShowDialog are not disposed when closed, so each dialog that was
        ' created is disposed here; the ones never created are still Nothing.
        If DcrOrIntegrated IsNot Nothing Then DcrOrIntegrated.Dispose()
        If LanletraDcrOrIntegrated IsNot Nothing Then LanletraDcrOrIntegrated.Dispose()
        If Sierra4 IsNot Nothing Then Sierra4.Dispose()
        ' The selection is reset to the root so that the next add or delete does not act on a
        ' stale group or device index.
        trvDeviceMgr.SelectedNode = trvDeviceMgr.Nodes(0)
        SelectedGroupIndex = 0
        SelectedDeviceIndex = -1

        ' The asterisk in the title marks unsaved changes and is appended only once.
        If Me.Text.Contains("*") = False Then
            Me.Text = Me.Text & "*"
        End If
        ' LoadDefaultFile has already restarted both timers when it ran. This restart also covers
        ' parts that loaded no file, and Timer1.Start on a running timer leaves it running.
        StartUsbTimer()
        Timer1.Start()
    End Sub
    ''' <summary>
    ''' Reads a named text resource into one device. It has a user-properties section of "Name =
    ''' value" lines and a config-data section of register words, and each section ends at its
    ''' marker line.
    ''' </summary>
    Private Sub LoadDefaultFile(ByVal systemFile As String, ByVal groupIndex As Integer, ByVal deviceIndex As Integer)
        Dim lineItem As String
        Dim DataType As Integer
        Dim Register As Integer
        Dim DataWord As String
        Dim indx As Integer
        StopUsbTimer()
        Timer1.Stop()
        ' The resource is split on CR only. Each later line therefore keeps the LF of the CRLF as
        ' its first character.
        Dim s As String() = My.Resources.ResourceManager.GetObject(systemFile).split(ControlChars.Cr)
        indx = 0
        ' Removes the first character of every line, which also removes the first character of the
        ' first line. Each line is expected to have at least one character.
        For j As Integer = 0 To s.GetUpperBound(0)
            s(j) = s(j).Substring(1)
        Next
        indx = 0
        Try
            lineItem = s(indx)
            ' Skips to the section header. If the header is missing, indx runs past the array and
            ' the Catch below shows the exception.
            While Not lineItem.Contains("[User Properties]")
                indx += 1
                lineItem = s(indx)
            End While
            'user properties
            indx += 1
            lineItem = s(indx)
            While Not lineItem.Contains("End User Properties")
                ' A bad property line is skipped without a message, so one unknown name or bad
                ' value does not stop the rest of the load.
                Try
                    ' The key is the text before the first space, and the value starts two
                    ' characters after "=". In "VoutMax = 1.5", "=" is at 8 and the value is read
                    ' from 10 as "1.5". A line containing "Cb" anywhere becomes an Integer, True
                    ' or False become Booleans, and anything else becomes a Single.
                    If lineItem.Contains("Cb") Then
                        Board.Group(groupIndex).Device(deviceIndex)(lineItem.Substring(0, lineItem.IndexOf(" "))) = CInt(lineItem.Substring(lineItem.IndexOf("=") + 2))
                    ElseIf lineItem.Contains("True") Then
                        Board.Group(groupIndex).Device(deviceIndex)(lineItem.Substring(0, lineItem.IndexOf(" "))) = True
                    ElseIf lineItem.Contains("False") Then
                        Board.Group(groupIndex).Device(deviceIndex)(lineItem.Substring(0, lineItem.IndexOf(" "))) = False
                    Else
                        Board.Group(groupIndex).Device(deviceIndex)(lineItem.Substring(0, lineItem.IndexOf(" "))) = CSng(lineItem.Substring(lineItem.IndexOf("=") + 2))
                    End If
                Catch ex As Exception

                End Try

                indx += 1
                lineItem = s(indx)
            End While
            'config data 
            indx += 1
            lineItem = s(indx)
            'skip page header
            indx += 1
            lineItem = s(indx)

            While Not lineItem.Contains("End Config Data")
                ' The first two characters choose the page buffer row: 20→0, 21→1, 22→2, 40→6. Any
                ' other prefix shows a message, but the line is still stored using the DataType
                ' left from the line before, or 0 on the first line.
                If lineItem.Substring(0, 2) = "20" Then
                    DataType = 0
                ElseIf lineItem.Substring(0, 2) = "21" Then
                    DataType = 1
                ElseIf lineItem.Substring(0, 2) = "22" Then
                    DataType = 2
                ElseIf lineItem.Substring(0, 2) = "40" Then
                    DataType = 6
                Else
                    MsgBox("Configuration data is outside supported range.")
                End If

                ' Characters 2–3 are the hex starting register; for example, "2010 ..." means page
                ' row 0, register &H10 = 16.
                Register = CInt("&H" & lineItem.Substring(2, 2))
                lineItem = lineItem.Substring(lineItem.IndexOf(" ") + 1)
                ' Each line holds 16 four-character words separated by single spaces, at
                ' consecutive registers. A "----" word is not stored but still advances the
                ' register, so the third word of the example above goes to register 18.
                For wrd As Integer = 0 To 15
                    DataWord = lineItem.Substring(0, 4)
                    If DataWord <> "----" Then
                        ' In online mode only rows 0–2 are written; row 6 data is stored only when
                        ' offline.
                        If OnLineMode Then
                            If (DataType = 0) Or (DataType = 1) Or (DataType = 2) Then
                                Board.Group(groupIndex).Device(deviceIndex).PageBuffer(DataType, Register) = DataWord
                            End If

                        Else
                            Board.Group(groupIndex).Device(deviceIndex).PageBuffer(DataType, Register) = DataWord
                        End If
                    End If
                    lineItem = lineItem.Substring(lineItem.IndexOf(" ") + 1)
                    Register += 1
                Next
                indx += 1
                lineItem = s(indx)
            End While
        Catch Ex As Exception
            MsgBox(Ex.ToString)
        End Try
        Timer1.Start()
        StartUsbTimer()
    End Sub
    ''' <summary>
    ''' Adds one empty group at the end of both the tree and Board.Group, so index i in each refers
    ''' to the same group, and selects it for the next device add.
    ''' </summary>
    Private Sub AddGroup()
        Dim RandomValue As Integer
        Dim nw As TreeNode
        Dim ngrp As GroupClass
        ' Random.Next with bounds 1 and 10000 gives 1 to 9999, so two groups can share a node
        ' Name. Nothing in this code looks nodes up by Name.
        RandomValue = Generator.Next(1, 10000)
        nw = New TreeNode
        nw.Name = "Group" & RandomValue
        nw.NodeFont = New Font("Calibri", 11)
        nw.ImageIndex = 0
        nw.SelectedImageIndex = 0
        ' The display number is based on position; with 2 groups present the new one is "Group3".
        ' After a delete, a later group can repeat an existing label.
        nw.Text = "Group" & (Board.Group.Count + 1)
        nw.ToolTipText = "Blue : Offline" & vbCrLf & "Green : Online no faults." & vbCrLf & "Red : Online with faults." & vbCrLf & "Grey : No i2c "
        trvDeviceMgr.Nodes(0).Nodes.Add(nw)
        ngrp = New GroupClass
        ngrp.GroupName = nw.Text
        ' The GroupClass is appended in the same order as the node, keeping the tree and board
        ' indexes paired.
        Board.Group.Add(ngrp)
        Board.Group(Board.Group.Count - 1).NumberOfDevices = 0
        ' Board.Group.Count - 1 is now the new group's index, and it is also the new node's
        ' position under the root.
        trvDeviceMgr.SelectedNode = trvDeviceMgr.Nodes(0).Nodes(Board.Group.Count - 1)
        trvDeviceMgr.Nodes(0).ExpandAll()
        TotalGroups = TotalGroups + 1
    End Sub
#End Region
End Class
