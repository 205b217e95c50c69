' Drives the Loop B current-sense section of a partial form class for a SierraB device. Numbered
' Action routines read up-downs, combo boxes and device register values, pass them through the
' numbered Equation functions, and write formatted results into text boxes. The time-constant
' chain runs from tNetwork (Action_26_1_7) to effective inductance and tLDCR (Action_26_1_10). The
' tNetwork text box is itself the hand-off in that chain, because Equation_26_1_9 parses it back.
' CalculateLSB and CalculateDCREff pick per-loop constants and equations from the power-stage
' combo and the Use Rc check box. The traveler register and the sense-type combo decide the
' power-stage selection and which control groups the Show/Hide helpers make visible, and
' BuildControlArray gathers per-phase controls into indexable arrays.
Option Explicit On


Partial Public Class SierraBCurrentSense
    Inherits System.Windows.Forms.Form

#Region "Actions"

#Region "Actions - Loop B Section"

    ' Action 26.1.7:
    '   When the user selects Rc or changes it
    '***** DCR Sense Resistor Setting Tool - part 3 (Rbottom, Rc) *****
    ' Reviewed on 8/27/2015
    Private Sub Action_26_1_7()

        Dim tNetwork As Single = 0.0

        ' The Use Rc box picks the formula: with Rc it is the parallel Rb||Rc times Cb
        ' (Equation_26_1_7), and without it Rb times Cb (Equation_26_1_8). The Rc up-down and its
        ' unit label are enabled to match.
        If chkLoopBUseRc.Checked Then
            ' Apply Equation 26_1_7 when user wants to use both Rc and Rb
            tNetwork = Equation_26_1_7()
            ' Enable the Rc nud and it's units
            nudLoopBRc.Enabled = True
            lblLoopBRcUnit.Enabled = True
        Else
            ' Apply Equation 26_1_8 when user wants Rb only
            tNetwork = Equation_26_1_8()
            ' Disable the Rc nud and it's units
            nudLoopBRc.Enabled = False
            lblLoopBRcUnit.Enabled = False
        End If

        ' The value is rounded to a whole number here, and Equation_26_1_9 parses this rounded
        ' text rather than receiving tNetwork. It must therefore be written before Action_26_1_10
        ' runs, or Leff and tLDCR would use the previous value.
        txtLoopBtNetwork.Text = Format$(tNetwork, "0")

        ' Update the group tLDCR
        Action_26_1_10()

    End Sub

    ' Action 26.1.9:
    '   When the user selects Rc or changes it
    '***** DCR Sense CSref Resistor Tool - part 4 (Rc) *****
    ' Reviewed on 8/27/2015
    Private Sub Action_26_1_9()

        ' A stored LoopBRc of zero on the selected device means no Rc. In that case the check box
        ' is cleared and locked, and the up-down is set to 1 rather than 0. With a nonzero value
        ' the stored Rc is loaded and every Rc and Rb control is enabled.
        If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBRc = 0 Then
            chkLoopBUseRc.Checked = False
            SetValue(nudLoopBRc, 1)
            chkLoopBUseRc.Enabled = False
            nudLoopBRc.Enabled = False
            lblLoopBRcUnit.Enabled = False

            ' Rb is disabled only for the sense-resistor power stage. A power stage must be
            ' selected here, since ToString is called on SelectedItem, which is Nothing when the
            ' combo has no selection.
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

    ' Action 26.1.10: Update the group tLDCR
    '***** DCR Sense CSref Resistor Tool - part 5 (Leff, LDCR, tLDCR) *****
    ' Reviewed on 8/27/2015
    Private Sub Action_26_1_10()

        ' Get the Loop's Leff
        Dim tempLeff As Single = Equation_26_1_9()
        ' Leff is shown rounded to a whole number. Equation_26_1_10 calls Equation_26_1_9 again,
        ' so Leff is computed twice per refresh.
        txtLoopBLeff.Text = Format$(tempLeff, "0")

        ' Update group tLDCR
        Dim tempLDCR As Single = Equation_26_1_10()
        ' Equation_26_1_9 multiplies by the same DCReff that Equation_26_1_10 divides by, so tLDCR
        ' reduces to (1 - mismatch/100) * tNetwork while DCReff is finite and nonzero. For
        ' example, mismatch 10 and tNetwork 5000 give 4500, whatever the gain or Rb/Rc.
        txtLoopBtLDCR.Text = Format$(tempLDCR, "0")

    End Sub

    ' Action 26.1.11:
    '   When the user changes RB, RC, IsenGain, IsenGainTC
    '***** DCR Sense CSref Resistor Tool - part 1 (LSB, DCReff) *****
    ' Reviewed on 8/27/2015
    Private Sub Action_26_1_11()

        ' Argument 1 selects Loop B in both helpers. LSB depends only on the Loop B power-stage
        ' index, so the result reflects whatever that combo holds at call time.
        Dim tempLSB As Single = CalculateLSB(1)
        Dim tempDCReff As Single = 0.0

        tempDCReff = CalculateDCREff(1, tempLSB)

        ' DCReff is shown with three decimals. For example, LSB 0.15, gain 10, and Rb equal to Rc
        ' with Use Rc checked give 0.15 / 10 * 2 = 0.030.
        txtLoopBDCReff.Text = Format$(tempDCReff, "0.000")

        ' Reprentative of equation 26.14 and 26.15. Doesn't need it's own equation.
        ' Update the group tLDCR
        Action_26_1_10()

    End Sub

    ' Action 26.1.12:
    '   Set the slope correction and PWM window delays for Loop B and queue the registers
    Private Sub Action_26_1_12(ByRef commandList As List(Of RegisterClass))

        ' The values 0, 1 and 3 go into the in-memory register model for the selected group and
        ' device before the same register objects are queued.
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_KSLOPE_CORR, 0)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PWMWIN_DLY, 1)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PWMWIN_TR_DLY, 3)

        ' The registers are appended after whatever the caller already placed in the list, in this
        ' order: slope correction, window delay, window transition delay.
        commandList.Add(SierraB.LP1_KSLOPE_CORR)
        commandList.Add(SierraB.LP1_PWMWIN_DLY)
        commandList.Add(SierraB.LP1_PWMWIN_TR_DLY)

    End Sub

    ' Action 26.1.17:
    '   Select the Loop B power stage and circuit picture from the traveler register
    Private Sub Action_26_1_17()

        ' The traveler register value, together with the sense type, fixes the power-stage
        ' selection, the circuit picture and which DCR and resistor controls are visible.
        Dim tLoopBTravelerReg As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_TRAVELER)

        Select Case cboLoopBCurrentSenseType.SelectedIndex

            ' Sense type 0 accepts only traveler values 0 and 3. Value 3 hides the DCR group but
            ' keeps the resistor group.
            Case 0

                If tLoopBTravelerReg = 0 Then
                    cboLoopBPowerStage.SelectedIndex = 0
                    picLoopBCurrentSenseCircuit.Image = My.Resources.DCRSenseNormal
                    ShowDCRGroupLoopB()
                    ShowResistorGroupLoopB()
                ElseIf tLoopBTravelerReg = 3 Then
                    cboLoopBPowerStage.SelectedIndex = 1
                    picLoopBCurrentSenseCircuit.Image = My.Resources.DCRSenseShunt
                    HideDCRGRoupLoopB()
                    ShowResistorGroupLoopB()
                Else
                    ' Any other traveler value clears the selection and picture, flags the combo
                    ' through SetError and hides both groups.
                    cboLoopBPowerStage.SelectedIndex = -1
                    picLoopBCurrentSenseCircuit.Image = Nothing
                    SetError(cboLoopBPowerStage, "Please select a valid value.")
                    HideDCRGRoupLoopB()
                    HideResistorGroupLoopB()
                End If

            ' Sense type 1 maps traveler values 1, 2 and 4 to power-stage indices 0, 1 and 2.
            Case 1

                If tLoopBTravelerReg = 1 Then
                    cboLoopBPowerStage.SelectedIndex = 0
                    picLoopBCurrentSenseCircuit.Image = My.Resources.Traveler
                    HideDCRGRoupLoopB()
                    HideResistorGroupLoopB()
                ElseIf tLoopBTravelerReg = 2 Then
                    cboLoopBPowerStage.SelectedIndex = 1
                    picLoopBCurrentSenseCircuit.Image = My.Resources.BigRock
                    ShowDCRGroupLoopB()
                    ShowResistorGroupLoopB()
                ElseIf tLoopBTravelerReg = 4 Then
                    cboLoopBPowerStage.SelectedIndex = 2
                    picLoopBCurrentSenseCircuit.Image = My.Resources.Denali
                    HideDCRGRoupLoopB()
                    HideResistorGroupLoopB()
                    ' The Rb trio is shown again after HideResistorGroupLoopB hid it, so this
                    ' stage shows Rb alone. Moving these lines above the Hide call would leave Rb
                    ' hidden.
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

                ' A sense type other than 0 or 1, including no selection (-1), is treated as
                ' invalid whatever the register holds.
                cboLoopBPowerStage.SelectedIndex = -1
                picLoopBCurrentSenseCircuit.Image = Nothing
                HideDCRGRoupLoopB()
                HideResistorGroupLoopB()
                SetError(cboLoopBPowerStage, "Please select a valid value.")

        End Select

    End Sub


