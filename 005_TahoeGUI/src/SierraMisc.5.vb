Partial Public Class SierraMisc
    Inherits System.Windows.Forms.Form

#Region "Module-Level Variables"

#End Region

#Region "Methods - Private"


    ''' <summary>
    ''' Changes the Open Loop Behavior setting for Loop A.
    ''' </summary>
    Private Sub Action_19_1(ByRef commandList As List(Of RegisterClass))

        'The code should store the previous values of ATRH and ATRL_EN for LP0 after the last time
        'one of the Open Loop registers was 0, then at the earliest updating of an Open Loop register,
        ' set ATRH and ATRL_EN to 0.
        'When the Open Loop Behavior goes to 0 (turning off Open Loop), it should restore the
        ' stored values of ATRH and ATRL_EN.


        Dim open_loop_duty_en_value As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_FORCE_DUTY_EN)
        ' All four registers are read before any update in this method, so the checks below test
        ' the state from before this change.
        Dim pwm_force_source_value As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_PWM_FORCE_SOURCE)
        Dim atrh_en_value As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_ATRH_EN)
        Dim atrl_en_value As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_ATRL_EN)

        If cboLoopAOpenLoopBehavior.SelectedIndex <> RegisterEnums.OpenLoopBehaviorSelect.Off Then
            ' Open loop counts as still off only when both registers read this pair. The
            ' Disable_Duty_Cycle_Drive_State_Machine_Updates case writes the same pair, so a later
            ' non-Off choice made after that mode takes a new ATR snapshot.
            If ((open_loop_duty_en_value = RegisterEnums.Disable_Enable.Disable) And (pwm_force_source_value = RegisterEnums.PWM_FORCE_SOURCE.Closed_Loop_Control_Value)) Then     'this is before Open Loop was turned on.
                'Store the current values of ATRH and ATRL_EN, then write them to 0.
                lp0_atrh_en_previous = atrh_en_value
                ' The values are saved before the writes below. Saving after them would store the
                ' cleared 0 in place of the user's setting.
                lp0_atrl_en_previous = atrl_en_value
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_ATRH_EN, RegisterEnums.Disable_Enable.Disable)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_ATRL_EN, RegisterEnums.Disable_Enable.Disable)
                ' The ATR pair is queued ahead of the force registers in both branches, so the
                ' protection change comes first in commandList.
                commandList.Add(SierraRegisterModule.Sierra.LP0_ATRH_EN)
                commandList.Add(SierraRegisterModule.Sierra.LP0_ATRL_EN)
            End If

            Select Case cboLoopAOpenLoopBehavior.SelectedIndex
                Case RegisterEnums.OpenLoopBehaviorSelect.Disable_Duty_Cycle_Drive_State_Machine_Updates
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_FORCE_DUTY_EN, RegisterEnums.Disable_Enable.Disable)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_PWM_FORCE_SOURCE, RegisterEnums.PWM_FORCE_SOURCE.Closed_Loop_Control_Value)

                Case RegisterEnums.OpenLoopBehaviorSelect.Duty_Cycle_Selects_Minimum_Pulse_Width
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_FORCE_DUTY_EN, RegisterEnums.Disable_Enable.Disable)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_PWM_FORCE_SOURCE, RegisterEnums.PWM_FORCE_SOURCE.Minimum_Pulse_Width_Value)

                Case RegisterEnums.OpenLoopBehaviorSelect.Duty_Cycle_Selects_Maximum_Pulse_Width
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_FORCE_DUTY_EN, RegisterEnums.Disable_Enable.Enable)    'Changed 10/4/2012.
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_PWM_FORCE_SOURCE, RegisterEnums.PWM_FORCE_SOURCE.Closed_Loop_Control_Value)  'Changed 10/4/2012.
            End Select

            commandList.Add(SierraRegisterModule.Sierra.LP0_FORCE_DUTY_EN)
            commandList.Add(SierraRegisterModule.Sierra.LP0_PWM_FORCE_SOURCE)

        Else
            ' The restore runs only when the registers show Enable or Minimum_Pulse_Width. Leaving
            ' the Disable_Duty_Cycle_Drive_State_Machine_Updates mode writes no ATR values.
            If ((open_loop_duty_en_value = RegisterEnums.Disable_Enable.Enable) Or (pwm_force_source_value = RegisterEnums.PWM_FORCE_SOURCE.Minimum_Pulse_Width_Value)) Then    'Turning off Open Loop (setting back to 0).
                'Restore previous values of ATRH_EN and ATRL_EN.
                atrh_en_value = lp0_atrh_en_previous
                ' These fields are Int32 and start at 0, so a restore before any snapshot in this
                ' form's lifetime writes 0 to both enables.
                atrl_en_value = lp0_atrl_en_previous
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_ATRH_EN, atrh_en_value)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_ATRL_EN, atrl_en_value)
                commandList.Add(SierraRegisterModule.Sierra.LP0_ATRH_EN)
                commandList.Add(SierraRegisterModule.Sierra.LP0_ATRL_EN)
            End If

            Select Case cboLoopAOpenLoopBehavior.SelectedIndex
                Case RegisterEnums.OpenLoopBehaviorSelect.Disable_Duty_Cycle_Drive_State_Machine_Updates
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_FORCE_DUTY_EN, RegisterEnums.Disable_Enable.Disable)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_PWM_FORCE_SOURCE, RegisterEnums.PWM_FORCE_SOURCE.Closed_Loop_Control_Value)

                Case RegisterEnums.OpenLoopBehaviorSelect.Duty_Cycle_Selects_Minimum_Pulse_Width
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_FORCE_DUTY_EN, RegisterEnums.Disable_Enable.Disable)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_PWM_FORCE_SOURCE, RegisterEnums.PWM_FORCE_SOURCE.Minimum_Pulse_Width_Value)

                Case RegisterEnums.OpenLoopBehaviorSelect.Duty_Cycle_Selects_Maximum_Pulse_Width
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_FORCE_DUTY_EN, RegisterEnums.Disable_Enable.Enable)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_PWM_FORCE_SOURCE, RegisterEnums.PWM_FORCE_SOURCE.Closed_Loop_Control_Value)
            End Select

            commandList.Add(SierraRegisterModule.Sierra.LP0_FORCE_DUTY_EN)
            commandList.Add(SierraRegisterModule.Sierra.LP0_PWM_FORCE_SOURCE)
        End If
    End Sub

    ''' <summary>
    ''' Changes the Open Loop Behavior setting for Loop B.
    ''' </summary>
    Private Sub Action_19_2(ByRef commandList As List(Of RegisterClass))

        'The code should store the previous values of ATRH and ATRL_EN for LP1 after the last time
        'one of the Open Loop registers was 0, then at the earliest updating of an Open Loop register,
        ' set ATRH and ATRL_EN to 0.
        'When the Open Loop Behavior goes to 0 (turning off Open Loop), it should restore the
        ' stored values of ATRH and ATRL_EN.

        Dim open_loop_duty_en_value As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_FORCE_DUTY_EN)
        ' All four registers are read before any update in this method, so the checks below test
        ' the state from before this change.
        Dim pwm_force_source_value As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_PWM_FORCE_SOURCE)
        Dim atrh_en_value As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_ATRH_EN)
        Dim atrl_en_value As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_ATRL_EN)

        If cboLoopBOpenLoopBehavior.SelectedIndex <> RegisterEnums.OpenLoopBehaviorSelect.Off Then
            ' Open loop counts as still off only when both registers read this pair. The
            ' Disable_Duty_Cycle_Drive_State_Machine_Updates case writes the same pair, so a later
            ' non-Off choice made after that mode takes a new ATR snapshot.
            If ((open_loop_duty_en_value = RegisterEnums.Disable_Enable.Disable) And (pwm_force_source_value = RegisterEnums.PWM_FORCE_SOURCE.Closed_Loop_Control_Value)) Then     'this is before Open Loop was turned on.
                'Store the current values of ATRH and ATRL_EN, then write them to 0.
                lp1_atrh_en_previous = atrh_en_value
                ' The values are saved before the writes below. Saving after them would store the
                ' cleared 0 in place of the user's setting.
                lp1_atrl_en_previous = atrl_en_value
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_ATRH_EN, RegisterEnums.Disable_Enable.Disable)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_ATRL_EN, RegisterEnums.Disable_Enable.Disable)
                commandList.Add(SierraRegisterModule.Sierra.LP1_ATRH_EN)
                commandList.Add(SierraRegisterModule.Sierra.LP1_ATRL_EN)
            End If

            Select Case cboLoopBOpenLoopBehavior.SelectedIndex
                Case RegisterEnums.OpenLoopBehaviorSelect.Disable_Duty_Cycle_Drive_State_Machine_Updates
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_FORCE_DUTY_EN, RegisterEnums.Disable_Enable.Disable)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_PWM_FORCE_SOURCE, RegisterEnums.PWM_FORCE_SOURCE.Closed_Loop_Control_Value)

                Case RegisterEnums.OpenLoopBehaviorSelect.Duty_Cycle_Selects_Minimum_Pulse_Width
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_FORCE_DUTY_EN, RegisterEnums.Disable_Enable.Disable)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_PWM_FORCE_SOURCE, RegisterEnums.PWM_FORCE_SOURCE.Minimum_Pulse_Width_Value)

                Case RegisterEnums.OpenLoopBehaviorSelect.Duty_Cycle_Selects_Maximum_Pulse_Width
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_FORCE_DUTY_EN, RegisterEnums.Disable_Enable.Enable)      'Changed 10/4/2012.
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_PWM_FORCE_SOURCE, RegisterEnums.PWM_FORCE_SOURCE.Closed_Loop_Control_Value)    'Changed 10/4/2012.
            End Select

            commandList.Add(SierraRegisterModule.Sierra.LP1_FORCE_DUTY_EN)
            commandList.Add(SierraRegisterModule.Sierra.LP1_PWM_FORCE_SOURCE)

        Else
            ' The restore runs only when the registers show Enable or Minimum_Pulse_Width. Leaving
            ' the Disable_Duty_Cycle_Drive_State_Machine_Updates mode writes no ATR values.
            If ((open_loop_duty_en_value = RegisterEnums.Disable_Enable.Enable) Or (pwm_force_source_value = RegisterEnums.PWM_FORCE_SOURCE.Minimum_Pulse_Width_Value)) Then    'Turning off Open Loop (setting back to 0).
                'Restore previous values of ATRH_EN and ATRL_EN.
                atrh_en_value = lp1_atrh_en_previous
                ' These fields are Int32 and start at 0, so a restore before any snapshot in this
                ' form's lifetime writes 0 to both enables.
                atrl_en_value = lp1_atrl_en_previous
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_ATRH_EN, atrh_en_value)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_ATRL_EN, atrl_en_value)
                commandList.Add(SierraRegisterModule.Sierra.LP1_ATRH_EN)
                commandList.Add(SierraRegisterModule.Sierra.LP1_ATRL_EN)
            End If

            Select Case cboLoopBOpenLoopBehavior.SelectedIndex
                Case RegisterEnums.OpenLoopBehaviorSelect.Disable_Duty_Cycle_Drive_State_Machine_Updates
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_FORCE_DUTY_EN, RegisterEnums.Disable_Enable.Disable)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_PWM_FORCE_SOURCE, RegisterEnums.PWM_FORCE_SOURCE.Closed_Loop_Control_Value)

                Case RegisterEnums.OpenLoopBehaviorSelect.Duty_Cycle_Selects_Minimum_Pulse_Width
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_FORCE_DUTY_EN, RegisterEnums.Disable_Enable.Disable)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_PWM_FORCE_SOURCE, RegisterEnums.PWM_FORCE_SOURCE.Minimum_Pulse_Width_Value)

                Case RegisterEnums.OpenLoopBehaviorSelect.Duty_Cycle_Selects_Maximum_Pulse_Width
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_FORCE_DUTY_EN, RegisterEnums.Disable_Enable.Enable)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_PWM_FORCE_SOURCE, RegisterEnums.PWM_FORCE_SOURCE.Closed_Loop_Control_Value)
            End Select

            commandList.Add(SierraRegisterModule.Sierra.LP1_FORCE_DUTY_EN)
            commandList.Add(SierraRegisterModule.Sierra.LP1_PWM_FORCE_SOURCE)
        End If
    End Sub

    ''' <summary>
    ''' Saves both shutdown masks when either loop leaves index 0 from an all-zero force state, then
    ''' clears bit 8 of the low mask. Both saved masks are written back once both combos are at
    ''' index 0 again. Registers are read before any write, so the tests see the state before this
    ''' change.
    ''' </summary>
    Private Sub Action_19_3(ByRef commandList As List(Of RegisterClass))
        'This method should do the following:
        'Read the current Open Loop Duty Select Enable and PWM Force Source registers.
        'If all of them are still 0 (no Open Loops are active), and either Open Loop
        ' Behavior mode is not 0 (turning Open Loop on):
        '   Store the current values of SHUTDOWN_MASK_15_0 and SHUTDOWN_MASK_23_16 (only if
        '   SHUTDOWN_MASK_previous_updated is not true) and set SHUTDOWN_MASK_previous_updated to true.
        '   Then set SHUTDOWN_MASK_15_0 to its current value AND'ed with the complement
        '   of bit 8.
        'If both Open Loop Behavior modes are going to 0 (turning Open Loop off):
        '   Set SHUTDOWN_MASK_15_0 and SHUTDOWN_MASK_23_16 to their stored values.


        Dim open_loop_duty_en_lp0_value As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_FORCE_DUTY_EN)
        Dim open_loop_duty_en_lp1_value As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_FORCE_DUTY_EN)
        Dim pwm_force_source_lp0_value As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_PWM_FORCE_SOURCE)
        Dim pwm_force_source_lp1_value As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_PWM_FORCE_SOURCE)
        Dim shutdown_mask_15_0_value As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.SHUTDOWN_MASK_15_0)
        Dim shutdown_mask_23_16_value As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.SHUTDOWN_MASK_23_16)

        ' All four registers are compared with the literal 0. Any nonzero force setting on either
        ' loop skips the save and the clear.
        If ((open_loop_duty_en_lp0_value = 0) And (open_loop_duty_en_lp1_value = 0) And (pwm_force_source_lp0_value = 0) And (pwm_force_source_lp1_value = 0)) Then    'None of the open loop control registers are set.

            If (cboLoopAOpenLoopBehavior.SelectedIndex <> 0) Or (cboLoopBOpenLoopBehavior.SelectedIndex <> 0) Then
                'At least one of the Open Loop Behaviors is turning ON Open Loop operation.
                If shutdown_mask_previous_updated = False Then
                    'Store the original value of the Shutdown Masks before changing them to disabled.
                    shutdown_mask_15_0_previous = shutdown_mask_15_0_value
                    ' SHUTDOWN_MASK_23_16 is saved but not changed on entry. It is only written on
                    ' restore.
                    shutdown_mask_23_16_previous = shutdown_mask_23_16_value
                    ' Once set, the flag stops a later entry from overwriting the saved masks with
                    ' values already cleared here.
                    shutdown_mask_previous_updated = True
                End If
                'Write the current value of SHUTDOWN_MASK_15_0 with bit 8 turned off.
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.SHUTDOWN_MASK_15_0, (shutdown_mask_15_0_value And &HFEFF))
                commandList.Add(SierraRegisterModule.Sierra.SHUTDOWN_MASK_15_0)
            End If

        Else    'At least one of the Open Loop registers is set
            ' The restore needs both combos at index 0. While one loop stays in open loop, the
            ' cleared mask bit stays cleared.
            If ((cboLoopAOpenLoopBehavior.SelectedIndex = 0) And (cboLoopBOpenLoopBehavior.SelectedIndex = 0)) Then    'Both Loop A and B are turning OFF Open Loop operation.
                'Restore the original values of the Shutdown Masks and allow the loops to run.
                shutdown_mask_15_0_value = (shutdown_mask_15_0_previous)
                ' If no save has happened in this form's lifetime, these fields are still 0 and
                ' both masks are written as 0.
                shutdown_mask_23_16_value = shutdown_mask_23_16_previous
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.SHUTDOWN_MASK_15_0, shutdown_mask_15_0_value)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.SHUTDOWN_MASK_23_16, shutdown_mask_23_16_value)
                commandList.Add(SierraRegisterModule.Sierra.SHUTDOWN_MASK_15_0)
                commandList.Add(SierraRegisterModule.Sierra.SHUTDOWN_MASK_23_16)
            End If
        End If

    End Sub

    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click

        HelpDocuments.LaunchHelpFile(SierraHelpDocuments.Misc)

    End Sub

#End Region

End Class
