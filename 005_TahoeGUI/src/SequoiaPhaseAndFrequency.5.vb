' Turns settings chosen on the form into register values for the selected group and device. Each
' routine reads current values through UsbCommandModule.GetRegisterValue and derives new ones from
' combo boxes and numeric up-downs. It stores them with UpdateRegisterValue, then appends the
' affected registers to the caller's commandList, which the routines only add to and never clear.
' Action_7_6 decides whether Equation_7_1 to Equation_7_3 run at all. Action_7_12 and Action_7_13
' fill the PS0 to PS3 maximum registers of the LP1 and LP0 loops according to the exact text of
' the selected operation mode.
Partial Public Class SequoiaPhaseAndFrequency
    Inherits System.Windows.Forms.Form

#Region "Equation 7.6"
    ''' <summary>
    ''' Derives LP1_OCP_ITOT_WARN_PS0 from two LP1 registers read in scaled units and writes the
    ''' result for the selected group and device.
    ''' </summary>
    Private Sub Equation_7_6(ByRef commandList As List(Of RegisterClass))
        Dim LP1_OCP_IPH_FSW As Integer
        Dim LP1_OCP_IPH_WARN_DELTA As Integer
        Dim LP1_OCP_ITOT_WARN As Integer

        ' Each raw register value is multiplied by its own register's Delta before CInt converts
        ' it, so the subtraction below works in scaled units rather than raw codes.
        LP1_OCP_IPH_FSW = CInt(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_OCP_IPH_FSW_PS0_AUTO) * SequoiaRegisterModule.Sequoia.LP1_OCP_IPH_FSW_PS0_AUTO.Delta)
        LP1_OCP_IPH_WARN_DELTA = CInt(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_OCP_IPH_WARN_DELTA_PS0_AUTO) * SequoiaRegisterModule.Sequoia.LP1_OCP_IPH_WARN_DELTA_PS0_AUTO.Delta)
        ' The selected index of cboLoopBNphMax is the multiplier itself, so index 0 always yields
        ' 0; for example a scaled FSW of 40, a scaled delta of 10 and index 3 give (40 - 10) * 3 =
        ' 90.
        LP1_OCP_ITOT_WARN = (LP1_OCP_IPH_FSW - LP1_OCP_IPH_WARN_DELTA) * cboLoopBNphMax.SelectedIndex
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_OCP_ITOT_WARN_PS0, LP1_OCP_ITOT_WARN)
        ' Only the result register is queued; the two source registers are read but not added to
        ' commandList.
        commandList.Add(SequoiaRegisterModule.Sequoia.LP1_OCP_ITOT_WARN_PS0)

    End Sub
#End Region