#End Region

#End Region

#Region "Equations"

#Region " Equations - Loop B Settings"

    ' Equation 26_1_1: Calculation for Cs
    Private Function Equation_26_1_1() As Single

        Dim tIsenGain As Single = CSng(nudLoopBIsenGain.Value)
        ' The temperature coefficient is scaled by 1/10000 and added to 1, so a TC setting of 3900
        ' gives a factor of 1.39. Cs is then gain * 200 / (1.39 * 1.05).
        Dim tIsenGainTC As Single = 1 + (nudLoopBIsenGainTC.Value / 10000)

        Return tIsenGain * 200 / (tIsenGainTC * 1.05)

    End Function

    ' Equation 26_1_2: Calculation for Lsense
    Private Function Equation_26_1_2() As Single

        Dim tIsenGain As Single = CSng(nudLoopBIsenGain.Value)
        Dim tIsenGainTC As Single = 1 + (nudLoopBIsenGainTC.Value / 10000)

        ' This uses the same gain and TC factor as Equation_26_1_1, with 371 * 1.32 in place of
        ' 200.
        Return tIsenGain * 371 * 1.32 / (tIsenGainTC * 1.05)

    End Function

    ' Equation 26_1_3: Calculation for Rsense
    Private Function Equation_26_1_3() As Single

        Dim tIsenGain As Single = CSng(nudLoopBIsenGain.Value)

        ' Unlike the Cs and Lsense forms, no temperature-coefficient factor is applied here.
        Return tIsenGain * 371 / 1.05

    End Function

    ' Equation 26_1_4: Calculation for Max Ripple Current (At Vin Max)
    Private Function Equation_26_1_4() As Single

        ' Vin max is the LPD_VIN_IUVP_THR register scaled by 0.25, so a register value of 48 gives
        ' 12. A register value of 0 makes tVo / tVInMax non-finite, and the result follows.
        Dim tVInMax As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LPD_VIN_IUVP_THR) * 0.25 ' Vin Max
        Dim tVBoot As Integer = 0
        Dim tVo As Single = 0
        Dim tVIDTableOffset As Integer = 0
        Dim tFsw As Integer = 0
        Dim tOSRATE As Integer = 0
        Dim tLDIVTCLK As Single = 0

        tVBoot = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VBOOT)
        tVIDTableOffset = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VID_TABLE)
        tFsw = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_MAX)
        tOSRATE = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_OSRATE)
        tLDIVTCLK = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_L_DIV_TCLK) * 3.2

        ' A VBoot code of 0 falls back to 1.2. Otherwise the VID table register picks the step:
        ' code 100 gives 100 * 0.005 + 0.25 = 0.75 with the 5mV table and 100 * 0.01 + 0.5 = 1.5
        ' with the 10mV table.
        If tVBoot = 0 Then
            tVo = 1.2
        Else
            If tVIDTableOffset = 1 Then ' 5mV Offset
                tVo = tVBoot * 0.005 + 0.25
            Else ' 10mV Offset (Default)
                tVo = tVBoot * 0.01 + 0.5
            End If
        End If

        ' The per-phase switching frequency comes from SierraBFsw using the LP1_NPH_MAX and
        ' LP1_OSRATE register values. It is multiplied by 1000 below and used as a divisor.
        Dim tFswPerPhase As Single = SierraBFsw(tFsw, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_OSRATE))
        Dim tLDIVTLCK_TIME_NS As Single = tLDIVTCLK

        ' A zero L_DIV_TCLK register would make the last factor divide by zero, so the time falls
        ' back to 0.32.
        If tLDIVTLCK_TIME_NS = 0.0R Then
            tLDIVTLCK_TIME_NS = 0.32 ' TCLK with 25MHz Clock
        End If

        ' Ripple = (1 - Vo/Vin) / (Fsw * 1000) * Vo / (t * 1e-9). With Vo 1.2 and Vin 12 the first
        ' term is 0.9, and the 10 ^ -9 factor converts the nanosecond time.
        Return (1 - tVo / tVInMax) / (tFswPerPhase * 1000) * (tVo / (tLDIVTLCK_TIME_NS * 10 ^ -9))

    End Function

    ' Equation 26_1_5: Calculation for Max Peak Inductor Current
    Private Function Equation_26_1_5() As Single

        Dim tRippleCurrent As Single = Equation_26_1_4()
        Dim tILim As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ICC_MAX)
        Dim tFsw As Integer = 0.0

        tFsw = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_MAX)

        ' The result is half the ripple plus 1.2 times a fifth of the LP1_ICC_MAX register. For
        ' example, ripple 10 and register 100 give 5 + 24 = 29.
        Return tRippleCurrent / 2 + 1.2 * tILim / 5

    End Function

    ' Equation 26_1_6: Calculation for Max Isense Gain
    Private Function Equation_26_1_6() As Integer

        Dim tLDIVTCLK As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_L_DIV_TCLK) * 3.2
        Dim tISENGAIN As Single = CSng(nudLoopBIsenGain.Value)
        Dim tILim As Integer

        ' A zero register value falls back to 0.32, as in Equation_26_1_4, so the divisor below is
        ' nonzero whenever the gain is.
        If tLDIVTCLK = 0.0 Then
            tLDIVTCLK = 0.32
        End If

        ' The Single quotient is rounded to Integer on assignment and capped at 255. Time 0.32 and
        ' gain 10 give 3276.8 / 3.2 = 1024, which clamps to 255. A zero gain makes the quotient
        ' infinite, and the conversion raises OverflowException.
        tILim = 3276.8 / (tLDIVTCLK * tISENGAIN)
        If tILim > 255 Then
            tILim = 255
        End If

        Return tILim

    End Function

    ' Equation 26_1_7: Calculation for Tnetwork (Both Rb and Rc)
    Private Function Equation_26_1_7() As Single

        ' CInt rounds Rb and Rc to whole numbers, and Cb is converted from the selected combo
        ' item, so a numeric Cb entry must be selected.
        Dim tRb As Integer = CInt(nudLoopBRb.Value)
        Dim tRc As Integer = CInt(nudLoopBRc.Value)
        Dim tTemp As Single = CSng(cboLoopBCb.SelectedItem)

        ' CLng widens the product to Long so that large Rb * Rc values cannot overflow Integer.
        ' For example, Rb = Rc = 1000 gives a parallel value of 500, which is then multiplied by
        ' Cb.
        Return (CLng(tRb) * tRc / (tRb + tRc)) * tTemp

    End Function

    ' Equation 26_1_8: Calculation for Tnetwork (Rb Only)
    Private Function Equation_26_1_8() As Single

        Dim tRb As Integer = CInt(nudLoopBRb.Value)
        Dim tTemp As Single = CSng(cboLoopBCb.SelectedItem)

        ' With Rb only, tNetwork is simply Rb times the selected Cb.
        Return tRb * tTemp

    End Function

    ' Equation 26_1_9: Calculate Effective Inductance
    Private Function Equation_26_1_9() As Single

        Dim tMismatch As Integer = CInt(nudLoopBMismatch.Value)
        Dim tTNetwork As Integer = 0

        Try
            ' tNetwork is read from the text box written by Action_26_1_7. Empty or unparsable
            ' text leaves it at 0, which makes Leff 0 instead of raising an error.
            If txtLoopBtNetwork.Text <> "" Then
                tTNetwork = CInt(txtLoopBtNetwork.Text)
            End If
        Catch ex As Exception

        End Try

        ' LSB and DCReff are recomputed from the controls rather than read from txtLoopBDCReff, so
        ' Leff does not inherit that box's three-decimal rounding.
        Dim tLSB As Single = CalculateLSB(1)
        Dim tDCReff As Single = CalculateDCREff(1, tLSB)

        ' The / operator on Integers returns Double in VB, so a mismatch of 10 gives 0.9. DCReff
        ' 0.03 and tNetwork 5000 then give a Leff of 135.
        Return (1 - tMismatch / 100) * tDCReff * tTNetwork

    End Function

    ' Equation 26_1_10: Calculate Group tLDCR
    Private Function Equation_26_1_10() As Single

        Dim tLeff As Single = Equation_26_1_9()
        Dim tLSB As Single = CalculateLSB(1)
        Dim tDCReff As Single = CalculateDCREff(1, tLSB)

        Return tLeff / tDCReff

    End Function

    ' Equation 26_1_11: Calculation for DCR Effective (Rb and Rc)
    Private Function Equation_26_1_11(ByVal LSB As Single) As Single

        Dim tISenGain As Single = CSng(nudLoopBIsenGain.Value)
        Dim tRb As Single = CSng(nudLoopBRb.Value)
        Dim tRc As Single = CSng(nudLoopBRc.Value)

        ' (Rb + Rc) / Rc scales the Rb-only value by the divider ratio. For example, Rb 3000 and
        ' Rc 1000 give a factor of 4, so LSB 0.15 with gain 10 yields 0.06.
        Return LSB / tISenGain * ((tRb + tRc) / tRc)

    End Function

    ' Equation 26_1_12: Calculation for DCR Effective (Rb Only)
    Private Function Equation_26_1_12(ByVal LSB As Single) As Single

        Dim tISenGain As Single = CSng(nudLoopBIsenGain.Value)

        ' With Rb only, DCReff is LSB divided by the Isense gain, for example 0.15 / 10 = 0.015.
        Return LSB / tISenGain

    End Function

    ' Equation 26_1_13: Calculation for Max Isense Gain (Lsense)
    Private Function Equation_26_1_13() As Integer

        Dim tLDIVTCLK As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_L_DIV_TCLK) * 3.2
        Dim tISENGAIN As Single = CSng(nudLoopBIsenGain.Value)
        Dim tILim As Integer

        If tLDIVTCLK = 0.0 Then
            tLDIVTCLK = 0.32
        End If

        ' This is the same limit as Equation_26_1_6, with an extra factor of 4 in the divisor and
        ' a cap of 127. Time 0.32 and gain 1 give 3276.8 / 1.28 = 2560, which clamps to 127.
        tILim = 3276.8 / (tLDIVTCLK * tISENGAIN * 4)
        If tILim > 127 Then
            tILim = 127
        End If

        Return tILim

    End Function

    ' Equation 26_1_14: Calculation for Tnetwork (Lsense)
    Private Function Equation_26_1_14() As Single

        Dim tCs As Integer = 200
        Dim tIsenGainTC As Single = 1 + (nudLoopBIsenGainTC.Value / 10000)

        ' This uses the fixed 200 and the TC factor from Equation_26_1_1 but no 1.05 divisor. For
        ' example, gain 10 with TC 0 gives 2000.
        Return CSng(nudLoopBIsenGain.Value) * tCs / tIsenGainTC ' Lsense Inductor Set
    End Function

