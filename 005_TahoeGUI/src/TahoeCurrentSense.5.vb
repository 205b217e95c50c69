' Handles the current-sense part of the form for two loops, A and B. Selection and value handlers
' recompute the displayed current and timing estimates and swap the circuit picture.
' Register-building routines stage values in the device register model and queue them on a command
' list. Each handler does nothing until FormLoaded is set; it then calls the Action_26_* routines
' for loop A or the Action_26_1_* routines for loop B, and puts an asterisk on the write button.
' The calculations read form controls and cached register values. Some results pass through text
' boxes: the network time constant in txtLoopAtNetwork is read back by the Leff equation, so it
' has to be refreshed first. Loop A's sense-type choice also sets Loop B's sense type and
' power-stage list.
Partial Public Class TahoeCurrentSense
    Inherits System.Windows.Forms.Form

    Private Sub cboLoopACurrentSenseType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboLoopACurrentSenseType.SelectedIndexChanged
        Dim control As ComboBox = sender

        'this line is to trigger an update from the device to make sure you have the current register values
        Dim ReturnValue As Integer
        ' Both reads run before the FormLoaded check, so they happen during form load as well.
        ' Their results are discarded; only the refresh of the cached traveler values matters,
        ' because Action_26_15 reads LP0_TRAVELER right after.
        ReturnValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_TRAVELER) 'Modify For A2
        ReturnValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_TRAVELER) 'Modify For A2

        If FormLoaded Then
            If (cboLoopACurrentSenseType.SelectedIndex = -1) Then
                SetError(cboLoopACurrentSenseType, "Please select a valid value.")
            Else
                ' Index 0 is DCR sensing and index 1 is resistor sensing. Each branch refills the
                ' power-stage list first, because Action_26_15 then selects index 0 or 1 in that
                ' list, and that only works once the items exist.
                Select Case cboLoopACurrentSenseType.SelectedIndex
                    Case 0 'DCR
                        SetError(cboLoopACurrentSenseType, "")
                        cboLoopAPowerStage.Items.Clear()
                        cboLoopAPowerStage.Items.Add("N/A (DCR)")
                        cboLoopAPowerStage.Items.Add("N/A (Sense Resistor)")

                        'modify for A2
                        Action_26_15()


                        SetError(cboLoopBPowerStage, "")

                        'added for A2
                        cboLoopBCurrentSenseType.SelectedIndex = 0
                        cboLoopBPowerStage.Items.Clear()
                        cboLoopBPowerStage.Text = ""
                        cboLoopBPowerStage.Items.Add("N/A (DCR)")
                        cboLoopBPowerStage.Items.Add("N/A (Sense Resistor)")

                        Action_26_1_17()



                    Case 1 'Resistor
                        SetError(cboLoopACurrentSenseType, "")
                        cboLoopAPowerStage.Items.Clear()
                        cboLoopAPowerStage.Items.Add("Traveler/Voyager")
                        cboLoopAPowerStage.Items.Add("Big Rock")

                        'modify for A2
                        Action_26_15()


                        SetError(cboLoopBPowerStage, "")

                        'added for A2
                        cboLoopBCurrentSenseType.SelectedIndex = 1
                        cboLoopBPowerStage.Items.Clear()
                        cboLoopBPowerStage.Text = ""
                        cboLoopBPowerStage.Items.Add("Traveler/Voyager")
                        cboLoopBPowerStage.Items.Add("Big Rock")

                        Action_26_1_17()

                End Select
                ' Recomputes the effective DCR after the power stage may have changed.
                ' Action_26_11 also refreshes Leff and tLDCR.
                Action_26_11()
                btnWrite.Text = "Write to device*"
            End If
        End If
    End Sub

    Private Sub cboLoopAPowerStage_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboLoopAPowerStage.SelectedIndexChanged
        Dim control As ComboBox
        Dim message As String = ""

        If FormLoaded Then
            control = sender
            ' Runs before the picture is chosen, so the current-capability estimate and its labels
            ' follow the newly selected item text.
            Action_26_5() 'Calculate iMAX Reffective

            Action_26_11()

            ' The picture and the visible input groups depend on the pair (sense type, power
            ' stage). DCR with 0 gives the normal DCR circuit with both groups shown. DCR with 1
            ' gives the shunt circuit with the DCR group hidden. Resistor with 0 hides both
            ' groups. Resistor with 1 shows both groups.
            If cboLoopAPowerStage.SelectedIndex = -1 Then 'assign a null image to the circuit image box to erase stale images
                picLoopACurrentSenseCircuit.Image = Nothing
            Else
                Select Case cboLoopACurrentSenseType.SelectedIndex
                    Case 0 '[DCR]
                        Select Case cboLoopAPowerStage.SelectedIndex
                            Case 0 '[Traveler/Voyager]
                                picLoopACurrentSenseCircuit.Image = My.Resources.DCRSenseNormal
                                ShowDCRGroup()
                                ShowResistorGroup()
                            Case 1 '[ShuntMode]
                                picLoopACurrentSenseCircuit.Image = My.Resources.DCRSenseShunt
                                HideDCRGRoup()
                                ShowResistorGroup()
                            Case Else
                                ' Setting the index to -1 re-enters this handler. That nested call
                                ' only takes the -1 branch above and blanks the picture.
                                cboLoopAPowerStage.SelectedIndex = -1
                                picLoopACurrentSenseCircuit.Image = Nothing
                                SetError(cboLoopAPowerStage, "Please select a valid value.")
                                HideDCRGRoup()
                                HideResistorGroup()
                        End Select
                    Case 1 '[Resistor]
                        Select Case cboLoopAPowerStage.SelectedIndex
                            Case 0 '[Traveler/Voyager]
                                picLoopACurrentSenseCircuit.Image = My.Resources.Traveler
                                HideDCRGRoup()
                                HideResistorGroup()
                            Case 1 '[BigRock]
                                picLoopACurrentSenseCircuit.Image = My.Resources.BigRock
                                ShowDCRGroup()
                                ShowResistorGroup()
                            Case Else
                                cboLoopAPowerStage.SelectedIndex = -1
                                picLoopACurrentSenseCircuit.Image = Nothing
                                HideDCRGRoup()
                                HideResistorGroup()
                                SetError(cboLoopAPowerStage, "Please select a valid value.")
                        End Select
                    Case Else
                        cboLoopAPowerStage.SelectedIndex = -1
                        picLoopACurrentSenseCircuit.Image = Nothing
                        HideDCRGRoup()
                        HideResistorGroup()
                        SetError(cboLoopAPowerStage, "Please select a valid value.")
                End Select
            End If

            ' The error text is decided last from the sender's current index, so it agrees with
            ' any reset to -1 done in the branches above.
            If (control.SelectedIndex = -1) Then
                message = "Please select a valid value."
            Else
                message = ""
            End If
            SetError(control, message)
            btnWrite.Text = "Write to device*"
        End If


    End Sub

    Private Sub cboLoopACb_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboLoopACb.SelectedIndexChanged
        If FormLoaded Then

            ' A new boot capacitor value changes the RC time constant. Action_26_7 recomputes it
            ' and then Leff and tLDCR, and Action_26_11 refreshes the effective DCR and recomputes
            ' Leff and tLDCR once more.
            Action_26_7()
            Action_26_11()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nudLoopARb_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopARb.ValueChanged
        If FormLoaded Then
            Action_26_7()

            Action_26_11()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nudLoopARc_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopARc.ValueChanged
        If FormLoaded Then
            Action_26_7()

            ' Action_26_9 has no statements, so only the steps on either side of it change
            ' anything here.
            Action_26_9()

            Action_26_11()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nudLoopAMismatch_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopAMismatch.ValueChanged
        If FormLoaded Then

            ' The mismatch percentage scales Leff in Equation_26_9, so the time-constant chain is
            ' rerun.
            Action_26_7()
            Action_26_11()
            btnWrite.Text = "Write to device*"
        End If
    End Sub


    ''' <summary>
    ''' Works the same way as the loop A power-stage handler, but uses the Action_26_1_* routines
    ''' and the loop B controls, picture and groups.
    ''' </summary>
    Private Sub cboLoopBPowerStage_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboLoopBPowerStage.SelectedIndexChanged
        Dim control As ComboBox
        Dim message As String = ""

        If FormLoaded Then
            control = sender
            Action_26_1_5() 'Calculate iMAX Reffective

            Action_26_1_11()


            If cboLoopBPowerStage.SelectedIndex = -1 Then 'assign a null image to the circuit image box to erase stale images
                picLoopBCurrentSenseCircuit.Image = Nothing
            Else
                ' Same mapping as for loop A: DCR with 0 shows both groups, DCR with 1 hides the
                ' DCR group, resistor with 0 hides both groups and resistor with 1 shows both
                ' groups.
                Select Case cboLoopBCurrentSenseType.SelectedIndex
                    Case 0 '[DCR]
                        Select Case cboLoopBPowerStage.SelectedIndex
                            Case 0 '[Traveler/Voyager]
                                picLoopBCurrentSenseCircuit.Image = My.Resources.DCRSenseNormal
                                ShowDCRGroupLoopB()
                                ShowResistorGroupLoopB()
                            Case 1 '[ShuntMode]
                                picLoopBCurrentSenseCircuit.Image = My.Resources.DCRSenseShunt
                                HideDCRGRoupLoopB()
                                ShowResistorGroupLoopB()
                            Case Else
                                ' Setting the index to -1 re-enters this handler, which then only
                                ' blanks the picture.
                                cboLoopBPowerStage.SelectedIndex = -1
                                picLoopBCurrentSenseCircuit.Image = Nothing
                                SetError(cboLoopBPowerStage, "Please select a valid value.")
                                HideDCRGRoupLoopB()
                                HideResistorGroupLoopB()
                        End Select
                    Case 1 '[Resistor]
                        Select Case cboLoopBPowerStage.SelectedIndex
                            Case 0 '[Traveler/Voyager]
                                picLoopBCurrentSenseCircuit.Image = My.Resources.Traveler
                                HideDCRGRoupLoopB()
                                HideResistorGroupLoopB()
                            Case 1 '[BigRock]
                                picLoopBCurrentSenseCircuit.Image = My.Resources.BigRock
                                ShowDCRGroupLoopB()
                                ShowResistorGroupLoopB()
                            Case Else
                                cboLoopBPowerStage.SelectedIndex = -1
                                picLoopBCurrentSenseCircuit.Image = Nothing
                                HideDCRGRoupLoopB()
                                HideResistorGroupLoopB()
                                SetError(cboLoopBPowerStage, "Please select a valid value.")
                        End Select
                    Case Else
                        cboLoopBPowerStage.SelectedIndex = -1
                        picLoopBCurrentSenseCircuit.Image = Nothing
                        HideDCRGRoupLoopB()
                        HideResistorGroupLoopB()
                        SetError(cboLoopBPowerStage, "Please select a valid value.")
                End Select
            End If

            ' The error text is decided last from the sender's current index, after any reset done
            ' above.
            If (control.SelectedIndex = -1) Then
                message = "Please select a valid value."
            Else
                message = ""
            End If
            SetError(control, message)
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub cboLoopBCb_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboLoopBCb.SelectedIndexChanged
        If FormLoaded Then

            ' Runs the loop B time-constant routine, then the loop B effective-DCR refresh, in the
            ' same order as loop A.
            Action_26_1_7()

            Action_26_1_11()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nudLoopBRb_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopBRb.ValueChanged
        If FormLoaded Then

            Action_26_1_7()

            Action_26_1_11()
            btnWrite.Text = "Write to device*"
        End If
    End Sub


    ''' <summary>
    ''' Has the same body as the loop B Rb handler: it recomputes the time constant and DCR
    ''' estimates and marks the write button.
    ''' </summary>
    Private Sub nudLoopBRc_ValueChanged(sender As System.Object, e As System.EventArgs)
        If FormLoaded Then

            Action_26_1_7()

            Action_26_1_11()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub chkLoopBUseRc_CheckedChanged(sender As System.Object, e As System.EventArgs)
        If FormLoaded Then

            Action_26_1_7()

            Action_26_1_11()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nudLoopBtMismatch_ValueChanged(sender As System.Object, e As System.EventArgs)
        If FormLoaded Then

            Action_26_1_7()

            Action_26_1_11()
            btnWrite.Text = "Write to device*"
        End If
    End Sub


    ''' <summary>
    ''' Stages the gain-correction code in the per-channel APC registers and the di/dt slope code in
    ''' LP0_KSLOPE_DIDV, then appends the affected registers to commandList for the caller to send.
    ''' </summary>
    Private Sub Action_26_1(ByRef commandList As List(Of RegisterClass))
        Dim LOOP_MODE As Integer
        ' LOOP_MODE decides how many channels receive the APC code: mode 0 sets channels 1 to 6,
        ' mode 1 sets 1 to 8, mode 2 sets 1 to 4, and any other value sets 1 to 3.
        LOOP_MODE = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LOOP_MODE)

        'Get the DAC for the Digital Pot based on ISENS*Gamp
        Dim ReturnedAPC As Integer = CalculateAPCRegisterValue(nudLoopAIsenGain.Value)

        'update these registers based on the mode
        If LOOP_MODE = 0 Then
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH1_APC, ReturnedAPC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH2_APC, ReturnedAPC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH3_APC, ReturnedAPC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH4_APC, ReturnedAPC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH5_APC, ReturnedAPC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH6_APC, ReturnedAPC)
        ElseIf LOOP_MODE = 1 Then
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH1_APC, ReturnedAPC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH2_APC, ReturnedAPC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH3_APC, ReturnedAPC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH4_APC, ReturnedAPC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH5_APC, ReturnedAPC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH6_APC, ReturnedAPC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH7_APC, ReturnedAPC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH8_APC, ReturnedAPC)
        ElseIf LOOP_MODE = 2 Then
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH1_APC, ReturnedAPC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH2_APC, ReturnedAPC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH3_APC, ReturnedAPC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH4_APC, ReturnedAPC)
        Else
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH1_APC, ReturnedAPC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH2_APC, ReturnedAPC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH3_APC, ReturnedAPC)
        End If

        ' All eight APC registers are queued whatever the loop mode, so channels not updated above
        ' are sent with their current cached values.
        commandList.Add(Tahoe.CH1_APC)
        commandList.Add(Tahoe.CH2_APC)
        commandList.Add(Tahoe.CH3_APC)
        commandList.Add(Tahoe.CH4_APC)
        commandList.Add(Tahoe.CH5_APC)
        commandList.Add(Tahoe.CH6_APC)
        commandList.Add(Tahoe.CH7_APC)
        commandList.Add(Tahoe.CH8_APC)


        'Using the Equation to calculate the DC value for LP0_KSLOPE_DIDV, depending on which doubler mode(1, 2 or 4)
        Dim DoublerMode As Integer
        Dim ReturnedKSlopeDIDV As Integer

        DoublerMode = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_DOUBLER_MODE_N_CFG)

        ' Doubler mode 1 uses Equation_26_6. Every other value, including 2 and 4, uses
        ' Equation_26_13, which divides by a further factor of 4.
        If DoublerMode = 1 Then
            ReturnedKSlopeDIDV = Equation_26_6()
        Else
            ReturnedKSlopeDIDV = Equation_26_13()
        End If

        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_KSLOPE_DIDV, ReturnedKSlopeDIDV)
        commandList.Add(Tahoe.LP0_KSLOPE_DIDV)

    End Sub

    Private Sub Action_26_2() '//Set nudIsenGain to default value: current sense gain correction
        ' Resets the current-sense gain input to the value CalculateAPC returns for argument 0.
        SetValue(nudLoopAIsenGain, CalculateAPC(0))
    End Sub


    ''' <summary>
    ''' Chooses the capability formula from the power-stage item text. An empty selection and the
    ''' "N/A (Sense Resistor)" entry both fall to the last branch.
    ''' </summary>
    Private Sub Action_26_5()
        'Equations for Calculating the Max Current that the system is capable
        Dim result As Single = 0

        If (cboLoopAPowerStage.SelectedItem = "N/A (DCR)") Then

            result = Equation_26_1()
            chkLoopAUseRc.Text = "Use Rc"
            lblLoopADCReff.Text = "DCReff@25°C"

        ElseIf (cboLoopAPowerStage.SelectedItem = "Big Rock") Then

            result = Equation_26_2()
            chkLoopAUseRc.Text = "Use Rc"
            lblLoopADCReff.Text = "DCReff@25°C"

        ElseIf (cboLoopAPowerStage.SelectedItem = "Traveler/Voyager") Then

            ' The Traveler/Voyager branch leaves the checkbox and label text as they were set by
            ' an earlier selection.
            result = Equation_26_3()

        Else
            ' Equation_26_14 is the only capability formula without the 1.05 derating. This branch
            ' also renames the Rc option and the DCReff label.
            result = Equation_26_14()

            'change the Rc to Rc/Rb
            chkLoopAUseRc.Text = "Use Rc/Rb"

            'change the DCReff to Reff
            lblLoopADCReff.Text = "Reff@25°C"
        End If

        ' The "###" format rounds to a whole number and shows nothing for zero. For example,
        ' 1904.76 is shown as "1905".
        txtLoopAImaxCapability.Text = Format(result, "###")

    End Sub

    Private Sub Action_26_6()
        'Equations for Calculate the Max Current that the system is requiring
        Dim result As Single = Equation_26_5

        ' Rounds the required current to a whole number.
        txtLoopAImaxRequirement.Text = Format(result, "0")

    End Sub

    ''' <summary>
    ''' Computes the sense-network time constant and enables the Rc input only when Rc is in use.
    ''' The result is written to txtLoopAtNetwork before Action_26_10 runs, because Equation_26_9
    ''' reads it back from that box.
    ''' </summary>
    Private Sub Action_26_7() 'Rc Select

        Dim result As Single = 0

        If (chkLoopAUseRc.Checked = True) Then
            result = Equation_26_7()


            nudLoopARc.Enabled = True
            lblLoopARcUnit.Enabled = True
        Else

            result = Equation_26_8()

            'with no Rc, disable the Rc Value
            nudLoopARc.Enabled = False
            lblLoopARcUnit.Enabled = False

        End If

        ' For example, Rb 1000, Rc 1000 and Cb 0.1 with Rc in use gives 500 × 0.1 = 50. Without Rc
        ' the same inputs give 1000 × 0.1 = 100.
        txtLoopAtNetwork.Text = Format(result, "0")
        Action_26_10()


    End Sub

    Private Sub Action_26_9()
        'tSense is emblibed to at Cboot selection.
        'All decision, calculation performed in this selection is moved to the superior function.

    End Sub

    ''' <summary>
    ''' Fills in Leff and tLDCR. Equation_26_10 computes Leff again itself instead of taking the
    ''' first result.
    ''' </summary>
    Private Sub Action_26_10()
        Dim result As Single = Equation_26_9()
        'Leff
        txtLoopALeff.Text = Format(result, "0")

        result = Equation_26_10()
        'tLDCR
        txtLoopAtLDCR.Text = Format(result, "0")
    End Sub

    Private Sub Action_26_11()
        ' The LSB and the effective DCR come from CalculateLSB and CalculateDCREff with argument
        ' 0, and the DCR is shown to three decimals. Leff depends on that DCR, so Action_26_10
        ' runs after it.
        Dim LSB As Single = CalculateLSB(0)
        Dim result As Single = 0

        '//Extra function for Big Rock to check, there will be an internal parameter to substitude the DC value
        result = CalculateDCREff(0, LSB)
        txtLoopADCReff.Text = Format(result, "0.000")

        Action_26_10()
    End Sub

    ''' <summary>
    ''' Stages fixed slope and window settings for loop A and queues all seven registers. The
    ''' tracking values are 1 for power-stage index 0 and 4 for any other index, including no
    ''' selection (-1).
    ''' </summary>
    Private Sub Action_26_12(ByRef commandList As List(Of RegisterClass))
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_KSLOPE_CORR, 0)

        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_PWMWIN_DLY, 1)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_PWMWIN_TR_DLY, 3)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_KTRACK_OFF, 4)

        'Traveler
        If (cboLoopAPowerStage.SelectedIndex = 0) Then
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_KTRACK_TR, 1)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_KTRACK_ON, 1)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_KTRACK_HIZ, 1)
        Else 'BigRock
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_KTRACK_TR, 4)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_KTRACK_ON, 4)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_KTRACK_HIZ, 4)
        End If

        commandList.Add(Tahoe.LP0_KSLOPE_CORR)
        commandList.Add(Tahoe.LP0_PWMWIN_DLY)
        commandList.Add(Tahoe.LP0_PWMWIN_TR_DLY)
        commandList.Add(Tahoe.LP0_KTRACK_OFF)
        commandList.Add(Tahoe.LP0_KTRACK_TR)
        commandList.Add(Tahoe.LP0_KTRACK_ON)
        commandList.Add(Tahoe.LP0_KTRACK_HIZ)
    End Sub


    ''' <summary>
    ''' Matches the cached LP0_TRAVELER value against the chosen sense type. For DCR, 0 selects
    ''' stage index 0 and 3 selects index 1. For resistor, 1 selects index 0 and 2 selects index 1.
    ''' Any other combination clears the stage, blanks the picture, hides both groups and flags an
    ''' error.
    ''' </summary>
    Private Sub Action_26_15()
        Dim ReadValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_TRAVELER) 'Modify For A2
        Select Case cboLoopACurrentSenseType.SelectedIndex
            Case 0 '[DCR]
                'Used for consistency check.
                If ReadValue = 0 Then
                    cboLoopAPowerStage.SelectedIndex = 0
                    picLoopACurrentSenseCircuit.Image = My.Resources.DCRSenseNormal
                    ShowDCRGroup()
                    ShowResistorGroup()
                ElseIf ReadValue = 3 Then
                    cboLoopAPowerStage.SelectedIndex = 1
                    picLoopACurrentSenseCircuit.Image = My.Resources.DCRSenseShunt
                    HideDCRGRoup()
                    ShowResistorGroup()
                Else
                    cboLoopAPowerStage.SelectedIndex = -1
                    picLoopACurrentSenseCircuit.Image = Nothing
                    SetError(cboLoopAPowerStage, "Please select a valid value.")
                    HideDCRGRoup()
                    HideResistorGroup()
                End If

            Case 1 '[Resistor]
                If ReadValue = 1 Then
                    cboLoopAPowerStage.SelectedIndex = 0
                    picLoopACurrentSenseCircuit.Image = My.Resources.Traveler
                    HideDCRGRoup()
                    HideResistorGroup()
                ElseIf ReadValue = 2 Then
                    cboLoopAPowerStage.SelectedIndex = 1
                    picLoopACurrentSenseCircuit.Image = My.Resources.BigRock
                    ShowDCRGroup()
                    ShowResistorGroup()
                Else
                    cboLoopAPowerStage.SelectedIndex = -1
                    picLoopACurrentSenseCircuit.Image = Nothing
                    HideDCRGRoup()
                    HideResistorGroup()
                    SetError(cboLoopAPowerStage, "Please select a valid value.")
                End If

            Case Else
                cboLoopAPowerStage.SelectedIndex = -1
                picLoopACurrentSenseCircuit.Image = Nothing
                HideDCRGRoup()
                HideResistorGroup()
                SetError(cboLoopAPowerStage, "Please select a valid value.")
        End Select
    End Sub

    ''' <summary>
    ''' The TC input adds 1/10000 per step: a value of 3900 gives temp 1.39. With gain 10 and TC 0,
    ''' the result is 10 × 200 / 1.05 ≈ 1904.8.
    ''' </summary>
    Private Function Equation_26_1() As Single '//Equation for Calculating the Max Current that the system is capable of morphing LoopACap to ImaxAi
        Dim temp As Single
        Dim VRef As Integer = 200

        temp = 1 + nudLoopAIsenGainTC.Value / 10000
        Equation_26_1 = CSng(nudLoopAIsenGain.Value) * VRef / (temp * 1.05) '// -5% tolerance in Vref + 0.5% tolerance in Isen_gain
    End Function

    ''' <summary>
    ''' Uses the same temperature term as Equation_26_1, with VRef 293 and an extra factor of 1.32.
    ''' Gain 10 with TC 0 gives 10 × 293 × 1.32 / 1.05 ≈ 3683.
    ''' </summary>
    Private Function Equation_26_2() As Single '//Equation for Calculating the Max Current that the system is capable of morphing dcimax to ImaxAi
        Dim temp As Single
        Dim VRef As Integer = 293

        temp = 1 + nudLoopAIsenGainTC.Value / 10000
        Equation_26_2 = CSng(nudLoopAIsenGain.Value) * VRef * 1.32 / (temp * 1.05) '// -5% tolerance in Vref + 0.5% tolerance in Isen_gain

    End Function

    ''' <summary>
    ''' Has no temperature term: gain 10 gives 10 × 293 / 1.05 ≈ 2790.
    ''' </summary>
    Private Function Equation_26_3() As Single

        Dim VRef As Integer = 293

        Equation_26_3 = CSng(nudLoopAIsenGain.Value) * VRef / 1.05 '// -5% tolerance in Vref

    End Function

    ''' <summary>
    ''' Builds a minimum inductance-time figure. The input UV threshold register is scaled by 0.25,
    ''' the L/Tclk register by 3.2, and vrmin comes from Vboot.
    ''' </summary>
    Private Function Equation_26_4() As Single 'Calculate Minimum Vrm
        'derate Vinuv threshold
        Dim Vinuvthr As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LPD_VIN_IUVP_THR) * 0.25
        Dim Vboot As Integer = 0

        Dim vrmin As Single = 0


        'these parameters are needed to calculate fsw used in Vrmin
        Dim vid_table As Integer = 0
        Dim nphmax As Integer = 0
        Dim osrate As Integer = 0
        Dim Ldiv_tclk As Single = 0


        Vboot = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_VBOOT)
        vid_table = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_VID_TABLE)
        nphmax = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_NPH_MAX)
        osrate = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_OSRATE)
        Ldiv_tclk = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_L_DIV_TCLK) * 3.2

        ' Vboot 0 fixes vrmin at 1.2. Otherwise the VID table picks the step: for example, Vboot
        ' 100 gives 0.25 + 0.5 = 0.75 when the table is 1, and 0.5 + 1.0 = 1.5 for any other
        ' table.
        If Vboot = 0 Then
            vrmin = 1.2 'VRM11.1 VID table
        ElseIf vid_table = 1 Then
            vrmin = 0.25 + Vboot * 0.005 'AVP table
        Else
            vrmin = 0.5 + Vboot * 0.01 'VRM12.5 table
        End If

        Dim fsw As Single = TahoeFsw(nphmax, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_OSRATE))

        'To avoid Ldiv_tclk being zero and calculation resulting a divide by zero error
        If Ldiv_tclk = 0 Then
            Ldiv_tclk = 0.32
        End If

        'duty cycle used for LTi_min
        Dim duty_min As Single = (1 - vrmin / Vinuvthr)
        ' Multiplies the duty cycle at minimum vrmin, 1 − vrmin / Vinuvthr, by vrmin over L/Tclk
        ' taken in nanoseconds, and divides by the switching frequency times 1000.
        Dim ltimin As Single = duty_min / (fsw * 1000) * (vrmin / (Ldiv_tclk * 10 ^ -9))

        Equation_26_4 = ltimin

    End Function

    Private Function Equation_26_5() As Single ' Calculating the Max Current that the system is typically required (Imax_Req)
        'get the Vrmin
        Dim vrmin As Single = Equation_26_4()
        ' The variable named VBoot actually holds LP0_ICC_MAX.
        Dim VBoot As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_ICC_MAX)
        Dim nphmax As Integer = 0
        nphmax = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_NPH_MAX)

        ' Example: Equation_26_4 giving 10 and an ICC_MAX register of 100 yields 10 / 2 + 1.2 ×
        ' 100 / 5 = 5 + 24 = 29.
        Equation_26_5 = vrmin / 2 + 1.2 * VBoot / 5

    End Function

    Private Function Equation_26_6() As Integer '//Equation for Calculate DC for KSLOPE_DIDV based on Doubler_mode = 1

        Dim L_div_Tclk As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_L_DIV_TCLK) * 3.2

        Dim ISENS_Gamp As Single = nudLoopAIsenGain.Value

        If L_div_Tclk = 0 Then
            L_div_Tclk = 0.32
        End If

        ' CInt rounds to the nearest integer and the result is capped at 127. A register of 10
        ' gives L/Tclk 32, and with gain 10 that is 3276.8 / 320 = 10.24, which becomes 10. A zero
        ' register gives 0.32 and 3276.8 / 3.2 = 1024, which is capped to 127.
        Equation_26_6 = CInt(3276.8 / (L_div_Tclk * ISENS_Gamp))
        If Equation_26_6 > 127 Then
            Equation_26_6 = 127
        End If

    End Function

    Private Function Equation_26_7() As Single '//Equation for Calculating the Network resistor when Rc is present

        Dim Rb As Integer = nudLoopARb.Value

        Dim Rc As Integer = nudLoopARc.Value

        Dim Cb As Single = cboLoopACb.SelectedItem

        ' CLng widens the product so that Rb × Rc is computed as Long rather than Integer. The
        ' value is the parallel resistance of Rb and Rc times Cb.
        Equation_26_7 = (CLng(Rb) * Rc / (Rb + Rc)) * Cb

    End Function

    Private Function Equation_26_8() As Single '//Equation for Calculating the Network resistor when Rc is NOT present

        Dim Rb As Integer = nudLoopARb.Value

        Dim Cb As Single = cboLoopACb.SelectedItem

        ' Rb is an Integer and Cb a Single, so the product is computed in floating point.
        Equation_26_8 = Rb * Cb

    End Function

    Private Function Equation_26_9() As Single '//Equation for calculating Leff

        Dim DCR_AP As Integer = nudLoopAMismatch.Value
        ' Lmax is the network time constant parsed from the text box that Action_26_7 fills, so it
        ' is refreshed before this runs.
        Dim Lmax As Integer = txtLoopAtNetwork.Text

        'calculate LSB
        Dim LSB As Single = CalculateLSB(0)

        Dim DCREff As Single = CalculateDCREff(0, LSB)

        ' Example: mismatch 10, DCREff 0.5 and time constant 50 give 0.9 × 0.5 × 50 = 22.5.
        Equation_26_9 = (1 - (DCR_AP / 100)) * DCREff * Lmax
    End Function

    Private Function Equation_26_10() As Single '//Equation for calculating tLDCR

        Dim Leff As Single = Equation_26_9()

        'calculate LSB
        Dim LSB As Single = CalculateLSB(0)

        Dim DCREff As Single = CalculateDCREff(0, LSB)

        ' DCREff cancels out, so the result equals (1 − mismatch / 100) × time constant: 45 in the
        ' example above. A DCREff of zero gives a Single NaN rather than an exception.
        Equation_26_10 = Leff / DCREff
    End Function

    Private Function Equation_26_11(ByVal LSB As Single) As Single

        Dim ISENS As Single = nudLoopAIsenGain.Value

        Dim Rb As Single = nudLoopARb.Value

        Dim Rc As Single = nudLoopARc.Value

        '// Divider with Resistors
        Equation_26_11 = (LSB / ISENS) * ((Rb + Rc) / Rc)

    End Function

    Private Function Equation_26_12(ByVal LSB As Single) As Single

        Dim ISENS As Single = nudLoopAIsenGain.Value

        '//No Divider in Sensing
        Equation_26_12 = (LSB / ISENS)

    End Function

    Private Function Equation_26_13() As Integer '//Equation for calculating DC value for Register LP0_KSLOPE_DIDV

        Dim L_div_Tclk As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_L_DIV_TCLK) * 3.2

        Dim ISENS_Gamp As Single = nudLoopAIsenGain.Value

        If L_div_Tclk = 0 Then
            L_div_Tclk = 0.32
        End If

        ' This is the same as Equation_26_6 with an extra divide by 4. With L/Tclk 32 and gain 10
        ' the value is 2.56, which rounds to 3, and results are capped at 127.
        Equation_26_13 = Math.Round(3276.8 / (L_div_Tclk * ISENS_Gamp * 4))
        If Equation_26_13 > 127 Then
            Equation_26_13 = 127
        End If

    End Function

    Private Function Equation_26_14() As Single
        Dim temp As Single
        Dim VRef As Integer = 200

        temp = 1 + nudLoopAIsenGainTC.Value / 10000
        ' Uses the same temperature term as Equation_26_1 but leaves out the 1.05 derating: gain
        ' 10 with TC 0 gives 2000.
        Equation_26_14 = CSng(nudLoopAIsenGain.Value) * VRef / temp

    End Function


End Class
