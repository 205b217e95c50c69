' Runs a two-point current-sense calibration for the checked Loop B phases of the selected device,
' and marks the Write button's caption when Loop A or Loop B controls change. The calibration
' click saves the loop's register values into form-level fields and zeros offsets, temperature
' compensation and gain. It then measures each checked phase once with no load and once with a
' load the user enters, computes an offset and gain per phase into text boxes, and writes the
' saved values back. ClearUnusedChannelOffsets and RestoreUnusedChannelOffsets queue their channel
' registers on the caller's list, so they run inside the save and restore steps and must see the
' same LOOP_MODE. The copy click moves the computed text into the NumericUpDown controls.
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar

Partial Public Class SequoiaCurrentSense
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A click while the button is orange does nothing, because the whole run sits inside the color
    ''' test; the button turns orange at the start and white only at the end of the restore step.
    ''' num_phases comes from LP1_NPH_MAX and bounds every phase loop. The values below are taken
    ''' with GetRegisterValue, with no ReadRegister call before them in this method.
    ''' </summary>
    Private Sub btnloopBCalibrating_Click(sender As Object, e As EventArgs) Handles btnLoopBCalibrate.Click
        Dim i As Integer

        ' Collects registers whose stored values were changed, so that one WriteRegisterList call
        ' sends them together; RestoreSettings replaces it with a new list.
        Dim commandList As New List(Of RegisterClass)

        Dim num_phases As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_MAX)

        Dim lp1_pd_cal_mask As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_PD_CAL_MASK)

        Dim lp1_pd_en_autophase As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_PD_EN_AUTOPHASE)

        Dim lp1_ioffset_ps0 As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_IOFFSET_PS0)
        Dim lp1_ioffset_ps1 As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_IOFFSET_PS1)
        Dim lp1_ioffset_ps2 As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_IOFFSET_PS2)
        Dim lp1_ioffset_ps3 As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_IOFFSET_PS3)
        Dim lp1_dcr_tcomp As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_DCR_TCOMP)

        Dim dr_nl_gain As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.DR_NL_GAIN)

        ' Both arrays have eight entries indexed by phase number; only entries of checked phases
        ' are filled, and the others stay 0.
        Dim apc_zero(7) As Single  ' current with no load
        Dim apc_load(7) As Single  ' Current with known load applied

        Dim total_load As Single
        Dim estimated_phase_I As Single
        Dim gain As Single


        ' Entry i is the APC register of channel i+1, read in the gain step for phase i.
        Dim apc_registers() As RegisterClass = {SequoiaRegisterModule.Sequoia.CH1_APC, _
                                                                       SequoiaRegisterModule.Sequoia.CH2_APC, _
                                                                       SequoiaRegisterModule.Sequoia.CH3_APC, _
                                                                       SequoiaRegisterModule.Sequoia.CH4_APC, _
                                                                        SequoiaRegisterModule.Sequoia.CH5_APC, _
                                                                        SequoiaRegisterModule.Sequoia.CH6_APC, _
                                                                        SequoiaRegisterModule.Sequoia.CH7_APC, _
                                                                        SequoiaRegisterModule.Sequoia.CH8_APC _
                                                                        }

        If btnLoopBCalibrate.BackColor <> Color.Orange Then
            btnLoopBCalibrate.BackColor = Color.Orange

            ' Results of a previous run are blanked first. A run cancelled at the load prompt
            ' therefore leaves these boxes empty, and the copy button then stops on them.
            For i = 0 To num_phases - 1
                txtLoopBCalGain(i).Text = ""
                txtLoopBCalIoffset(i).Text = ""
            Next
            ' The values read above go into form-level fields so that RestoreSettings can write
            ' them back. Each register is then set to 0 in its stored value and queued, and the
            ' single WriteRegisterList at the end of this block sends them all.
            lp1_pd_cal_mask_previous = lp1_pd_cal_mask
            lp1_pd_en_autophase_previous = lp1_pd_en_autophase
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_PD_EN_AUTOPHASE, 0)
            commandList.Add(SequoiaRegisterModule.Sequoia.LP1_PD_EN_AUTOPHASE)
            ' Channel offsets that LOOP_MODE selects are saved, zeroed and queued on the same
            ' list, so they go out in the same write.
            ClearUnusedChannelOffsets(commandList)
            lp1_ioffset_ps0_previous = lp1_ioffset_ps0
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_IOFFSET_PS0, 0)
            commandList.Add(SequoiaRegisterModule.Sequoia.LP1_IOFFSET_PS0)
            lp1_ioffset_ps1_previous = lp1_ioffset_ps1
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_IOFFSET_PS1, 0)
            commandList.Add(SequoiaRegisterModule.Sequoia.LP1_IOFFSET_PS1)
            lp1_ioffset_ps2_previous = lp1_ioffset_ps2
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_IOFFSET_PS2, 0)
            commandList.Add(SequoiaRegisterModule.Sequoia.LP1_IOFFSET_PS2)
            lp1_ioffset_ps3_previous = lp1_ioffset_ps3
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_IOFFSET_PS3, 0)
            commandList.Add(SequoiaRegisterModule.Sequoia.LP1_IOFFSET_PS3)
            lp1_dcr_tcomp_previous = lp1_dcr_tcomp
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_DCR_TCOMP, 0)
            commandList.Add(SequoiaRegisterModule.Sequoia.LP1_DCR_TCOMP)
            dr_nl_gain_previous = dr_nl_gain
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.DR_NL_GAIN, 0)
            commandList.Add(SequoiaRegisterModule.Sequoia.DR_NL_GAIN)
            UsbCommandModule.WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)

            ' First step to measure current in each phase without load
            MsgBox("Please disable the output load")

            ' Loop through all selected phases with the current sense with no load
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_PD_CAL_MASK, lp1_pd_cal_mask)
            For i = 0 To num_phases - 1
                If chkLoopBPh(i).Checked = True Then

                    ' 2 ^ i is a Double converted to Integer, giving one bit per phase: phase 2
                    ' gives 4, so the calibration mask selects one phase at a time.
                    lp1_pd_cal_mask = 2 ^ i
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_PD_CAL_MASK, lp1_pd_cal_mask)
                    UsbCommandModule.WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_PD_CAL_MASK)

                    ' The sequence for each phase is: write the one-bit mask, set
                    ' LP1_PD_CAL_MODE_START to 1, read LP1_IOUT_SLOW, then write the start bit and
                    ' the mask back to 0 before the next checked phase.
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_PD_CAL_MODE_START, 1)
                    UsbCommandModule.WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_PD_CAL_MODE_START)

                    UsbCommandModule.ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_IOUT_SLOW)

                    ' The reading is passed through UtilityModule.UInt2Int with 15 and then scaled
                    ' by 0.0625, so a converted value of 80 gives 5.0.
                    apc_zero(i) = UtilityModule.UInt2Int(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_IOUT_SLOW), 15) * 0.0625


                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_PD_CAL_MODE_START, 0)
                    UsbCommandModule.WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_PD_CAL_MODE_START)

                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_PD_CAL_MASK, 0)
                    UsbCommandModule.WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_PD_CAL_MASK)

                End If

            Next


            ' have user apply known load and hit OK to continue

            Dim goodValue As Boolean = False
            Dim response As String


            ' This repeats until the answer is numeric and no more than 50. An empty answer,
            ' including Cancel, ends the run and restores the saved settings. Zero and negative
            ' values pass.
            While (goodValue = False)
                response = InputBox("Enter external load value (A) - number only")
                ' The GoTo skips the loaded pass and the calculation, so the result boxes stay
                ' blank and the total PS boxes keep their text; the saved registers are still
                ' restored.
                If response = "" Then GoTo RestoreSettings
                If IsNumeric(response) Then
                    total_load = CSng(response)
                    ' Zero passes this check. With a 0 load and readings that differ, both the
                    ' estimated current and the gain come out 0 for every phase.
                    If total_load > 50 Then
                        MsgBox("The maximum load is 50A.", MsgBoxStyle.Critical)
                        goodValue = False
                    Else
                        goodValue = True
                    End If
                Else
                    goodValue = False
                End If
            End While

            ' The message shows the value CSng produced, before the loaded pass starts.
            MsgBox("External " & total_load.ToString() & "A load applied. Click OK to start.")

            ' Loop through all selected phases and measure current with the load applied
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_PD_CAL_MASK, lp1_pd_cal_mask)
            For i = 0 To num_phases - 1
                If chkLoopBPh(i).Checked = True Then

                    ' This is the same per-phase sequence as the no-load pass, so apc_zero(i) and
                    ' apc_load(i) come from the same register for the same phase.
                    lp1_pd_cal_mask = 2 ^ i
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_PD_CAL_MASK, lp1_pd_cal_mask)
                    UsbCommandModule.WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_PD_CAL_MASK)

                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_PD_CAL_MODE_START, 1)
                    UsbCommandModule.WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_PD_CAL_MODE_START)

                    UsbCommandModule.ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_IOUT_SLOW)

                    apc_load(i) = UtilityModule.UInt2Int(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_IOUT_SLOW), 15) * 0.0625


                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_PD_CAL_MODE_START, 0)
                    UsbCommandModule.WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_PD_CAL_MODE_START)

                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_PD_CAL_MASK, 0)
                    UsbCommandModule.WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_PD_CAL_MASK)

                End If

            Next

            ' Worked example: apc_zero 0.5, apc_load 10.5 and a load of 20 give estimated_phase_I
            ' = 0.5 × 20 / 10 = 1.0. With an APC value of 512, gain = 512 × 21 × 0.001953125 /
            ' 10.5 = 2.0, because 0.001953125 is 1/512. The boxes then show -1.000 and 2.00000.
            For i = 0 To num_phases - 1
                ' The APC value comes from GetRegisterValue, with no ReadRegister for it in this
                ' method. If a phase reads the same with and without load, the Single division
                ' gives infinity or NaN instead of an exception, and that text goes into the
                ' boxes.
                If chkLoopBPh(i).Checked = True Then

                    ' Calculate estimated phase current
                    estimated_phase_I = apc_zero(i) * total_load / (apc_load(i) - apc_zero(i))

                    ' Calculate gain using estimated phase current
                    gain = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, apc_registers(i)) * (total_load + estimated_phase_I) * 0.001953125 / apc_load(i)

                    ' Set current values
                    txtLoopBCalIoffset(i).Text = Format(-estimated_phase_I, "0.000")
                    ' The offset is shown negated and rounded to three places, and the gain to
                    ' five. The copy button later converts these strings back to numbers.
                    txtLoopBCalGain(i).Text = Format(gain, "0.00000")

                End If
            Next

            ' Clear out total PS
            For i = 0 To 3
                ' All four total PS boxes are set to 0.0, whichever phases were checked.
                txtLoopBTotalPS(i).Text = "0.0"
            Next