#End Region

#End Region

#Region "Helper Methods"

    ''' <summary>
    ''' Loop 0 uses the Loop A check box to choose between Equation_26_11 and Equation_26_12. Loop 1
    ''' uses the Loop B check box to choose between Equation_26_1_11 and Equation_26_1_12. Any other
    ''' loop number returns 0.
    ''' </summary>
    Private Function CalculateDCREff(ByVal loopNumber As Integer, ByVal LSB As Single) As Single

        Dim tDCREff As Single = 0.0

        If loopNumber = 0 Then
            ' Get LoopA's value

            If chkLoopAUseRc.Checked Then
                tDCREff = Equation_26_11(LSB)
            Else
                tDCREff = Equation_26_12(LSB)
            End If

        ElseIf loopNumber = 1 Then
            'Get LoopB's value

            If chkLoopBUseRc.Checked Then
                tDCREff = Equation_26_1_11(LSB)
            Else
                tDCREff = Equation_26_1_12(LSB)
            End If
        End If

        Return tDCREff

    End Function

    'This function replaces Equation_25_3_1 which was used to calculate the LSB value
    Private Function CalculateLSB(ByVal loopNo As Integer) As Single
        Dim temp As Single = 0.0

        ' Loop 0 reads the Loop A power stage, and every other number reads Loop B. Index 0 gives
        ' 0.15, and any other index, including -1 for no selection, gives 0.116666667.
        If loopNo = 0 Then
            If cboLoopAPowerStage.SelectedIndex = 0 Then
                temp = 0.15
            Else
                temp = 0.116666667
            End If
        Else
            If cboLoopBPowerStage.SelectedIndex = 0 Then
                temp = 0.15
            Else
                temp = 0.116666667
            End If
        End If

        Return temp
    End Function

#End Region

#Region "Unedited Methods"

    Private Sub btnCurrentSenseDesignTool_Click(sender As System.Object, e As System.EventArgs) Handles btnCurrentSenseDesignTool.Click
        ' Each click creates a new design-tool form, stores it in frmCurrentSenseDesignTool in
        ' place of any earlier reference, and shows it modelessly.
        frmCurrentSenseDesignTool = New SierraBCurrentSenseDesignTool
        frmCurrentSenseDesignTool.Show()
    End Sub

    ' Show Resistor Group is called to set all DCR Sense group controls to visible
    Private Sub ShowResistorGroup()

        ' Unlike ShowResistorGroupLoopB, the Loop A group covers only the Rc and DCReff controls
        ' and leaves Rb as it is.
        chkLoopAUseRc.Visible = True
        nudLoopARc.Visible = True
        lblLoopARcUnit.Visible = True
        lblLoopADCReff.Visible = True
        txtLoopADCReff.Visible = True
        lblLoopADCReffUnit.Visible = True

    End Sub

    ' Hide Resistor Group is called to set all DCR Sense group controls to invisible
    Private Sub HideResistorGroup()

        chkLoopAUseRc.Visible = False
        nudLoopARc.Visible = False
        lblLoopARcUnit.Visible = False
        lblLoopADCReff.Visible = False
        txtLoopADCReff.Visible = False
        lblLoopADCReffUnit.Visible = False

    End Sub

    ' Show DCR Group is called to set all Res Sense group controls to visible
    Private Sub ShowDCRGroup()

        ' These are the Cb, mismatch, Leff, tLDCR and tNetwork controls, the same set that
        ' ShowDCRGroupLoopB handles for Loop B.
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

    ' Hide DCR Group is called to set all Del Sense group controls to invisible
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
    ''' The Loop B resistor group also covers the Rb label, up-down and unit, unlike the Loop A
    ''' version.
    ''' </summary>
    Private Sub ShowResistorGroupLoopB()
        'Show the resistor group for Loop B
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

    ''' <summary>
    ''' Rb is hidden along with the Rc and DCReff controls, so a caller that needs Rb visible must
    ''' show it again afterwards.
    ''' </summary>
    Private Sub HideResistorGroupLoopB()
        'Hide the resistor group for Loop B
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

    Private Sub ShowDCRGroupLoopB()
        'Show the DCR group for Loop B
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

    ''' <summary>
    ''' This changes visibility only: Action_26_1_7 and Action_26_1_10 still write into these text
    ''' boxes while they are hidden.
    ''' </summary>
    Private Sub HideDCRGRoupLoopB()
        ' Hide the DCR group for Loop B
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

    Private Sub btnHelp_Click(sender As System.Object, e As System.EventArgs)
        ' Opens the help document registered for the current-sense page.
        LaunchHelpFile(SierraBHelpDocuments.CurrentSense)
    End Sub

    Private Sub cboLoopBCurrentSenseType_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboLoopBCurrentSenseType.SelectedIndexChanged

        Dim tComboBox As ComboBox = sender
        Dim tLoopBTravelerReg As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_TRAVELER)

        ' Nothing runs until FormLoaded is True, so a selection change during form load does not
        ' rebuild the power-stage list.
        If FormLoaded = True Then
            Select Case cboLoopBCurrentSenseType.SelectedIndex

                Case 0

                    ' Each branch clears the power-stage error, empties the list and its text, and
                    ' repopulates the entries for that sense type. The entry order matches the
                    ' indices Action_26_1_17 assigns from the traveler register, such as index 1
                    ' being N/A (Sense Resistor) for type 0 and Big Rock for type 1.
                    SetError(cboLoopBPowerStage, "")
                    cboLoopBCurrentSenseType.SelectedIndex = 0
                    cboLoopBPowerStage.Items.Clear()
                    cboLoopBPowerStage.Text = ""
                    cboLoopBPowerStage.Items.Add("N/A (DCR)")
                    cboLoopBPowerStage.Items.Add("N/A (Sense Resistor)")

                Case 1

                    SetError(cboLoopBPowerStage, "")
                    cboLoopBCurrentSenseType.SelectedIndex = 1
                    cboLoopBPowerStage.Items.Clear()
                    cboLoopBPowerStage.Text = ""
                    cboLoopBPowerStage.Items.Add("Traveler/Voyager")
                    cboLoopBPowerStage.Items.Add("Big Rock")
                    cboLoopBPowerStage.Items.Add("Sapphire/Denali")


            End Select

            Action_26_1_15()
            ' DCReff, Leff and tLDCR are recomputed from whichever power stage is selected at this
            ' point. With no selection, CalculateLSB gives 0.116666667.
            Action_26_1_11()
            ' Add a * to the write button
            btnWrite.Text = "Write to device*"
        End If
    End Sub