#Region "Action 7.6"
    Private Sub Action_7_6(ByRef commandList As List(Of RegisterClass))

        Dim LP0_OCP_IPH_FSW As Integer

        ' Unlike Equation_7_6, this value is not multiplied by Delta, so the thresholds below are
        ' compared with the raw register value.
        LP0_OCP_IPH_FSW = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_OCP_IPH_FSW_PS0_AUTO)

        ' The limit depends on nudLoopANphMax: 8 allows raw values below 128, 7 below 147, 6 below
        ' 171 and 5 below 205. At or above the limit the method only shows a message, so none of
        ' the three equations runs. For example, 7 with a raw value of 150 fails because 150 >=
        ' 147.
        If nudLoopANphMax.Value = 8 AndAlso LP0_OCP_IPH_FSW < 128 Then
            ' In every passing branch the three equations run in this same order: 7_1, then 7_2,
            ' then 7_3.
            Equation_7_1(commandList)
            Equation_7_2(commandList)
            Equation_7_3(commandList)
        ElseIf nudLoopANphMax.Value = 8 AndAlso LP0_OCP_IPH_FSW >= 128 Then
            MsgBox("Please check your OCP setting")

        ElseIf nudLoopANphMax.Value = 7 AndAlso LP0_OCP_IPH_FSW < 147 Then
            Equation_7_1(commandList)
            Equation_7_2(commandList)
            Equation_7_3(commandList)
        ElseIf nudLoopANphMax.Value = 7 AndAlso LP0_OCP_IPH_FSW >= 147 Then
            MsgBox("Please check your OCP setting")

        ElseIf nudLoopANphMax.Value = 6 AndAlso LP0_OCP_IPH_FSW < 171 Then
            Equation_7_1(commandList)
            Equation_7_2(commandList)
            Equation_7_3(commandList)
        ElseIf nudLoopANphMax.Value = 6 AndAlso LP0_OCP_IPH_FSW >= 171 Then
            MsgBox("Please check your OCP setting")

        ElseIf nudLoopANphMax.Value = 5 AndAlso LP0_OCP_IPH_FSW < 205 Then
            Equation_7_1(commandList)
            Equation_7_2(commandList)
            Equation_7_3(commandList)
        ElseIf nudLoopANphMax.Value = 5 AndAlso LP0_OCP_IPH_FSW >= 205 Then
            MsgBox("Please check your OCP setting")
        Else
            Equation_7_1(commandList)
            Equation_7_2(commandList)
            Equation_7_3(commandList)
        End If

    End Sub
#End Region

