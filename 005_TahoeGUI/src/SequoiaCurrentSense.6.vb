' Drives the Loop A and Loop B current-sense settings on this form. Choosing a sense type refills
' the power-stage list. Choosing a power stage swaps the circuit picture and shows or hides the
' related group boxes. Changes to resistor, capacitor and mismatch inputs recompute the derived
' values shown in text boxes. Each handler does nothing until FormLoaded is True, and each one
' that acts adds an asterisk to btnWrite to flag unwritten edits. Most Action routines read
' controls and stored register values, call the Equation functions and format the results into
' text boxes. Action_26_1 and Action_26_12 instead store values through UpdateRegisterValue and
' add the registers they touch to a caller-supplied command list. Several displayed values depend
' on each other: the time constant text written by Action_26_7 is parsed again by Equation_26_9,
' so it must be refreshed before Action_26_10 runs.
Imports TahoeGUI.SequoiaModule
Imports TahoeGUI.SequoiaRegisterModule
Imports TahoeGUI.UsbCommandModule
Imports TahoeGUI.UtilityModule

Partial Public Class SequoiaCurrentSense
    Inherits System.Windows.Forms.Form

#Region "Event Functions"

    ''' <summary>
    ''' Rebuilds the power-stage list for the chosen sense type, then lets Action_26_15 pick the
    ''' entry that matches the LP0_TRAVELER register. Index 0 offers the two "N/A" entries and index
    ''' 1 offers the three named stages. The item text must stay in step with the string tests in
    ''' Action_26_5.
    ''' </summary>
    Private Sub cboLoopACurrentSenseType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboLoopACurrentSenseType.SelectedIndexChanged
        Dim cbo As ComboBox = CType(sender, ComboBox)
        GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_TRAVELER)

        ' The FormLoaded guard keeps this handler quiet while controls are filled during load.
        ' Values set at that time therefore trigger no recalculation and do not flag the write
        ' button.
        If FormLoaded = True Then
            Select Case cboLoopACurrentSenseType.SelectedIndex
                Case 0
                    SetError(cboLoopACurrentSenseType, "")

                    ' Clearing the items drops the old selection, so the power stage stays
                    ' unselected until Action_26_15 assigns an index.
                    cboLoopAPowerStage.Items.Clear()
                    cboLoopAPowerStage.Items.Add("N/A (DCR)")
                    cboLoopAPowerStage.Items.Add("N/A (Sense Resistor)")

                    ' Action_26_15 sets SelectedIndex. When the index actually changes, this
                    ' raises cboLoopAPowerStage_SelectedIndexChanged, so capability and DCReff are
                    ' also recomputed through that handler.
                    Action_26_15()

                Case 1
                    SetError(cboLoopACurrentSenseType, "")

                    cboLoopAPowerStage.Items.Clear()
                    cboLoopAPowerStage.Items.Add("Traveler/Voyager")
                    cboLoopAPowerStage.Items.Add("Big Rock")
                    cboLoopAPowerStage.Items.Add("Sapphire/Denali")

                    Action_26_15()
            End Select

            Action_26_11()
            ' The trailing asterisk on the button text marks that the form holds edits not yet
            ' written to the device.
            btnWrite.Text = "Write to device*"
        End If

    End Sub

    ''' <summary>
    ''' Recomputes the Loop A capability and DCReff, then sets the circuit picture and the
    ''' visibility of the DCR group, the resistor group and the Rb controls for each pair of sense
    ''' type and power stage. Type 0 with stage 0 shows both groups. Type 0 with stage 1 shows only
    ''' the resistor group. Type 1 with stage 0 hides both groups and Rb. Type 1 with stage 1 shows
    ''' both groups. Type 1 with stage 2 hides both groups but keeps Rb.
    ''' </summary>
    Private Sub cboLoopAPowerStage_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboLoopAPowerStage.SelectedIndexChanged
        Dim cbo As ComboBox
        Dim ErrorText As String = ""

        If FormLoaded = True Then
            cbo = CType(sender, ComboBox)

            ' These run before the visibility changes below, so they see the new selection but the
            ' groups' previous visibility.
            Action_26_5()
            Action_26_11()

            If cboLoopAPowerStage.SelectedIndex = -1 Then
                picLoopACurrentSenseCircuit.Image = Nothing
            Else
                Select Case cboLoopACurrentSenseType.SelectedIndex
                    Case 0 ' DCR Sense
                        Select Case cboLoopAPowerStage.SelectedIndex
                            Case 0
                                picLoopACurrentSenseCircuit.Image = My.Resources.DCRSenseNormal

                                ' Show Loop A DCR Group Box and Resistor Group Box
                                ShowDCRGroup()
                                ShowResistorGroup()

                                lblLoopARb.Visible = True
                                nudLoopARb.Visible = True
                                lblLoopARbUnit.Visible = True

                            Case 1
                                picLoopACurrentSenseCircuit.Image = My.Resources.DCRSenseShunt

                                HideDCRGRoup()
                                ShowResistorGroup()

                                lblLoopARb.Visible = True
                                nudLoopARb.Visible = True
                                lblLoopARbUnit.Visible = True

                            Case Else
                                ' Setting SelectedIndex to -1 re-enters this handler, which clears
                                ' the picture and sets the error before this call continues.
                                cboLoopAPowerStage.SelectedIndex = -1
                                picLoopACurrentSenseCircuit.Image = Nothing
                                SetError(cboLoopAPowerStage, "Please select a valid value.")
                                HideDCRGRoup()
                                HideResistorGroup()
                        End Select

                    Case 1 ' Sense Resistor
                        Select Case cboLoopAPowerStage.SelectedIndex
                            Case 0
                                picLoopACurrentSenseCircuit.Image = My.Resources.Traveler
                                HideDCRGRoup()
                                HideResistorGroup()
                                lblLoopARb.Visible = False
                                nudLoopARb.Visible = False
                                lblLoopARbUnit.Visible = False
                            Case 1
                                picLoopACurrentSenseCircuit.Image = My.Resources.BigRock
                                ShowDCRGroup()
                                ShowResistorGroup()
                                lblLoopARb.Visible = True
                                nudLoopARb.Visible = True
                                lblLoopARbUnit.Visible = True
                            Case 2
                                picLoopACurrentSenseCircuit.Image = My.Resources.Denali
                                HideDCRGRoup()
                                HideResistorGroup()
                                lblLoopARb.Visible = True
                                nudLoopARb.Visible = True
                                lblLoopARbUnit.Visible = True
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

            ' The final error text follows whatever selection the branches above left. An
            ' out-of-range index that was reset to -1 keeps its error, and a valid one clears it.
            If cbo.SelectedIndex = -1 Then
                ErrorText = "Please select a valid value."
            Else
                ErrorText = ""
            End If
            SetError(cbo, ErrorText)
            btnWrite.Text = "Write to device*"
        End If

    End Sub

    ''' <summary>
    ''' A new capacitor value changes the time constant, so Action_26_7 recomputes it and the values
    ''' built on it before DCReff is refreshed.
    ''' </summary>
    Private Sub cboLoopACb_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboLoopACb.SelectedIndexChanged
        If FormLoaded = True Then
            Action_26_7()
            Action_26_11()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nudLoopARb_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopARb.ValueChanged
        If FormLoaded = True Then
            Action_26_7()
            Action_26_11()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Rc only enters the parallel combination in Equation_26_7, which is used only while Use Rc is
    ''' checked. Otherwise Action_26_7 disables this input.
    ''' </summary>
    Private Sub nudLoopARc_ValueChanged(sender As Object, e As System.EventArgs) Handles nudLoopARc.ValueChanged
        If FormLoaded = True Then
            Action_26_7()
            Action_26_9()
            Action_26_11()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Mismatch only enters Equation_26_9, which is reached through Action_26_10. Calling
    ''' Action_26_7 gets there and also refreshes the time constant.
    ''' </summary>
    Private Sub nudLoopAMismatch_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopAMismatch.ValueChanged
        If FormLoaded = True Then
            Action_26_7()
            Action_26_11()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Loop B counterpart of the Loop A power-stage handler. It uses the same index-to-picture and
    ''' visibility mapping, but calls the Action_26_1_ routines and the LoopB group helpers.
    ''' </summary>
    Private Sub cboLoopBPowerStage_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboLoopBPowerStage.SelectedIndexChanged
        Dim cbo As ComboBox
        Dim ErrorText As String = ""

        If FormLoaded = True Then
            cbo = CType(sender, ComboBox)

            Action_26_1_5()
            Action_26_1_11()

            If cboLoopBPowerStage.SelectedIndex = -1 Then
                picLoopBCurrentSenseCircuit.Image = Nothing
            Else
                Select Case cboLoopBCurrentSenseType.SelectedIndex
                    Case 0 ' DCR Sense
                        Select Case cboLoopBPowerStage.SelectedIndex
                            Case 0
                                picLoopBCurrentSenseCircuit.Image = My.Resources.DCRSenseNormal

                                ' Show Loop B DCR Group Box and Resistor Group Box
                                ShowDCRGroupLoopB()
                                ShowResistorGroupLoopB()
                                lblLoopBRb.Visible = True
                                nudLoopBRb.Visible = True

                            Case 1
                                picLoopBCurrentSenseCircuit.Image = My.Resources.DCRSenseShunt
                                HideDCRGRoupLoopB()
                                ShowResistorGroupLoopB()
                                lblLoopBRb.Visible = True
                                nudLoopBRb.Visible = True

                            Case Else
                                ' Resetting to -1 re-enters this handler, which clears the picture
                                ' and reports the error.
                                cboLoopBPowerStage.SelectedIndex = -1
                                picLoopBCurrentSenseCircuit.Image = Nothing
                                SetError(cboLoopBPowerStage, "Please select a valid value.")
                                HideDCRGRoupLoopB()
                                HideResistorGroupLoopB()
                        End Select

                    Case 1 ' Sense Resistor
                        Select Case cboLoopBPowerStage.SelectedIndex
                            Case 0
                                picLoopBCurrentSenseCircuit.Image = My.Resources.Traveler
                                HideDCRGRoupLoopB()
                                HideResistorGroupLoopB()
                                lblLoopBRb.Visible = False
                                nudLoopBRb.Visible = False
                            Case 1
                                picLoopBCurrentSenseCircuit.Image = My.Resources.BigRock
                                ShowDCRGroupLoopB()
                                ShowResistorGroupLoopB()
                                lblLoopBRb.Visible = True
                                nudLoopBRb.Visible = True
                            Case 2
                                picLoopBCurrentSenseCircuit.Image = My.Resources.Denali
                                HideDCRGRoupLoopB()
                                HideResistorGroupLoopB()
                                lblLoopBRb.Visible = True
                                nudLoopBRb.Visible = True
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

            If cbo.SelectedIndex = -1 Then
                ErrorText = "Please select a valid value."
            Else
                ErrorText = ""
            End If
            SetError(cbo, ErrorText)
            btnWrite.Text = "Write to device*"
        End If

    End Sub

    Private Sub cboLoopBCb_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboLoopBCb.SelectedIndexChanged
        If FormLoaded = True Then
            Action_26_1_7()
            Action_26_1_11()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' As with Loop A, the time constant is recomputed first and DCReff afterwards.
    ''' </summary>
    Private Sub nudLoopBRb_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopBRb.ValueChanged
        If FormLoaded = True Then
            Action_26_1_7()
            Action_26_1_11()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nudLoopBRc_ValueChanged(sender As Object, e As System.EventArgs)
        If FormLoaded = True Then
            Action_26_1_7()
            Action_26_1_11()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub chkLoopBUseRc_CheckedChanged(sender As System.Object, e As System.EventArgs)
        If FormLoaded = True Then
            Action_26_1_7()
            Action_26_1_11()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nudLoopBtMismatch_ValueChanged(sender As System.Object, e As System.EventArgs)
        If FormLoaded = True Then
            Action_26_1_7()
            Action_26_1_11()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

