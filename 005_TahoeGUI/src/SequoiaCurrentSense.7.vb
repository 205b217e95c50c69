' Computes current-sense design values for loop A and loop B of the selected Sequoia device and
' keeps the loop B panel's controls in step with them. The Action routines read register values
' through GetRegisterValue and numbers from the form's controls, pass them to the Equation
' functions, and format the results into text boxes. Routines that take a commandList also write
' derived values into the register model with UpdateRegisterValue and queue those registers for a
' later device write. SelectedGroupIndex and SelectedDeviceIndex pick the device for every read
' and write. Some results feed later ones through the form itself: txtLoopBtNetwork is written by
' Action_26_1_7 and then read back by Equation_26_1_9, so the network time constant must be
' computed before Leff and tLDCR.
Imports System.Math
Imports System.Text.RegularExpressions
Partial Public Class SequoiaCurrentSense
    Inherits System.Windows.Forms.Form

#Region "Sequoia Equations"
    ''' <summary>
    ''' Loop A version of Equation_26_1_13: it divides 3276.8 by four times the product of LSB and
    ''' gain, and caps the result at 127. A zero LP0_L_DIV_TCLK register is replaced by 0.32 so the
    ''' divisor never uses a zero LSB. For example, a register value of 10 gives an LSB of 32; with
    ''' a gain of 2 that is 3276.8 / 256 = 12.8, which rounds to 13 when stored in the Integer.
    ''' </summary>
    Private Function Equation_26_13() As Integer
        Dim calculatedLSB As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_L_DIV_TCLK) * 3.2
        Dim IsenGain As Single = nudLoopAIsenGain.Value
        Dim sum As Integer
        If calculatedLSB = 0 Then
            calculatedLSB = 0.32
        End If

        ' The quotient is rounded to the nearest Integer before the cap below is checked, so the
        ' cap only trims whole values above 127.
        sum = 3276.8 / (calculatedLSB * IsenGain * 4)
        If sum > 127 Then Return 127
        Return sum
    End Function

    ''' <summary>
    ''' Loop A version of Equation_26_1_14: the gain times 200, divided by the temperature factor 1
    ''' + TC / 10000. For a gain of 10 and a TC of 3900 this is 2000 / 1.39, about 1438.8.
    ''' </summary>
    Private Function Equation_26_14() As Single
        Dim rBrC As Integer = 200
        Dim LoopATC As Single = 1 + nudLoopAIsenGainTC.Value / 10000

        Return CSng(nudLoopAIsenGain.Value) * rBrC / LoopATC
    End Function

    ''' <summary>
    ''' Copies the loop B gain, converted by CalculateAPCRegisterValue, into the APC register of
    ''' each channel that LOOP_MODE assigns to loop B, then writes the two parts of the slope value
    ''' from Equation_26_1_6. The list is appended to, never cleared, so several actions can fill
    ''' one batch.
    ''' </summary>
    Private Sub Action_26_1_1(ByRef commandList As List(Of RegisterClass))
        Dim value As Integer
        value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LOOP_MODE)
        Dim Target As Integer
        Target = CalculateAPCRegisterValue(nudLoopBIsenGain.Value)
        If chkLoopBIsenGain.Checked = True Then
            ' LOOP_MODE values with no Case here (1, 6 and any other) update no APC register.
            Select Case value
                Case 0 'single types
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH7_APC, Target)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH8_APC, Target)
                Case 2 '2+3/2+4
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_APC, Target)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH6_APC, Target)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH7_APC, Target)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH8_APC, Target)
                Case 3 '2+2
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH4_APC, Target)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_APC, Target)
                Case 4 '1+1
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH8_APC, Target)
                Case 5 '21
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH6_APC, Target)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH7_APC, Target)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH8_APC, Target)
                Case 7 '111
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_APC, Target)
            End Select
            ' All five APC registers from CH4 to CH8 are queued whatever the mode, so the batch
            ' also resends channels this call left unchanged.
            commandList.Add(Sequoia.CH4_APC)
            commandList.Add(Sequoia.CH5_APC)
            commandList.Add(Sequoia.CH6_APC)
            commandList.Add(Sequoia.CH7_APC)
            commandList.Add(Sequoia.CH8_APC)
        End If

        ' Equation_26_1_6 caps its result at 255, so the remainder by 128 fills the low seven bits
        ' and the integer quotient is 0 or 1. For example, 200 is split into 72 and 1.
        Dim sum As Integer = Equation_26_1_6()
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_KSLOPE_DIDV, sum Mod 128)
        commandList.Add(Sequoia.LP1_KSLOPE_DIDV)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_KSLOPE_DIDV_SMALLL, sum \ 128) '7,8
        commandList.Add(Sequoia.LP1_KSLOPE_DIDV_SMALLL)
    End Sub

    ''' <summary>
    ''' Sets the loop B gain control from SequoiaCalculateAPC for loop index 1.
    ''' </summary>
    Private Sub Action_26_1_2()
        SetValue(nudLoopBIsenGain, SequoiaCalculateAPC(1))
    End Sub

    ''' <summary>
    ''' Chooses the Imax capability equation from the text of the selected power stage and relabels
    ''' the Rc check box and DCReff label to match. The Traveler/Voyager and Sapphire/Denali branch
    ''' leaves both labels as they were.
    ''' </summary>
    Private Sub Action_26_1_5()
        Dim Imax_capability As Single = 0
        If cboLoopBPowerStage.SelectedItem = "N/A (DCR)" Then
            Imax_capability = Equation_26_1_1()
            chkLoopBUseRc.Text = "Use Rc"
            lblLoopBDCReff.Text = "DCReff@25°C"
        ElseIf cboLoopBPowerStage.SelectedItem = "Big Rock" Then
            Imax_capability = Equation_26_1_2()
            chkLoopBUseRc.Text = "Use Rc"
            lblLoopBDCReff.Text = "DCReff@25°C"
        ElseIf cboLoopBPowerStage.SelectedItem = "Traveler/Voyager" Or _
            cboLoopBPowerStage.SelectedItem = "Sapphire/Denali" Then
            Imax_capability = Equation_26_1_3()
        Else
            Imax_capability = Equation_26_1_14()
            chkLoopBUseRc.Text = "Use Rc/Rb"
            lblLoopBDCReff.Text = "Reff@25°C"
        End If
        ' The "###" pattern rounds to a whole number and has no required digit, so a capability
        ' below 0.5 shows as an empty box.
        txtLoopBImaxCapability.Text = Format(Imax_capability, "###")
    End Sub

    Private Sub Action_26_1_6()
        Dim Imax_requirement As Single = Equation_26_1_5()
        txtLoopBImaxRequirement.Text = Format(Imax_requirement, "0")
    End Sub

    ''' <summary>
    ''' With Rc in use, the time constant comes from Rb in parallel with Rc; without it, from Rb
    ''' alone, and the Rc input is disabled.
    ''' </summary>
    Private Sub Action_26_1_7()
        Dim tNetwork As Single = 0
        If chkLoopBUseRc.Checked Then
            tNetwork = Equation_26_1_7()
            nudLoopBRc.Enabled = True
            lblLoopBRcUnit.Enabled = True
        Else
            tNetwork = Equation_26_1_8()
            nudLoopBRc.Enabled = False
            lblLoopBRcUnit.Enabled = False
        End If
        txtLoopBtNetwork.Text = Format(tNetwork, "0")
        ' Runs after the text box is written, because Equation_26_1_9 reads the network time
        ' constant back from txtLoopBtNetwork.
        Action_26_1_10()
    End Sub

    ''' <summary>
    ''' Sets the loop B Rc controls from the device's stored LoopBRc, where 0.0 marks that no Rc is
    ''' fitted. In that case the check box is cleared and locked and the Rc input is set to 1 and
    ''' disabled, so it holds a nonzero placeholder. The Rb inputs stay enabled unless the
    ''' sense-resistor stage is selected.
    ''' </summary>
    Private Sub Action_26_1_9()
        If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBRc = 0.0 Then
            chkLoopBUseRc.Checked = False
            SetValue(nudLoopBRc, 1)
            chkLoopBUseRc.Enabled = False
            nudLoopBRc.Enabled = False
            lblLoopBRcUnit.Enabled = False
            If cboLoopBPowerStage.SelectedItem.ToString = "N/A (Sense Resistor)" Then
                lblLoopBRb.Enabled = False
                nudLoopBRb.Enabled = False
                lblLoopBRbUnit.Enabled = False
            Else
                lblLoopBRb.Enabled = True
                nudLoopBRb.Enabled = True
                lblLoopBRbUnit.Enabled = True
            End If
        Else
            chkLoopBUseRc.Checked = True
            SetValue(nudLoopBRc, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBRc)
            chkLoopBUseRc.Enabled = True
            nudLoopBRc.Enabled = True
            lblLoopBRcUnit.Enabled = True
            lblLoopBRb.Enabled = True
            nudLoopBRb.Enabled = True
            lblLoopBRbUnit.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Equation_26_1_10 computes Leff again internally, so both boxes come from the same inputs
    ''' taken at the same moment.
    ''' </summary>
    Private Sub Action_26_1_10()
        Dim Leff As Single = Equation_26_1_9()
        txtLoopBLeff.Text = Format(Leff, "0")
        Dim tLDCR As Single = Equation_26_1_10()
        txtLoopBtLDCR.Text = Format(tLDCR, "0")
    End Sub

    ''' <summary>
    ''' Recomputes the effective DCR for loop B from the LSB of the selected power stage and shows
    ''' it with three decimals. Leff and tLDCR are refreshed afterwards because both scale with this
    ''' value.
    ''' </summary>
    Private Sub Action_26_1_11()
        Dim LSB As Single = CalculateLSB(1)
        Dim DCR_eff As Single = 0

        DCR_eff = CalculateDCREff(1, LSB)
        txtLoopBDCReff.Text = Format(DCR_eff, "0.000")

        Action_26_1_10()

    End Sub

    ''' <summary>
    ''' Writes fixed values into three loop B registers and queues them in the same order.
    ''' </summary>
    Private Sub Action_26_1_12(ByRef commandList As List(Of RegisterClass))
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_KSLOPE_CORR, 0)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PWMWIN_DLY, 1)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PWMWIN_TR_DLY, 3)
        commandList.Add(Sequoia.LP1_KSLOPE_CORR)
        commandList.Add(Sequoia.LP1_PWMWIN_DLY)
        commandList.Add(Sequoia.LP1_PWMWIN_TR_DLY)
    End Sub

    ''' <summary>
    ''' Selects the loop B power stage, circuit picture and visible input groups from the sense type
    ''' and the LP1_TRAVELER register. The power stage indexes assume the item lists built by
    ''' cboLoopBCurrentSenseType_SelectedIndexChanged: DCR sense lists "N/A (DCR)" and "N/A (Sense
    ''' Resistor)", and resistor sense lists Traveler/Voyager, Big Rock and Sapphire/Denali. For
    ''' example, DCR sense with a register value of 3 selects index 1, the sense-resistor item. Any
    ''' other combination clears the selection and picture, hides both groups and sets an error on
    ''' the power stage box.
    ''' </summary>
    Private Sub Action_26_1_15()
        Dim value As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_TRAVELER)
        Select Case cboLoopBCurrentSenseType.SelectedIndex
            Case 0
                If value = 0 Then
                    cboLoopBPowerStage.SelectedIndex = 0
                    picLoopBCurrentSenseCircuit.Image = My.Resources.DCRSenseNormal
                    ShowDCRGroupLoopB()
                    ShowResistorGroupLoopB()

                    ' The Show helpers already make the Rb label and input visible; these lines
                    ' set them again explicitly.
                    lblLoopBRb.Visible = True
                    nudLoopBRb.Visible = True

                ElseIf value = 3 Then  'shunt
                    cboLoopBPowerStage.SelectedIndex = 1
                    picLoopBCurrentSenseCircuit.Image = My.Resources.DCRSenseShunt
                    HideDCRGRoupLoopB()
                    ShowResistorGroupLoopB()

                    lblLoopBRb.Visible = True
                    nudLoopBRb.Visible = True
                Else
                    cboLoopBPowerStage.SelectedIndex = -1
                    picLoopBCurrentSenseCircuit.Image = Nothing
                    SetError(cboLoopBPowerStage, "Please select a valid value.")
                    HideDCRGRoupLoopB()
                    HideResistorGroupLoopB()
                End If

            Case 1
                If value = 1 Then   'traveler
                    cboLoopBPowerStage.SelectedIndex = 0
                    picLoopBCurrentSenseCircuit.Image = My.Resources.Traveler
                    HideDCRGRoupLoopB()
                    HideResistorGroupLoopB()
                    ' Hides Rb even though the Traveler stage uses no other group.
                    lblLoopBRb.Visible = False
                    nudLoopBRb.Visible = False
                ElseIf value = 2 Then   'non-traveler
                    cboLoopBPowerStage.SelectedIndex = 1
                    picLoopBCurrentSenseCircuit.Image = My.Resources.BigRock
                    ShowDCRGroupLoopB()
                    ShowResistorGroupLoopB()
                    lblLoopBRb.Visible = True
                    nudLoopBRb.Visible = True
                ElseIf value = 4 Then 'Denali
                    cboLoopBPowerStage.SelectedIndex = 2
                    picLoopBCurrentSenseCircuit.Image = My.Resources.Denali
                    HideDCRGRoupLoopB()
                    HideResistorGroupLoopB()
                    ' Shows the Rb label and input after the Hide helper removed them, while the
                    ' Rb unit label stays hidden.
                    lblLoopBRb.Visible = True
                    nudLoopBRb.Visible = True
                Else
                    cboLoopBPowerStage.SelectedIndex = -1
                    picLoopBCurrentSenseCircuit.Image = Nothing
                    HideDCRGRoupLoopB()
                    HideResistorGroupLoopB()
                    SetError(cboLoopBPowerStage, "Please select a valid value.")
                End If
            Case Else
                cboLoopBPowerStage.SelectedIndex = -1
                picLoopBCurrentSenseCircuit.Image = Nothing
                HideDCRGRoupLoopB()
                HideResistorGroupLoopB()
                SetError(cboLoopBPowerStage, "Please select a valid value.")
        End Select

    End Sub

    ''' <summary>
    ''' Applies the same register-to-stage mapping as Action_26_1_15, but leaves the Rb controls as
    ''' the Show and Hide helpers set them. The one exception is the Denali case, which shows the Rb
    ''' label, input and unit label again.
    ''' </summary>
    Private Sub Action26_1_15_regUpdate()
        Dim value As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_TRAVELER)
        Select Case cboLoopBCurrentSenseType.SelectedIndex
            Case 0
                If value = 0 Then  'DCR sense
                    cboLoopBPowerStage.SelectedIndex = 0
                    picLoopBCurrentSenseCircuit.Image = My.Resources.DCRSenseNormal
                    ShowDCRGroupLoopB()
                    ShowResistorGroupLoopB()

                ElseIf value = 3 Then  'shunt
                    cboLoopBPowerStage.SelectedIndex = 1
                    picLoopBCurrentSenseCircuit.Image = My.Resources.DCRSenseShunt
                    HideDCRGRoupLoopB()
                    ShowResistorGroupLoopB()

                Else
                    cboLoopBPowerStage.SelectedIndex = -1
                    picLoopBCurrentSenseCircuit.Image = Nothing
                    SetError(cboLoopBPowerStage, "Please select a valid value.")
                    HideDCRGRoupLoopB()
                    HideResistorGroupLoopB()
                End If

            Case 1
                If value = 1 Then   'traveler
                    cboLoopBPowerStage.SelectedIndex = 0
                    picLoopBCurrentSenseCircuit.Image = My.Resources.Traveler
                    HideDCRGRoupLoopB()
                    HideResistorGroupLoopB()

                ElseIf value = 2 Then   'non-traveler
                    cboLoopBPowerStage.SelectedIndex = 1
                    picLoopBCurrentSenseCircuit.Image = My.Resources.BigRock
                    ShowDCRGroupLoopB()
                    ShowResistorGroupLoopB()

                ElseIf value = 4 Then 'Denali
                    cboLoopBPowerStage.SelectedIndex = 2
                    picLoopBCurrentSenseCircuit.Image = My.Resources.Denali
                    HideDCRGRoupLoopB()
                    HideResistorGroupLoopB()

                    lblLoopBRb.Visible = True
                    nudLoopBRb.Visible = True
                    lblLoopBRbUnit.Visible = True
                Else
                    cboLoopBPowerStage.SelectedIndex = -1
                    picLoopBCurrentSenseCircuit.Image = Nothing
                    HideDCRGRoupLoopB()
                    HideResistorGroupLoopB()
                    SetError(cboLoopBPowerStage, "Please select a valid value.")

                End If
            Case Else
                cboLoopBPowerStage.SelectedIndex = -1
                picLoopBCurrentSenseCircuit.Image = Nothing
                HideDCRGRoupLoopB()
                HideResistorGroupLoopB()
                SetError(cboLoopBPowerStage, "Please select a valid value.")
        End Select
    End Sub

    ''' <summary>
    ''' Imax capability for a DCR stage: the gain times 200, divided by the temperature factor times
    ''' 1.05. With a gain of 10 and a TC of 0 this gives 2000 / 1.05, about 1904.8.
    ''' </summary>
    Private Function Equation_26_1_1() As Single
        Dim Fswitch As Integer = 200
        Dim LoopATC As Single = 1 + nudLoopBIsenGainTC.Value / 10000
        Dim temp As Single = CSng(nudLoopBIsenGain.Value) * Fswitch / (LoopATC * 1.05)
        Return temp
    End Function
    ''' <summary>
    ''' Same form as Equation_26_1_1 with 371 in place of 200 and an extra factor of 1.32.
    ''' </summary>
    Private Function Equation_26_1_2() As Single
        Dim Fswitch As Integer = 371
        Dim Loop_ATC As Single = 1 + nudLoopBIsenGainTC.Value / 10000
        Dim temp As Single = CSng(nudLoopBIsenGain.Value) * Fswitch * 1.32 / (Loop_ATC * 1.05)
        Return temp
    End Function
    ''' <summary>
    ''' Uses the constant 371 with no temperature factor, so the gain TC setting does not change
    ''' this result.
    ''' </summary>
    Private Function Equation_26_1_3() As Single
        Dim Fswitch As Integer = 371
        Dim temp As Single = CSng(nudLoopBIsenGain.Value) * Fswitch / 1.05
        Return temp
    End Function

    ''' <summary>
    ''' Estimates a current value from input voltage, maximum output voltage, switching frequency
    ''' and inductance, all taken from loop B registers. Vin is the LPD_VIN_IUVP_THR register times
    ''' 0.25.
    ''' </summary>
    Private Function Equation_26_1_4() As Single
        Dim vin As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LPD_VIN_IUVP_THR) * 0.25
        Dim voutmax_It As Integer = 0
        Dim voutmax As Single = 0
        Dim vid_mode As Integer = 0
        Dim nph_sync As Integer = 0
        Dim osrate As Integer = 0

        voutmax_It = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VBOOT)
        vid_mode = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VID_TABLE)
        nph_sync = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX)
        osrate = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_OSRATE)

        Dim calculatedLSB As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_L_DIV_TCLK) * 3.2

        ' A zero VBOOT register falls back to 1.2. Otherwise the VID table selects the scale: with
        ' mode 1, a register of 100 gives 100 × 0.005 + 0.25 = 0.75, and with any other mode it
        ' gives 100 × 0.01 + 0.5 = 1.5.
        If voutmax_It = 0 Then
            voutmax = 1.2
        Else
            If vid_mode = 1 Then
                voutmax = (voutmax_It * 0.005) + 0.25
            Else
                voutmax = (voutmax_It * 0.01) + 0.5
            End If
        End If

        Dim fsw As Single = SequoiaFsw(nph_sync, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_OSRATE))
        Dim L_nom As Single = calculatedLSB
        If L_nom = 0 Then L_nom = 0.32

        ' Worked example: Vin 12, Vout 0.75, fsw 500 and L 0.32 give (1 − 0.0625) / 500000 × 0.75
        ' / 0.32e-9, about 4394.5.
        Dim ccm As Single = (1 - (voutmax / vin)) / (fsw * 1000) * (voutmax / (L_nom * 10 ^ -9))
        Return ccm
    End Function
    ''' <summary>
    ''' Requirement is half the value from Equation_26_1_4 plus 1.2 × ICC_MAX / 5. For 40 and 100
    ''' this gives 20 + 24 = 44.
    ''' </summary>
    Private Function Equation_26_1_5() As Single
        Dim iLcc As Single = Equation_26_1_4()
        Dim iccMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ICC_MAX)
        Dim nph As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX)

        Dim IRequirement As Single = iLcc / 2 + 1.2 * iccMax / 5
        Return IRequirement
    End Function
    ''' <summary>
    ''' Loop B slope value: 3276.8 divided by LSB times gain, capped at 255 so that Action_26_1_1
    ''' can split it into seven bits plus one. A zero LP1_L_DIV_TCLK register is replaced by 0.32.
    ''' For example, a register value of 10 gives an LSB of 32; with a gain of 2 that is 51.2,
    ''' stored as 51.
    ''' </summary>
    Private Function Equation_26_1_6() As Integer
        Dim current_calculatedLSB As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_L_DIV_TCLK) * 3.2
        Dim IsenGain As Single = nudLoopBIsenGain.Value
        Dim sum As Integer = 0
        If current_calculatedLSB = 0 Then
            current_calculatedLSB = 0.32
        End If

        sum = 3276.8 / (current_calculatedLSB * IsenGain)
        If sum > 255 Then Return 255
        Return sum
    End Function

    ''' <summary>
    ''' Rb in parallel with Rc, times Cb. The product is formed as a Long so that large resistor
    ''' values do not overflow Integer arithmetic. For example, 1000 and 1000 with a Cb of 0.1 give
    ''' 500 × 0.1 = 50.
    ''' </summary>
    Private Function Equation_26_1_7() As Single
        ' Convert.ToInt32 rounds the control's decimal value, so fractional resistor values are
        ' used as whole numbers.
        Dim Rb As Integer = Convert.ToInt32(nudLoopBRb.Value)
        Dim Rc As Integer = Convert.ToInt32(nudLoopBRc.Value)
        Dim Cb As Single = cboLoopBCb.SelectedItem
        Return ((CLng(Rb) * Rc) / (Rb + Rc) * Cb)
    End Function

    Private Function Equation_26_1_8() As Single
        Dim Rb As Integer = Convert.ToInt32(nudLoopBRb.Value)
        Dim Cb As Single = cboLoopBCb.SelectedItem
        Return Rb * Cb
    End Function
    ''' <summary>
    ''' Effective inductance: (1 − mismatch% / 100) × effective DCR × network time constant. For a
    ''' mismatch of 10, a DCR of 0.075 and a tNetwork of 50 this gives 0.9 × 0.075 × 50 = 3.375.
    ''' </summary>
    Private Function Equation_26_1_9() As Single
        Dim Mismatch As Integer = Convert.ToInt32(nudLoopBMismatch.Value)
        Dim tNetWork As Integer = 0

        ' An empty box leaves tNetwork at 0, and text that cannot be converted is swallowed by the
        ' Catch, so Leff becomes 0 instead of raising an error.
        Try
            If txtLoopBtNetwork.Text <> "" Then
                tNetWork = txtLoopBtNetwork.Text
            End If
        Catch ex As Exception

        End Try

        Dim LSB As Single = CalculateLSB(1)
        Dim DCR_eff As Single = CalculateDCREff(1, LSB)
        Dim temp As Single = (1 - Mismatch / 100) * DCR_eff * tNetWork

        Return temp
    End Function
    ''' <summary>
    ''' Because Leff already contains the effective DCR as a factor, dividing by it leaves (1 −
    ''' mismatch / 100) × tNetwork whenever the DCR is nonzero. In the example above this is 0.9 ×
    ''' 50 = 45.
    ''' </summary>
    Private Function Equation_26_1_10() As Single
        Dim Leff As Single = Equation_26_1_9()
        Dim CALC_LSB As Single = CalculateLSB(1)
        Dim DCR_eff As Single = CalculateDCREff(1, CALC_LSB)
        Dim tLDCR As Single = Leff / DCR_eff
        Return tLDCR
    End Function
    ''' <summary>
    ''' Effective DCR when Rc is used: LSB divided by gain, scaled by the divider ratio (Rb + Rc) /
    ''' Rc. With an LSB of 0.15, a gain of 2 and equal Rb and Rc this gives 0.075 × 2 = 0.15.
    ''' </summary>
    Private Function Equation_26_1_11(ByVal LSB As Single) As Single
        Dim G_serati As Single = nudLoopBIsenGain.Value
        Dim Rb As Single = nudLoopBRb.Value
        Dim Rc As Single = nudLoopBRc.Value
        Dim temp As Single = LSB / G_serati * ((Rb + Rc) / Rc)
        Return temp
    End Function

    Private Function Equation_26_1_12(ByVal LSB As Single) As Single
        Dim G_serati As Single = nudLoopBIsenGain.Value
        Dim temp As Single = LSB / G_serati
        Return temp
    End Function
    ''' <summary>
    ''' Loop B copy of Equation_26_13, with the same 0.32 fallback, factor of 4 and cap of 127.
    ''' </summary>
    Private Function Equation_26_1_13() As Integer
        Dim calculatedLSB As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_L_DIV_TCLK) * 3.2
        Dim IsenGain As Single = nudLoopBIsenGain.Value
        Dim sum As Integer
        If calculatedLSB = 0 Then
            calculatedLSB = 0.32
        End If

        sum = 3276.8 / (calculatedLSB * IsenGain * 4)
        If sum > 127 Then Return 127
        Return sum
    End Function

    ''' <summary>
    ''' Loop B copy of Equation_26_14, using the loop B gain and gain TC controls.
    ''' </summary>
    Private Function Equation_26_1_14() As Single
        Dim rBrC As Integer = 200
        Dim LoopATC As Single = 1 + nudLoopBIsenGainTC.Value / 10000

        Return CSng(nudLoopBIsenGain.Value) * rBrC / LoopATC
    End Function

    ''' <summary>
    ''' Routes to the loop A or loop B DCR equation and chooses the Rc or no-Rc form from that
    ''' loop's check box. A loop number other than 0 or 1 returns 0.
    ''' </summary>
    Private Function CalculateDCREff(ByVal loopNumber As Integer, ByVal LSB As Single) As Single
        Dim DCR_eff As Single = 0

        If loopNumber = 0 Then
            If chkLoopAUseRc.Checked = True Then
                DCR_eff = Equation_26_11(LSB)
            Else
                DCR_eff = Equation_26_12(LSB)
            End If

        ElseIf loopNumber = 1 Then
            If chkLoopBUseRc.Checked = True Then
                DCR_eff = Equation_26_1_11(LSB)
            Else
                DCR_eff = Equation_26_1_12(LSB)
            End If
        End If
        Return DCR_eff
    End Function

    ''' <summary>
    ''' Loop 0 reads the loop A power stage and every other number reads loop B. Only stage index 0
    ''' gets 0.15; any other index, including −1 when nothing is selected, gets 0.11666667.
    ''' </summary>
    Private Function CalculateLSB(ByVal loopNo As Integer) As Single
        Dim lsb As Single = 0.0
        If loopNo = 0 Then
            If cboLoopAPowerStage.SelectedIndex = 0 Then
                lsb = 0.15
            Else
                lsb = 0.11666667
            End If
        Else
            If cboLoopBPowerStage.SelectedIndex = 0 Then
                lsb = 0.15
            Else
                lsb = 0.11666667
            End If
        End If
        Return lsb
    End Function

