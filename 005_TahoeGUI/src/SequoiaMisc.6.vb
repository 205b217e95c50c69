' Turns the selections on this form into register changes for the device picked by
' SelectedGroupIndex and SelectedDeviceIndex. GetRegisterValue and UpdateRegisterValue read and
' write those registers, and each changed register is added to commandList. The force-duty actions
' read the current force registers before writing new ones, so they can tell when a loop enters or
' leaves forced mode. On entry they save the automatic settings into the form-level *_previous
' fields, and on exit they write those saved values back. The address code fills the base-address
' grid from a fixed table and checks the hex NVM address box as the user types and when the box
' loses focus. The remaining handlers open the pulse diagram window and the help file.
Imports TahoeGUI.SequoiaRegisterModule.Sequoia

Partial Public Class SequoiaMisc
    Inherits System.Windows.Forms.Form

#Region "Force duty cycle action"
    ''' <summary>
    ''' Applies the loop A open-loop choice: index 0 is automatic, 1 sets PWM_FORCE_SOURCE, and 2
    ''' sets FORCE_DUTY_EN. All register reads happen before the Select Case at the end writes the
    ''' new force bits, so the checks below compare the stored mode with the newly chosen one.
    ''' </summary>
    Private Sub Action_19_1(ByRef commandList As List(Of RegisterClass))
        Dim lp0_force_duty_en As Integer
        Dim lp0_pwm_force_source As Integer

        ' These values still describe the mode in effect before this call, because the new force
        ' bits are written only at the end of the method.
        lp0_force_duty_en = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_FORCE_DUTY_EN)
        lp0_pwm_force_source = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PWM_FORCE_SOURCE)

        Dim lp0_atrh_en As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ATRH_EN)
        Dim lp0_atrl_en As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ATRL_EN)
        Dim lp0_pd_en_autophase As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PD_EN_AUTOPHASE)
        Dim lp0_phshed_act_otp As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PHSHED_ACT_OTP)
        Dim lp0_phshed_act As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PHSHED_ACT)
        Dim lp0_ibal_ki_index As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_IBAL_KI_INDEX)
        Dim lp0_ibal_kp As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_IBAL_KP)

        ' Entering or staying in a forced mode. The saving below runs only if both force registers
        ' are still 0, meaning the loop was automatic until now.
        If cboLoopAOpenLoopBehavior.SelectedIndex <> 0 Then
            ' Example: going from index 1 to index 2 reads PWM_FORCE_SOURCE = 1, so this block is
            ' skipped. The saved automatic values are therefore not overwritten by the values
            ' already zeroed for forced mode.
            If lp0_force_duty_en = 0 And lp0_pwm_force_source = 0 Then    'if not in automatic mode lp0
                ' The *_previous fields keep their values between calls. They are the only record
                ' of the automatic settings once the registers below have been changed.
                lp0_atrh_en_previous = lp0_atrh_en
                lp0_atrl_en_previous = lp0_atrl_en
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ATRH_EN, 0)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ATRL_EN, 0)
                commandList.Add(Sequoia.LP0_ATRH_EN)
                commandList.Add(Sequoia.LP0_ATRL_EN)

                lp0_pd_en_autophase_previous = lp0_pd_en_autophase
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PD_EN_AUTOPHASE, 0)

                lp0_phshed_act_otp_previous = lp0_phshed_act_otp
                ' Both PHSHED registers are set to 2 rather than 0 while forced. Their old values
                ' are saved first so they can be restored later.
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PHSHED_ACT_OTP, 2)

                lp0_phshed_act_previous = lp0_phshed_act
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PHSHED_ACT, 2)
                lp0_ibal_ki_index_previous = lp0_ibal_ki_index
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_IBAL_KI_INDEX, 0)
                lp0_ibal_kp_previous = lp0_ibal_kp
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_IBAL_KP, 0)

                commandList.Add(Sequoia.LP0_PD_EN_AUTOPHASE)
                commandList.Add(Sequoia.LP0_PHSHED_ACT_OTP)
                commandList.Add(Sequoia.LP0_PHSHED_ACT)
                commandList.Add(Sequoia.LP0_IBAL_KI_INDEX)
                commandList.Add(Sequoia.LP0_IBAL_KP)
            End If
        Else    'after force duty is turned off
            ' Leaving forced mode (index 0 while a force bit is still 1). Each register gets back
            ' the value saved when forced mode was entered. If the loop was already automatic,
            ' nothing is restored or added to commandList.
            If lp0_force_duty_en = 1 Or lp0_pwm_force_source = 1 Then
                lp0_atrh_en = lp0_atrh_en_previous
                lp0_atrl_en = lp0_atrl_en_previous
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ATRH_EN, lp0_atrh_en)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ATRL_EN, lp0_atrl_en)
                commandList.Add(Sequoia.LP0_ATRH_EN)
                commandList.Add(Sequoia.LP0_ATRL_EN)

                lp0_pd_en_autophase = lp0_pd_en_autophase_previous
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PD_EN_AUTOPHASE, lp0_pd_en_autophase)

                lp0_phshed_act_otp = lp0_phshed_act_otp_previous
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PHSHED_ACT_OTP, lp0_phshed_act_otp)

                lp0_phshed_act = lp0_phshed_act_previous
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PHSHED_ACT, lp0_phshed_act)

                lp0_ibal_ki_index = lp0_ibal_ki_index_previous
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_IBAL_KI_INDEX, lp0_ibal_ki_index)

                lp0_ibal_kp = lp0_ibal_kp_previous
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_IBAL_KP, lp0_ibal_kp)

                commandList.Add(Sequoia.LP0_PD_EN_AUTOPHASE)
                commandList.Add(Sequoia.LP0_PHSHED_ACT_OTP)
                commandList.Add(Sequoia.LP0_PHSHED_ACT)
                commandList.Add(Sequoia.LP0_IBAL_KI_INDEX)
                commandList.Add(Sequoia.LP0_IBAL_KP)
            End If

        End If

        ' Writes the force bits for the chosen mode. Any index other than 0, 1 or 2 leaves both
        ' registers as they were.
        Select Case cboLoopAOpenLoopBehavior.SelectedIndex
            Case 0
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_FORCE_DUTY_EN, 0)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PWM_FORCE_SOURCE, 0)
            Case 1
                ' startup
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_FORCE_DUTY_EN, 0)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PWM_FORCE_SOURCE, 1)
            Case 2
                ' constant duty
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_FORCE_DUTY_EN, 1)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PWM_FORCE_SOURCE, 0)
            Case Else
        End Select
        ' These two registers are added on every call, whichever branch ran, even when their
        ' values did not change.
        commandList.Add(Sequoia.LP0_FORCE_DUTY_EN)
        commandList.Add(Sequoia.LP0_PWM_FORCE_SOURCE)
    End Sub

    ''' <summary>
    ''' Does the same for loop B, using the LP1 registers, the lp1_*_previous fields and
    ''' cboLoopBOpenLoopBehavior. The order of steps is the same, and the same reads must happen
    ''' before the new force bits are written at the end.
    ''' </summary>
    Private Sub Action_19_2(ByRef commandList As List(Of RegisterClass))
        Dim lp1_force_duty_en As Integer
        Dim lp1_pwm_force_source As Integer

        lp1_force_duty_en = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_FORCE_DUTY_EN)
        lp1_pwm_force_source = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PWM_FORCE_SOURCE)


        Dim lp1_atrh_en As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ATRH_EN)
        Dim lp1_atrl_en As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ATRL_EN)
        Dim lp1_pd_en_autophase As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PD_EN_AUTOPHASE)
        Dim lp1_phshed_act_otp As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PHSHED_ACT_OTP)
        Dim lp1_phshed_act As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PHSHED_ACT)
        Dim lp1_ibal_ki_index As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_IBAL_KI_INDEX)
        Dim lp1_ibal_kp As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_IBAL_KP)

        ' As with loop A, the automatic values are saved only when both LP1 force registers read
        ' 0. Switching directly between the two forced modes keeps the first saved set.
        If cboLoopBOpenLoopBehavior.SelectedIndex <> 0 Then
            If lp1_force_duty_en = 0 And lp1_pwm_force_source = 0 Then    'if not in automatic mode lp1
                lp1_atrh_en_previous = lp1_atrh_en
                lp1_atrl_en_previous = lp1_atrl_en
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ATRH_EN, 0)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ATRL_EN, 0)
                commandList.Add(Sequoia.LP1_ATRH_EN)
                commandList.Add(Sequoia.LP1_ATRL_EN)

                lp1_pd_en_autophase_previous = lp1_pd_en_autophase
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PD_EN_AUTOPHASE, 0)

                lp1_phshed_act_otp_previous = lp1_phshed_act_otp
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PHSHED_ACT_OTP, 2)

                lp1_phshed_act_previous = lp1_phshed_act
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PHSHED_ACT, 2)
                lp1_ibal_ki_index_previous = lp1_ibal_ki_index
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_IBAL_KI_INDEX, 0)
                lp1_ibal_kp_previous = lp1_ibal_kp
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_IBAL_KP, 0)

                commandList.Add(Sequoia.LP1_PD_EN_AUTOPHASE)
                commandList.Add(Sequoia.LP1_PHSHED_ACT_OTP)
                commandList.Add(Sequoia.LP1_PHSHED_ACT)
                commandList.Add(Sequoia.LP1_IBAL_KI_INDEX)
                commandList.Add(Sequoia.LP1_IBAL_KP)
            End If

        Else    'after force duty is turned off
            ' Restores the values saved on entry, and only if LP1 was actually forced.
            If lp1_force_duty_en = 1 Or lp1_pwm_force_source = 1 Then
                lp1_atrh_en = lp1_atrh_en_previous
                lp1_atrl_en = lp1_atrl_en_previous
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ATRH_EN, lp1_atrh_en)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ATRL_EN, lp1_atrl_en)
                commandList.Add(Sequoia.LP1_ATRH_EN)
                commandList.Add(Sequoia.LP1_ATRL_EN)

                lp1_pd_en_autophase = lp1_pd_en_autophase_previous
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PD_EN_AUTOPHASE, lp1_pd_en_autophase)

                lp1_phshed_act_otp = lp1_phshed_act_otp_previous
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PHSHED_ACT_OTP, lp1_phshed_act_otp)

                lp1_phshed_act = lp1_phshed_act_previous
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PHSHED_ACT, lp1_phshed_act)

                lp1_ibal_ki_index = lp1_ibal_ki_index_previous
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_IBAL_KI_INDEX, lp1_ibal_ki_index)

                lp1_ibal_kp = lp1_ibal_kp_previous
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_IBAL_KP, lp1_ibal_kp)

                commandList.Add(Sequoia.LP1_PD_EN_AUTOPHASE)
                commandList.Add(Sequoia.LP1_PHSHED_ACT_OTP)
                commandList.Add(Sequoia.LP1_PHSHED_ACT)
                commandList.Add(Sequoia.LP1_IBAL_KI_INDEX)
                commandList.Add(Sequoia.LP1_IBAL_KP)
            End If

        End If

        Select Case cboLoopBOpenLoopBehavior.SelectedIndex
            Case 0
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_FORCE_DUTY_EN, 0)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PWM_FORCE_SOURCE, 0)
            Case 1
                ' startup
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_FORCE_DUTY_EN, 0)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PWM_FORCE_SOURCE, 1)
            Case 2
                ' constant duty
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_FORCE_DUTY_EN, 1)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PWM_FORCE_SOURCE, 0)
            Case Else
        End Select
        ' Both LP1 force registers are always added, matching the loop A method.
        commandList.Add(Sequoia.LP1_FORCE_DUTY_EN)
        commandList.Add(Sequoia.LP1_PWM_FORCE_SOURCE)
    End Sub

    ''' <summary>
    ''' Adjusts SHUTDOWN_MASK_15_0 from the combined state of both loops. It reads the four force
    ''' registers through GetRegisterValue, so its result depends on whether Action_19_1 and
    ''' Action_19_2 have already written their new force bits.
    ''' </summary>
    Private Sub Action_19_3(ByRef commandList As List(Of RegisterClass))

        Dim lp0_force_duty_en As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_FORCE_DUTY_EN)
        Dim lp1_force_duty_en As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_FORCE_DUTY_EN)
        Dim lp0_pwm_force_source As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PWM_FORCE_SOURCE)
        Dim lp1_pwm_force_source As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PWM_FORCE_SOURCE)


        Dim shutdown_mask_15_0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SHUTDOWN_MASK_15_0)
        ' Neither loop was forced yet. If at least one combo now asks for a forced mode, the mask
        ' is saved and then changed.
        If lp0_force_duty_en = 0 And lp1_force_duty_en = 0 And lp0_pwm_force_source = 0 And lp1_pwm_force_source = 0 Then
            If cboLoopAOpenLoopBehavior.SelectedIndex <> 0 Or cboLoopBOpenLoopBehavior.SelectedIndex <> 0 Then
                shutdown_mask_15_0_previous = shutdown_mask_15_0
                ' And &HFEFF clears bit 8 and anything above bit 15. For example, &H0300 becomes
                ' &H0200, while a value without bit 8 set is unchanged.
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SHUTDOWN_MASK_15_0, (shutdown_mask_15_0 And &HFEFF))
                commandList.Add(Sequoia.SHUTDOWN_MASK_15_0)
                Exit Sub
            End If
        Else
            ' At least one loop was forced. The mask is restored only when both combos are back at
            ' index 0. Example: with loop A forced, selecting a forced mode for loop B changes
            ' nothing here, so the saved mask is not replaced by the cleared one.
            If cboLoopAOpenLoopBehavior.SelectedIndex = 0 And cboLoopBOpenLoopBehavior.SelectedIndex = 0 Then
                ' Puts back the value saved when the first loop entered forced mode.
                shutdown_mask_15_0 = shutdown_mask_15_0_previous
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SHUTDOWN_MASK_15_0, shutdown_mask_15_0)
                commandList.Add(Sequoia.SHUTDOWN_MASK_15_0)
            End If

        End If


    End Sub
#End Region

    Private Sub btnHelp_Click(sender As Object, e As EventArgs)
        HelpDocuments.LaunchHelpFile(SequoiaHelpDocuments.Misc)
    End Sub

    ''' <summary>
    ''' Keeps one diagram window in frmSierraMinPulseDiagram. It is created on first use, brought to
    ''' the front if it is already showing, and otherwise shown modelessly with Show.
    ''' </summary>
    Private Sub btnDiagram_Click(sender As Object, e As EventArgs) Handles btnDiagram.Click
        If frmSierraMinPulseDiagram Is Nothing Then
            frmSierraMinPulseDiagram = New SequoiaMinPulseDiagram
        End If

        If frmSierraMinPulseDiagram.Visible Then
            frmSierraMinPulseDiagram.BringToFront()
        Else
            frmSierraMinPulseDiagram.Show()
        End If
    End Sub

    ''' <summary>
    ''' Fills dgvBaseAddress with 16 rows that pair each resistance label with the address in row
    ''' index of addressTable. index must be 0 to 7, because addressTable(7, 15) has 8 rows of 16
    ''' entries. A value outside that range raises IndexOutOfRangeException. Example: index 1 makes
    ''' the first grid row "49.9KΩ" / "0x32".
    ''' </summary>
    Private Sub PopulateAddress(ByVal index As Integer)
        ' The position in this array matches the column in addressTable, so resistance(i) and
        ' addressTable(index, i) share a grid row.
        Dim resistance() As String = {"49.9KΩ", "38.3KΩ", "29.4KΩ", "22.6KΩ", "17.4KΩ", "13.3KΩ", "10.2KΩ", "7.87KΩ", "6.04KΩ", "4.64KΩ", "3.57KΩ", "2.67KΩ", "2KΩ", "1.47KΩ", "1.07KΩ", "680Ω"}
        Dim addressTable(7, 15) As String
        Dim i As Integer
        Dim rowIndex As Integer

        ' In rows 0 to 5, addresses rise by 4 from one column to the next, and each odd row equals
        ' the row above it plus 2. For example, 0x30 becomes 0x32, and 0x6C becomes 0x6E.
        addressTable(0, 0) = "0x30" : addressTable(0, 1) = "0x34" : addressTable(0, 2) = "0x38" : addressTable(0, 3) = "0x3C" : addressTable(0, 4) = "0x40" : addressTable(0, 5) = "0x44" : addressTable(0, 6) = "0x48" : addressTable(0, 7) = "0x4C" : addressTable(0, 8) = "0x50" : addressTable(0, 9) = "0x54" : addressTable(0, 10) = "0x58" : addressTable(0, 11) = "0x5C" : addressTable(0, 12) = "0x60" : addressTable(0, 13) = "0x64" : addressTable(0, 14) = "0x68" : addressTable(0, 15) = "0x6C"
        addressTable(1, 0) = "0x32" : addressTable(1, 1) = "0x36" : addressTable(1, 2) = "0x3A" : addressTable(1, 3) = "0x3E" : addressTable(1, 4) = "0x42" : addressTable(1, 5) = "0x46" : addressTable(1, 6) = "0x4A" : addressTable(1, 7) = "0x4E" : addressTable(1, 8) = "0x52" : addressTable(1, 9) = "0x56" : addressTable(1, 10) = "0x5A" : addressTable(1, 11) = "0x5E" : addressTable(1, 12) = "0x62" : addressTable(1, 13) = "0x66" : addressTable(1, 14) = "0x6A" : addressTable(1, 15) = "0x6E"
        addressTable(2, 0) = "0x70" : addressTable(2, 1) = "0x74" : addressTable(2, 2) = "0x78" : addressTable(2, 3) = "0x7C" : addressTable(2, 4) = "0x80" : addressTable(2, 5) = "0x84" : addressTable(2, 6) = "0x88" : addressTable(2, 7) = "0x8C" : addressTable(2, 8) = "0x90" : addressTable(2, 9) = "0x94" : addressTable(2, 10) = "0x98" : addressTable(2, 11) = "0x9C" : addressTable(2, 12) = "0xA0" : addressTable(2, 13) = "0xA4" : addressTable(2, 14) = "0xA8" : addressTable(2, 15) = "0xAC"
        addressTable(3, 0) = "0x72" : addressTable(3, 1) = "0x76" : addressTable(3, 2) = "0x7A" : addressTable(3, 3) = "0x7E" : addressTable(3, 4) = "0x82" : addressTable(3, 5) = "0x86" : addressTable(3, 6) = "0x8A" : addressTable(3, 7) = "0x8E" : addressTable(3, 8) = "0x92" : addressTable(3, 9) = "0x96" : addressTable(3, 10) = "0x9A" : addressTable(3, 11) = "0x9E" : addressTable(3, 12) = "0xA2" : addressTable(3, 13) = "0xA6" : addressTable(3, 14) = "0xAA" : addressTable(3, 15) = "0xAE"
        addressTable(4, 0) = "0xB0" : addressTable(4, 1) = "0xB4" : addressTable(4, 2) = "0xB8" : addressTable(4, 3) = "0xBC" : addressTable(4, 4) = "0xC0" : addressTable(4, 5) = "0xC4" : addressTable(4, 6) = "0xC8" : addressTable(4, 7) = "0xCC" : addressTable(4, 8) = "0xD0" : addressTable(4, 9) = "0xD4" : addressTable(4, 10) = "0xD8" : addressTable(4, 11) = "0xDC" : addressTable(4, 12) = "0xE0" : addressTable(4, 13) = "0xE4" : addressTable(4, 14) = "0xE8" : addressTable(4, 15) = "0xEC"
        addressTable(5, 0) = "0xB2" : addressTable(5, 1) = "0xB6" : addressTable(5, 2) = "0xBA" : addressTable(5, 3) = "0xBE" : addressTable(5, 4) = "0xC2" : addressTable(5, 5) = "0xC6" : addressTable(5, 6) = "0xCA" : addressTable(5, 7) = "0xCE" : addressTable(5, 8) = "0xD2" : addressTable(5, 9) = "0xD6" : addressTable(5, 10) = "0xDA" : addressTable(5, 11) = "0xDE" : addressTable(5, 12) = "0xE2" : addressTable(5, 13) = "0xE6" : addressTable(5, 14) = "0xEA" : addressTable(5, 15) = "0xEE"
        addressTable(6, 0) = "0xF0" : addressTable(6, 1) = "0xF4" : addressTable(6, 2) = "0xF8" : addressTable(6, 3) = "0xFC" : addressTable(6, 4) = "0xEE" : addressTable(6, 5) = "0x04" : addressTable(6, 6) = "0x08" : addressTable(6, 7) = "0x0C" : addressTable(6, 8) = "0x10" : addressTable(6, 9) = "0x14" : addressTable(6, 10) = "Reserved" : addressTable(6, 11) = "0x1C" : addressTable(6, 12) = "0x20" : addressTable(6, 13) = "0x24" : addressTable(6, 14) = "0x28" : addressTable(6, 15) = "0x2C"
        addressTable(7, 0) = "0xF2" : addressTable(7, 1) = "0xF6" : addressTable(7, 2) = "0xFA" : addressTable(7, 3) = "0xFE" : addressTable(7, 4) = "0x02" : addressTable(7, 5) = "0x06" : addressTable(7, 6) = "0x0A" : addressTable(7, 7) = "0x0E" : addressTable(7, 8) = "0x12" : addressTable(7, 9) = "0x16" : addressTable(7, 10) = "0x1A" : addressTable(7, 11) = "0x1E" : addressTable(7, 12) = "0x22" : addressTable(7, 13) = "0x26" : addressTable(7, 14) = "0x2A" : addressTable(7, 15) = "0x2E"

        ' Clearing first means every call leaves exactly 16 rows, instead of adding to rows from
        ' an earlier selection.
        dgvBaseAddress.Rows.Clear()
        For i = 0 To 15
            ' Rows.Add returns the index of the new row, which is used to fill its two cells.
            rowIndex = dgvBaseAddress.Rows.Add
            With dgvBaseAddress.Rows(rowIndex)
                .Cells(BaseAddressColumnIndex.Resistance).Value = resistance(i)
                .Cells(BaseAddressColumnIndex.Address).Value = addressTable(index, i)
            End With
        Next
    End Sub

    ''' <summary>
    ''' The comparison is with this exact text. Any other selection, including empty text, disables
    ''' the pinset grid and base-address combo and enables manual NVM address entry.
    ''' </summary>
    Private Sub Action_6_2()
        'Enable controls based on cboAddressSelection
        If cboAddressSelection.Text = "External pinset encoding" Then
            cboBaseAddress.Enabled = True
            dgvBaseAddress.Enabled = True
            txtNvmAddress.Enabled = False
        Else
            cboBaseAddress.Enabled = False
            dgvBaseAddress.Enabled = False
            txtNvmAddress.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Despite its name, this handler runs on Leave, so it checks the final text once the user
    ''' moves focus away. Each Text assignment below that changes the text also raises
    ''' txtNvmAddress_TextChanged, which runs its own check first. Example: "a" becomes "A", then
    ''' "0A", which parses to 10 and passes both checks.
    ''' </summary>
    Private Sub txtNVMI2CPMBusAddr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNvmAddress.Leave
        Dim num As Integer

        ' convert to uppercase
        txtNvmAddress.Text = txtNvmAddress.Text.ToUpper

        'Add a zero if value is less than 16
        txtNvmAddress.Text = txtNvmAddress.Text.PadLeft(2, "0"c)

        ' PadLeft turns empty text into "00", so an empty box reaches this point as "00" and sets
        ' the error.
        If txtNvmAddress.Text <> "" Then
            ' The text is read as hex, e.g. "1A" = 26.
            Dim parsed As Boolean = Integer.TryParse(txtNvmAddress.Text, Globalization.NumberStyles.HexNumber, Globalization.CultureInfo.InvariantCulture, num)
            ' Rejects only text that is not hex, 00, 18, EE and values above FF, e.g. "100" gives
            ' 256. The error is set but the text is kept.
            If Not parsed Or txtNvmAddress.Text = "00" Or txtNvmAddress.Text = "18" Or txtNvmAddress.Text = "EE" Or num > 255 Then
                ' The error is set here but never cleared. The only clearing is in
                ' txtNvmAddress_KeyPress, when a valid key is typed.
                SetError(txtNvmAddress, "Please enter a valid address between [02- 16] and [19-FE] other than 00, 18, and EE")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Filters keys as they are typed. Backspace (character 8) always passes and leaves the current
    ''' error shown. Any key that is a hex digit clears the error, and every other key is discarded
    ''' by setting Handled.
    ''' </summary>
    Private Sub txtNvmAddress_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtNvmAddress.KeyPress
        If AscW(e.KeyChar) <> 8 Then
            If "abcdefABCDEF0123456789".IndexOf(e.KeyChar) = -1 Then
                ' reject key
                e.Handled = True
            Else
                SetError(txtNvmAddress, "")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks the text on every change. Example: "FF" parses to 255, which is above &amp;HFE, so
    ''' the error is set. "19" parses to 25 and passes.
    ''' </summary>
    Private Sub txtNvmAddress_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNvmAddress.TextChanged
        Dim num As Integer

        ' convert to uppercase, keeping the caret where the user types
        If txtNvmAddress.Text <> txtNvmAddress.Text.ToUpper Then
            ' Setting Text moves the caret to the start, so its position is saved and put back.
            ' Otherwise, typing "a" in the middle of the text would send the next character to the
            ' front.
            Dim caret As Integer = txtNvmAddress.SelectionStart
            ' This assignment raises TextChanged again. That second pass sees text that is already
            ' uppercase, so it skips this block and does not loop.
            txtNvmAddress.Text = txtNvmAddress.Text.ToUpper
            txtNvmAddress.SelectionStart = caret
        End If

        If txtNvmAddress.Text <> "" Then
            Dim parsed As Boolean = Integer.TryParse(txtNvmAddress.Text, Globalization.NumberStyles.HexNumber, Globalization.CultureInfo.InvariantCulture, num)
            ' A lone "0" is left to the Leave handler, which pads it to "00": a new part, refreshed
            ' with pinset encoding, shows "0".
            If Not parsed Or txtNvmAddress.Text = "00" Or num = 1 Or num = &H17 Or num = &H18 Or num = &HEE Or num > &HFE Then
                SetError(txtNvmAddress, "Please enter a valid address between [02- 16] and [19-FE] other than 00, 18, and EE")

            End If
            ' The button caption marks a pending change for any non-empty text, including text
            ' that just failed the check above.
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' This is the handler wired to btnHelp.Click. It opens the help document for this form.
    ''' </summary>
    Private Sub btnHelp_Click_1(sender As System.Object, e As System.EventArgs) Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(SequoiaHelpDocuments.Misc)
    End Sub
End Class
