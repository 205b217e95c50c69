' Manages the Tahoe and Sequoia devices held in the shared GlobalVariables.Board model and their
' nodes in the trvDeviceMgr tree. CopySequoiaLoopBtoA works on the device picked by
' GlobalVariables.SelectedGroupIndex and SelectedDeviceIndex. It copies page buffer 1 onto page
' buffer 0, then copies B-side register values onto their A-side counterparts, choosing which ones
' by the device's loop mode. TahoeGenerateMicFile keeps at most one live TahoeMicFileGenerator
' window. AddTahoeDevice appends a DeviceClass to a group, then builds its tree node with Loop A
' and Loop B children. The group's NumberOfDevices must still hold the old count while that node
' is labelled.
Imports System.Runtime.InteropServices
Imports TahoeGUI.UsbCommandModule
Imports System.ComponentModel

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form
    Implements INotifyPropertyChanged

#Region " Methods for Tahoe "

    '*************************************************************************************************
    ' Routine Name : CopySequoiaLoopBtoA
    ' Description  : Copy Sequoia loop B settings to loop A.
    '*************************************************************************************************
    Private Sub CopySequoiaLoopBtoA()

        ' i is first the page loop counter and is then reused to carry each register value from
        ' its source to its target; m keeps the loop mode for the branches below.
        Dim i, m As Integer

        ' The mode is read before the page copy, so every branch below uses the value as it stood
        ' before page 1 overwrote page 0.
        m = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.LOOP_MODE)

        ' Covers indexes 0 through 255, which is 256 entries per page.
        For i = 0 To 255

            ' Page row 1 is copied element by element into row 0 of the same device, so the source
            ' row is left unchanged.
            GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PageBuffer(0, i) = GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PageBuffer(1, i)

        Next

        ' Each pair below follows one pattern: read the B-side register into i, then write i to
        ' the matching A-side register with UpdateRegisterValue.
        i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.BTSEN_TEMP_TRIM)
        UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.ATSEN_TEMP_TRIM, i)

        i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.BTSEN_MEAS_EN)
        UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.ATSEN_MEAS_EN, i)

        ' The loop mode decides which channels are remapped: 0 copies CH8 and CH7 onto CH1 and
        ' CH2; 2 copies CH8 to CH5 onto CH1 to CH4; 3 copies CH5 and CH4 onto CH1 and CH2; 4
        ' copies CH8 onto CH1 only; 5 copies CH8 to CH6 onto CH1 to CH3. Any other value, such as
        ' 1, copies no channel offsets or APC values.
        If m = 0 Then

            i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH8_IOFFSET)
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH1_IOFFSET, i)

            i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH7_IOFFSET)
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH2_IOFFSET, i)

            i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH8_APC)
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH1_APC, i)

            i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH7_APC)
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH2_APC, i)

        ElseIf m = 2 Then

            ' Mode 2 mirrors four channels in reverse order, so CH8 maps to CH1 and CH5 maps to
            ' CH4.
            i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH8_IOFFSET)
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH1_IOFFSET, i)

            i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH7_IOFFSET)
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH2_IOFFSET, i)

            i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH6_IOFFSET)
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH3_IOFFSET, i)

            i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH5_IOFFSET)
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH4_IOFFSET, i)


            i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH8_APC)
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH1_APC, i)

            i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH7_APC)
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH2_APC, i)

            i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH6_APC)
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH3_APC, i)

            i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH5_APC)
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH4_APC, i)

        ElseIf m = 3 Then

            ' Unlike modes 0, 2, 4 and 5, mode 3 takes its sources from CH5 and CH4 rather than
            ' from CH8 downward.
            i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH5_IOFFSET)
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH1_IOFFSET, i)

            i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH4_IOFFSET)
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH2_IOFFSET, i)

            i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH5_APC)
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH1_APC, i)

            i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH4_APC)
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH2_APC, i)

        ElseIf m = 4 Then

            ' Mode 4 moves a single channel, CH8 onto CH1, for both the offset and the APC
            ' register.
            i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH8_IOFFSET)
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH1_IOFFSET, i)

            i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH8_APC)
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH1_APC, i)

        ElseIf m = 5 Then

            ' Mode 5 moves three channels in reverse order, for both the offset and the APC
            ' registers.
            i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH8_IOFFSET)
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH1_IOFFSET, i)

            i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH7_IOFFSET)
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH2_IOFFSET, i)

            i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH6_IOFFSET)
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH3_IOFFSET, i)

            i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH8_APC)
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH1_APC, i)

            i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH7_APC)
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH2_APC, i)

            i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH6_APC)
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.CH3_APC, i)

        End If

        ' From here on the non-linear gain and knee values, the temperature source type and their
        ' ALT forms are copied for every mode, including modes that matched no branch above.
        i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.DR_NL_GAIN_LP1)
        UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.DR_NL_GAIN, i)

        i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.DR_NL_KNEE_LP1)
        UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.DR_NL_KNEE, i)

        i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.BTSEN_TEMP_SOURCE_TYPE)
        UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.ATSEN_TEMP_SOURCE_TYPE, i)

        i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.DR_NL_GAIN_ALT_LP1)
        UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.DR_NL_GAIN_ALT, i)

        i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.DR_NL_KNEE_ALT_LP1)
        UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.DR_NL_KNEE_ALT, i)

        Dim j As Integer
        ' Rather than copying from a B-side register, each fault mask is rewritten in place so
        ' that bit 0 takes the value of bit 1; all higher bits are kept.
        j = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.FAULT1_MASK_LP)

        ' Example: j = 14 (binary 1110) has bit 1 set, so 14 Or 3 gives 15; j = 5 (binary 0101)
        ' has bit 1 clear, so 5 And &HFFFFFFFC gives 4.
        If (j And 2) = 0 Then
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.FAULT1_MASK_LP, j And &HFFFFFFFC)
        Else
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.FAULT1_MASK_LP, j Or &H3)
        End If

        Dim k As Integer
        ' FAULT2_MASK_LP follows the same rule as FAULT1_MASK_LP, so bit 0 is forced to equal bit
        ' 1.
        k = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.FAULT2_MASK_LP)

        If (k And 2) = 0 Then
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.FAULT2_MASK_LP, k And &HFFFFFFFC)
        Else
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.FAULT2_MASK_LP, k Or &H3)
        End If

        ' Drop thresholds follow their own mode table: modes 0 and 3 copy THRESH7 onto THRESH1,
        ' mode 2 copies THRESH7 to THRESH5 onto THRESH1 to THRESH3, and mode 5 copies THRESH7 and
        ' THRESH6 onto THRESH1 and THRESH2. Mode 4 and unmatched modes copy none, and mode 3 uses
        ' THRESH7 here even though its channel copies above start at CH5.
        If m = 0 Or m = 3 Then

            i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.PD_DROP_THRESH7)
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.PD_DROP_THRESH1, i)

        ElseIf m = 2 Then

            i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.PD_DROP_THRESH7)
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.PD_DROP_THRESH1, i)

            i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.PD_DROP_THRESH6)
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.PD_DROP_THRESH2, i)

            i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.PD_DROP_THRESH5)
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.PD_DROP_THRESH3, i)

        ElseIf m = 5 Then

            i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.PD_DROP_THRESH7)
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.PD_DROP_THRESH1, i)

            i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.PD_DROP_THRESH6)
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.PD_DROP_THRESH2, i)

        End If

        ' The ALT offset is copied last for every mode, after all branch-dependent work.
        i = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.IOFFSET_ALT_LP1)
        UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, Sequoia.IOFFSET_ALT, i)

    End Sub

    ''' <summary>
    ''' Opens the mic-file generator window for the given part number, or brings an already open one
    ''' to the front.
    ''' </summary>
    Private Sub TahoeGenerateMicFile(ByVal partNumber As String)

        ' A form that was closed is disposed but the field still refers to it, so IsDisposed is
        ' checked as well as Nothing before a new window is made.
        If frmTahoeMicFile Is Nothing OrElse frmTahoeMicFile.IsDisposed Then
            frmTahoeMicFile = New TahoeMicFileGenerator(partNumber)
            frmTahoeMicFile.Show()
            frmTahoeMicFile.Focus()
        Else
            ' When a window is already open, its part number stays as it was and the partNumber
            ' argument is not used.
            frmTahoeMicFile.Focus()
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Adds a device to the group at groupIndex in both the Board model and the device tree, with
    ''' the I2C address used only for the node label.
    ''' </summary>
    Private Sub AddTahoeDevice(ByVal groupIndex As Integer, ByVal partNumber As String, ByVal i2cAddress As Byte)

        ' The random id only makes the device node's Name; the label text and the Board data do
        ' not use it.
        Dim id As Integer
        'Unique device index id in tree view
        id = Generator.Next(1, 10000)

        Dim device As DeviceClass
        ' The device is added to the group's list before its tree node is built, because the label
        ' below reads it back from that list.
        device = New DeviceClass(partNumber)

        'Add a new device class for the selected group
        GlobalVariables.Board.Group(groupIndex).Device.Add(device)

        Dim trvNode As TreeNode
        trvNode = New TreeNode
        'A string has to be added to a treenodes name in vb.net
        trvNode.Name = "Device" & id.ToString
        trvNode.NodeFont = New Font(trvDeviceMgr.Font, FontStyle.Bold)
        trvNode.ImageIndex = 0
        trvNode.SelectedImageIndex = 0

        ' Device(NumberOfDevices) finds the device just added only while NumberOfDevices still
        ' equals the list count before the Add, which holds because the count is incremented
        ' further down.
        If Use8BitAddress Then
            ' In 8-bit mode the 7-bit address is doubled before formatting; Byte times Integer
            ' gives an Integer, so it cannot overflow. Example: address &H05 shows as 0x0A, and
            ' &H40 shows as 0x80; PadLeft keeps single-digit hex values two characters wide.
            trvNode.Text = Board.Group(groupIndex).Device(Board.Group(groupIndex).NumberOfDevices).DeviceText & " - 0x" & Hex((i2cAddress * 2)).PadLeft(2, "0"c) & " (" & Board.Group(groupIndex).Device(Board.Group(groupIndex).NumberOfDevices).PartNumber & ")"
        Else
            trvNode.Text = Board.Group(groupIndex).Device(Board.Group(groupIndex).NumberOfDevices).DeviceText & " - 0x" & Hex(i2cAddress).PadLeft(2, "0"c) & " (" & Board.Group(groupIndex).Device(Board.Group(groupIndex).NumberOfDevices).PartNumber & ")"
        End If

        ' The device colour legend includes Yellow for a wrong product ID, which the Loop A and
        ' Loop B tooltips below leave out.
        trvNode.ToolTipText = "Blue : Offline" & vbCrLf &
             "Green : Online no faults." & vbCrLf &
             "Red : Online with faults." & vbCrLf &
             "Yellow : Wrong product ID" & vbCrLf &
             "Grey : Incorrect i2c address"
        ' add the new device node to the tree under the parent group 
        trvDeviceMgr.Nodes(0).Nodes(groupIndex).Nodes.Add(trvNode)


        ' Every device has children named LoopA and LoopB, so a loop node can only be found
        ' through its parent device node.
        Dim trvLoopANode As TreeNode
        trvLoopANode = New TreeNode
        ' Loops A and B do not have unique id.
        trvLoopANode.Name = "LoopA"
        ' The readings start at zero as placeholder text until the device is read.
        trvLoopANode.Text = "Loop A - Vout : 0.000V Iout : 0.00A T : 0°C"
        trvLoopANode.ToolTipText = "Blue : Offline" & vbCrLf &
          "Green : Online no faults." & vbCrLf &
          "Red : Online with faults." & vbCrLf &
          "Grey : Incorrect i2c address"

        ' add the new Loop A node to the tree under the device node 
        trvDeviceMgr.Nodes(0).Nodes(groupIndex).Nodes(trvNode.Name).Nodes.Add(trvLoopANode)


        Dim trvLoopBNode As TreeNode
        trvLoopBNode = New TreeNode
        ' Loops A and B do not have unique id.
        trvLoopBNode.Name = "LoopB"
        trvLoopBNode.Text = "Loop B - Vout : 0.000V Iout : 0.00A T : 0°C"
        trvLoopBNode.ToolTipText = "Blue : Offline" & vbCrLf &
          "Green : Online no faults." & vbCrLf &
          "Red : Online with faults." & vbCrLf &
          "Grey : Incorrect i2c address"

        ' add the new Loop B node to the tree under the device node 
        trvDeviceMgr.Nodes(0).Nodes(groupIndex).Nodes(trvNode.Name).Nodes.Add(trvLoopBNode)

        ' Both counters are raised only after the label is built; moving this increment earlier
        ' would make the label read past the end of the device list.
        GlobalVariables.Board.Group(groupIndex).NumberOfDevices = GlobalVariables.Board.Group(groupIndex).NumberOfDevices + 1
        GlobalVariables.TotalDevices = GlobalVariables.TotalDevices + 1
        'Preselect the Board 
        trvDeviceMgr.SelectedNode = trvDeviceMgr.Nodes.Item("Board")

        ' The flag is set before ExpandAll, so it is already True while the tree expands from the
        ' Board node.
        TreeViewExpand = True
        trvDeviceMgr.SelectedNode.ExpandAll()

    End Sub

End Class