#End Region


#Region "Event Defined - btnCurrentSenseDesignTool"
    ''' <summary>
    ''' Each click creates and shows a new modeless design tool window and stores it in
    ''' frmCurrentSenseDesignTool, replacing the form's reference to any earlier window.
    ''' </summary>
    Private Sub btnCurrentSenseDesignTool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCurrentSenseDesignTool.Click
        frmCurrentSenseDesignTool = New SequoiaCurrentSenseDesignTool
        frmCurrentSenseDesignTool.Show()
    End Sub
#End Region

#Region "Helper Functions for showing the resistor, DCR and Shunt group"
    ''' <summary>
    ''' The loop A resistor group covers the Rc and DCReff controls only; unlike the loop B helpers,
    ''' it has no Rb controls.
    ''' </summary>
    Private Sub ShowResistorGroup()
        chkLoopAUseRc.Visible = True
        nudLoopARc.Visible = True
        lblLoopARcUnit.Visible = True
        lblLoopADCReff.Visible = True
        txtLoopADCReff.Visible = True
        lblLoopADCReffUnit.Visible = True
    End Sub
    Private Sub HideResistorGroup()
        chkLoopAUseRc.Visible = False
        nudLoopARc.Visible = False
        lblLoopARcUnit.Visible = False
        lblLoopADCReff.Visible = False
        txtLoopADCReff.Visible = False
        lblLoopADCReffUnit.Visible = False
    End Sub

    Private Sub ShowDCRGroup()
        lblLoopACb.Visible = True
        cboLoopACb.Visible = True
        lblLoopACbUnit.Visible = True
        lblLoopAtMismatch.Visible = True
        nudLoopAMismatch.Visible = True
        lblLoopAtMismatchUnit.Visible = True
        lblLoopALeff.Visible = True
        txtLoopALeff.Visible = True
        lblLoopALeffUnit.Visible = True
        lblLoopAtLDCR.Visible = True
        txtLoopAtLDCR.Visible = True
        lblLoopAtLDCRUnit.Visible = True
        lblLoopAtNetwork.Visible = True
        txtLoopAtNetwork.Visible = True
        lblLoopAtNetworkUnit.Visible = True
    End Sub
    Private Sub HideDCRGRoup()
        lblLoopACb.Visible = False
        cboLoopACb.Visible = False
        lblLoopACbUnit.Visible = False
        lblLoopAtMismatch.Visible = False
        nudLoopAMismatch.Visible = False
        lblLoopAtMismatchUnit.Visible = False
        lblLoopALeff.Visible = False
        txtLoopALeff.Visible = False
        lblLoopALeffUnit.Visible = False
        lblLoopAtLDCR.Visible = False
        txtLoopAtLDCR.Visible = False
        lblLoopAtLDCRUnit.Visible = False
        lblLoopAtNetwork.Visible = False
        txtLoopAtNetwork.Visible = False
        lblLoopAtNetworkUnit.Visible = False
    End Sub
    ''' <summary>
    ''' Also covers the loop B Rb label, input and unit label, so hiding this group hides Rb as
    ''' well.
    ''' </summary>
    Private Sub ShowResistorGroupLoopB()
        lblLoopBRb.Visible = True
        nudLoopBRb.Visible = True
        lblLoopBRbUnit.Visible = True

        chkLoopBUseRc.Visible = True
        nudLoopBRc.Visible = True
        lblLoopBRcUnit.Visible = True
        lblLoopBDCReff.Visible = True
        txtLoopBDCReff.Visible = True
        lblLoopBDCReffUnit.Visible = True
    End Sub
    Private Sub HideResistorGroupLoopB()
        lblLoopBRb.Visible = False
        nudLoopBRb.Visible = False
        lblLoopBRbUnit.Visible = False

        chkLoopBUseRc.Visible = False
        nudLoopBRc.Visible = False
        lblLoopBRcUnit.Visible = False
        lblLoopBDCReff.Visible = False
        txtLoopBDCReff.Visible = False
        lblLoopBDCReffUnit.Visible = False
    End Sub
    ''' <summary>
    ''' The DCR group holds the Cb, mismatch, Leff, tLDCR and tNetwork controls, the inputs and
    ''' outputs used by Equation_26_1_7 to Equation_26_1_10.
    ''' </summary>
    Private Sub ShowDCRGroupLoopB()
        lblLoopBCb.Visible = True
        cboLoopBCb.Visible = True
        lblLoopBCbUnit.Visible = True
        lblLoopBtMismatch.Visible = True
        nudLoopBMismatch.Visible = True
        lblLoopBtMismatchUnit.Visible = True
        lblLoopBLeff.Visible = True
        txtLoopBLeff.Visible = True
        lblLoopBLeffUnit.Visible = True
        lblLoopBtLDCR.Visible = True
        txtLoopBtLDCR.Visible = True
        lblLoopBtLDCRUnit.Visible = True
        lblLoopBtNetwork.Visible = True
        txtLoopBtNetwork.Visible = True
        lblLoopBtNetworkUnit.Visible = True
    End Sub
    Private Sub HideDCRGRoupLoopB()
        lblLoopBCb.Visible = False
        cboLoopBCb.Visible = False
        lblLoopBCbUnit.Visible = False
        lblLoopBtMismatch.Visible = False
        nudLoopBMismatch.Visible = False
        lblLoopBtMismatchUnit.Visible = False
        lblLoopBLeff.Visible = False
        txtLoopBLeff.Visible = False
        lblLoopBLeffUnit.Visible = False
        lblLoopBtLDCR.Visible = False
        txtLoopBtLDCR.Visible = False
        lblLoopBtLDCRUnit.Visible = False
        lblLoopBtNetwork.Visible = False
        txtLoopBtNetwork.Visible = False
        lblLoopBtNetworkUnit.Visible = False
    End Sub
