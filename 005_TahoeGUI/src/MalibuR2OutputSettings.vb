''' <summary>
''' Shows and edits the output settings of one MalibuR2-family regulator chosen by the shared group
''' and device indices, and writes them back to the device. RefreshForm reads register fields and
''' raw buffer bytes into the controls, with branches per part number. The radio handlers rebuild
''' the Vboot lists while the form is open. UpdateRegisters turns the controls back into register
''' values, writes and rereads the changed list, then sends the slope word and the exponent byte by
''' PMBus code. After a write, the main form's "MalibuR2" notification comes back through
''' RegisterUpdate and triggers a fresh read.
''' </summary>
Public Class MalibuR2OutputSettings

    ''' <summary>
    ''' Stays False until the first RefreshForm in Load has finished. The radio handlers use it to
    ''' skip rebuilding lists while the form is first being filled, and VisibleChanged uses it so it
    ''' does not refresh before Load.
    ''' </summary>
    Dim FormLoaded As Boolean = False

    ''' <summary>
    ''' Bound to the main form so that any PropertyChanged it raises reaches this form, including
    ''' the one this form's own write raises.
    ''' </summary>
    Public WithEvents RegisterUpdate As TahoeGUI.MainForm = MainModule.frmMain

    ''' <summary>
    ''' Only the "MalibuR2" property name causes a reread; notifications for other device types are
    ''' ignored.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "MalibuR2" Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' Because Close only hides the form, showing it again refreshes the controls from whichever
    ''' device is selected at that moment.
    ''' </summary>
    Private Sub SequoiaOnOffSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible And FormLoaded Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' RefreshForm runs before FormLoaded is set, so the Checked changes it makes do not start the
    ''' list rebuilding in the radio handlers.
    ''' </summary>
    Private Sub MalibuR2OutputSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        RefreshForm()
        FormLoaded = True
    End Sub

    ''' <summary>
    ''' Copies of the global selection taken in RefreshForm. UpdateRegisters and the handlers use
    ''' these copies, so a write goes to the device that was last shown even if the global selection
    ''' has changed since.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0

    ''' <summary>
    ''' Sets every control from the selected device's stored register values and raw buffer bytes.
    ''' Once the form is loaded, setting Checked here also runs the radio handlers, which can add
    ''' "*" to the write button. Only btnRefresh and the 38740 branch reset that text.
    ''' </summary>
    Private Sub RefreshForm()
        ' With no device selected the form keeps showing the device it last showed.
        If GlobalVariables.SelectedDeviceIndex = -1 Then Exit Sub
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ' The stored address is doubled for 8-bit display, so 0x40 shows as 0x80, and it is padded
        ' to two digits, so 0x8 shows as 0x08.
        If GlobalVariables.Use8BitAddress Then
            Me.Text = "Output Settings - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
        Else
            Me.Text = "Output Settings - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
        End If

        ' Indexed by the TON pin value (0 to 15). True selects the 10 mV VID step and False
        ' selects 5 mV, but only when the Vboot pin value is 12 or less.
        Dim TONLookupTable As Boolean() = {False, False, True, True, False, True, True, True, True, False, False, False, True, True, False, False}
        Dim VBTLookupTable As String() = {"0V", "0.75V", "0.8V", "0.85V", "0.9V", "0.95V", "1V", "1.05V", "1.1V", "1.2V", "1.25V", "1.35V", "1.5V", "1.6V", "1.7V", "1.8V"}

        ' Vboot labels used for the 38740 pin setting. This table differs from VBTLookupTable at
        ' entries 0, 13, 14 and 15.
        Dim LookupTable_2s As String() = {"0.7V", "0.75V", "0.8V", "0.85V", "0.9V", "0.95V", "1V", "1.05V", "1.1V", "1.2V", "1.25V", "1.35V", "1.5V", "1.65V", "1.8V", "2.5V"}
        ' Every field is read from the stored register map before any control changes, so the
        ' handlers that run while controls change cannot alter these values.
        Dim SVIDMode As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.SVID_MODE)
        Dim SVIDVidResolution As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.SVID_VID_RES)
        Dim SVIDVboot As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.SVID_VBOOT)
        Dim LoadlineRange As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.LOADLINE_RANGE_SEL)
        Dim SVIDVidOffset As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.SVID_VID_OFFSET)
        Dim SVIDResOverridePin As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.SVID_RES_OVERRIDE_PIN)
        Dim VbootOverridePin As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.VBOOT_OVERRIDE_PIN)
        Dim VidDacHighRes As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.VID_DAC_HIGH_RES)
        Dim TonPinValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.TON_PIN_VALUE)
        Dim VbootPinValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.VBOOT_PIN_VALUE)
        Dim GLVelToInductanceHigh As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.LOADLINE_BANDWIDTH)
        Dim GLVelToInductanceLow As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.CURRENT_EST_DT_L)
        Dim LoopZero As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.LOOP_COMPENSATION_FILTER_ZERO_0)
        Dim FCCMMod As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.FCCM_MODE)
        Dim AOCPThreshSel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.AOCP_THRESH_SEL)
        Dim TONBuffer As String
        ' Any other part number matches no branch, so only the slope, bandwidth, inductance, loop
        ' zero, FCCM and AOCP controls below are refreshed.
        Select Case GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber
            Case DeviceClassConstants.PN_TDA38640R1
                grpVidStep.Enabled = True
                grpOperationMode.Enabled = True
                ' SVID mode lets the user choose Vboot from a 5 mV or 10 mV list. PMBus mode shows
                ' the exponent-based 6.25mV list and clears both step radios.
                If SVIDMode = 1 Then
                    cboVboot.Enabled = True
                    radSVID.Checked = True
                    cbo625mV.Enabled = False
                    If SVIDVidResolution = 0 Then
                        rad5mV.Checked = True
                    Else
                        rad10mV.Checked = True
                    End If
                Else 'PMBUS
                    cboVboot.Enabled = False
                    radPMBus.Checked = True
                    cbo625mV.Enabled = True
                    rad5mV.Checked = False
                    rad10mV.Checked = False
                    PopulateVboot("6.25mV")
                    Try
                        ' The exponent byte is read as hex and subtracted from 24, so "18" gives
                        ' index 0 and "14" gives index 4. If the byte cannot be parsed or the
                        ' index is out of range, the code falls back to index 0.
                        cbo625mV.SelectedIndex = 24 - CInt("&H" & GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(576))

                    Catch ex As Exception
                        cbo625mV.SelectedIndex = 0
                    End Try
                End If
                grpResolutionOptions.Enabled = False
                radResRegister.Checked = True
                grpVbootOptions.Enabled = False
                radVbootReg.Checked = True

                ' Builds the list for the checked step so that the SVID_VBOOT code can be used
                ' directly as the list index.
                If SVIDMode = 1 Then
                    cboVboot.Items.Clear()
                    If rad5mV.Checked Then
                        PopulateVboot("5mV")
                    Else
                        PopulateVboot("10mV")
                    End If
                    Try
                        ' A code beyond the list, for example 230 in the 208-entry 10 mV list,
                        ' throws, and the selection is cleared to -1.
                        cboVboot.SelectedIndex = SVIDVboot
                    Catch ex As Exception
                        cboVboot.SelectedIndex = -1
                    End Try
                End If
                grpLoadlineRange.Enabled = True

                If LoadlineRange = 1 Then
                    rad50mOhm.Checked = True
                Else
                    rad10mOhm.Checked = True
                End If

            Case DeviceClassConstants.PN_TDA38641R1
                grpOperationMode.Enabled = False
                If SVIDMode = 1 Then
                    radSVID.Checked = True
                    cboVboot.Enabled = True
                Else
                    radPMBus.Checked = True
                    cboVboot.Enabled = False
                End If

                grpResolutionOptions.Enabled = True
                If SVIDResOverridePin = 1 Then
                    radResRegister.Checked = True
                Else
                    radModePin.Checked = True
                End If

                cbo625mV.Enabled = False
                ' When the resolution comes from the pin, the VID step group is locked, and the
                ' step shown comes from the TON and Vboot pin values instead of SVID_VID_RES.
                If SVIDResOverridePin = 0 Then
                    grpVidStep.Enabled = False
                    'Set TON
                    If VbootPinValue <= 12 Then
                        ' Example: with Vboot pin 3 and TON pin 2 the table holds True, so 10 mV
                        ' is shown; with TON pin 0 it holds False, so 5 mV is shown. A Vboot pin
                        ' value above 12 always gives 10 mV.
                        If TONLookupTable(TonPinValue) = True Then
                            rad10mV.Checked = True
                        Else
                            rad5mV.Checked = True
                        End If
                    Else
                        rad10mV.Checked = True
                    End If
                Else
                    grpVidStep.Enabled = True
                    If SVIDVidResolution = 1 Then
                        rad10mV.Checked = True
                    Else
                        rad5mV.Checked = True
                    End If

                End If

                grpVbootOptions.Enabled = True
                ' A value of 1 means Vboot comes from the register and can be edited in the list.
                ' Otherwise the pin value is looked up in VBTLookupTable.
                If VbootOverridePin = 1 Then
                    radVbootReg.Checked = True
                    cboVboot.Enabled = True
                    cboVboot.Items.Clear()
                    If rad5mV.Checked Then
                        PopulateVboot("5mV")
                    Else
                        PopulateVboot("10mV")
                    End If
                    Try
                        cboVboot.SelectedIndex = SVIDVboot
                    Catch ex As Exception
                        cboVboot.SelectedIndex = -1
                    End Try
                Else
                    radVBTPin.Checked = True
                    cboVboot.Items.Clear()
                    cboVboot.Enabled = False
                    ' Pin-driven Vboot shows one read-only entry, so a later write leaves
                    ' SVID_VBOOT as stored.
                    cboVboot.Items.Add(VBTLookupTable(VbootPinValue))
                    cboVboot.SelectedIndex = 0
                End If

                grpLoadlineRange.Enabled = True
                If LoadlineRange = 1 Then
                    rad50mOhm.Checked = True
                Else
                    rad10mOhm.Checked = True
                End If

            ' This part always runs in PMBus mode with no choice of resolution. Vboot is either a
            ' pin table entry or one value computed from the exponent and mantissa bytes, and the
            ' VID step radios are both cleared.
            Case DeviceClassConstants.PN_TDA38740R1
                cboVboot.Enabled = False
                grpOperationMode.Enabled = False
                radPMBus.Checked = True
                grpResolutionOptions.Enabled = False
                radModePin.Checked = False
                radResRegister.Checked = False

                grpVidStep.Enabled = True
                rad5mV.Checked = False
                rad10mV.Checked = False
                cbo625mV.Enabled = True

                rad10mV.Checked = False
                grpVbootOptions.Enabled = True

                ' The two Checked values are set from the same register value, so exactly one of
                ' the pair ends up selected.
                radVbootReg.Checked = Int2Bln(VbootOverridePin)
                radVBTPin.Checked = Not Int2Bln(VbootOverridePin)
                If radVBTPin.Checked Then
                    cboVboot.Items.Clear()
                    cboVboot.Enabled = False

                    ' The pin value indexes the 16-entry table directly, and the one read-only
                    ' entry means UpdateRegisters will not write SVID_VBOOT.
                    cboVboot.Items.Add(LookupTable_2s(VbootPinValue))
                    cboVboot.SelectedIndex = 0
                    cbo625mV.Enabled = False
                Else
                    cboVboot.Items.Clear()
                    cboVboot.Enabled = True
                    cboVboot.Items.Clear()
                    cboVboot.Enabled = False
                    ' The value is mantissa × 2^(exponent byte − 32). For example, an exponent
                    ' byte of "14" (20) gives 2^−12, so a mantissa of 4096 shows as 1.000.
                    TONBuffer = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(576)
                    Dim MantissaHex As String = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(579) & GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(578)
                    Dim Exp As Integer = CInt("&H" & TONBuffer) - 32
                    Dim Mantissa As Integer = Hex2Int(MantissaHex)
                    cboVboot.Items.Add(Format(Mantissa * 2 ^ Exp, "0.000"))
                    cboVboot.SelectedIndex = 0
                    cbo625mV.Enabled = True
                    Try
                        ' Uses the same 24 − exponent mapping as the 38640 branch, but an
                        ' unparseable byte here clears the selection (-1) instead of choosing 0.
                        cbo625mV.SelectedIndex = 24 - CInt("&H" & TONBuffer)

                    Catch ex As Exception
                        cbo625mV.SelectedIndex = -1
                    End Try

                End If
                grpLoadlineRange.Enabled = True
                If LoadlineRange = 1 Then
                    rad50mOhm.Checked = True
                Else
                    rad10mOhm.Checked = True
                End If
                ' Setting radios above may have marked the button with "*"; this restores the
                ' clean label for this part.
                btnWrite.Text = "Write to device"
        End Select

        ' The 10 mΩ range allows up to 10 in steps of 0.01953, which is close to the 5/256
        ' resolution of the stored slope. The 50 mΩ range allows up to 50 in steps of 0.1.
        ' radLoadline_CheckedChanged keeps the same rule.
        If rad10mOhm.Checked Then
            nudLoadlineSlope.Maximum = 10
            nudLoadlineSlope.Increment = 0.01953D
            nudLoadlineSlope.DecimalPlaces = 3
        Else
            nudLoadlineSlope.Maximum = 50
            nudLoadlineSlope.Increment = 0.1D
            nudLoadlineSlope.DecimalPlaces = 1
        End If
        ' The two bytes are joined high byte first and scaled by 5/256, so "0100" (256) shows as
        ' 5.0 and "0001" shows as 0.01953.
        Dim LoadlineVelocity As String = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(593) & GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(592)
        nudLoadlineSlope.Value = CSng("&H" & LoadlineVelocity) * 5 / 256

        ' The register holds bandwidth/30 − 1, so a register value of 3 shows as 120, and
        ' UpdateRegisters turns 120 back into 3.
        nudLoadlineBandwidth.Value = (GLVelToInductanceHigh + 1) * 30
        ' The register holds 42666 divided by the inductance. A value of 0 would divide by zero,
        ' so it shows the undivided 42666 instead.
        If GLVelToInductanceLow = 0 Then
            nudInductance.Value = 42666
        Else
            nudInductance.Value = 42666 / GLVelToInductanceLow
        End If
        cboLoopZero.SelectedIndex = LoopZero
        If FCCMMod = 1 Then
            radFCCM.Checked = True
        Else
            radDEM.Checked = True
        End If
        ' Register values above 5 all share list entry 6.
        If AOCPThreshSel <= 5 Then
            cboAocpThreshSel.SelectedIndex = AOCPThreshSel
        Else
            cboAocpThreshSel.SelectedIndex = 6
        End If
    End Sub

    ''' <summary>
    ''' Fills cboVboot so that each list index matches an SVID_VBOOT code. In the "6.25mV" case it
    ''' adds one value computed from the buffer bytes of the device held in the Selected fields, so
    ''' those fields must be set first.
    ''' </summary>
    Private Sub PopulateVboot(ByVal resolution As String)
        Dim bytercnt As Integer
        cboVboot.Items.Clear()
        Select Case resolution
            Case "5mV"
                cboVboot.Items.Add("0.00")
                ' Index 0 is "0.00". Index n is 0.25 + 0.005·(n − 1), so index 1 is 0.250 and
                ' index 255 is 1.520.
                For bytercnt = 1 To &HFF
                    cboVboot.Items.Add(Format(0.25 + 5 * 0.001 * (bytercnt - 1), "0.000"))
                Next
            Case "10mV"
                cboVboot.Items.Add("0.00")
                ' Index n is 0.49 + 0.01·n, so index 1 is 0.50 and index 207 (&HCF) is 2.56.
                For bytercnt = 1 To &HCF
                    cboVboot.Items.Add(Format(bytercnt * 0.01 + 0.49, "0.00"))
                Next
            Case "6.25mV"
                ' Only one entry is added, so cboVboot.Items.Count stays at 1, and UpdateRegisters
                ' then leaves SVID_VBOOT unchanged.
                Dim TONBuffer As String = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(576)
                Dim MantissaHex As String = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(579) & GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(578)
                Dim Exp As Integer = CInt("&H" & TONBuffer) - 32
                Dim Mantissa As Integer = Hex2Int(MantissaHex)
                cboVboot.Items.Add(Format(Mantissa * 2 ^ Exp, "0.000"))
                cboVboot.SelectedIndex = 0
        End Select
    End Sub

    ''' <summary>
    ''' RefreshForm can mark the button with "*" through the handlers, so the label is reset after
    ''' the reread.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' Hides the form instead of closing it, which keeps the instance and its FormLoaded state for
    ''' the next time it is shown.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
        Exit Sub
    End Sub

    ''' <summary>
    ''' The notification makes every listener reread "MalibuR2" values, including this form through
    ''' RegisterUpdate, so the controls then show what was read back.
    ''' </summary>
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        UpdateRegisters()
        MainModule.frmMain.NotifyPropertyChanged("MalibuR2")
        btnWrite.Text = "Write to device"
    End Sub


    'Sub that writes widget output to GUI register map / Device Class.
    Private Sub UpdateRegisters()
        ' Each register is added to the list and its stored value is updated before a single list
        ' write. SVID_VBOOT is always in the list, but its stored value only changes when a full
        ' list is shown.
        Dim ModifiedRegTable As New List(Of MalibuRegisterClass)

        ModifiedRegTable.Add(MalibuR2.SVID_MODE)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.SVID_MODE, Bln2Int(radSVID.Checked))
        ModifiedRegTable.Add(MalibuR2.SVID_RES_OVERRIDE_PIN)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.SVID_RES_OVERRIDE_PIN, Bln2Int(radResRegister.Checked))
        ModifiedRegTable.Add(MalibuR2.SVID_VID_RES)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.SVID_VID_RES, Bln2Int(rad10mV.Checked))
        ModifiedRegTable.Add(MalibuR2.VBOOT_OVERRIDE_PIN)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.VBOOT_OVERRIDE_PIN, Bln2Int(radVbootReg.Checked))
        ModifiedRegTable.Add(MalibuR2.SVID_VBOOT)
        ' A list of one entry (pin lookup or computed 6.25mV value) is display only, so the stored
        ' code is kept.
        If cboVboot.Items.Count > 1 Then
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.SVID_VBOOT, cboVboot.SelectedIndex)
        End If
        ModifiedRegTable.Add(MalibuR2.LOADLINE_RANGE_SEL)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.LOADLINE_RANGE_SEL, Bln2Int(rad50mOhm.Checked))
        ModifiedRegTable.Add(MalibuR2.LOADLINE_BANDWIDTH)
        ' Reverses the display formula, for example 150/30 − 1 = 4. CInt rounds values that are
        ' not multiples of 30.
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.LOADLINE_BANDWIDTH, CInt(nudLoadlineBandwidth.Value / 30 - 1))
        ModifiedRegTable.Add(MalibuR2.CURRENT_EST_DT_L)
        ' Integer division, so an inductance of 1000 stores 42 (42666 \ 1000), which later
        ' displays as 1015.857.
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.CURRENT_EST_DT_L, CInt(42666 \ CLng(nudInductance.Value)))
        ModifiedRegTable.Add(MalibuR2.VID_DAC_HIGH_RES)
        ' PMBus mode sets this register to 1 and SVID mode sets it to 0. A 6.25mV list index of 4
        ' below forces it to 1 in either mode.
        If radPMBus.Checked Then
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.VID_DAC_HIGH_RES, 1)
        Else
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.VID_DAC_HIGH_RES, 0)
        End If
        If cbo625mV.SelectedIndex = 4 Then
            ModifiedRegTable.Add(MalibuR2.VID_DAC_HIGH_RES)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.VID_DAC_HIGH_RES, 1)
        End If
        ModifiedRegTable.Add(MalibuR2.LOOP_COMPENSATION_FILTER_ZERO_0)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.LOOP_COMPENSATION_FILTER_ZERO_0, cboLoopZero.SelectedIndex)

        ModifiedRegTable.Add(MalibuR2.FCCM_MODE)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.FCCM_MODE, Bln2Int(radFCCM.Checked))

        ModifiedRegTable.Add(MalibuR1.AOCP_THRESH_SEL)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.AOCP_THRESH_SEL, cboAocpThreshSel.SelectedIndex)

        ' Reads the same registers back only when the write returns 0, so the stored map then
        ' holds what the device reports.
        If WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, ModifiedRegTable) = 0 Then
            ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, ModifiedRegTable)
        End If
        ' Reverses the display scaling: a slope of 5 gives 256, which becomes the 16-bit string
        ' 0000000100000000 and is split into "01" then "00" for PMBus code 40, two bytes.
        Dim LoadlineVelocityBin As String = Int2Bin(CInt(nudLoadlineSlope.Value * 256 / 5), 16)
        'Convert to hex
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 40) = Bin2Hex(LoadlineVelocityBin.Substring(0, 8)) & Bin2Hex(LoadlineVelocityBin.Substring(8, 8))

        WritePMBusByCode(SelectedGroupIndex, SelectedDeviceIndex, 40, 2)

        ' Index 0 to 4 gives exponent byte 0x18 to 0x14, i.e. steps of 2^-8 to 2^-12 V, matching
        ' the 24 − value read mapping. With no selection (-1) the exponent is not sent.
        Dim New625mV As String() = {"18", "17", "16", "15", "14"}
        If cbo625mV.SelectedIndex >= 0 Then
            GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 32) = New625mV(cbo625mV.SelectedIndex)
            WritePMBusByCode(SelectedGroupIndex, SelectedDeviceIndex, 32, 1)
        End If
    End Sub
    ''' <summary>
    ''' Handles both step radios, so switching steps runs this twice, once for the radio that clears
    ''' and once for the one that sets. The list is rebuilt for the checked step while the stored
    ''' SVID_VBOOT index is kept.
    ''' </summary>
    Private Sub rad10mV_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rad10mV.CheckedChanged, rad5mV.CheckedChanged
        If FormLoaded Then
            ' The stored code is taken, not the current selection, so an unwritten choice in the
            ' list is lost when the step changes.
            Dim current As String = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.SVID_VBOOT)
            cboVboot.Items.Clear()
            If rad5mV.Checked Then
                PopulateVboot("5mV")
            ElseIf rad10mV.Checked Then
                PopulateVboot("10mV")
            End If

            ' An index beyond the new list's length throws and clears the selection (-1).
            Try
                cboVboot.SelectedIndex = CInt(current)
            Catch ex As Exception
                cboVboot.SelectedIndex = -1
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Any list change only marks the write button with "*". Nothing is written until Write is
    ''' clicked.
    ''' </summary>
    Private Sub cboVboot_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVboot.SelectedIndexChanged, cbo625mV.SelectedIndexChanged, cboLoopZero.SelectedIndexChanged, cboAocpThreshSel.SelectedIndexChanged
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub nudLoadlineSlope_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoadlineSlope.ValueChanged, nudLoadlineBandwidth.ValueChanged, nudInductance.ValueChanged
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' Only marks pending changes. rad10mV and rad5mV also run the list rebuilding handler.
    ''' </summary>
    Private Sub rad_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radFCCM.CheckedChanged, radVbootReg.CheckedChanged, radResRegister.CheckedChanged, rad625mV.CheckedChanged, rad10mV.CheckedChanged, rad5mV.CheckedChanged, radModePin.CheckedChanged
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' Applies the same slope limits as RefreshForm when the range changes, so the slope field's
    ''' maximum and step follow the selected loadline range.
    ''' </summary>
    Private Sub radLoadline_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rad50mOhm.CheckedChanged, rad10mOhm.CheckedChanged
        If rad10mOhm.Checked Then
            nudLoadlineSlope.Maximum = 10
            nudLoadlineSlope.Increment = 0.01953D
            nudLoadlineSlope.DecimalPlaces = 3
        Else
            nudLoadlineSlope.Maximum = 50
            nudLoadlineSlope.Increment = 0.1D
            nudLoadlineSlope.DecimalPlaces = 1
        End If
        btnWrite.Text = "Write to device*"
    End Sub
    ''' <summary>
    ''' After load, switching to SVID restores the step from SVID_VID_RES and fills the matching
    ''' list without a selection. Switching to PMBus disables both steps and shows the single
    ''' computed Vboot entry.
    ''' </summary>
    Private Sub radSVID_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radSVID.CheckedChanged, radPMBus.CheckedChanged
        If FormLoaded Then
            Dim SVIDVidResolution As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.SVID_VID_RES)

            If radSVID.Checked Then
                cboVboot.Enabled = True
                cbo625mV.Enabled = False
                rad5mV.Enabled = True
                rad10mV.Enabled = True
                If SVIDVidResolution = 0 Then
                    rad5mV.Checked = True
                    PopulateVboot("5mV")
                Else
                    rad10mV.Checked = True
                    PopulateVboot("10mV")
                End If
            Else
                cboVboot.Enabled = False
                cbo625mV.Enabled = True
                rad5mV.Checked = False
                rad10mV.Checked = False
                rad5mV.Enabled = False
                rad10mV.Enabled = False
                PopulateVboot("6.25mV")
                Try
                    ' Same 24 − exponent mapping as RefreshForm, with a fallback to index 0.
                    cbo625mV.SelectedIndex = 24 - CInt("&H" & GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(576))

                Catch ex As Exception
                    cbo625mV.SelectedIndex = 0
                End Try
            End If
        End If
        btnWrite.Text = "Write to device*"
    End Sub
    ''' <summary>
    ''' Only the 38641 part rebuilds cboVboot here. Other parts just enable the exponent list when
    ''' Vboot comes from the register.
    ''' </summary>
    Private Sub radVBTPin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radVBTPin.CheckedChanged, radVbootReg.CheckedChanged
        ' This local table holds the same values as VBTLookupTable in RefreshForm, so the pin
        ' label shown matches either path.
        Dim LookupTable_2s As String() = {"0V", "0.75V", "0.8V", "0.85V", "0.9V", "0.95V", "1V", "1.05V", "1.1V", "1.2V", "1.25V", "1.35V", "1.5V", "1.6V", "1.7V", "1.8V"}
        If FormLoaded Then
            Dim VbootPinValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.VBOOT_PIN_VALUE)
            Dim SVIDVboot As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.SVID_VBOOT)

            ' The register path fills the list for the current step and selects the stored
            ' SVID_VBOOT code. A code outside the list falls back to index 0, not -1 as in
            ' RefreshForm.
            If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = DeviceClassConstants.PN_TDA38641R1 Then
                If radVBTPin.Checked Then
                    cboVboot.Items.Clear()
                    cboVboot.Enabled = False
                    cboVboot.Items.Add(LookupTable_2s(VbootPinValue))
                    cboVboot.SelectedIndex = 0
                Else
                    cbo625mV.Enabled = True
                    cboVboot.Enabled = True
                    cboVboot.Items.Clear()
                    If rad5mV.Checked Then
                        PopulateVboot("5mV")
                    Else
                        PopulateVboot("10mV")
                    End If

                    Try
                        cboVboot.SelectedIndex = SVIDVboot
                    Catch ex As Exception
                        cboVboot.SelectedIndex = 0
                    End Try
                End If

            Else
                If radVBTPin.Checked Then
                    cbo625mV.Enabled = False
                Else
                    cbo625mV.Enabled = True
                End If
            End If
        End If
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' Repeats the resolution logic from the 38641 branch of RefreshForm using freshly read TON,
    ''' Vboot pin and SVID_VID_RES values. The step radios it sets then run the list rebuilding
    ''' handler.
    ''' </summary>
    Private Sub radModePin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radModePin.CheckedChanged, radResRegister.CheckedChanged
        Dim TONLookupTable As Boolean() = {False, False, True, True, False, True, True, True, True, False, False, False, True, True, False, False}

        If FormLoaded Then
            Dim SVIDVidResolution As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.SVID_VID_RES)
            Dim TONPinValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.TON_PIN_VALUE)
            Dim VbootPinValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.VBOOT_PIN_VALUE)

            If radModePin.Checked Then
                grpVidStep.Enabled = False
                'Set Ton
                If VbootPinValue <= 12 Then
                    ' Same pin rule as RefreshForm: a Vboot pin value of 12 or less lets the TON
                    ' table choose the step; anything higher forces 10 mV.
                    If TONLookupTable(TONPinValue) = True Then
                        rad10mV.Checked = True
                    Else
                        rad5mV.Checked = True
                    End If
                Else
                    rad10mV.Checked = True
                    rad5mV.Checked = False
                End If

            Else
                grpVidStep.Enabled = True

                ' With the resolution register selected, the step follows the SVID resolution
                ' register.
                If SVIDVidResolution = 1 Then
                    rad10mV.Checked = True
                Else
                    rad5mV.Checked = True
                End If
            End If
        End If
        btnWrite.Text = "Write to device*"
    End Sub

End Class