#End Region

#Region "Action Functions"

    ''' <summary>
    ''' Stores the Loop A current-sense gain and slope into the register image and adds the affected
    ''' registers to commandList. The gain goes to the channel APC registers only while
    ''' chkLoopAIsenGain is checked. How many channels are set depends on LOOP_MODE: mode 0 sets 6,
    ''' mode 1 sets 8, modes 2 and 7 set 4, mode 3 sets 3, mode 4 sets 7, and any other mode sets 5.
    ''' </summary>
    Private Sub Action_26_1(ByRef commandList As List(Of RegisterClass))
        ' Loop Mode
        Dim intLoop As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LOOP_MODE)
        ' The gain box is converted once, and the same register value goes to every channel
        ' updated below.
        Dim intAPCRegValue As Integer = CalculateAPCRegisterValue(nudLoopAIsenGain.Value)

        If chkLoopAIsenGain.Checked = True Then
            Select Case intLoop
                Case 0
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_APC, intAPCRegValue)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH2_APC, intAPCRegValue)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH3_APC, intAPCRegValue)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH4_APC, intAPCRegValue)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_APC, intAPCRegValue)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH6_APC, intAPCRegValue)

                Case 1
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_APC, intAPCRegValue)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH2_APC, intAPCRegValue)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH3_APC, intAPCRegValue)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH4_APC, intAPCRegValue)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_APC, intAPCRegValue)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH6_APC, intAPCRegValue)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH7_APC, intAPCRegValue)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH8_APC, intAPCRegValue)

                Case 2, 7
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_APC, intAPCRegValue)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH2_APC, intAPCRegValue)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH3_APC, intAPCRegValue)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH4_APC, intAPCRegValue)

                Case 3
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_APC, intAPCRegValue)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH2_APC, intAPCRegValue)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH3_APC, intAPCRegValue)

                Case 4
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_APC, intAPCRegValue)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH2_APC, intAPCRegValue)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH3_APC, intAPCRegValue)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH4_APC, intAPCRegValue)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_APC, intAPCRegValue)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH6_APC, intAPCRegValue)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH7_APC, intAPCRegValue)

                Case Else

                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_APC, intAPCRegValue)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH2_APC, intAPCRegValue)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH3_APC, intAPCRegValue)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH4_APC, intAPCRegValue)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_APC, intAPCRegValue)
            End Select

            ' All eight channel APC registers are queued, however many were updated for the
            ' current loop mode.
            commandList.Add(Sequoia.CH1_APC)
            commandList.Add(Sequoia.CH2_APC)
            commandList.Add(Sequoia.CH3_APC)
            commandList.Add(Sequoia.CH4_APC)
            commandList.Add(Sequoia.CH5_APC)
            commandList.Add(Sequoia.CH6_APC)
            commandList.Add(Sequoia.CH7_APC)
            commandList.Add(Sequoia.CH8_APC)
        End If

        ' The slope is written whether or not the gain box is checked.
        Dim intKSlope As Integer = Equation_26_6()

        ' The slope is split across two registers: the remainder after dividing by 128 goes to
        ' LP0_KSLOPE_DIDV and the quotient goes to LP0_KSLOPE_DIDV_SMALLL. For example, 200 gives
        ' 72 and 1, and the cap of 255 gives 127 and 1.
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_KSLOPE_DIDV, intKSlope Mod 128)
        commandList.Add(Sequoia.LP0_KSLOPE_DIDV)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_KSLOPE_DIDV_SMALLL, intKSlope \ 128)
        commandList.Add(Sequoia.LP0_KSLOPE_DIDV_SMALLL)

    End Sub

    Private Sub Action_26_2()
        SetValue(nudLoopAIsenGain, SequoiaCalculateAPC(0))
    End Sub

    ''' <summary>
    ''' Picks the capability equation from the power-stage text. The Traveler/Voyager and
    ''' Sapphire/Denali branch leaves the Use Rc and DCReff label texts as the previous branch set
    ''' them.
    ''' </summary>
    Private Sub Action_26_5()
        Dim fltResult As Single = 0

        ' These branches match the exact item text added in
        ' cboLoopACurrentSenseType_SelectedIndexChanged, so renaming a list item changes which
        ' equation runs. "N/A (Sense Resistor)" and no selection fall through to Equation_26_14.
        If cboLoopAPowerStage.SelectedItem = "N/A (DCR)" Then
            ' DCR Sense
            fltResult = Equation_26_1()
            chkLoopAUseRc.Text = "Use Rc"
            lblLoopADCReff.Text = "DCReff@25°C"
        ElseIf cboLoopAPowerStage.SelectedItem = "Big Rock" Then
            fltResult = Equation_26_2()
            chkLoopAUseRc.Text = "Use Rc"
            lblLoopADCReff.Text = "DCReff@25°C"
        ElseIf cboLoopAPowerStage.SelectedItem = "Traveler/Voyager" Or cboLoopAPowerStage.SelectedItem = "Sapphire/Denali" Then
            fltResult = Equation_26_3()
        Else
            ' Sense Resistor
            fltResult = Equation_26_14()
            chkLoopAUseRc.Text = "Use Rc/Rb"
            lblLoopADCReff.Text = "Reff@25°C"
        End If

        ' The "###" format rounds to a whole number and prints nothing when the result is zero.
        txtLoopAImaxCapability.Text = Format(fltResult, "###")
    End Sub

    ''' <summary>
    ''' Shows the current requirement from Equation_26_5, which combines the activity term of
    ''' Equation_26_4 with ICC_MAX.
    ''' </summary>
    Private Sub Action_26_6()
        Dim fltResult As Single = Equation_26_5()

        txtLoopAImaxRequirement.Text = Format(fltResult, "0")
    End Sub

    ''' <summary>
    ''' Computes the Loop A time constant. It uses Rb in parallel with Rc when Use Rc is checked and
    ''' Rb alone otherwise, and it enables the Rc input only in the first case.
    ''' </summary>
    Private Sub Action_26_7()
        Dim fltResult As Single = 0

        If chkLoopAUseRc.Checked = True Then
            fltResult = Equation_26_7()
            nudLoopARc.Enabled = True
            lblLoopARcUnit.Enabled = True
        Else
            fltResult = Equation_26_8()
            nudLoopARc.Enabled = False
            lblLoopARcUnit.Enabled = False
        End If

        ' Equation_26_9 converts this text back to an Integer, and the whole-number format here
        ' keeps that conversion valid.
        txtLoopAtNetwork.Text = Format(fltResult, "0")

        ' Must follow the text update above, because Leff and the total-DCR ratio read the time
        ' constant from txtLoopAtNetwork.
        Action_26_10()

    End Sub

    Private Sub Action_26_9()

    End Sub

    ''' <summary>
    ''' Refreshes Leff and the ratio of Leff to DCReff. Both depend on the current txtLoopAtNetwork
    ''' text and on CalculateDCREff.
    ''' </summary>
    Private Sub Action_26_10()
        Dim fltResult As Single = Equation_26_9()

        txtLoopALeff.Text = Format(fltResult, "0")

        ' Equation_26_10 recomputes Equation_26_9 itself instead of reusing fltResult, so both
        ' displayed values come from the same inputs.
        Dim fltTotalLoopDCR As Single = Equation_26_10()
        txtLoopAtLDCR.Text = Format(fltTotalLoopDCR, "0")

    End Sub

    ''' <summary>
    ''' Recomputes DCReff for loop 0 from CalculateLSB and shows it to three decimals, then
    ''' refreshes the values that divide by it. Handlers that call Action_26_7 and then this routine
    ''' run Action_26_10 twice with the same inputs.
    ''' </summary>
    Private Sub Action_26_11()
        ' Loop Mode
        Dim intLoop As Integer = 0

        Dim fltLSB As Single = CalculateLSB(0)
        Dim fltResult As Single = 0

        fltResult = CalculateDCREff(0, fltLSB)

        txtLoopADCReff.Text = Format(fltResult, "0.000")

        Action_26_10()
    End Sub

    ''' <summary>
    ''' Writes fixed values to three Loop A registers and queues them on commandList in the same
    ''' order. No control on this form changes these values.
    ''' </summary>
    Private Sub Action_26_12(ByRef commandList As List(Of RegisterClass))
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_KSLOPE_CORR, 0)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PWMWIN_DLY, 1)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PWMWIN_TR_DLY, 3)

        commandList.Add(Sequoia.LP0_KSLOPE_CORR)
        commandList.Add(Sequoia.LP0_PWMWIN_DLY)
        commandList.Add(Sequoia.LP0_PWMWIN_TR_DLY)

    End Sub

    ''' <summary>
    ''' Selects the power stage that matches the stored LP0_TRAVELER value for the chosen sense
    ''' type. For type 0, register value 0 selects index 0 and value 3 selects index 1. For type 1,
    ''' value 1 selects Traveler/Voyager, 2 selects Big Rock and 4 selects Sapphire/Denali. Any
    ''' other value clears the selection and shows an error.
    ''' </summary>
    Private Sub Action_26_15()
        Dim intLoop As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_TRAVELER)

        Select Case cboLoopACurrentSenseType.SelectedIndex
            Case 0
                Select Case intLoop
                    Case 0
                        ' The picture and visibility set here match the power-stage handler for
                        ' the same pair, so the form looks the same whether the index came from
                        ' the register or from the user.
                        cboLoopAPowerStage.SelectedIndex = 0
                        picLoopACurrentSenseCircuit.Image = My.Resources.DCRSenseNormal

                        ' Show Loop A DCR Group Box and Resistor Group Box
                        ShowDCRGroup()
                        ShowResistorGroup()
                        lblLoopARb.Visible = True
                        nudLoopARb.Visible = True
                        lblLoopARbUnit.Visible = True
                    Case 3
                        cboLoopAPowerStage.SelectedIndex = 1
                        picLoopACurrentSenseCircuit.Image = My.Resources.DCRSenseShunt
                        HideDCRGRoup()
                        ShowResistorGroup()
                        lblLoopARb.Visible = True
                        nudLoopARb.Visible = True
                        lblLoopARbUnit.Visible = True
                    Case Else
                        ' Right after the list is cleared the index is usually already -1, so this
                        ' assignment may not raise the power-stage handler. The picture and groups
                        ' are therefore reset here directly.
                        cboLoopAPowerStage.SelectedIndex = -1
                        picLoopACurrentSenseCircuit.Image = Nothing
                        SetError(cboLoopAPowerStage, "Please select a valid value.")
                        HideDCRGRoup()
                        HideResistorGroup()
                End Select
            Case 1
                Select Case intLoop
                    Case 1
                        cboLoopAPowerStage.SelectedIndex = 0
                        picLoopACurrentSenseCircuit.Image = My.Resources.Traveler
                        HideDCRGRoup()
                        HideResistorGroup()
                        lblLoopARb.Visible = False
                        nudLoopARb.Visible = False
                        lblLoopARbUnit.Visible = False
                    Case 2
                        cboLoopAPowerStage.SelectedIndex = 1
                        picLoopACurrentSenseCircuit.Image = My.Resources.BigRock
                        ShowDCRGroup()
                        ShowResistorGroup()
                        lblLoopARb.Visible = True
                        nudLoopARb.Visible = True
                        lblLoopARbUnit.Visible = True
                    Case 4
                        cboLoopAPowerStage.SelectedIndex = 2
                        picLoopACurrentSenseCircuit.Image = My.Resources.Denali
                        HideDCRGRoup()
                        HideResistorGroup()
                        lblLoopARb.Visible = True
                        nudLoopARb.Visible = True
                        lblLoopARbUnit.Visible = True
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

    End Sub