#End Region

#Region "Event Defined - cboLoopBCurrentSenseType"
    ''' <summary>
    ''' Runs only once FormLoaded is set, so loading values into the form does not rebuild the
    ''' lists. Both known sense types clear the error and refill the power stage items before
    ''' Action_26_1_15 picks an item by index from the register, which makes the fill order
    ''' necessary. Action_26_1_11 then recomputes the effective DCR for the newly selected stage,
    ''' and the asterisk on the write button marks values not yet written.
    ''' </summary>
    Private Sub cboLoopBCurrentSenseType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBCurrentSenseType.SelectedIndexChanged
        Dim cbo As ComboBox = DirectCast(sender, ComboBox)

        Dim value As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_TRAVELER)
        If FormLoaded Then
            Select Case cboLoopBCurrentSenseType.SelectedIndex
                Case 0                      'DCR current sense
                    SetError(cboLoopBPowerStage, "")
                    cboLoopBCurrentSenseType.SelectedIndex = 0
                    ' Clearing the items also drops the current selection, so the text is reset to
                    ' avoid showing an old stage name.
                    cboLoopBPowerStage.Items.Clear()
                    cboLoopBPowerStage.Text = ""
                    cboLoopBPowerStage.Items.Add("N/A (DCR)")
                    cboLoopBPowerStage.Items.Add("N/A (Sense Resistor)")

                Case 1                      'Resistor current sense
                    SetError(cboLoopBPowerStage, "")
                    cboLoopBCurrentSenseType.SelectedIndex = 1
                    cboLoopBPowerStage.Items.Clear()
                    cboLoopBPowerStage.Text = ""

                    cboLoopBPowerStage.Items.Add("Traveler/Voyager")
                    cboLoopBPowerStage.Items.Add("Big Rock")
                    cboLoopBPowerStage.Items.Add("Sapphire/Denali")
            End Select
            Action_26_1_15()
            Action_26_1_11()
            btnWrite.Text = "Write to device*"
        End If
    End Sub
#End Region

#Region "Event Defined - chkLoopAIsenGain"
    ''' <summary>
    ''' Updates the loop A gain lock state first, then runs Action_26_17.
    ''' </summary>
    Private Sub chkLoopAIsenGain_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoopAIsenGain.CheckedChanged
        Action_26_16()
        Action_26_17()
    End Sub

    ''' <summary>
    ''' When the check box is set, the loop A gain becomes directly editable while the condition and
    ''' gain-adjust inputs become read-only. Their increment is set to 0 so that the arrow keys and
    ''' spin buttons also leave them unchanged. Clearing the check box reverses this and restores
    ''' their step sizes of 0.00097656 and 0.015625.
    ''' </summary>
    Private Sub Action_26_16()
        If chkLoopAIsenGain.Checked Then
            nudLoopAIsenGain.Enabled = True
            nudLoopACondition.ReadOnly = True
            nudLoopACondition.Increment = 0

            nudLoopAGainAdjust.ReadOnly = True
            nudLoopAGainAdjust.Increment = 0
        Else
            nudLoopAIsenGain.Enabled = False
            nudLoopACondition.ReadOnly = False
            nudLoopACondition.Increment = 0.00097656
            nudLoopAGainAdjust.ReadOnly = False
            nudLoopAGainAdjust.Increment = 0.015625
        End If
    End Sub
#End Region

End Class
