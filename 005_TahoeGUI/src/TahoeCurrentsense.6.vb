' Loop B current-sense calculations for a Windows Forms window, kept in one part of a partial form
' class. Equation functions read the loop B input controls and cached device registers through
' UsbCommandModule.GetRegisterValue and return numbers. Action methods put those numbers into
' read-only text boxes, or write them back with UpdateRegisterValue and append the touched
' registers to the caller's commandList so the caller can send them. Some calls must happen in
' order: Action_26_1_7 writes txtLoopBtNetwork before Action_26_1_10, whose Equation_26_1_9 parses
' that same text back. The Show/Hide helpers toggle control groups for loop A and loop B, and two
' click handlers open the design tool and the help file.
Partial Public Class TahoeCurrentSense
    Inherits System.Windows.Forms.Form

    '-----------------------------------Loop B Calculations------------------------------------------
    '------------------------------------------------------------------------------------------------
#Region "Loop B Calcualtions"

#Region "Action Equations"

    ''' <summary>
    ''' Writes the loop B APC gain code into the channel APC registers that the current LOOP_MODE
    ''' value uses, then picks the slope register formula from the doubler setting. Mode 0 writes
    ''' CH7 and CH8, mode 2 writes CH5 to CH8, and mode 3 writes CH4 and CH8. Any other mode writes
    ''' nothing.
    ''' </summary>
    Private Sub Action_26_1_1(ByRef commandList As List(Of RegisterClass))

        Dim switchingMode As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, _
                                                                         SelectedDeviceIndex, _
                                                                         TahoeRegisterModule.Tahoe.LOOP_MODE)

        ' The APC code comes from the loop B gain control, so that control must hold its final
        ' value before this action runs.
        Dim apcValueLoopB As Integer = UtilityModule.CalculateAPCRegisterValue(nudLoopBIsenGain.Value)

        'put apc value into correct registers depending on number of
        'phases used.
        If switchingMode = 0 Then
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                 TahoeRegisterModule.Tahoe.CH7_APC, apcValueLoopB)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                 TahoeRegisterModule.Tahoe.CH8_APC, apcValueLoopB)
        ElseIf switchingMode = 2 Then
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                 TahoeRegisterModule.Tahoe.CH5_APC, apcValueLoopB)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                 TahoeRegisterModule.Tahoe.CH6_APC, apcValueLoopB)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                 TahoeRegisterModule.Tahoe.CH7_APC, apcValueLoopB)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                 TahoeRegisterModule.Tahoe.CH8_APC, apcValueLoopB)
        ElseIf switchingMode = 3 Then
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                 TahoeRegisterModule.Tahoe.CH4_APC, apcValueLoopB)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                 TahoeRegisterModule.Tahoe.CH8_APC, apcValueLoopB)
        End If

        ' All five APC registers are queued whatever the mode, so the channels this mode did not
        ' update are sent with whatever value is already cached for them.
        commandList.Add(TahoeRegisterModule.Tahoe.CH4_APC)
        commandList.Add(TahoeRegisterModule.Tahoe.CH5_APC)
        commandList.Add(TahoeRegisterModule.Tahoe.CH6_APC)
        commandList.Add(TahoeRegisterModule.Tahoe.CH7_APC)
        commandList.Add(TahoeRegisterModule.Tahoe.CH8_APC)

        Dim lp1KslopeDidv As Integer


        ' A doubler setting of 1 selects Equation_26_1_6. Any other value selects
        ' Equation_26_1_13, which divides by an extra factor of 4, so it gives about a quarter of
        ' the code for the same inputs before the 127 clamp.
        If UsbCommandModule. _
            GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                             TahoeRegisterModule.Tahoe.LP1_DOUBLER_MODE_N_CFG) = 1 Then

            lp1KslopeDidv = Equation_26_1_6()

        Else

            lp1KslopeDidv = Equation_26_1_13()

        End If

        UsbCommandModule. _
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                    TahoeRegisterModule.Tahoe.LP1_KSLOPE_DIDV, lp1KslopeDidv)

        ' The slope register is queued after the APC registers, so the caller sends it last.
        commandList.Add(TahoeRegisterModule.Tahoe.LP1_KSLOPE_DIDV)

    End Sub

    Private Sub Action_26_1_2()
        ' Resets the loop B gain control to the value that UtilityModule.CalculateAPC returns for
        ' argument 1.
        UtilityModule.SetValue(nudLoopBIsenGain, UtilityModule.CalculateAPC(1))

    End Sub

    ''' <summary>
    ''' Picks the Imax capability formula by comparing the selected power stage text with fixed
    ''' strings, so these strings must match the combo box items exactly. It also relabels the Rc
    ''' checkbox and DCReff label to suit.
    ''' </summary>
    Private Sub Action_26_1_5()

        'method changed to set Imax values based on boards used.
        Dim Imax As Single = 0

        If cboLoopBPowerStage.SelectedItem = "N/A (DCR)" Then
            Imax = Equation_26_1_1()

            chkLoopBUseRc.Text = "Use Rc"
            lblLoopBDCReff.Text = "DCReff@25°C"

        ElseIf cboLoopBPowerStage.SelectedItem = "Big Rock" Then
            Imax = Equation_26_1_2()

            chkLoopBUseRc.Text = "Use Rc"
            lblLoopBDCReff.Text = "DCReff@25°C"

        ElseIf cboLoopBPowerStage.SelectedItem = "Traveler/Voyager" Then
            ' This branch leaves the checkbox and label text as the previous selection set them.
            Imax = Equation_26_1_3()

        Else
            ' Any other stage text, including no selection, uses the formula without the 1.05
            ' divisor and switches the labels to the Rc/Rb wording.
            Imax = Equation_26_1_14()
            chkLoopBUseRc.Text = "Use Rc/Rb"
            lblLoopBDCReff.Text = "Reff@25°C"


        End If

        txtLoopBImaxCapability.Text = Format(Imax, "###")
    End Sub

    Private Sub Action_26_1_6()

        ' The requirement chains Equation_26_1_5 into Equation_26_1_4, so it depends on several
        ' loop registers as well as the form controls.
        Dim Imax As Single = Equation_26_1_5()
        txtLoopBImaxRequirement.Text = Format(Imax, "0")

    End Sub

    ''' <summary>
    ''' Works out the sense network time constant with or without Rc, according to the checkbox, and
    ''' enables the Rc input only when it is used.
    ''' </summary>
    Private Sub Action_26_1_7()
        Dim dcrSense As Single = 0

        If chkLoopBUseRc.Checked = True Then
            dcrSense = Equation_26_1_7()
            nudLoopBRc.Enabled = True
            lblLoopBRcUnit.Enabled = True
        Else
            dcrSense = Equation_26_1_8()
            nudLoopBRc.Enabled = False
            lblLoopBRcUnit.Enabled = False

        End If

        ' This text is the network time constant that Equation_26_1_9 later parses as an Integer,
        ' so it is written as a whole number.
        txtLoopBtNetwork.Text = Format(dcrSense, "0")

        ' Called here so that Leff and tLDCR are recomputed from the time constant just written.
        Action_26_1_10()

    End Sub

    Private Sub Action_26_1_10()
        Dim Leff As Single = Equation_26_1_9()
        txtLoopBLeff.Text = Format(Leff, "0")

        Dim tLDCR As Single = Equation_26_1_10()

        txtLoopBtLDCR.Text = Format(tLDCR, "0")

    End Sub

    ''' <summary>
    ''' Computes the effective DCR from the power stage LSB and the resistor inputs, shows it to
    ''' three decimals, then refreshes Leff and tLDCR, which depend on it.
    ''' </summary>
    Private Sub Action_26_1_11()
        Dim LSB As Single = CalculateLSB(1)

        Dim DCREff As Single = 0
        DCREff = CalculateDCREff(1, LSB)

        txtLoopBDCReff.Text = Format(DCREff, "0.000")

        Action_26_1_10()

    End Sub

    ''' <summary>
    ''' Writes fixed loop B slope-correction, PWM window delay and tracking register values, and
    ''' queues all seven registers on commandList. Only the three KTRACK_TR, KTRACK_ON and
    ''' KTRACK_HIZ values depend on the power stage selection.
    ''' </summary>
    Private Sub Action_26_1_12(ByRef commandList As List(Of RegisterClass))

        UsbCommandModule. _
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                TahoeRegisterModule.Tahoe.LP1_KSLOPE_CORR, _
                                0)

        UsbCommandModule. _
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                TahoeRegisterModule.Tahoe.LP1_PWMWIN_DLY, _
                                1)
        UsbCommandModule. _
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                TahoeRegisterModule.Tahoe.LP1_PWMWIN_TR_DLY, _
                                3)
        UsbCommandModule. _
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                TahoeRegisterModule.Tahoe.LP1_KTRACK_OFF, _
                                4)
        'loop B power stage
        If cboLoopBPowerStage.SelectedIndex = 0 Then
            UsbCommandModule. _
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                    TahoeRegisterModule.Tahoe.LP1_KTRACK_TR, _
                                    1)
            UsbCommandModule. _
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                    TahoeRegisterModule.Tahoe.LP1_KTRACK_ON, _
                                    1)
            UsbCommandModule. _
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                    TahoeRegisterModule.Tahoe.LP1_KTRACK_HIZ, _
                                    1)
        Else
            UsbCommandModule. _
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                    TahoeRegisterModule.Tahoe.LP1_KTRACK_TR, _
                                    4)
            UsbCommandModule. _
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                    TahoeRegisterModule.Tahoe.LP1_KTRACK_ON, _
                                    4)
            UsbCommandModule. _
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                    TahoeRegisterModule.Tahoe.LP1_KTRACK_HIZ, _
                                    4)

        End If

        commandList.Add(TahoeRegisterModule.Tahoe.LP1_KSLOPE_CORR)
        commandList.Add(TahoeRegisterModule.Tahoe.LP1_PWMWIN_DLY)
        commandList.Add(TahoeRegisterModule.Tahoe.LP1_PWMWIN_TR_DLY)
        commandList.Add(TahoeRegisterModule.Tahoe.LP1_KTRACK_OFF)
        commandList.Add(TahoeRegisterModule.Tahoe.LP1_KTRACK_TR)
        commandList.Add(TahoeRegisterModule.Tahoe.LP1_KTRACK_ON)
        commandList.Add(TahoeRegisterModule.Tahoe.LP1_KTRACK_HIZ)
    End Sub

    ''' <summary>
    ''' Syncs the power stage combo box, the circuit picture and the visible control groups with the
    ''' sense type and the LP1_TRAVELER register. Every combination not matched below clears the
    ''' power stage, removes the picture, hides both groups and flags the combo box with an error.
    ''' </summary>
    Private Sub Action_26_1_17()

        'get traveler registers
        Dim traveler As Integer = UsbCommandModule. _
                                GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_TRAVELER)

        'to display correct einfo image, set correct power stage in correct cb box
        Select Case cboLoopBCurrentSenseType.SelectedIndex
            ' Sense type 0 accepts traveler values 0 and 3. Value 0 gives stage index 0 with the
            ' normal DCR picture and both groups, and value 3 gives stage index 1 with the shunt
            ' picture and only the resistor group.
            Case 0      'N/A(DCR) selected
                'stage stage to correct index, set correct mage and show/hide correct gui
                If traveler = 0 Then 'NA DCR selected
                    cboLoopBPowerStage.SelectedIndex = 0
                    picLoopBCurrentSenseCircuit.Image = My.Resources.DCRSenseNormal
                    ShowDCRGroupLoopB()
                    ShowResistorGroupLoopB()
                ElseIf traveler = 3 Then 'DCR Shunt seleted
                    cboLoopBPowerStage.SelectedIndex = 1
                    picLoopBCurrentSenseCircuit.Image = My.Resources.DCRSenseShunt
                    HideDCRGRoupLoopB()
                    ShowResistorGroupLoopB()
                Else
                    'if traveler board and bg rock board are not connected, set power stage cb box to nothing, set image to none, and display no gui
                    cboLoopBPowerStage.SelectedIndex = -1
                    picLoopBCurrentSenseCircuit.Image = Nothing
                    SetError(cboLoopBPowerStage, "Please select a valid value.")
                    HideDCRGRoupLoopB()
                    HideResistorGroupLoopB()

                End If

            ' Sense type 1 accepts traveler values 1 and 2. Value 1 gives stage index 0 with both
            ' groups hidden, and value 2 gives stage index 1 with both groups shown.
            Case 1          'TRD selected 
                'if traveler board is connected to output stage for loop B, set power stage cb box to traveler tab, set image to traveler daigram, and display correct gui
                If traveler = 1 Then
                    cboLoopBPowerStage.SelectedIndex = 0 'this code will display the correct picture and GUI
                    picLoopBCurrentSenseCircuit.Image = My.Resources.Traveler
                    HideDCRGRoupLoopB()
                    HideResistorGroupLoopB()
                    'if bg rock board is connected to output stage for loop B, set power stage cb box to bg rock tab, set image to big rock daigram, and display correct gui
                ElseIf traveler = 2 Then
                    cboLoopBPowerStage.SelectedIndex = 1 'this code will display the correct picture and GUI
                    picLoopBCurrentSenseCircuit.Image = My.Resources.BigRock
                    ShowDCRGroupLoopB()
                    ShowResistorGroupLoopB()
                Else
                    cboLoopBPowerStage.SelectedIndex = -1
                    picLoopBCurrentSenseCircuit.Image = Nothing
                    HideDCRGRoupLoopB()
                    HideResistorGroupLoopB()
                    SetError(cboLoopBPowerStage, "Please select a valid value.")
                End If

            Case Else   'indexes larger than 1 for cboLoopBCurrentSenseType
                'if none of them are connected to output stage, set power stage cb box to nothing, set image to none, and display no gui
                cboLoopBPowerStage.SelectedIndex = -1
                picLoopBCurrentSenseCircuit.Image = Nothing
                HideDCRGRoupLoopB()
                HideResistorGroupLoopB()
                SetError(cboLoopBPowerStage, "Please select a valid value.")
        End Select

    End Sub
#End Region
#Region "Imax Requirement Calculation"

    ''' <summary>
    ''' Imax capability for the DCR stage: gain × 200 / ((1 + TC/10000) × 1.05). For example, gain 1
    ''' and TC 0 give 200 / 1.05 ≈ 190.5, and TC 3900 raises the divisor to 1.39 × 1.05.
    ''' </summary>
    Private Function Equation_26_1_1() As Single      'LM3d_ISEN_GAIN /** LP1 Current Sense Gain [ALIAS TO LP1_ISEN_GAIN] */
        Dim lp1Icc_Imon_Const As Integer = 200

        Dim temp As Single = CSng(1 + nudLoopBIsenGainTC.Value / 10000)

        Return CSng(nudLoopBIsenGain.Value) * lp1Icc_Imon_Const / (temp * 1.05)

    End Function

#End Region 'verified
#Region "Imax Capability"

    ''' <summary>
    ''' Same shape as Equation_26_1_1, but with constant 293 and an extra factor of 1.32. With gain
    ''' 1 and TC 0 it gives 293 × 1.32 / 1.05 ≈ 368.3.
    ''' </summary>
    Private Function Equation_26_1_2() As Single          'LM3d_ISEN_GAIN
        Dim lp1Icc_Imon_Const As Integer

        lp1Icc_Imon_Const = 293

        Dim temp As Single = CSng(1 + nudLoopBIsenGainTC.Value / 10000)

        Return CSng(nudLoopBIsenGain.Value) * lp1Icc_Imon_Const * 1.32 / (temp * 1.05)
    End Function

#End Region 'verified
#Region "ImaxCapability Big Rock "

    ''' <summary>
    ''' Unlike the other capability formulas, it has no temperature coefficient term. With gain 1 it
    ''' gives 293 / 1.05 ≈ 279.
    ''' </summary>
    Private Function Equation_26_1_3() As Single      'LM3D_ISEN_GAIN

        Dim lp1Icc_Imon_Const As Integer = 293

        Return CSng(nudLoopBIsenGain.Value) * lp1Icc_Imon_Const / 1.05

    End Function


#End Region
#Region "Imax Requirement"

    ''' <summary>
    ''' Peak sample current from the minimum output voltage, the undervoltage input threshold, the
    ''' switching period and the dead time.
    ''' </summary>
    Private Function Equation_26_1_4() As Single
        ' The raw threshold register is scaled by 0.25 to get volts.
        Dim vinIUVPThr As Single = UsbCommandModule. _
                            GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LPD_VIN_IUVP_THR) * 0.25 'Iusb , already Converted

        Dim voutCap As Integer = 0
        Dim voutMin As Single = 0
        Dim vs As Integer = 0        'IsVsEnabled
        Dim nphMax As Integer = 0
        Dim vbooTV As Integer = 0

        voutCap = UsbCommandModule. _
                            GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_VBOOT)

        vbooTV = UsbCommandModule. _
                            GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_VID_TABLE)

        nphMax = UsbCommandModule. _
                            GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_NPH_MAX)

        vs = UsbCommandModule. _
                GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_OSRATE)


        Dim tDeadPu As Single = UsbCommandModule. _
                    GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_L_DIV_TCLK) * 3.2

        'Figure 6.4.2-1 and 6.4.2-2
        If voutCap = 0 Then
            voutMin = 1.2F
        ElseIf vbooTV = 1 Then   'VID TABLE A
            voutMin = (voutCap) * 0.005 + 0.25
        Else  'VID TABLE B
            voutMin = (voutCap) * 0.01 + 0.5
        End If 'voutcap=0

        ' The period comes from TahoeModule.TahoeFsw, given the maximum phase count and the OSRATE
        ' register.
        Dim tSw As Single = TahoeModule.TahoeFsw(nphMax, UsbCommandModule. _
                GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_OSRATE))

        Dim tDeadPuNs As Single = tDeadPu
        ' A zero dead time would make the divisor zero, so 0.32 is used instead. The value is
        ' scaled by 1e-9, so it is treated as nanoseconds.
        If tDeadPuNs = 0.0 Then tDeadPuNs = 0.32F

        ' Computed as (1 − Vmin/Vin) / (tSw × 1000) × Vmin / tDead. A larger output voltage raises
        ' the second factor and lowers the first.
        Return (1 - voutMin / vinIUVPThr) / (tSw * 1000.0F) * (voutMin / (tDeadPuNs * System.Math.Pow(10, -9)))

    End Function


#End Region

#Region " Imax Requirement LM3S_ICC_SCALE_CNT LM3S_NPH "

    ''' <summary>
    ''' Imax requirement is half the peak sample current plus 1.2 × ICC_MAX / 5. For example, an
    ''' ICC_MAX of 100 adds 24 to half of Equation_26_1_4's result.
    ''' </summary>
    Private Function Equation_26_1_5() As Single
        Dim ipk_sample As Single = Equation_26_1_4()
        Dim iccMaxSet As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_ICC_MAX)

        Dim nph As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_NPH_MAX)

        Return ipk_sample / 2 + 1.2 * iccMaxSet / 5.0

    End Function


#End Region
#Region "Loop B Equations_26_1_6- Loop B-Slope Register Value"

    ''' <summary>
    ''' Slope code used when the doubler setting is 1: 3276.8 / (tDead × gain), rounded by CInt and
    ''' capped at 127.
    ''' </summary>
    Private Function Equation_26_1_6() As Integer

        Dim tDeadPu As Single = UsbCommandModule. _
                    GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_L_DIV_TCLK) * 3.2

        Dim ISen_gain As Single = CSng(nudLoopBIsenGain.Value)
        Dim lsTmp As Integer
        ' A zero dead-time register would divide by zero, so 0.32 is used instead. With gain 10
        ' that gives 3276.8 / 3.2 = 1024, which clamps to 127.
        If tDeadPu = 0.0 Then tDeadPu = 0.32

        ' Example: register 10 gives tDead 32, and gain 1 gives 102.4, which CInt rounds to 102.
        ' The result has no lower bound, so a very large tDead × gain can round it down to 0.
        lsTmp = CInt(3276.8 / (tDeadPu * ISen_gain))

        If lsTmp > 127 Then lsTmp = 127

        Return lsTmp


    End Function

#End Region
#Region "ActionEquation_26_1_7- txtLoopBDcrSense"

    ''' <summary>
    ''' Time constant with Rc: the parallel value Rb·Rc/(Rb+Rc) times the selected Cb. For example,
    ''' Rb 1000, Rc 1000 and Cb 0.1 give 500 × 0.1 = 50.
    ''' </summary>
    Private Function Equation_26_1_7() As Single
        Dim rb As Integer = nudLoopBRb.Value
        Dim rc As Integer = nudLoopBRc.Value
        Dim Cb As Single = CType(cboLoopBCb.SelectedItem, Single)

        ' CLng makes the resistor product a Long, so large Rb and Rc values do not overflow
        ' Integer before the division.
        Return ((CLng(rb) * rc) / (rb + rc)) * Cb

    End Function

#End Region

#Region "Equation_26_1_8- txtLoopBDcrSense No Rc"

    ''' <summary>
    ''' Time constant without Rc is simply Rb × Cb. The selected Cb item is converted to Single, so
    ''' the list items must be numeric.
    ''' </summary>
    Private Function Equation_26_1_8() As Single
        Dim rb As Integer = nudLoopBRb.Value
        Dim Cb As Single = CType(cboLoopBCb.SelectedItem, Single)

        Return rb * Cb

    End Function

#End Region

#Region "Equation_26_1_9- txtLoopBCal"

    ''' <summary>
    ''' Effective inductance is (1 − mismatch%/100) × DCReff × the network time constant. For
    ''' example, a mismatch of 10 scales the product by 0.9.
    ''' </summary>
    Private Function Equation_26_1_9() As Single
        Dim mismatch As Integer = nudLoopBMismatch.Value
        ' The time constant is parsed back from the text that Action_26_1_7 wrote, so that action
        ' must run first for this value to be current.
        Dim tnetwork As Integer = txtLoopBtNetwork.Text
        Dim LSB As Single = CalculateLSB(1)
        Dim DCREff As Single = CalculateDCREff(1, LSB)

        Return (1 - mismatch / 100.0) * DCREff * tnetwork

    End Function

#End Region

#Region "Equation_26_1_10 -TxtLoopBCal"

    ''' <summary>
    ''' Divides Equation_26_1_9 by the same DCReff it multiplied in, so the result reduces to (1 −
    ''' mismatch/100) × tnetwork. For example, 10% mismatch and 500 give 450.
    ''' </summary>
    Private Function Equation_26_1_10() As Single
        Dim Leff As Single = Equation_26_1_9()
        Dim LSB As Single = CalculateLSB(1)
        Dim DCREff As Single = CalculateDCREff(1, LSB)

        Return Leff / DCREff

    End Function

#End Region

#Region "Equation_26_1_11- txtLoopBDCReff"

    ''' <summary>
    ''' DCReff with Rc in the network is (LSB / gain) × (Rb + Rc) / Rc. For example, LSB 0.15, gain
    ''' 5, Rb 1000 and Rc 3000 give 0.03 × 4/3 = 0.04.
    ''' </summary>
    Private Function Equation_26_1_11(ByVal LSB As Single) As Single
        Dim RiL As Single = nudLoopBIsenGain.Value        'LM3D_Isen_gain, LB
        Dim InoiseGain As Single = nudLoopBRb.Value    'LM3D_Isen_Rs2m(VBB1)
        Dim InoiseDiv As Single = nudLoopBRc.Value     'LM3D_Isen_Rs2p

        Return (LSB / RiL) * ((InoiseGain + InoiseDiv) / InoiseDiv)

    End Function

#End Region

#Region "Equation_26_1_12- No Rc"

    ''' <summary>
    ''' Without Rc, the divider term drops out and DCReff is just LSB / gain.
    ''' </summary>
    Private Function Equation_26_1_12(ByVal LSB As Single) As Single
        Dim RiL As Single = nudLoopBIsenGain.Value        'LM3D_Isen_gain, RsB

        Return LSB / RiL

    End Function

