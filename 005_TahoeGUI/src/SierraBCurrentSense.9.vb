' Calibrates the current sense of loop B and copies calibration results into the loop A controls,
' with helpers that zero or restore per-channel offset registers according to LOOP_MODE. The loop
' B handler reads the present LP1 settings and saves them, along with the mode-dependent channel
' offsets, into class-level _previous fields. It then zeroes them, measures each checked phase
' once with no load and once with a user-entered load, and turns the two readings into an offset
' and a gain shown in text boxes. Every register change is made with UpdateRegisterValue and then
' either sent with WriteRegister or gathered into a list for WriteRegisterList. The _previous
' fields are shared state: Action_69_11 fills the channel ones and Action_69_3 copies them back,
' so saving has to happen before restoring.
Imports System.Math

Partial Public Class SierraBCurrentSense
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

    ''' <summary>
    ''' Sets each channel offset back to the value held in its ch*_ioffset_previous field and queues
    ''' that register on the caller's list; it calls no write itself, so nothing is sent until the
    ''' caller writes the list. The channels follow LOOP_MODE: 0 gives CH1 to CH6, 1 gives CH1 to
    ''' CH8, 2 and 7 give CH1 to CH4, 3 gives CH1 to CH3, 4 gives CH1 to CH7, and 5 and 6 give CH1
    ''' to CH5.
    ''' </summary>
    Private Sub Action_69_3(ByRef commandList As List(Of RegisterClass))
        'Restore previous current offset setting
        Select Case GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LOOP_MODE)
            'Individual Loop Mode
            Case 0 'LB_1PH_1CH, 1-phase 1-channel current loop
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH1_IOFFSET, ch1_ioffset_previous)
                commandList.Add(SierraB.CH1_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH2_IOFFSET, ch2_ioffset_previous)
                commandList.Add(SierraB.CH2_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH3_IOFFSET, ch3_ioffset_previous)
                commandList.Add(SierraB.CH3_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH4_IOFFSET, ch4_ioffset_previous)
                commandList.Add(SierraB.CH4_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH5_IOFFSET, ch5_ioffset_previous)
                commandList.Add(SierraB.CH5_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH6_IOFFSET, ch6_ioffset_previous)
                commandList.Add(SierraB.CH6_IOFFSET)
            Case 1 'LB_1PH_2CH, 1-phase 2-channel current loop
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH1_IOFFSET, ch1_ioffset_previous)
                commandList.Add(SierraB.CH1_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH2_IOFFSET, ch2_ioffset_previous)
                commandList.Add(SierraB.CH2_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH3_IOFFSET, ch3_ioffset_previous)
                commandList.Add(SierraB.CH3_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH4_IOFFSET, ch4_ioffset_previous)
                commandList.Add(SierraB.CH4_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH5_IOFFSET, ch5_ioffset_previous)
                commandList.Add(SierraB.CH5_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH6_IOFFSET, ch6_ioffset_previous)
                commandList.Add(SierraB.CH6_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH7_IOFFSET, ch7_ioffset_previous)
                commandList.Add(SierraB.CH7_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH8_IOFFSET, ch8_ioffset_previous)
                commandList.Add(SierraB.CH8_IOFFSET)
            Case 2, 7 'LB_1PH_1CH_FF, 1-phase 1-channel current loop fast feedback, 
                ' 1-phase 1-channel current loop fast feedback
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH1_IOFFSET, ch1_ioffset_previous)
                commandList.Add(SierraB.CH1_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH2_IOFFSET, ch2_ioffset_previous)
                commandList.Add(SierraB.CH2_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH3_IOFFSET, ch3_ioffset_previous)
                commandList.Add(SierraB.CH3_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH4_IOFFSET, ch4_ioffset_previous)
                commandList.Add(SierraB.CH4_IOFFSET)
            Case 3 'LB_2PH_3CH_FF, 2-phase 3-channel current loop fast feedback
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH1_IOFFSET, ch1_ioffset_previous)
                commandList.Add(SierraB.CH1_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH2_IOFFSET, ch2_ioffset_previous)
                commandList.Add(SierraB.CH2_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH3_IOFFSET, ch3_ioffset_previous)
                commandList.Add(SierraB.CH3_IOFFSET)
            Case 4 'LB_3PH_1CH current loop
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH1_IOFFSET, ch1_ioffset_previous)
                commandList.Add(SierraB.CH1_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH2_IOFFSET, ch2_ioffset_previous)
                commandList.Add(SierraB.CH2_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH3_IOFFSET, ch3_ioffset_previous)
                commandList.Add(SierraB.CH3_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH4_IOFFSET, ch4_ioffset_previous)
                commandList.Add(SierraB.CH4_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH5_IOFFSET, ch5_ioffset_previous)
                commandList.Add(SierraB.CH5_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH6_IOFFSET, ch6_ioffset_previous)
                commandList.Add(SierraB.CH6_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH7_IOFFSET, ch7_ioffset_previous)
                commandList.Add(SierraB.CH7_IOFFSET)
            Case 5, 6 'LB_3PH_3CH_FF, 3-phase 3-channel current loop fast feedback,
                ' 3-phase 3-channel current loop
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH1_IOFFSET, ch1_ioffset_previous)
                commandList.Add(SierraB.CH1_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH2_IOFFSET, ch2_ioffset_previous)
                commandList.Add(SierraB.CH2_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH3_IOFFSET, ch3_ioffset_previous)
                commandList.Add(SierraB.CH3_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH4_IOFFSET, ch4_ioffset_previous)
                commandList.Add(SierraB.CH4_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH5_IOFFSET, ch5_ioffset_previous)
                commandList.Add(SierraB.CH5_IOFFSET)
            ' Any other mode returns with the list exactly as it was passed in.
            Case Else
                Exit Sub
        End Select
    End Sub

    'Copies the loop A current sense register values from the calibration gui to the normal register values
    Private Sub btnLoopACopyCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoopACopyCal.Click
        Dim iterator As Integer

        Dim numPhases As Integer

        ' The phase count comes from the loop A (LP0) maximum; at zero or below, the phase loop
        ' does not run at all.
        numPhases = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_NPH_MAX)

        Try
            For iterator = 0 To (numPhases - 1)
                'Check if the phase is enabled
                If chkLoopAPh(iterator).Checked Then
                    ' Text is converted through Single into the Decimal Value. An empty or
                    ' non-numeric box, or a value outside the control's range, throws. The Catch
                    ' then stops the copy with a message, leaving earlier phases updated and later
                    ' ones unchanged.
                    nudLoopAIoffset(iterator).Value = CSng(txtLoopACalIoffset(iterator).Text)
                    ' Gain goes through the same Single conversion, so a bad gain box stops the
                    ' copy after that phase's offset has already been set.
                    nudLoopAGain(iterator).Value = CSng(txtLoopACalGain(iterator).Text)
                End If
            Next iterator

            ' The four total PS fields are a fixed set, copied only where their update box is
            ' checked, whatever numPhases is.
            For iterator = 0 To 3
                If chkLoopAUpdate(iterator).Checked Then
                    nudLoopATotalPS(iterator).Value = CSng(txtLoopATotalPS(iterator).Text)
                End If
            Next iterator

        Catch ex As Exception
            ' The handler reports the error and returns normally; it calls no register write, so
            ' only the on-screen controls have changed.
            MsgBox("The calibration copy stopped before all fields were updated: " & ex.Message)
        End Try
    End Sub

#Region "Loop B Calibrating"
    'Calibrate the loop B current gain and offset
    Private Sub btnloopBCalibrating_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoopBCalibrate.Click
        ' Runs a two-point calibration for each checked loop B phase: zero the compensation
        ' settings, read the current with no load, read it again with a known load, compute offset
        ' and gain, then put every saved setting back.
        Dim iterator As Integer
        Dim commandList As New List(Of RegisterClass)
        Dim numPhases As Integer
        Dim lp1_pd_cal_mask As Integer
        Dim lp1_pd_en_autophase As Integer
        Dim lp1_ioffset_ps0 As Integer
        Dim lp1_ioffset_ps1 As Integer
        Dim lp1_ioffset_ps2 As Integer
        Dim lp1_ioffset_ps3 As Integer
        Dim lp1_dcr_tcomp As Integer
        Dim dr_nl_gain As Integer

        ' These values are read before the busy check below, so they are the settings in force
        ' when the run starts, and they become the _previous copies that RestoreSettings writes
        ' back.
        numPhases = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_MAX)
        lp1_pd_cal_mask = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_CAL_MASK)
        lp1_pd_en_autophase = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_EN_AUTOPHASE)
        lp1_ioffset_ps0 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_IOFFSET_PS0)
        lp1_ioffset_ps1 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_IOFFSET_PS1)
        lp1_ioffset_ps2 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_IOFFSET_PS2)
        lp1_ioffset_ps3 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_IOFFSET_PS3)
        lp1_dcr_tcomp = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_DCR_TCOMP)
        dr_nl_gain = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.DR_NL_GAIN)

        ' There is one reading slot per phase index 0 to 7, matching the eight entries of ch_apc;
        ' only checked phases get filled.
        Dim loadVal0(7) As Single, loadValExt(7) As Single
        Dim extLoadVal As Single
        Dim calIoffset As Single
        Dim calGain As Single
        ' Maps phase index to that channel's APC register, which Step 4 reads as the base of the
        ' gain.
        Dim ch_apc() As RegisterClass = {SierraB.CH1_APC, SierraB.CH2_APC, SierraB.CH3_APC, SierraB.CH4_APC,
                        SierraB.CH5_APC, SierraB.CH6_APC, SierraB.CH7_APC, SierraB.CH8_APC}

        ' The orange color works as the busy flag: it is set before any register changes and set
        ' back to white at the end of RestoreSettings, so a click during a run returns at once.
        If btnLoopBCalibrate.BackColor = Color.Orange Then Exit Sub 'Take no action if it is calibrating

        btnLoopBCalibrate.BackColor = Color.Orange

        'Clear gain and offset text box
        For iterator = 0 To numPhases - 1
            ' Clearing the boxes first means that unchecked phases, or a run cancelled at the load
            ' prompt, leave empty boxes rather than old results.
            txtLoopBCalGain(iterator).Text = ""
            txtLoopBCalIoffset(iterator).Text = ""
        Next

        'Step 1: measure the inductor line current without load
        'Set autophase and offset to zero
        lp1_pd_cal_mask_previous = lp1_pd_cal_mask
        ' The cal mask is saved but not cleared here; each measuring loop below sets and clears it
        ' phase by phase, and RestoreSettings writes the saved value back.
        lp1_pd_en_autophase_previous = lp1_pd_en_autophase
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_EN_AUTOPHASE, 0)
        commandList.Add(SierraB.LP1_PD_EN_AUTOPHASE)
        ' Action_69_11 saves and zeroes the mode-dependent channel offsets on the same list, so
        ' the single WriteRegisterList below sends them together with the LP1 entries.
        Action_69_11(commandList)

        'lp1_ioffset_ps0
        lp1_ioffset_ps0_previous = lp1_ioffset_ps0
        ' Each register is copied to its _previous field before it is zeroed, so the saved value
        ' is the one read at the top of the method.
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_IOFFSET_PS0, 0)
        commandList.Add(SierraB.LP1_IOFFSET_PS0)

        'lp1_ioffset_ps1
        lp1_ioffset_ps1_previous = lp1_ioffset_ps1
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_IOFFSET_PS1, 0)
        commandList.Add(SierraB.LP1_IOFFSET_PS1)

        'lp1_ioffset_ps2
        lp1_ioffset_ps2_previous = lp1_ioffset_ps2
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_IOFFSET_PS2, 0)
        commandList.Add(SierraB.LP1_IOFFSET_PS2)

        'lp1_ioffset_ps3
        lp1_ioffset_ps3_previous = lp1_ioffset_ps3
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_IOFFSET_PS3, 0)
        commandList.Add(SierraB.LP1_IOFFSET_PS3)

        'lp1_dcr_tcomp
        lp1_dcr_tcomp_previous = lp1_dcr_tcomp
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_DCR_TCOMP, 0)
        commandList.Add(SierraB.LP1_DCR_TCOMP)

        'dr_nl_gain
        dr_nl_gain_previous = dr_nl_gain
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.DR_NL_GAIN, 0)
        commandList.Add(SierraB.DR_NL_GAIN)

        ' The whole zeroing batch is sent before the user is asked to remove the load, so both
        ' measurement passes run against these zeroed settings.
        WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)

        MsgBox("Please disable the output load")

        'Step 2: measure the inductor line current under no load
        'first configure the phase to calibrate and enable its current slope offset calibration
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_CAL_MASK, lp1_pd_cal_mask)

        ' For each checked phase the order is: set the mask, start = 1, read, start = 0, mask = 0.
        ' Each step is written at once, so only one phase is selected at a time and none is
        ' selected between phases.
        For iterator = 0 To numPhases - 1
            If chkLoopBPh(iterator).Checked = True Then
                'compose the mask
                lp1_pd_cal_mask = 2 ^ iterator
                ' The mask is one-hot: phase index 3 gives 2 ^ 3 = 8, which sets only bit 3.
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_CAL_MASK, lp1_pd_cal_mask)
                WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_CAL_MASK)

                'then enable the calibration
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_CAL_MODE_START, 1)
                WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_CAL_MODE_START) 'enable the calibration mode

                ' The read is issued while calibration mode is on, and GetRegisterValue then takes
                ' the value it fetched.
                ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_IOUT_SLOW)
                ' The raw value goes through UInt2Int with 15 and is scaled by 0.0625 (1/16), so a
                ' converted value of 80 becomes 5.0.
                loadVal0(iterator) = UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_IOUT_SLOW), 15) * 0.0625

                'finally disable the calibration
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_CAL_MODE_START, 0)
                WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_CAL_MODE_START)

                ' Clearing the mask after each phase leaves no phase selected when the loop ends.
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_CAL_MASK, 0)
                WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_CAL_MASK)
            End If
        Next

        'Step 3: add the external load and measure the inductor line current with the load

        'get the load value from the input box
        Dim inputString As String
        Dim bInputOK As Boolean = False
        ' The prompt repeats until it gets a number no greater than 50. Cancel returns an empty
        ' string, which ends the run and restores the saved settings.
        While bInputOK = False
            inputString = InputBox("Enter external load value (A) - number only")
            ' Cancelling skips Steps 3 and 4, so the no-load readings are dropped and the result
            ' boxes stay empty.
            If inputString = "" Then GoTo RestoreSettings
            If IsNumeric(inputString) = True Then
                ' The String-to-Single conversion here is implicit; IsNumeric has already checked
                ' that it can succeed.
                extLoadVal = inputString
                ' Only the upper limit is checked, so zero and negative numbers are accepted.
                If extLoadVal > 50 Then
                    MsgBox("The maximum load is 50A.", MsgBoxStyle.Critical)
                    bInputOK = False
                Else
                    bInputOK = True
                End If
            Else
                ' Non-numeric text brings the prompt back with no message.
                bInputOK = False
            End If
        End While
        MsgBox("External " & extLoadVal.ToString & "A load applied. Click OK to start.")

        'first configure the phase to calibrate and enable its current slope offset calibration
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_CAL_MASK, lp1_pd_cal_mask)

        ' This second pass repeats the Step 2 sequence for the same checked phases and stores the
        ' results in loadValExt.
        For iterator = 0 To numPhases - 1
            If chkLoopBPh(iterator).Checked = True Then
                'compose the mask
                lp1_pd_cal_mask = 2 ^ iterator
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_CAL_MASK, lp1_pd_cal_mask)
                WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_CAL_MASK)

                'then enable the calibration
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_CAL_MODE_START, 1)
                WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_CAL_MODE_START) 'enable the calibration mode

                ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_IOUT_SLOW)
                loadValExt(iterator) = UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_IOUT_SLOW), 15) * 0.0625

                'finally disable the calibration
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_CAL_MODE_START, 0)
                WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_CAL_MODE_START)

                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_CAL_MASK, 0)
                WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_CAL_MASK)
            End If
        Next


        'Step 4: calculate and save the gain and offset
        '        then restore all registers
        'figure out offset
        '        then calculate gain
        For iterator = 0 To numPhases - 1
            If chkLoopBPh(iterator).Checked = True Then
                ' The reading is treated as linear, r = s*(I + c), so r0 = s*c and rExt = s*(L +
                ' c), which gives c = r0*L/(rExt - r0). Example: r0 = 0.5, rExt = 20.5 and L = 20
                ' give c = 0.5*20/20 = 0.5. Equal readings make the divisor zero, which in Single
                ' yields infinity or NaN rather than an exception.
                calIoffset = loadVal0(iterator) * extLoadVal / (loadValExt(iterator) - loadVal0(iterator))
                ' The APC register is scaled by true over measured current, (L + c)/rExt, and by
                ' 0.001953125 (1/512). With APC = 512 and the numbers above,
                ' 512*20.5*0.001953125/20.5 = 1.0.
                calGain = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ch_apc(iterator)) * (extLoadVal + calIoffset) * 0.001953125 / loadValExt(iterator)
                ' The offset is shown negated and the gain with five decimals, so the example
                ' displays -0.500 and 1.00000.
                txtLoopBCalIoffset(iterator).Text = Format(-calIoffset, "0.000")
                txtLoopBCalGain(iterator).Text = Format(calGain, "0.00000")
            End If
        Next

        ' The four loop B total PS boxes are reset to 0.0 on every completed run, whichever phases
        ' were checked.
        For iterator = 0 To 3
            txtLoopBTotalPS(iterator).Text = "0.0"
        Next

RestoreSettings:
        ' The code reaches this point both after Step 4 and from a cancelled load prompt, so
        ' everything below runs on either path.
        MsgBox("Please disable the ouput load")

        ' A new list is started because the Step 1 list has already been written; reusing it would
        ' send those registers again.
        commandList = New List(Of RegisterClass)

        ' The mask and autophase values written back are the ones saved in Step 1, not the
        ' per-phase masks used while measuring.
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_CAL_MASK, lp1_pd_cal_mask_previous)
        commandList.Add(SierraB.LP1_PD_CAL_MASK)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_EN_AUTOPHASE, lp1_pd_en_autophase_previous)
        commandList.Add(SierraB.LP1_PD_EN_AUTOPHASE)
        ' Action_69_12 receives the same list here, between the autophase and PS0 entries, before
        ' the single write below.
        Action_69_12(commandList)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_IOFFSET_PS0, lp1_ioffset_ps0_previous)
        commandList.Add(SierraB.LP1_IOFFSET_PS0)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_IOFFSET_PS1, lp1_ioffset_ps1_previous)
        commandList.Add(SierraB.LP1_IOFFSET_PS1)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_IOFFSET_PS2, lp1_ioffset_ps2_previous)
        commandList.Add(SierraB.LP1_IOFFSET_PS2)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_IOFFSET_PS3, lp1_ioffset_ps3_previous)
        commandList.Add(SierraB.LP1_IOFFSET_PS3)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_DCR_TCOMP, lp1_dcr_tcomp_previous)
        commandList.Add(SierraB.LP1_DCR_TCOMP)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.DR_NL_GAIN, dr_nl_gain_previous)
        commandList.Add(SierraB.DR_NL_GAIN)

        ' One WriteRegisterList sends every restored value, and only after it returns is the busy
        ' color reset.
        WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)

        btnLoopBCalibrate.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' Saves each selected channel offset into its _previous field, then sets it to zero and queues
    ''' it. Which channels depends on LOOP_MODE. Mode 1, and modes outside 0 to 7, change
    ''' nothing.
    ''' </summary>
    Private Sub Action_69_11(ByRef commandList As List(Of RegisterClass))
        'Set current offset setting to zero
        Dim loopMode As Integer
        Dim ch4_ioffset As Integer
        Dim ch5_ioffset As Integer
        Dim ch6_ioffset As Integer
        Dim ch7_ioffset As Integer
        Dim ch8_ioffset As Integer

        ' Offsets CH4 to CH8 are all read up front even though each mode uses only some of them;
        ' no case touches CH1 to CH3.
        loopMode = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LOOP_MODE)
        ch4_ioffset = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH4_IOFFSET)
        ch5_ioffset = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH5_IOFFSET)
        ch6_ioffset = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH6_IOFFSET)
        ch7_ioffset = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH7_IOFFSET)
        ch8_ioffset = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH8_IOFFSET)

        ' The zeroed channels per mode are: 0 gives CH7 and CH8, 2 and 7 give CH5 to CH8, 3 gives
        ' CH4 and CH5, 4 gives CH8, and 5 and 6 give CH6 to CH8.
        Select Case loopMode
            Case 0 'LB_1PH_1CH, 1-phase 1-channel current loop
                ' Each case saves before zeroing, so the _previous field keeps the value read at
                ' entry. The zero is only stored and queued here, and the caller's
                ' WriteRegisterList sends it.
                ch7_ioffset_previous = ch7_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH7_IOFFSET, 0)
                commandList.Add(SierraB.CH7_IOFFSET)
                ch8_ioffset_previous = ch8_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH8_IOFFSET, 0)
                commandList.Add(SierraB.CH8_IOFFSET)
            Case 1 'LB_1PH_2CH, 1-phase 2-channel current loop

            Case 2, 7 'LB_1PH_1CH_FF, 1-phase 1-channel current loop fast feedback
                ch5_ioffset_previous = ch5_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH5_IOFFSET, 0)
                commandList.Add(SierraB.CH5_IOFFSET)
                ch6_ioffset_previous = ch6_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH6_IOFFSET, 0)
                commandList.Add(SierraB.CH6_IOFFSET)
                ch7_ioffset_previous = ch7_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH7_IOFFSET, 0)
                commandList.Add(SierraB.CH7_IOFFSET)
                ch8_ioffset_previous = ch8_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH8_IOFFSET, 0)
                commandList.Add(SierraB.CH8_IOFFSET)
            Case 3 'LB_2PH_3CH_FF, 2-phase 3-channel current loop fast feedback
                ch4_ioffset_previous = ch4_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH4_IOFFSET, 0)
                commandList.Add(SierraB.CH4_IOFFSET)
                ch5_ioffset_previous = ch5_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH5_IOFFSET, 0)
                commandList.Add(SierraB.CH5_IOFFSET)
            Case 4 'LB_3PH_1CH, 3-phase 1-channel current loop
                ch8_ioffset_previous = ch8_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH8_IOFFSET, 0)
                commandList.Add(SierraB.CH8_IOFFSET)

            Case 5, 6 'LB_3PH_3CH_FF, 3-phase 3-channel current loop fast feedback
                ch6_ioffset_previous = ch6_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH6_IOFFSET, 0)
                commandList.Add(SierraB.CH6_IOFFSET)
                ch7_ioffset_previous = ch7_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH7_IOFFSET, 0)
                commandList.Add(SierraB.CH7_IOFFSET)
                ch8_ioffset_previous = ch8_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH8_IOFFSET, 0)
                commandList.Add(SierraB.CH8_IOFFSET)
        End Select

    End Sub

#End Region

End Class
