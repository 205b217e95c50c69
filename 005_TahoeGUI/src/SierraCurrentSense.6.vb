' Computes and displays Loop B current-sense values on a Windows Forms form, keeps its controls in
' step with the device's register settings, and provides show/hide helpers for both loops. Inputs
' come from the form's numeric and combo controls and from UsbCommandModule.GetRegisterValue for
' the selected group and device, and results are formatted into text boxes. The selected index of
' cboLoopBPowerStage is the state most of the code reads: it picks the LSB and the tracking
' register values, and Action_26_1_17 sets it together with the visible control groups. Leff and
' tLDCR parse the text in txtLoopBtNetwork, so Action_26_1_7 must write that box before
' Action_26_1_10 runs. Action_26_1_11 recomputes DCReff and then calls Action_26_1_10.
Partial Public Class SierraCurrentSense
    Inherits System.Windows.Forms.Form

    Private Sub Action_26_1_6()
        Dim txbLoopBIMaxRequirement As Single
        ' The result of Equation_26_1_5 is rounded to a whole number for display, so 57.75 shows
        ' as 58.
        txbLoopBIMaxRequirement = Equation_26_1_5()
        txtLoopBImaxRequirement.Text = Format(txbLoopBIMaxRequirement, "0")
    End Sub

    Private Sub Action_26_1_7()
        Dim txtLoopBtNetworkValue As Single = 0

        ' The Rc checkbox picks the formula: when checked, tNetwork is Rb in parallel with Rc,
        ' times Cb; otherwise it is Rb times Cb. The Rc input and its unit label are enabled only
        ' while Rc is in use.
        If chkLoopBUseRc.Checked = True Then
            txtLoopBtNetworkValue = Equation_26_1_7()
            nudLoopBRc.Enabled = True
            lblLoopBRcUnit.Enabled = True
        Else
            txtLoopBtNetworkValue = Equation_26_1_8()
            nudLoopBRc.Enabled = False
            lblLoopBRcUnit.Enabled = False
        End If

        ' This box must be written before Action_26_1_10 runs, because Equation_26_1_9 reads
        ' tNetwork back from this text with CInt.
        txtLoopBtNetwork.Text = Format(txtLoopBtNetworkValue, "0")
        Action_26_1_10()
    End Sub

    Private Sub Action_26_1_9()
        ' A stored Rc of zero for the selected device means Rc is off: the checkbox is cleared and
        ' locked, and the Rc input is set to 1 rather than 0.
        If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBRc = 0 Then
            chkLoopBUseRc.Checked = False
            SetValue(nudLoopBRc, 1)
            chkLoopBUseRc.Enabled = False
            nudLoopBRc.Enabled = False
            lblLoopBRcUnit.Enabled = False
            ' Rb stays disabled only for the sense-resistor power stage. The check compares item
            ' text, so it depends on the exact text added in
            ' cboLoopBCurrentSenseType_SelectedIndexChanged.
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
            ' A nonzero stored Rc turns Rc on, loads that value into the input and enables both
            ' the Rc and Rb controls.
            SetValue(nudLoopBRc, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBRc)
            chkLoopBUseRc.Enabled = True
            nudLoopBRc.Enabled = True
            lblLoopBRcUnit.Enabled = True
            lblLoopBRb.Enabled = True
            nudLoopBRb.Enabled = True
            lblLoopBRbUnit.Enabled = True
        End If
    End Sub

    Private Sub Action_26_1_10()
        ' Equation_26_1_9's result goes to the Leff box and Equation_26_1_10's result goes to the
        ' tLDCR box. Both read the current tNetwork text, the mismatch and DCREff.
        Dim LoopBLeffValue As Single = Equation_26_1_9()
        txtLoopBLeff.Text = Format(LoopBLeffValue, "0")

        Dim LoopBtLDCRValue As Single = Equation_26_1_10()
        txtLoopBtLDCR.Text = Format(LoopBtLDCRValue, "0")
    End Sub

    Private Sub Action_26_1_11()
        ' Loop number 1 selects Loop B in both helpers. Power stage index 0 gives an LSB of 0.15,
        ' which with gain 1 and no Rc displays as a DCReff of 0.150.
        Dim LSBValue As Single = CalculateLSB(1)
        Dim DCREffValue As Single = 0

        'This function calculates what the DCREff should be based on the LSB, Loop Number, and Rc_Mode being used.
        DCREffValue = CalculateDCREff(1, LSBValue)

        txtLoopBDCReff.Text = Format(DCREffValue, "0.000")

        ' Leff and tLDCR both depend on DCREff, so they are refreshed after it changes.
        Action_26_1_10()

    End Sub

    Private Sub Action_26_1_12(ByRef commandList As List(Of RegisterClass))

        ' These first registers get fixed values whatever the power stage is.
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_KSLOPE_CORR, 0)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_PWMWIN_DLY, 1)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_PWMWIN_TR_DLY, 3)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_KTRACK_OFF, 4)

        'Sets the tracking values for the selected power stage.
        If cboLoopBPowerStage.SelectedIndex = 0 Then
            ' Power stage index 0 stores 1, 1, 1, 4 for TR, ON, HIZ and OFF, and index 1 stores 4
            ' for all four. Any other index, including 2 and -1 for no selection, stores 6, 6, 0,
            ' 6.
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_KTRACK_TR, 1)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_KTRACK_ON, 1)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_KTRACK_HIZ, 1)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_KTRACK_OFF, 4)
        ElseIf cboLoopBPowerStage.SelectedIndex = 1 Then
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_KTRACK_TR, 4)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_KTRACK_ON, 4)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_KTRACK_HIZ, 4)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_KTRACK_OFF, 4)
        Else
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_KTRACK_TR, 6)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_KTRACK_ON, 6)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_KTRACK_HIZ, 0)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_KTRACK_OFF, 6)
        End If

        ' Register ids are appended to the caller's list after the values are stored. The list is
        ' only added to, so entries already in it are kept.
        commandList.Add(SierraRegisterModule.Sierra.LP1_KSLOPE_CORR)
        commandList.Add(SierraRegisterModule.Sierra.LP1_PWMWIN_DLY)
        commandList.Add(SierraRegisterModule.Sierra.LP1_PWMWIN_TR_DLY)
        commandList.Add(SierraRegisterModule.Sierra.LP1_KTRACK_OFF)
        commandList.Add(SierraRegisterModule.Sierra.LP1_KTRACK_TR)
        commandList.Add(SierraRegisterModule.Sierra.LP1_KTRACK_ON)
        commandList.Add(SierraRegisterModule.Sierra.LP1_KTRACK_HIZ)
        commandList.Add(SierraRegisterModule.Sierra.LP1_KTRACK_OFF)

    End Sub

    Private Sub Action_26_1_17()
        ' Here the traveler register, not the user, decides the power stage, and the combo is set
        ' to match the device.
        Dim loop_b_traveler_index As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_TRAVELER)

        ' Sense type 0 accepts traveler 0 or 3, and type 1 accepts 1, 2 or 4. Any other pairing,
        ' or no sense type, clears the power stage, removes the picture, hides both groups and
        ' flags the combo with an error.
        Select Case cboLoopBCurrentSenseType.SelectedIndex
            Case 0 'DCR
                If loop_b_traveler_index = 0 Then
                    ' Setting SelectedIndex raises the combo's SelectedIndexChanged event when the
                    ' index changes, so any handler for that event runs during this mapping.
                    cboLoopBPowerStage.SelectedIndex = 0
                    picLoopBCurrentSenseCircuit.Image = My.Resources.DCRSenseNormal
                    ShowDCRGroupLoopB()
                    ShowResistorGroupLoopB()
                ElseIf loop_b_traveler_index = 3 Then 'This is a shunt DCR design
                    ' Traveler 3 keeps only the resistor group visible, so Cb, mismatch, Leff,
                    ' tLDCR and tNetwork are hidden.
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

            Case 1 'Differential

                If loop_b_traveler_index = 1 Then
                    cboLoopBPowerStage.SelectedIndex = 0
                    ' Traveler 1 shows neither group.
                    picLoopBCurrentSenseCircuit.Image = My.Resources.Traveler
                    HideDCRGRoupLoopB()
                    HideResistorGroupLoopB()

                ElseIf loop_b_traveler_index = 2 Then
                    cboLoopBPowerStage.SelectedIndex = 1
                    picLoopBCurrentSenseCircuit.Image = My.Resources.BigRock
                    ShowDCRGroupLoopB()
                    ShowResistorGroupLoopB()
                ElseIf loop_b_traveler_index = 4 Then
                    ' The third power stage is selected here, and Rb is the only input left
                    ' visible.
                    cboLoopBPowerStage.SelectedIndex = 2
                    picLoopBCurrentSenseCircuit.Image = My.Resources.Denali
                    HideDCRGRoupLoopB()
                    HideResistorGroupLoopB()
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

    '26.1.1
    'LoopB IOC Value*
    Private Function Equation_26_1_1() As Single
        Dim ioc_adc_thr As Integer
        Dim isen_gain As Single
        Dim isen_gain_tc As Single

        ' With gain 1 and TC 0 the TC factor is 1, giving 200 / 1.05 ≈ 190.48. A TC of 3000 raises
        ' the factor to 1.3 and gives about 146.5.
        ioc_adc_thr = 200
        isen_gain_tc = 1 + nudLoopBIsenGainTC.Value / 10000
        isen_gain = nudLoopBIsenGain.Value

        Return isen_gain * ioc_adc_thr / (isen_gain_tc * 1.05)

    End Function

    '26.1.2   
    'LoopB Vout Identification Threshold for Overstress Condition*
    Private Function Equation_26_1_2() As Single
        Dim istress As Integer
        Dim isen_gain As Single
        Dim isen_gain_tc As Single

        ' Uses the same TC factor as Equation_26_1_1, with a fixed 371 and an extra 1.32. Gain 1
        ' and TC 0 give 371 * 1.32 / 1.05 ≈ 466.4.
        istress = 371
        isen_gain_tc = 1 + nudLoopBIsenGainTC.Value / 10000
        isen_gain = nudLoopBIsenGain.Value

        Return isen_gain * istress * 1.32 / (isen_gain_tc * 1.05)

    End Function

    Private Function Equation_26_1_3() As Single
        Dim istress As Integer
        Dim isen_gain As Single

        istress = 371
        isen_gain = nudLoopBIsenGain.Value

        ' Unlike Equation_26_1_2 there is no TC factor, so gain 1 gives 371 / 1.05 ≈ 353.3.
        Return isen_gain * istress / 1.05

    End Function

    Private Function Equation_26_1_4() As Single
        Dim Vtrim As Single
        ' Vtrim is a quarter of the LPD_VIN_IUVP_THR register value. It later divides Ivid to form
        ' the trip point.
        Vtrim = 0.25 * UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LPD_VIN_IUVP_THR)

        Dim LP1_VBOOT As Integer
        Dim Ivid As Single
        Dim LP1_VID_TABLE As Integer
        Dim LP1_NPH_MAX As Integer
        Dim LP1_OSRATE As Integer
        Dim Lcvr As Single
        Dim fsw As Single
        Dim Trip_point As Single

        LP1_VBOOT = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_VBOOT)
        LP1_VID_TABLE = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_VID_TABLE)
        LP1_NPH_MAX = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_NPH_MAX)
        LP1_OSRATE = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_OSRATE)
        Lcvr = 3.2 * UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_L_DIV_TCLK)

        ' A VBOOT of 0 fixes Ivid at 1.2. Otherwise VID table 1 gives 0.005 per step plus 0.25,
        ' and any other table gives 0.01 per step plus 0.5, so VBOOT 100 yields 0.75 or 1.5.
        If LP1_VBOOT = 0 Then
            Ivid = 1.2
        Else
            If LP1_VID_TABLE = 1 Then
                Ivid = 0.005 * LP1_VBOOT + 0.25
            Else
                Ivid = 0.01 * LP1_VBOOT + 0.5
            End If
        End If

        fsw = SierraFsw(LP1_NPH_MAX, UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_OSRATE))
        Trip_point = 1 - (Ivid / Vtrim)
        ' A zero L_DIV_TCLK register would make Lcvr 0, so 0.32 is used instead to keep the
        ' divisor nonzero.
        If Lcvr = 0 Then
            Lcvr = 0.32

        End If
        ' Example: a Vtrim register of 48 gives Vtrim 12, and VBOOT 0 gives Ivid 1.2 and a trip
        ' point of 0.9. With fsw 500 from SierraFsw and L_DIV_TCLK 10 (Lcvr 32), the result is
        ' (0.9 / 500000) * (1.2 / 3.2e-8) = 67.5.
        Equation_26_1_4 = (Trip_point / (fsw * 1000)) * (Ivid / (Lcvr * (10 ^ -9)))

    End Function

    'LoopB Iocp(max) Value*
    Private Function Equation_26_1_5() As Single
        Dim Ton_I_OSC As Single

        Ton_I_OSC = Equation_26_1_4()

        Dim LP1_ICC_MAX As Integer
        LP1_ICC_MAX = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_ICC_MAX)
        Dim LP1_NPH_MAX As Integer
        LP1_NPH_MAX = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_NPH_MAX)

        ' Returns half of Equation_26_1_4 plus 1.2 * ICC_MAX / 5. With 67.5 and ICC_MAX 100 that
        ' is 33.75 + 24 = 57.75.
        Return Ton_I_OSC / 2 + (1.2 * LP1_ICC_MAX) / 5
    End Function

    'LoopB IOC_ADC_Thr*
    Private Function Equation_26_1_6() As Integer
        Dim LcvrLoopB As Single
        LcvrLoopB = 3.2 * UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_L_DIV_TCLK)
        Dim rIsen As Single = System.Convert.ToSingle(nudLoopBIsenGain.Value)

        If LcvrLoopB = 0 Then LcvrLoopB = 0.32
        ' CInt rounds to the nearest integer, with halves going to even, and only the upper end is
        ' clamped to 127. Lcvr 32 with gain 1 gives 102.4, which becomes 102, while the 0.32
        ' fallback with gain 1 gives 10240, clamped to 127.
        Dim iocp_adc_thr As Integer = CInt(3276.8 / (LcvrLoopB * rIsen))
        If iocp_adc_thr > 127 Then iocp_adc_thr = 127
        Return iocp_adc_thr
    End Function

    'LoopB tNetwork
    Private Function Equation_26_1_7() As Single
        Dim R1 As Integer = System.Convert.ToInt32(nudLoopBRb.Value)
        Dim R2 As Integer = System.Convert.ToInt32(nudLoopBRc.Value)
        Dim C As Single = CSng(cboLoopBCb.SelectedItem)
        ' Rb in parallel with Rc, times Cb. Both resistances are rounded to whole numbers first,
        ' and R1 * R2 is Long arithmetic. Example: Rb 1000, Rc 3000 and Cb 0.1 give 750 * 0.1 = 75.
        Return (CLng(R1) * R2 / (R1 + R2)) * C
    End Function

    Private Function Equation_26_1_8() As Single
        Dim R1 As Integer = System.Convert.ToInt32(nudLoopBRb.Value)
        Dim C As Single = CSng(cboLoopBCb.SelectedItem)
        ' Without Rc the time constant is Rb alone times Cb, with Rb rounded to a whole number
        ' first, so Rb 1000 and Cb 0.1 give 100.
        Return R1 * C
    End Function

    'LoopB tLDCR*
    Private Function Equation_26_1_9() As Single
        Dim tMismatch As Integer = System.Convert.ToInt32(nudLoopBMismatch.Value)
        ' tNetwork comes from the text box that Action_26_1_7 fills, so it is the last displayed,
        ' already rounded value. The mismatch is a whole-number percentage.
        Dim tNetwork As Integer = CInt(txtLoopBtNetwork.Text)

        Dim LSB As Single = CalculateLSB(1)
        Dim DCREff As Single = CalculateDCREff(1, LSB)

        ' The / operator divides in floating point, so a mismatch of 5 gives 0.95. With DCREff 0.2
        ' and tNetwork 75 the result is 0.95 * 0.2 * 75 = 14.25.
        Return (1 - tMismatch / 100) * DCREff * tNetwork
    End Function
    'LoopB LEFF*
    Private Function Equation_26_1_10() As Single
        Dim tLDCR As Single = Equation_26_1_9()
        Dim LSB As Single = CalculateLSB(1)
        Dim DCREff As Single = CalculateDCREff(1, LSB)
        ' DCREff is recomputed from the same controls as in Equation_26_1_9, so it cancels out.
        ' The example above gives 14.25 / 0.2 = 71.25, which equals (1 - mismatch/100) * tNetwork.
        Return tLDCR / DCREff
    End Function

    'LoopB DCREff with specific Rc Mode (When Loop B uses RC circuit)
    Private Function Equation_26_1_11(ByVal LSB As Single) As Single
        Dim IsenGainValue As Single = System.Convert.ToSingle(nudLoopBIsenGain.Value)
        Dim ValueRb As Single = System.Convert.ToSingle(nudLoopBRb.Value)
        Dim ValueRc As Single = System.Convert.ToSingle(nudLoopBRc.Value)

        ' The Rb/Rc divider scales LSB over gain by (Rb + Rc) / Rc. LSB 0.15, gain 1, Rb 1000 and
        ' Rc 3000 give 0.15 * 4000 / 3000 = 0.2.
        Return ((LSB / IsenGainValue) * ((ValueRb + ValueRc) / ValueRc))
    End Function
    'LoopB DCREff (When Loop B does not use RC circuit)
    Private Function Equation_26_1_12(ByVal LSB As Single) As Single
        Dim IsenGainValue As Single = System.Convert.ToSingle(nudLoopBIsenGain.Value)

        ' Without Rc only the LSB over the sense gain remains, for example 0.15 with gain 1.
        Return (LSB / IsenGainValue)
    End Function
    Private Function Equation_26_1_13() As Integer
        Dim LcvrLoopB As Single
        LcvrLoopB = 3.2 * UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_L_DIV_TCLK)
        Dim rIsen As Single = System.Convert.ToSingle(nudLoopBIsenGain.Value)

        If LcvrLoopB = 0 Then LcvrLoopB = 0.32
        ' Works like Equation_26_1_6 but with a denominator four times larger. Lcvr 32 and gain 1
        ' give 25.6, rounded to 26, and the result is still clamped at 127.
        Dim iocp_adc_thr As Integer = CInt(3276.8 / (LcvrLoopB * rIsen * 4))
        If iocp_adc_thr > 127 Then iocp_adc_thr = 127
        Return iocp_adc_thr

    End Function

    Private Function Equation_26_1_14() As Single
        Dim ioc_adc_thr As Integer
        Dim isen_gain As Single
        Dim isen_gain_tc As Single

        ioc_adc_thr = 200
        isen_gain_tc = 1 + nudLoopBIsenGainTC.Value / 10000
        isen_gain = nudLoopBIsenGain.Value

        ' This is Equation_26_1_1 without the 1.05 divisor, so gain 1 and TC 0 give exactly 200.
        Return isen_gain * ioc_adc_thr / isen_gain_tc

    End Function

    Private Function CalculateDCREff(ByVal loopNumber As Integer, ByVal LSB As Single) As Single
        Dim DCREffValue As Single = 0
        ' Loop 0 uses Loop A's controls and equations, and loop 1 uses Loop B's. That loop's Rc
        ' checkbox picks the divider or the plain formula, and any other loop number returns 0.
        If loopNumber = 0 Then
            'LoopA

            If chkLoopAUseRc.Checked = True Then 'Rc is in use
                DCREffValue = Equation_26_11(LSB)
            Else 'Rc is not in use
                DCREffValue = Equation_26_12(LSB)
            End If

        ElseIf loopNumber = 1 Then
            'LoopB

            If chkLoopBUseRc.Checked = True Then 'Rc is in use
                DCREffValue = Equation_26_1_11(LSB)
            Else 'Rc is not in use
                DCREffValue = Equation_26_1_12(LSB)
            End If
        End If
        Return DCREffValue
    End Function

    'Calculates the current sense LSB and returns this value.
    'The loopNo is the integer Loop Number with a range of 0 - 1; 0 represents LoopA; 1 represents LoopB. The method also needs the value of the select power stage type.
    Private Function CalculateLSB(ByVal loopNo As Integer) As Single
        'Current Sense LSB Formula:
        '0.15 = power stage index 0
        '0.11666667 = any other power stage index
        Dim LSB As Single = 0

        If loopNo = 0 Then
            If cboLoopAPowerStage.SelectedIndex = 0 Then
                LSB = 0.15
            Else
                LSB = 0.11666667
            End If
        Else
            ' Any loopNo other than 0 reads Loop B. A power stage index of -1, as after the list
            ' is cleared, falls through to 0.11666667.
            If cboLoopBPowerStage.SelectedIndex = 0 Then
                LSB = 0.15
            Else
                LSB = 0.11666667
            End If
        End If

        Return LSB

    End Function


    Private Sub btnCurrentSenseDesignTool_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnCurrentSenseDesignTool.Click

        'Launches the Current Sense Design Wizard.
        frmCurrentSenseDesignTool = New SierraCurrentSenseDesignTool
        ' A new form instance is created on every click and replaces the reference held in
        ' frmCurrentSenseDesignTool. Show opens it without blocking this form.
        frmCurrentSenseDesignTool.Show()

    End Sub

    Private Sub ShowResistorGroup()
        ' The Loop A resistor group is the Rc checkbox, the Rc input and the DCReff readout with
        ' their labels. HideResistorGroup hides exactly these controls.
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
        ' The Loop A DCR group is the Cb, mismatch, Leff, tLDCR and tNetwork controls with their
        ' labels and units, mirrored by HideDCRGRoup.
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

    Private Sub ShowResistorGroupLoopB()
        ' These are the Loop B counterparts of the Loop A group helpers, and Action_26_1_17
        ' chooses which of them to call from the traveler register.
        chkLoopBUseRc.Visible = True
        nudLoopBRc.Visible = True
        lblLoopBRcUnit.Visible = True
        lblLoopBDCReff.Visible = True
        txtLoopBDCReff.Visible = True
        lblLoopBDCReffUnit.Visible = True
    End Sub

    Private Sub HideResistorGroupLoopB()
        chkLoopBUseRc.Visible = False
        nudLoopBRc.Visible = False
        lblLoopBRcUnit.Visible = False
        lblLoopBDCReff.Visible = False
        txtLoopBDCReff.Visible = False
        lblLoopBDCReffUnit.Visible = False
    End Sub

    Private Sub ShowDCRGroupLoopB()
        ' Rb is in neither group, so its visibility is set separately where needed.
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


    'Opens the documentation for this form.
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(SierraHelpDocumentsModule.SierraHelpDocuments.CurrentSense)

    End Sub

    'LoopB Traveler Selection
    Private Sub cboLoopBCurrentSenseType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles cboLoopBCurrentSenseType.SelectedIndexChanged
        Dim loop_b_traveler As ComboBox = CType(sender, ComboBox)
        Dim traveler_index As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_TRAVELER)
        ' Changes made while the form is still loading are ignored, so the power stage list is
        ' rebuilt only after FormLoaded is set.
        If FormLoaded = True Then
            Select Case cboLoopBCurrentSenseType.SelectedIndex
                Case 0 'DCR
                    SetError(cboLoopBPowerStage, "")
                    cboLoopBCurrentSenseType.SelectedIndex = 0
                    ' Clearing the list drops the power stage selection to -1. The item order
                    ' fixes the indices used by Action_26_1_12, Action_26_1_17 and CalculateLSB,
                    ' and Action_26_1_9 compares the second DCR item's text.
                    cboLoopBPowerStage.Items.Clear()
                    cboLoopBPowerStage.Text = ""
                    cboLoopBPowerStage.Items.Add("N/A (DCR)")
                    cboLoopBPowerStage.Items.Add("N/A (Sense Resistor)")
                Case 1 'Differential
                    SetError(cboLoopBPowerStage, "")
                    cboLoopBCurrentSenseType.SelectedIndex = 1
                    cboLoopBPowerStage.Items.Clear()
                    cboLoopBPowerStage.Text = ""
                    cboLoopBPowerStage.Items.Add("Traveler/Voyager")
                    cboLoopBPowerStage.Items.Add("Big Rock")
                    cboLoopBPowerStage.Items.Add("Sapphire/Denali")
            End Select
            ' When the list was just rebuilt and nothing is selected, CalculateLSB falls back to
            ' 0.11666667 until a power stage is picked.
            Action_26_1_15()
            Action_26_1_11()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

End Class
