Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization.Charting
Imports TahoeGUI.LibUsbDotNet
Imports TahoeGUI.LibUsbDotNet.Main
Imports System.Environment
Imports System.Math

Partial Public Class MainForm
    Inherits Form
    Implements INotifyPropertyChanged

#Region "Form Functions"

    ''' <summary>
    ''' Repaints every group, device and loop node of trvDeviceMgr from GlobalVariables.Board. It
    ''' sets labels, readings and status icons, and runs the one-time read or write for newly
    ''' connected devices. Root, group and device nodes must follow Board.Group and Device order and
    ''' counts, or the index lookups throw.
    ''' </summary>
    Private Sub UpdateTreeView()
        ' Counts the Loop A faults of the current device. It is reset at the top of each device,
        ' so it never carries a value from one device or group to the next.
        Dim nLoopsFault As Integer '20190409
        ' Loop B fault count. It is zeroed for every device, even when the Loop B branch is
        ' skipped, so the device icon test further down sees 0 for devices without an enabled Loop
        ' B.
        Dim nLoopsFaultB As Integer '20190412
        ' Loop C fault count. It is zeroed for every device the same way, so only devices that
        ' enter the Loop C branch can add to it.
        Dim nLoopsFaultC As Integer '20190425
        ' Board-wide counter that is never reset inside the loops. Each faulted loop of any device
        ' adds one, and so does each faulted group. The root icon test at the end therefore only
        ' checks whether it is above zero.
        Dim nLoops As Integer = 0 '20190412
        ' Holds the LP1_NPH_MAX value read in the family select below. Only whether it is above
        ' zero matters: zero shows Loop B as Disabled.
        Dim nLoopBExist As Integer '2019413
        ' Holds LP2_NPH_MAX for Opus and 0 for every other listed family. Zero makes Loop C show
        ' as Disabled.
        Dim nLoopCExist As Integer '20190425
        ' Assigned only in the PMBus part-number branch below, and used only on the Loop A label
        ' there.
        Dim strPage8Bit As String 'Page of the device in 8 bits
        ' Becomes True once any group has a device with i2cOK = 2. While online, a False value
        ' here sends the root icon to 0 at the end.
        Dim TreeGood As Boolean = False
        ' BN indexes both Board.Group and the children of the root node. A group on the board
        ' without a matching tree node makes the Nodes(BN) lookup throw.
        For BN = 0 To GlobalVariables.Board.Group.Count - 1
            ' Tree layout: Nodes(0) is the board root, Nodes(BN) a group, Nodes(DN) a device, and
            ' its children 0, 1 and 2 are loops A, B and C.
            With GlobalVariables.Board.Group(BN)
                ' Per-group count of devices that have i2cOK = 2 and at least one faulted loop.
                ' Any value above zero turns the group icon to 3.
                Dim nDevicesFault As Integer = 0
                ' Per-group flag, reset for each group. A group with no device at i2cOK = 2
                ' therefore gets icon 0, even when other groups are good.
                Dim TreeB2 As Boolean = False
                'Check the Sync state
                For DN = 0 To .Device.Count - 1
                    ' When offline, nothing in this pre-pass runs. The status bar keeps its
                    ' current text until the end of the method sets it to "Ready".
                    If GlobalVariables.OnLineMode Then
                        ' This pre-pass uses the same test as the sync step further down. If any
                        ' device will be read or written this pass, it shows the orange status
                        ' first, because those calls hold the UI thread for a while.
                        If GlobalVariables.Board.Group(BN).Device(DN).i2cOK = 2 And (trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).ImageIndex = 4 Or trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).ImageIndex <= 1) Then
                            ' Every matching device sets the same color and text again. The
                            ' message stays until the last lines of this method replace it.
                            tssMessage.BackColor = Color.Orange
                            tssMessage.Text = "Syncing with devices..."
                            ' Refresh forces the status bar to repaint now. Otherwise the message
                            ' would not appear until the blocking register traffic below has
                            ' finished.
                            Me.Refresh()
                        End If
                    End If
                Next
                ' Each device is handled fully here: loop labels and icons first, then its own
                ' label, sync and icon.
                For DN = 0 To .Device.Count - 1
                    ' All three counters are cleared before the family select. The device icon
                    ' decision later in this iteration then uses only this device's faults.
                    nLoopsFault = 0 '20190409
                    nLoopsFaultB = 0
                    nLoopsFaultC = 0
                    ' Family is compared as an exact string. A family not named in any case adds
                    ' no Loop A faults, so its loop icon shows 2 whenever i2cOK is 2.
                    Select Case .Device(DN).Family
                        Case "Tahoe"
                            ' Both the fault table and LoopAFault need at least 96 entries here,
                            ' indices 0 to 95, or the lookup throws.
                            For LoopA = 0 To 95
                                ' Counts only the table entries not marked "?". Each counted
                                ' LoopAFault value is added as is, so a value above 1 adds more
                                ' than one fault.
                                If TahoeModule.TahoeFaults(LoopA) <> "?" Then
                                    ' For example, suppose entries 3 and 10 are the only ones not
                                    ' marked "?" and LoopAFault holds 1 at both. The count becomes
                                    ' 2, and the Loop A icon turns to 3.
                                    nLoopsFault += GlobalVariables.Board.Group(BN).Device(DN).LoopAFault(LoopA)
                                End If
                            Next
                        Case "Sierra"
                            ' Reads SVI2_ENABLE_CFG from the Sierra register map. The same
                            ' registers are read again for Loop B and for the protocol label
                            ' further down.
                            Dim register1 As Integer = UsbCommandModule.GetRegisterValue(BN, DN, SierraRegisterModule.Sierra.SVI2_ENABLE_CFG)
                            Dim spare5 As String = UtilityModule.Int2Bin(UsbCommandModule.GetRegisterValue(BN, DN, SierraRegisterModule.Sierra.LP0_SPARE_CFG5), 16)
                            ' Keeps the first two characters of the 16-character binary string.
                            ' For example, a string starting with "01" yields "01".
                            spare5 = spare5.Substring(0, 2)
                            ' Fault table 1 is used exactly when SVI2_ENABLE_CFG is 0 and the
                            ' spare bits are "00". That is the same combination the protocol label
                            ' below shows as "Intel SVID". Every other setting uses table 2.
                            If register1 = 0 And spare5 = "00" Then
                                ' Table 1 path, taken only when register1 = 0 and spare5 = "00".
                                For LoopA = 0 To 95
                                    If SierraModule.SierraFaults1(LoopA) <> "?" Then
                                        nLoopsFault += GlobalVariables.Board.Group(BN).Device(DN).LoopAFault(LoopA)
                                    End If
                                Next
                            Else
                                ' Table 2 path for any other pair. For example, register1 = 1 with
                                ' "00" lands here, and so does register1 = 0 with "01".
                                For LoopA = 0 To 95
                                    If SierraModule.SierraFaults2(LoopA) <> "?" Then
                                        nLoopsFault += GlobalVariables.Board.Group(BN).Device(DN).LoopAFault(LoopA)
                                    End If
                                Next
                            End If
                        Case "SierraB"
                            ' SierraB repeats the Sierra test with its own register map and its
                            ' own pair of fault tables.
                            Dim register1 As Integer = UsbCommandModule.GetRegisterValue(BN, DN, SierraBRegisterModule.SierraB.SVI2_ENABLE_CFG)
                            Dim spare5 As String = UtilityModule.Int2Bin(UsbCommandModule.GetRegisterValue(BN, DN, SierraBRegisterModule.SierraB.LP0_SPARE_CFG5), 16)
                            spare5 = spare5.Substring(0, 2)
                            ' Same rule as Sierra: table 1 is used only for register1 = 0 together
                            ' with "00".
                            If register1 = 0 And spare5 = "00" Then
                                For LoopA = 0 To 95
                                    If SierraBModule.SierraBFaults1(LoopA) <> "?" Then
                                        nLoopsFault += GlobalVariables.Board.Group(BN).Device(DN).LoopAFault(LoopA)
                                    End If
                                Next
                            Else
                                For LoopA = 0 To 95
                                    If SierraBModule.SierraBFaults2(LoopA) <> "?" Then
                                        nLoopsFault += GlobalVariables.Board.Group(BN).Device(DN).LoopAFault(LoopA)
                                    End If
                                Next
                            End If

                        Case "Sequoia"
                            ' For Loop A, Sequoia reads its own register map and uses the Sequoia
                            ' fault tables. For Loop B existence, the Loop B faults and the
                            ' protocol label, it is grouped with SierraB and uses the SierraB map
                            ' and tables.
                            Dim register1 As Integer = UsbCommandModule.GetRegisterValue(BN, DN, SequoiaRegisterModule.Sequoia.SVI2_ENABLE_CFG)
                            Dim spare5 As String = UtilityModule.Int2Bin(UsbCommandModule.GetRegisterValue(BN, DN, SequoiaRegisterModule.Sequoia.LP0_SPARE_CFG5), 16)
                            spare5 = spare5.Substring(0, 2)
                            If register1 = 0 And spare5 = "00" Then
                                For LoopA = 0 To 95
                                    If SequoiaModule.SequoiaFaults1(LoopA) <> "?" Then
                                        nLoopsFault += GlobalVariables.Board.Group(BN).Device(DN).LoopAFault(LoopA)
                                    End If
                                Next
                            Else
                                For LoopA = 0 To 95
                                    If SequoiaModule.SequoiaFaults2(LoopA) <> "?" Then
                                        nLoopsFault += GlobalVariables.Board.Group(BN).Device(DN).LoopAFault(LoopA)
                                    End If
                                Next
                            End If
                        Case "Opus"
                            ' Opus faults are counted over entries 0 to 62, unlike the 96 used by
                            ' the other families.
                            For LoopA = 0 To 62
                                ' OpusFaults and LoopAFault need at least 63 entries here.
                                If OpusModule.OpusFaults(LoopA) <> "?" Then
                                    nLoopsFault += GlobalVariables.Board.Group(BN).Device(DN).LoopAFault(LoopA)
                                End If
                            Next
                        Case "ManhattanSVID"
                            ' Checks LoopAFault indices 7, 6, 5, 4 and 3. Any nonzero flag counts
                            ' as one fault.
                            For i = 0 To 4 'Protection Flags
                                If GlobalVariables.Board.Group(BN).Device(DN).LoopAFault(7 - i) Then
                                    ' Indices 0 to 2 are never checked for this family. Flags set
                                    ' there leave the Loop A icon at 2.
                                    nLoopsFault += 1
                                End If
                            Next
                        ' Malibu and its R1 and R2 variants share one check. No register read is
                        ' needed to choose a table for them.
                        Case "Malibu", "MalibuR1", "MalibuR2"
                            ' Checks LoopAFault indices 7 down to 0, so all eight flags count.
                            For i = 0 To 7 'Protection Flags
                                If GlobalVariables.Board.Group(BN).Device(DN).LoopAFault(7 - i) Then
                                    nLoopsFault += 1
                                End If
                            Next
                    End Select

                    ' Chooses the Loop A label format by part number, separately from Family. The
                    ' Loop B and Loop C labels never consult this list and never show an address.
                    Select Case .Device(DN).PartNumber
                        Case "IR38163", "IR38263", "IR38363", DeviceClassConstants.PN_TDA38640, DeviceClassConstants.PN_TDA38641, DeviceClassConstants.PN_TDA38740, DeviceClassConstants.PN_TDA38640R1, DeviceClassConstants.PN_TDA38641R1, DeviceClassConstants.PN_TDA38740R1
                            If GlobalVariables.Use8BitAddress Then
                                ' Uses the PMBus address of the first loop. In 8-bit mode the
                                ' 7-bit address is doubled, so 0x40 becomes 0x80. PadLeft keeps
                                ' two digits, so 0x05 shows as "05".
                                strPage8Bit = Hex(GlobalVariables.Board.Group(BN).Device(DN).LoopNumber(0).PMBusAddress * 2).PadLeft(2, "0")
                            Else
                                ' Without 8-bit mode the stored address is shown as it is. For
                                ' example, 0x40 shows as "40".
                                strPage8Bit = Hex(GlobalVariables.Board.Group(BN).Device(DN).LoopNumber(0).PMBusAddress).PadLeft(2, "0")
                            End If
                            ' Readings are shown only when online and the board answers. Otherwise
                            ' the label carries the address alone.
                            If Not GlobalVariables.OnLineMode Or Not UsbCommandModule.CheckBoardStatus Then
                                ' VB's Or evaluates both sides, so CheckBoardStatus is called for
                                ' each label even when offline. Its result only changes the label
                                ' when online.
                                trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(0).Text = "Loop A : pmb=0x" & strPage8Bit
                            Else
                                ' Format rounds to the given decimals and appends the unit. A Vout
                                ' of 0.85 shows as "0.850V", an Iout of 12.3 as "12.30A", and a
                                ' temperature of 45 as "45.0°C".
                                trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(0).Text = "Loop A : pmb=0x" & strPage8Bit & "   Vout=" & Format(GlobalVariables.Board.Group(BN).Device(DN).LoopAVout, "0.000V") & "    Iout=" & Format(GlobalVariables.Board.Group(BN).Device(DN).LoopAIout, "0.00A") & "    T=" & Format(GlobalVariables.Board.Group(BN).Device(DN).LoopATemp, "0.0°C")
                            End If
                        ' Every part number outside the list gets a Loop A label without the PMBus
                        ' address.
                        Case Else
                            If Not GlobalVariables.OnLineMode Or Not UsbCommandModule.CheckBoardStatus Then
                                trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(0).Text = "Loop A"
                            Else
                                ' Uses the same three formats as the PMBus label, without the
                                ' address prefix.
                                trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(0).Text = "Loop A : Vout=" & Format(GlobalVariables.Board.Group(BN).Device(DN).LoopAVout, "0.000V") & "    Iout=" & Format(GlobalVariables.Board.Group(BN).Device(DN).LoopAIout, "0.00A") & "    T=" & Format(GlobalVariables.Board.Group(BN).Device(DN).LoopATemp, "0.0°C")
                            End If
                    End Select

                    ' Loop icon rules: 4 when offline, 0 when i2cOK is not 2, 3 when any fault is
                    ' counted, 2 when there are none.
                    If GlobalVariables.OnLineMode Then
                        ' Any i2cOK other than 2 gives the loop icon 0. That includes 1, which the
                        ' device icon further down treats differently.
                        If GlobalVariables.Board.Group(BN).Device(DN).i2cOK = 2 Then
                            If nLoopsFault > 0 Then
                                trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(0).ImageIndex = 3
                                trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(0).SelectedImageIndex = 3
                                ' Adds one per faulted loop, not the number of faults counted in
                                ' it.
                                nLoops += 1
                            Else
                                trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(0).ImageIndex = 2
                                trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(0).SelectedImageIndex = 2
                            End If
                        Else
                            trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(0).ImageIndex = 0
                            trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(0).SelectedImageIndex = 0
                        End If
                    Else
                        ' Offline sets icon 4 without looking at the fault count just computed.
                        trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(0).ImageIndex = 4
                        trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(0).SelectedImageIndex = 4
                    End If

                    '20180905 
                    Select Case .Device(DN).Family
                        ' The register is read for every Tahoe device on each pass, before the
                        ' NumberOfLoops test decides whether the value is used.
                        Case "Tahoe"
                            ' LP1_NPH_MAX is read from the device's own register map. A value
                            ' above zero enables the Loop B branch below.
                            nLoopBExist = UsbCommandModule.GetRegisterValue(BN, DN, TahoeRegisterModule.Tahoe.LP1_NPH_MAX)
                            ' Tahoe gets no Loop C here, so only the Disabled text can reach a
                            ' third node.
                            nLoopCExist = 0
                        Case "Sierra"
                            nLoopBExist = UsbCommandModule.GetRegisterValue(BN, DN, SierraRegisterModule.Sierra.LP1_NPH_MAX)
                            nLoopCExist = 0
                        ' Sequoia shares the SierraB register map for this check.
                        Case "SierraB", "Sequoia"
                            nLoopBExist = UsbCommandModule.GetRegisterValue(BN, DN, SierraBRegisterModule.SierraB.LP1_NPH_MAX)
                            nLoopCExist = 0
                        Case "Opus"
                            ' Both Opus registers are read. Either one being zero disables only
                            ' its own loop.
                            nLoopBExist = UsbCommandModule.GetRegisterValue(BN, DN, OpusRegisterModule.Opus.LP1_NPH_MAX)
                            ' Only Opus reads a Loop C register. Every other family leaves
                            ' nLoopCExist at 0.
                            nLoopCExist = UsbCommandModule.GetRegisterValue(BN, DN, OpusRegisterModule.Opus.LP2_NPH_MAX)
                        ' For these families neither value is read from the device.
                        Case "ManhattanSVID", "Malibu", "MalibuR1", "MalibuR2"
                            nLoopBExist = 0
                            nLoopCExist = 0
                    End Select

                    ' Loop B is handled only for devices reporting more than one loop, which means
                    ' node index 1 must exist then. ManhattanSVID is skipped even if it reports
                    ' more loops.
                    If GlobalVariables.Board.Group(BN).Device(DN).Family <> "ManhattanSVID" And GlobalVariables.Board.Group(BN).Device(DN).NumberOfLoops > 1 Then
                        ' LP1_NPH_MAX of zero marks Loop B as disabled. The Manhattan and Malibu
                        ' families always set 0 here, so their Loop B shows "Disabled".
                        If nLoopBExist > 0 Then
                            ' Cleared again right before summing. The reset at the top of the
                            ' device already left it at 0, so the sum always starts from zero.
                            nLoopsFaultB = 0
                            ' Only families whose nLoopBExist can be above zero have a case here.
                            Select Case .Device(DN).Family
                                Case "Tahoe"
                                    For LoopB = 0 To 95
                                        If TahoeModule.TahoeFaults(LoopB) <> "?" Then
                                            ' Tahoe Loop B uses the same fault table as Loop A,
                                            ' indexed into LoopBFault.
                                            nLoopsFaultB += GlobalVariables.Board.Group(BN).Device(DN).LoopBFault(LoopB)
                                        End If
                                    Next
                                Case "Sierra"
                                    ' Reads the same SVI2_ENABLE_CFG and LP0_SPARE_CFG5 registers
                                    ' as for Loop A. Loop B therefore makes the same table choice
                                    ' as Loop A on the same device.
                                    Dim register1 As Integer = UsbCommandModule.GetRegisterValue(BN, DN, SierraRegisterModule.Sierra.SVI2_ENABLE_CFG)
                                    Dim spare5 As String = UtilityModule.Int2Bin(UsbCommandModule.GetRegisterValue(BN, DN, SierraRegisterModule.Sierra.LP0_SPARE_CFG5), 16)
                                    spare5 = spare5.Substring(0, 2)
                                    If register1 = 0 And spare5 = "00" Then
                                        For LoopB = 0 To 95
                                            If SierraModule.SierraFaults1(LoopB) <> "?" Then
                                                nLoopsFaultB += GlobalVariables.Board.Group(BN).Device(DN).LoopBFault(LoopB)
                                            End If
                                        Next
                                    Else
                                        For LoopB = 0 To 95
                                            If SierraModule.SierraFaults2(LoopB) <> "?" Then
                                                nLoopsFaultB += GlobalVariables.Board.Group(BN).Device(DN).LoopBFault(LoopB)
                                            End If
                                        Next
                                    End If
                                Case "SierraB", "Sequoia"
                                    ' Sequoia here reads the SierraB map and uses the SierraB
                                    ' tables, not the Sequoia ones used for Loop A.
                                    Dim register1 As Integer = UsbCommandModule.GetRegisterValue(BN, DN, SierraBRegisterModule.SierraB.SVI2_ENABLE_CFG)
                                    Dim spare5 As String = UtilityModule.Int2Bin(UsbCommandModule.GetRegisterValue(BN, DN, SierraBRegisterModule.SierraB.LP0_SPARE_CFG5), 16)
                                    spare5 = spare5.Substring(0, 2)
                                    If register1 = 0 And spare5 = "00" Then
                                        For LoopB = 0 To 95
                                            If SierraBModule.SierraBFaults1(LoopB) <> "?" Then
                                                nLoopsFaultB += GlobalVariables.Board.Group(BN).Device(DN).LoopBFault(LoopB)
                                            End If
                                        Next
                                    Else
                                        For LoopB = 0 To 95
                                            If SierraBModule.SierraBFaults2(LoopB) <> "?" Then
                                                nLoopsFaultB += GlobalVariables.Board.Group(BN).Device(DN).LoopBFault(LoopB)
                                            End If
                                        Next
                                    End If
                                Case "Opus"
                                    ' Opus Loop B covers indices 0 to 62 of LoopBFault, so that
                                    ' array needs at least 63 entries.
                                    For LoopB = 0 To 62
                                        If OpusModule.OpusFaults(LoopB) <> "?" Then
                                            nLoopsFaultB += GlobalVariables.Board.Group(BN).Device(DN).LoopBFault(LoopB)
                                        End If
                                    Next
                            End Select
                            '20190412
                            If Not GlobalVariables.OnLineMode Or Not UsbCommandModule.CheckBoardStatus Then
                                ' The Loop B label never carries the PMBus address, even for the
                                ' part numbers that show it on Loop A.
                                trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(1).Text = "Loop B"
                            Else
                                trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(1).Text = "Loop B : Vout=" & Format(GlobalVariables.Board.Group(BN).Device(DN).LoopBVout, "0.000V") & "    Iout=" & Format(GlobalVariables.Board.Group(BN).Device(DN).LoopBIout, "0.00A") & "    T=" & Format(GlobalVariables.Board.Group(BN).Device(DN).LoopBTemp, "0.0°C")
                            End If

                            ' The icon rules are the same as for Loop A, applied to node index 1.
                            If GlobalVariables.OnLineMode Then
                                If GlobalVariables.Board.Group(BN).Device(DN).i2cOK = 2 Then
                                    If nLoopsFaultB > 0 Then
                                        trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(1).ImageIndex = 3
                                        trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(1).SelectedImageIndex = 3
                                        ' A faulted Loop B adds one to the board-wide count, just
                                        ' like Loop A.
                                        nLoops += 1
                                    Else
                                        trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(1).ImageIndex = 2
                                        trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(1).SelectedImageIndex = 2
                                    End If
                                Else
                                    trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(1).ImageIndex = 0
                                    trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(1).SelectedImageIndex = 0
                                End If
                            Else
                                trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(1).ImageIndex = 4
                                trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(1).SelectedImageIndex = 4
                            End If
                        Else
                            '20191217
                            'Set Loop B text: Disable flag
                            trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(1).Text = "Loop B" & " : Disabled"
                                ' A disabled Loop B gets icon 0 in both online and offline mode.
                                ' Its fault count stays 0, so it never affects the device, group
                                ' or root icon.
                                trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(1).ImageIndex = 0
                                trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(1).SelectedImageIndex = 0
                        End If
                    End If

                    ' Loop C exists only for these three part numbers, and only their device nodes
                    ' need a third child node.
                    If GlobalVariables.Board.Group(BN).Device(DN).PartNumber = DeviceClassConstants.PN_PXE1211C Or GlobalVariables.Board.Group(BN).Device(DN).PartNumber = DeviceClassConstants.PN_PXE1331C Or GlobalVariables.Board.Group(BN).Device(DN).PartNumber = DeviceClassConstants.PN_PXM1311C Then
                        ' Only the Opus case sets nLoopCExist from a register. A device with one
                        ' of these part numbers in any other family has 0 here and shows Loop C as
                        ' Disabled.
                        If nLoopCExist > 0 Then
                            nLoopsFaultC = 0
                            ' Loop C faults are counted against the Opus table, indices 0 to 62.
                            For LoopC = 0 To 62
                                If OpusModule.OpusFaults(LoopC) <> "?" Then
                                    ' LoopCFault needs at least 63 entries for this loop.
                                    nLoopsFaultC += GlobalVariables.Board.Group(BN).Device(DN).LoopCFault(LoopC)
                                End If
                            Next

                            '20190412
                            If Not GlobalVariables.OnLineMode Or Not UsbCommandModule.CheckBoardStatus Then
                                ' Like Loop B, the Loop C label never includes the PMBus address.
                                trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(2).Text = "Loop C"
                            Else
                                trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(2).Text = "Loop C : Vout=" & Format(GlobalVariables.Board.Group(BN).Device(DN).LoopCVout, "0.000V") & "    Iout=" & Format(GlobalVariables.Board.Group(BN).Device(DN).LoopCIout, "0.00A") & "    T=" & Format(GlobalVariables.Board.Group(BN).Device(DN).LoopCTemp, "0.0°C")
                            End If

                            If GlobalVariables.OnLineMode Then
                                If GlobalVariables.Board.Group(BN).Device(DN).i2cOK = 2 Then
                                    If nLoopsFaultC > 0 Then
                                        trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(2).ImageIndex = 3
                                        trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(2).SelectedImageIndex = 3
                                        ' A faulted Loop C adds one to the board-wide count.
                                        nLoops += 1
                                    Else
                                        trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(2).ImageIndex = 2
                                        trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(2).SelectedImageIndex = 2
                                    End If
                                Else
                                    trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(2).ImageIndex = 0
                                    trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(2).SelectedImageIndex = 0
                                End If
                            Else
                                trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(2).ImageIndex = 4
                                trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(2).SelectedImageIndex = 4
                            End If
                        Else
                            '20191217
                            'Set Loop C text: Disable flag
                            trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(2).Text = "Loop C" & " : Disabled"
                                ' A disabled Loop C gets icon 0 whatever the mode, and it adds
                                ' nothing to any fault count.
                                trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(2).ImageIndex = 0
                                trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Nodes(2).SelectedImageIndex = 0
                        End If
                    End If

                    ' The device label uses the device's i2cAddress, not the first loop's PMBus
                    ' address shown on the Loop A label.
                    Dim strAddr8Bit As String
                    If GlobalVariables.Use8BitAddress Then
                        ' Same scaling as the loop label. For example, a 7-bit address of 0x60
                        ' shows as 0x60 normally and as 0xC0 in 8-bit mode.
                        strAddr8Bit = Hex(GlobalVariables.Board.Group(BN).Device(DN).i2cAddress * 2).PadLeft(2, "0")
                    Else
                        ' For example, a stored address of 0x0A shows as "0A", not "A", because of
                        ' PadLeft.
                        strAddr8Bit = Hex(GlobalVariables.Board.Group(BN).Device(DN).i2cAddress).PadLeft(2, "0")
                    End If

                    ' Starts empty, so Opus, which has no branch of its own, gets an empty
                    ' protocol.
                    Dim ProtFlag As String = ""
                    ' Picks the protocol text that appears inside the parentheses of the device
                    ' label.
                    Select Case .Device(DN).Family
                        Case "Tahoe"
                            'Added PN XDPE10251,XDPE10281
                            Select Case .Device(DN).PartNumber
                                ' These four Tahoe part numbers read PWM_VID_EN. Every other Tahoe
                                ' part gets "Intel SVID" without a register read.
                                Case "XDPE10251", "XDPE10281", "XDPE10251B", "XDPE10281B"
                                    ' The PWM_VID_EN register value is used directly as the index:
                                    ' 0 gives "LANLETRA SVI2" and 1 gives "PWM-VID".
                                    Dim Prot() As String = {"LANLETRA SVI2", "PWM-VID"}
                                    ' A register value other than 0 or 1 falls outside the
                                    ' two-entry array and throws.
                                    ProtFlag = Prot(UsbCommandModule.GetRegisterValue(BN, DN, TahoeRegisterModule.Tahoe.PWM_VID_EN))
                                Case Else
                                    ProtFlag = "Intel SVID"
                            End Select
                        Case "Sierra"
                            ' Sierra reads three values here: two whole registers and the leading
                            ' two characters of the spare register string.
                            Dim register1 As Integer = UsbCommandModule.GetRegisterValue(BN, DN, SierraRegisterModule.Sierra.SVI2_ENABLE_CFG)
                            Dim register2 As Integer = UsbCommandModule.GetRegisterValue(BN, DN, SierraRegisterModule.Sierra.PWM_VID_EN)
                            Dim spare5 As String = UtilityModule.Int2Bin(UsbCommandModule.GetRegisterValue(BN, DN, SierraRegisterModule.Sierra.LP0_SPARE_CFG5), 16)
                            spare5 = spare5.Substring(0, 2)
                            ' SVI2_ENABLE_CFG, PWM_VID_EN and the two spare bits together select
                            ' the protocol. Any combination not listed gives an empty label.
                            If register1 = 0 And register2 = 0 And spare5 = "00" Then
                                ProtFlag = "Intel SVID"
                            ElseIf register1 = 1 And register2 = 0 And spare5 = "00" Then
                                ProtFlag = "LANLETRA SVI2"
                            ElseIf register1 = 1 And register2 = 1 And spare5 = "00" Then
                                ' For example, register1 = 1, register2 = 1 and "00" gives
                                ' "PWM-VID". Register1 = 0 with register2 = 1 matches no branch
                                ' and gives an empty protocol.
                                ProtFlag = "PWM-VID"
                            ElseIf register1 = 0 And register2 = 0 And spare5 = "01" Then
                                ' This is the only protocol chosen with the spare pair "01". The
                                ' pair "01" with either register set, or any pair starting with
                                ' "1", falls through to the empty label.
                                ProtFlag = "POL/Telecom"
                            Else
                                ProtFlag = "" 'keep Silients
                            End If
                        ' SierraB and Sequoia share the SierraB map and follow the same four rules
                        ' as Sierra.
                        Case "SierraB", "Sequoia"
                            Dim register1 As Integer = UsbCommandModule.GetRegisterValue(BN, DN, SierraBRegisterModule.SierraB.SVI2_ENABLE_CFG)
                            Dim register2 As Integer = UsbCommandModule.GetRegisterValue(BN, DN, SierraBRegisterModule.SierraB.PWM_VID_EN)
                            Dim spare5 As String = UtilityModule.Int2Bin(UsbCommandModule.GetRegisterValue(BN, DN, SierraBRegisterModule.SierraB.LP0_SPARE_CFG5), 16)
                            spare5 = spare5.Substring(0, 2)
                            If register1 = 0 And register2 = 0 And spare5 = "00" Then
                                ProtFlag = "Intel SVID"
                            ElseIf register1 = 1 And register2 = 0 And spare5 = "00" Then
                                ProtFlag = "LANLETRA SVI2"
                            ElseIf register1 = 1 And register2 = 1 And spare5 = "00" Then
                                ProtFlag = "PWM-VID"
                            ElseIf register1 = 0 And register2 = 0 And spare5 = "01" Then
                                ProtFlag = "POL/Telecom"
                            Else
                                ProtFlag = "" 'keep Silients
                            End If
                        Case "Opus"
                        Case "ManhattanSVID", "Malibu", "MalibuR1", "MalibuR2"
                            ' These families always show an empty protocol, so their label reads
                            ' "(PartNumber )".
                            ProtFlag = ""
                    End Select
                    ' Example: " 0x80 (XDPE10251 PWM-VID) - " followed by DeviceText. With an
                    ' empty protocol the label reads "(PartNumber )".
                    trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).Text = " 0x" & strAddr8Bit & " (" & GlobalVariables.Board.Group(BN).Device(DN).PartNumber & " " & ProtFlag & ") - " & GlobalVariables.Board.Group(BN).Device(DN).DeviceText
                    ' When online, the device icon follows i2cOK. When offline, the else branch
                    ' sets it to 4.
                    If GlobalVariables.OnLineMode Then
                        ' An i2cOK value outside 0 to 2 leaves the device icon as the previous
                        ' pass left it.
                        Select Case GlobalVariables.Board.Group(BN).Device(DN).i2cOK
                            Case 0
                                ' The root icon tested here is still the one left from the
                                ' previous pass, because the root is only updated after all groups
                                ' are done. With a root icon of 4 or 1, the device icon is left
                                ' unchanged.
                                If trvDeviceMgr.Nodes(0).ImageIndex = 0 Or trvDeviceMgr.Nodes(0).ImageIndex = 2 Or trvDeviceMgr.Nodes(0).ImageIndex = 3 Then
                                    trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).ImageIndex = 0
                                    trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).SelectedImageIndex = 0
                                End If
                            ' Follows the same root-icon rule as case 0 but sets icon 1.
                            Case 1
                                If trvDeviceMgr.Nodes(0).ImageIndex = 0 Or trvDeviceMgr.Nodes(0).ImageIndex = 2 Or trvDeviceMgr.Nodes(0).ImageIndex = 3 Then
                                    trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).ImageIndex = 1
                                    trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).SelectedImageIndex = 1
                                End If
                            Case 2
                                ' Sync runs only while the device icon is still 4, 1 or 0. Right
                                ' after it, this case sets the icon to 2 or 3, so the next pass
                                ' skips the sync. Going offline, or i2cOK dropping to 0 or 1, can
                                ' set the icon back to 4, 0 or 1, and the sync then runs again.
                                If trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).ImageIndex = 4 Or trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).ImageIndex = 1 Or trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).ImageIndex = 0 Then
                                    ' A value of 0 asks for each device through a dialog, 1 reads
                                    ' and 2 writes without asking. Any other value skips the sync
                                    ' but still updates the icons. It is reset to 0 at the end of
                                    ' this method.
                                    Select Case GlobalVariables.DoThisforAllDevices
                                        Case 0
                                            ' A new dialog is made for each device. Its button
                                            ' captions show the address in the same 7-bit or 8-bit
                                            ' form as the tree label.
                                            Dim dlgSync As New GuiDeviceSync
                                            If GlobalVariables.Use8BitAddress Then
                                                dlgSync.btnRead.Text = "Read from Device 0x" & Hex(GlobalVariables.Board.Group(BN).Device(DN).i2cAddress * 2).PadLeft(2, "0")
                                                dlgSync.btnWrite.Text = "Write to Device 0x" & Hex(GlobalVariables.Board.Group(BN).Device(DN).i2cAddress * 2).PadLeft(2, "0")
                                            Else
                                                dlgSync.btnRead.Text = "Read from Device 0x" & Hex(GlobalVariables.Board.Group(BN).Device(DN).i2cAddress).PadLeft(2, "0")
                                                dlgSync.btnWrite.Text = "Write to Device 0x" & Hex(GlobalVariables.Board.Group(BN).Device(DN).i2cAddress).PadLeft(2, "0")
                                            End If
                                            ' ShowDialog is modal, so the tree update waits here
                                            ' until the dialog closes.
                                            dlgSync.ShowDialog()
                                            ' Any result other than ReadFromDevice = True takes
                                            ' the write branch below.
                                            If dlgSync.ReadFromDevice Then
                                                ' Sequoia is read with ReadSierraB but passed to
                                                ' NotifyPropertyChanged under its own name. Opus and
                                                ' the Manhattan and Malibu families are read without
                                                ' a NotifyPropertyChanged call.
                                                Select Case GlobalVariables.Board.Group(BN).Device(DN).Family
                                                    Case "Tahoe"
                                                        TahoeModule.ReadTahoe(BN, DN, True)
                                                        NotifyPropertyChanged("Tahoe")
                                                    Case "Sierra"
                                                        SierraModule.ReadSierra(BN, DN, True)
                                                        NotifyPropertyChanged("Sierra")
                                                    Case "SierraB"
                                                        SierraBModule.ReadSierraB(BN, DN, True)
                                                        NotifyPropertyChanged("SierraB")
                                                    Case "Sequoia"
                                                        SierraBModule.ReadSierraB(BN, DN, True)
                                                        NotifyPropertyChanged("Sequoia")
                                                    Case "Opus"
                                                        OpusModule.ReadOpus(BN, DN, True)
                                                    Case "ManhattanSVID"
                                                        ' ManhattanSVID is the only call in this read switch
                                                        ' that passes False as its third argument.
                                                        ManhattanSvidModule.ReadManhattanSVID(BN, DN, False)
                                                    Case "Malibu"
                                                        MalibuModule.ReadMalibu(BN, DN)
                                                    Case "MalibuR1"
                                                        MalibuR1Module.ReadMalibuR1(BN, DN)
                                                    Case "MalibuR2"
                                                        MalibuR2Module.ReadMalibuR2(BN, DN)
                                                End Select
                                            Else
                                                ' The write branch makes no NotifyPropertyChanged
                                                ' call for any family.
                                                Select Case GlobalVariables.Board.Group(BN).Device(DN).Family
                                                    Case "Tahoe"
                                                        TahoeModule.WriteTahoe(BN, DN, True)
                                                    Case "Sierra"
                                                        SierraModule.WriteSierra(BN, DN, True)
                                                    Case "SierraB", "Sequoia"
                                                        SierraBModule.WriteSierraB(BN, DN, True)
                                                    Case "Opus"
                                                        OpusModule.WriteOpus(BN, DN, True)
                                                    Case "ManhattanSVID"
                                                        ManhattanSvidModule.WriteManhattanSVID(BN, DN, False)
                                                    Case "Malibu"
                                                        MalibuModule.WriteMalibu(BN, DN)
                                                    Case "MalibuR1"
                                                        MalibuR1Module.WriteMalibuR1(BN, DN)
                                                    Case "MalibuR2"
                                                        MalibuR2Module.WriteMalibuR2(BN, DN)
                                                End Select
                                            End If
                                            ' The dialog is created once per device being synced,
                                            ' so it is disposed here rather than kept.
                                            dlgSync.Dispose()
                                        ' Runs the same reads as the dialog's read choice, for
                                        ' every device that reaches this point during this pass.
                                        Case 1
                                            Select Case GlobalVariables.Board.Group(BN).Device(DN).Family
                                                Case "Tahoe"
                                                    TahoeModule.ReadTahoe(BN, DN, True)
                                                    NotifyPropertyChanged("Tahoe")
                                                Case "Sierra"
                                                    SierraModule.ReadSierra(BN, DN, True)
                                                    NotifyPropertyChanged("Sierra")
                                                Case "SierraB"
                                                    SierraBModule.ReadSierraB(BN, DN, True)
                                                    NotifyPropertyChanged("SierraB")
                                                Case "Sequoia"
                                                    SierraBModule.ReadSierraB(BN, DN, True)
                                                    NotifyPropertyChanged("Sequoia")
                                                Case "Opus"
                                                    OpusModule.ReadOpus(BN, DN, True)
                                                Case "ManhattanSVID"
                                                    ManhattanSvidModule.ReadManhattanSVID(BN, DN, False)
                                                Case "Malibu"
                                                    MalibuModule.ReadMalibu(BN, DN)
                                                Case "MalibuR1"
                                                    MalibuR1Module.ReadMalibuR1(BN, DN)
                                                Case "MalibuR2"
                                                    MalibuR2Module.ReadMalibuR2(BN, DN)
                                            End Select
                                        ' Runs the same writes as the dialog's write choice, again
                                        ' without asking.
                                        Case 2
                                            Select Case GlobalVariables.Board.Group(BN).Device(DN).Family
                                                Case "Tahoe"
                                                    TahoeModule.WriteTahoe(BN, DN, True)
                                                Case "Sierra"
                                                    SierraModule.WriteSierra(BN, DN, True)
                                                Case "SierraB", "Sequoia"
                                                    SierraBModule.WriteSierraB(BN, DN, True)
                                                Case "Opus"
                                                    OpusModule.WriteOpus(BN, DN, True)
                                                Case "ManhattanSVID"
                                                    ManhattanSvidModule.WriteManhattanSVID(BN, DN, False)
                                                Case "Malibu"
                                                    MalibuModule.WriteMalibu(BN, DN)
                                                Case "MalibuR1"
                                                    MalibuR1Module.WriteMalibuR1(BN, DN)
                                                Case "MalibuR2"
                                                    MalibuR2Module.WriteMalibuR2(BN, DN)
                                            End Select
                                    End Select
                                End If
                                ' Marks that at least one device in this group has i2cOK = 2.
                                ' Without one, the group icon falls to 0.
                                TreeB2 = True
                                ' The device icon takes the fault state from the loop counts
                                ' computed above in this pass.
                                If nLoopsFault > 0 Or nLoopsFaultB > 0 Or nLoopsFaultC > 0 Then
                                    trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).ImageIndex = 3
                                    trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).SelectedImageIndex = 3
                                    ' Counts the device once, however many of its loops are
                                    ' faulted.
                                    nDevicesFault += 1
                                Else
                                    trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).ImageIndex = 2
                                    trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).SelectedImageIndex = 2
                                End If
                        End Select

                    Else
                        ' When offline, every level of the tree gets icon 4 whatever its fault or
                        ' i2c state.
                        trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).ImageIndex = 4
                        trvDeviceMgr.Nodes(0).Nodes(BN).Nodes(DN).SelectedImageIndex = 4
                    End If
                Next
                ' Group icon: 4 offline, 0 with no device at i2cOK = 2, otherwise 3 or 2 by
                ' nDevicesFault.
                If GlobalVariables.OnLineMode Then
                    If TreeB2 Then
                        ' The root shows a fault or good state only if at least one group had a
                        ' device with i2cOK = 2.
                        TreeGood = True
                        If nDevicesFault > 0 Then
                            trvDeviceMgr.Nodes(0).Nodes(BN).ImageIndex = 3
                            trvDeviceMgr.Nodes(0).Nodes(BN).SelectedImageIndex = 3
                            ' A faulted group also adds to nLoops. A faulted group always has a
                            ' faulted loop already counted, so this does not change whether the
                            ' root turns to 3.
                            nLoops += 1
                        Else
                            trvDeviceMgr.Nodes(0).Nodes(BN).ImageIndex = 2
                            trvDeviceMgr.Nodes(0).Nodes(BN).SelectedImageIndex = 2
                        End If
                    Else
                        ' A group with no i2cOK = 2 device gets icon 0, even if some of its
                        ' devices show icon 1.
                        trvDeviceMgr.Nodes(0).Nodes(BN).ImageIndex = 0
                        trvDeviceMgr.Nodes(0).Nodes(BN).SelectedImageIndex = 0
                    End If
                Else
                    ' Offline sets group icon 4, whatever its devices' states.
                    trvDeviceMgr.Nodes(0).Nodes(BN).ImageIndex = 4
                    trvDeviceMgr.Nodes(0).Nodes(BN).SelectedImageIndex = 4
                End If
            End With
        Next
        ' Resetting here makes a read-all or write-all choice last for exactly one pass. The next
        ' call asks per device again, even if no device synced this time.
        GlobalVariables.DoThisforAllDevices = 0
        If GlobalVariables.OnLineMode Then
            ' TreeGood is False when no group had a device with i2cOK = 2. The root then shows 0,
            ' whatever nLoops holds.
            If TreeGood Then
                ' For example, one faulted Loop B on one device gives nLoops = 2, one for the loop
                ' and one for its group, and the root turns to 3.
                If nLoops > 0 Then
                    trvDeviceMgr.Nodes(0).ImageIndex = 3
                    trvDeviceMgr.Nodes(0).SelectedImageIndex = 3
                Else
                    trvDeviceMgr.Nodes(0).ImageIndex = 2
                    trvDeviceMgr.Nodes(0).SelectedImageIndex = 2
                End If
            Else
                trvDeviceMgr.Nodes(0).ImageIndex = 0
                trvDeviceMgr.Nodes(0).SelectedImageIndex = 0
            End If
        Else
            ' Offline gives the root icon 4, matching every group and device below it.
            trvDeviceMgr.Nodes(0).ImageIndex = 4
            trvDeviceMgr.Nodes(0).SelectedImageIndex = 4
        End If
        ' Restores the idle status after any "Syncing" message set at the start.
        tssMessage.BackColor = Color.White
        ' Set on every call, even when no sync message was shown during this pass.
        tssMessage.Text = "Ready"
    End Sub

#End Region


End Class
