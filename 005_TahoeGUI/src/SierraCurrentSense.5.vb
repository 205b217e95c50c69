' Computes current-sense settings for two control loops (A and B) on this form, turns the entered
' values into register writes through UsbCommandModule, and shows derived figures in the form's
' text boxes. The Action methods read controls and register values for the device chosen by
' SelectedGroupIndex and SelectedDeviceIndex, call the Equation functions, and either fill text
' boxes or write registers and queue them in the caller's command list. Some text boxes also hold
' inputs for later steps: Action_26_7 writes txtLoopAtNetwork, which Equation_26_9 reads back. For
' that reason Action_26_7 and Action_26_11 end by calling Action_26_10. Loop A works with index 0
' and the LP0 registers. Loop B works with index 1 and the LP1 registers.
Imports System.Math
Imports PowerCodeTahoe.RegisterModule

Partial Public Class SierraCurrentSense
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Choose APC, 26 x [6:0].
    ''' </summary>
    ''' <param name="commandList"></param>
    ''' <remarks></remarks>
    Private Sub Action_26_1(ByRef commandList As List(Of RegisterClass))
        ' The loop mode is read first because it decides which of the eight channel APC registers
        ' belong to loop A. Each of those channels gets the same value, converted from the loop A
        ' gain by CalculateAPCRegisterValue.
        Dim n As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LOOP_MODE)
        Dim ValueToWrite As Integer

        ValueToWrite = UtilityModule.CalculateAPCRegisterValue(nudLoopAIsenGain.Value)

        ' Loop A channels by mode: 0 uses CH1–CH6, 1 uses all eight, 2 and 7 use CH1–CH4, 3 uses
        ' CH1–CH3, 4 uses CH1–CH7, and any other mode uses CH1–CH5. Action_26_1_1 writes the
        ' channels above these for loop B, so mode 2 splits CH1–CH4 to A and CH5–CH8 to B, while
        ' in mode 1 loop B writes none.
        Select Case n
            Case 0
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH1_APC, ValueToWrite)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH2_APC, ValueToWrite)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH3_APC, ValueToWrite)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH4_APC, ValueToWrite)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH5_APC, ValueToWrite)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH6_APC, ValueToWrite)
            Case 1
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH1_APC, ValueToWrite)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH2_APC, ValueToWrite)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH3_APC, ValueToWrite)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH4_APC, ValueToWrite)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH5_APC, ValueToWrite)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH6_APC, ValueToWrite)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH7_APC, ValueToWrite)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH8_APC, ValueToWrite)
            Case 2, 7
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH1_APC, ValueToWrite)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH2_APC, ValueToWrite)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH3_APC, ValueToWrite)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH4_APC, ValueToWrite)
            Case 3
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH1_APC, ValueToWrite)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH2_APC, ValueToWrite)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH3_APC, ValueToWrite)
            Case 4
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH1_APC, ValueToWrite)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH2_APC, ValueToWrite)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH3_APC, ValueToWrite)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH4_APC, ValueToWrite)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH5_APC, ValueToWrite)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH6_APC, ValueToWrite)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH7_APC, ValueToWrite)
            Case Else
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH1_APC, ValueToWrite)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH2_APC, ValueToWrite)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH3_APC, ValueToWrite)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH4_APC, ValueToWrite)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH5_APC, ValueToWrite)
        End Select

        ' All eight APC registers are queued whatever the mode. Channels not written above are
        ' sent with the value the register store already holds, for example the value loop B set.
        commandList.Add(SierraRegisterModule.Sierra.CH1_APC)
        commandList.Add(SierraRegisterModule.Sierra.CH2_APC)
        commandList.Add(SierraRegisterModule.Sierra.CH3_APC)
        commandList.Add(SierraRegisterModule.Sierra.CH4_APC)
        commandList.Add(SierraRegisterModule.Sierra.CH5_APC)
        commandList.Add(SierraRegisterModule.Sierra.CH6_APC)
        commandList.Add(SierraRegisterModule.Sierra.CH7_APC)
        commandList.Add(SierraRegisterModule.Sierra.CH8_APC)

        '27.3.2	Choose KSLOPE and KSLOPE_DIDV from Eq 27.1.3
        Dim KSLOPE_DIDV_value As Integer = Equation_26_6() 'we use equation 26_6 instead of 27_3 since they are the same
        ' Equation_26_6 already caps the value at 127, so it is written unchanged. It is queued
        ' after the APC registers.
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_KSLOPE_DIDV, KSLOPE_DIDV_value)
        commandList.Add(SierraRegisterModule.Sierra.LP0_KSLOPE_DIDV)
    End Sub

    Private Sub Action_26_2()
        ' Index 0 selects loop A. The result goes back into the gain control through SetValue, and
        ' Action_26_1 later reads that control to build the APC value.
        SetValue(nudLoopAIsenGain, SierraCalculateAPC(0))
    End Sub

    Private Sub Action_26_5()

        Dim res As Single = 0

        ' The power stage is matched by its displayed text, not its index. Changing an item's text
        ' sends that item to the final Equation_26_14 branch.
        If cboLoopAPowerStage.SelectedItem = "N/A (DCR)" Then
            res = Equation_26_1()
            chkLoopAUseRc.Text = "Use Rc"
            lblLoopADCReff.Text = "DCReff@25°C"
        ElseIf cboLoopAPowerStage.SelectedItem = "Big Rock" Then
            res = Equation_26_2()
            chkLoopAUseRc.Text = "Use Rc"
            lblLoopADCReff.Text = "DCReff@25°C"
        ElseIf cboLoopAPowerStage.SelectedItem = "Traveler/Voyager" Or cboLoopAPowerStage.SelectedItem = "Sapphire/Denali" Then
            ' These two stages leave the Rc checkbox text and the DCReff label as the previous
            ' selection left them.
            res = Equation_26_3()
        Else
            ' Any other item, including no selection, uses the formula without the 1.05 divisor
            ' and relabels the inputs for an Rc/Rb network.
            res = Equation_26_14()
            chkLoopAUseRc.Text = "Use Rc/Rb"
            lblLoopADCReff.Text = "Reff@25°C"
        End If

        ' The "###" pattern rounds to a whole number and prints nothing for a zero result, so the
        ' box is left empty rather than showing 0.
        txtLoopAImaxCapability.Text = Format(res, "###")

    End Sub

    'A26.6
    Private Sub Action_26_6()

        Dim res As Single
        ' Equation_26_5 combines the load-line figure from Equation_26_4 with the ICC_MAX
        ' register. The "0" pattern shows it as a whole number.
        res = Equation_26_5()

        txtLoopAImaxRequirement.Text = Format(res, "0")

    End Sub

    Private Sub Action_26_7()

        Dim res As Single = 0

        ' The checkbox picks the time-constant formula and also enables the Rc input, so Rc can
        ' only be edited when it is part of the result.
        If chkLoopAUseRc.Checked Then
            res = Equation_26_7()
            nudLoopARc.Enabled = True
            lblLoopARcUnit.Enabled = True
        Else
            res = Equation_26_8()
            nudLoopARc.Enabled = False
            lblLoopARcUnit.Enabled = False
        End If

        ' The value is rounded to a whole number here because Equation_26_9 reads this text back
        ' as an Integer tNetwork.
        txtLoopAtNetwork.Text = Format(res, "0")

        ' This runs after the text box is updated because Leff and tLDCR read tNetwork from it.
        ' Calling it earlier would use the previous value.
        Action_26_10()
    End Sub

    Private Sub Action_26_9()
    End Sub

    Private Sub Action_26_10()

        Dim myRes As Single

        ' Equation_26_10 calls Equation_26_9 again with the same inputs, so the Leff shown here
        ' matches the one used for tLDCR.
        myRes = Equation_26_9()
        txtLoopALeff.Text = Format(myRes, "0")


        Dim res As Single
        res = Equation_26_10()
        txtLoopAtLDCR.Text = Format(res, "0")

    End Sub

    Private Sub Action_26_11()
        ' Index 0 selects loop A. The LSB is computed first because CalculateDCREff takes it as
        ' input.
        Dim LSB As Single = CalculateLSB(0)
        Dim DCREff As Single = 0
        DCREff = CalculateDCREff(0, LSB)

        ' Three decimals are kept because DCReff is usually a small value.
        txtLoopADCReff.Text = Format(DCREff, "0.000")


        ' Leff scales with DCREff, so the Leff and tLDCR boxes are refreshed after the new DCReff
        ' is shown.
        Action_26_10()

    End Sub

    ''' <summary>
    ''' 26 x 2E (SLOPE CORR), 0x29 x [2:0](PWMWIN_DLY), 0x29 x [5:3](PWMWIN_TR_DLY), 0x2A x [2:0](OFF), 0x2A x [5:3](TR), 0x2A x [8:6](ON), 0x2A x [11:9](HIZ), 0x2B x [2:0](OFF)
    ''' </summary>
    ''' <param name="commandList"></param>
    ''' <remarks></remarks>
    Private Sub Action_26_12(ByRef commandList As List(Of RegisterClass))
        'first set additional register values for current sense
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_KSLOPE_CORR, 0) '26 x 2E (SLOPE CORR)
        ' The slope correction above and the two PWM window delays have fixed values for every
        ' power stage. Only the tracking fields below depend on the stage.
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_PWMWIN_DLY, 1) '0x29 x [2:0](PWMWIN_DLY)
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_PWMWIN_TR_DLY, 3)

        ' KTRACK_OFF is first set to 4, and every branch below writes it again. In the last branch
        ' its final value is 6.
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_KTRACK_OFF, 4)  'PG-12237 DE wirte values in default.
        ' The branches go by combo position, not text. Index 0 sets TR, ON and HIZ to 1 and OFF to
        ' 4. Index 1 sets all four to 4. Every other index, including -1 for no selection, uses 6,
        ' 6, 0 and 6.
        If cboLoopAPowerStage.SelectedIndex = 0 Then
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_KTRACK_TR, 1)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_KTRACK_ON, 1)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_KTRACK_HIZ, 1)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_KTRACK_OFF, 4)

        ElseIf cboLoopAPowerStage.SelectedIndex = 1 Then
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_KTRACK_TR, 4)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_KTRACK_ON, 4)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_KTRACK_HIZ, 4)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_KTRACK_OFF, 4)

        Else
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_KTRACK_TR, 6)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_KTRACK_ON, 6)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_KTRACK_HIZ, 0)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_KTRACK_OFF, 6)
        End If

        ' Registers are queued in the order they were written. KTRACK_OFF is queued both before
        ' and after the other tracking fields, with its final value.
        commandList.Add(SierraRegisterModule.Sierra.LP0_KSLOPE_CORR)
        commandList.Add(SierraRegisterModule.Sierra.LP0_PWMWIN_DLY)
        commandList.Add(SierraRegisterModule.Sierra.LP0_PWMWIN_TR_DLY)
        commandList.Add(SierraRegisterModule.Sierra.LP0_KTRACK_OFF)
        commandList.Add(SierraRegisterModule.Sierra.LP0_KTRACK_TR)
        commandList.Add(SierraRegisterModule.Sierra.LP0_KTRACK_ON)
        commandList.Add(SierraRegisterModule.Sierra.LP0_KTRACK_HIZ)
        commandList.Add(SierraRegisterModule.Sierra.LP0_KTRACK_OFF)
    End Sub

    Private Sub Action_26_15()

        Dim value As Integer

        ' The register value and the chosen sense type together pick the power-stage entry, the
        ' circuit picture and which input groups are shown. Here the register drives the combo,
        ' not the reverse.
        value = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_TRAVELER) '0P30xA9 PG-10679

        ' DCR sense accepts register values 0 and 3, which map to stage indices 0 and 1. Diff amp
        ' sense accepts 1, 2 and 4, which map to indices 0, 1 and 2. Any other combination clears
        ' the stage and marks it with an error.
        Select Case cboLoopACurrentSenseType.SelectedIndex
            Case 0    'DCR Current Sense
                If value = 0 Then
                    cboLoopAPowerStage.SelectedIndex = 0
                    picLoopACurrentSenseCircuit.Image = My.Resources.DCRSenseNormal
                    ShowDCRGroup()
                    ShowResistorGroup()
                    lblLoopARb.Visible = True
                    nudLoopARb.Visible = True

                ElseIf value = 3 Then
                    cboLoopAPowerStage.SelectedIndex = 1
                    picLoopACurrentSenseCircuit.Image = My.Resources.DCRSenseShunt
                    HideDCRGRoup()
                    ShowResistorGroup()
                    lblLoopARb.Visible = True
                    nudLoopARb.Visible = True
                Else
                    ' Index -1 clears the selection. Both input groups are hidden, but the Rb
                    ' controls keep their previous visibility.
                    cboLoopAPowerStage.SelectedIndex = -1
                    picLoopACurrentSenseCircuit.Image = Nothing
                    SetError(cboLoopAPowerStage, "Please select a valid value.")
                    HideDCRGRoup()
                    HideResistorGroup()
                End If
            Case 1    'Diff Amp Current Sense
                'this group of registers cannot leverage Tarveler bit, must clarify power stage to differentiate
                If value = 1 Then 'Traveler
                    ' Traveler is the only case that hides Rb along with both groups.
                    cboLoopAPowerStage.SelectedIndex = 0
                    picLoopACurrentSenseCircuit.Image = My.Resources.Traveler
                    HideDCRGRoup()
                    HideResistorGroup()
                    lblLoopARb.Visible = False
                    nudLoopARb.Visible = False
                ElseIf value = 2 Then 'Big Rock
                    cboLoopAPowerStage.SelectedIndex = 1
                    picLoopACurrentSenseCircuit.Image = My.Resources.BigRock
                    ShowDCRGroup()
                    ShowResistorGroup()
                    lblLoopARb.Visible = True
                    nudLoopARb.Visible = True
                ElseIf value = 4 Then
                    cboLoopAPowerStage.SelectedIndex = 2
                    picLoopACurrentSenseCircuit.Image = My.Resources.Denali
                    HideDCRGRoup()
                    HideResistorGroup()
                    lblLoopARb.Visible = True
                    nudLoopARb.Visible = True
                Else
                    cboLoopAPowerStage.SelectedIndex = -1
                    picLoopACurrentSenseCircuit.Image = Nothing
                    HideDCRGRoup()
                    HideResistorGroup()
                    SetError(cboLoopAPowerStage, "Please select a valid value.")
                End If
            ' Any sense type other than the first two, including no selection, is treated as
            ' invalid whatever the register value.
            Case Else
                cboLoopAPowerStage.SelectedIndex = -1
                picLoopACurrentSenseCircuit.Image = Nothing
                HideDCRGRoup()
                HideResistorGroup()
                SetError(cboLoopAPowerStage, "Please select a valid value.")
        End Select
    End Sub
    Private Sub Action_26_1_15()

        Dim value As Integer

        ' Loop B version of Action_26_15. It uses the same value-to-index mapping but reads
        ' LP1_TRAVELER and updates the loop B combo, picture and Rb controls. The group show and
        ' hide helpers are the same calls loop A uses.
        value = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_TRAVELER)

        Select Case cboLoopBCurrentSenseType.SelectedIndex
            Case 0    'DCR Current Sense
                If value = 0 Then
                    cboLoopBPowerStage.SelectedIndex = 0
                    picLoopBCurrentSenseCircuit.Image = My.Resources.DCRSenseNormal
                    ShowDCRGroup()
                    ShowResistorGroup()
                    lblLoopBRb.Visible = True
                    nudLoopBRb.Visible = True

                ElseIf value = 3 Then
                    cboLoopBPowerStage.SelectedIndex = 1
                    picLoopBCurrentSenseCircuit.Image = My.Resources.DCRSenseShunt
                    HideDCRGRoup()
                    ShowResistorGroup()
                    lblLoopBRb.Visible = True
                    nudLoopBRb.Visible = True
                Else
                    cboLoopBPowerStage.SelectedIndex = -1
                    picLoopBCurrentSenseCircuit.Image = Nothing
                    SetError(cboLoopBPowerStage, "Please select a valid value.")
                    HideDCRGRoup()
                    HideResistorGroup()
                End If
            Case 1    'Diff Amp Current Sense
                'this group of registers cannot leverage Tarveler bit, must clarify power stage to differentiate
                If value = 1 Then 'Traveler
                    cboLoopBPowerStage.SelectedIndex = 0
                    picLoopBCurrentSenseCircuit.Image = My.Resources.Traveler
                    HideDCRGRoup()
                    HideResistorGroup()
                    lblLoopBRb.Visible = False
                    nudLoopBRb.Visible = False
                ElseIf value = 2 Then 'Big Rock
                    cboLoopBPowerStage.SelectedIndex = 1
                    picLoopBCurrentSenseCircuit.Image = My.Resources.BigRock
                    ShowDCRGroup()
                    ShowResistorGroup()
                    lblLoopBRb.Visible = True
                    nudLoopBRb.Visible = True
                ElseIf value = 4 Then  'Denali
                    cboLoopBPowerStage.SelectedIndex = 2
                    picLoopBCurrentSenseCircuit.Image = My.Resources.Denali
                    HideDCRGRoup()
                    HideResistorGroup()
                    lblLoopBRb.Visible = True
                    nudLoopBRb.Visible = True
                Else
                    cboLoopBPowerStage.SelectedIndex = -1
                    picLoopBCurrentSenseCircuit.Image = Nothing
                    HideDCRGRoup()
                    HideResistorGroup()
                    SetError(cboLoopBPowerStage, "Please select a valid value.")
                End If
            Case Else
                cboLoopBPowerStage.SelectedIndex = -1
                picLoopBCurrentSenseCircuit.Image = Nothing
                HideDCRGRoup()
                HideResistorGroup()
                SetError(cboLoopBPowerStage, "Please select a valid value.")
        End Select
    End Sub
    Private Function Equation_26_1() As Single
        'A26.1
        Dim IsenBase As Integer = 200
        ' The temperature coefficient is divided by 10000, so 3900 gives a factor of 1.39.
        Dim ToleranceResistor As Single = 1 + nudLoopAIsenGainTC.Value / 10000

        'ToleranceTCDoubler Not Available on Tarveler
        Dim result As Single = (CSng(nudLoopAIsenGain.Value) * IsenBase) / (ToleranceResistor * 1.05)
        Return result

        'imported formula: Round(UDD301261!D102*D212*Sheet1!D98/(Sheet1!D101*1.05),3)

    End Function

    Private Function Equation_26_2() As Single
        'A26.2
        Dim IsenBase As Integer = 371
        Dim ToleranceResistor As Single = 1 + nudLoopAIsenGainTC.Value / 10000
        ' This follows Equation_26_1 but with base 371 and this 1.32 multiplier.
        Const ToleranceTCDoubler As Double = 1.32

        ' Example: gain 10 with TC 0 gives 3710*1.32/1.05 ≈ 4664.
        Dim result As Single = (CSng(nudLoopAIsenGain.Value) * IsenBase * ToleranceTCDoubler) / (ToleranceResistor * 1.05)
        Return result

        'imported formula: Round(UDD301261!D103*UDD301261!T102*D212*Sheet1!D98/(Sheet1!D101*1.05),3)

    End Function

    Private Function Equation_26_3() As Single
        'A26.3
        'imported formula: Round(UDD301261!D207*D212/1.05,3)

        Dim IsenBase As Integer = 371
        ' There is no temperature-coefficient term. Gain 10 gives 3710/1.05 ≈ 3533.
        Dim result As Single = (CSng(nudLoopAIsenGain.Value) * IsenBase) / 1.05

        Return result
    End Function

    Private Function Equation_26_4() As Single
        'A26.4
        'imported formula=ROUND(UDD301261!D130*0.25,3)
        Dim VDrop As Single = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LPD_VIN_IUVP_THR) * 0.25

        ' VDrop above is the LPD_VIN_IUVP_THR register times 0.25, so a register value of 48 gives
        ' 12.
        Dim BootRegisterValue As Integer = 0
        Dim Boot As Single = 0
        Dim VIDTableValue As Integer = 0
        Dim ActivePhases As Integer = 0
        Dim OsRate As Integer = 0

        BootRegisterValue = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_VBOOT)
        VIDTableValue = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_VID_TABLE)
        ActivePhases = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_NPH_MAX)
        OsRate = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_OSRATE)
        Dim TBLANK As Single = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_L_DIV_TCLK) * 3.2

        ' A boot register of 0 means a fixed 1.2. Otherwise VID table 1 uses steps of 0.005 from
        ' 0.25, so 100 gives 0.75. Any other table uses steps of 0.01 from 0.5, so 100 gives 1.5.
        If BootRegisterValue = 0 Then
            Boot = 1.2
        ElseIf VIDTableValue = 1 Then
            Boot = BootRegisterValue * 0.005 + 0.25
        Else
            Boot = BootRegisterValue * 0.01 + 0.5
        End If

        ' The switching frequency comes from SierraFsw, using the NPH_MAX and OSRATE register
        ' values.
        Dim Fsw As Single = SierraFsw(ActivePhases, UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_OSRATE))

        ' A blanking register of 0 would make the divisor zero, so TBLANK falls back to 0.32.
        ' Equation_26_6 and Equation_26_13 do the same.
        If TBLANK = 0 Then
            TBLANK = 0.32
        End If

        ' The result is (1 - Boot/VDrop)/(Fsw*1000) * Boot/(TBLANK*1e-9), with TBLANK turned to
        ' seconds. For example, Boot 1.5 and VDrop 12 give a first factor of 0.875.
        Dim result As Single = (1 - Boot / VDrop) / (Fsw * 1000) * (Boot / (TBLANK * 10 ^ -9))

        Return result
    End Function

    Private Function Equation_26_5() As Single
        'A26.5
        Dim ImaxLL As Single = Equation_26_4()
        Dim Icc_max As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_ICC_MAX)
        Dim ActivePhases As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_NPH_MAX)
        ' Example: ImaxLL 40 and ICC_MAX 100 give 40/2 + 1.2*100/5 = 44.
        Dim result As Single = ImaxLL / 2 + 1.2 * Icc_max / 5
        Return result
    End Function

    Private Function Equation_26_6() As Integer
        'A26.6
        Dim TBLANK As Single = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_L_DIV_TCLK) * 3.2
        Dim IsenGain As Single = nudLoopAIsenGain.Value

        If TBLANK = 0 Then
            TBLANK = 0.32
        End If

        ' Assigning to Integer rounds the quotient. With L_DIV_TCLK 1 (TBLANK 3.2), gain 16 gives
        ' 3276.8/51.2 = 64, while gain 4 gives 256, which is clamped to 127. The gain must be
        ' nonzero for the quotient to be finite.
        Dim result As Integer = 3276.8 / (TBLANK * IsenGain)

        ' 127 is the largest value written to the slope register. Action_26_1_1 applies the same
        ' cap for loop B.
        If result > 127 Then
            result = 127
        End If

        Return result
    End Function

    Private Function Equation_26_7() As Single
        'A26.7
        Dim Rb As Integer = nudLoopARb.Value
        Dim Rc As Integer = nudLoopARc.Value
        ' SelectedItem is converted to Single implicitly, so the Cb items must be numeric text.
        Dim Cb As Single = cboLoopACb.SelectedItem
        ' This is Rb and Rc in parallel times Cb. For example, Rb = Rc = 10000 gives 5000 * Cb. Rb
        ' * Rc is evaluated as Long before the division.
        Dim result As Single = CLng(Rb) * Rc / (Rb + Rc) * Cb

        Return result

    End Function

    Private Function Equation_26_8() As Single
        'A26.8
        Dim Rb As Integer = nudLoopARb.Value
        Dim Cb As Single = cboLoopACb.SelectedItem

        ' Without Rc, the time constant is just Rb times Cb. For example, Rb 10000 and Cb 0.1 give
        ' 1000.
        Dim result As Single = Rb * Cb

        Return result

    End Function

    Private Function Equation_26_9() As Single
        'A26.9
        Dim Mismatch As Integer = nudLoopAMismatch.Value
        ' tNetwork comes from the text box that Action_26_7 fills, so that step must run first.
        ' The text is converted to Integer implicitly.
        Dim tNetwork As Integer = txtLoopAtNetwork.Text
        Dim LSB As Single = CalculateLSB(0)
        Dim DCREff As Single = CalculateDCREff(0, LSB)
        ' Mismatch is a percentage. Mismatch 10, DCREff 0.5 and tNetwork 2000 give 0.9*0.5*2000 =
        ' 900.
        Dim result As Single = (1 - Mismatch / 100) * DCREff * tNetwork
        Return result
    End Function

    Private Function Equation_26_10() As Single
        'A26.10
        Dim Leff As Single = Equation_26_9()
        Dim LSB As Single = CalculateLSB(0)
        Dim DCREff As Single = CalculateDCREff(0, LSB)
        ' Leff already contains DCREff as a factor, so the division cancels it. Mismatch 10 and
        ' tNetwork 2000 give 1800 for any nonzero DCREff.
        Dim result As Single = Leff / DCREff
        Return result
    End Function

    Private Function Equation_26_11(ByVal LSB As Single) As Single
        'A26.11
        Dim IsenGain As Single = nudLoopAIsenGain.Value
        Dim Rb As Single = nudLoopARb.Value
        Dim Rc As Single = nudLoopARc.Value
        ' LSB per unit of gain is scaled by the (Rb+Rc)/Rc divider ratio. LSB 1, gain 4 and Rb =
        ' Rc = 10000 give 0.25*2 = 0.5.
        Dim Result = LSB / IsenGain * ((Rb + Rc) / Rc)
        Return Result
    End Function

    Private Function Equation_26_12(ByVal LSB As Single) As Single
        'A26.12
        Dim IsenGain As Single = nudLoopAIsenGain.Value
        ' This is Equation_26_11 without the divider ratio, so LSB 1 and gain 4 give 0.25.
        Dim Result = LSB / IsenGain
        Return Result
    End Function

    Private Function Equation_26_13() As Integer
        'A26.13
        Dim TBLANK As Single = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_L_DIV_TCLK) * 3.2
        Dim IsenGain As Single = nudLoopAIsenGain.Value

        If TBLANK = 0 Then
            TBLANK = 0.32
        End If

        ' This matches Equation_26_6 except for the extra factor 4 in the divisor. TBLANK 3.2 and
        ' gain 4 give 64, where Equation_26_6 gives 256 clamped to 127.
        Dim result As Integer = 3276.8 / (TBLANK * IsenGain * 4)

        If result > 127 Then
            result = 127
        End If

        Return result
    End Function

    Private Function Equation_26_14() As Single
        'A26.14
        Dim IsenBase As Integer = 200
        Dim ToleranceResistor As Single = 1 + nudLoopAIsenGainTC.Value / 10000

        'ToleranceTCDoubler Not Available on Tarveler
        Dim result As Single = (CSng(nudLoopAIsenGain.Value) * IsenBase) / (ToleranceResistor)
        Return result
    End Function

    Private Sub Action_26_1_1(ByRef commandList As List(Of RegisterClass))
        ' The same loop mode decides loop B's channels. Modes not listed below, such as 1 and 6,
        ' write no APC register for loop B.
        Dim n As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LOOP_MODE)
        Dim ValueToWrite As Integer

        ' The loop B gain control supplies the value, converted the same way as for loop A.
        ValueToWrite = UtilityModule.CalculateAPCRegisterValue(nudLoopBIsenGain.Value)

        Select Case n
            Case 0
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH7_APC, ValueToWrite)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH8_APC, ValueToWrite)
            Case 2
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH5_APC, ValueToWrite)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH6_APC, ValueToWrite)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH7_APC, ValueToWrite)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH8_APC, ValueToWrite)
            Case 3
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH4_APC, ValueToWrite)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH5_APC, ValueToWrite)
            Case 4
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH8_APC, ValueToWrite)
            Case 5
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH6_APC, ValueToWrite)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH7_APC, ValueToWrite)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH8_APC, ValueToWrite)
            Case 7
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CH5_APC, ValueToWrite)
        End Select

        ' CH4–CH8 are queued in every mode. These are exactly the channels loop B writes in at
        ' least one mode, since mode 3 starts at CH4.
        commandList.Add(SierraRegisterModule.Sierra.CH4_APC)
        commandList.Add(SierraRegisterModule.Sierra.CH5_APC)
        commandList.Add(SierraRegisterModule.Sierra.CH6_APC)
        commandList.Add(SierraRegisterModule.Sierra.CH7_APC)
        commandList.Add(SierraRegisterModule.Sierra.CH8_APC)

        '27.3.2	Choose KSLOPE and KSLOPE_DIDV from Eq 27.1.3
        Dim KSLOPE_DIDV_value As Integer
        ' The doubler configuration register picks the slope formula. A value of 1 selects
        ' Equation_26_1_6, and any other value selects Equation_26_1_13.
        If UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_DOUBLER_MODE_N_CFG) = 1 Then
            KSLOPE_DIDV_value = Equation_26_1_6()
        Else
            KSLOPE_DIDV_value = Equation_26_1_13()
        End If
        If KSLOPE_DIDV_value > 127 Then
            'Equation supports all values by writing 127 in register not a Faulty Calculation. PRD 1.0 (Refer functional Spec 1.0)
            KSLOPE_DIDV_value = 127
        End If
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_KSLOPE_DIDV, KSLOPE_DIDV_value)
        commandList.Add(SierraRegisterModule.Sierra.LP1_KSLOPE_DIDV)

    End Sub

    Private Sub Action_26_1_2()

        ' Index 1 selects loop B. The calculated APC goes back into the loop B gain control, which
        ' Action_26_1_1 reads.
        SetValue(nudLoopBIsenGain, SierraCalculateAPC(1))

    End Sub

    Private Sub Action_26_1_5()

        Dim res As Single = 0

        ' Loop B version of Action_26_5. It uses the Equation_26_1_x formulas and the loop B
        ' controls, and like loop A it matches the stage by displayed text.
        If cboLoopBPowerStage.SelectedItem = "N/A (DCR)" Then
            res = Equation_26_1_1()
            chkLoopBUseRc.Text = "Use Rc"
            lblLoopBDCReff.Text = "DCReff@25°C"
        ElseIf cboLoopBPowerStage.SelectedItem = "Big Rock" Then
            res = Equation_26_1_2()
            chkLoopBUseRc.Text = "Use Rc"
            lblLoopBDCReff.Text = "DCReff@25°C"
        ElseIf cboLoopBPowerStage.SelectedItem = "Traveler/Voyager" Or cboLoopBPowerStage.SelectedItem = "Sapphire/Denali" Then
            res = Equation_26_1_3()
        Else
            res = Equation_26_1_14()
            chkLoopBUseRc.Text = "Use Rc/Rb"
            lblLoopBDCReff.Text = "Reff@25°C"
        End If

        ' The same "###" pattern applies, so a zero result leaves the box empty.
        txtLoopBImaxCapability.Text = Format(res, "###")

    End Sub

End Class
