' Computes current-sense figures for two control loops, A and B: values from the form's controls
' and from stored registers become displayed results and register updates for a device write.
' Change handlers do nothing until FormLoaded is True; after that they rerun the loop B
' calculations and put an asterisk on the write button. Display routines fill text boxes from the
' Equation functions. Register routines call UpdateRegisterValue and append each register they set
' to a command list supplied by the caller, who decides when that list is sent. Some values pass
' through the controls themselves: the network time constant is written to a text box as text and
' parsed back later by the Leff calculation, so it must be refreshed first.
#Region "Imports"

Imports TahoeGUI.RegisterEnums
Imports TahoeGUI.ErrorHandlingModule
Imports TahoeGUI.RegisterClass
Imports TahoeGUI.CalculationModule
Imports TahoeGUI.UtilityModule
Imports TahoeGUI.SierraBRegisterModule
Imports TahoeGUI.SierraRegisterModule
Imports TahoeGUI.SierraBModule
Imports TahoeGUI.UsbCommandModule
Imports TahoeGUI.RegisterModule
Imports TahoeGUI.SierraCalculationModule

#End Region

Partial Public Class SierraBCurrentSense
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each change handler here is ignored until FormLoaded is True, so values placed in the
    ''' controls while the form is filled do not start a recalculation or mark the form as changed.
    ''' </summary>
    Private Sub cboLoopBCb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBCb.SelectedIndexChanged
        If FormLoaded = True Then
            Action_26_1_7()
            Action_26_1_11()

            ' The trailing asterisk on the button caption is how the form shows that edited values
            ' have not yet been written to the device.
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nudLoopBRb_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBRb.ValueChanged
        If FormLoaded = True Then
            Action_26_1_7()
            Action_26_1_11()

            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nudLoopBRc_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If FormLoaded = True Then
            Action_26_1_7()
            Action_26_1_11()

            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub chkLoopBUseRc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If FormLoaded = True Then
            Action_26_1_7()
            Action_26_1_11()

            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nudLoopBtMismatch_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If FormLoaded = True Then
            Action_26_1_7()
            Action_26_1_11()

            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Loop A register step: stores the per-channel gain setting and the slope value in the
    ''' register table and queues every register it sets on commandList, which the caller owns and
    ''' sends.
    ''' </summary>
    Private Sub Action_26_1(ByRef commandList As List(Of RegisterClass))
        Dim intMode As Integer

        ' LOOP_MODE decides how many channels belong to loop A, and so which channel registers get
        ' this loop's gain setting.
        intMode = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LOOP_MODE)

        Dim APCSettings As Integer
        ' The setting is computed even when the checkbox is clear, but it is stored only when the
        ' checkbox is checked.
        APCSettings = CalculateAPCRegisterValue(CSng(nudLoopAIsenGain.Value))

        If chkLoopAIsenGain.Checked = True Then
            Select Case intMode
                Case 0 '6-phase
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH1_APC, APCSettings)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH2_APC, APCSettings)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH3_APC, APCSettings)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH4_APC, APCSettings)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH5_APC, APCSettings)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH6_APC, APCSettings)
                Case 1 '8-phase
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH1_APC, APCSettings)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH2_APC, APCSettings)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH3_APC, APCSettings)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH4_APC, APCSettings)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH5_APC, APCSettings)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH6_APC, APCSettings)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH7_APC, APCSettings)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH8_APC, APCSettings)
                ' Mode values 2 and 7 both give loop A the first four channels.
                Case 2, 7 '4+4 phase
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH1_APC, APCSettings)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH2_APC, APCSettings)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH3_APC, APCSettings)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH4_APC, APCSettings)
                Case 3 '3+3 phase
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH1_APC, APCSettings)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH2_APC, APCSettings)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH3_APC, APCSettings)
                Case 4 '7+1 phase
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH1_APC, APCSettings)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH2_APC, APCSettings)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH3_APC, APCSettings)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH4_APC, APCSettings)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH5_APC, APCSettings)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH6_APC, APCSettings)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH7_APC, APCSettings)
                ' Any mode not listed above, 5 included, gives loop A channels 1 to 5.
                Case Else '5-phase
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH1_APC, APCSettings)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH2_APC, APCSettings)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH3_APC, APCSettings)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH4_APC, APCSettings)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH5_APC, APCSettings)
            End Select
            ' All eight channel registers are queued whatever the mode, so channels not updated
            ' above are queued with the value already stored for them.
            commandList.Add(SierraBRegisterModule.SierraB.CH1_APC)
            commandList.Add(SierraBRegisterModule.SierraB.CH2_APC)
            commandList.Add(SierraBRegisterModule.SierraB.CH3_APC)
            commandList.Add(SierraBRegisterModule.SierraB.CH4_APC)
            commandList.Add(SierraBRegisterModule.SierraB.CH5_APC)
            commandList.Add(SierraBRegisterModule.SierraB.CH6_APC)
            commandList.Add(SierraBRegisterModule.SierraB.CH7_APC)
            commandList.Add(SierraBRegisterModule.SierraB.CH8_APC)
        End If

        ' The slope value is at most 255, so it is split in two: the low seven bits go to one
        ' register and the remaining bit to the other. For example 200 stores 72 (200 Mod 128) and
        ' 1 (200 \ 128).
        Dim DidvRegisterValue As Integer = Equation_26_6()
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_KSLOPE_DIDV, DidvRegisterValue Mod 128)
        commandList.Add(SierraBRegisterModule.SierraB.LP0_KSLOPE_DIDV)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_KSLOPE_DIDV_SMALLL, DidvRegisterValue \ 128)
        commandList.Add(SierraBRegisterModule.SierraB.LP0_KSLOPE_DIDV_SMALLL)
    End Sub

    ''' <summary>
    ''' Loads the loop A gain control from SierraBCalculateAPC, passing 0 for loop A where the loop
    ''' B twin passes 1.
    ''' </summary>
    Private Sub Action_26_2()
        SetValue(nudLoopAIsenGain, SierraBModule.SierraBCalculateAPC(0))
    End Sub

    ''' <summary>
    ''' Shows the loop A maximum current capability; which formula applies depends on the selected
    ''' power stage text.
    ''' </summary>
    Private Sub Action_26_5()
        Dim Imax_cap As Single = 0

        ' With no power stage selected, Imax_cap stays 0 and the labels stay as they are.
        If cboLoopAPowerStage.SelectedIndex <> -1 Then
            ' Items are matched by their text, so these strings must equal the combo entries
            ' exactly. The Traveler and Denali branch leaves the Rc and DCReff labels as they were.
            If cboLoopAPowerStage.SelectedItem = "N/A (DCR)" Then
                Imax_cap = Equation_26_1()

                chkLoopAUseRc.Text = "Use Rc"
                lblLoopADCReff.Text = "DCReff@25°C"
            ElseIf cboLoopAPowerStage.SelectedItem = "Big Rock" Then
                Imax_cap = Equation_26_2()

                chkLoopAUseRc.Text = "Use Rc"
                lblLoopADCReff.Text = "DCReff@25°C"
            ElseIf cboLoopAPowerStage.SelectedItem = "Traveler/Voyager" Or cboLoopAPowerStage.SelectedItem = "Sapphire/Denali" Then
                Imax_cap = Equation_26_3()
            Else 'shunt
                Imax_cap = Equation_26_14()

                chkLoopAUseRc.Text = "Use Rc/Rb"
                lblLoopADCReff.Text = "Reff@25°C"
            End If
        End If

        ' The "###" format prints no digits for zero, so an unselected stage leaves the box empty.
        ' 137.03 shows as "137".
        txtLoopAImaxCapability.Text = Format(Imax_cap, "###")
    End Sub

    ''' <summary>
    ''' Shows the loop A maximum current requirement from Equation_26_5, rounded to a whole number.
    ''' </summary>
    Private Sub Action_26_6()
        Dim Im As Single
        Im = Equation_26_5()
        txtLoopAImaxRequirement.Text = Format(Im, "0")
    End Sub

    ''' <summary>
    ''' The Use Rc checkbox picks the network time-constant formula, and it also enables the Rc
    ''' input only when Rc takes part in that formula.
    ''' </summary>
    Private Sub Action_26_7()
        Dim tNetwork As Single = 0

        If chkLoopAUseRc.Checked = True Then
            tNetwork = Equation_26_7()

            nudLoopARc.Enabled = True
            lblLoopARcUnit.Enabled = True
        Else
            tNetwork = Equation_26_8()

            nudLoopARc.Enabled = False
            lblLoopARcUnit.Enabled = False
        End If

        ' This text is parsed back by Equation_26_9. Writing it with the "0" format keeps it a
        ' whole number that CInt can read.
        txtLoopAtNetwork.Text = Format(tNetwork, "0")

        ' Leff depends on the text just written, so it is refreshed only after that text is set.
        Action_26_10()
    End Sub


    Private Sub Action_26_9()


    End Sub


    ''' <summary>
    ''' Refreshes the loop A Leff and tLDCR boxes. Both read txtLoopAtNetwork, so that box must be
    ''' current before this runs.
    ''' </summary>
    Private Sub Action_26_10()
        Dim Leff As Single
        Leff = Equation_26_9()
        txtLoopALeff.Text = Format(Leff, "0")
        Dim tLDCR As Single
        tLDCR = Equation_26_10()
        txtLoopAtLDCR.Text = Format(tLDCR, "0")
    End Sub

    ''' <summary>
    ''' Shows the loop A effective resistance with three decimals, then refreshes Leff and tLDCR,
    ''' which also depend on it.
    ''' </summary>
    Private Sub Action_26_11()
        Dim LSB As Single
        LSB = CalculateLSB(0)
        Dim DCREff As Single = 0
        DCREff = CalculateDCREff(0, LSB)
        txtLoopADCReff.Text = Format(DCREff, "0.000")

        Action_26_10()
    End Sub

    ''' <summary>
    ''' Stores fixed values (0, 1 and 3) in three loop A registers and queues them, whatever the
    ''' state of the form controls.
    ''' </summary>
    Private Sub Action_26_12(ByRef commandList As List(Of RegisterClass))
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_KSLOPE_CORR, 0)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_PWMWIN_DLY, 1)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_PWMWIN_TR_DLY, 3)

        commandList.Add(SierraBRegisterModule.SierraB.LP0_KSLOPE_CORR)
        commandList.Add(SierraBRegisterModule.SierraB.LP0_PWMWIN_DLY)
        commandList.Add(SierraBRegisterModule.SierraB.LP0_PWMWIN_TR_DLY)
    End Sub

    ''' <summary>
    ''' Brings the loop A power-stage combo, circuit picture and input groups into line with the
    ''' sense-type combo and the LP0_TRAVELER register. DCR type accepts register 0 (stage 0) or 3
    ''' (stage 1); shunt type accepts 1 (stage 0), 2 (stage 1) or 4 (stage 2). Any other pair clears
    ''' the stage and flags an error.
    ''' </summary>
    Private Sub Action_26_15()
        Dim intLoopACurrentSelTraveler As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_TRAVELER)
        'cboLoopAPowerStage
        Select Case cboLoopACurrentSenseType.SelectedIndex
            Case 0 'DCR
                If intLoopACurrentSelTraveler = 0 Then
                    cboLoopAPowerStage.SelectedIndex = 0
                    picLoopACurrentSenseCircuit.Image = My.Resources.DCRSenseNormal
                    ShowDCRGroup()
                    ShowResistorGroup()

                    lblLoopARb.Visible = True
                    nudLoopARb.Visible = True
                    lblLoopARbUnit.Visible = True
                ElseIf intLoopACurrentSelTraveler = 3 Then
                    cboLoopAPowerStage.SelectedIndex = 1

                    picLoopACurrentSenseCircuit.Image = My.Resources.DCRSenseShunt
                    HideDCRGRoup()
                    ShowResistorGroup()

                    lblLoopARb.Visible = True
                    nudLoopARb.Visible = True
                    lblLoopARbUnit.Visible = True
                Else
                    ' An index of -1 clears the selection, so Action_26_5 later skips every
                    ' formula and shows no capability.
                    cboLoopAPowerStage.SelectedIndex = -1

                    picLoopACurrentSenseCircuit.Image = Nothing

                    SetError(cboLoopAPowerStage, "Please select a valid value.")

                    HideDCRGRoup()
                    HideResistorGroup()
                End If
            Case 1 'Shunt
                ' Only register value 1 hides the Rb input, because its branch uses neither the
                ' DCR group nor the resistor group.
                If intLoopACurrentSelTraveler = 1 Then
                    cboLoopAPowerStage.SelectedIndex = 0

                    picLoopACurrentSenseCircuit.Image = My.Resources.Traveler
                    HideDCRGRoup()
                    HideResistorGroup()

                    lblLoopARb.Visible = False
                    nudLoopARb.Visible = False
                    lblLoopARbUnit.Visible = False
                ElseIf intLoopACurrentSelTraveler = 2 Then
                    cboLoopAPowerStage.SelectedIndex = 1
                    picLoopACurrentSenseCircuit.Image = My.Resources.BigRock
                    ShowDCRGroup()
                    ShowResistorGroup()

                    lblLoopARb.Visible = True
                    nudLoopARb.Visible = True
                    lblLoopARbUnit.Visible = True
                ElseIf intLoopACurrentSelTraveler = 4 Then
                    cboLoopAPowerStage.SelectedIndex = 2
                    picLoopACurrentSenseCircuit.Image = My.Resources.Denali
                    HideDCRGRoup()
                    HideResistorGroup()

                    lblLoopARb.Visible = True
                    nudLoopARb.Visible = True
                    lblLoopARbUnit.Visible = True
                Else
                    cboLoopAPowerStage.SelectedIndex = -1

                    picLoopACurrentSenseCircuit.Image = Nothing
                    HideDCRGRoup()
                    HideResistorGroup()

                    SetError(cboLoopAPowerStage, "Please select a valid value.")
                End If
            ' A sense type other than DCR or shunt, including no selection (-1), is treated as
            ' invalid whatever the register holds.
            Case Else
                cboLoopAPowerStage.SelectedIndex = -1

                picLoopACurrentSenseCircuit.Image = Nothing
                HideDCRGRoup()
                HideResistorGroup()

                SetError(cboLoopAPowerStage, "Please select a valid value.")
        End Select

    End Sub

    Private Sub Action_26_1_15()
        ' This is the loop B twin of Action_26_15.
        Dim intLoopBCurrentSelTraveler As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_TRAVELER)
        'cboLoopBPowerStage
        Select Case cboLoopBCurrentSenseType.SelectedIndex
            Case 0 'DCR
                ' Same mapping as loop A, driven by the LP1_TRAVELER register and the loop B
                ' controls.
                If intLoopBCurrentSelTraveler = 0 Then
                    cboLoopBPowerStage.SelectedIndex = 0

                    picLoopBCurrentSenseCircuit.Image = My.Resources.DCRSenseNormal
                    ShowDCRGroup()
                    ShowResistorGroup()

                    lblLoopBRb.Visible = True
                    nudLoopBRb.Visible = True
                ElseIf intLoopBCurrentSelTraveler = 3 Then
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
            Case 1 'Shunt
                If intLoopBCurrentSelTraveler = 1 Then
                    cboLoopBPowerStage.SelectedIndex = 0

                    picLoopBCurrentSenseCircuit.Image = My.Resources.Traveler
                    HideDCRGRoup()
                    HideResistorGroup()

                    lblLoopBRb.Visible = False
                    nudLoopBRb.Visible = False
                ElseIf intLoopBCurrentSelTraveler = 2 Then
                    cboLoopBPowerStage.SelectedIndex = 1

                    picLoopBCurrentSenseCircuit.Image = My.Resources.BigRock
                    ShowDCRGroup()
                    ShowResistorGroup()

                    lblLoopBRb.Visible = True
                    nudLoopBRb.Visible = True
                ElseIf intLoopBCurrentSelTraveler = 4 Then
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

    ''' <summary>
    ''' Capability for the DCR case: gain × 200 divided by the temperature factor and a further
    ''' 1.05. For gain 1 and TC 3900, RTC is 1.39 and the result is 200 / 1.4595 ≈ 137.
    ''' </summary>
    Private Function Equation_26_1() As Single    'DCR-Normal
        Dim Rs As Integer = 200
        ' The TC control is read in units of 1/10000, so 3900 gives a factor of 1.39.
        Dim RTC As Single = 1 + (nudLoopAIsenGainTC.Value / 10000)
        Return CSng(nudLoopAIsenGain.Value) * Rs / (RTC * 1.05)
    End Function

    ''' <summary>
    ''' Same as Equation_26_1, but with 371 in place of 200 and an extra factor of 1.32.
    ''' </summary>
    Private Function Equation_26_2() As Single    'DCR-BigRock
        Dim Rs As Integer = 371
        Dim RTC As Single = 1 + (nudLoopAIsenGainTC.Value / 10000)
        Return CSng(nudLoopAIsenGain.Value) * Rs * 1.32 / (RTC * 1.05)
    End Function

    ''' <summary>
    ''' Uses no temperature factor: gain × 371 / 1.05, so gain 1 gives about 353.
    ''' </summary>
    Private Function Equation_26_3() As Single    'DCR-Traveler
        Dim Rs As Integer = 371
        Return CSng(nudLoopAIsenGain.Value) * Rs / 1.05
    End Function

    ''' <summary>
    ''' Derives the maximum duty-period figure from loop A registers: a threshold voltage, a step
    ''' voltage, the switching frequency and the L/tCLK value.
    ''' </summary>
    Private Function Equation_26_4() As Single
        ' Each threshold register step is 0.25, so a register value of 48 gives 12.
        Dim VIN_IUVP_THR As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LPD_VIN_IUVP_THR) * 0.25

        Dim Vboot As Integer = 0
        Dim Vstep As Single = 0
        Dim VID_TABLE As Integer = 0

        Dim Nphmax As Integer = 0

        Vboot = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VBOOT)

        VID_TABLE = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VID_TABLE)

        Nphmax = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NPH_MAX)
        Dim over As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_OSRATE)

        Dim LtCLK As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_L_DIV_TCLK) * 3.2

        ' Vboot 0 always gives 1.2. Otherwise VID_TABLE 1 uses steps of 0.005 above 0.25, and any
        ' other table uses steps of 0.01 above 0.5; Vboot 100 gives 0.75 or 1.5.
        If Vboot = 0 Then
            Vstep = 1.200
        ElseIf VID_TABLE = 1 Then
            Vstep = Vboot * 0.005 + 0.250
        Else
            Vstep = Vboot * 0.01 + 0.5
        End If

        ' The frequency comes from SierraBFsw, given the maximum phase count and the OSRATE
        ' register.
        Dim Fsw As Single = SierraBFsw(Nphmax, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_OSRATE))

        ' A zero register would give a zero divisor below, so it is replaced by 0.32, a tenth of
        ' one 3.2 step.
        If LtCLK = 0 Then
            LtCLK = 0.32
        End If

        ' Example: threshold 12, Vstep 1.2, Fsw 500 and register 100 (LtCLK 320) give (0.9 /
        ' 500000) × (1.2 / 320e-9) = 1.8e-6 × 3.75e6 = 6.75.
        Return (1 - Vstep / VIN_IUVP_THR) / (Fsw * 1000) * (Vstep / (LtCLK * (10 ^ -9)))
    End Function

    ''' <summary>
    ''' Requirement is half the duty-period figure plus 1.2 × ICC_MAX / 5. With 6.75 and ICC_MAX 100
    ''' that is 3.375 + 24 = 27.375, which Action_26_6 shows as "27".
    ''' </summary>
    Private Function Equation_26_5() As Single
        Dim Max_duty_period_at_IUVP_thr As Single = Equation_26_4()
        Dim ICC_MAX As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_ICC_MAX)

        Dim NPHMAX As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NPH_MAX)

        Return Max_duty_period_at_IUVP_thr / 2 + 1.2 * ICC_MAX / 5
    End Function

    ''' <summary>
    ''' Loop A slope value: 3276.8 divided by LtCLK times gain, rounded by CInt and capped at 255 so
    ''' it fits the two registers in Action_26_1. The gain must be nonzero for CInt to get a finite
    ''' quotient.
    ''' </summary>
    Private Function Equation_26_6() As Integer
        Dim LtCLK As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_L_DIV_TCLK) * 3.2
        Dim Isen_gain As Single = CSng(nudLoopAIsenGain.Value)
        Dim DIDV As Integer

        If LtCLK = 0 Then
            LtCLK = 0.32
        End If

        ' Example: register 10 gives LtCLK 32; with gain 0.8 the result is 3276.8 / 25.6 = 128.
        DIDV = CInt(3276.8 / (LtCLK * Isen_gain))

        If DIDV > 255 Then
            DIDV = 255
        End If

        Return DIDV
    End Function

    ''' <summary>
    ''' Time constant with Rc in use: Rb and Rc in parallel, multiplied by the selected Cb. Rb = Rc
    ''' = 2000 gives 1000 × Cb.
    ''' </summary>
    Private Function Equation_26_7() As Single
        Dim Rb As Integer = CInt(nudLoopARb.Value)
        Dim Rc As Integer = CInt(nudLoopARc.Value)
        Dim Cb As Single = CSng(cboLoopACb.SelectedItem)

        ' CLng makes the product Long, so Rb × Rc cannot overflow Integer when both are large, for
        ' example 100000 × 100000.
        Return (CLng(Rb) * Rc / (Rb + Rc)) * Cb
    End Function

    ''' <summary>
    ''' Without Rc the time constant is simply Rb × Cb; the local name notwithstanding, the value
    ''' comes from the Rb control.
    ''' </summary>
    Private Function Equation_26_8() As Single
        Dim Rc_DCR As Integer = CInt(nudLoopARb.Value)
        Dim Cb As Single = CSng(cboLoopACb.SelectedItem)

        Return Rc_DCR * Cb
    End Function



    ''' <summary>
    ''' Leff: reduces the time constant by the mismatch percentage and multiplies by DCReff.
    ''' Mismatch 10, DCReff 0.5 and tNetwork 2000 give 0.9 × 0.5 × 2000 = 900.
    ''' </summary>
    Private Function Equation_26_9() As Single
        Dim Mismatches As Integer = nudLoopAMismatch.Value
        Dim tNetwork As Integer = 0

        ' Empty or unparsable text leaves tNetwork at 0, which makes the result 0 instead of
        ' throwing.
        Try
            If txtLoopAtNetwork.Text <> "" Then
                tNetwork = CInt(txtLoopAtNetwork.Text)
            End If
        Catch ex As Exception

        End Try

        Dim LSB As Single = CalculateLSB(0)
        Dim DCREff As Single = 0

        DCREff = CalculateDCREff(0, LSB)

        Return (1 - Mismatches / 100) * DCREff * tNetwork
    End Function

    ''' <summary>
    ''' tLDCR divides Leff by the same DCReff, so DCReff cancels and the result is (1 −
    ''' mismatch/100) × tNetwork, 1800 in the example above, as long as DCReff is not zero.
    ''' </summary>
    Private Function Equation_26_10() As Single
        Dim VLSB As Single = Equation_26_9()
        Dim LSB As Single = CalculateLSB(0)
        Dim DCREff As Single = 0

        DCREff = CalculateDCREff(0, LSB)

        Return VLSB / DCREff
    End Function

    ''' <summary>
    ''' Scales LSB by the gain and by the divider ratio (Rb + Rc) / Rc. LSB 1, gain 0.5 and Rb = Rc
    ''' give 2 × 2 = 4.
    ''' </summary>
    Private Function Equation_26_11(ByVal LSB As Single) As Single
        Dim Isen_gain As Single = CSng(nudLoopAIsenGain.Value)
        Dim Rb As Single = CSng(nudLoopARb.Value)
        Dim Rc As Single = CSng(nudLoopARc.Value)

        Return LSB / Isen_gain * ((Rb + Rc) / Rc)
    End Function

    ''' <summary>
    ''' The no-divider form of Equation_26_11: LSB over gain alone.
    ''' </summary>
    Private Function Equation_26_12(ByVal LSB As Single) As Single
        Dim Isen_gain As Single = CSng(nudLoopAIsenGain.Value)

        Return LSB / Isen_gain
    End Function

    ''' <summary>
    ''' Like Equation_26_6, but with an extra factor of 4 in the divisor and a cap of 127. Register
    ''' 10 and gain 0.8 give 3276.8 / 102.4 = 32.
    ''' </summary>
    Private Function Equation_26_13() As Integer
        Dim LtCLK As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_L_DIV_TCLK) * 3.2
        Dim Isen_gain As Single = CSng(nudLoopAIsenGain.Value)
        Dim DIDV As Integer

        If LtCLK = 0 Then
            LtCLK = 0.32
        End If

        DIDV = CInt(3276.8 / (LtCLK * Isen_gain * 4))

        If DIDV > 127 Then
            DIDV = 127
        End If

        Return DIDV
    End Function

    ''' <summary>
    ''' Shunt capability: Equation_26_1 without the 1.05 divisor. Gain 1 and TC 3900 give 200 / 1.39
    ''' ≈ 144.
    ''' </summary>
    Private Function Equation_26_14() As Single
        Dim Rs As Integer = 200
        Dim RTC As Single = 1 + (nudLoopAIsenGainTC.Value / 10000)
        Return CSng(nudLoopAIsenGain.Value) * Rs / RTC
    End Function


    ''' <summary>
    ''' Loop B register step, the twin of Action_26_1, using the loop B gain and the LP1 slope
    ''' registers.
    ''' </summary>
    Private Sub Action_26_1_1(ByRef commandList As List(Of RegisterClass))
        Dim intMode As Integer

        intMode = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LOOP_MODE)

        Dim APCSettings As Integer
        APCSettings = CalculateAPCRegisterValue(CSng(nudLoopBIsenGain.Value))

        If chkLoopBIsenGain.Checked = True Then
            ' For modes 0, 2, 4 and 5 the channels chosen here are exactly those loop A leaves out
            ' (7–8, 5–8, 8, 6–8). Modes 1 and 6 match no case, so loop B stores no channel
            ' setting.
            Select Case intMode
                Case 0 '6-phase
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH7_APC, APCSettings)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH8_APC, APCSettings)
                Case 2 '4+4 phase
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH5_APC, APCSettings)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH6_APC, APCSettings)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH7_APC, APCSettings)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH8_APC, APCSettings)
                Case 3 '3+3 phase
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH4_APC, APCSettings)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH5_APC, APCSettings)
                Case 4 '7+1 phase
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH8_APC, APCSettings)
                Case 5
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH6_APC, APCSettings)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH7_APC, APCSettings)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH8_APC, APCSettings)
                Case 7
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH5_APC, APCSettings)
            End Select
            ' Channels 4 to 8 are queued whatever the mode, even those this mode did not update.
            commandList.Add(SierraBRegisterModule.SierraB.CH4_APC)
            commandList.Add(SierraBRegisterModule.SierraB.CH5_APC)
            commandList.Add(SierraBRegisterModule.SierraB.CH6_APC)
            commandList.Add(SierraBRegisterModule.SierraB.CH7_APC)
            commandList.Add(SierraBRegisterModule.SierraB.CH8_APC)
        End If

        ' Same low-seven-bits and high-bit split as Action_26_1, using the loop B slope value.
        Dim DidvRegisterValue As Integer = Equation_26_1_6()
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_KSLOPE_DIDV, DidvRegisterValue Mod 128)
        commandList.Add(SierraBRegisterModule.SierraB.LP1_KSLOPE_DIDV)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_KSLOPE_DIDV_SMALLL, DidvRegisterValue \ 128)
        commandList.Add(SierraBRegisterModule.SierraB.LP1_KSLOPE_DIDV_SMALLL)

    End Sub

    ''' <summary>
    ''' Loads the loop B gain control, passing 1 to SierraBCalculateAPC for loop B.
    ''' </summary>
    Private Sub Action_26_1_2()
        SetValue(nudLoopBIsenGain, SierraBModule.SierraBCalculateAPC(1))
    End Sub

    ''' <summary>
    ''' Loop B twin of Action_26_5, with the same text matching and labels.
    ''' </summary>
    Private Sub Action_26_1_5()
        Dim Imax_cap As Single = 0

        If cboLoopBPowerStage.SelectedIndex <> -1 Then
            If cboLoopBPowerStage.SelectedItem = "N/A (DCR)" Then
                Imax_cap = Equation_26_1_1()

                chkLoopBUseRc.Text = "Use Rc"
                lblLoopBDCReff.Text = "DCReff@25°C"
            ElseIf cboLoopBPowerStage.SelectedItem = "Big Rock" Then
                Imax_cap = Equation_26_1_2()

                chkLoopBUseRc.Text = "Use Rc"
                lblLoopBDCReff.Text = "DCReff@25°C"
            ElseIf cboLoopBPowerStage.SelectedItem = "Traveler/Voyager" Or cboLoopBPowerStage.SelectedItem = "Sapphire/Denali" Then
                Imax_cap = Equation_26_1_3()
            Else 'shunt
                Imax_cap = Equation_26_1_14()

                chkLoopBUseRc.Text = "Use Rc/Rb"
                lblLoopBDCReff.Text = "Reff@25°C"
            End If
        End If

        ' As in loop A, a zero capability shows as an empty box because of the "###" format.
        txtLoopBImaxCapability.Text = Format(Imax_cap, "###")
    End Sub

    ''' <summary>
    ''' Shows the loop B maximum current requirement, rounded to a whole number.
    ''' </summary>
    Private Sub Action_26_1_6()
        Dim Im As Single
        Im = Equation_26_1_5()
        txtLoopBImaxRequirement.Text = Format(Im, "0")

    End Sub

End Class
