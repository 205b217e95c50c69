Partial Public Class SierraBCurrentSense
    Inherits System.Windows.Forms.Form

    ' Selected module and group

    ''' <summary>
    ''' Runs the two-point current calibration for loop A. It saves and zeroes the offset registers,
    ''' then reads each checked phase unloaded and again with the user's load. It shows an offset
    ''' and gain per phase in the text boxes, then writes the saved values back.
    ''' </summary>
    Private Sub btnLoopACalibrate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoopACalibrate.Click

        ' The loop coming in with have been previously calculated
        ' 1. Set all firmware offset and ioffset to zero
        ' 2. All user offset and ioffset shall remain
        ' 3. All user gain shall be overriden
        ' The output cap shall JUST be there
        ' 4. A pop up screen will tell user to load up the channel
        ' 5. User inputs external load value


        ' Disable firmware offset and ioffset
        ' Set total power supply reading to 0.25V/100uV = 2500 counts
        ' Read current from each brick
        '       # set gain to 1
        '       # read UINT(LP0_IOUT_SLOW,10) - UINT(Ch#_IOFFSET,10)
        '       #               count = UINT(LP0_IOUT_SLOW,10) - UINT(Ch#_IOFFSET,10)
        '       #               current = count * 0.0625
        ' pop up screen, ask user to input magnitude of current load
        '      # r = USER LOAD / (Read Current#1 - Read Current #2)
        ' user_ioffset#  = user_gain * UINT(Ch#_IOFFSET,10) ; 
        ' user_gain# = UINT(Ch0_CAL_APC,10) * (user_load + read_current_1) * 0.001953125 / (Read_Current_1 - Read_Current_2)

        Dim commandList As New List(Of RegisterClass)
        Dim count As Integer
        ' Bounds every per-phase loop. It must not exceed 8, the length of the current arrays and
        ' of APCReg.
        Dim lp0_nph_max As Integer
        Dim lp0_pd_cal_mask As Integer
        Dim lp0_pd_en_autophase As Integer
        Dim lp0_ioffset_ps0 As Integer
        Dim lp0_ioffset_ps1 As Integer
        Dim lp0_ioffset_ps2 As Integer
        Dim lp0_ioffset_ps3 As Integer
        Dim lp0_dcr_tcomp As Integer
        Dim dr_nl_gain As Integer

        ' Index 0 to 7, one per phase; entries for unchecked phases stay 0 and are never used.
        Dim i_current_1(7) As Single
        Dim i_current_2(7) As Single
        Dim user_load As Single
        Dim r As Single
        Dim user_gain As Single

        ' Phase index n uses CH(n+1)_APC, so index 0 is CH1_APC. No ReadRegister is issued for
        ' these before the gain is computed.
        Dim APCReg() As RegisterClass = {SierraBRegisterModule.SierraB.CH1_APC, SierraBRegisterModule.SierraB.CH2_APC, _
                                         SierraBRegisterModule.SierraB.CH3_APC, SierraBRegisterModule.SierraB.CH4_APC, _
                                         SierraBRegisterModule.SierraB.CH5_APC, SierraBRegisterModule.SierraB.CH6_APC, _
                                         SierraBRegisterModule.SierraB.CH7_APC, SierraBRegisterModule.SierraB.CH8_APC}

        ' *** WE ARE ONLY WORKING WITH LOOP A ***

        lp0_nph_max = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NPH_MAX)
        lp0_pd_cal_mask = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_PD_CAL_MASK)
        lp0_pd_en_autophase = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_PD_EN_AUTOPHASE)
        lp0_ioffset_ps0 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_IOFFSET_PS0)
        lp0_ioffset_ps1 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_IOFFSET_PS1)
        lp0_ioffset_ps2 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_IOFFSET_PS2)
        lp0_ioffset_ps3 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_IOFFSET_PS3)
        lp0_dcr_tcomp = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_DCR_TCOMP)
        dr_nl_gain = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.DR_NL_GAIN)

        ' reset the current reading
        lp0_pd_cal_mask = 0

        ' Orange marks a calibration in progress, and a click while orange does nothing. The
        ' colour goes back to white only after the saved registers are written back, so it must be
        ' set before the first register change.
        If Me.btnLoopACalibrate.BackColor <> Color.Orange Then
            Me.btnLoopACalibrate.BackColor = Color.Orange

            ' Only the first LP0_NPH_MAX result boxes are cleared; any boxes past that keep their
            ' old text.
            For count = 0 To (lp0_nph_max - 1)
                txtLoopACalGain(count).Text = ""
                txtLoopACalIoffset(count).Text = ""
            Next

            ' save the registers
            lp0_pd_cal_mask_previous = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_PD_CAL_MASK)
            lp0_pd_en_autophase_previous = lp0_pd_en_autophase
            ' turning auto phase detection will interfere with load current reading
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_PD_EN_AUTOPHASE, 0)
            commandList.Add(SierraBRegisterModule.SierraB.LP0_PD_EN_AUTOPHASE)

            ' Appends the CHn_IOFFSET registers for the current loop mode to commandList, so they
            ' are zeroed in the same write as the registers queued below.
            Action_69_2(commandList)
            ' save the registers
            lp0_ioffset_ps0_previous = lp0_ioffset_ps0
            ' set them to 0
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_IOFFSET_PS0, 0)
            ' Each zeroed register is also queued on commandList; nothing in this block is written
            ' until the WriteRegisterList call below.
            commandList.Add(SierraBRegisterModule.SierraB.LP0_IOFFSET_PS0)
            ' save the registers
            lp0_ioffset_ps1_previous = lp0_ioffset_ps1
            ' set them to 0
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_IOFFSET_PS1, 0)
            commandList.Add(SierraBRegisterModule.SierraB.LP0_IOFFSET_PS1)
            ' save the registers
            lp0_ioffset_ps2_previous = lp0_ioffset_ps2
            ' set them to 0
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_IOFFSET_PS2, 0)
            commandList.Add(SierraBRegisterModule.SierraB.LP0_IOFFSET_PS2)
            ' save the registers
            lp0_ioffset_ps3_previous = lp0_ioffset_ps3
            ' set them to 0
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_IOFFSET_PS3, 0)
            commandList.Add(SierraBRegisterModule.SierraB.LP0_IOFFSET_PS3)
            ' save the registers
            lp0_dcr_tcomp_previous = lp0_dcr_tcomp
            ' set them to 0
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_DCR_TCOMP, 0)
            commandList.Add(SierraBRegisterModule.SierraB.LP0_DCR_TCOMP)
            ' save the registers
            dr_nl_gain_previous = dr_nl_gain
            ' set them to 0
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.DR_NL_GAIN, 0)
            commandList.Add(SierraBRegisterModule.SierraB.DR_NL_GAIN)

            ' All the zeroing goes out in one write, before the user is asked to remove the load.
            ' That way the first readings are taken with offsets and compensation at zero.
            WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)

            ' allow for user to disable the output load
            MsgBox("Please disable the output load")

            ' *** READ INTERNAL CURRENT ***
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_PD_CAL_MASK, lp0_pd_cal_mask)

            ' *** READ CURRENT 1 ***
            ' read each brick's current once at a time
            For count = 0 To (lp0_nph_max - 1)
                ' ignore if brick is not checked
                If chkLoopAPh(count).Checked Then
                    ' set current brick
                    ' or 2 to the power of count
                    lp0_pd_cal_mask = (2 ^ count)
                    ' update register
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_PD_CAL_MASK, lp0_pd_cal_mask)
                    ' The mask has one bit per phase, so phase 3 gives 2^3 = 8 and only that phase
                    ' is measured. ^ yields a Double, which is converted to Integer on assignment.
                    WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_PD_CAL_MASK)

                    ' start calibration
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_PD_CAL_MODE_START, 1)
                    ' Order matters here: the mask is written before start is set to 1, and the
                    ' current is read while start is 1. Start is then cleared before the mask.
                    WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_PD_CAL_MODE_START)

                    ' read the current
                    ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_IOUT_SLOW)

                    ' GetRegisterValue returns an unsigned integer
                    ' then you will need to convert it to signed
                    i_current_1(count) = CSng(UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_IOUT_SLOW), 15) * 0.0625)

                    ' stop calibration
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_PD_CAL_MODE_START, 0)
                    ' The reading is in amps: a signed count times 0.0625. So 16 counts gives 1.0
                    ' A and -8 counts gives -0.5 A.
                    WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_PD_CAL_MODE_START)

                    ' stop calibration
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_PD_CAL_MASK, 0)
                    ' Clearing the mask after each phase leaves no phase selected between reads.
                    WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_PD_CAL_MASK)

                End If
            Next

            '   r = user_load / (Read_Current_1 - Read_Current_2)
            ' ask user to enter load value
            ' load enter has to be numerical & less than 100

            Dim bGood As Boolean = False
            Dim strTemp As String
            While bGood = False
                ' Any other non-numeric entry repeats the prompt. Cancel (an empty entry) ends the
                ' run and restores the saved settings.
                strTemp = InputBox("Enter external load value (A) - number only")
                If strTemp = "" Then GoTo RestoreSettings
                If IsNumeric(strTemp) Then
                    user_load = CSng(strTemp)
                    ' Only values above 50 are refused; zero and negative loads are accepted.
                    If user_load > 50 Then
                        MsgBox("The maximum load is 50A.", vbCritical)
                        bGood = False
                    Else
                        bGood = True
                    End If
                Else
                    bGood = False
                End If
            End While

            ' The second set of readings starts as soon as this box is closed, so the load must
            ' already be applied.
            MsgBox("External " & user_load.ToString & "A load applied. Click OK to start.", vbOKOnly)

            ' *** READ INTERNAL CURRENT ***
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_PD_CAL_MASK, lp0_pd_cal_mask)

            ' *** READ CURRENT 2 ***
            ' read each brick's current once at a time
            For count = 0 To (lp0_nph_max - 1)
                ' ignore if brick is not checked
                If chkLoopAPh(count).Checked Then
                    ' set current brick
                    ' or 2 to the power of count
                    lp0_pd_cal_mask = (2 ^ count)
                    ' update register
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_PD_CAL_MASK, lp0_pd_cal_mask)
                    ' Same sequence as the first pass; keep the two loops in step if either one
                    ' changes.
                    WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_PD_CAL_MASK)

                    ' start calibration
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_PD_CAL_MODE_START, 1)
                    WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_PD_CAL_MODE_START)

                    ' read the current
                    ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_IOUT_SLOW)

                    ' GetRegisterValue returns an unsigned integer
                    ' then you will need to convert it to signed
                    i_current_2(count) = CSng(UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_IOUT_SLOW), 15) * 0.0625)

                    ' stop calibration
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_PD_CAL_MODE_START, 0)
                    WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_PD_CAL_MODE_START)

                    ' stop calibration
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_PD_CAL_MASK, 0)
                    WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_PD_CAL_MASK)

                End If
            Next

            ' perform the calc and update the ioffset and gain registers
            For count = 0 To (lp0_nph_max - 1)
                ' ignore if brick is not checked
                If chkLoopAPh(count).Checked Then
                    ' calculate the parameters
                    r = i_current_1(count) * user_load / (i_current_2(count) - i_current_1(count))
                    ' user_gain# = UINT(Ch0_CAL_APC,10) * (user_load + read_current_1) * 0.001953125 / (Read_Current_2 - Read_Current_1)
                    user_gain = CSng(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, APCReg(count)) * (user_load + r) * 0.001953125 / i_current_2(count))

                    ' r scales the unloaded reading by the load over the loaded rise. With 0.5 A
                    ' unloaded, 10.5 A loaded and a 10 A load, r = 0.5 * 10 / 10 = 0.5, shown as
                    ' -0.500. The gain is APC * (10 + 0.5) / 512 / 10.5, since 0.001953125 is
                    ' 1/512, so an APC of 512 gives 1.00000.
                    txtLoopACalIoffset(count).Text = Format(-r, "0.000")
                    ' If both readings are equal, or the loaded reading is zero, the Single
                    ' division gives Infinity or NaN rather than an exception, and that is what
                    ' gets formatted.
                    txtLoopACalGain(count).Text = Format(user_gain, "0.00000")
                End If
            Next

            ' set total power supply reading to 0
            For count = 0 To 3
                ' Indices 0 to 3 are fixed and do not depend on LP0_NPH_MAX.
                txtLoopATotalPS(count).Text = "0.0"
            Next

            ' clear the command list
RestoreSettings:
            commandList = New List(Of RegisterClass)
            ' allow for user to disable the output load
            MsgBox("Please disable the ouput load")

            ' recover settings
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_PD_CAL_MASK, lp0_pd_cal_mask_previous)
            ' commandList was replaced with a new list just above, so this batch carries only the
            ' restore registers queued from here on.
            commandList.Add(SierraBRegisterModule.SierraB.LP0_PD_CAL_MASK)

            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_PD_EN_AUTOPHASE, lp0_pd_en_autophase_previous)
            commandList.Add(SierraBRegisterModule.SierraB.LP0_PD_EN_AUTOPHASE)

            ' Receives the list after the cal mask and autophase entries and before the offset
            ' registers are added.
            Action_69_3(commandList)

            ' recover settings
            ' recover the previously saved value
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_IOFFSET_PS0, lp0_ioffset_ps0_previous)
            commandList.Add(SierraBRegisterModule.SierraB.LP0_IOFFSET_PS0)
            ' recover settings
            ' recover the previously saved value
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_IOFFSET_PS1, lp0_ioffset_ps1_previous)
            commandList.Add(SierraBRegisterModule.SierraB.LP0_IOFFSET_PS1)
            ' recover settings
            ' recover the previously saved value
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_IOFFSET_PS2, lp0_ioffset_ps2_previous)
            commandList.Add(SierraBRegisterModule.SierraB.LP0_IOFFSET_PS2)
            ' recover settings
            ' recover the previously saved value
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_IOFFSET_PS3, lp0_ioffset_ps3_previous)
            commandList.Add(SierraBRegisterModule.SierraB.LP0_IOFFSET_PS3)
            ' recover settings
            ' recover the previously saved value
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_DCR_TCOMP, lp0_dcr_tcomp_previous)
            commandList.Add(SierraBRegisterModule.SierraB.LP0_DCR_TCOMP)
            ' recover settings
            ' recover the previously saved value
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.DR_NL_GAIN, dr_nl_gain_previous)
            commandList.Add(SierraBRegisterModule.SierraB.DR_NL_GAIN)

            ' Until this write the controller keeps the zeroed offset, temperature compensation
            ' and gain settings.
            WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)

            ' Clears the in-progress mark so the next click starts a new calibration.
            Me.btnLoopACalibrate.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Saves and zeroes the CHn_IOFFSET registers that LOOP_MODE covers and appends them to the
    ''' caller's commandList; it writes nothing itself. Mode 0 covers CH1 to CH6, 1 covers CH1 to
    ''' CH8, and 2 and 7 cover CH1 to CH4. Mode 3 covers CH1 to CH3, 4 covers CH1 to CH7, and 5 and
    ''' 6 cover CH1 to CH5.
    ''' </summary>
    Private Sub Action_69_2(ByRef commandList As List(Of RegisterClass))
        Dim loop_mode As Integer
        Dim ch1_ioffset As Integer
        Dim ch2_ioffset As Integer
        Dim ch3_ioffset As Integer
        Dim ch4_ioffset As Integer
        Dim ch5_ioffset As Integer
        Dim ch6_ioffset As Integer
        Dim ch7_ioffset As Integer
        Dim ch8_ioffset As Integer


        ' No ReadRegister is issued here; the values are whatever GetRegisterValue holds at this
        ' point.
        loop_mode = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LOOP_MODE)
        ch1_ioffset = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH1_IOFFSET)
        ch2_ioffset = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH2_IOFFSET)
        ch3_ioffset = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH3_IOFFSET)
        ch4_ioffset = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH4_IOFFSET)
        ch5_ioffset = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH5_IOFFSET)
        ch6_ioffset = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH6_IOFFSET)
        ch7_ioffset = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH7_IOFFSET)
        ch8_ioffset = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH8_IOFFSET)

        Select Case loop_mode
            Case 0
                ' set to 0 mA
                ' use the MODE pin to control the mode
                ' If the MODE pins are used, then the phase control is LOCKED to APD

                ch1_ioffset_previous = ch1_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH1_IOFFSET, 0)
                commandList.Add(SierraBRegisterModule.SierraB.CH1_IOFFSET)
                ch2_ioffset_previous = ch2_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH2_IOFFSET, 0)
                commandList.Add(SierraBRegisterModule.SierraB.CH2_IOFFSET)
                ch3_ioffset_previous = ch3_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH3_IOFFSET, 0)
                commandList.Add(SierraBRegisterModule.SierraB.CH3_IOFFSET)
                ch4_ioffset_previous = ch4_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH4_IOFFSET, 0)
                commandList.Add(SierraBRegisterModule.SierraB.CH4_IOFFSET)
                ch5_ioffset_previous = ch5_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH5_IOFFSET, 0)
                commandList.Add(SierraBRegisterModule.SierraB.CH5_IOFFSET)
                ch6_ioffset_previous = ch6_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH6_IOFFSET, 0)
                commandList.Add(SierraBRegisterModule.SierraB.CH6_IOFFSET)
            Case 1
                ' set to 0A
                ch1_ioffset_previous = ch1_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH1_IOFFSET, 0)
                commandList.Add(SierraBRegisterModule.SierraB.CH1_IOFFSET)
                ch2_ioffset_previous = ch2_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH2_IOFFSET, 0)
                commandList.Add(SierraBRegisterModule.SierraB.CH2_IOFFSET)
                ch3_ioffset_previous = ch3_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH3_IOFFSET, 0)
                commandList.Add(SierraBRegisterModule.SierraB.CH3_IOFFSET)
                ch4_ioffset_previous = ch4_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH4_IOFFSET, 0)
                commandList.Add(SierraBRegisterModule.SierraB.CH4_IOFFSET)
                ch5_ioffset_previous = ch5_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH5_IOFFSET, 0)
                commandList.Add(SierraBRegisterModule.SierraB.CH5_IOFFSET)
                ch6_ioffset_previous = ch6_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH6_IOFFSET, 0)
                commandList.Add(SierraBRegisterModule.SierraB.CH6_IOFFSET)
                ch7_ioffset_previous = ch7_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH7_IOFFSET, 0)
                commandList.Add(SierraBRegisterModule.SierraB.CH7_IOFFSET)
                ch8_ioffset_previous = ch8_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH8_IOFFSET, 0)
                commandList.Add(SierraBRegisterModule.SierraB.CH8_IOFFSET)
            Case 2, 7
                ' set to (SetMode - LOOP_CNTRL_LUT[0]) mA

                ch1_ioffset_previous = ch1_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH1_IOFFSET, 0)
                commandList.Add(SierraBRegisterModule.SierraB.CH1_IOFFSET)
                ch2_ioffset_previous = ch2_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH2_IOFFSET, 0)
                commandList.Add(SierraBRegisterModule.SierraB.CH2_IOFFSET)
                ch3_ioffset_previous = ch3_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH3_IOFFSET, 0)
                commandList.Add(SierraBRegisterModule.SierraB.CH3_IOFFSET)
                ch4_ioffset_previous = ch4_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH4_IOFFSET, 0)
                commandList.Add(SierraBRegisterModule.SierraB.CH4_IOFFSET)
            Case 3
                ' set to (SetMode - LOOP_CNTRL_LUT[0]) mA
                ch1_ioffset_previous = ch1_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH1_IOFFSET, 0)
                commandList.Add(SierraBRegisterModule.SierraB.CH1_IOFFSET)
                ch2_ioffset_previous = ch2_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH2_IOFFSET, 0)
                commandList.Add(SierraBRegisterModule.SierraB.CH2_IOFFSET)
                ch3_ioffset_previous = ch3_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH3_IOFFSET, 0)
                commandList.Add(SierraBRegisterModule.SierraB.CH3_IOFFSET)
            Case 4
                ' set to (SetMode - LOOP_CNTRL_LUT[0]) mA
                ch1_ioffset_previous = ch1_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH1_IOFFSET, 0)
                commandList.Add(SierraBRegisterModule.SierraB.CH1_IOFFSET)
                ch2_ioffset_previous = ch2_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH2_IOFFSET, 0)
                commandList.Add(SierraBRegisterModule.SierraB.CH2_IOFFSET)
                ch3_ioffset_previous = ch3_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH3_IOFFSET, 0)
                commandList.Add(SierraBRegisterModule.SierraB.CH3_IOFFSET)
                ch4_ioffset_previous = ch4_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH4_IOFFSET, 0)
                commandList.Add(SierraBRegisterModule.SierraB.CH4_IOFFSET)
                ch5_ioffset_previous = ch5_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH5_IOFFSET, 0)
                commandList.Add(SierraBRegisterModule.SierraB.CH5_IOFFSET)
                ch6_ioffset_previous = ch6_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH6_IOFFSET, 0)
                commandList.Add(SierraBRegisterModule.SierraB.CH6_IOFFSET)
                ch7_ioffset_previous = ch7_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH7_IOFFSET, 0)
                commandList.Add(SierraBRegisterModule.SierraB.CH7_IOFFSET)
            Case 5, 6
                ' work out target current for UP and DN
                ' set currents to UP== (SetMode - LOOP_CNTRL_LUT[0]) mA and DN == (SetMode - LOOP_CNTRL_LUT[DN]) mA

                ch1_ioffset_previous = ch1_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH1_IOFFSET, 0)
                commandList.Add(SierraBRegisterModule.SierraB.CH1_IOFFSET)
                ch2_ioffset_previous = ch2_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH2_IOFFSET, 0)
                commandList.Add(SierraBRegisterModule.SierraB.CH2_IOFFSET)
                ch3_ioffset_previous = ch3_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH3_IOFFSET, 0)
                commandList.Add(SierraBRegisterModule.SierraB.CH3_IOFFSET)
                ch4_ioffset_previous = ch4_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH4_IOFFSET, 0)
                commandList.Add(SierraBRegisterModule.SierraB.CH4_IOFFSET)
                ch5_ioffset_previous = ch5_ioffset
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH5_IOFFSET, 0)
                commandList.Add(SierraBRegisterModule.SierraB.CH5_IOFFSET)
            ' Any other mode saves and zeroes nothing, and the chN _previous fields keep whatever
            ' they held before.
            Case Else
                ' do nothing
        End Select
    End Sub

End Class