#End Region

#Region "Loop B Equations-Loop B -NonSlope Register Value"


    ''' <summary>
    ''' Slope code when the doubler setting is not 1: the same as Equation_26_1_6 with an extra
    ''' factor of 4 in the divisor, capped at 127. With a zero register and gain 1 it gives 3276.8 /
    ''' 1.28 = 2560, which clamps to 127.
    ''' </summary>
    Private Function Equation_26_1_13() As Integer

        'KSLOPE_DIPV is loop based                 'LM3D_KSLOPE_DIDV
        Dim tDeadPu As Single = UsbCommandModule. _
            GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_L_DIV_TCLK) * 3.2

        Dim ISen_gain As Single = CSng(nudLoopBIsenGain.Value)
        Dim lsTmp As Integer
        If tDeadPu = 0.0 Then tDeadPu = 0.32

        lsTmp = CInt(3276.8 / (tDeadPu * ISen_gain * 4))
        If lsTmp > 127 Then lsTmp = 127

        Return lsTmp


    End Function

#End Region

#Region "Loop B ActionAction_26_1_13  txtLoopBImax"

    ''' <summary>
    ''' Same as Equation_26_1_1 without the 1.05 divisor. This is the fallback for power stages not
    ''' named in Action_26_1_5.
    ''' </summary>
    Private Function Equation_26_1_14() As Single      'LM3d_ISEN_GAIN /** LP1 Current Sense Gain [ALIAS TO LP1_ISEN_GAIN] */
        Dim lp1Icc_Imon_Const As Integer = 200

        Dim temp As Single = CSng(1 + nudLoopBIsenGainTC.Value / 10000)

        Return CSng(nudLoopBIsenGain.Value) * lp1Icc_Imon_Const / temp


    End Function

#End Region


    ''' <summary>
    ''' Dispatches on loop number: 0 uses Equation_26_11 or Equation_26_12 for loop A, and 1 uses
    ''' the loop B equations. The Rc checkbox of that loop chooses between the two. Any other loop
    ''' number returns 0.
    ''' </summary>
    Private Function CalculateDCREff(ByVal loopNumber As Integer, ByVal LSB As Single) As Single

        Dim DCREff As Single = 0

        If loopNumber = 0 Then
            If chkLoopAUseRc.Checked = True Then
                DCREff = Equation_26_11(LSB)
            Else
                DCREff = Equation_26_12(LSB)
            End If
        ElseIf loopNumber = 1 Then
            If chkLoopBUseRc.Checked = True Then
                DCREff = Equation_26_1_11(LSB)
            Else
                DCREff = Equation_26_1_12(LSB)
            End If
        End If

        Return DCREff

    End Function

    ''' <summary>
    ''' The LSB depends only on whether the loop's power stage index is 0, which gives 0.15. Every
    ''' other index, including -1, gives about 0.0967. Any loop number other than 0 is treated as
    ''' loop B.
    ''' </summary>
    Private Function CalculateLSB(ByVal loopNo As Integer) As Single
        Dim LSB As Single = 0

        If loopNo = 0 Then
            If cboLoopAPowerStage.SelectedIndex = 0 Then
                LSB = 0.15
            Else
                LSB = 0.0966666666666667
            End If
        Else
            If cboLoopBPowerStage.SelectedIndex = 0 Then
                LSB = 0.15
            Else
                LSB = 0.0966666666666667
            End If
        End If

        CalculateLSB = LSB

    End Function

#End Region '-----------------------------------End LoopB Calculation----------------------------------
    '------------------------------------------------------------------------------------------------

    Private Sub btnCurrentSenseDesignTool_Click(ByVal sender As System.Object, _
                                                ByVal e As System.EventArgs) _
            Handles btnCurrentSenseDesignTool.Click

        ' The design tool form is created only once and then reused. Its DCR input is seeded from
        ' the loop A DCReff text only at creation, so later changes to that text are not passed
        ' on.
        If frmCurrentSenseDesignTool Is Nothing Then

            frmCurrentSenseDesignTool = New TahoeCurrentSenseDesignTool

            With frmCurrentSenseDesignTool

                UtilityModule.SetValue(.nudDCR, txtLoopADCReff.Text)

            End With

        End If

        ' A second click brings an open tool window forward instead of opening another one.
        If frmCurrentSenseDesignTool.Visible Then

            frmCurrentSenseDesignTool.BringToFront()

        Else

            frmCurrentSenseDesignTool.Show()

        End If

    End Sub

#Region "Gui Updates"

#Region "Show Hide Gui"

    ''' <summary>
    ''' Shows the loop A resistor and DCReff controls, mirroring ShowResistorGroupLoopB for loop A.
    ''' </summary>
    Private Sub ShowResistorGroup()
        lblLoopARb.Visible = True
        nudLoopARb.Visible = True
        lblLoopARbUnit.Visible = True
        chkLoopAUseRc.Visible = True
        nudLoopARc.Visible = True
        lblLoopARcUnit.Visible = True
        lblLoopADCReff.Visible = True
        txtLoopADCReff.Visible = True
        lblLoopADCReffUnit.Visible = True

    End Sub

    ''' <summary>
    ''' Hides exactly the same loop A controls that ShowResistorGroup shows, so the two stay paired.
    ''' </summary>
    Private Sub HideResistorGroup()
        lblLoopARb.Visible = False
        nudLoopARb.Visible = False
        lblLoopARbUnit.Visible = False
        chkLoopAUseRc.Visible = False
        nudLoopARc.Visible = False
        lblLoopARcUnit.Visible = False
        lblLoopADCReff.Visible = False
        txtLoopADCReff.Visible = False
        lblLoopADCReffUnit.Visible = False

    End Sub

    ''' <summary>
    ''' Shows the loop A capacitor, mismatch, Leff, tLDCR and network time constant controls.
    ''' </summary>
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

    ''' <summary>
    ''' Hides the same loop A controls that ShowDCRGroup shows.
    ''' </summary>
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
    ''' Loop B resistor group. Action_26_1_17 shows it for the normal DCR, shunt and Big Rock cases.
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

    ''' <summary>
    ''' Hides the same loop B resistor controls that ShowResistorGroupLoopB shows. Action_26_1_17
    ''' calls it for the Traveler case and for every unmatched case.
    ''' </summary>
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
    ''' Loop B DCR group. Action_26_1_17 shows it only for the normal DCR and Big Rock cases.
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

    ''' <summary>
    ''' Hides the same loop B DCR controls that ShowDCRGroupLoopB shows.
    ''' </summary>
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

#Region "Action Helpers"

    ''' <summary>
    ''' Opens the help document registered for the current-sense page.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(TahoeHelpDocumentsModule.TahoeHelpDocuments.CurrentSense)

    End Sub

#Region "Existing GUI"


#End Region
#End Region

#End Region

End Class