#End Region

#Region "LOOP B SECTION"

    ''' <summary>
    ''' Copies designer controls into arrays so that code can address them by phase index. Each
    ''' array must already be allocated with enough slots, or the assignments throw. In the Loop A
    ''' phase arrays, slots 0-7 hold the controls suffixed 1-8, while the update and TotalPS arrays
    ''' map slots 0-3 to suffixes 0-3.
    ''' </summary>
    Private Sub BuildControlArray()
        chkLoopAPh(0) = chkLoopAPh1
        chkLoopAPh(1) = chkLoopAPh2
        chkLoopAPh(2) = chkLoopAPh3
        chkLoopAPh(3) = chkLoopAPh4
        chkLoopAPh(4) = chkLoopAPh5
        chkLoopAPh(5) = chkLoopAPh6
        chkLoopAPh(6) = chkLoopAPh7
        chkLoopAPh(7) = chkLoopAPh8

        'chkLoopAUpdate Array
        chkLoopAUpdate(0) = chkLoopAUpdate0
        chkLoopAUpdate(1) = chkLoopAUpdate1
        chkLoopAUpdate(2) = chkLoopAUpdate2
        chkLoopAUpdate(3) = chkLoopAUpdate3

        txtLoopACalIoffset(0) = txtLoopACalIoffset1
        txtLoopACalIoffset(1) = txtLoopACalIoffset2
        txtLoopACalIoffset(2) = txtLoopACalIoffset3
        txtLoopACalIoffset(3) = txtLoopACalIoffset4
        txtLoopACalIoffset(4) = txtLoopACalIoffset5
        txtLoopACalIoffset(5) = txtLoopACalIoffset6
        txtLoopACalIoffset(6) = txtLoopACalIoffset7
        txtLoopACalIoffset(7) = txtLoopACalIoffset8

        txtLoopACalGain(0) = txtLoopACalGain1
        txtLoopACalGain(1) = txtLoopACalGain2
        txtLoopACalGain(2) = txtLoopACalGain3
        txtLoopACalGain(3) = txtLoopACalGain4
        txtLoopACalGain(4) = txtLoopACalGain5
        txtLoopACalGain(5) = txtLoopACalGain6
        txtLoopACalGain(6) = txtLoopACalGain7
        txtLoopACalGain(7) = txtLoopACalGain8

        lblLoopACalIoffsetUnit(0) = lblLoopACalIoffsetUnit1
        lblLoopACalIoffsetUnit(1) = lblLoopACalIoffsetUnit2
        lblLoopACalIoffsetUnit(2) = lblLoopACalIoffsetUnit3
        lblLoopACalIoffsetUnit(3) = lblLoopACalIoffsetUnit4
        lblLoopACalIoffsetUnit(4) = lblLoopACalIoffsetUnit5
        lblLoopACalIoffsetUnit(5) = lblLoopACalIoffsetUnit6
        lblLoopACalIoffsetUnit(6) = lblLoopACalIoffsetUnit7
        lblLoopACalIoffsetUnit(7) = lblLoopACalIoffsetUnit8

        lblLoopAIOffsetUnit(0) = lblLoopAIoffsetUnit1
        lblLoopAIOffsetUnit(1) = lblLoopAIoffsetUnit2
        lblLoopAIOffsetUnit(2) = lblLoopAIoffsetUnit3
        lblLoopAIOffsetUnit(3) = lblLoopAIoffsetUnit4
        lblLoopAIOffsetUnit(4) = lblLoopAIoffsetUnit5
        lblLoopAIOffsetUnit(5) = lblLoopAIoffsetUnit6
        lblLoopAIOffsetUnit(6) = lblLoopAIoffsetUnit7
        lblLoopAIOffsetUnit(7) = lblLoopAIoffsetUnit8

        txtLoopATotalPS(0) = txtLoopATotalPS0
        txtLoopATotalPS(1) = txtLoopATotalPS1
        txtLoopATotalPS(2) = txtLoopATotalPS2
        txtLoopATotalPS(3) = txtLoopATotalPS3

        nudLoopAIoffset(0) = nudLoopAIOffset1
        nudLoopAIoffset(1) = nudLoopAIOffset2
        nudLoopAIoffset(2) = nudLoopAIOffset3
        nudLoopAIoffset(3) = nudLoopAIOffset4
        nudLoopAIoffset(4) = nudLoopAIOffset5
        nudLoopAIoffset(5) = nudLoopAIOffset6
        nudLoopAIoffset(6) = nudLoopAIOffset7
        nudLoopAIoffset(7) = nudLoopAIOffset8

        nudLoopAGain(0) = nudLoopAGain1
        nudLoopAGain(1) = nudLoopAGain2
        nudLoopAGain(2) = nudLoopAGain3
        nudLoopAGain(3) = nudLoopAGain4
        nudLoopAGain(4) = nudLoopAGain5
        nudLoopAGain(5) = nudLoopAGain6
        nudLoopAGain(6) = nudLoopAGain7
        nudLoopAGain(7) = nudLoopAGain8

        nudLoopATotalPS(0) = nudLoopATotalPS0
        nudLoopATotalPS(1) = nudLoopATotalPS1
        nudLoopATotalPS(2) = nudLoopATotalPS2
        nudLoopATotalPS(3) = nudLoopATotalPS3

        'chkLoopBPh Array
        chkLoopBPh(0) = chkLoopBPh1
        chkLoopBPh(1) = chkLoopBPh2
        chkLoopBPh(2) = chkLoopBPh3
        chkLoopBPh(3) = chkLoopBPh4

        'chkLoopBUpdate Array
        chkLoopBUpdate(0) = chkLoopBUpdate0
        chkLoopBUpdate(1) = chkLoopBUpdate1
        chkLoopBUpdate(2) = chkLoopBUpdate2
        chkLoopBUpdate(3) = chkLoopBUpdate3


        ' The Loop B arrays hold four entries each, with the same slot-to-suffix offsets as Loop
        ' A.
        txtLoopBCalIoffset(0) = txtLoopBCalIoffset1
        txtLoopBCalIoffset(1) = txtLoopBCalIoffset2
        txtLoopBCalIoffset(2) = txtLoopBCalIoffset3
        txtLoopBCalIoffset(3) = txtLoopBCalIoffset4

        txtLoopBCalGain(0) = txtLoopBCalGain1
        txtLoopBCalGain(1) = txtLoopBCalGain2
        txtLoopBCalGain(2) = txtLoopBCalGain3
        txtLoopBCalGain(3) = txtLoopBCalGain4

        lblLoopBCalIoffsetUnit(0) = lblLoopBCalIoffsetUnit1
        lblLoopBCalIoffsetUnit(1) = lblLoopBCalIoffsetUnit2
        lblLoopBCalIoffsetUnit(2) = lblLoopBCalIoffsetUnit3
        lblLoopBCalIoffsetUnit(3) = lblLoopBCalIoffsetUnit4

        lblLoopBIoffsetUnit(0) = lblLoopBIoffsetUnit1
        lblLoopBIoffsetUnit(1) = lblLoopBIoffsetUnit2
        lblLoopBIoffsetUnit(2) = lblLoopBIoffsetUnit3
        lblLoopBIoffsetUnit(3) = lblLoopBIoffsetUnit4

        txtLoopBTotalPS(0) = txtLoopBTotalPS0
        txtLoopBTotalPS(1) = txtLoopBTotalPS1
        txtLoopBTotalPS(2) = txtLoopBTotalPS2
        txtLoopBTotalPS(3) = txtLoopBTotalPS3

        nudLoopBIoffset(0) = nudLoopBIoffset1
        nudLoopBIoffset(1) = nudLoopBIoffset2
        nudLoopBIoffset(2) = nudLoopBIoffset3
        nudLoopBIoffset(3) = nudLoopBIoffset4


        nudLoopBGain(0) = nudLoopBGain1
        nudLoopBGain(1) = nudLoopBGain2
        nudLoopBGain(2) = nudLoopBGain3
        nudLoopBGain(3) = nudLoopBGain4

        nudLoopBTotalPS(0) = nudLoopBTotalPS0
        nudLoopBTotalPS(1) = nudLoopBTotalPS1
        nudLoopBTotalPS(2) = nudLoopBTotalPS2
        nudLoopBTotalPS(3) = nudLoopBTotalPS3

    End Sub

#End Region


End Class