#End Region

#Region "Equation Functions"

    ''' <summary>
    ''' Capability for DCR sense: gain times 200, divided by the temperature factor 1 + TC/10000 and
    ''' by 1.05. Example: gain 4 and TC 3900 give 800 / (1.39 × 1.05) ≈ 548.1, shown as 548.
    ''' </summary>
    Private Function Equation_26_1() As Single
        Dim sngRISEN As Single = 200.0R
        Dim sngDCRSENSE_TC0 As Single = 1 + (nudLoopAIsenGainTC.Value / 10000)
        Return (nudLoopAIsenGain.Value * sngRISEN) / (sngDCRSENSE_TC0 * 1.05)
    End Function

    ''' <summary>
    ''' Big Rock variant: uses 371 and an extra factor of 1.32, with the same temperature and 1.05
    ''' divisors. Example: gain 4 and TC 0 give 4 × 371 × 1.32 / 1.05 ≈ 1865.6.
    ''' </summary>
    Private Function Equation_26_2() As Single
        Dim sngRISEN As Single = 371
        Dim sngDCRSENSE_TC0 As Single = 1 + (nudLoopAIsenGainTC.Value / 10000)
        Return (nudLoopAIsenGain.Value * sngRISEN * 1.32) / (sngDCRSENSE_TC0 * 1.05)
    End Function

    ''' <summary>
    ''' Used for Traveler/Voyager and Sapphire/Denali. There is no temperature factor, so gain 4
    ''' gives 1484 / 1.05 ≈ 1413.3.
    ''' </summary>
    Private Function Equation_26_3() As Single
        Dim sngRISEN As Single = 371

        Return (nudLoopAIsenGain.Value * sngRISEN) / 1.05
    End Function

    ''' <summary>
    ''' Computes the activity term that Equation_26_5 halves, using only stored loop registers. The
    ''' input threshold is the LPD_VIN_IUVP_THR register times 0.25, and L_DIV_TCLK is its register
    ''' times 3.2.
    ''' </summary>
    Private Function Equation_26_4() As Single
        Dim intIUVP As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LPD_VIN_IUVP_THR) * 0.25
        Dim intVBOOT As Integer = 0
        Dim sngVNOM As Single = 0.0D
        Dim intVIDTable As Integer = 0
        Dim intNPHMax As Integer = 0
        Dim intOSRATE As Integer = 0

        intVBOOT = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_VBOOT)
        intVIDTable = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_VID_TABLE)
        intNPHMax = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_NPH_MAX)
        intOSRATE = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_OSRATE)

        Dim sngLDIVTCLK As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_L_DIV_TCLK) * 3.2R

        ' VNOM is 1.2 when VBOOT is 0. Otherwise it steps by 0.005 from 0.25 with VID table 1, or
        ' by 0.01 from 0.5 with any other table. For VBOOT 100 that gives 0.75 or 1.5.
        If intVBOOT = 0 Then
            sngVNOM = 1.2
        Else
            If intVIDTable = 1 Then
                sngVNOM = (intVBOOT * 0.005 + 0.25)
            Else
                sngVNOM = intVBOOT * 0.01 + 0.5
            End If
        End If

        Dim sngFSW As Single = SequoiaFsw(intNPHMax, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_OSRATE))
        ' A zero register would make the last divisor zero, so 0.32 is used instead.
        If sngLDIVTCLK = 0 Then sngLDIVTCLK = 0.32

        ' With a threshold register of 48 the threshold is 12, so VNOM 1.2 makes the first factor
        ' 1 − 0.1 = 0.9. A threshold register of 0 gives negative infinity rather than an
        ' exception, because the division is in floating point.
        Return (1.0F - (sngVNOM / intIUVP)) / (sngFSW * 1000) * (sngVNOM / (sngLDIVTCLK * 10 ^ -9))
    End Function

    ''' <summary>
    ''' Requirement equals half the activity term plus 1.2 × ICC_MAX / 5. An ICC_MAX register of 100
    ''' adds 24.
    ''' </summary>
    Private Function Equation_26_5() As Single
        Dim sngActivityFactor As Single = Equation_26_4()
        Dim intIccMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_ICC_MAX)
        Dim intNPHMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_NPH_MAX)

        Return sngActivityFactor / 2.0F + 1.2R * intIccMax / 5.0R
    End Function

    ''' <summary>
    ''' Slope code equals 3276.8 / (L_DIV_TCLK × gain), where L_DIV_TCLK is the register × 3.2, or
    ''' 0.32 when the register is 0. The quotient is rounded on assignment to Integer and capped at
    ''' 255. Example: register 10 and gain 4 give 3276.8 / 128 = 25.6, stored as 26. Register 0 with
    ''' gain 4 gives 2560, capped to 255.
    ''' </summary>
    Private Function Equation_26_6() As Integer
        Dim intKslope As Integer
        Dim sngLDIVTCLK As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_L_DIV_TCLK) * 3.2R
        Dim sngAPC As Single = nudLoopAIsenGain.Value

        If sngLDIVTCLK = 0 Then
            sngLDIVTCLK = 0.32
        End If

        intKslope = 3276.8R / (sngLDIVTCLK * sngAPC)

        If intKslope > 255 Then
            intKslope = 255
        End If

        Return intKslope
    End Function

    ''' <summary>
    ''' Time constant with Rb and Rc in parallel, Rb·Rc / (Rb + Rc) × Cb, after rounding both inputs
    ''' to Integer. CLng widens the product to Long so large resistances such as 100000 × 100000 do
    ''' not overflow Integer. Example: Rb and Rc of 10000 give 5000 × Cb. With no capacitor
    ''' selected, Cb converts to 0.
    ''' </summary>
    Private Function Equation_26_7() As Single
        Dim intRb As Integer = nudLoopARb.Value
        Dim intRc As Integer = nudLoopARc.Value
        Dim sngCb As Single = cboLoopACb.SelectedItem

        Return ((CLng(intRb) * intRc) / (intRb + intRc)) * sngCb
    End Function

    ''' <summary>
    ''' Time constant without Rc: Rb × Cb, with the same Integer rounding of Rb and conversion of
    ''' the selected capacitor item.
    ''' </summary>
    Private Function Equation_26_8() As Single
        Dim intRb As Integer = nudLoopARb.Value
        Dim sngCb As Single = cboLoopACb.SelectedItem

        Return intRb * sngCb
    End Function


    ''' <summary>
    ''' Leff equals (1 − mismatch/100) × DCReff × time constant, with the time constant read from
    ''' txtLoopAtNetwork. Example: mismatch 10, DCReff 0.5 and time constant 1000 give 0.9 × 0.5 ×
    ''' 1000 = 450.
    ''' </summary>
    Private Function Equation_26_9() As Single
        Dim intPercentMismatch As Integer = nudLoopAMismatch.Value
        Dim intCNetwork As Integer = 0
        Dim sngLSB As Single, sngDCRREFF As Single

        ' Empty text skips the conversion, and a failed conversion is caught. In both cases the
        ' time constant stays 0, which makes Leff 0.
        Try
            If txtLoopAtNetwork.Text <> "" Then
                intCNetwork = txtLoopAtNetwork.Text
            End If
        Catch ex As Exception

        End Try

        sngLSB = CalculateLSB(0)
        sngDCRREFF = CalculateDCREff(0, sngLSB)

        Return (1.0 - (intPercentMismatch / 100.0)) * sngDCRREFF * intCNetwork
    End Function

    ''' <summary>
    ''' Leff already contains DCReff as a factor, so whenever DCReff is nonzero the ratio reduces to
    ''' (1 − mismatch/100) × time constant. The example above gives 450 / 0.5 = 900. A DCReff of 0
    ''' yields NaN from the Single division rather than an exception.
    ''' </summary>
    Private Function Equation_26_10() As Single
        Dim sngLeff As Single, sngLSB As Single, sngDCRREFF As Single

        sngLeff = Equation_26_9()
        sngLSB = CalculateLSB(0)
        sngDCRREFF = CalculateDCREff(0, sngLSB)

        Return sngLeff / sngDCRREFF
    End Function

    ''' <summary>
    ''' Returns (LSB / gain) × (Rb + Rc) / Rc. For LSB 1, gain 4, Rb 3000 and Rc 1000 that is 0.25 ×
    ''' 4 = 1.
    ''' </summary>
    Private Function Equation_26_11(ByVal LSB As Single) As Single
        Dim sngAPC As Single = nudLoopAIsenGain.Value
        Dim sngRb As Single = nudLoopARb.Value
        Dim sngRc As Single = nudLoopARc.Value

        Return (LSB / sngAPC) * ((sngRb + sngRc) / sngRc)
    End Function

    ''' <summary>
    ''' Same ratio without the Rb/Rc divider term, so LSB 1 and gain 4 give 0.25.
    ''' </summary>
    Private Function Equation_26_12(ByVal LSB As Single) As Single
        Dim sngAPC As Single = nudLoopAIsenGain.Value

        Return LSB / sngAPC
    End Function

#End Region

End Class
