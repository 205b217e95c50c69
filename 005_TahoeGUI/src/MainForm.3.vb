' Refreshes the main window on each tick of Timer1: the status strip shows whether the USB dongle
' is online, in bootloader mode or offline, and the tick may offer a dongle firmware update. It
' then enables or disables the design-tool menus and toolbar buttons to suit the family of the
' device selected in the device tree and the board's user level. DisableDesignTools turns off the
' shared set of tools, and EnableDesignTools turns on the set that fits the device family. The
' tick often calls DisableDesignTools first and then switches selected items back on, so the order
' of those calls matters.
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer stays off while the handler runs, because MsgBox and ShowDialog below keep
        ' processing messages and could otherwise start another tick inside this one. It is
        ' switched back on only at the end.
        Timer1.Enabled = False
        'Update tool strip's hardware revision, status line , bus voltage readings
        If UsbOk And StatusBarOnlineMode Then
            If LegacyDongle Then
                MsgBox("PowerClient GUI requires USB005 dongle. Please contact Contoso FAE.")
                ' This exit path returns with the timer still disabled, so no further ticks run
                ' while the application shuts down.
                Application.Exit()
                Exit Sub
            End If
            If BootloaderMode Then
                tssHardware.BackColor = Color.Yellow
                ' In bootloader mode only the hardware label changes (yellow, with a " BL"
                ' suffix). OnLineMode, the USB icon, the bus voltage and the update check are all
                ' left as they were.
                tssHardware.Text = DonglePN & DongleRev & " BL"
            Else
                tssOnline.Text = "Online"
                'test telemetry item in menu strip and toolbar
                OnLineMode = True
                If tsmEnableTelemetryUpdate.Checked Then tssTelemetry.Text = "Telem On"

                tssUSB.Image = My.Resources.USB_Green

                tssHardware.BackColor = Color.White
                tssHardware.Text = DonglePN & DongleRev & " v" & CurrentMajorVersion.ToString & "." & CurrentMinorVersion.ToString

                tssBusVoltage.Text = BusVoltage

                ' Prompts when the latest version is newer than the current one. Example: current
                ' 2.3 and latest 2.5 prompt on the minor number, and current 2.9 and latest 3.0
                ' prompt on the major number. A current major version of 0 never prompts, and once
                ' DoNotUpdate is set the check is skipped on every later tick.
                If (((LatestMajorVersion = CurrentMajorVersion And LatestMinorVersion > CurrentMinorVersion) Or (LatestMajorVersion > CurrentMajorVersion)) And CurrentMajorVersion > 0 And Not DoNotUpdate) Then
                    If (MsgBox("Newer USB dongle firmware is available. Update?", vbYesNo)) = vbYes Then
                        Dim DownloadAlert As New TahoeGUI.DownloadForm
                        ' The hex file must sit in the startup folder and be named after the
                        ' dongle part number. Example: "USB005" gives "USB005_GardeTo.hex".
                        DongleHexFile = Windows.Forms.Application.StartupPath & "\" & DonglePN & "_GardeTo.hex"
                        DownloadAlert.SetHexFile = DongleHexFile
                        If File.Exists(DongleHexFile) Then
                            DownloadAlert.ShowDialog()
                        Else
                            MsgBox(DonglePN & "_GardeTo.hex is missing", MsgBoxStyle.Critical)
                            ' The flag is set here and when the user answers No, so a missing file
                            ' or a refusal is not asked about again on the next tick. After a
                            ' completed download dialog the flag stays clear, and the comparison
                            ' runs again.
                            DoNotUpdate = True
                        End If
                        ' The form is disposed on both paths, whether or not the dialog was shown.
                        DownloadAlert.Dispose()
                    Else
                        DoNotUpdate = True
                    End If
                End If
            End If
        Else  'offline
            tssOnline.Text = "Offline"
            OnLineMode = False
            tssTelemetry.Text = "Telem Off"
            tssHardware.Text = "USBxxx v00.00"
            tssBusVoltage.Text = "0.0V"
            tssHardware.BackColor = Color.White
            tssUSB.Image = My.Resources.USB_Red
            ' While offline, every status field is reset to a placeholder and the device tree is
            ' cleared. UpdateTreeView below still runs on each tick.
            ClearTreeView() 'clear device mgr tree
        End If
        ' The I2C speed and enable level are refreshed in every mode, including offline and
        ' bootloader.
        tssI2cSpeed.Text = I2CSpeed
        tssEnable.Text = EnableLevel

        UpdateTreeView()


        ' With no devices at all, the design tools are disabled without looking at the selection.
        If TotalDevices = 0 Then
            DisableDesignTools()
        ElseIf Not trvDeviceMgr.SelectedNode Is Nothing And Not SelectedDeviceIndex = -1 Then
            ':::::::::update tool strip and buttons ::::::::::::::::::::
            If trvDeviceMgr.SelectedNode.Level >= 2 Then
                mnuDesignTool.Enabled = True
                If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family = "Malibu" Then
                    ' DisableDesignTools clears everything first, and then only the Malibu subset
                    ' is switched back on. Calling it after these lines would undo them.
                    DisableDesignTools()
                    tsmMalibuDesignWizard.Enabled = True
                    tsbTelemetry.Enabled = True
                    tsmTelemetry.Enabled = True
                    tsmIntelSVID.Enabled = True
                    tsmPMBus.Visible = True
                    tsmPMBus.Enabled = True
                ElseIf Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family = "MalibuR1" Or Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family = "MalibuR2" Then
                    DisableDesignTools()
                    tsmMalibuDesignWizard.Enabled = True
                    tsbTelemetry.Enabled = True
                    tsmTelemetry.Enabled = True
                    tsbVoutSettings.Enabled = True
                    tsmVoutSettings.Enabled = True
                    tsbInputSettings.Enabled = True
                    tsmInputSettings.Enabled = True
                    ' Privileged user levels get SVID and PMBus for both revisions. Other users
                    ' get PMBus instead of SVID for the four listed part numbers, and SVID without
                    ' PMBus for any other part.
                    If Board.UserLevel = "MOUNTAIN" Or Board.UserLevel = "FAE" Or Board.UserLevel = "POWERUSER" Then
                        tsmIntelSVID.Enabled = True
                        tsmPMBus.Visible = True
                        tsmPMBus.Enabled = True
                    Else
                        If (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = PN_TDA38740R1 Or Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = PN_TDA38740R2) Then
                            tsmIntelSVID.Enabled = False
                            tsmPMBus.Visible = True
                            tsmPMBus.Enabled = True
                        ElseIf (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = PN_TDA38640R1 Or Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = PN_TDA38640R2) Then
                            tsmIntelSVID.Enabled = False
                            tsmPMBus.Visible = True
                            tsmPMBus.Enabled = True
                        Else
                            tsmIntelSVID.Enabled = True
                            tsmPMBus.Visible = False
                            tsmPMBus.Enabled = False
                        End If
                    End If
                Else
                    tsmMalibuDesignWizard.Enabled = False
                    ' For any family not handled above, EnableDesignTools decides which items to
                    ' turn on, using the family's own rules.
                    EnableDesignTools()
                End If
                ' This runs after the family branches, so it re-enables the engineering, customer
                ' and emulator menus for privileged levels even after DisableDesignTools has
                ' turned them off for the Malibu families.
                If Board.UserLevel = "MOUNTAIN" Or Board.UserLevel = "FAE" Or Board.UserLevel = "POWERUSER" Then
                    tsbRegisterTable.Enabled = True
                    mnuEngineering.Enabled = True
                    mnuCustomers.Enabled = True
                    mnuEmulators.Enabled = True
                End If
            Else
                tsmMalibuDesignWizard.Enabled = False
                mnuDesignTool.Enabled = False
                DisableDesignTools()

            End If
        Else
            mnuDesignTool.Enabled = False
        End If


        'Screen update for device
        If RegisterModified = True Then
            ' The Contains check appends the modified marker to the window title only once,
            ' however many ticks see RegisterModified set.
            If Text.Contains("*") = False Then Text = Text + "*"
        End If
        Timer1.Enabled = True
    End Sub
    Private Sub EnableDesignTools()
        ' Nothing changes unless both a group and a device are selected. An index of -1 on either
        ' side leaves every item as it was.
        If Not SelectedDeviceIndex = -1 And Not SelectedGroupIndex = -1 Then

            'update menu strip

            mnuEngineering.Enabled = True
            mnuCustomers.Enabled = True
            mnuEmulators.Enabled = True


            ' Each listed family turns on only its own items and leaves all others untouched. The
            ' caller is expected to have disabled the full set first, otherwise items from a
            ' previous selection stay enabled.
            Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                Case "Opus"
                    tsmPMBus.Visible = True
                    tsmPMBus.Enabled = True
                    tsbTelemetry.Enabled = True
                    tsmTelemetry.Enabled = True
                Case "ManhattanSVID"
                    tsbTelemetry.Enabled = True
                    tsmTelemetry.Enabled = True
                ' Besides enabling its tools, this case is the only one here that makes mnuMalibu
                ' visible. DisableDesignTools does not hide that menu again.
                Case "Malibu", "MalibuR1", "MalibuR2"
                    tsmPMBus.Visible = True
                    tsmPMBus.Enabled = True
                    tsbTelemetry.Enabled = True
                    tsmTelemetry.Enabled = True
                    mnuMalibu.Visible = True
                Case Else
                    ' Every family not named above gets the full register-level tool set.
                    tsbConfigComparator.Enabled = True

                    tsbInputSettings.Enabled = True
                    tsbOnOffSettings.Enabled = True
                    tsbPhaseFrequency.Enabled = True
                    tsbTempSettings.Enabled = True
                    tsbCurrentSense.Enabled = True
                    tsbFeedbackLoop.Enabled = True
                    tsbNonlinearControl.Enabled = True
                    tsbVoutSettings.Enabled = True
                    tsbTelemetry.Enabled = True
                    tsbPowerStateTransition.Enabled = True

                    tsmPhaseFrequency.Enabled = True
                    tsmInputSettings.Enabled = True
                    tsmVoutSettings.Enabled = True
                    tsmCurrentSense.Enabled = True
                    tsmTempSettings.Enabled = True
                    tsmOnOffSettings.Enabled = True
                    tsmFeedbackLoop.Enabled = True
                    tsmNonlinearControl.Enabled = True
                    tsmPowerStateTransition.Enabled = True
                    tsmCurrentBalance.Enabled = True

                    tsmTelemetry.Enabled = True
                    tsmMFRInfo.Enabled = True
                    tsmMultiFunction.Enabled = True
                    tsmMISC.Enabled = True
                    tsmOverclocking.Enabled = True
                    tsmManualVIDControl.Enabled = True
                    tsmBriveria.Enabled = True
                    tsmBriveriaRegisterTable.Enabled = True
                    tsmNorrano.Enabled = True
                    tsmSonyRegisterTable.Enabled = True

                    ' PMBus and PMBus Configuration are shown only for Sierra, SierraB and
                    ' Sequoia. For any other family in this branch they are explicitly hidden.
                    If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family = "Sierra" Or Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family = "SierraB" Or Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family = "Sequoia" Then
                        tsmPMBus.Visible = True
                        tsmPMBus.Enabled = True
                        tsmPMBusConfiguration.Visible = True
                        tsmPMBusConfiguration.Enabled = True
                    Else
                        tsmPMBus.Visible = False
                        tsmPMBus.Enabled = False
                        tsmPMBusConfiguration.Visible = False
                        tsmPMBusConfiguration.Enabled = False
                    End If

                    If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family = "SierraB" Then
                        tsmCopyLoopAToLoopB.Visible = True
                        tsmCopyLoopBtoLoopA.Visible = True
                        ' The copy-loop items are judged from the cached register values of the
                        ' selected device, read on every tick.
                        Dim CurrentLoopMode As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LOOP_MODE)
                        Dim Loop0_NPH_MAX As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_NPH_MAX)
                        Dim Loop1_NPH_MAX As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_MAX)
                        ' Copying is blocked when the loop mode is 1 or 6, or when the two loops
                        ' allow different maximum phase counts. Example: mode 2 with LP0 and LP1
                        ' both at 4 enables both copy items, while LP1 at 3 disables them.
                        If CurrentLoopMode = 1 Or CurrentLoopMode = 6 Then
                            tsmCopyLoopAToLoopB.Enabled = False
                            tsmCopyLoopBtoLoopA.Enabled = False
                        ElseIf Loop0_NPH_MAX <> Loop1_NPH_MAX Then
                            tsmCopyLoopAToLoopB.Enabled = False
                            tsmCopyLoopBtoLoopA.Enabled = False
                        Else
                            tsmCopyLoopAToLoopB.Enabled = True
                            tsmCopyLoopBtoLoopA.Enabled = True
                        End If
                    ElseIf Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family = "Sequoia" Then
                        tsmCopyLoopAToLoopB.Visible = True
                        tsmCopyLoopBtoLoopA.Visible = True
                        Dim CurrentLoopMode As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LOOP_MODE)
                        Dim Loop0_NPH_MAX As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX)
                        Dim Loop1_NPH_MAX As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX)
                        If CurrentLoopMode = 1 Or CurrentLoopMode = 6 Then
                            tsmCopyLoopAToLoopB.Enabled = False
                            tsmCopyLoopBtoLoopA.Enabled = False
                        ElseIf Loop0_NPH_MAX <> Loop1_NPH_MAX Then
                            tsmCopyLoopAToLoopB.Enabled = False
                            tsmCopyLoopBtoLoopA.Enabled = False
                        Else
                            tsmCopyLoopAToLoopB.Enabled = True
                            tsmCopyLoopBtoLoopA.Enabled = True
                        End If
                    Else
                        ' For any other family the copy items are hidden, and their Enabled state
                        ' is left as it was.
                        tsmCopyLoopAToLoopB.Visible = False
                        tsmCopyLoopBtoLoopA.Visible = False
                    End If
            End Select

        End If
    End Sub
    ''' <summary>
    ''' Turns off the whole shared tool set, hides both PMBus menus and disables, but does not hide,
    ''' the two copy-loop items. It leaves the Malibu wizard, mnuMalibu, the design-tool menu, the
    ''' register table and the comparator button alone, so callers set those themselves.
    ''' </summary>
    Private Sub DisableDesignTools()

        mnuEngineering.Enabled = False
        mnuCustomers.Enabled = False
        mnuEmulators.Enabled = False


        tsbInputSettings.Enabled = False
        tsbOnOffSettings.Enabled = False
        tsbPhaseFrequency.Enabled = False
        tsbTempSettings.Enabled = False
        tsbCurrentSense.Enabled = False
        tsbFeedbackLoop.Enabled = False
        tsbNonlinearControl.Enabled = False
        tsbVoutSettings.Enabled = False
        tsbTelemetry.Enabled = False
        tsbPowerStateTransition.Enabled = False

        tsmPhaseFrequency.Enabled = False
        tsmInputSettings.Enabled = False
        tsmVoutSettings.Enabled = False
        tsmCurrentSense.Enabled = False
        tsmTempSettings.Enabled = False
        tsmOnOffSettings.Enabled = False
        tsmFeedbackLoop.Enabled = False
        tsmNonlinearControl.Enabled = False
        tsmPowerStateTransition.Enabled = False
        ' SVID, SVI2 and PWM are disabled here but never enabled by EnableDesignTools. Only the
        ' Malibu branches of the timer tick turn SVID back on.
        tsmIntelSVID.Enabled = False
        tsmAMDSVI2.Enabled = False
        tsmNvidiaPWM.Enabled = False
        tsmCurrentBalance.Enabled = False

        tsmTelemetry.Enabled = False
        tsmMFRInfo.Enabled = False
        tsmMultiFunction.Enabled = False
        tsmMISC.Enabled = False
        tsmOverclocking.Enabled = False
        tsmManualVIDControl.Enabled = False
        tsmBriveria.Enabled = False
        tsmBriveriaRegisterTable.Enabled = False
        tsmNorrano.Enabled = False
        tsmSonyRegisterTable.Enabled = False

        tsmPMBus.Visible = False
        tsmPMBus.Enabled = False
        tsmPMBusConfiguration.Visible = False
        tsmPMBusConfiguration.Enabled = False

        tsmCopyLoopAToLoopB.Enabled = False
        tsmCopyLoopBtoLoopA.Enabled = False
    End Sub

End Class