#Region "Action 7.12"
    ''' <summary>
    ''' Sets LP1_NPH_PS0_MAX to LP1_NPH_PS3_MAX from the loop B controls, choosing the source by the
    ''' exact selected operation mode text. It queues those four registers at the end whichever
    ''' branch ran.
    ''' </summary>
    Private Sub Action_7_12(ByRef commandList As List(Of RegisterClass))

        If cboOperationMode.SelectedItem.ToString() = "POL/Telecom" Then

            ' In POL/Telecom mode all four states receive the combo box's selected index, not the
            ' text of the selected item.
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_PS0_MAX, cboLoopBNphMax.SelectedIndex)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_PS1_MAX, cboLoopBNphMax.SelectedIndex)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_PS2_MAX, cboLoopBNphMax.SelectedIndex)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_PS3_MAX, cboLoopBNphMax.SelectedIndex)

        ElseIf cboOperationMode.SelectedItem.ToString() = "PWM-VID" Then

            ' In PWM-VID mode PS0 takes the selected index and PS1 to PS3 take nudLoopBPS3State,
            ' except index 0, which zeroes all four. An index outside 0 to 4 matches no case, so
            ' nothing is updated here, yet the four registers are still queued with the values
            ' they already held.
            Select Case cboLoopBNphMax.SelectedIndex
                Case 0
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_PS0_MAX, 0)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_PS1_MAX, 0)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_PS2_MAX, 0)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_PS3_MAX, 0)
                    ' Only index 0 also writes 14 to LP1_XV_VADDR_BASE and queues it, so it lands
                    ' in commandList ahead of the four state registers.
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_XV_VADDR_BASE, 14)
                    commandList.Add(SequoiaRegisterModule.Sequoia.LP1_XV_VADDR_BASE)
                Case 1
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_PS0_MAX, 1)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_PS1_MAX, CInt(nudLoopBPS3State.Value))
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_PS2_MAX, CInt(nudLoopBPS3State.Value))
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_PS3_MAX, CInt(nudLoopBPS3State.Value))
                Case 2
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_PS0_MAX, 2)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_PS1_MAX, CInt(nudLoopBPS3State.Value))
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_PS2_MAX, CInt(nudLoopBPS3State.Value))
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_PS3_MAX, CInt(nudLoopBPS3State.Value))
                Case 3
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_PS0_MAX, 3)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_PS1_MAX, CInt(nudLoopBPS3State.Value))
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_PS2_MAX, CInt(nudLoopBPS3State.Value))
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_PS3_MAX, CInt(nudLoopBPS3State.Value))
                Case 4
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_PS0_MAX, 4)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_PS1_MAX, CInt(nudLoopBPS3State.Value))
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_PS2_MAX, CInt(nudLoopBPS3State.Value))
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_PS3_MAX, CInt(nudLoopBPS3State.Value))
            End Select

        Else

            ' Any other mode text takes each state from its own numeric control; CInt on a Decimal
            ' rounds halves to even, so 2.5 becomes 2.
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_PS0_MAX, CInt(nudLoopBPS0State.Value))
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_PS1_MAX, CInt(nudLoopBPS1State.Value))
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_PS2_MAX, CInt(nudLoopBPS2State.Value))
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_PS3_MAX, CInt(nudLoopBPS3State.Value))

        End If

        ' Queued unconditionally, so the caller receives these four registers even when no branch
        ' updated them.
        commandList.Add(SequoiaRegisterModule.Sequoia.LP1_NPH_PS0_MAX)
        commandList.Add(SequoiaRegisterModule.Sequoia.LP1_NPH_PS1_MAX)
        commandList.Add(SequoiaRegisterModule.Sequoia.LP1_NPH_PS2_MAX)
        commandList.Add(SequoiaRegisterModule.Sequoia.LP1_NPH_PS3_MAX)
    End Sub
#End Region

#Region "Action 7.13"
    ''' <summary>
    ''' Loop A counterpart of Action_7_12 for LP0_NPH_PS0_MAX to LP0_NPH_PS3_MAX, taking the count
    ''' from nudLoopANphMax's value instead of a combo index.
    ''' </summary>
    Private Sub Action_7_13(ByRef commandList As List(Of RegisterClass))

        If cboOperationMode.SelectedItem.ToString() = "POL/Telecom" Then

            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_NPH_PS0_MAX, CInt(nudLoopANphMax.Value))
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_NPH_PS1_MAX, CInt(nudLoopANphMax.Value))
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_NPH_PS2_MAX, CInt(nudLoopANphMax.Value))
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_NPH_PS3_MAX, CInt(nudLoopANphMax.Value))

        ElseIf cboOperationMode.SelectedItem.ToString() = "PWM-VID" Then

            ' PWM-VID has no zero special case on this loop. PS0 always takes nudLoopANphMax and
            ' PS1 to PS3 take nudLoopAPS3State, and no address-base register is written.
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_NPH_PS0_MAX, CInt(nudLoopANphMax.Value))
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_NPH_PS1_MAX, CInt(nudLoopAPS3State.Value))
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_NPH_PS2_MAX, CInt(nudLoopAPS3State.Value))
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_NPH_PS3_MAX, CInt(nudLoopAPS3State.Value))

        Else

            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_NPH_PS0_MAX, CInt(nudLoopAPS0State.Value))
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_NPH_PS1_MAX, CInt(nudLoopAPS1State.Value))
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_NPH_PS2_MAX, CInt(nudLoopAPS2State.Value))
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_NPH_PS3_MAX, CInt(nudLoopAPS3State.Value))

        End If

        ' As in Action_7_12, the four registers are queued in PS0 to PS3 order regardless of the
        ' branch taken.
        commandList.Add(SequoiaRegisterModule.Sequoia.LP0_NPH_PS0_MAX)
        commandList.Add(SequoiaRegisterModule.Sequoia.LP0_NPH_PS1_MAX)
        commandList.Add(SequoiaRegisterModule.Sequoia.LP0_NPH_PS2_MAX)
        commandList.Add(SequoiaRegisterModule.Sequoia.LP0_NPH_PS3_MAX)
    End Sub
#End Region


    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        ' Opens the PhaseAndFrequency entry of the Sequoia help documents through
        ' HelpDocuments.LaunchHelpFile.
        HelpDocuments.LaunchHelpFile(SequoiaHelpDocumentsModule.SequoiaHelpDocuments.PhaseAndFrequency)

    End Sub

End Class
