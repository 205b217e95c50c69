' Translates the phase-count and over-current controls on this form into register updates for the
' selected group and device. Each action method reads form controls, stores values through
' UsbCommandModule.UpdateRegisterValue keyed by SelectedGroupIndex and SelectedDeviceIndex, and
' appends the registers it touched to a list shared with its caller. The operation mode combo
' decides which controls feed the four power-state phase limits of each loop. For loop A, the
' stored OCP register value can stop the equation steps from running. The help button opens this
' page's help document.
Partial Public Class SierraBPhaseAndFrequency
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

#Region "Method"

    ''' <summary>
    ''' Runs the three equation steps only when the loop A OCP register value is below a limit tied
    ''' to the loop A phase maximum: 128 for 8, 147 for 7, 171 for 6 and 205 for 5. The limit rises
    ''' as the phase maximum falls. For example, a maximum of 7 with a reading of 150 fails 150 &lt;
    ''' 147, so only the message box appears and the equations add nothing to commandList.
    ''' </summary>
    Private Sub Action_7_6(ByRef commandList As List(Of RegisterClass))
        ' Read once, before branching, so each threshold test compares the same value.
        Dim currentLoopAOCPSetting As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_OCP_IPH_FSW_PS0_AUTO)

        If nudLoopANphMax.Value = 8 Then
            If currentLoopAOCPSetting < 128 Then
                Equation_7_1(commandList)
                Equation_7_2(commandList)
                Equation_7_3(commandList)
            Else
                MsgBox("Please check your OCP setting")
            End If
        ElseIf nudLoopANphMax.Value = 7 Then
            If currentLoopAOCPSetting < 147 Then
                Equation_7_1(commandList)
                Equation_7_2(commandList)
                Equation_7_3(commandList)
            Else
                MsgBox("Please check your OCP setting")
            End If
        ElseIf nudLoopANphMax.Value = 6 Then
            If currentLoopAOCPSetting < 171 Then
                Equation_7_1(commandList)
                Equation_7_2(commandList)
                Equation_7_3(commandList)
            Else
                MsgBox("Please check your OCP setting")
            End If
        ElseIf nudLoopANphMax.Value = 5 Then
            If currentLoopAOCPSetting < 205 Then
                Equation_7_1(commandList)
                Equation_7_2(commandList)
                Equation_7_3(commandList)
            Else
                MsgBox("Please check your OCP setting")
            End If
        Else
            ' Phase maximums outside 5 to 8 have no OCP limit here, so the equations run without a
            ' check.
            Equation_7_1(commandList)
            Equation_7_2(commandList)
            Equation_7_3(commandList)
        End If
    End Sub

    ''' <summary>
    ''' Sets the four loop B power-state phase maximums according to the operation mode, then
    ''' appends all four registers to commandList whichever branch ran. cboOperationMode must have a
    ''' selection, because SelectedItem is converted to a string for the comparison.
    ''' </summary>
    Private Sub Action_7_12(ByRef commandList As List(Of RegisterClass))
        If cboOperationMode.SelectedItem.ToString() = "POL/Telecom" Then
            ' POL/Telecom gives every power state the same limit. The value written is the combo's
            ' index, not its text, so reordering the combo items changes the register values.
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_PS0_MAX, cboLoopBNphMax.SelectedIndex)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_PS1_MAX, cboLoopBNphMax.SelectedIndex)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_PS2_MAX, cboLoopBNphMax.SelectedIndex)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_PS3_MAX, cboLoopBNphMax.SelectedIndex)
        ElseIf cboOperationMode.SelectedItem.ToString() = "PWM-VID" Then

            ' In PWM-VID, PS0 takes the selected index and PS1 to PS3 take the loop B PS3 state
            ' control, except at index 0, which zeroes all four. An index outside 0 to 4 matches
            ' no case, so nothing is updated, but the four registers are still appended below.
            Select Case cboLoopBNphMax.SelectedIndex
                Case 0
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_PS0_MAX, 0)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_PS1_MAX, 0)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_PS2_MAX, 0)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_PS3_MAX, 0)

                    ' Only the index 0 case also sets the VADDR base to 14 and adds it to
                    ' commandList, so it comes ahead of the four phase registers in the list.
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_XV_VADDR_BASE, 14)
                    commandList.Add(SierraBRegisterModule.SierraB.LP1_XV_VADDR_BASE)
                Case 1
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_PS0_MAX, 1)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_PS1_MAX, nudLoopBPS3State.Value)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_PS2_MAX, nudLoopBPS3State.Value)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_PS3_MAX, nudLoopBPS3State.Value)
                Case 2
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_PS0_MAX, 2)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_PS1_MAX, nudLoopBPS3State.Value)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_PS2_MAX, nudLoopBPS3State.Value)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_PS3_MAX, nudLoopBPS3State.Value)
                Case 3
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_PS0_MAX, 3)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_PS1_MAX, nudLoopBPS3State.Value)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_PS2_MAX, nudLoopBPS3State.Value)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_PS3_MAX, nudLoopBPS3State.Value)
                Case 4
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_PS0_MAX, 4)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_PS1_MAX, nudLoopBPS3State.Value)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_PS2_MAX, nudLoopBPS3State.Value)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_PS3_MAX, nudLoopBPS3State.Value)
            End Select
        Else
            ' Any other mode takes each power state from its own loop B state control.
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_PS0_MAX, nudLoopBPS0State.Value)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_PS1_MAX, nudLoopBPS1State.Value)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_PS2_MAX, nudLoopBPS2State.Value)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_PS3_MAX, nudLoopBPS3State.Value)
        End If

        ' Appended after the branch, so every mode reports the same four registers in PS0 to PS3
        ' order.
        commandList.Add(SierraBRegisterModule.SierraB.LP1_NPH_PS0_MAX)
        commandList.Add(SierraBRegisterModule.SierraB.LP1_NPH_PS1_MAX)
        commandList.Add(SierraBRegisterModule.SierraB.LP1_NPH_PS2_MAX)
        commandList.Add(SierraBRegisterModule.SierraB.LP1_NPH_PS3_MAX)
    End Sub

    ''' <summary>
    ''' Loop A counterpart of Action_7_12. The limit comes from the numeric nudLoopANphMax value
    ''' rather than a combo index, and PWM-VID touches no VADDR register. For example, in PWM-VID
    ''' with a maximum of 6 and a PS3 state of 2, PS0 gets 6 and PS1 to PS3 get 2.
    ''' </summary>
    Private Sub Action_7_13(ByRef commandList As List(Of RegisterClass))
        If cboOperationMode.SelectedItem.ToString() = "POL/Telecom" Then
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NPH_PS0_MAX, nudLoopANphMax.Value)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NPH_PS1_MAX, nudLoopANphMax.Value)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NPH_PS2_MAX, nudLoopANphMax.Value)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NPH_PS3_MAX, nudLoopANphMax.Value)
        ElseIf cboOperationMode.SelectedItem.ToString() = "PWM-VID" Then
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NPH_PS0_MAX, nudLoopANphMax.Value)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NPH_PS1_MAX, nudLoopAPS3State.Value)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NPH_PS2_MAX, nudLoopAPS3State.Value)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NPH_PS3_MAX, nudLoopAPS3State.Value)
        Else
            ' Any mode other than the two named ones takes each power state from its own loop A
            ' state control.
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NPH_PS0_MAX, nudLoopAPS0State.Value)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NPH_PS1_MAX, nudLoopAPS1State.Value)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NPH_PS2_MAX, nudLoopAPS2State.Value)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NPH_PS3_MAX, nudLoopAPS3State.Value)
        End If

        ' As in Action_7_12, all four registers are appended whichever mode branch ran.
        commandList.Add(SierraBRegisterModule.SierraB.LP0_NPH_PS0_MAX)
        commandList.Add(SierraBRegisterModule.SierraB.LP0_NPH_PS1_MAX)
        commandList.Add(SierraBRegisterModule.SierraB.LP0_NPH_PS2_MAX)
        commandList.Add(SierraBRegisterModule.SierraB.LP0_NPH_PS3_MAX)
    End Sub

    ''' <summary>
    ''' Opens the help document for the phase and frequency page and touches no registers.
    ''' </summary>
    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(SierraBHelpDocumentsModule.SierraBHelpDocuments.PhaseAndFrequency)
    End Sub
#End Region

End Class
