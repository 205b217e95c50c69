' Pushes the register values of the selected group and device into the form's controls, walking
' the control tree recursively from the control it is given. Tab controls, group boxes and panels
' are only descended into. Check boxes, spin boxes, combo boxes and text boxes look up their
' register in ControlDictionary by control name, read it with GetRegisterValue for
' SelectedGroupIndex and SelectedDeviceIndex, and convert the raw value with the register's Delta,
' Offset, Min, Max and sign settings. Several named controls get special handling: some spin boxes
' also fill a companion text box with a derived figure, phase-drop spin boxes get bounds from a
' running sum of earlier thresholds, and rows are shown or hidden by a loop's NPH_MAX register.
' Each call has its own Try, so an exception while refreshing one control is reported on that
' control through SetError, and its sibling controls are still visited.
Partial Public Class SierraPowerStateTransition
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recursion covers everything below the control passed in. Every register read uses the
    ''' current SelectedGroupIndex and SelectedDeviceIndex, so both must point at the intended group
    ''' and device before this is called.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)

        Try
            ' Cases compare the exact runtime type, so a control whose type only derives from a
            ' listed type takes none of the branches, and labels, buttons and other unlisted types
            ' are left untouched.
            Select Case controlItem.GetType
                Case GetType(System.Windows.Forms.TabControl)
                    Dim tabControlItem As TabControl = CType(controlItem, System.Windows.Forms.TabControl)
                    ' Children of each tab page are visited page by page in TabPages order. The
                    ' TabPage objects themselves never pass through the Select Case.
                    For Each tp As TabPage In tabControlItem.TabPages
                        For Each childControl As Control In tp.Controls
                            ' Each child gets its own call with its own Try, so an exception in
                            ' one child is caught there and the loop goes on to the next child.
                            RefreshForm(childControl)
                        Next
                    Next
                Case GetType(System.Windows.Forms.GroupBox)
                    Dim groupBoxItem As GroupBox = CType(controlItem, System.Windows.Forms.GroupBox)
                    For Each childControl As Control In groupBoxItem.Controls
                        RefreshForm(childControl)
                    Next
                ' Only exact Panel instances land here; a derived panel type such as
                ' FlowLayoutPanel matches no case, and its children are not refreshed.
                Case GetType(System.Windows.Forms.Panel)
                    Dim panelItem As Panel = CType(controlItem, System.Windows.Forms.Panel)
                    For Each childControl As Control In panelItem.Controls
                        RefreshForm(childControl)
                    Next

                    'Non-container controls
                Case GetType(System.Windows.Forms.CheckBox)
                    Dim cbControlItem As CheckBox = CType(controlItem, System.Windows.Forms.CheckBox)
                    Dim cbName As String = controlItem.Name
                    ' The control's Name must stay a key in ControlDictionary; if the lookup
                    ' throws, the outer Catch reports it on this check box.
                    Dim reg As RegisterClass = ControlDictionary.Item(controlItem.Name)
                    ' The raw register value is turned into the check state by Int2Bln; check
                    ' boxes get no Delta or Offset scaling.
                    cbControlItem.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))

                Case GetType(System.Windows.Forms.NumericUpDown)
                    Dim nudControlName As String = controlItem.Name
                    ' Spin boxes are first matched by Name against specific controls; any spin box
                    ' not named in this chain falls to the generic Else branch further down.
                    If nudControlName = nudLoopATonPulseWidth.Name Then
                        Dim nudControlItem As NumericUpDown = nudLoopATonPulseWidth
                        Dim reg As RegisterClass = ControlDictionary.Item(controlItem.Name)
                        Dim regValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                        Dim txtMaxValue As Double
                        ' Bounds are fixed at 0 to 27 in steps of 1 rather than taken from the
                        ' register, and they are set before SetValue so the new bounds are in
                        ' place when the raw code is written.
                        nudControlItem.Maximum = 27
                        nudControlItem.Minimum = 0
                        nudControlItem.Increment = 1
                        ' The code is split into a quotient and remainder by 4, and the companion
                        ' text shows (6 + remainder) * 2^quotient * 40. Code 9 gives quotient 2
                        ' and remainder 1, so (6 + 1) * 4 * 40 = 1120; code 27 gives (6 + 3) * 64
                        ' * 40 = 23040.
                        Dim shortValue As Integer = regValue \ 4
                        Dim bitValue As Integer = regValue Mod 4
                        txtMaxValue = (6 + bitValue) * 2 ^ shortValue * 40
                        txtLoopATonPulseWidth.Text = txtMaxValue.ToString()
                        ' The spin box holds the raw code, not the derived figure shown in the
                        ' text box.
                        SetValue(nudControlItem, regValue)

                    ElseIf nudControlName = nudLoopBTonPulseWidth.Name Then
                        ' Same decoding and fixed 0 to 27 range as loop A. Code 0 gives (6 + 0) *
                        ' 1 * 40 = 240 in txtLoopBTonPulseWidth.
                        Dim nudControlItem As NumericUpDown = nudLoopBTonPulseWidth
                        Dim reg As RegisterClass = ControlDictionary.Item(controlItem.Name)
                        Dim regValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                        Dim txtMaxValue As Double
                        nudControlItem.Maximum = 27
                        nudControlItem.Minimum = 0
                        nudControlItem.Increment = 1
                        Dim shortValue As Integer = regValue \ 4
                        Dim bitValue As Integer = regValue Mod 4
                        txtMaxValue = (6 + bitValue) * 2 ^ shortValue * 40
                        txtLoopBTonPulseWidth.Text = txtMaxValue.ToString()
                        SetValue(nudControlItem, regValue)

                    ElseIf nudControlName = nudLoopAVdropThresholdExitPFM.Name Then
                        Dim nudControlItem As NumericUpDown = nudLoopAVdropThresholdExitPFM

                        Dim reg As RegisterClass = ControlDictionary.Item(controlItem.Name)
                        Dim regValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)

                        ' Min, Max and Delta are all multiplied by 1000, so the spin box works in
                        ' thousandths of the register's unit. With a Delta of 0.005, for example,
                        ' the increment is 5 and a raw value of 12 shows as 60.
                        nudControlItem.Maximum = CDec(reg.Max * 1000.0F)
                        nudControlItem.Minimum = CDec(reg.Min * 1000.0F)
                        nudControlItem.Increment = CDec(reg.Delta * 1000.0F)
                        ' The shown value is raw * Delta * 1000. No Offset term is added here,
                        ' unlike in the generic branch.
                        SetValue(nudControlItem, CSng(regValue * reg.Delta * 1000.0F))

                    ElseIf nudControlName = nudLoopAPhaseAddVerrorThreshold.Name Then
                        ' Same scaling as the exit-PFM threshold above: bounds and value are in
                        ' thousandths, and Offset is not applied.
                        Dim nudControlItem As NumericUpDown = nudLoopAPhaseAddVerrorThreshold

                        Dim reg As RegisterClass = ControlDictionary.Item(controlItem.Name)
                        Dim regValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)

                        nudControlItem.Maximum = CDec(reg.Max * 1000.0F)
                        nudControlItem.Minimum = CDec(reg.Min * 1000.0F)
                        nudControlItem.Increment = CDec(reg.Delta * 1000.0F)
                        SetValue(nudControlItem, CSng(regValue * reg.Delta * 1000.0F))

                    ElseIf nudControlName = nudLoopARebalancingTime.Name Then
                        Dim nudControlItem As NumericUpDown = nudLoopARebalancingTime
                        Dim reg As RegisterClass = ControlDictionary.Item(controlItem.Name)
                        Dim regValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                        Dim txtMaxValue As Double
                        ' The spin box gets the raw code; only the companion text box shows the
                        ' decoded figure.
                        SetValue(nudControlItem, regValue)
                        ' Codes below 16 are shown as they are. From 16 up, the code is split by
                        ' 16 and shown as (16 + remainder) * 2^(quotient - 1). Code 37 gives
                        ' quotient 2 and remainder 5, so 21 * 2 = 42. Code 16 gives 16 and code 32
                        ' gives 32, so the decoded scale carries on from the linear part without a
                        ' gap.
                        If regValue < 16 Then
                            txtLoopARebalancingTime.Text = regValue.ToString()
                        Else
                            Dim shortValue As Integer = regValue \ 16
                            Dim bitValue As Integer = regValue Mod 16
                            txtMaxValue = (16 + bitValue) * 2 ^ (shortValue - 1)
                            txtLoopARebalancingTime.Text = txtMaxValue.ToString()
                        End If


                    ElseIf nudControlName = nudLoopADropDelay.Name Then
                        ' Uses the same split-by-16 decoding as the rebalancing time. Code 20
                        ' gives (16 + 4) * 2^0 = 20, and code 50 gives quotient 3 and remainder 2,
                        ' so (16 + 2) * 4 = 72.
                        Dim nudControlItem As NumericUpDown = nudLoopADropDelay
                        Dim reg As RegisterClass = ControlDictionary.Item(controlItem.Name)
                        Dim regValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                        Dim txtMaxValue As Double
                        SetValue(nudControlItem, regValue)
                        If regValue < 16 Then
                            txtLoopADropDelay.Text = regValue.ToString()
                        Else
                            Dim shortValue As Integer = regValue \ 16
                            Dim bitValue As Integer = regValue Mod 16
                            txtMaxValue = (16 + bitValue) * 2 ^ (shortValue - 1)
                            txtLoopADropDelay.Text = txtMaxValue.ToString()
                        End If

                    ElseIf nudControlName = nudLoopALoadlineInPFM.Name Then
                        ' Does not use ControlDictionary. Its bounds and value are derived from
                        ' two fixed loop 0 registers, the KAVP register and the DKAVP_PFM
                        ' register.
                        Dim nudControlItem As NumericUpDown = nudLoopALoadlineInPFM
                        Dim regKavp As RegisterClass = Sierra.LP0_KAVP
                        Dim regKAVPValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regKavp)
                        Dim regDkavpPfm As RegisterClass = Sierra.LP0_DKAVP_PFM
                        Dim regDkavpPfmValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regDkavpPfm)
                        Dim unit As Single
                        Dim maxValue As Single
                        ' The unit is one eighth of the scaled KAVP value, and the shown value is
                        ' (DKAVP_PFM + 1) units, so codes 0 to 7 map to 1 to 8 units. A scaled
                        ' KAVP of 1.6 gives a unit of 0.2, a range of 0.2 to 1.6 in steps of 0.2,
                        ' and a code of 3 shows 0.8.
                        unit = CSng(((regKAVPValue * regKavp.Delta) + regKavp.Offset) / 8)
                        maxValue = unit * (regDkavpPfmValue + 1)

                        ' Reassigns the same control that already matched by name, so the bounds
                        ' below land on nudLoopALoadlineInPFM either way.
                        nudControlItem = CType(controlItem, NumericUpDown)
                        ' Minimum is set before Maximum. NumericUpDown raises Maximum when a new
                        ' Minimum exceeds it, and the next line then sets the intended upper bound
                        ' of eight units.
                        nudControlItem.Minimum = CDec(unit)
                        nudControlItem.Maximum = CDec(8 * unit)
                        nudControlItem.Increment = CDec(unit)
                        SetValue(nudControlItem, maxValue)

                    ElseIf nudControlName = nudLoopBVdropThresholdExitPFM.Name Then
                        ' Loop B counterpart of the exit-PFM threshold, with bounds and value in
                        ' thousandths and no Offset.
                        Dim nudControlItem As NumericUpDown = nudLoopBVdropThresholdExitPFM

                        Dim reg As RegisterClass = ControlDictionary.Item(controlItem.Name)
                        Dim regValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)

                        nudControlItem.Maximum = CDec(reg.Max * 1000.0F)
                        nudControlItem.Minimum = CDec(reg.Min * 1000.0F)
                        nudControlItem.Increment = CDec(reg.Delta * 1000.0F)
                        SetValue(nudControlItem, CSng(regValue * reg.Delta * 1000.0F))

                    ElseIf nudControlName = nudLoopBPhaseAddVerrorThreshold.Name Then
                        ' Same thousandths scaling as the other verror and exit-PFM spin boxes.
                        Dim nudControlItem As NumericUpDown = nudLoopBPhaseAddVerrorThreshold

                        Dim reg As RegisterClass = ControlDictionary.Item(controlItem.Name)
                        Dim regValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)

                        nudControlItem.Maximum = CDec(reg.Max * 1000.0F)
                        nudControlItem.Minimum = CDec(reg.Min * 1000.0F)
                        nudControlItem.Increment = CDec(reg.Delta * 1000.0F)
                        SetValue(nudControlItem, CSng(regValue * reg.Delta * 1000.0F))

                    ElseIf nudControlName = nudLoopBRebalancingTime.Name Then
                        ' Same split-by-16 decoding as loop A. For example, code 33 gives quotient
                        ' 2 and remainder 1, so (16 + 1) * 2 = 34 in txtLoopBRebalancingTime.
                        Dim nudControlItem As NumericUpDown = nudLoopBRebalancingTime
                        Dim reg As RegisterClass = ControlDictionary.Item(controlItem.Name)
                        Dim regValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                        Dim txtMaxValue As Double
                        SetValue(nudControlItem, regValue)
                        If regValue < 16 Then
                            txtLoopBRebalancingTime.Text = regValue.ToString()
                        Else
                            Dim shortValue As Integer = regValue \ 16
                            Dim bitValue As Integer = regValue Mod 16
                            txtMaxValue = (16 + bitValue) * 2 ^ (shortValue - 1)
                            txtLoopBRebalancingTime.Text = txtMaxValue.ToString()
                        End If


                    ElseIf nudControlName = nudLoopBDropDelay.Name Then
                        ' Same decoding as the other drop-delay and rebalancing boxes, written
                        ' into txtLoopBDropDelay.
                        Dim nudControlItem As NumericUpDown = nudLoopBDropDelay
                        Dim reg As RegisterClass = ControlDictionary.Item(controlItem.Name)
                        Dim regValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                        Dim txtMaxValue As Double
                        SetValue(nudControlItem, regValue)
                        If regValue < 16 Then
                            txtLoopBDropDelay.Text = regValue.ToString()
                        Else
                            Dim shortValue As Integer = regValue \ 16
                            Dim bitValue As Integer = regValue Mod 16
                            txtMaxValue = (16 + bitValue) * 2 ^ (shortValue - 1)
                            txtLoopBDropDelay.Text = txtMaxValue.ToString()
                        End If

                    ElseIf nudControlName = nudLoopBLoadlineInPFM.Name Then
                        Dim nudControlItem As NumericUpDown = nudLoopBLoadlineInPFM
                        ' Loop B reads the LP1 pair with the same formula. A scaled KAVP of 2.4
                        ' gives a unit of 0.3 and a range of 0.3 to 2.4.
                        Dim regKavp As RegisterClass = Sierra.LP1_KAVP
                        Dim regKAVPValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regKavp)
                        Dim regDkavpPfm As RegisterClass = Sierra.LP1_DKAVP_PFM
                        Dim regDkavpPfmValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regDkavpPfm)
                        Dim unit As Single
                        Dim maxValue As Single
                        unit = CSng(((regKAVPValue * regKavp.Delta) + regKavp.Offset) / 8)
                        maxValue = unit * (regDkavpPfmValue + 1)

                        nudControlItem = CType(controlItem, NumericUpDown)
                        nudControlItem.Minimum = CDec(unit)
                        nudControlItem.Maximum = CDec(8 * unit)
                        nudControlItem.Increment = CDec(unit)
                        SetValue(nudControlItem, maxValue)

                    ElseIf nudControlName = nudLoopAPhaseDropTo1Phase.Name OrElse _
                        nudControlName = nudLoopAPhaseDropTo2Phase.Name OrElse _
                        nudControlName = nudLoopAPhaseDropTo3Phase.Name OrElse _
                        nudControlName = nudLoopAPhaseDropTo4Phase.Name OrElse _
                        nudControlName = nudLoopAPhaseDropTo5Phase.Name OrElse _
                        nudControlName = nudLoopAPhaseDropTo6Phase.Name OrElse _
                        nudControlName = nudLoopAPhaseDropTo7Phase.Name Then

                        ' The chosen box's position in nudList sets how many registers are summed,
                        ' so the list must stay in 1-phase to 7-phase order.
                        Dim nudControlItem As NumericUpDown = CType(controlItem, NumericUpDown)
                        Dim nudList As New List(Of NumericUpDown) From {nudLoopAPhaseDropTo1Phase, nudLoopAPhaseDropTo2Phase, nudLoopAPhaseDropTo3Phase, _
                                                                        nudLoopAPhaseDropTo4Phase, nudLoopAPhaseDropTo5Phase, nudLoopAPhaseDropTo6Phase, nudLoopAPhaseDropTo7Phase}
                        Dim index As Integer = nudList.IndexOf(CType(controlItem, NumericUpDown))
                        Dim actualPhaseAdd As Integer = 0
                        Dim previousPhaseAdd As Integer = 0
                        ' Walks from the first threshold up to this one, adding each scaled
                        ' register value (raw * Delta + Offset, rounded half to even by CInt).
                        ' previousPhaseAdd ends as the sum before this box, and actualPhaseAdd
                        ' ends as the sum including it. For the 3-phase box with scaled values 10,
                        ' 5 and 7, these are 15 and 22.
                        For i = 0 To index
                            Dim item As NumericUpDown = nudList(i)
                            Dim reg As RegisterClass = ControlDictionary.Item(item.Name)
                            Dim phaseAdd As Integer
                            phaseAdd = CInt(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta + reg.Offset)
                            previousPhaseAdd = actualPhaseAdd
                            actualPhaseAdd += phaseAdd
                        Next
                        ' The box shows a running total bounded from the previous sum to that sum
                        ' plus 62. In the example above its range is 15 to 77 and it shows 22; for
                        ' the 1-phase box the range starts at 0.
                        nudControlItem.Minimum = previousPhaseAdd
                        nudControlItem.Maximum = previousPhaseAdd + 62
                        SetValue(nudControlItem, CSng(actualPhaseAdd))
                        ' Called once for each loop A phase-drop box that is refreshed, after that
                        ' box's bounds and value are set.
                        AdjustLoopAPhaseAdd()

                    ElseIf nudControlName = nudLoopBPhaseDropTo1Phase.Name OrElse _
                        nudControlName = nudLoopBPhaseDropTo2Phase.Name OrElse _
                        nudControlName = nudLoopBPhaseDropTo3Phase.Name Then

                        Dim nudControlItem As NumericUpDown = CType(controlItem, NumericUpDown)
                        ' Loop B has only three phase-drop thresholds. The summing and the 62-wide
                        ' range work as for loop A.
                        Dim nudList As New List(Of NumericUpDown) From {nudLoopBPhaseDropTo1Phase, nudLoopBPhaseDropTo2Phase, nudLoopBPhaseDropTo3Phase}
                        Dim index As Integer = nudList.IndexOf(CType(controlItem, NumericUpDown))
                        Dim actualPhaseAdd As Integer = 0
                        Dim previousPhaseAdd As Integer = 0
                        For i = 0 To index
                            Dim item As NumericUpDown = nudList(i)
                            Dim reg As RegisterClass = ControlDictionary.Item(item.Name)
                            Dim phaseAdd As Integer
                            phaseAdd = CInt(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta + reg.Offset)
                            previousPhaseAdd = actualPhaseAdd
                            actualPhaseAdd += phaseAdd
                        Next
                        nudControlItem.Minimum = previousPhaseAdd
                        nudControlItem.Maximum = previousPhaseAdd + 62
                        SetValue(nudControlItem, CSng(actualPhaseAdd))
                        ' Called once for each loop B phase-drop box that is refreshed.
                        AdjustLoopBPhaseAdd()

                    Else
                        ' Generic spin box: bounds and increment come straight from the register's
                        ' Min, Max and Delta, and the shown value is raw * Delta + Offset.
                        Dim reg As RegisterClass = ControlDictionary.Item(controlItem.Name)
                        Dim nudControlItem As NumericUpDown = CType(controlItem, NumericUpDown)
                        nudControlItem.Minimum = CDec(reg.Min)
                        nudControlItem.Maximum = CDec(reg.Max)
                        nudControlItem.Increment = CDec(reg.Delta)

                        ' Signed registers pass the raw value and its bit length through UInt2Int
                        ' before scaling; unsigned ones are scaled directly. An unsigned raw 10
                        ' with Delta 0.5 and Offset 1 shows 6.
                        If reg.Signed Then
                            SetValue(nudControlItem, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), reg.Length) * reg.Delta + reg.Offset)
                        Else
                            SetValue(nudControlItem, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta + reg.Offset)
                        End If
                    End If

                    ' Runs for every spin box after its value is set, but only the phase-drop
                    ' names below act. The N-phase box is hidden when the loop's NPH_MAX is N or
                    ' less, so with NPH_MAX 3 on loop A the 1- and 2-phase boxes show and the 3-
                    ' to 7-phase boxes are hidden.
                    Select Case controlItem.Name
                        Case nudLoopAPhaseDropTo1Phase.Name
                            ' Hiding also disables the box and calls SetError on it. Showing
                            ' re-enables the box but makes no SetError call.
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_NPH_MAX) <= 1 Then
                                lblLoopAPhaseDropTo1Phase.Visible = False
                                nudLoopAPhaseDropTo1Phase.Visible = False
                                lblLoopAPhaseDropTo1PhaseUnit.Visible = False
                                nudLoopAPhaseDropTo1Phase.Enabled = False
                                SetError(nudLoopAPhaseDropTo1Phase, "")
                            Else
                                lblLoopAPhaseDropTo1Phase.Visible = True
                                nudLoopAPhaseDropTo1Phase.Visible = True
                                lblLoopAPhaseDropTo1PhaseUnit.Visible = True
                                nudLoopAPhaseDropTo1Phase.Enabled = True
                            End If
                        Case nudLoopAPhaseDropTo2Phase.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_NPH_MAX) <= 2 Then
                                lblLoopAPhaseDropTo2Phase.Visible = False
                                nudLoopAPhaseDropTo2Phase.Visible = False
                                lblLoopAPhaseDropTo2PhaseUnit.Visible = False
                                nudLoopAPhaseDropTo2Phase.Enabled = False
                                SetError(nudLoopAPhaseDropTo2Phase, "")
                            Else
                                lblLoopAPhaseDropTo2Phase.Visible = True
                                nudLoopAPhaseDropTo2Phase.Visible = True
                                lblLoopAPhaseDropTo2PhaseUnit.Visible = True
                                nudLoopAPhaseDropTo2Phase.Enabled = True
                            End If
                        Case nudLoopAPhaseDropTo3Phase.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_NPH_MAX) <= 3 Then
                                lblLoopAPhaseDropTo3Phase.Visible = False
                                nudLoopAPhaseDropTo3Phase.Visible = False
                                lblLoopAPhaseDropTo3PhaseUnit.Visible = False
                                nudLoopAPhaseDropTo3Phase.Enabled = False
                                SetError(nudLoopAPhaseDropTo3Phase, "")
                            Else
                                lblLoopAPhaseDropTo3Phase.Visible = True
                                nudLoopAPhaseDropTo3Phase.Visible = True
                                lblLoopAPhaseDropTo3PhaseUnit.Visible = True
                                nudLoopAPhaseDropTo3Phase.Enabled = True
                            End If
                        Case nudLoopAPhaseDropTo4Phase.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_NPH_MAX) <= 4 Then
                                lblLoopAPhaseDropTo4Phase.Visible = False
                                nudLoopAPhaseDropTo4Phase.Visible = False
                                lblLoopAPhaseDropTo4PhaseUnit.Visible = False
                                nudLoopAPhaseDropTo4Phase.Enabled = False
                                SetError(nudLoopAPhaseDropTo4Phase, "")
                            Else
                                lblLoopAPhaseDropTo4Phase.Visible = True
                                nudLoopAPhaseDropTo4Phase.Visible = True
                                lblLoopAPhaseDropTo4PhaseUnit.Visible = True
                                nudLoopAPhaseDropTo4Phase.Enabled = True
                            End If
                        Case nudLoopAPhaseDropTo5Phase.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_NPH_MAX) <= 5 Then
                                lblLoopAPhaseDropTo5Phase.Visible = False
                                nudLoopAPhaseDropTo5Phase.Visible = False
                                lblLoopAPhaseDropTo5PhaseUnit.Visible = False
                                nudLoopAPhaseDropTo5Phase.Enabled = False
                                SetError(nudLoopAPhaseDropTo5Phase, "")
                            Else
                                lblLoopAPhaseDropTo5Phase.Visible = True
                                nudLoopAPhaseDropTo5Phase.Visible = True
                                lblLoopAPhaseDropTo5PhaseUnit.Visible = True
                                nudLoopAPhaseDropTo5Phase.Enabled = True
                            End If
                        Case nudLoopAPhaseDropTo6Phase.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_NPH_MAX) <= 6 Then
                                lblLoopAPhaseDropTo6Phase.Visible = False
                                nudLoopAPhaseDropTo6Phase.Visible = False
                                lblLoopAPhaseDropTo6PhaseUnit.Visible = False
                                nudLoopAPhaseDropTo6Phase.Enabled = False
                                SetError(nudLoopAPhaseDropTo6Phase, "")
                            Else
                                lblLoopAPhaseDropTo6Phase.Visible = True
                                nudLoopAPhaseDropTo6Phase.Visible = True
                                lblLoopAPhaseDropTo6PhaseUnit.Visible = True
                                nudLoopAPhaseDropTo6Phase.Enabled = True
                            End If
                        Case nudLoopAPhaseDropTo7Phase.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_NPH_MAX) <= 7 Then
                                lblLoopAPhaseDropTo7Phase.Visible = False
                                nudLoopAPhaseDropTo7Phase.Visible = False
                                lblLoopAPhaseDropTo7PhaseUnit.Visible = False
                                nudLoopAPhaseDropTo7Phase.Enabled = False
                                SetError(nudLoopAPhaseDropTo7Phase, "")
                            Else
                                lblLoopAPhaseDropTo7Phase.Visible = True
                                nudLoopAPhaseDropTo7Phase.Visible = True
                                lblLoopAPhaseDropTo7PhaseUnit.Visible = True
                                nudLoopAPhaseDropTo7Phase.Enabled = True
                            End If
                        ' Loop B uses LP1_NPH_MAX and three boxes with the same rule. NPH_MAX 2
                        ' shows only the 1-phase box.
                        Case nudLoopBPhaseDropTo1Phase.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX) <= 1 Then
                                lblLoopBPhaseDropTo1Phase.Visible = False
                                nudLoopBPhaseDropTo1Phase.Visible = False
                                lblLoopBPhaseDropTo1PhaseUnit.Visible = False
                                nudLoopBPhaseDropTo1Phase.Enabled = False
                                SetError(nudLoopBPhaseDropTo1Phase, "")
                            Else
                                lblLoopBPhaseDropTo1Phase.Visible = True
                                nudLoopBPhaseDropTo1Phase.Visible = True
                                lblLoopBPhaseDropTo1PhaseUnit.Visible = True
                                nudLoopBPhaseDropTo1Phase.Enabled = True
                            End If
                        Case nudLoopBPhaseDropTo2Phase.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX) <= 2 Then
                                lblLoopBPhaseDropTo2Phase.Visible = False
                                nudLoopBPhaseDropTo2Phase.Visible = False
                                lblLoopBPhaseDropTo2PhaseUnit.Visible = False
                                nudLoopBPhaseDropTo2Phase.Enabled = False
                                SetError(nudLoopBPhaseDropTo2Phase, "")
                            Else
                                lblLoopBPhaseDropTo2Phase.Visible = True
                                nudLoopBPhaseDropTo2Phase.Visible = True
                                lblLoopBPhaseDropTo2PhaseUnit.Visible = True
                                nudLoopBPhaseDropTo2Phase.Enabled = True
                            End If
                        Case nudLoopBPhaseDropTo3Phase.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX) <= 3 Then
                                lblLoopBPhaseDropTo3Phase.Visible = False
                                nudLoopBPhaseDropTo3Phase.Visible = False
                                lblLoopBPhaseDropTo3PhaseUnit.Visible = False
                                nudLoopBPhaseDropTo3Phase.Enabled = False
                                SetError(nudLoopBPhaseDropTo3Phase, "")
                            Else
                                lblLoopBPhaseDropTo3Phase.Visible = True
                                nudLoopBPhaseDropTo3Phase.Visible = True
                                lblLoopBPhaseDropTo3PhaseUnit.Visible = True
                                nudLoopBPhaseDropTo3Phase.Enabled = True
                            End If
                    End Select

                ' Combo boxes are matched by name. The auto-phasing ones decode characters of two
                ' shared registers instead of reading a ControlDictionary entry.
                Case GetType(System.Windows.Forms.ComboBox)
                    Dim comboControlName As String = controlItem.Name
                    Select Case comboControlName
                        Case cboLoopAPS0AutoPhasing.Name
                            ' Each auto-phasing combo reads one character from two Int2Bin strings
                            ' built with width 4: PS0 reads position 3, PS1 position 2, PS2
                            ' position 1 and PS3 position 0.
                            Dim PD_EN_AUTO As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_PD_EN_AUTOPHASE), 4).Substring(3, 1)
                            Dim PD_EN_PFM As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_PD_EN_PFM), 4).Substring(3, 1)
                            ' The one-character strings are compared with 0 and 1 through implicit
                            ' conversion. The pairs (0,0), (1,0) and (1,1) select items 0, 1 and
                            ' 2; the remaining pair, AUTO 0 with PFM 1, clears the selection and
                            ' flags the combo.
                            If PD_EN_AUTO = 0 And PD_EN_PFM = 0 Then
                                cboLoopAPS0AutoPhasing.SelectedIndex = 0
                            ElseIf PD_EN_AUTO = 1 And PD_EN_PFM = 0 Then
                                cboLoopAPS0AutoPhasing.SelectedIndex = 1
                            ElseIf PD_EN_AUTO = 1 And PD_EN_PFM = 1 Then
                                cboLoopAPS0AutoPhasing.SelectedIndex = 2
                            Else
                                cboLoopAPS0AutoPhasing.SelectedIndex = -1
                                SetError(cboLoopAPS0AutoPhasing, "Select a valid item")
                            End If

                        Case cboLoopAPS1AutoPhasing.Name
                            ' Same mapping as PS0, reading position 2 of both strings.
                            Dim PD_EN_AUTO As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_PD_EN_AUTOPHASE), 4).Substring(2, 1)
                            Dim PD_EN_PFM As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_PD_EN_PFM), 4).Substring(2, 1)
                            If PD_EN_AUTO = 0 And PD_EN_PFM = 0 Then
                                cboLoopAPS1AutoPhasing.SelectedIndex = 0
                            ElseIf PD_EN_AUTO = 1 And PD_EN_PFM = 0 Then
                                cboLoopAPS1AutoPhasing.SelectedIndex = 1
                            ElseIf PD_EN_AUTO = 1 And PD_EN_PFM = 1 Then
                                cboLoopAPS1AutoPhasing.SelectedIndex = 2
                            Else
                                cboLoopAPS1AutoPhasing.SelectedIndex = -1
                                SetError(cboLoopAPS1AutoPhasing, "Select a valid item")
                            End If

                        Case cboLoopAPS2AutoPhasing.Name
                            ' Same mapping, reading position 1.
                            Dim PD_EN_AUTO As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_PD_EN_AUTOPHASE), 4).Substring(1, 1)
                            Dim PD_EN_PFM As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_PD_EN_PFM), 4).Substring(1, 1)
                            If PD_EN_AUTO = 0 And PD_EN_PFM = 0 Then
                                cboLoopAPS2AutoPhasing.SelectedIndex = 0
                            ElseIf PD_EN_AUTO = 1 And PD_EN_PFM = 0 Then
                                cboLoopAPS2AutoPhasing.SelectedIndex = 1
                            ElseIf PD_EN_AUTO = 1 And PD_EN_PFM = 1 Then
                                cboLoopAPS2AutoPhasing.SelectedIndex = 2
                            Else
                                cboLoopAPS2AutoPhasing.SelectedIndex = -1
                                SetError(cboLoopAPS2AutoPhasing, "Select a valid item")
                            End If

                        Case cboLoopAPS3PFM.Name
                            ' Same mapping, reading position 0 of both strings.
                            Dim PD_EN_AUTO As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_PD_EN_AUTOPHASE), 4).Substring(0, 1)
                            Dim PD_EN_PFM As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_PD_EN_PFM), 4).Substring(0, 1)
                            If PD_EN_AUTO = 0 And PD_EN_PFM = 0 Then
                                cboLoopAPS3PFM.SelectedIndex = 0
                            ElseIf PD_EN_AUTO = 1 And PD_EN_PFM = 0 Then
                                cboLoopAPS3PFM.SelectedIndex = 1
                            ElseIf PD_EN_AUTO = 1 And PD_EN_PFM = 1 Then
                                cboLoopAPS3PFM.SelectedIndex = 2
                            Else
                                cboLoopAPS3PFM.SelectedIndex = -1
                                SetError(cboLoopAPS3PFM, "Select a valid item")
                            End If

                        Case cboLoopBPS0AutoPhasing.Name
                            ' Loop B combos repeat the loop A mapping on the LP1 registers, at the
                            ' same character positions.
                            Dim PD_EN_AUTO As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_PD_EN_AUTOPHASE), 4).Substring(3, 1)
                            Dim PD_EN_PFM As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_PD_EN_PFM), 4).Substring(3, 1)
                            If PD_EN_AUTO = 0 And PD_EN_PFM = 0 Then
                                cboLoopBPS0AutoPhasing.SelectedIndex = 0
                            ElseIf PD_EN_AUTO = 1 And PD_EN_PFM = 0 Then
                                cboLoopBPS0AutoPhasing.SelectedIndex = 1
                            ElseIf PD_EN_AUTO = 1 And PD_EN_PFM = 1 Then
                                cboLoopBPS0AutoPhasing.SelectedIndex = 2
                            Else
                                cboLoopBPS0AutoPhasing.SelectedIndex = -1
                                SetError(cboLoopBPS0AutoPhasing, "Select a valid item")
                            End If

                        Case cboLoopBPS1AutoPhasing.Name
                            Dim PD_EN_AUTO As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_PD_EN_AUTOPHASE), 4).Substring(2, 1)
                            Dim PD_EN_PFM As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_PD_EN_PFM), 4).Substring(2, 1)
                            If PD_EN_AUTO = 0 And PD_EN_PFM = 0 Then
                                cboLoopBPS1AutoPhasing.SelectedIndex = 0
                            ElseIf PD_EN_AUTO = 1 And PD_EN_PFM = 0 Then
                                cboLoopBPS1AutoPhasing.SelectedIndex = 1
                            ElseIf PD_EN_AUTO = 1 And PD_EN_PFM = 1 Then
                                cboLoopBPS1AutoPhasing.SelectedIndex = 2
                            Else
                                cboLoopBPS1AutoPhasing.SelectedIndex = -1
                                SetError(cboLoopBPS1AutoPhasing, "Select a valid item")
                            End If

                        Case cboLoopBPS2AutoPhasing.Name
                            Dim PD_EN_AUTO As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_PD_EN_AUTOPHASE), 4).Substring(1, 1)
                            Dim PD_EN_PFM As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_PD_EN_PFM), 4).Substring(1, 1)
                            If PD_EN_AUTO = 0 And PD_EN_PFM = 0 Then
                                cboLoopBPS2AutoPhasing.SelectedIndex = 0
                            ElseIf PD_EN_AUTO = 1 And PD_EN_PFM = 0 Then
                                cboLoopBPS2AutoPhasing.SelectedIndex = 1
                            ElseIf PD_EN_AUTO = 1 And PD_EN_PFM = 1 Then
                                cboLoopBPS2AutoPhasing.SelectedIndex = 2
                            Else
                                cboLoopBPS2AutoPhasing.SelectedIndex = -1
                                SetError(cboLoopBPS2AutoPhasing, "Select a valid item")
                            End If

                        Case cboLoopBPS3PFM.Name
                            Dim PD_EN_AUTO As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_PD_EN_AUTOPHASE), 4).Substring(0, 1)
                            Dim PD_EN_PFM As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_PD_EN_PFM), 4).Substring(0, 1)
                            If PD_EN_AUTO = 0 And PD_EN_PFM = 0 Then
                                cboLoopBPS3PFM.SelectedIndex = 0
                            ElseIf PD_EN_AUTO = 1 And PD_EN_PFM = 0 Then
                                cboLoopBPS3PFM.SelectedIndex = 1
                            ElseIf PD_EN_AUTO = 1 And PD_EN_PFM = 1 Then
                                cboLoopBPS3PFM.SelectedIndex = 2
                            Else
                                cboLoopBPS3PFM.SelectedIndex = -1
                                SetError(cboLoopBPS3PFM, "Select a valid item")
                            End If

                        ' These combos have two items. Raw 0 selects item 0 and raw 2 selects item
                        ' 1; any other raw value, such as 1 or 3, leaves nothing selected and
                        ' flags the combo.
                        Case cboLoopAAtrPs1.Name, cboLoopAAtrPs2.Name, cboLoopBAtrPs1.Name, cboLoopBAtrPs2.Name
                            Dim reg As RegisterClass = ControlDictionary.Item(controlItem.Name)
                            Dim comboControlItem As ComboBox = CType(controlItem, ComboBox)
                            Dim regValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                            If regValue = 0 Then
                                comboControlItem.SelectedIndex = 0
                            ElseIf regValue = 2 Then
                                comboControlItem.SelectedIndex = 1
                            Else
                                comboControlItem.SelectedIndex = -1
                                SetError(comboControlItem, "Select a valid item")
                            End If

                        Case Else

                            ' Generic combo: the raw register value is used directly as the item
                            ' index, so the item order must follow the register's encoding.
                            Dim reg As RegisterClass = ControlDictionary.Item(controlItem.Name)
                            Dim comboControlItem As ComboBox = CType(controlItem, ComboBox)
                            ' The inner Try handles an index outside the item list, such as raw 5
                            ' on a three-item combo, which ComboBox rejects with an exception. The
                            ' combo is cleared and flagged here instead of the exception text
                            ' reaching the outer Catch.
                            Try
                                comboControlItem.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                            Catch ex As Exception
                                comboControlItem.SelectedIndex = -1
                                SetError(comboControlItem, "Select a valid item")
                            End Try
                    End Select

                ' Text boxes are matched by name. The derived-value boxes are filled by their spin
                ' boxes, the phase-add rows only change visibility, and every other text box is
                ' filled from its register.
                Case GetType(System.Windows.Forms.TextBox)
                    Select Case controlItem.Name
                        Case txtLoopARebalancingTime.Name, txtLoopADropDelay.Name, txtLoopBRebalancingTime.Name, txtLoopBDropDelay.Name
                            'Do nothing as they are not Read/Write and will be refreshed in the read response

                        Case txtLoopAPhaseAddTo2Phase.Name
                            ' Phase-add rows follow the NPH_MAX rule shifted by one: the add-to-N
                            ' row hides when NPH_MAX is N - 1 or less. With NPH_MAX 3 the add-to-2
                            ' and add-to-3 rows show. These boxes are never disabled, and their
                            ' Text is not written here.
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_NPH_MAX) <= 1 Then
                                lblLoopAPhaseAddTo2Phase.Visible = False
                                txtLoopAPhaseAddTo2Phase.Visible = False
                                lblLoopAPhaseAddTo2PhaseUnit.Visible = False
                            Else
                                lblLoopAPhaseAddTo2Phase.Visible = True
                                txtLoopAPhaseAddTo2Phase.Visible = True
                                lblLoopAPhaseAddTo2PhaseUnit.Visible = True
                            End If
                        Case txtLoopAPhaseAddTo3Phase.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_NPH_MAX) <= 2 Then
                                lblLoopAPhaseAddTo3Phase.Visible = False
                                txtLoopAPhaseAddTo3Phase.Visible = False
                                lblLoopAPhaseAddTo3PhaseUnit.Visible = False
                            Else
                                lblLoopAPhaseAddTo3Phase.Visible = True
                                txtLoopAPhaseAddTo3Phase.Visible = True
                                lblLoopAPhaseAddTo3PhaseUnit.Visible = True
                            End If
                        Case txtLoopAPhaseAddTo4Phase.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_NPH_MAX) <= 3 Then
                                lblLoopAPhaseAddTo4Phase.Visible = False
                                txtLoopAPhaseAddTo4Phase.Visible = False
                                lblLoopAPhaseAddTo4PhaseUnit.Visible = False
                            Else
                                lblLoopAPhaseAddTo4Phase.Visible = True
                                txtLoopAPhaseAddTo4Phase.Visible = True
                                lblLoopAPhaseAddTo4PhaseUnit.Visible = True
                            End If
                        Case txtLoopAPhaseAddTo5Phase.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_NPH_MAX) <= 4 Then
                                lblLoopAPhaseAddTo5Phase.Visible = False
                                txtLoopAPhaseAddTo5Phase.Visible = False
                                lblLoopAPhaseAddTo5PhaseUnit.Visible = False
                            Else
                                lblLoopAPhaseAddTo5Phase.Visible = True
                                txtLoopAPhaseAddTo5Phase.Visible = True
                                lblLoopAPhaseAddTo5PhaseUnit.Visible = True
                            End If
                        Case txtLoopAPhaseAddTo6Phase.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_NPH_MAX) <= 5 Then
                                lblLoopAPhaseAddTo6Phase.Visible = False
                                txtLoopAPhaseAddTo6Phase.Visible = False
                                lblLoopAPhaseAddTo6PhaseUnit.Visible = False
                            Else
                                lblLoopAPhaseAddTo6Phase.Visible = True
                                txtLoopAPhaseAddTo6Phase.Visible = True
                                lblLoopAPhaseAddTo6PhaseUnit.Visible = True
                            End If
                        Case txtLoopAPhaseAddTo7Phase.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_NPH_MAX) <= 6 Then
                                lblLoopAPhaseAddTo7Phase.Visible = False
                                txtLoopAPhaseAddTo7Phase.Visible = False
                                lblLoopAPhaseAddTo7PhaseUnit.Visible = False
                            Else
                                lblLoopAPhaseAddTo7Phase.Visible = True
                                txtLoopAPhaseAddTo7Phase.Visible = True
                                lblLoopAPhaseAddTo7PhaseUnit.Visible = True
                            End If
                        Case txtLoopAPhaseAddTo8Phase.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_NPH_MAX) <= 7 Then
                                lblLoopAPhaseAddTo8Phase.Visible = False
                                txtLoopAPhaseAddTo8Phase.Visible = False
                                lblLoopAPhaseAddTo8PhaseUnit.Visible = False
                            Else
                                lblLoopAPhaseAddTo8Phase.Visible = True
                                txtLoopAPhaseAddTo8Phase.Visible = True
                                lblLoopAPhaseAddTo8PhaseUnit.Visible = True
                            End If
                        Case txtLoopBPhaseAddTo2Phase.Name
                            ' Loop B rows use LP1_NPH_MAX and stop at add-to-4. NPH_MAX 2 shows
                            ' only the add-to-2 row.
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX) <= 1 Then
                                lblLoopBPhaseAddTo2Phase.Visible = False
                                txtLoopBPhaseAddTo2Phase.Visible = False
                                lblLoopBPhaseAddTo2PhaseUnit.Visible = False
                            Else
                                lblLoopBPhaseAddTo2Phase.Visible = True
                                txtLoopBPhaseAddTo2Phase.Visible = True
                                lblLoopBPhaseAddTo2PhaseUnit.Visible = True
                            End If
                        Case txtLoopBPhaseAddTo3Phase.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX) <= 2 Then
                                lblLoopBPhaseAddTo3Phase.Visible = False
                                txtLoopBPhaseAddTo3Phase.Visible = False
                                lblLoopBPhaseAddTo3PhaseUnit.Visible = False
                            Else
                                lblLoopBPhaseAddTo3Phase.Visible = True
                                txtLoopBPhaseAddTo3Phase.Visible = True
                                lblLoopBPhaseAddTo3PhaseUnit.Visible = True
                            End If
                        Case txtLoopBPhaseAddTo4Phase.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX) <= 3 Then
                                lblLoopBPhaseAddTo4Phase.Visible = False
                                txtLoopBPhaseAddTo4Phase.Visible = False
                                lblLoopBPhaseAddTo4PhaseUnit.Visible = False
                            Else
                                lblLoopBPhaseAddTo4Phase.Visible = True
                                txtLoopBPhaseAddTo4Phase.Visible = True
                                lblLoopBPhaseAddTo4PhaseUnit.Visible = True
                            End If
                        Case txtLoopATonPulseWidth.Name, txtLoopBTonPulseWidth.Name
                            ' The pulse-width text is written in the spin box case above.

                        Case Else
                            ' Generic text box: the raw value always goes through UInt2Int with
                            ' the register length, then Delta and Offset, and is shown with two
                            ' decimals. A scaled 2.5 shows as "2.50".
                            Dim reg As RegisterClass = ControlDictionary.Item(controlItem.Name)
                            Dim txtTxtControlItem As TextBox = CType(controlItem, TextBox)
                            Dim fValue As Single = UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), reg.Length) * reg.Delta + reg.Offset
                            txtTxtControlItem.Text = Format(fValue, "0.00")
                    End Select
            End Select


        Catch ex As Exception
            ' Exceptions from any step for this control, such as a dictionary lookup or a register
            ' read, are reported on it with the exception message. Nested calls catch their own
            ' exceptions, so only failures at this level end up here.
            SetError(controlItem, ex.Message)
        End Try
        ' The button label is reset at the end of every call, including each nested call and any
        ' call that ended in a caught exception.
        btnWrite.Text = "Write to device"
    End Sub

End Class