' This label is reached both after a full run and after an empty answer at the load prompt.
RestoreSettings:
            MsgBox("Please disable the ouput load")

            ' A fresh list keeps the registers queued during setup from being sent again. The
            ' saved values are queued in the same order the setup zeroed them.
            commandList = New List(Of RegisterClass)

            ' Put registers back to original settings
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_PD_CAL_MASK, lp1_pd_cal_mask_previous)
            commandList.Add(SequoiaRegisterModule.Sequoia.LP1_PD_CAL_MASK)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_PD_EN_AUTOPHASE, lp1_pd_en_autophase_previous)
            commandList.Add(SequoiaRegisterModule.Sequoia.LP1_PD_EN_AUTOPHASE)
            ' LOOP_MODE is read again here. If it still matches the value
            ' ClearUnusedChannelOffsets saw, exactly the channels cleared earlier get their saved
            ' offsets back.
            RestoreUnusedChannelOffsets(commandList)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_IOFFSET_PS0, lp1_ioffset_ps0_previous)
            commandList.Add(SequoiaRegisterModule.Sequoia.LP1_IOFFSET_PS0)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_IOFFSET_PS1, lp1_ioffset_ps1_previous)
            commandList.Add(SequoiaRegisterModule.Sequoia.LP1_IOFFSET_PS1)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_IOFFSET_PS2, lp1_ioffset_ps2_previous)
            commandList.Add(SequoiaRegisterModule.Sequoia.LP1_IOFFSET_PS2)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_IOFFSET_PS3, lp1_ioffset_ps3_previous)
            commandList.Add(SequoiaRegisterModule.Sequoia.LP1_IOFFSET_PS3)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_DCR_TCOMP, lp1_dcr_tcomp_previous)
            commandList.Add(SequoiaRegisterModule.Sequoia.LP1_DCR_TCOMP)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.DR_NL_GAIN, dr_nl_gain_previous)
            commandList.Add(SequoiaRegisterModule.Sequoia.DR_NL_GAIN)
            UsbCommandModule.WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)

            ' White ends the run and lets the next click start a new one.
            btnLoopBCalibrate.BackColor = Color.White

        End If


    End Sub

    ''' <summary>
    ''' Saves and zeros the offsets of the channels that LOOP_MODE selects, adding each one to the
    ''' caller's list without a write call of its own. The caller's WriteRegisterList sends them
    ''' together with the other zeroed registers.
    ''' </summary>
    Private Sub ClearUnusedChannelOffsets(ByRef commandList As List(Of RegisterClass))

        Dim loop_mode As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LOOP_MODE)
        Dim ch4_ioffset As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH4_IOFFSET)
        Dim ch5_ioffset As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH5_IOFFSET)
        Dim ch6_ioffset As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH6_IOFFSET)
        Dim ch7_ioffset As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH7_IOFFSET)
        Dim ch8_ioffset As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH8_IOFFSET)


        ' Channels cleared per mode: 0 clears CH7 and CH8; 2 clears CH5 to CH8; 3 and 7 clear CH4
        ' and CH5; 4 clears CH8; 5 clears CH6 to CH8. Modes 1 and 6, and any other value, clear
        ' nothing and leave the saved fields as they were.
        Select Case loop_mode
            Case 0 'P0-P6-P12
                ch7_ioffset_previous = ch7_ioffset
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH7_IOFFSET, 0)
                commandList.Add(SequoiaRegisterModule.Sequoia.CH7_IOFFSET)
                ch8_ioffset_previous = ch8_ioffset
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH8_IOFFSET, 0)
                commandList.Add(SequoiaRegisterModule.Sequoia.CH8_IOFFSET)
            Case 1 'P0-P6 '(LOUT = 200n with 4 MLCC, CHs 1,3,5,7
            Case 2 'P0-P12 (LOUT = 400n with 2 MLCC, CHs 1, 3)
                ch5_ioffset_previous = ch5_ioffset
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH5_IOFFSET, 0)
                commandList.Add(SequoiaRegisterModule.Sequoia.CH5_IOFFSET)
                ch6_ioffset_previous = ch6_ioffset
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH6_IOFFSET, 0)
                commandList.Add(SequoiaRegisterModule.Sequoia.CH6_IOFFSET)
                ch7_ioffset_previous = ch7_ioffset
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH7_IOFFSET, 0)
                commandList.Add(SequoiaRegisterModule.Sequoia.CH7_IOFFSET)
                ch8_ioffset_previous = ch8_ioffset
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH8_IOFFSET, 0)
                commandList.Add(SequoiaRegisterModule.Sequoia.CH8_IOFFSET)
            Case 3, 7 ' P0-P12 (LOUT = 800n with 1 MLCC, CH1, CH3.) 'P0 only
                ch4_ioffset_previous = ch4_ioffset
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH4_IOFFSET, 0)
                commandList.Add(SequoiaRegisterModule.Sequoia.CH4_IOFFSET)
                ch5_ioffset_previous = ch5_ioffset
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH5_IOFFSET, 0)
                commandList.Add(SequoiaRegisterModule.Sequoia.CH5_IOFFSET)
            Case 4 'P0-P1-P2 (LOUT = 200n with 4 MLCC, CHS 1,5,6)
                ch8_ioffset_previous = ch8_ioffset
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH8_IOFFSET, 0)
                commandList.Add(SequoiaRegisterModule.Sequoia.CH8_IOFFSET)
            Case 6 ' P0-P1-P2
            Case 5 ' P0-P12 With 2 MLCC
                ch6_ioffset_previous = ch6_ioffset
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH6_IOFFSET, 0)
                commandList.Add(SequoiaRegisterModule.Sequoia.CH6_IOFFSET)
                ch7_ioffset_previous = ch7_ioffset
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH7_IOFFSET, 0)
                commandList.Add(SequoiaRegisterModule.Sequoia.CH7_IOFFSET)
                ch8_ioffset_previous = ch8_ioffset
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH8_IOFFSET, 0)
                commandList.Add(SequoiaRegisterModule.Sequoia.CH8_IOFFSET)
        End Select

    End Sub
    ''' <summary>
    ''' Mirrors ClearUnusedChannelOffsets mode for mode, setting the same channels back from the
    ''' form-level saved fields and queuing them on the caller's list. A field that was not saved in
    ''' the current run still holds whatever an earlier run or its default left there, so both
    ''' methods must see the same LOOP_MODE.
    ''' </summary>
    Private Sub RestoreUnusedChannelOffsets(ByRef commandList As List(Of RegisterClass))
        Dim loop_mode As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LOOP_MODE)

        Select Case loop_mode
            Case 0 'P0-P6-P12
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH7_IOFFSET, ch7_ioffset_previous)
                commandList.Add(SequoiaRegisterModule.Sequoia.CH7_IOFFSET)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH8_IOFFSET, ch8_ioffset_previous)
                commandList.Add(SequoiaRegisterModule.Sequoia.CH8_IOFFSET)
            Case 1 'P0-P6 '(LOUT = 200n with 4 MLCC, CHs 1,3,5,7

            Case 2 'P0-P12 (LOUT = 400n with 2 MLCC, CHs 1, 3)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH5_IOFFSET, ch5_ioffset_previous)
                commandList.Add(SequoiaRegisterModule.Sequoia.CH5_IOFFSET)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH6_IOFFSET, ch6_ioffset_previous)
                commandList.Add(SequoiaRegisterModule.Sequoia.CH6_IOFFSET)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH7_IOFFSET, ch7_ioffset_previous)
                commandList.Add(SequoiaRegisterModule.Sequoia.CH7_IOFFSET)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH8_IOFFSET, ch8_ioffset_previous)
                commandList.Add(SequoiaRegisterModule.Sequoia.CH8_IOFFSET)
            Case 3, 7 ' P0-P12 (LOUT = 800n with 1 MLCC, CH1, CH3.) 'P0 only
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH4_IOFFSET, ch4_ioffset_previous)
                commandList.Add(SequoiaRegisterModule.Sequoia.CH4_IOFFSET)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH5_IOFFSET, ch5_ioffset_previous)
                commandList.Add(SequoiaRegisterModule.Sequoia.CH5_IOFFSET)

            Case 4 'P0-P1-P2 (LOUT = 200n with 4 MLCC, CHS 1,5,6)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH8_IOFFSET, ch8_ioffset_previous)
                commandList.Add(SequoiaRegisterModule.Sequoia.CH8_IOFFSET)
            Case 6 ' P0-P1-P2
            Case 5 ' P0-P12 With 2 MLCC
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH6_IOFFSET, ch6_ioffset_previous)
                commandList.Add(SequoiaRegisterModule.Sequoia.CH6_IOFFSET)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH7_IOFFSET, ch7_ioffset_previous)
                commandList.Add(SequoiaRegisterModule.Sequoia.CH7_IOFFSET)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH8_IOFFSET, ch8_ioffset_previous)
                commandList.Add(SequoiaRegisterModule.Sequoia.CH8_IOFFSET)
        End Select

    End Sub

    ''' <summary>
    ''' Only checked phases are copied. The first text that fails to convert, or that falls outside
    ''' a NumericUpDown's range, ends the copy and shows a message. Values already copied stay.
    ''' </summary>
    Private Sub btnLoopBCopyCal_Click(sender As Object, e As EventArgs) Handles btnLoopBCopyCal.Click

        ' The phase count again comes from LP1_NPH_MAX, so the copy covers the same phase range as
        ' the calibration run.
        Dim num_phases As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_MAX)

        Try
            Dim i As Integer
            For i = 0 To num_phases - 1
                If chkLoopBPh(i).Checked = True Then
                    ' CSng turns the formatted text back into a Single, which is widened to
                    ' Decimal for Value; blank text from a cancelled run throws here and ends in
                    ' the Catch. A gain that differs from the current value raises the Loop B gain
                    ' handler below, which marks btnWrite.
                    nudLoopBIoffset(i).Value = CSng(txtLoopBCalIoffset(i).Text)
                    nudLoopBGain(i).Value = CSng(txtLoopBCalGain(i).Text)
                End If
            Next

            ' The four total PS boxes are gated by chkLoopBUpdate, not by the phase checkboxes.
            For i = 0 To 3
                If chkLoopBUpdate(i).Checked Then
                    nudLoopBTotalPS(i).Value = CSng(txtLoopBTotalPS(i).Text)
                End If
            Next
        Catch ex As Exception
            MsgBox("Calibration copy stopped before all values were copied: " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub chkloopAUpdate_CheckedChanged(sender As Object, e As EventArgs) Handles chkLoopAUpdate1.CheckedChanged, chkLoopAUpdate3.CheckedChanged, chkLoopAUpdate0.CheckedChanged, chkLoopAUpdate2.CheckedChanged

        Dim index As Integer = CInt(CType(sender, CheckBox).Tag)

    End Sub

    Private Sub chkLoopBUpdate_CheckedChanged(sender As Object, e As EventArgs) Handles chkLoopBUpdate1.CheckedChanged, chkLoopBUpdate3.CheckedChanged, chkLoopBUpdate0.CheckedChanged, chkLoopBUpdate2.CheckedChanged

        Dim index As Integer = CInt(CType(sender, CheckBox).Tag)

    End Sub

    ''' <summary>
    ''' This handler and the value-change handlers below send nothing to the device; they only put
    ''' an asterisk in btnWrite's caption. Loop A wires eight phase boxes here, and Loop B four.
    ''' </summary>
    Private Sub chkLoopAPh_CheckedChanged(sender As Object, e As EventArgs) Handles chkLoopAPh3.CheckedChanged, chkLoopAPh2.CheckedChanged, chkLoopAPh1.CheckedChanged, chkLoopAPh8.CheckedChanged, chkLoopAPh7.CheckedChanged, chkLoopAPh6.CheckedChanged, chkLoopAPh5.CheckedChanged, chkLoopAPh4.CheckedChanged
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub chkLoopBPh_CheckedChanged(sender As Object, e As EventArgs) Handles chkLoopBPh3.CheckedChanged, chkLoopBPh2.CheckedChanged, chkLoopBPh1.CheckedChanged, chkLoopBPh4.CheckedChanged
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub nudLoopAGain_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopAGain8.ValueChanged, nudLoopAGain7.ValueChanged, nudLoopAGain6.ValueChanged, nudLoopAGain5.ValueChanged, nudLoopAGain4.ValueChanged, nudLoopAGain3.ValueChanged, nudLoopAGain2.ValueChanged, nudLoopAGain1.ValueChanged
        btnWrite.Text = "Write to device*"
    End Sub


    ''' <summary>
    ''' Setting these values from btnLoopBCopyCal_Click also runs this handler whenever the value
    ''' changes.
    ''' </summary>
    Private Sub nudLoopBGain_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopBGain4.ValueChanged, nudLoopBGain3.ValueChanged, nudLoopBGain2.ValueChanged, nudLoopBGain1.ValueChanged
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub nudLoopATotalPS_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopATotalPS3.ValueChanged, nudLoopATotalPS2.ValueChanged, nudLoopATotalPS1.ValueChanged, nudLoopATotalPS0.ValueChanged
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub nudloopbTotalPS_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopBTotalPS3.ValueChanged, nudLoopBTotalPS2.ValueChanged, nudLoopBTotalPS1.ValueChanged, nudLoopBTotalPS0.ValueChanged
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub SequoiaCurrentSense_Scroll(sender As Object, e As ScrollEventArgs) Handles Me.Scroll

    End Sub

    Private Sub SequoiaCurrentSense_Shown(sender As Object, e As EventArgs) Handles Me.Shown
    End Sub


    ''' <summary>
    ''' The Rc and mismatch controls mark the caption in the same way as the phase and gain
    ''' controls.
    ''' </summary>
    Private Sub nudLoopBRc_ValueChanged_1(sender As Object, e As EventArgs) Handles nudLoopBRc.ValueChanged

        btnWrite.Text = "Write to device*"

    End Sub

    Private Sub nudLoopBMismatch_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopBMismatch.ValueChanged
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' Opens the current-sense entry of SequoiaHelpDocuments through HelpDocuments.LaunchHelpFile.
    ''' </summary>
    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(SequoiaHelpDocumentsModule.SequoiaHelpDocuments.CurrentSense)
    End Sub

End Class
