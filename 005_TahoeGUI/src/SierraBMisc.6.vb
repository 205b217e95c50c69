' Event handlers and register-update routines for this SierraB form, working on the register
' values that UsbCommandModule holds for the selected group and device. The Action_19 routines
' turn each loop's open-loop behavior selection into force-mode register values. When a loop
' enters force mode they save its regular-mode settings into form fields, write them back when it
' leaves, and append every register they touch to the caller's command list. Each routine compares
' the mode registers as they stand with the new combo selection, so its reads come before its
' writes. The remaining handlers fill the base-address grid from a resistor-to-address table,
' switch between the pinset and NVM address inputs, open the help and min-pulse diagram windows,
' and filter and check the hex NVM address text.
Option Strict On

Partial Public Class SierraBMisc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies the Loop A open-loop behavior selection to the LP0 registers and queues each
    ''' register it touches in commandList. Index 0 is regular mode, and 1 and 2 are the two force
    ''' modes. The save/restore branches compare the current register values with the new selection,
    ''' so all reads happen before the Select Case overwrites the mode registers.
    ''' </summary>
    Private Sub Action_19_1(ByRef commandList As List(Of RegisterClass))

        ' Read before any write in this routine, so these describe the loop's state before the new
        ' selection is applied.
        Dim lp0_force_duty_en As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_FORCE_DUTY_EN)
        Dim lp0_pwm_force_source As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PWM_FORCE_SOURCE)
        Dim lp0_atrh_en As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ATRH_EN)
        Dim lp0_atrl_en As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ATRL_EN)
        Dim lp0_pd_en_autophase As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PD_EN_AUTOPHASE)
        Dim lp0_phshed_act_otp As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PHSHED_ACT_OTP)
        Dim lp0_phshed_act As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PHSHED_ACT)
        Dim lp0_ibal_ki_index As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_IBAL_KI_INDEX)
        Dim lp0_ibal_kp As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_IBAL_KP)

        ' A force mode is selected. Settings are saved and overridden only when both mode
        ' registers still read 0, so switching straight from index 1 to 2 skips this block and the
        ' saved regular-mode values are not replaced by the forced ones. An index of -1, meaning
        ' no selection, also lands in this branch.
        If (cboLoopAOpenLoopBehavior.SelectedIndex <> 0) Then
            ' If switching from Regular Mode to Force Mode
            If (lp0_force_duty_en = 0 And lp0_pwm_force_source = 0) Then
                ' Save current settings
                lp0_atrh_en_previous = lp0_atrh_en
                lp0_atrl_en_previous = lp0_atrl_en
                ' Set the LP0 HI and LO to both be in Eco Mode by default
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ATRH_EN, 0)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ATRL_EN, 0)
                commandList.Add(SierraB.LP0_ATRH_EN)
                commandList.Add(SierraB.LP0_ATRL_EN)
                ' Save current settings
                lp0_pd_en_autophase_previous = lp0_pd_en_autophase
                lp0_phshed_act_otp_previous = lp0_phshed_act_otp
                lp0_phshed_act_previous = lp0_phshed_act
                lp0_ibal_ki_index_previous = lp0_ibal_ki_index
                lp0_ibal_kp_previous = lp0_ibal_kp
                ' For LP0 HI and Lo targets, disable Peak Detect for both Hi and Low
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PD_EN_AUTOPHASE, 0)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PHSHED_ACT_OTP, 2) ' Min pulse for ForcePCL when the load is disconnected
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PHSHED_ACT, 2) ' Min pulse for Force PCL when the load is disconnected
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_IBAL_KI_INDEX, 0) ' Zero for Force PCL to avoid overcompensating when load is disconnected
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_IBAL_KP, 0) ' Zero for Force PCL to avoid overcompensating when load is disconnected
                commandList.Add(SierraB.LP0_PD_EN_AUTOPHASE)
                commandList.Add(SierraB.LP0_PHSHED_ACT_OTP)
                commandList.Add(SierraB.LP0_PHSHED_ACT)
                commandList.Add(SierraB.LP0_IBAL_KI_INDEX)
                commandList.Add(SierraB.LP0_IBAL_KP)
            End If
        Else
            ' If switching from Force Mode to Regular Mode
            If (lp0_force_duty_en = 1 Or lp0_pwm_force_source = 1) Then
                ' Restore LP0 HI and Lo settings
                lp0_atrh_en = lp0_atrh_en_previous
                lp0_atrl_en = lp0_atrl_en_previous
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ATRH_EN, lp0_atrh_en)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ATRL_EN, lp0_atrl_en)
                commandList.Add(SierraB.LP0_ATRH_EN)
                commandList.Add(SierraB.LP0_ATRL_EN)
                ' Restore settings
                lp0_pd_en_autophase = lp0_pd_en_autophase_previous
                lp0_phshed_act_otp = lp0_phshed_act_otp_previous
                lp0_phshed_act = lp0_phshed_act_previous
                lp0_ibal_ki_index = lp0_ibal_ki_index_previous
                lp0_ibal_kp = lp0_ibal_kp_previous
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PD_EN_AUTOPHASE, lp0_pd_en_autophase)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PHSHED_ACT_OTP, lp0_phshed_act_otp)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PHSHED_ACT, lp0_phshed_act)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_IBAL_KI_INDEX, lp0_ibal_ki_index)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_IBAL_KP, lp0_ibal_kp)
                commandList.Add(SierraB.LP0_PD_EN_AUTOPHASE)
                commandList.Add(SierraB.LP0_PHSHED_ACT_OTP)
                commandList.Add(SierraB.LP0_PHSHED_ACT)
                commandList.Add(SierraB.LP0_IBAL_KI_INDEX)
                commandList.Add(SierraB.LP0_IBAL_KP)
            End If
        End If
        ' Maps the combo index to the pair (FORCE_DUTY_EN, PWM_FORCE_SOURCE): 0 gives (0,0), 1
        ' gives (0,1), 2 gives (1,0); no index sets both to 1. Any other index matches no case and
        ' leaves both registers as they were.
        Select Case cboLoopAOpenLoopBehavior.SelectedIndex
            Case 0
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_FORCE_DUTY_EN, 0)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PWM_FORCE_SOURCE, 0)
            Case 1
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_FORCE_DUTY_EN, 0)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PWM_FORCE_SOURCE, 1)
            Case 2
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_FORCE_DUTY_EN, 1)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PWM_FORCE_SOURCE, 0)
        End Select
        ' Both mode registers are queued on every call, even when neither save nor restore ran.
        commandList.Add(SierraB.LP0_FORCE_DUTY_EN)
        commandList.Add(SierraB.LP0_PWM_FORCE_SOURCE)
    End Sub
    ''' <summary>
    ''' Same procedure as Action_19_1 for Loop B, using the LP1 registers, cboLoopBOpenLoopBehavior
    ''' and the lp1_*_previous fields. A change to one routine usually needs the matching change in
    ''' the other.
    ''' </summary>
    Private Sub Action_19_2(ByRef commandList As List(Of RegisterClass))
        'LOOP B MODULE        
        Dim lp1_force_duty_en As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_FORCE_DUTY_EN)
        Dim lp1_pwm_force_source As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PWM_FORCE_SOURCE)
        Dim lp1_atrh_en As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ATRH_EN)
        Dim lp1_atrl_en As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ATRL_EN)
        Dim lp1_pd_en_autophase As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_EN_AUTOPHASE)
        Dim lp1_phshed_act_otp As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PHSHED_ACT_OTP)
        Dim lp1_phshed_act As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PHSHED_ACT)
        Dim lp1_ibal_ki_index As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_IBAL_KI_INDEX)
        Dim lp1_ibal_kp As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_IBAL_KP)

        If (cboLoopBOpenLoopBehavior.SelectedIndex <> 0) Then
            ' If switching from Regular Mode to Force Mode
            If (lp1_force_duty_en = 0 And lp1_pwm_force_source = 0) Then
                ' Save current settings
                lp1_atrh_en_previous = lp1_atrh_en
                lp1_atrl_en_previous = lp1_atrl_en
                ' Set the LP1 HI and LO to both be in Eco Mode by default
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ATRH_EN, 0)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ATRL_EN, 0)
                commandList.Add(SierraB.LP1_ATRH_EN)
                commandList.Add(SierraB.LP1_ATRL_EN)
                ' Save current settings
                lp1_pd_en_autophase_previous = lp1_pd_en_autophase
                lp1_phshed_act_otp_previous = lp1_phshed_act_otp
                lp1_phshed_act_previous = lp1_phshed_act
                lp1_ibal_ki_index_previous = lp1_ibal_ki_index
                lp1_ibal_kp_previous = lp1_ibal_kp
                ' For LP1 HI and Lo targets, disable Peak Detect for both Hi and Low
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_EN_AUTOPHASE, 0)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PHSHED_ACT_OTP, 2) ' Min pulse for Force PCL when the load is disconnected
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PHSHED_ACT, 2) ' Min pulse for Force PCL when the load is disconnected
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_IBAL_KI_INDEX, 0) ' Zero for Force PCL to avoid overcompensating when load is disconnected
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_IBAL_KP, 0) ' Zero for Force PCL to avoid overcompensating when load is disconnected
                commandList.Add(SierraB.LP1_PD_EN_AUTOPHASE)
                commandList.Add(SierraB.LP1_PHSHED_ACT_OTP)
                commandList.Add(SierraB.LP1_PHSHED_ACT)
                commandList.Add(SierraB.LP1_IBAL_KI_INDEX)
                commandList.Add(SierraB.LP1_IBAL_KP)
            End If
        Else
            ' If switching from Force Mode to Regular Mode
            If (lp1_force_duty_en = 1 Or lp1_pwm_force_source = 1) Then
                ' Restore LP1 HI and Lo settings
                lp1_atrh_en = lp1_atrh_en_previous
                lp1_atrl_en = lp1_atrl_en_previous
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ATRH_EN, lp1_atrh_en)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ATRL_EN, lp1_atrl_en)
                commandList.Add(SierraB.LP1_ATRH_EN)
                commandList.Add(SierraB.LP1_ATRL_EN)
                ' Restore settings
                lp1_pd_en_autophase = lp1_pd_en_autophase_previous
                lp1_phshed_act_otp = lp1_phshed_act_otp_previous
                lp1_phshed_act = lp1_phshed_act_previous
                lp1_ibal_ki_index = lp1_ibal_ki_index_previous
                lp1_ibal_kp = lp1_ibal_kp_previous
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_EN_AUTOPHASE, lp1_pd_en_autophase)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PHSHED_ACT_OTP, lp1_phshed_act_otp)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PHSHED_ACT, lp1_phshed_act)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_IBAL_KI_INDEX, lp1_ibal_ki_index)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_IBAL_KP, lp1_ibal_kp)
                commandList.Add(SierraB.LP1_PD_EN_AUTOPHASE)
                commandList.Add(SierraB.LP1_PHSHED_ACT_OTP)
                commandList.Add(SierraB.LP1_PHSHED_ACT)
                commandList.Add(SierraB.LP1_IBAL_KI_INDEX)
                commandList.Add(SierraB.LP1_IBAL_KP)
            End If
        End If
        ' Same index-to-register mapping as Loop A: 0 gives (0,0), 1 gives (0,1), 2 gives (1,0).
        Select Case cboLoopBOpenLoopBehavior.SelectedIndex
            Case 0
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_FORCE_DUTY_EN, 0)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PWM_FORCE_SOURCE, 0)
            Case 1
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_FORCE_DUTY_EN, 0)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PWM_FORCE_SOURCE, 1)
            Case 2
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_FORCE_DUTY_EN, 1)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PWM_FORCE_SOURCE, 0)
        End Select
        commandList.Add(SierraB.LP1_FORCE_DUTY_EN)
        commandList.Add(SierraB.LP1_PWM_FORCE_SOURCE)
    End Sub
    ''' <summary>
    ''' Updates SHUTDOWN_MASK_15_0 for both loops together. Bit 8 is cleared when the first loop
    ''' enters force mode, and the saved mask is written back only when both loops have left force
    ''' mode. The test treats the four mode registers as the current state, so they must still hold
    ''' their values from before the new selections were applied.
    ''' </summary>
    Private Sub Action_19_3(ByRef commandList As List(Of RegisterClass))
        Dim lp0_force_duty_en As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_FORCE_DUTY_EN)
        Dim lp1_force_duty_en As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_FORCE_DUTY_EN)
        Dim lp0_pwm_force_source As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PWM_FORCE_SOURCE)
        Dim lp1_pwm_force_source As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PWM_FORCE_SOURCE)
        Dim shutdown_mask_15_0 As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SHUTDOWN_MASK_15_0)

        'Turn off LI FET in force mode
        If (lp0_force_duty_en = 0 And lp1_force_duty_en = 0 And lp0_pwm_force_source = 0 And lp1_pwm_force_source = 0) Then
            ' Entered only when all four mode registers read 0 (both loops regular) and at least
            ' one combo asks for force. Forcing the second loop while the first is already forced
            ' falls in neither branch, so the mask saved on the first switch is kept.
            If (cboLoopAOpenLoopBehavior.SelectedIndex <> 0) Or (cboLoopBOpenLoopBehavior.SelectedIndex <> 0) Then 'switching from LOOP MODE TO FORCED MODE
                shutdown_mask_15_0_previous = shutdown_mask_15_0
                ' Example: 0x0300 And 0xFEFF gives 0x0200, and a mask with bit 8 already clear is
                ' written unchanged. Because 65279 is a 32-bit Integer, any bits above 15 are
                ' cleared too.
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SHUTDOWN_MASK_15_0, shutdown_mask_15_0 And 65279) 'clear bit 8 of the SHUTDOWN_MASK_15_0 register (mask 0xFEFF)
                commandList.Add(SierraB.SHUTDOWN_MASK_15_0)
            End If
        Else
            ' Restore needs both combos at index 0; while one loop stays forced, bit 8 remains
            ' cleared. The value written is the one saved by the last switch into force mode in
            ' the branch above.
            If (cboLoopAOpenLoopBehavior.SelectedIndex = 0) And (cboLoopBOpenLoopBehavior.SelectedIndex = 0) Then 'switching from FORCED MODE to LOOP MODE
                shutdown_mask_15_0 = shutdown_mask_15_0_previous
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SHUTDOWN_MASK_15_0, shutdown_mask_15_0)
                commandList.Add(SierraB.SHUTDOWN_MASK_15_0)
            End If
        End If
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HelpDocuments.LaunchHelpFile(SierraBHelpDocumentsModule.SierraBHelpDocuments.Misc)
    End Sub

    ''' <summary>
    ''' Keeps one diagram window per form: the instance is created on the first click and reused
    ''' afterwards. It is brought to the front if already showing, otherwise shown again.
    ''' </summary>
    Private Sub btnDiagram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiagram.Click
        If frmSierraMinPulseDiagram Is Nothing Then
            frmSierraMinPulseDiagram = New SierraBMinPulseDiagram
        End If
        If frmSierraMinPulseDiagram.Visible Then
            frmSierraMinPulseDiagram.BringToFront()
        Else
            frmSierraMinPulseDiagram.Show()
        End If
    End Sub

    ''' <summary>
    ''' Fills dgvBaseAddress with 16 rows, pairing each RSET resistor label with the address in the
    ''' column chosen by index. Valid values of index are 0 to 7; any other value raises
    ''' IndexOutOfRangeException at the first strAddress read.
    ''' </summary>
    Private Sub PopulateAddress(ByVal index As Integer)

        ' VB array bounds are upper indices, so these declare 16 labels and an 8 by 16 table.
        Dim strArrayRSET(15) As String
        Dim strAddress(7, 15) As String
        Dim i As Integer = 0
        Dim rowi As Integer

        ' Resistor labels in grid order; position i here lines up with position i in every address
        ' column.
        strArrayRSET(0) = "49.9KΩ"
        strArrayRSET(1) = "38.3KΩ"
        strArrayRSET(2) = "29.4KΩ"
        strArrayRSET(3) = "22.6KΩ"
        strArrayRSET(4) = "17.4KΩ"
        strArrayRSET(5) = "13.3KΩ"
        strArrayRSET(6) = "10.2KΩ"
        strArrayRSET(7) = "7.87KΩ"
        strArrayRSET(8) = "6.04KΩ"
        strArrayRSET(9) = "4.64KΩ"
        strArrayRSET(10) = "3.57KΩ"
        strArrayRSET(11) = "2.67KΩ"
        strArrayRSET(12) = "2KΩ"
        strArrayRSET(13) = "1.47KΩ"
        strArrayRSET(14) = "1.07KΩ"
        strArrayRSET(15) = "680Ω"

        'Left to right are the column of output
        strAddress(0, 0) = "0x30"
        strAddress(0, 1) = "0x34"
        strAddress(0, 2) = "0x38"
        strAddress(0, 3) = "0x3C"
        strAddress(0, 4) = "0x40"
        strAddress(0, 5) = "0x44"
        strAddress(0, 6) = "0x48"
        strAddress(0, 7) = "0x4C"
        strAddress(0, 8) = "0x50"
        strAddress(0, 9) = "0x54"
        strAddress(0, 10) = "0x58"
        strAddress(0, 11) = "0x5C"
        strAddress(0, 12) = "0x60"
        strAddress(0, 13) = "0x64"
        strAddress(0, 14) = "0x68"
        strAddress(0, 15) = "0x6C"

        ' Columns come in pairs: column 0 steps by 4 from 0x30, and column 1 holds the next even
        ' address after each, 0x32, 0x36 and so on. Columns 2 and 3 follow the same pattern from
        ' 0x70, and columns 4 and 5 from 0xB0.
        strAddress(1, 0) = "0x32"
        strAddress(1, 1) = "0x36"
        strAddress(1, 2) = "0x3A"
        strAddress(1, 3) = "0x3E"
        strAddress(1, 4) = "0x42"
        strAddress(1, 5) = "0x46"
        strAddress(1, 6) = "0x4A"
        strAddress(1, 7) = "0x4E"
        strAddress(1, 8) = "0x52"
        strAddress(1, 9) = "0x56"
        strAddress(1, 10) = "0x5A"
        strAddress(1, 11) = "0x5E"
        strAddress(1, 12) = "0x62"
        strAddress(1, 13) = "0x66"
        strAddress(1, 14) = "0x6A"
        strAddress(1, 15) = "0x6E"

        strAddress(2, 0) = "0x70"
        strAddress(2, 1) = "0x74"
        strAddress(2, 2) = "0x78"
        strAddress(2, 3) = "0x7C"
        strAddress(2, 4) = "0x80"
        strAddress(2, 5) = "0x84"
        strAddress(2, 6) = "0x88"
        strAddress(2, 7) = "0x8C"
        strAddress(2, 8) = "0x90"
        strAddress(2, 9) = "0x94"
        strAddress(2, 10) = "0x98"
        strAddress(2, 11) = "0x9C"
        strAddress(2, 12) = "0xA0"
        strAddress(2, 13) = "0xA4"
        strAddress(2, 14) = "0xA8"
        strAddress(2, 15) = "0xAC"

        strAddress(3, 0) = "0x72"
        strAddress(3, 1) = "0x76"
        strAddress(3, 2) = "0x7A"
        strAddress(3, 3) = "0x7E"
        strAddress(3, 4) = "0x82"
        strAddress(3, 5) = "0x86"
        strAddress(3, 6) = "0x8A"
        strAddress(3, 7) = "0x8E"
        strAddress(3, 8) = "0x92"
        strAddress(3, 9) = "0x96"
        strAddress(3, 10) = "0x9A"
        strAddress(3, 11) = "0x9E"
        strAddress(3, 12) = "0xA2"
        strAddress(3, 13) = "0xA6"
        strAddress(3, 14) = "0xAA"
        strAddress(3, 15) = "0xAE"

        strAddress(4, 0) = "0xB0"
        strAddress(4, 1) = "0xB4"
        strAddress(4, 2) = "0xB8"
        strAddress(4, 3) = "0xBC"
        strAddress(4, 4) = "0xC0"
        strAddress(4, 5) = "0xC4"
        strAddress(4, 6) = "0xC8"
        strAddress(4, 7) = "0xCC"
        strAddress(4, 8) = "0xD0"
        strAddress(4, 9) = "0xD4"
        strAddress(4, 10) = "0xD8"
        strAddress(4, 11) = "0xDC"
        strAddress(4, 12) = "0xE0"
        strAddress(4, 13) = "0xE4"
        strAddress(4, 14) = "0xE8"
        strAddress(4, 15) = "0xEC"

        strAddress(5, 0) = "0xB2"
        strAddress(5, 1) = "0xB6"
        strAddress(5, 2) = "0xBA"
        strAddress(5, 3) = "0xBE"
        strAddress(5, 4) = "0xC2"
        strAddress(5, 5) = "0xC6"
        strAddress(5, 6) = "0xCA"
        strAddress(5, 7) = "0xCE"
        strAddress(5, 8) = "0xD2"
        strAddress(5, 9) = "0xD6"
        strAddress(5, 10) = "0xDA"
        strAddress(5, 11) = "0xDE"
        strAddress(5, 12) = "0xE2"
        strAddress(5, 13) = "0xE6"
        strAddress(5, 14) = "0xEA"
        strAddress(5, 15) = "0xEE"

        strAddress(6, 0) = "0xF0"
        strAddress(6, 1) = "0xF4"
        strAddress(6, 2) = "0xF8"
        strAddress(6, 3) = "0xFC"
        strAddress(6, 4) = "0xEE"
        strAddress(6, 5) = "0x04"
        strAddress(6, 6) = "0x08"
        strAddress(6, 7) = "0x0C"
        strAddress(6, 8) = "0x10"
        strAddress(6, 9) = "0x14"
        strAddress(6, 10) = "Reserved"
        strAddress(6, 11) = "0x1C"
        strAddress(6, 12) = "0x20"
        strAddress(6, 13) = "0x24"
        strAddress(6, 14) = "0x28"
        strAddress(6, 15) = "0x2C"

        ' Column 7 runs past 0xFE and continues from 0x02.
        strAddress(7, 0) = "0xF2"
        strAddress(7, 1) = "0xF6"
        strAddress(7, 2) = "0xFA"
        strAddress(7, 3) = "0xFE"
        strAddress(7, 4) = "0x02"
        strAddress(7, 5) = "0x06"
        strAddress(7, 6) = "0x0A"
        strAddress(7, 7) = "0x0E"
        strAddress(7, 8) = "0x12"
        strAddress(7, 9) = "0x16"
        strAddress(7, 10) = "0x1A"
        strAddress(7, 11) = "0x1E"
        strAddress(7, 12) = "0x22"
        strAddress(7, 13) = "0x26"
        strAddress(7, 14) = "0x2A"
        strAddress(7, 15) = "0x2E"

        ' Cleared first so repeated calls replace the rows instead of appending another 16.
        dgvBaseAddress.Rows.Clear()
        For i = 0 To 0 + 15
            ' Rows.Add() returns the new row's index, which is used to fill its two cells.
            ' Example: index 1 and i = 2 put 29.4KΩ beside 0x3A.
            rowi = dgvBaseAddress.Rows.Add()

            With dgvBaseAddress.Rows.Item(rowi)
                .Cells(0).Value = strArrayRSET(i)
                .Cells(1).Value = strAddress(index, i)
            End With
        Next
    End Sub
    ''' <summary>
    ''' Switches which address input is active: the base-address combo and grid when "External
    ''' pinset encoding" is chosen, otherwise the NVM address text box. The test is an exact,
    ''' case-sensitive match on the combo text, so renaming that item changes the result.
    ''' </summary>
    Private Sub Action_6_2()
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
    ''' Runs on Leave, not TextChanged, despite its name. Uppercasing and padding assign Text, which
    ''' raises txtNvmAddress_TextChanged, so that handler's checks run on the normalized text before
    ''' the check below. Example: "5" becomes "05", while an empty box becomes "00" and is flagged
    ''' below.
    ''' </summary>
    Private Sub txtNVMI2CPMBusAddr_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNvmAddress.Leave
        txtNvmAddress.Text = txtNvmAddress.Text.ToUpper()
        txtNvmAddress.Text = txtNvmAddress.Text.PadLeft(2, "0"c)

        Dim iscount As Integer
        ' The text is read as hex, for example "1A" gives 26.
        Dim parsed As Boolean = Integer.TryParse(txtNvmAddress.Text, Globalization.NumberStyles.HexNumber, Globalization.CultureInfo.InvariantCulture, iscount)


        ' Only text that is not hex, 00, 18, EE and values above 255 are flagged here. The error is
        ' not cleared in this handler.
        If (Not parsed Or txtNvmAddress.Text = "00" Or txtNvmAddress.Text = "18" Or txtNvmAddress.Text = "EE" Or iscount > 255) Then
            SetError(txtNvmAddress, "Please enter a valid address between [02- 16] and [19-FE] other than 00, 18, and EE")
        End If

    End Sub

    ''' <summary>
    ''' Filters typed characters to hex digits. Only Backspace skips the filter, so other keys that
    ''' produce a control character are blocked too. KeyPress fires before the text changes, so a
    ''' valid digit clears the error here and TextChanged then sets it again if the new text is
    ''' still invalid.
    ''' </summary>
    Private Sub txtNvmAddress_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNvmAddress.KeyPress
        If (e.KeyChar <> ChrW(Keys.Back)) Then
            Dim allowedChars As String = "abcdefABCDEF0123456789"
            If allowedChars.IndexOf(e.KeyChar) = -1 Then
                ' Invalid character, don't let it in:
                e.Handled = True
            Else
                SetError(txtNvmAddress, "")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uppercases typed text in place and flags invalid addresses on every change. Reassigning Text
    ''' moves the caret to the start, so its position is saved and restored. The reassignment
    ''' re-enters this handler, which then finds the text already uppercase and goes straight to the
    ''' checks.
    ''' </summary>
    Private Sub txtNvmAddress_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNvmAddress.TextChanged
        If txtNvmAddress.Text <> txtNvmAddress.Text.ToUpper() Then
            Dim caret As Integer = txtNvmAddress.SelectionStart
            txtNvmAddress.Text = txtNvmAddress.Text.ToUpper()
            txtNvmAddress.SelectionStart = caret
        End If
        If txtNvmAddress.Text <> "" Then

            Dim iscount As Integer
            ' Example: "17" parses to 0x17 and is flagged, while "19" parses to 25 and passes.
            ' Only KeyPress clears the error, on a hex digit; Backspace does not.
            Dim parsed As Boolean = Integer.TryParse(txtNvmAddress.Text, Globalization.NumberStyles.HexNumber, Globalization.CultureInfo.InvariantCulture, iscount)

            ' A lone "0" is left to the Leave handler, which pads it to "00": a new part, refreshed
            ' with pinset encoding, shows "0".
            If (Not parsed Or txtNvmAddress.Text = "00" Or iscount = 1 Or iscount = &H17 Or iscount = &H18 Or iscount = &HEE Or iscount > &HFE) Then
                SetError(txtNvmAddress, "Please enter a valid address between [02- 16] and [19-FE] other than 00, 18, and EE")
            End If

            ' Set on any non-empty edit, whether or not the address passed the check above.
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Bound to btnHelp.Click by its Handles clause; opens the same Misc help document as
    ''' btnHelp_Click.
    ''' </summary>
    Private Sub btnHelp_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(SierraBHelpDocumentsModule.SierraBHelpDocuments.Misc)
    End Sub

End Class
