''' <summary>
''' Shows and edits the output settings of one selected device from the board model, and the
''' device's part number decides which controls are enabled and how register values map onto them.
''' RefreshForm reads register fields with GetRegisterValue and raw bytes from the device's Buffer
''' and PMBusData, then sets the radio buttons, combo lists and numeric boxes. PopulateVboot builds
''' the Vboot list for the chosen VID step. UpdateRegisters works the other way: it stores each
''' control's state with UpdateRegisterValue, writes the collected register list and then two PMBus
''' codes. The change handlers rebuild dependent controls only once FormLoaded is set, and they mark
''' unsaved edits by adding an asterisk to the write button's caption.
''' </summary>
Public Class MalibuR1OutputSettings
    ''' <summary>
    ''' Stays False during the first RefreshForm run from the Load handler. This lets the
    ''' CheckedChanged handlers skip their register reads and list rebuilding while the form is
    ''' first filled, and VisibleChanged refreshes only after it turns True.
    ''' </summary>
    Private FormLoaded As Boolean = False

    ''' <summary>
    ''' Bound to frmMain so its PropertyChanged events reach RegisterUpdate_Event. The write button
    ''' passes the same "MalibuR1" name to frmMain.NotifyPropertyChanged.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    ''' <summary>
    ''' Copied from GlobalVariables on each successful refresh. Every later read and write uses it,
    ''' so UpdateRegisters and the handlers act on the device last shown, even if the global
    ''' selection has changed since.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    ''' <summary>
    ''' Kept in step with SelectedDeviceIndex; the two together address
    ''' Board.Group(...).Device(...).
    ''' </summary>
    Private SelectedGroupIndex As Integer = 0

    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Only the "MalibuR1" name triggers a refresh; other names raised by the main form are
        ' ignored.
        If e.PropertyName = "MalibuR1" Then
            RefreshForm()
        End If
    End Sub

    Private Sub SequoiaOnOffSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Does not refresh before Load has run, because Load does the first refresh itself.
        If Me.Visible And FormLoaded Then
            RefreshForm()
        End If
    End Sub

    Private Sub MalibuR1OutputSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RefreshForm()
        ' Set only after the first refresh, so the control changes made while filling the form
        ' skip the dependent handlers' rebuilding.
        FormLoaded = True
    End Sub

    ''' <summary>
    ''' Sets every control from the selected device's registers and raw bytes. The part number
    ''' selects one of three layouts. The loadline slope, bandwidth, inductance, loop zero, FCCM and
    ''' AOCP controls after End Select are filled the same way for every part.
    ''' </summary>
    Private Sub RefreshForm()
        ' With no device selected the form keeps showing the device it last showed.
        If GlobalVariables.SelectedDeviceIndex = -1 Then Exit Sub
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If Use8BitAddress = True Then
            ' With Use8BitAddress the stored address is doubled for the caption, so a stored 0x40
            ' shows as 0x80. Otherwise it is shown as stored, padded to two hex digits.
            Me.Text = "Output Settings - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
        Else
            Me.Text = "Output Settings - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        End If

        ' Indexed by the TON pin value when the mode pin sets the resolution. True picks the 10 mV
        ' step and False the 5 mV step, so TON value 2 gives 10 mV and 0 gives 5 mV. The 16
        ' entries cover pin values 0 to 15.
        Dim Vboot_Pin_Values As Boolean() = {False, False, True, True, False, True, True, True, True, False, False, False, True, True, False, False}
        ' Text shown for each Vboot pin value from 0 to 15 when PN_TDA38641R1 takes Vboot from the
        ' pin; pin value 6 shows "1V".
        Dim Vboot_Voltage_Values As String() = {"0V", "0.75V", "0.8V", "0.85V", "0.9V", "0.95V", "1V", "1.05V", "1.1V", "1.2V", "1.25V", "1.35V", "1.5V", "1.6V", "1.7V", "1.8V"}
        ' The PN_TDA38740R1 counterpart, also indexed by the Vboot pin value: 0 shows "0.7V" and
        ' 15 shows "2.5V".
        Dim NoSVID_TON_Pin As String() = {"0.7V", "0.75V", "0.8V", "0.85V", "0.9V", "0.95V", "1V", "1.05V", "1.1V", "1.2V", "1.25V", "1.35V", "1.5V", "1.65V", "1.8V", "2.5V"}

        ' All register fields are read before any control is touched; later steps only map these
        ' values onto controls.
        Dim SVIDMode As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.SVID_MODE)
        Dim SVIDResolution As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.SVID_VID_RES)
        Dim SVIDVboot As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.SVID_VBOOT)
        Dim LoadlineRange As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.LOADLINE_RANGE_SEL)
        Dim SVID_VID_OFFSET As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.SVID_VID_OFFSET)
        Dim ResPin As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.SVID_RES_OVERRIDE_PIN)
        Dim VbootPin As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.VBOOT_OVERRIDE_PIN)
        Dim VID_DAC_HIGH_RES As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.VID_DAC_HIGH_RES)
        Dim TonPin As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.TON_PIN_VALUE)
        Dim VbootPinValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.VBOOT_PIN_VALUE)
        Dim Bandwidth As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.LOADLINE_BANDWIDTH)
        Dim Inductance As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.CURRENT_EST_DT_L)
        Dim LoopZero As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.LOOP_COMPENSATION_FILTER_ZERO_0)
        Dim FCCM As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.FCCM_MODE)
        Dim Aocp As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.AOCP_THRESH_SEL)


        Dim LoadlineSlope1 As String

        ' For a part number that matches no case, only the shared settings after End Select are
        ' refreshed, and the part-specific controls keep their previous state.
        Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber
            ' PN_TDA38640R1 allows a choice between SVID and PMBus operation. The resolution
            ' source and the Vboot source are fixed to the register choice, with their groups
            ' disabled.
            Case PN_TDA38640R1
                '************************
                '****** TDA38640/41 ******
                '************************
                grpVidStep.Enabled = True
                grpOperationMode.Enabled = True
                If SVIDMode = 1 Then
                    '*** If SVID
                    cboVboot.Enabled = True
                    radSVID.Checked = True
                    cbo625mV.Enabled = False
                    ' In SVID mode the step radio follows SVID_VID_RES: 0 selects 5 mV and any
                    ' other value selects 10 mV.
                    If SVIDResolution = 0 Then
                        rad5mV.Checked = True
                    Else
                        rad10mV.Checked = True
                    End If
                Else
                    '*** If PMBus
                    cboVboot.Enabled = False
                    radPMBus.Checked = True
                    cbo625mV.Enabled = True
                    rad5mV.Checked = False
                    rad10mV.Checked = False
                    ' PMBus mode clears both step radios and shows a single Vboot value computed
                    ' from raw buffer bytes.
                    PopulateVboot("6.25mV")
                    Try
                        ' The offset index is 24 minus buffer byte 576 read as hex, so "14" (20)
                        ' gives index 4. A non-hex byte or an index outside the list throws, and
                        ' entry 0 is selected instead.
                        cbo625mV.SelectedIndex = 24 - CInt("&H" & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(576))
                    Catch ex As Exception
                        cbo625mV.SelectedIndex = 0
                    End Try
                End If
                grpResolutionOptions.Enabled = False
                radResRegister.Checked = True
                '*** Vboot Options
                grpVbootOptions.Enabled = False
                radVbootReg.Checked = True
                ' The list is rebuilt for the current step, and the SVID_VBOOT code is used
                ' directly as the list index, because PopulateVboot places code n at position n. A
                ' code past the end of the list throws and leaves nothing selected.
                If SVIDMode = 1 Then
                    cboVboot.Items.Clear()
                    If rad5mV.Checked = True Then
                        PopulateVboot("5mV")
                    Else
                        PopulateVboot("10mV")
                    End If
                    Try
                        cboVboot.SelectedIndex = SVIDVboot
                    Catch ex As Exception
                        cboVboot.SelectedIndex = -1
                    End Try
                End If

                grpLoadlineRange.Enabled = True
                ' LOADLINE_RANGE_SEL 1 selects the 50 mOhm radio and any other value selects 10
                ' mOhm; the slope box limits below follow this choice.
                If LoadlineRange = 1 Then
                    rad50mOhm.Checked = True
                Else
                    rad10mOhm.Checked = True
                End If
            Case PN_TDA38641R1
                ' The operation mode group is disabled here, so the mode radios only display the
                ' SVID_MODE register.
                grpOperationMode.Enabled = False
                '*** This device is SVID only
                If SVIDMode = 1 Then
                    '*** If SVID
                    radSVID.Checked = True
                    cboVboot.Enabled = True
                Else
                    '*** If PMBus
                    radPMBus.Checked = True
                    cboVboot.Enabled = False
                End If
                '*** <Resolution Options> Set to Pin
                '*** If <Resolution Register>
                '*** If  SVID_VID_RES is "0" then VID is 0 - 1.55V VID Step 5mV
                '*** If  SVID_VID_RES is "1" then VID is 0 - 3.1V VID Step 10 mV
                '*** If <Mode Pin> set SVID_RES_OVERRIDE_PIN to 0
                '*** If Ton pin > 2680 ohm then resolution is 10mV.  If Ton pin < 2680 the resolution is 5mV
                grpResolutionOptions.Enabled = True
                ' SVID_RES_OVERRIDE_PIN 1 means the register sets the resolution; 0 means the mode
                ' pin does.
                If ResPin = 1 Then
                    radResRegister.Checked = True
                Else
                    radModePin.Checked = True
                End If
                cbo625mV.Enabled = False

                ' When the mode pin controls the resolution, the step is derived and its group
                ' disabled. Vboot pin values up to 12 look up the step by TON pin value, and
                ' higher values always give 10 mV, so Vboot pin 13 gives 10 mV whatever the TON
                ' pin reads.
                If ResPin = 0 Then
                    grpVidStep.Enabled = False
                    If VbootPinValue <= 12 Then
                        If Vboot_Pin_Values(TonPin) = True Then
                            rad10mV.Checked = True
                        Else
                            rad5mV.Checked = True
                        End If
                    Else
                        rad10mV.Checked = True
                    End If
                Else
                    ' When the register controls the resolution, the user may change the step,
                    ' which starts from SVID_VID_RES: 1 selects 10 mV and anything else 5 mV.
                    grpVidStep.Enabled = True
                    If SVIDResolution = 1 Then
                        rad10mV.Checked = True
                    Else
                        rad5mV.Checked = True
                    End If
                End If

                '*** <Vboot Options> Set to Vboot Register by Default
                '*** If <Vboot Pin Only> then Vboot is set to TON Pin.
                '*** If <Vboot Register> then Vboot is set by CMD_VID_SET_VOLTAGE or 0.0V.
                '*** <Vboot Options> Set to Vboot Register by Default
                grpVbootOptions.Enabled = True
                ' VBOOT_OVERRIDE_PIN 1 takes Vboot from the register and makes the full code list
                ' editable. 0 shows only the voltage looked up from the pin value, as one disabled
                ' entry.
                If VbootPin = 1 Then
                    radVbootReg.Checked = True
                    cboVboot.Enabled = True
                    cboVboot.Items.Clear()
                    If rad5mV.Checked = True Then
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
                    ' A single entry at index 0. UpdateRegisters skips SVID_VBOOT when the list
                    ' holds one item, so this voltage is never written back as a code.
                    cboVboot.Items.Add(Vboot_Voltage_Values(VbootPinValue))
                    cboVboot.SelectedIndex = 0
                End If


                grpLoadlineRange.Enabled = True

                If LoadlineRange = 1 Then
                    rad50mOhm.Checked = True
                Else
                    rad10mOhm.Checked = True
                End If

            ' PN_TDA38740R1 runs in PMBus mode only: the mode and resolution groups are disabled,
            ' and the step radios and resolution radios are all cleared.
            Case PN_TDA38740R1
                '****************************
                '****** TDA38740/41 NoSVID ******
                '****************************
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

                '*** <Vboot Options> Set to Vboot Register by Default
                '*** If <Vboot Pin Only> then Vboot is set to TON Pin.
                '*** If <Vboot Register> then Vboot is set by CMD_VID_SET_VOLTAGE or 0.0V.
                '*** <Vboot Options> Set to Vboot Register by Default
                grpVbootOptions.Enabled = True
                ' Int2Bln turns VBOOT_OVERRIDE_PIN into the two radios, which are always set as
                ' exact opposites.
                radVbootReg.Checked = Int2Bln(VbootPin)
                radVBTPin.Checked = Not Int2Bln(VbootPin)
                If radVBTPin.Checked = True Then
                    cboVboot.Items.Clear()
                    cboVboot.Enabled = False
                    ' Pin-sourced Vboot uses the NoSVID_TON_Pin table indexed by the Vboot pin
                    ' value, and the offset combo is disabled.
                    cboVboot.Items.Add(NoSVID_TON_Pin(VbootPinValue))
                    cboVboot.SelectedIndex = 0
                    cbo625mV.Enabled = False
                Else
                    cboVboot.Items.Clear()
                    cboVboot.Enabled = True

                    cboVboot.Items.Clear()
                    cboVboot.Enabled = False
                    ' Register-sourced Vboot is computed from raw bytes: byte 576 read as hex,
                    ' minus 32, is a power-of-two exponent, and bytes 579 then 578 form the
                    ' mantissa.
                    Dim Vboot As String = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(576)
                    Dim Mantisa As String = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(579) & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(578)

                    Dim Exponent As Integer = CInt("&H" & Vboot) - 32
                    Dim lngMantisa As Integer = Hex2Int(Mantisa)
                    ' For example, exponent byte "14" gives 20 - 32 = -12, so a mantissa of 2048
                    ' shows as 0.500.
                    cboVboot.Items.Add(Format(lngMantisa * 2 ^ Exponent, "0.000"))
                    cboVboot.SelectedIndex = 0
                    cbo625mV.Enabled = True
                    Try
                        ' Uses the same offset index as the PMBus branch above: 24 minus the
                        ' exponent byte, so "18" (24) gives index 0. Values that fall outside the
                        ' list leave nothing selected.
                        cbo625mV.SelectedIndex = 24 - CInt("&H" & Vboot)
                    Catch ex As Exception
                        cbo625mV.SelectedIndex = -1
                    End Try
                End If

                '*** Loadline Range
                grpLoadlineRange.Enabled = True
                If LoadlineRange = 1 Then
                    rad50mOhm.Checked = True
                Else
                    rad10mOhm.Checked = True
                End If
                ' Resetting the caption here removes the asterisk that the change handlers added
                ' while the controls above were set.
                btnWrite.Text = "Write to device"
        End Select


        ' The slope box limits follow the loadline range: a maximum of 10 in steps of 0.01953
        ' (about one raw count of 5/256) for 10 mOhm, and a maximum of 50 in steps of 0.1
        ' otherwise. Maximum must be set before Value below, because NumericUpDown throws on a
        ' Value above its Maximum.
        If rad10mOhm.Checked = True Then
            nudLoadlineSlope.Maximum = 10
            nudLoadlineSlope.Increment = 0.01953
            nudLoadlineSlope.DecimalPlaces = 3
        Else
            nudLoadlineSlope.Maximum = 50
            nudLoadlineSlope.Increment = 0.1
            nudLoadlineSlope.DecimalPlaces = 1
        End If

        LoadlineSlope1 = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(593) & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(592)

        ' The slope is taken as hex text from cached PMBus code 40, replacing the value built from
        ' buffer bytes just above.
        LoadlineSlope1 = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 40)

        ' The raw value is multiplied by 5/256, so "0080" (128) gives 2.5; UpdateRegisters applies
        ' the inverse.
        nudLoadlineSlope.Value = CSng("&H" & LoadlineSlope1) * 5 / 256

        ' Register code n shows as (n + 1) x 30, so 3 shows as 120. UpdateRegisters reverses this
        ' with value / 30 - 1.
        nudLoadlineBandwidth.Value = (Bandwidth + 1) * 30

        ' The box shows 42666 divided by the register value, so 100 shows as 426.66. A zero
        ' register is special-cased to show 42666.
        If Inductance = 0 Then
            nudInductance.Value = 42666
        Else
            nudInductance.Value = 42666 / Inductance
        End If

        ' The LOOP_COMPENSATION_FILTER_ZERO_0 value is used directly as the list index, and
        ' UpdateRegisters writes the index back unchanged.
        cboLoopZero.SelectedIndex = LoopZero

        If FCCM = 1 Then
            radFCCM.Checked = True
        Else
            radDEM.Checked = True
        End If

        ' AOCP codes 0 to 5 select their own entry, and any higher code selects entry 6, so code 7
        ' shows as entry 6.
        If Aocp <= 5 Then
            cboAocpThreshSel.SelectedIndex = Aocp
        Else
            cboAocpThreshSel.SelectedIndex = 6
        End If

    End Sub

    ''' <summary>
    ''' Fills cboVboot so that the list position equals the SVID_VBOOT code. "5mV" gives 256
    ''' entries: "0.00" at 0, then 0.250 V at 1 rising by 5 mV to 1.520 V at 255. "10mV" gives 208
    ''' entries: 0.50 V at 1 rising by 10 mV to 2.56 V at 207. Any other string leaves the list
    ''' empty.
    ''' </summary>
    Private Sub PopulateVboot(ByVal resolution As String)
        cboVboot.Items.Clear()

        Select Case resolution
            Case "5mV"
                cboVboot.Items.Add("0.00")
                For i As Integer = 1 To 255
                    cboVboot.Items.Add(Format(0.25 + 0.005 * (i - 1), "0.000"))
                Next
            Case "10mV"
                cboVboot.Items.Add("0.00")
                For i As Integer = 1 To 207
                    cboVboot.Items.Add(Format(i * 0.01 + 0.49, "0.00"))
                Next
            Case "6.25mV"
                ' A single computed entry, using the same exponent and mantissa arithmetic as the
                ' PMBus-only branch of RefreshForm. It reads the device chosen by the form's
                ' stored indexes, so RefreshForm must have set them first.
                Dim Vboot As String = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(576)
                Dim Mantisa As String = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(579) & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(578)

                Dim Exponent As Integer = CInt("&H" & Vboot) - 32
                Dim lngMantisa As Integer = Hex2Int(Mantisa)
                cboVboot.Items.Add(Format(lngMantisa * 2 ^ Exponent, "0.000"))
                cboVboot.SelectedIndex = 0
        End Select

    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' The caption is reset after the refresh, because the control changes made during the
        ' refresh mark the form as edited.
        RefreshForm()
        btnWrite.Text = "Write to device"
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Hides the form instead of closing it, so the instance survives and VisibleChanged
        ' refreshes it when it is shown again.
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        UpdateRegisters()

        ' Passes the same "MalibuR1" name that RegisterUpdate_Event reacts to.
        frmMain.NotifyPropertyChanged("MalibuR1")
        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' Stores each control's state into the register model and adds each register touched to
    ''' myList. It then writes the list as one batch and finally updates PMBus codes 40 and 32
    ''' directly.
    ''' </summary>
    Private Sub UpdateRegisters()
        Dim myList As New List(Of MalibuModule.MalibuRegisterClass)

        myList.Add(MalibuR1RegisterModule.MalibuR1.SVID_MODE)
        ' Radio states map to register values through Bln2Int, mirroring how RefreshForm read
        ' them.
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.SVID_MODE, Bln2Int(radSVID.Checked))

        myList.Add(MalibuR1RegisterModule.MalibuR1.SVID_RES_OVERRIDE_PIN)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.SVID_RES_OVERRIDE_PIN, Bln2Int(radResRegister.Checked))

        myList.Add(MalibuR1RegisterModule.MalibuR1.SVID_VID_RES)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.SVID_VID_RES, Bln2Int(rad10mV.Checked))

        myList.Add(MalibuR1RegisterModule.MalibuR1.VBOOT_OVERRIDE_PIN)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.VBOOT_OVERRIDE_PIN, Bln2Int(radVbootReg.Checked))

        myList.Add(MalibuR1RegisterModule.MalibuR1.SVID_VBOOT)
        ' A one-item list shows a pin-derived or computed voltage rather than a code. SVID_VBOOT
        ' then keeps its stored value, although it is still part of the written list.
        If cboVboot.Items.Count > 1 Then
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.SVID_VBOOT, cboVboot.SelectedIndex)
        End If

        myList.Add(MalibuR1RegisterModule.MalibuR1.LOADLINE_RANGE_SEL)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.LOADLINE_RANGE_SEL, Bln2Int(rad50mOhm.Checked))

        myList.Add(MalibuR1RegisterModule.MalibuR1.LOADLINE_BANDWIDTH)
        ' The inverse of the refresh formula: 120 / 30 - 1 = 3.
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.LOADLINE_BANDWIDTH, CInt(nudLoadlineBandwidth.Value / 30 - 1))

        myList.Add(MalibuR1RegisterModule.MalibuR1.CURRENT_EST_DT_L)
        ' The \ operator rounds both operands to whole numbers before the integer division, so 426
        ' gives 100.
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.CURRENT_EST_DT_L, CInt(42666 \ nudInductance.Value))

        myList.Add(MalibuR1RegisterModule.MalibuR1.VID_DAC_HIGH_RES)
        ' VID_DAC_HIGH_RES is 1 in PMBus mode and 0 in SVID mode. Offset index 4 then forces it to
        ' 1 whatever the mode.
        If radPMBus.Checked Then
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.VID_DAC_HIGH_RES, 1)
        Else
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.VID_DAC_HIGH_RES, 0)
        End If

        If cbo625mV.SelectedIndex = 4 Then
            myList.Add(MalibuR1RegisterModule.MalibuR1.VID_DAC_HIGH_RES)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.VID_DAC_HIGH_RES, 1)
        End If

        myList.Add(MalibuR1RegisterModule.MalibuR1.LOOP_COMPENSATION_FILTER_ZERO_0)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.LOOP_COMPENSATION_FILTER_ZERO_0, cboLoopZero.SelectedIndex)

        myList.Add(MalibuR1RegisterModule.MalibuR1.FCCM_MODE)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.FCCM_MODE, Bln2Int(radFCCM.Checked))

        myList.Add(MalibuR1RegisterModule.MalibuR1.AOCP_THRESH_SEL)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.AOCP_THRESH_SEL, cboAocpThreshSel.SelectedIndex)

        ' The list is read back only when WriteRegisterList returns 0.
        If WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, myList) = 0 Then
            ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, myList)
        End If

        '*******************************
        '*** Read/Write PMBus Section
        '*******************************
        Dim strTemp As String

        '*** Update Loadline Slope
        strTemp = Int2Bin(CInt(nudLoadlineSlope.Value * 256 / 5), 16)
        ' The slope is scaled by 256/5 and rounded (2.5 gives 128), then formatted as 16 bits by
        ' Int2Bin. Its first and second 8 bits are converted to hex and stored in that order as
        ' code 40, and two bytes are written.
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 40) = Bin2Hex(strTemp.Substring(0, 8)) & Bin2Hex(strTemp.Substring(8, 8))
        WritePMBusByCode(SelectedGroupIndex, SelectedDeviceIndex, 40, 2)

        ' The reverse of the refresh mapping index = 24 - hex byte: index 0 stores "18" and index
        ' 4 stores "14". A value written here and read back therefore selects the same entry.
        Dim VidOffset() As String = {"18", "17", "16", "15", "14"}
        '*** Update Vid Offset
        If cbo625mV.SelectedIndex >= 0 Then
            ' Code 32 is written only when an offset entry is selected. With nothing selected, it
            ' is left unchanged.
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 32) = VidOffset(cbo625mV.SelectedIndex)
            WritePMBusByCode(SelectedGroupIndex, SelectedDeviceIndex, 32, 1)
        End If
    End Sub

    Private Sub rad10mV_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rad5mV.CheckedChanged, rad10mV.CheckedChanged
        ' After loading, a change of step rebuilds the Vboot list and reselects the stored
        ' SVID_VBOOT code. If the code is beyond the new list, nothing is selected.
        If FormLoaded Then
            '*** Repopulate Vboot
            Dim SVID_VBOOT As String = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.SVID_VBOOT)
            cboVboot.Items.Clear()
            If rad5mV.Checked Then
                PopulateVboot("5mV")
            ElseIf rad10mV.Checked Then
                PopulateVboot("10mV")
            End If
            Try
                cboVboot.SelectedIndex = SVID_VBOOT
            Catch ex As Exception
                cboVboot.SelectedIndex = -1
            End Try
        End If
    End Sub

    Private Sub cboVboot_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVboot.SelectedIndexChanged, cbo625mV.SelectedIndexChanged, cboLoopZero.SelectedIndexChanged, cboAocpThreshSel.SelectedIndexChanged
        ' Any change in these combos marks unsaved edits, including changes made by RefreshForm;
        ' btnRefresh_Click clears the mark afterwards.
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub nudLoadlineSlope_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoadlineSlope.ValueChanged, nudInductance.ValueChanged, nudLoadlineBandwidth.ValueChanged
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub rad_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rad625mV.CheckedChanged, radResRegister.CheckedChanged, radFCCM.CheckedChanged, radVbootReg.CheckedChanged, rad5mV.CheckedChanged, rad10mV.CheckedChanged, radModePin.CheckedChanged
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub radLoadline_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rad50mOhm.CheckedChanged, rad10mOhm.CheckedChanged
        ' Applies the same slope box limits as RefreshForm, so a change of loadline range takes
        ' effect before the next write.
        If rad10mOhm.Checked Then
            nudLoadlineSlope.Maximum = 10
            nudLoadlineSlope.Increment = 0.01953
            nudLoadlineSlope.DecimalPlaces = 3
        Else
            nudLoadlineSlope.Maximum = 50
            nudLoadlineSlope.Increment = 0.1
            nudLoadlineSlope.DecimalPlaces = 1
        End If
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub radSVID_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radPMBus.CheckedChanged, radSVID.CheckedChanged
        ' After loading, switching to SVID re-enables the step radios and picks the step from the
        ' stored SVID_VID_RES. Switching to PMBus clears and disables them, shows the computed
        ' voltage and reselects the offset from byte 576, as RefreshForm does.
        If FormLoaded Then
            Dim resolution As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.SVID_VID_RES)

            If radSVID.Checked Then
                cboVboot.Enabled = True
                cbo625mV.Enabled = False
                rad5mV.Enabled = True
                rad10mV.Enabled = True
                If resolution = 0 Then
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
                    cbo625mV.SelectedIndex = 24 - CInt("&H" & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(576))
                Catch ex As Exception
                    cbo625mV.SelectedIndex = 0
                End Try
            End If
        End If
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub radVBTPin_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radVbootReg.CheckedChanged, radVBTPin.CheckedChanged
        Dim Vboot_Voltage_Values As String() = {"0V", "0.75V", "0.8V", "0.85V", "0.9V", "0.95V", "1V", "1.05V", "1.1V", "1.2V", "1.25V", "1.35V", "1.5V", "1.6V", "1.7V", "1.8V"}

        If FormLoaded Then
            Dim vbtPin As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.VBOOT_PIN_VALUE)
            Dim svidVboot As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.SVID_VBOOT)

            ' Only PN_TDA38641R1 swaps the Vboot list between the single pin-derived voltage and
            ' the full code list. Other parts only enable or disable the offset combo.
            If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = PN_TDA38641R1 Then
                If radVBTPin.Checked Then
                    cboVboot.Items.Clear()
                    cboVboot.Enabled = False
                    cboVboot.Items.Add(Vboot_Voltage_Values(vbtPin))
                    cboVboot.SelectedIndex = 0
                Else
                    cbo625mV.Enabled = True
                    cboVboot.Enabled = True
                    cboVboot.Items.Clear()
                    If rad5mV.Checked = True Then
                        PopulateVboot("5mV")
                    Else
                        PopulateVboot("10mV")
                    End If
                    Try
                        cboVboot.SelectedIndex = svidVboot
                    Catch ex As Exception
                        ' Unlike the other rebuilds, a code beyond the list falls back to entry 0,
                        ' the "0.00" item.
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

    Private Sub radModePin_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radResRegister.CheckedChanged, radModePin.CheckedChanged
        Dim Vboot_Pin_Values As Boolean() = {False, False, True, True, False, True, True, True, True, False, False, False, True, True, False, False}

        ' Applies RefreshForm's resolution rule when the source changes after loading. The mode
        ' pin derives the step from the Vboot and TON pin values, and the register choice restores
        ' the step from SVID_VID_RES.
        If FormLoaded Then
            Dim SVID_VID_RES As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.SVID_VID_RES)
            Dim TonPinValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.TON_PIN_VALUE)
            Dim VbootPinValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.VBOOT_PIN_VALUE)

            If radModePin.Checked Then
                grpVidStep.Enabled = False
                If VbootPinValue <= 12 Then
                    If Vboot_Pin_Values(TonPinValue) = True Then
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
                If SVID_VID_RES = 1 Then
                    rad10mV.Checked = True

                Else
                    rad5mV.Checked = True
                End If
            End If

        End If
        btnWrite.Text = "Write to device*"
    End Sub

End Class
