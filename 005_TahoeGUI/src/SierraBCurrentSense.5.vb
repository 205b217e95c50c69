' Part of the SierraBCurrentSense form. It copies the form's control values into the selected
' device's register values and edits the current-sense section for loops A and B. UpdateRegisters
' walks a control tree recursively. For each recognised input control it converts the displayed
' value to a register code, stores it with UsbCommandModule.UpdateRegisterValue for
' SelectedGroupIndex/SelectedDeviceIndex, and appends the register to the caller's commandList.
' The SelectedIndexChanged and ValueChanged handlers act only once FormLoaded is set. They
' repopulate the power-stage choices, swap the circuit picture, show or hide the DCR and resistor
' groups, and append an asterisk to btnWrite's text to flag unsent edits.
Option Strict On
Imports System.Math

Partial Public Class SierraBCurrentSense
    Inherits Form

    ''' <summary>
    ''' Recursively converts the value of controlItem and everything nested in it into register
    ''' codes. Each register it sets is appended to commandList, so after one top-level call the
    ''' list holds every register touched, in visiting order. Registers come from ControlDictionary
    ''' by control name, except in the branches that pick a register directly from
    ''' SierraBRegisterModule.SierraB. The same register can be appended more than once if several
    ''' controls map to it.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim thisRegister As RegisterClass
        Dim cboBoxInstance As ComboBox
        Dim thisNud As NumericUpDown
        Dim j As Integer
        Dim thisRadioButton As RadioButton
        Dim thisCheckBox As CheckBox

        UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.BOND_OPTION_TRIM)

        ' LOOP_MODE is read again on every call, including each recursive call. It is used only by
        ' the loop B current-offset branches to choose which channel register a control maps to.
        Dim Multiphaseset As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LOOP_MODE)

        ' An exception in any branch is caught and discarded by this call alone. The control that
        ' threw is skipped, while the parent's loop over its siblings carries on. A control name
        ' missing from ControlDictionary is therefore silently ignored rather than stopping the
        ' whole walk.
        Try
            ' GetType() is compared for exact equality, so derived types do not match any case and
            ' are skipped. A TabPage passed in directly, or a FlowLayoutPanel, falls into none of
            ' the container cases. Only TabControl, GroupBox and Panel are descended into.
            Select Case controlItem.GetType()
                Case GetType(TabControl)
                    Dim thisTabControl As TabControl = DirectCast(controlItem, TabControl)
                    For Each thisTabPage As TabPage In thisTabControl.TabPages
                        For Each c As Control In thisTabPage.Controls
                            UpdateRegisters(c, commandList)
                        Next
                    Next
                Case GetType(GroupBox)
                    Dim thisGroupBox As GroupBox = DirectCast(controlItem, GroupBox)
                    For Each c As Control In thisGroupBox.Controls
                        UpdateRegisters(c, commandList)
                    Next
                Case GetType(Panel)
                    Dim thisPanel As Panel = DirectCast(controlItem, Panel)
                    For Each c As Control In thisPanel.Controls
                        UpdateRegisters(c, commandList)
                    Next
                Case GetType(RadioButton)
                    ' No ContainsKey check is made here, so a radio button without a dictionary
                    ' entry throws and is skipped by the Catch.
                    thisRegister = ControlDictionary.Item(controlItem.Name)
                    commandList.Add(thisRegister)
                    thisRadioButton = DirectCast(controlItem, RadioButton)
                    ' Bln2Int converts the checked state to the integer written to the register.
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister, Bln2Int(thisRadioButton.Checked))
                Case GetType(CheckBox)
                    Select Case controlItem.Name
                        ' These loop A/B check boxes are deliberately matched so that they produce
                        ' no register write here and are not added to commandList.
                        Case chkLoopAUseRc.Name, chkLoopBUseRc.Name, chkLoopAUpdate0.Name, chkLoopAUpdate1.Name, chkLoopAUpdate2.Name, chkLoopAUpdate3.Name, chkLoopBUpdate0.Name, chkLoopBUpdate1.Name, chkLoopBUpdate2.Name, chkLoopBUpdate3.Name
                        Case Else
                            ' Check boxes with no dictionary entry are skipped without raising an
                            ' exception.
                            If Me.ControlDictionary.ContainsKey(controlItem.Name) Then
                                thisRegister = ControlDictionary.Item(controlItem.Name)
                                commandList.Add(thisRegister)
                                thisCheckBox = DirectCast(controlItem, CheckBox)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister, Bln2Int(thisCheckBox.Checked))
                            End If

                    End Select
                Case GetType(NumericUpDown)
                    thisNud = DirectCast(controlItem, NumericUpDown)
                    Select Case controlItem.Name
                        Case Me.nudLoopAPositionAdjust.Name
                            thisRegister = Me.ControlDictionary.Item(controlItem.Name)
                            commandList.Add(thisRegister)

                            thisNud = DirectCast(controlItem, NumericUpDown)

                            ' The position-adjust value maps to a code in steps of 40, with -160
                            ' mapped to code 0. For example, -160 gives 0, 0 gives 4 and 120 gives
                            ' 7. Convert.ToInt32 on a Decimal rounds halves to even, so 20 gives
                            ' 180/40 = 4.5 and becomes 4.
                            j = Convert.ToInt32((thisNud.Value + 160) / 40)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister, Int2UInt(j, thisRegister.Length))
                        Case Me.nudLoopBPositionAdjust.Name
                            thisRegister = Me.ControlDictionary.Item(controlItem.Name)
                            commandList.Add(thisRegister)

                            thisNud = DirectCast(controlItem, NumericUpDown)

                            j = Convert.ToInt32((thisNud.Value + 160) / 40)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister, Int2UInt(j, thisRegister.Length))
                        ' These numeric controls are matched so that they write nothing and add
                        ' nothing to commandList in this method.
                        Case Me.nudLoopAMismatch.Name, Me.nudLoopBMismatch.Name, Me.nudLoopARc.Name, Me.nudLoopBRc.Name, Me.nudLoopARb.Name, Me.nudLoopBRb.Name

                        Case Me.nudLoopAIsenGainTC.Name, Me.nudLoopBIsenGainTC.Name
                            thisRegister = ControlDictionary.Item(controlItem.Name)
                            commandList.Add(thisRegister)
                            thisNud = DirectCast(controlItem, NumericUpDown)
                            ' The code is the value counted in Increment steps. For example, a
                            ' value of 1.5 with an Increment of 0.5 gives j = 3, which is then
                            ' passed through Int2UInt together with the register's Length. A zero
                            ' Increment would throw and be swallowed by the Catch.
                            j = Convert.ToInt32(thisNud.Value / thisNud.Increment)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister, Int2UInt(j, thisRegister.Length))
                        ' Gain controls are matched so that they write nothing and add nothing to
                        ' commandList here.
                        Case nudLoopAGain1.Name, nudLoopAGain2.Name, nudLoopAGain3.Name, nudLoopAGain4.Name, nudLoopAGain5.Name, nudLoopAGain6.Name, nudLoopAGain7.Name, nudLoopAGain8.Name, nudLoopBGain1.Name, nudLoopBGain2.Name, nudLoopBGain3.Name, nudLoopBGain4.Name, nudLoopAIsenGain.Name, nudLoopBIsenGain.Name

                        Case nudLoopBIoffset1.Name

                            ' This control's register is not taken from ControlDictionary. It
                            ' depends on LOOP_MODE: a mode of 7 or 3 writes CH5_IOFFSET, and any
                            ' other mode writes CH8_IOFFSET.
                            thisNud = nudLoopBIoffset1
                            If Multiphaseset = 7 Or Multiphaseset = 3 Then
                                thisRegister = SierraBRegisterModule.SierraB.CH5_IOFFSET
                            Else
                                thisRegister = SierraBRegisterModule.SierraB.CH8_IOFFSET
                            End If
                            j = Convert.ToInt32(thisNud.Value / thisNud.Increment)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister, Int2UInt(j, thisRegister.Length))
                            commandList.Add(thisRegister)

                        Case nudLoopBIoffset2.Name

                            thisNud = nudLoopBIoffset2
                            ' Only a LOOP_MODE of 3 maps this control to CH4_IOFFSET; every other
                            ' mode, including 7, writes CH7_IOFFSET.
                            If Multiphaseset = &H3 Then
                                thisRegister = SierraBRegisterModule.SierraB.CH4_IOFFSET
                            Else
                                thisRegister = SierraBRegisterModule.SierraB.CH7_IOFFSET
                            End If

                            j = Convert.ToInt32(thisNud.Value / thisNud.Increment)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister, Int2UInt(j, thisRegister.Length))
                            commandList.Add(thisRegister)
                        Case Me.nudLoopAVoutGainAdjust.Name, Me.nudLoopBVoutGainAdjust.Name
                            ' Same Increment-step conversion as the gain-TC case. The register is
                            ' appended after its value is stored rather than before.
                            thisRegister = ControlDictionary.Item(controlItem.Name)

                            thisNud = DirectCast(controlItem, NumericUpDown)

                            j = Convert.ToInt32(thisNud.Value / thisNud.Increment)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister, Int2UInt(j, thisRegister.Length))
                            commandList.Add(thisRegister)
                        Case Me.nudLoopAVoutIoffsetAdjust.Name, Me.nudLoopBVoutIoffsetAdjust.Name

                            thisRegister = ControlDictionary.Item(controlItem.Name)

                            thisNud = DirectCast(controlItem, NumericUpDown)

                            j = Convert.ToInt32(thisNud.Value / thisNud.Increment)
                            ' Signed registers go through Int2UInt with the register length.
                            ' Unsigned ones receive the step count unchanged.
                            If thisRegister.Signed Then
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister, Int2UInt(j, thisRegister.Length))
                            Else
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister, j)
                            End If
                            commandList.Add(thisRegister)

                        Case Me.nudLoopAIOffset1.Name, Me.nudLoopAIOffset2.Name, Me.nudLoopAIOffset3.Name, Me.nudLoopAIOffset4.Name, Me.nudLoopAIOffset5.Name, Me.nudLoopAIOffset6.Name, Me.nudLoopAIOffset7.Name, Me.nudLoopAIOffset8.Name

                            ' Only visible offset controls with a dictionary entry are written.
                            ' Visible reads False when the control or any of its parents is
                            ' hidden, so offsets for phases that are currently hidden are not
                            ' sent.
                            If ControlDictionary.ContainsKey(controlItem.Name) AndAlso thisNud.Visible Then
                                thisRegister = ControlDictionary.Item(controlItem.Name)

                                thisNud = DirectCast(controlItem, NumericUpDown)

                                ' The code is computed as (value - Offset) / Delta in Single
                                ' arithmetic, and CInt rounds halves to even. For example, with
                                ' Offset 0 and Delta 0.5, a value of -1.5 gives j = -3.
                                j = CInt((CSng(thisNud.Value) - thisRegister.Offset) / thisRegister.Delta)

                                ' Negative codes are stored as their 8-bit two's-complement form
                                ' by adding 256. For example, -3 becomes 253 and -128 becomes 128.
                                ' This assumes j stays within -128..127.
                                If j < 0 Then

                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister, j + 256)

                                Else
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister, j)
                                End If
                                commandList.Add(thisRegister)
                            End If
                        ' These controls use the same Offset/Delta conversion as the current
                        ' offsets, with no visibility check. Signed registers go through Int2UInt
                        ' instead of adding 256.
                        Case Me.nudLoopACondition.Name, Me.nudLoopBCondition.Name, Me.nudLoopAGainAdjust.Name, Me.nudLoopBGainAdjust.Name
                            thisRegister = ControlDictionary.Item(controlItem.Name)

                            thisNud = DirectCast(controlItem, NumericUpDown)

                            j = CInt((CSng(thisNud.Value) - thisRegister.Offset) / thisRegister.Delta)

                            If thisRegister.Signed Then
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister, Int2UInt(j, thisRegister.Length))
                            Else
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister, j)
                            End If
                            commandList.Add(thisRegister)
                        Case Else
                            ' Any other numeric control is converted with Offset/Delta only while
                            ' it is visible. There is no ContainsKey check, so a visible control
                            ' without a dictionary entry throws and is skipped by the Catch.
                            If thisNud.Visible Then
                                thisRegister = ControlDictionary.Item(controlItem.Name)

                                thisNud = DirectCast(controlItem, NumericUpDown)

                                j = CInt((CSng(thisNud.Value) - thisRegister.Offset) / thisRegister.Delta)

                                If thisRegister.Signed Then
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister, Int2UInt(j, thisRegister.Length))
                                Else
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister, j)
                                End If
                                commandList.Add(thisRegister)
                            End If
                    End Select

                Case GetType(ComboBox)

                    Select Case controlItem.Name
                        ' The loop A/B Cb combo boxes are matched so that they write nothing and
                        ' add nothing here.
                        Case Me.cboLoopACb.Name, Me.cboLoopBCb.Name
                            'do nothing
                        Case cboLoopACurrentSenseType.Name

                            ' Index 0 writes LP0_DCR_MODE = 1 and index 1 writes 0. Any other
                            ' index, such as -1 for no selection, writes nothing, but LP0_DCR_MODE
                            ' is still appended to commandList.
                            Select Case cboLoopACurrentSenseType.SelectedIndex
                                Case 0 'DCR
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_DCR_MODE, 1)
                                Case 1 'resistor
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_DCR_MODE, 0)
                            End Select
                            commandList.Add(SierraBRegisterModule.SierraB.LP0_DCR_MODE)
                        Case cboLoopBCurrentSenseType.Name
                            Select Case cboLoopBCurrentSenseType.SelectedIndex
                                Case 0 'DCR
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_DCR_MODE, 1)
                                Case 1 'resistor
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_DCR_MODE, 0)
                            End Select
                            commandList.Add(SierraBRegisterModule.SierraB.LP1_DCR_MODE)
                        Case cboLoopAPowerStage.Name
                            ' LP0_TRAVELER depends on both combo boxes. With current-sense index
                            ' 0, a power-stage index of 0 writes 0 and any other index writes 3.
                            ' Otherwise, indices 0, 1 and any other value write 1, 2 and 4
                            ' respectively. For example, sense index 1 with power-stage index 2
                            ' writes 4.
                            If cboLoopACurrentSenseType.SelectedIndex = 0 Then '5. If"Currente S ns e Ty p e" ="DCR"and Power S t age ="Traveler/Voyager"then LoopA_ CurrentSen s e_TRAVELER=0 i f PowerS tage="BigRock"then LoopA_ CurrentSens e_TRAVELER=3
                                If cboLoopAPowerStage.SelectedIndex = 0 Then
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_TRAVELER, 0)
                                Else
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_TRAVELER, 3)
                                End If
                            Else '6. If "Current Sense Type" = "Resistor" 
                                ' In this branch a power-stage index of -1 also falls to Case Else
                                ' and writes 4.
                                Select Case cboLoopAPowerStage.SelectedIndex
                                    Case 0 'Traveler/Voyager

                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_TRAVELER, 1)
                                    Case 1 'BIG_ROCK 
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_TRAVELER, 2)
                                    Case Else 'Sapphire or Denali
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_TRAVELER, 4)
                                End Select
                            End If
                            commandList.Add(SierraBRegisterModule.SierraB.LP0_TRAVELER)
                            ' Runs only after LP0_TRAVELER has been set, so the follow-up
                            ' initialisation sees the new value. It receives commandList so it can
                            ' append further registers.
                            Call InitializeWhenLoopATravelerOrPowerStageChanged(commandList)
                        Case cboLoopBPowerStage.Name
                            ' Same mapping as loop A, written to LP1_TRAVELER from the loop B
                            ' combo boxes.
                            If cboLoopBCurrentSenseType.SelectedIndex = 0 Then
                                If cboLoopBPowerStage.SelectedIndex = 0 Then
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_TRAVELER, 0)
                                Else
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_TRAVELER, 3)
                                End If

                            Else
                                Select Case cboLoopBPowerStage.SelectedIndex
                                    Case 0 'Traveler/Voyager
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_TRAVELER, 1)
                                    Case 1 'BIG_ROCK 
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_TRAVELER, 2)
                                    Case Else 'Denali 
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_TRAVELER, 4)
                                End Select
                            End If
                            commandList.Add(SierraBRegisterModule.SierraB.LP1_TRAVELER)
                            ' Called after LP1_TRAVELER is set, for the same reason as the loop A
                            ' call.
                            Call InitializeWhenLoopBTravelerOrPowerStageChanged(commandList)
                        Case Else
                            ' The raw SelectedIndex is stored as the register value. For example,
                            ' the third item stores 2, and no selection stores -1.
                            thisRegister = Me.ControlDictionary.Item(controlItem.Name)
                            commandList.Add(thisRegister)

                            cboBoxInstance = DirectCast(controlItem, ComboBox)

                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister, cboBoxInstance.SelectedIndex)
                    End Select

                ' Text boxes and buttons are matched so that they contribute no register writes
                ' and are not descended into.
                Case GetType(TextBox)


                Case GetType(Button)


            End Select
        Catch ex As Exception

        End Try
    End Sub
    '------------------------------------------------------------------------------------------------
    '5.2.1.1	Inputs		
    '------------------------------------------------------------------------------------------------
    '01	cboLoopACurrentSenseType
    '   	-Event: SelectedIndexChanged
    Private Sub cboLoopACurrentSenseType_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboLoopACurrentSenseType.SelectedIndexChanged
        Dim thisComboBox As ComboBox
        Dim result As Integer
        thisComboBox = DirectCast(sender, ComboBox)
        result = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_TRAVELER)

        ' FormLoaded keeps this logic from running while the form is still being populated.
        If Me.FormLoaded Then
            Select Case cboLoopACurrentSenseType.SelectedIndex
                Case 0 'DCR

                    SetError(cboLoopACurrentSenseType, "")
                    ' The power-stage list is rebuilt to match the sense type: two entries for
                    ' index 0 and three for index 1. cboLoopAPowerStage_Initialize is then called
                    ' to choose the selection within the new list.
                    cboLoopAPowerStage.Items.Clear()
                    cboLoopAPowerStage.Items.Add("N/A (DCR)")
                    cboLoopAPowerStage.Items.Add("N/A (Sense Resistor)")
                    Call cboLoopAPowerStage_Initialize()

                Case 1 'Resistor

                    SetError(cboLoopACurrentSenseType, "")
                    cboLoopAPowerStage.Items.Clear()
                    cboLoopAPowerStage.Items.Add("Traveler/Voyager")
                    cboLoopAPowerStage.Items.Add("Big Rock")
                    cboLoopAPowerStage.Items.Add("Sapphire/Denali")
                    Call cboLoopAPowerStage_Initialize()
                Case Else

            End Select

            ' Control enabling is refreshed after the power-stage list changes. btnWrite's
            ' asterisk marks that the form now differs from what was last written.
            Call EnableDisableWhen5AisSet()
            btnWrite.Text = "Write to device*"

        End If

    End Sub
    '------------------------------------------------------------------------------------------------
    '02	cboLoopACurrentSensePStage
    '   	-Event: SelectedIndexChanged
    Private Sub cboLoopAPowerStage_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboLoopAPowerStage.SelectedIndexChanged
        Dim thisCombobox As ComboBox
        Dim thisError As String = ""

        If Me.FormLoaded Then

            thisCombobox = DirectCast(sender, ComboBox)

            ' The Cb choices are reinitialised first, so the enabling and the picture logic below
            ' work with the list that fits the new power stage.
            Call cboLoopACb_Initialize()

            Call EnableDisableWhen5AisSet()

            ' With no power stage selected, only the circuit picture is cleared. The group
            ' visibility is left as it was.
            If cboLoopAPowerStage.SelectedIndex = -1 Then

                picLoopACurrentSenseCircuit.Image = Nothing

            Else

                ' The picture and the visible groups follow from the sense-type index and the
                ' power-stage index together. For example, sense index 1 with power-stage index 1
                ' shows the second resistor-mode picture, shows both the DCR and resistor groups,
                ' and makes the Rb label, value and unit visible.
                Select Case cboLoopACurrentSenseType.SelectedIndex
                    Case 0 'DCR
                        Select Case cboLoopAPowerStage.SelectedIndex
                            Case 0 'Traveler/Voyager (Normal Case)
                                picLoopACurrentSenseCircuit.Image = My.Resources.DCRSenseNormal
                                ShowDCRGroup()
                                ShowResistorGroup()
                                Me.lblLoopARb.Visible = False
                                Me.nudLoopARb.Visible = False
                                Me.lblLoopARbUnit.Visible = False
                            Case 1 'BIG_ROCK 
                                picLoopACurrentSenseCircuit.Image = My.Resources.DCRSenseShunt
                                HideDCRGRoup()
                                ShowResistorGroup()
                                Me.lblLoopARb.Visible = True
                                Me.nudLoopARb.Visible = True
                                Me.lblLoopARbUnit.Visible = True
                            Case Else
                                ' Setting SelectedIndex to -1 here raises SelectedIndexChanged
                                ' again. The nested call takes the -1 path and sets its own error
                                ' before this call continues and hides both groups.
                                cboLoopAPowerStage.SelectedIndex = -1
                                picLoopACurrentSenseCircuit.Image = Nothing
                                SetError(cboLoopAPowerStage, "Please select a valid value.")
                                HideDCRGRoup()
                                HideResistorGroup()
                        End Select
                    Case 1 'resistor
                        Select Case cboLoopAPowerStage.SelectedIndex
                            Case 0 'Traveler
                                picLoopACurrentSenseCircuit.Image = My.Resources.Traveler
                                HideDCRGRoup()
                                HideResistorGroup()
                                Me.lblLoopARb.Visible = False
                                Me.nudLoopARb.Visible = False
                                Me.lblLoopARbUnit.Visible = False
                            Case 1 'BIG_ROCK
                                picLoopACurrentSenseCircuit.Image = My.Resources.BigRock
                                ShowDCRGroup()
                                ShowResistorGroup()
                                Me.lblLoopARb.Visible = True
                                Me.nudLoopARb.Visible = True
                                Me.lblLoopARbUnit.Visible = True
                            Case 2 'Denali
                                picLoopACurrentSenseCircuit.Image = My.Resources.Denali
                                HideDCRGRoup()
                                HideResistorGroup()
                                Me.lblLoopARb.Visible = True
                                Me.nudLoopARb.Visible = True
                                Me.lblLoopARbUnit.Visible = True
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

            ' The final error reflects the selection left after the branches above. A reset to -1
            ' therefore always ends with the "select a valid value" message, and a valid choice
            ' clears it.
            If thisCombobox.SelectedIndex = -1 Then
                thisError = "Please select a valid value."
            Else
                thisError = ""
            End If

            SetError(thisCombobox, thisError)
            btnWrite.Text = "Write to device*"
        End If

    End Sub
    '------------------------------------------------------------------------------------------------
    '03	cboLoopAcb - SelectedIndexChanged
    Private Sub cboLoopACb_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboLoopACb.SelectedIndexChanged
        ' A Cb change re-evaluates both enabling rules and marks the form as changed, but writes
        ' nothing to the device.
        If Me.FormLoaded Then
            Call EnableDisableWhen5eIsNotSet()
            Call EnableDisableWhen5AisSet()
            Me.btnWrite.Text = "Write to device*"
        End If
    End Sub
    '------------------------------------------------------------------------------------------------
    '04	nudLoopARb-ValueChanged 
    Private Sub nudLoopARb_ValueChanged(sender As Object, e As System.EventArgs) Handles nudLoopARb.ValueChanged
        If Me.FormLoaded Then
            Call EnableDisableWhen5eIsNotSet()
            Call EnableDisableWhen5AisSet()
            Me.btnWrite.Text = "Write to device*"
        End If
    End Sub
    '------------------------------------------------------------------------------------------------
    Private Sub nudLoopARc_ValueChanged(sender As Object, e As System.EventArgs) Handles nudLoopARc.ValueChanged
        If Me.FormLoaded Then
            Call EnableDisableWhen5eIsNotSet()
            ' Only an Rc change also recalculates via UpdateIsen before the enabling rules run.
            Call UpdateIsen()
            Call EnableDisableWhen5AisSet()
            Me.btnWrite.Text = "Write to device*"
        End If
    End Sub
    '------------------------------------------------------------------------------------------------

    Private Sub nudLoopAMismatch_ValueChanged(sender As Object, e As System.EventArgs) Handles nudLoopAMismatch.ValueChanged
        ' A mismatch change refreshes the same two enabling rules as an Rb change and marks the
        ' form as changed.
        If Me.FormLoaded Then
            Call EnableDisableWhen5eIsNotSet()
            Call EnableDisableWhen5AisSet()

            Me.btnWrite.Text = "Write to device*"
        End If
    End Sub

    '******************************************************************************************************
    Private Sub cboLoopBPowerStage_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboLoopBPowerStage.SelectedIndexChanged
        Dim thisCombobox As ComboBox
        Dim thisError As String = ""

        If Me.FormLoaded Then

            thisCombobox = DirectCast(sender, ComboBox)

            Call cboLoopBCb_Initialize()
            ' Loop B uses a single enabling routine, EnableDisableWhen7hIsNotSet, in place of loop
            ' A's pair. It toggles only the Rb label and value, with no unit label.
            Call EnableDisableWhen7hIsNotSet()

            If cboLoopBPowerStage.SelectedIndex = -1 Then

                picLoopBCurrentSenseCircuit.Image = Nothing

            Else

                ' Same picture and group table as loop A, applied to the loop B controls. Here the
                ' first DCR power stage leaves Rb visible.
                Select Case cboLoopBCurrentSenseType.SelectedIndex
                    Case 0 'DCR
                        Select Case cboLoopBPowerStage.SelectedIndex
                            Case 0 'Traveler/Voyager (Normal Case)
                                picLoopBCurrentSenseCircuit.Image = My.Resources.DCRSenseNormal
                                ShowDCRGroupLoopB()
                                ShowResistorGroupLoopB()
                                Me.lblLoopBRb.Visible = True
                                Me.nudLoopBRb.Visible = True
                            Case 1 'BIG_ROCK 
                                picLoopBCurrentSenseCircuit.Image = My.Resources.DCRSenseShunt
                                HideDCRGRoupLoopB()
                                ShowResistorGroupLoopB()
                                Me.lblLoopBRb.Visible = True
                                Me.nudLoopBRb.Visible = True
                            Case Else
                                cboLoopBPowerStage.SelectedIndex = -1
                                picLoopBCurrentSenseCircuit.Image = Nothing
                                SetError(cboLoopBPowerStage, "Please select a valid value.")
                                HideDCRGRoupLoopB()
                                HideResistorGroupLoopB()
                        End Select
                    Case 1 'resistor
                        Select Case cboLoopBPowerStage.SelectedIndex
                            Case 0 'Traveler
                                picLoopBCurrentSenseCircuit.Image = My.Resources.Traveler
                                HideDCRGRoupLoopB()
                                HideResistorGroupLoopB()
                                Me.lblLoopBRb.Visible = False
                                Me.nudLoopBRb.Visible = False

                            Case 1 'BIG_ROCK
                                picLoopBCurrentSenseCircuit.Image = My.Resources.BigRock
                                ShowDCRGroupLoopB()
                                ShowResistorGroupLoopB()
                                Me.lblLoopBRb.Visible = True
                                Me.nudLoopBRb.Visible = True
                            Case 2 'Denali
                                picLoopBCurrentSenseCircuit.Image = My.Resources.Denali
                                HideDCRGRoupLoopB()
                                HideResistorGroupLoopB()
                                Me.lblLoopBRb.Visible = True
                                Me.nudLoopBRb.Visible = True
                            Case Else
                                ' As with loop A, this reset re-enters the handler through
                                ' SelectedIndexChanged before the groups are hidden.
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

            ' The error state is taken from the final selection, as in the loop A handler.
            If thisCombobox.SelectedIndex = -1 Then
                thisError = "Please select a valid value."
            Else
                thisError = ""
            End If

            SetError(thisCombobox, thisError)
            btnWrite.Text = "Write to device*"
        End If

    End Sub

End Class
