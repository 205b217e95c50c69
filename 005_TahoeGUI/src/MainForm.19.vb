' Handles menu, toolbar and status-strip clicks for the main form. Most device tools first check
' that a device is selected in the tree view (SelectedDeviceIndex not -1), read that device's
' Family string from Board.Group(...).Device(...), and call a routine for that family, showing a
' message for any family they don't list. Board commands go through the shared UsbIOBuffer and
' UsbTxRequest: four request bytes are written, then a reply byte is read back when a status is
' wanted. CheckBoardStatus is shared state that the save dialog and the sniffer turn off while
' they run and set again afterward. The telemetry menu item and status label update each other
' whenever either is clicked.
Option Explicit On

Imports Microsoft.VisualBasic.FileIO
Imports System.ComponentModel

Imports System.IO



Partial Public Class MainForm
    Inherits System.Windows.Forms.Form
    Implements INotifyPropertyChanged


    ''' <summary>
    ''' After the restore dialog closes, every device in every group is read again so the form shows
    ''' the register values now on the board.
    ''' </summary>
    Private Sub tsmRestoreNVMToRegisters_Click(sender As System.Object, e As System.EventArgs) Handles tsmRestoreRegistersFromNVM.Click
        Dim frm As New NVMRestoreRegisters
        Dim DeviceIndex, GroupIndex As Integer


        frm.ShowDialog()
        frm.Focus()
        ' A form shown with ShowDialog is only hidden when it closes, so it is disposed here once
        ' it is no longer needed.
        frm.Dispose()

        ' The orange back colour works as a busy flag: while the label is orange this whole
        ' re-read is skipped, and setting it back to white at the end clears the flag.
        If Not tssMessage.BackColor = Color.Orange Then

            tssMessage.BackColor = Color.Orange
            tssMessage.Text = "Reading..."
            ' Refresh repaints the form so "Reading..." shows before the reads start and hold the
            ' UI thread.
            Refresh()
            For GroupIndex = 0 To TotalGroups - 1
                For DeviceIndex = 0 To Board.Group(GroupIndex).NumberOfDevices - 1

                    ' The Family string picks the reader. A family not listed here is skipped
                    ' without a read. Each read is followed by one change notification named after
                    ' the family, so listeners for that family hear once per device.
                    Select Case Board.Group(GroupIndex).Device(DeviceIndex).Family

                        Case "Tahoe"
                            ReadTahoe(GroupIndex, DeviceIndex, False)
                            NotifyPropertyChanged("Tahoe")
                        Case "Sierra"
                            ReadSierra(GroupIndex, DeviceIndex, False)
                            NotifyPropertyChanged("Sierra")
                        Case "SierraB"
                            ReadSierraB(GroupIndex, DeviceIndex, False)
                            NotifyPropertyChanged("SierraB")
                        Case "Sequoia"
                            ' Sequoia devices are read with ReadSierraB but are announced under
                            ' the "Sequoia" name.
                            ReadSierraB(GroupIndex, DeviceIndex, False)
                            NotifyPropertyChanged("Sequoia")

                    End Select

                Next
            Next
            tssMessage.BackColor = Color.White
            tssMessage.Text = "Ready"
        End If

    End Sub

    ''' <summary>
    ''' Telemetry polling is paused while the save dialog is open. The earlier value is put back
    ''' rather than forced to True, so a user who had telemetry off still has it off afterward.
    ''' </summary>
    Private Sub tsmSaveRegistersToNVM_Click(sender As System.Object, e As System.EventArgs) Handles tsmSaveRegistersToNVM.Click
        Dim originalState As Boolean

        originalState = CheckBoardStatus
        CheckBoardStatus = False
        Dim frm As New NVMSaveRegisters
        frm.ShowDialog()
        frm.Focus()
        frm.Dispose()
        CheckBoardStatus = originalState
    End Sub

    ''' <summary>
    ''' SelectedDeviceIndex of -1 means no device is selected. Otherwise SelectedGroupIndex and
    ''' SelectedDeviceIndex must point at an existing board device. This handler sends Tahoe,
    ''' Sierra, SierraB and Sequoia to their output-voltage tools.
    ''' </summary>
    Private Sub tsmManualVIDControl_Click(sender As System.Object, e As System.EventArgs) Handles tsmManualVIDControl.Click
        If SelectedDeviceIndex <> -1 Then
            Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                Case "Tahoe"
                    TahoeVoutControl()
                Case "Sierra"
                    SierraVoutControl()
                Case "SierraB"
                    SierraBVoutControl()
                Case "Sequoia"
                    SequoiaVoutControl()
                Case Else
                    MsgBox("Not a supported device")
            End Select
        Else
            MsgBox("Please select a valid device first in the tree view device manager and then launch this tool")
        End If
    End Sub

    ''' <summary>
    ''' Same selection check as the other tool handlers. The list of families differs here: Tahoe is
    ''' absent, while Opus and the three Malibu variants are included.
    ''' </summary>
    Private Sub tsmPMBus_Click(sender As System.Object, e As System.EventArgs) Handles tsmPMBus.Click
        If SelectedDeviceIndex <> -1 Then
            Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family

                Case "Sierra"
                    SierraPMBusCommand()
                Case "SierraB"
                    SierraBPMBusCommand()
                Case "Sequoia"
                    SequoiaPMBusCommand()
                Case "Opus"
                    OpusPMBusCommand()
                Case "Malibu"
                    MalibuPMBusCommand()
                Case "MalibuR1"
                    MalibuR1PMBusCommand()
                Case "MalibuR2"
                    MalibuR2PMBusCommand()
                Case Else
                    MsgBox("Not a supported device")
            End Select
        Else
            MsgBox("Please select a valid device first in the tree view device manager and then launch this tool")
        End If
    End Sub

    ''' <summary>
    ''' Only Sierra, SierraB and Sequoia have a configuration tool. Every other family gets the
    ''' unsupported message.
    ''' </summary>
    Private Sub tsmPMBusConfiguration_Click(sender As System.Object, e As System.EventArgs) Handles tsmPMBusConfiguration.Click
        If SelectedDeviceIndex <> -1 Then
            Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                Case "Sierra"
                    SierraPMBusConfiguration()
                Case "SierraB"
                    SierraBPMBusConfiguration()
                Case "Sequoia"
                    SequoiaPMBusConfiguration()
                Case Else
                    MsgBox("Not a supported device")
            End Select
        Else
            MsgBox("Please select a valid device first in the tree view device manager and then launch this tool")
        End If
    End Sub

    ''' <summary>
    ''' Dispatches on the same four families as the voltage control tool.
    ''' </summary>
    Private Sub tsmBriveria_Click(sender As System.Object, e As System.EventArgs) Handles tsmBriveria.Click
        If SelectedDeviceIndex <> -1 Then
            Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                Case "Tahoe"
                    TahoeBriveria()
                Case "Sierra"
                    SierraBriveria()
                Case "SierraB"
                    SierraBBriveria()
                Case "Sequoia"
                    SequoiaBriveria()
                Case Else
                    MsgBox("Not a supported device")
            End Select
        Else
            MsgBox("Please select a valid device first in the tree view device manager and then launch this tool")
        End If
    End Sub

    ''' <summary>
    ''' The menu item and the toolbar button tsbRegisterTable share this handler, so both open the
    ''' same register table. The Malibu variants are supported here but Opus is not.
    ''' </summary>
    Private Sub tsmBriveriaRegisterTable_Click(sender As System.Object, e As System.EventArgs) Handles tsmBriveriaRegisterTable.Click, tsbRegisterTable.Click
        If SelectedDeviceIndex <> -1 Then
            Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                Case "Tahoe"
                    TahoeRegisterTable()
                Case "Sierra"
                    SierraRegisterTable()
                Case "SierraB"
                    SierraBRegisterTable()
                Case "Sequoia"
                    SequoiaRegisterTable()
                Case "Malibu"
                    MalibuRegisterTable()
                Case "MalibuR1"
                    MalibuR1RegisterTable()
                Case "MalibuR2"
                    MalibuR2RegisterTable()
                Case Else
                    MsgBox("Not a supported device")
            End Select
        Else
            MsgBox("Please select a valid device first in the tree view device manager and then launch this tool")
        End If
    End Sub

    ''' <summary>
    ''' Opens the register view that matches the selected device's family, for the four families
    ''' listed.
    ''' </summary>
    Private Sub tsmSonyRegisterTable_Click(sender As System.Object, e As System.EventArgs) Handles tsmSonyRegisterTable.Click
        If SelectedDeviceIndex <> -1 Then
            Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                Case "Tahoe"
                    TahoeSonyRegister()
                Case "Sierra"
                    SierraSonyRegister()
                Case "SierraB"
                    SierraBSonyRegister()
                Case "Sequoia"
                    SequoiaSonyRegister()
                Case Else
                    MsgBox("Not a supported device")
            End Select
        Else
            MsgBox("Please select a valid device first in the tree view device manager and then launch this tool")
        End If
    End Sub

    ''' <summary>
    ''' Dispatches to the family routine for Tahoe, Sierra, SierraB or Sequoia.
    ''' </summary>
    Private Sub tsmNorrano_Click(sender As System.Object, e As System.EventArgs) Handles tsmNorrano.Click
        If SelectedDeviceIndex <> -1 Then
            Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                Case "Tahoe"
                    TahoeNorrano()
                Case "Sierra"
                    SierraNorrano()
                Case "SierraB"
                    SierraBNorrano()
                Case "Sequoia"
                    SequoiaNorrano()
                Case Else
                    MsgBox("Not a supported device")
            End Select
        Else
            MsgBox("Please select a valid device first in the tree view device manager and then launch this tool")
        End If
    End Sub

    ''' <summary>
    ''' Tahoe is not listed, so a Tahoe device gets the unsupported message.
    ''' </summary>
    Private Sub tsmTorritix_Click(sender As System.Object, e As System.EventArgs) Handles tsmTorritix.Click
        If SelectedDeviceIndex <> -1 Then
            Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                Case "Sierra"
                    SierraTorritix()
                Case "SierraB"
                    SierraBTorritix()
                Case "Sequoia"
                    SequoiaTorritix()
                Case Else
                    MsgBox("Not a supported device")
            End Select
        Else
            MsgBox("Please select a valid device first in the tree view device manager and then launch this tool")
        End If
    End Sub

    ''' <summary>
    ''' When the item is checked, the board is told to enter sniffer mode and the form switches to a
    ''' sniffer-only layout. When it is unchecked, the board is told to leave that mode and the
    ''' normal layout is restored.
    ''' </summary>
    Private Sub tsmI2cSniffer_Click(sender As System.Object, e As System.EventArgs) Handles tsmI2cSniffer.Click
        If tsmI2cSniffer.Checked Then

            'Send the command to the board first
            UsbIOBuffer(0) = &H2
            UsbIOBuffer(1) = &H0
            UsbIOBuffer(2) = &H21
            ' The enter and leave requests are the same except for this fourth byte: 1 when the
            ' item is checked, 0 when it is unchecked.
            UsbIOBuffer(3) = &H1
            ' The layout changes only when the transfer returns 0. Any other result leaves the
            ' form as it was and just shows the USB error text.
            If UsbTxRequest(4, 0, 10) = 0 Then


                ' The form narrows from 712 to 530 pixels because the tree view is hidden below.
                ' Telemetry polling, the toolbar and every top-level menu listed are turned off,
                ' and the status text tells the user how to get back.
                Size = New Size(530, 556)

                tsmEnableTelemetryUpdate.Checked = False
                CheckBoardStatus = False
                ToolStrip1.Enabled = False
                mnuCustomers.Enabled = False
                mnuDesignTool.Enabled = False
                mnuEmulators.Enabled = False
                mnuEngineering.Enabled = False
                mnuFile.Enabled = False
                mnuHelp.Enabled = False
                tsmForceI2cPMBusOk.Enabled = False
                tsmEnableTelemetryUpdate.Enabled = False
                tsmForceI2cPMBusOk.Enabled = False
                tssMessage.Text = "Back to normal operation. Uncheck i2c Sniffer."

                'since we are in the sniffer mode we don't need to see the tree view
                trvDeviceMgr.Visible = False

                'load and activate the i2c sniffer user control
                ucI2cSniffer = New i2cSnifferUC 'assign a new instance

                ' Each check creates a fresh control, and the uncheck branch removes and disposes
                ' it. This keeps one sniffer control on the form at a time.
                ucI2cSniffer.Location = New Point(2, 65)
                Me.Controls.Add(ucI2cSniffer)
            Else
                tssMessage.Text = "Error: check USB connection."
            End If
        Else
            'Send the command to the board first
            UsbIOBuffer(0) = &H2
            UsbIOBuffer(1) = &H0
            UsbIOBuffer(2) = &H21
            UsbIOBuffer(3) = &H0
            ' A failed leave request is only reported. The layout below is restored whether the
            ' transfer worked or not.
            If UsbTxRequest(4, 0, 10) <> 0 Then
                tssMessage.Text = "Error: check USB connection."
            End If

            'hide and dispose i2c sniffer user control
            Me.Controls.Remove(ucI2cSniffer)
            ' This relies on the control created by the earlier checked click still being in
            ' ucI2cSniffer.
            ucI2cSniffer.Dispose()

            Size = New Size(712, 556)
            trvDeviceMgr.Visible = True
            ' Telemetry is turned on here whatever its state was before sniffing, unlike the save
            ' handler, which restores the previous value.
            tsmEnableTelemetryUpdate.Checked = True
            CheckBoardStatus = True
            ToolStrip1.Enabled = True
            mnuCustomers.Enabled = True
            mnuDesignTool.Enabled = True
            mnuEmulators.Enabled = True
            mnuEngineering.Enabled = True
            mnuFile.Enabled = True
            mnuHelp.Enabled = True
            tsmForceI2cPMBusOk.Enabled = True
            tsmEnableTelemetryUpdate.Enabled = True
            tsmForceI2cPMBusOk.Enabled = True
            tssMessage.Text = "Ready"
        End If
        ResumeLayout()
    End Sub

    ''' <summary>
    ''' Expands or collapses only the device nodes of the selected group. The tree is indexed as
    ''' Nodes(0) for the root, its children for the groups and their children for the devices, so
    ''' tree indices must match Board group and device indices.
    ''' </summary>
    Private Sub tsmExpandCollapseLoopNodes_Click(sender As System.Object, e As System.EventArgs) Handles tsmExpandLoopNodes.Click
        Dim deviceIndex As Integer
        If tsmExpandLoopNodes.Checked Then
            'expand
            For deviceIndex = 0 To Board.Group(SelectedGroupIndex).NumberOfDevices - 1
                trvDeviceMgr.Nodes(0).Nodes(SelectedGroupIndex).Nodes(deviceIndex).Expand()
            Next
        Else
            'collapse
            For deviceIndex = 0 To Board.Group(SelectedGroupIndex).NumberOfDevices - 1
                trvDeviceMgr.Nodes(0).Nodes(SelectedGroupIndex).Nodes(deviceIndex).Collapse()
            Next
        End If
    End Sub

    ''' <summary>
    ''' Applies the same expand or collapse to the device nodes of every group, from 0 to
    ''' TotalGroups - 1.
    ''' </summary>
    Private Sub tsmExpandAllLoopNodes_Click(sender As System.Object, e As System.EventArgs) Handles tsmExpandAllLoopNodes.Click
        Dim groupIndex, deviceIndex As Integer
        If tsmExpandAllLoopNodes.Checked Then
            'expand
            For groupIndex = 0 To TotalGroups - 1
                For deviceIndex = 0 To Board.Group(groupIndex).NumberOfDevices - 1
                    trvDeviceMgr.Nodes(0).Nodes(groupIndex).Nodes(deviceIndex).Expand()
                Next
            Next
        Else
            'collapse
            For groupIndex = 0 To TotalGroups - 1
                For deviceIndex = 0 To Board.Group(groupIndex).NumberOfDevices - 1
                    trvDeviceMgr.Nodes(0).Nodes(groupIndex).Nodes(deviceIndex).Collapse()
                Next
            Next
        End If
    End Sub

    Private Sub tsmEnableHigh_Click(sender As System.Object, e As System.EventArgs) Handles tsmEnableHigh.Click
        EnableHigh()

    End Sub
    Private Sub tsmEnableLow_Click(sender As System.Object, e As System.EventArgs) Handles tsmEnableLow.Click
        EnableLow()

    End Sub

    ''' <summary>
    ''' Sends the enable request with fourth byte 1, then reads the status back. The label shows the
    ''' level the board reports, not the one requested, and the result of the first transfer is not
    ''' checked. For example, a reply byte &amp;H93 And &amp;H80 gives &amp;H80, so the label reads
    ''' "EN H". A reply of &amp;H13 gives 0, so it reads "EN L". A failed read gives "?".
    ''' </summary>
    Private Sub EnableHigh()
        UsbIOBuffer(0) = &H2
        UsbIOBuffer(1) = &H0
        UsbIOBuffer(2) = &H22
        UsbIOBuffer(3) = &H1

        UsbTxRequest(4, 0, 10)

        'now read the status command
        UsbIOBuffer(0) = &H2
        UsbIOBuffer(1) = &H0
        UsbIOBuffer(2) = &H1F
        UsbIOBuffer(3) = &H0

        If UsbTxRequest(4, 1, 10) = 0 Then
            If ((UsbIOBuffer(0)) And &H80) = &H80 Then
                EnableLevel = "EN H"
            Else
                EnableLevel = "EN L"
            End If
        Else
            EnableLevel = "?"
        End If
        tssEnable.Text = EnableLevel

    End Sub


    ''' <summary>
    ''' Works exactly like EnableHigh except that the fourth request byte is 0. The label again
    ''' comes from the status read-back.
    ''' </summary>
    Private Sub EnableLow()
        UsbIOBuffer(0) = &H2
        UsbIOBuffer(1) = &H0
        UsbIOBuffer(2) = &H22
        UsbIOBuffer(3) = &H0

        UsbTxRequest(4, 0, 10)

        'now read the status command
        UsbIOBuffer(0) = &H2
        UsbIOBuffer(1) = &H0
        UsbIOBuffer(2) = &H1F
        UsbIOBuffer(3) = &H0

        If UsbTxRequest(4, 1, 10) = 0 Then
            If ((UsbIOBuffer(0)) And &H80) = &H80 Then
                EnableLevel = "EN H"
            Else
                EnableLevel = "EN L"
            End If
        Else
            EnableLevel = "?"
        End If
        tssEnable.Text = EnableLevel

    End Sub

    Private Sub tsmPowerClientHelp_Click(sender As System.Object, e As System.EventArgs) Handles tsmPowerClientHelp.Click
        HelpDocuments.LaunchHelpFile(TahoeHelpDocuments.Main)
    End Sub

    ''' <summary>
    ''' Clicking the label toggles by its current text. "EN L" drives the line high and "EN H"
    ''' drives it low. "?" or any other text is treated like low, so it calls EnableHigh.
    ''' </summary>
    Private Sub tssEnable_Click(sender As System.Object, e As System.EventArgs) Handles tssEnable.Click

        Select Case tssEnable.Text
            Case "EN L" : EnableHigh()
            Case "EN H" : EnableLow()
            Case Else : EnableHigh()
        End Select

    End Sub


    ''' <summary>
    ''' Flips telemetry polling from the label's text and sets the menu item's check to match, so
    ''' both controls agree.
    ''' </summary>
    Private Sub tssTelemetry_Click(sender As System.Object, e As System.EventArgs) Handles tssTelemetry.Click
        If tssTelemetry.Text = "Telem On" Then
            CheckBoardStatus = False
            tsmEnableTelemetryUpdate.Checked = False
            tssTelemetry.Text = "Telem Off"
        Else
            CheckBoardStatus = True
            tsmEnableTelemetryUpdate.Checked = True
            tssTelemetry.Text = "Telem On"
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the label handler: the menu item's check state decides CheckBoardStatus, and the
    ''' label text follows it.
    ''' </summary>
    Private Sub tsmEnableTelemetryUpdate_Click(sender As System.Object, e As System.EventArgs) Handles tsmEnableTelemetryUpdate.Click
        If tsmEnableTelemetryUpdate.Checked Then
            CheckBoardStatus = True
            tssTelemetry.Text = "Telem On"
        Else
            CheckBoardStatus = False
            tssTelemetry.Text = "Telem Off"
        End If

    End Sub

    ''' <summary>
    ''' Fills in the selection from the tree only when no device index is set yet. Tree levels are:
    ''' 0 root, 1 group, 2 device, 3 a child of a device. For example, a level-3 node under device
    ''' node 2 of group node 1 gives SelectedGroupIndex 1 and SelectedDeviceIndex 2. With no node,
    ''' the root or a group selected, it resets the selection to the root and returns -1. Every
    ''' other path returns 0, including when an index was already set.
    ''' </summary>
    Private Function TerribleSpaghettiHack() As Integer

        If SelectedDeviceIndex = -1 Then
            If trvDeviceMgr.SelectedNode Is Nothing OrElse (trvDeviceMgr.SelectedNode.Level = 0 Or trvDeviceMgr.SelectedNode.Level = 1) Then
                MsgBox("Please select a valid device.", MsgBoxStyle.Information)
                trvDeviceMgr.SelectedNode = trvDeviceMgr.Nodes(0)
                SelectedGroupIndex = 0 : SelectedDeviceIndex = -1
                Return -1
            ElseIf trvDeviceMgr.SelectedNode.Level = 2 Then
                SelectedGroupIndex = trvDeviceMgr.SelectedNode.Parent.Index
                SelectedDeviceIndex = trvDeviceMgr.SelectedNode.Index
            ElseIf trvDeviceMgr.SelectedNode.Level = 3 Then
                SelectedGroupIndex = trvDeviceMgr.SelectedNode.Parent.Parent.Index
                SelectedDeviceIndex = trvDeviceMgr.SelectedNode.Parent.Index
            End If
        End If

        Return 0

    End Function

    ''' <summary>
    ''' Only level-1 nodes, the groups directly under the root, accept a label edit. Editing the
    ''' root, a device or anything deeper is cancelled.
    ''' </summary>
    Private Sub trvDeviceMgr_BeforeLabelEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles trvDeviceMgr.BeforeLabelEdit
        'test to see if the selected node is not the bottom level
        If Not trvDeviceMgr.SelectedNode.Level = 1 Then
            'Cancel the edit attempt
            e.CancelEdit = True
        End If
    End Sub

    ''' <summary>
    ''' Keeps a single instance of this form. A new one is built only when none exists or the old
    ''' one has been disposed. An open one is brought to the front, and a hidden one is shown
    ''' without blocking the main form.
    ''' </summary>
    Private Sub tsmIntelVR14_Click(sender As System.Object, e As System.EventArgs) Handles tsmIntelVR14.Click
        If frmSierraBVR14 Is Nothing OrElse frmSierraBVR14.IsDisposed Then frmSierraBVR14 = New SierraBVR14(0)
        If frmSierraBVR14.Visible Then
            frmSierraBVR14.BringToFront()
        Else
            frmSierraBVR14.Show()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the mode menu each time the menu header is clicked.
    ''' </summary>
    Private Sub mnuDesignTool_Click(sender As System.Object, e As System.EventArgs) Handles mnuDesignTool.Click
        SetModeMenu()
    End Sub

    ''' <summary>
    ''' Copies the chosen license file to LicenseKey.LicenseFullPath, creating the storage folder
    ''' first if it is missing. The new license is picked up only after a restart, as the success
    ''' message says.
    ''' </summary>
    Private Sub tsmActivateLicense_Click(sender As System.Object, e As System.EventArgs) Handles tsmActivateLicense.Click
        Dim oFileDialog = New OpenFileDialog
        Dim oFileDialogResult As DialogResult

        With oFileDialog
            .DefaultExt = "txt"
            .Filter = "License Files (*.txt)|*.txt|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Open File"
            .CheckFileExists = False
            .InitialDirectory = SpecialDirectories.Desktop
            oFileDialogResult = .ShowDialog()
        End With

        ' CheckFileExists is False, so the dialog can return OK for a typed path that doesn't
        ' exist. File.Exists sends that case to the error message instead of the copy.
        If oFileDialogResult = DialogResult.OK And File.Exists(oFileDialog.FileName) Then

            ' File.Copy without the overwrite flag throws if the target already exists, so any
            ' older license file is deleted first.
            If File.Exists(LicenseKey.LicenseFullPath) Then
                File.Delete(LicenseKey.LicenseFullPath)
            End If

            If Not Directory.Exists(LicenseKey.LicenseStorageLocation) Then
                Directory.CreateDirectory(LicenseKey.LicenseStorageLocation)
            End If
            File.Copy(oFileDialog.FileName, LicenseKey.LicenseFullPath)

            oFileDialog.Dispose()
            oFileDialog = Nothing

            MsgBox("License file successfully copied." & vbCrLf _
                   & "Please restart the GUI to load the license file.",
                   MsgBoxStyle.Information,
                   "License file loaded")
        ElseIf oFileDialogResult <> DialogResult.Cancel Then
            ' Shown for any result other than OK or Cancel, and for OK with a file that doesn't
            ' exist. It points the user at Application.StartupPath to copy the file by hand.
            MsgBox("An unexpected error occurred while attempting to copy the license file into" & _
                   " the appropriate directory. Please manually copy the license file into the following directory: " & vbCrLf & _
                   Application.StartupPath, MsgBoxStyle.Exclamation, "Could not copy license file")
        End If
    End Sub

    ''' <summary>
    ''' Each Malibu variant first asks the user to confirm. Answering No leaves before any wizard
    ''' opens. Any other family gets "Invalid Device Selected".
    ''' </summary>
    Private Sub tsmMalibuDesignWizard_Click(sender As System.Object, e As System.EventArgs) Handles tsmMalibuDesignWizard.Click

        If SelectedDeviceIndex <> -1 Then

            Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                Case "Malibu"
                    Dim frmContainer As New Form

                    If MsgBox("WARNING: Disable the device before continuing. Leaving the device enabled while using the Design Wizard may cause issues. Do you wish to continue?", _
                              MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Exit Sub
                    End If

                    MalibuDesignWizard()
                Case "MalibuR1"
                    Dim frmContainer As New Form

                    If MsgBox("WARNING: Disable the device before continuing. Leaving the device enabled while using the Design Wizard may cause issues. Do you wish to continue?", _
                              MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Exit Sub
                    End If
                    MalibuR1DesignWizard()
                Case "MalibuR2"
                    If MsgBox("WARNING: Disable the device before continuing. Leaving the device enabled while using the Design Wizard may cause issues. Do you wish to continue?", _
                              MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Exit Sub
                    End If
                    MalibuR2DesignWizard()

                Case Else
                    MsgBox("Invalid Device Selected")

            End Select

        Else
            MsgBox("Please select a valid device first in the tree view device manager and then launch this tool")

        End If

    End Sub

    ''' <summary>
    ''' After ShowDialog closes, the form is hidden rather than disposed unless it disposes itself:
    ''' one that is not showing is made anew for the selected device.
    ''' </summary>
    Private Sub MalibuDesignWizard()
        ' The constructor receives the PartNumber of the selected device, so the group and device
        ' indices must be valid when this runs.
        If frmMalibuWizardInitialConfigSelection Is Nothing OrElse frmMalibuWizardInitialConfigSelection.IsDisposed OrElse Not frmMalibuWizardInitialConfigSelection.Visible Then
            frmMalibuWizardInitialConfigSelection = New MalibuWizardInitialConfigSelection(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber)
        End If
        If frmMalibuWizardInitialConfigSelection.Visible Then
            frmMalibuWizardInitialConfigSelection.BringToFront()

        Else
            ' ShowDialog blocks this handler until the wizard closes.
            frmMalibuWizardInitialConfigSelection.ShowDialog()
        End If
    End Sub


End Class
