' Rebuilds the on-screen state of this power-state form from cached register values for the
' selected group and device. RefreshForm is handed a control, walks down through tab pages, group
' boxes and panels by calling itself, and fills each leaf control according to its type and name.
' Most leaves look up a RegisterClass entry in ControlDictionary by control name and decode the
' raw value as value times Delta plus Offset. Some registers are split across several controls,
' such as the four PFM checkboxes and the auto-phasing combo boxes. Some controls show derived
' numbers, or are shown or hidden depending on the loop's NPH_MAX register. Phase-drop thresholds
' are built up as running sums.
Imports System.Math

Imports TahoeGUI.SequoiaRegisterModule
Imports TahoeGUI.SequoiaMiscModule
Imports TahoeGUI.RegisterClass
Imports TahoeGUI.UtilityModule
Imports TahoeGUI.UsbCommandModule

Partial Public Class SequoiaPowerStateTransition
    Inherits System.Windows.Forms.Form

    ' Function for refresh each controls on the form
    Private Sub RefreshForm(ByRef controlItem As Control)
        ' Each recursive call has its own Try, so an exception while filling one child control
        ' ends only that child's refresh. The parent's For Each loop then moves on to the next
        ' sibling, and the remaining controls are still refreshed.
        Try
            ' Matching is on the exact runtime type. A control whose class derives from one of
            ' these types falls through to the empty Case Else and is skipped. FlowLayoutPanel and
            ' TableLayoutPanel are examples: both derive from Panel but do not match
            ' GetType(Panel).
            Select Case controlItem.GetType()
                Case GetType(TabControl)
                    Dim ctl As TabControl
                    ctl = controlItem
                    ' Every tab page is visited, not just the selected one, so controls on hidden
                    ' pages are refreshed as well.
                    For Each page As TabPage In ctl.TabPages
                        For Each actrl As Control In page.Controls
                            RefreshForm(actrl)
                        Next
                    Next
                ' Group boxes and panels only hold other controls. Their children are refreshed
                ' one level down by recursion, so nesting of any depth is reached.
                Case GetType(GroupBox)
                    Dim ctl As GroupBox
                    ctl = controlItem
                    For Each actrl As Control In ctl.Controls
                        RefreshForm(actrl)
                    Next
                Case GetType(Panel)
                    Dim ctl As Panel
                    ctl = controlItem
                    For Each actrl As Control In ctl.Controls
                        RefreshForm(actrl)
                    Next


                ' Checkboxes are dispatched by Name. The Case labels compare against the Name of
                ' each known field, so renaming a control in the designer keeps the match working.
                Case GetType(CheckBox)
                    Select Case controlItem.Name
                        ' Any one of the four loop A PFM checkboxes sets all four from a single
                        ' read of LP0_PD_EN_PFM. A full refresh that visits all four therefore
                        ' reads and writes them four times, with the same result each time.
                        Case chkLoopAPS0PFM.Name, chkLoopAPS1PFM.Name, chkLoopAPS2PFM.Name, chkLoopAPS3PFM.Name
                            Dim tempPFMEN = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PD_EN_PFM)
                            ' Each checkbox takes one bit of the register through integer division
                            ' and Mod 2. For example, with tempPFMEN = 10, 10 \ 8 = 1 is odd, so
                            ' PS3 is checked. 10 \ 4 = 2 is even, so PS2 is cleared. 10 \ 2 = 5 is
                            ' odd, so PS1 is checked. 10 Mod 2 = 0, so PS0 is cleared.
                            If (tempPFMEN \ 8) Mod 2 = 1 Then
                                chkLoopAPS3PFM.Checked = True
                            Else
                                chkLoopAPS3PFM.Checked = False
                            End If
                            If (tempPFMEN \ 4) Mod 2 = 1 Then
                                chkLoopAPS2PFM.Checked = True
                            Else
                                chkLoopAPS2PFM.Checked = False
                            End If
                            If (tempPFMEN \ 2) Mod 2 = 1 Then
                                chkLoopAPS1PFM.Checked = True
                            Else
                                chkLoopAPS1PFM.Checked = False
                            End If
                            If tempPFMEN Mod 2 = 1 Then
                                chkLoopAPS0PFM.Checked = True
                            Else
                                chkLoopAPS0PFM.Checked = False
                            End If

                        ' Loop B repeats the loop A bit split, using LP1_PD_EN_PFM and the four
                        ' loop B checkboxes.
                        Case chkLoopBPS0PFM.Name, chkLoopBPS1PFM.Name, chkLoopBPS2PFM.Name, chkLoopBPS3PFM.Name
                            Dim tempPFMEN = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PD_EN_PFM)
                            If (tempPFMEN \ 8) Mod 2 = 1 Then
                                chkLoopBPS3PFM.Checked = True
                            Else
                                chkLoopBPS3PFM.Checked = False
                            End If
                            If (tempPFMEN \ 4) Mod 2 = 1 Then
                                chkLoopBPS2PFM.Checked = True
                            Else
                                chkLoopBPS2PFM.Checked = False
                            End If
                            If (tempPFMEN \ 2) Mod 2 = 1 Then
                                chkLoopBPS1PFM.Checked = True
                            Else
                                chkLoopBPS1PFM.Checked = False
                            End If
                            If tempPFMEN Mod 2 = 1 Then
                                chkLoopBPS0PFM.Checked = True
                            Else
                                chkLoopBPS0PFM.Checked = False
                            End If

                        ' Loop A's checkbox is read from its own mapped register, and its result
                        ' is copied onto loop B's checkbox. Loop B's Case below does nothing, so
                        ' this copy is the only place loop B's box is set during a refresh.
                        Case chkLoopAIgnoreSetPS.Name
                            Dim tempReg As RegisterClass
                            tempReg = ControlDictionary(controlItem.Name)
                            Dim cchk As CheckBox
                            cchk = controlItem
                            ' The raw register value goes through Int2Bln with no Delta or Offset
                            ' scaling, because a checkbox holds only on or off.
                            cchk.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg))
                            chkLoopBIgnoreSetPS.Checked = cchk.Checked

                        Case chkLoopBIgnoreSetPS.Name
                            ' Do nothing, loop A is pseudo-slaver of loop B
                        Case Else
                            ' Every other checkbox takes its register from ControlDictionary under
                            ' its own name. It is read the same way as the ignore-set-PS box, but
                            ' nothing is mirrored to another control.
                            Dim tempReg As RegisterClass
                            tempReg = ControlDictionary(controlItem.Name)
                            Dim cchk As CheckBox
                            cchk = controlItem
                            cchk.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg))
                    End Select


                ' Numeric boxes are handled in two passes. The first Select Case sets the range
                ' and value. The second Select Case, further down, then shows or hides phase-drop
                ' rows. The second pass runs for every numeric box, whichever branch of the first
                ' one ran.
                Case GetType(NumericUpDown)
                    Select Case controlItem.Name
                        ' The pulse-width box holds the raw register code in a fixed range of 0 to
                        ' 27. The neighbouring text box shows a decoded figure, which is why the
                        ' text box's own Case further down skips it.
                        Case nudLoopATonPulseWidth.Name
                            Dim tempReg As RegisterClass
                            Dim nud As NumericUpDown = nudLoopATonPulseWidth
                            tempReg = ControlDictionary(controlItem.Name)
                            Dim regValue As Int32
                            regValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg)
                            ' The range is set before SetValue, so the register value is placed
                            ' against this control's limits and not against whatever limits the
                            ' box had before.
                            nud.Maximum = 27
                            nud.Minimum = 0
                            nud.Increment = 1
                            Dim d1 As Int32
                            Dim d0 As Int32
                            ' The code splits into d1 (the code divided by 4) and d0 (the
                            ' remainder mod 4), and the text is (6 + d0) * 2^d1 * 40. For example,
                            ' code 9 gives d1 = 2 and d0 = 1, so 7 * 4 * 40 = 1120. Code 0 gives
                            ' 240, and code 27 gives 9 * 64 * 40 = 23040.
                            d1 = regValue \ 4
                            d0 = regValue Mod 4
                            txtLoopATonPulseWidth.Text = ((6 + d0) * Pow(2, d1) * 40).ToString
                            SetValue(nud, regValue)

                        ' Loop B's pulse width uses the same fixed 0 to 27 range and the same
                        ' decode, writing to txtLoopBTonPulseWidth.
                        Case nudLoopBTonPulseWidth.Name
                            Dim tempReg As RegisterClass
                            Dim nud As NumericUpDown = nudLoopBTonPulseWidth
                            tempReg = ControlDictionary(controlItem.Name)
                            Dim regValue As Int32
                            regValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg)
                            nud.Maximum = 27
                            nud.Minimum = 0
                            nud.Increment = 1
                            Dim d1 As Int32
                            Dim d0 As Int32
                            d1 = regValue \ 4
                            d0 = regValue Mod 4
                            txtLoopBTonPulseWidth.Text = ((6 + d0) * Pow(2, d1) * 40).ToString
                            SetValue(nud, regValue)

                        ' Range, step and value are all multiplied by 1000, so the box shows the
                        ' decoded value scaled up a thousandfold. Offset is not added here, unlike
                        ' the generic Case Else. For example, if Delta were 0.005 and the code
                        ' were 4, the box would show 20.
                        Case nudLoopAVdropThresholdExitPFM.Name
                            Dim tempReg As RegisterClass
                            Dim nud As NumericUpDown = nudLoopAVdropThresholdExitPFM
                            tempReg = ControlDictionary(controlItem.Name)
                            Dim regValue As Int32
                            regValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg)
                            nud.Maximum = tempReg.Max * 1000
                            nud.Minimum = tempReg.Min * 1000
                            nud.Increment = tempReg.Delta * 1000
                            SetValue(nud, regValue * tempReg.Delta * 1000)

                        ' The phase-add error threshold uses the same times-1000 scaling as the
                        ' exit-PFM threshold, taking Max, Min and Delta from its own dictionary
                        ' entry.
                        Case nudLoopAPhaseAddVerrorThreshold.Name
                            Dim tempReg As RegisterClass
                            Dim nud As NumericUpDown = nudLoopAPhaseAddVerrorThreshold
                            tempReg = ControlDictionary(controlItem.Name)
                            Dim regValue As Int32
                            regValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg)
                            nud.Maximum = tempReg.Max * 1000
                            nud.Minimum = tempReg.Min * 1000
                            nud.Increment = tempReg.Delta * 1000
                            SetValue(nud, regValue * tempReg.Delta * 1000)

                        ' The numeric box keeps the raw code with the range it already has. Only
                        ' the paired text box gets the decoded number.
                        Case nudLoopARebalancingTime.Name
                            Dim tempReg As RegisterClass
                            Dim nud As NumericUpDown = nudLoopARebalancingTime
                            tempReg = ControlDictionary(controlItem.Name)
                            Dim regValue As Int32
                            regValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg)
                            SetValue(nud, regValue)
                            ' Codes below 16 are shown as they are. Above that, each further block
                            ' of 16 codes doubles the step: d1 = code \ 16, d0 = code Mod 16, and
                            ' the text is (16 + d0) * 2^(d1 - 1).
                            If regValue < 16 Then
                                txtLoopARebalancingTime.Text = regValue.ToString
                            Else
                                Dim d1 As Int32
                                Dim d0 As Int32
                                d1 = regValue \ 16
                                d0 = regValue Mod 16
                                ' For example, code 35 gives d1 = 2 and d0 = 3, so (16 + 3) * 2 =
                                ' 38. The ranges join up: code 15 gives 15, code 16 gives 16 * 1 =
                                ' 16, code 31 gives 31, and code 32 gives 16 * 2 = 32.
                                txtLoopARebalancingTime.Text = ((16 + d0) * Pow(2, (d1 - 1))).ToString
                            End If

                        ' The drop delay uses the same 16-code piecewise encoding as the
                        ' rebalancing time, filling txtLoopADropDelay.
                        Case nudLoopADropDelay.Name
                            Dim tempReg As RegisterClass
                            Dim nud As NumericUpDown = nudLoopADropDelay
                            tempReg = ControlDictionary(controlItem.Name)
                            Dim regValue As Int32
                            regValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg)
                            SetValue(nud, regValue)
                            If regValue < 16 Then
                                txtLoopADropDelay.Text = regValue.ToString
                            Else
                                Dim d1 As Int32
                                Dim d0 As Int32
                                d1 = regValue \ 16
                                d0 = regValue Mod 16
                                txtLoopADropDelay.Text = ((16 + d0) * Pow(2, (d1 - 1))).ToString
                            End If

                        ' The loadline box is built from two registers. LP0_KAVP gives the base,
                        ' and its Delta and Offset are used. LP0_DKAVP_PFM gives the multiple.
                        ' Neither one goes through ControlDictionary.
                        Case nudLoopALoadlineInPFM.Name
                            Dim tempReg As RegisterClass
                            Dim nud As NumericUpDown = nudLoopALoadlineInPFM
                            tempReg = Sequoia.LP0_KAVP
                            Dim kavp = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg)
                            Dim tempReg2 As RegisterClass
                            tempReg2 = Sequoia.LP0_DKAVP_PFM
                            Dim dkavp = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg2)
                            Dim nmin As Single
                            Dim nvalue As Single
                            ' nmin is one eighth of the decoded KAVP, and the shown value is nmin
                            ' times (DKAVP + 1). For example, if the decoded KAVP were 1.6, nmin
                            ' would be 0.2, and DKAVP = 3 would show 0.8.
                            nmin = (kavp * tempReg.Delta + tempReg.Offset) / 8
                            nvalue = nmin * (dkavp + 1)
                            nud = controlItem
                            ' Minimum, Maximum and Increment are all tied to nmin, so the box
                            ' steps through whole multiples of nmin from 1 to 8. This matches
                            ' DKAVP codes 0 to 7. For example, DKAVP = 7 lands exactly on Maximum,
                            ' which is nmin * 8.
                            nud.Minimum = nmin
                            nud.Maximum = nmin * 8
                            nud.Increment = nmin
                            SetValue(nud, nvalue)

                        ' Loop B's exit-PFM threshold repeats loop A's times-1000 scaling, again
                        ' without Offset.
                        Case nudLoopBVdropThresholdExitPFM.Name
                            Dim tempReg As RegisterClass
                            Dim nud As NumericUpDown = nudLoopBVdropThresholdExitPFM
                            tempReg = ControlDictionary(controlItem.Name)
                            Dim regValue As Int32
                            regValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg)
                            nud.Maximum = tempReg.Max * 1000
                            nud.Minimum = tempReg.Min * 1000
                            nud.Increment = tempReg.Delta * 1000
                            SetValue(nud, regValue * tempReg.Delta * 1000)

                        ' Loop B's phase-add error threshold repeats loop A's times-1000 scaling
                        ' from its own dictionary entry.
                        Case nudLoopBPhaseAddVerrorThreshold.Name
                            Dim tempReg As RegisterClass
                            Dim nud As NumericUpDown = nudLoopBPhaseAddVerrorThreshold
                            tempReg = ControlDictionary(controlItem.Name)
                            Dim regValue As Int32
                            regValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg)
                            nud.Maximum = tempReg.Max * 1000
                            nud.Minimum = tempReg.Min * 1000
                            nud.Increment = tempReg.Delta * 1000
                            SetValue(nud, regValue * tempReg.Delta * 1000)

                        ' Loop B's rebalancing time uses the same 16-code piecewise decode,
                        ' written to txtLoopBRebalancingTime.
                        Case nudLoopBRebalancingTime.Name
                            Dim tempReg As RegisterClass
                            Dim nud As NumericUpDown = nudLoopBRebalancingTime
                            tempReg = ControlDictionary(controlItem.Name)
                            Dim regValue As Int32
                            regValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg)
                            SetValue(nud, regValue)
                            If regValue < 16 Then
                                txtLoopBRebalancingTime.Text = regValue.ToString
                            Else
                                Dim d1 As Int32
                                Dim d0 As Int32
                                d1 = regValue \ 16
                                d0 = regValue Mod 16
                                txtLoopBRebalancingTime.Text = ((16 + d0) * Pow(2, (d1 - 1))).ToString
                            End If

                        ' Loop B's drop delay uses the same 16-code piecewise decode, written to
                        ' txtLoopBDropDelay.
                        Case nudLoopBDropDelay.Name
                            Dim tempReg As RegisterClass
                            Dim nud As NumericUpDown = nudLoopBDropDelay
                            tempReg = ControlDictionary(controlItem.Name)
                            Dim regValue As Int32
                            regValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg)
                            SetValue(nud, regValue)
                            If regValue < 16 Then
                                txtLoopBDropDelay.Text = regValue.ToString
                            Else
                                Dim d1 As Int32
                                Dim d0 As Int32
                                d1 = regValue \ 16
                                d0 = regValue Mod 16
                                txtLoopBDropDelay.Text = ((16 + d0) * Pow(2, (d1 - 1))).ToString
                            End If

                        ' Loop B's loadline is derived from LP1_KAVP and LP1_DKAVP_PFM in the same
                        ' way, with a range of nmin to 8 * nmin.
                        Case nudLoopBLoadlineInPFM.Name
                            Dim tempReg As RegisterClass
                            Dim nud As NumericUpDown = nudLoopBLoadlineInPFM
                            tempReg = Sequoia.LP1_KAVP
                            Dim kavp = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg)
                            Dim tempReg2 As RegisterClass
                            tempReg2 = Sequoia.LP1_DKAVP_PFM
                            Dim dkavp = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg2)
                            Dim nmin As Single
                            Dim nvalue As Single
                            nmin = (kavp * tempReg.Delta + tempReg.Offset) / 8
                            nvalue = nmin * (dkavp + 1)
                            nud = controlItem
                            nud.Minimum = nmin
                            nud.Maximum = nmin * 8
                            nud.Increment = nmin
                            SetValue(nud, nvalue)

                        ' Each drop-to register holds a step above the previous stage, and the box
                        ' shows the running total up to its own stage. For this reason each box
                        ' has to read every register before it in the list.
                        Case nudLoopAPhaseDropTo1Phase.Name, nudLoopAPhaseDropTo2Phase.Name, nudLoopAPhaseDropTo3Phase.Name, nudLoopAPhaseDropTo4Phase.Name, nudLoopAPhaseDropTo5Phase.Name, nudLoopAPhaseDropTo6Phase.Name, nudLoopAPhaseDropTo7Phase.Name
                            Dim nud As NumericUpDown = controlItem
                            Dim loopAPhaseDropTo = New List(Of NumericUpDown) From {
                                nudLoopAPhaseDropTo1Phase, nudLoopAPhaseDropTo2Phase, nudLoopAPhaseDropTo3Phase, nudLoopAPhaseDropTo4Phase,
                                nudLoopAPhaseDropTo5Phase, nudLoopAPhaseDropTo6Phase, nudLoopAPhaseDropTo7Phase}
                            ' The list order sets the stage order. The position of the current
                            ' control tells the loop below how many registers to add up.
                            Dim index As Int32 = loopAPhaseDropTo.IndexOf(controlItem)
                            Dim total As Int32 = 0
                            Dim lowerBound As Int32 = 0
                            ' Sum of all values up to selected control
                            For i = 0 To index
                                Dim currentControl As NumericUpDown = loopAPhaseDropTo(i)
                                Dim tempDropToReg As RegisterClass
                                Dim tempDropToPhaseValue As Int32
                                tempDropToReg = ControlDictionary(currentControl.Name)
                                ' Each stage's register is decoded with its own Delta and Offset
                                ' before it is added, so stages with different scaling are summed
                                ' in decoded units.
                                tempDropToPhaseValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempDropToReg) *
                                    tempDropToReg.Delta + tempDropToReg.Offset
                                ' lowerBound is recorded before adding, so it ends up as the total
                                ' of the earlier stages only. For example, with decoded steps of
                                ' 10, 5 and 7 and the third box selected: after stage 1 the bound
                                ' is 0 and the total 10, after stage 2 the bound is 10 and the
                                ' total 15, and after stage 3 the bound is 15 and the total 22.
                                lowerBound = total
                                total += tempDropToPhaseValue
                            Next
                            ' Calculating the range of current control
                            nud.Minimum = lowerBound
                            ' The box may sit anywhere from the previous stage's total up to 62
                            ' above it. Continuing the example above, the third box gets a range
                            ' of 15 to 77 and shows 22.
                            nud.Maximum = lowerBound + 62
                            ' Set value
                            SetValue(nud, total)
                            ' Calling sub to correct the value
                            AdjustLoopAPhaseAdd()

                        ' Loop B has only three drop-to stages. It uses the same running sum and
                        ' the same 62-wide range, then calls AdjustLoopBPhaseAdd.
                        Case nudLoopBPhaseDropTo1Phase.Name, nudLoopBPhaseDropTo2Phase.Name, nudLoopBPhaseDropTo3Phase.Name
                            Dim nud As NumericUpDown = controlItem
                            Dim loopBPhaseDropTo = New List(Of NumericUpDown) From {
                                nudLoopBPhaseDropTo1Phase, nudLoopBPhaseDropTo2Phase, nudLoopBPhaseDropTo3Phase}
                            Dim index As Int32 = loopBPhaseDropTo.IndexOf(controlItem)
                            Dim total As Int32 = 0
                            Dim lowerBound As Int32 = 0
                            ' Sum of all values up to selected control
                            For i = 0 To index
                                Dim currentControl As NumericUpDown = loopBPhaseDropTo(i)
                                Dim tempDropToReg As RegisterClass
                                Dim tempDropToPhaseValue As Int32
                                tempDropToReg = ControlDictionary(currentControl.Name)
                                tempDropToPhaseValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempDropToReg) *
                                    tempDropToReg.Delta + tempDropToReg.Offset
                                lowerBound = total
                                total += tempDropToPhaseValue
                            Next
                            ' Calculating the range of current control
                            nud.Minimum = lowerBound
                            nud.Maximum = lowerBound + 62
                            ' Set value
                            SetValue(nud, total)
                            ' Calling sub to correct the value
                            AdjustLoopBPhaseAdd()

                        ' The generic numeric box takes Min, Max and Delta straight from its
                        ' register entry, with no extra scaling.
                        Case Else
                            Dim tempReg As RegisterClass
                            tempReg = ControlDictionary(controlItem.Name)
                            Dim cnud As NumericUpDown
                            cnud = controlItem
                            cnud.Minimum = tempReg.Min
                            cnud.Maximum = tempReg.Max
                            cnud.Increment = tempReg.Delta
                            ' A signed field is first passed through UInt2Int with the field's bit
                            ' length. Delta and Offset are applied to that result, so the raw code
                            ' is not scaled directly.
                            If tempReg.Signed Then
                                SetValue(cnud, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg), tempReg.Length) * tempReg.Delta + tempReg.Offset)
                            Else
                                SetValue(cnud, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg) * tempReg.Delta + tempReg.Offset)
                            End If
                    End Select
                    ' This second pass runs after the value has been set. A drop-to box that is
                    ' now hidden has still had its range, value and phase-add adjustment updated.
                    Select Case controlItem.Name
                        Case nudLoopAPhaseDropTo1Phase.Name
                            ' The k-phase drop box is hidden when NPH_MAX is k or less. For
                            ' example, with NPH_MAX = 4, the 1-, 2- and 3-phase boxes show and the
                            ' 4- to 7-phase boxes hide.
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX) <= 1 Then
                                lblLoopAPhaseDropTo1Phase.Visible = False
                                nudLoopAPhaseDropTo1Phase.Visible = False
                                lblLoopAPhaseDropTo1PhaseUnit.Visible = False
                                nudLoopAPhaseDropTo1Phase.Enabled = False
                                ' A hidden box is also disabled, and any error marker on it is
                                ' cleared with an empty message. This keeps a stale error from
                                ' staying on a control the user can no longer see.
                                SetError(nudLoopAPhaseDropTo1Phase, "")
                            Else
                                lblLoopAPhaseDropTo1Phase.Visible = True
                                nudLoopAPhaseDropTo1Phase.Visible = True
                                lblLoopAPhaseDropTo1PhaseUnit.Visible = True
                                nudLoopAPhaseDropTo1Phase.Enabled = True
                            End If

                        ' The 2-phase drop row follows the same rule with a threshold of 2 against
                        ' LP0_NPH_MAX.
                        Case nudLoopAPhaseDropTo2Phase.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX) <= 2 Then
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
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX) <= 3 Then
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
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX) <= 4 Then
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
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX) <= 5 Then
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
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX) <= 6 Then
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

                        ' The 7-phase box is the last loop A stage. It is shown only when NPH_MAX
                        ' is above 7.
                        Case nudLoopAPhaseDropTo7Phase.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX) <= 7 Then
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

                        ' Loop B's three drop-to rows test LP1_NPH_MAX in the same way, with
                        ' thresholds of 1, 2 and 3.
                        Case nudLoopBPhaseDropTo1Phase.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX) <= 1 Then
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
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX) <= 2 Then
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
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX) <= 3 Then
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


                ' Both VR14 enable registers are read each time any combo box is visited,
                ' including combo boxes that never look at them.
                Case GetType(ComboBox)
                    Dim loopAVR14EN As Int32 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VR14_ENABLE)
                    Dim loopBVR14EN As Int32 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VR14_ENABLE)
                    Select Case controlItem.Name
                        Case cboLoopAPS0AutoPhasing.Name
                            ' Substring(3, 1) takes the last of the four characters from Int2Bin.
                            ' The PS1, PS2 and PS3 boxes use positions 2, 1 and 0 of the same
                            ' strings.
                            Dim tempAutoPhase = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PD_EN_AUTOPHASE), 4).Substring(3, 1)
                            Dim tempPFM = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PD_EN_PFM), 4).Substring(3, 1)
                            ' This box is refreshed whether or not it or its tab page is shown.
                            ' Auto-phase off with PFM off maps to item 0, auto-phase on with
                            ' PFM off to item 1, and both on to item 2. PFM on without
                            ' auto-phase has no item and is flagged.
                            If tempAutoPhase = 0 And tempPFM = 0 Then
                                cboLoopAPS0AutoPhasing.SelectedIndex = 0
                            ElseIf tempAutoPhase = 1 And tempPFM = 0 Then
                                cboLoopAPS0AutoPhasing.SelectedIndex = 1
                            ElseIf tempAutoPhase = 1 And tempPFM = 1 Then
                                cboLoopAPS0AutoPhasing.SelectedIndex = 2
                            Else
                                ' Setting the index to -1 clears any stale selection, so the box
                                ' never appears to show a valid pair when the bits have no
                                ' matching item.
                                cboLoopAPS0AutoPhasing.SelectedIndex = -1
                                SetError(cboLoopAPS0AutoPhasing, "Select a valid item")
                            End If

                        Case cboLoopAPS1AutoPhasing.Name
                            ' PS1 is refreshed only when loop A's VR14 enable reads zero.
                            ' Otherwise the box keeps its earlier selection, and no error is set.
                            If loopAVR14EN = 0 Then
                                Dim tempAutoPhase = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PD_EN_AUTOPHASE), 4).Substring(2, 1)
                                Dim tempPFM = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PD_EN_PFM), 4).Substring(2, 1)
                                If tempAutoPhase = 0 And tempPFM = 0 Then
                                    cboLoopAPS1AutoPhasing.SelectedIndex = 0
                                ElseIf tempAutoPhase = 1 And tempPFM = 0 Then
                                    cboLoopAPS1AutoPhasing.SelectedIndex = 1
                                ElseIf tempAutoPhase = 1 And tempPFM = 1 Then
                                    cboLoopAPS1AutoPhasing.SelectedIndex = 2
                                Else
                                    cboLoopAPS1AutoPhasing.SelectedIndex = -1
                                    SetError(cboLoopAPS1AutoPhasing, "Select a valid item")
                                End If
                            End If

                        ' PS2 uses position 1 of the auto-phase and PFM strings, under the same
                        ' VR14 condition as PS1.
                        Case cboLoopAPS2AutoPhasing.Name
                            If loopAVR14EN = 0 Then
                                Dim tempAutoPhase = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PD_EN_AUTOPHASE), 4).Substring(1, 1)
                                Dim tempPFM = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PD_EN_PFM), 4).Substring(1, 1)
                                If tempAutoPhase = 0 And tempPFM = 0 Then
                                    cboLoopAPS2AutoPhasing.SelectedIndex = 0
                                ElseIf tempAutoPhase = 1 And tempPFM = 0 Then
                                    cboLoopAPS2AutoPhasing.SelectedIndex = 1
                                ElseIf tempAutoPhase = 1 And tempPFM = 1 Then
                                    cboLoopAPS2AutoPhasing.SelectedIndex = 2
                                Else
                                    cboLoopAPS2AutoPhasing.SelectedIndex = -1
                                    SetError(cboLoopAPS2AutoPhasing, "Select a valid item")
                                End If
                            End If

                        ' Despite its name, this box uses the same three-item auto-phase and PFM
                        ' mapping, taken from position 0 and gated on loop A's VR14 enable.
                        Case cboLoopAPS3PFM.Name
                            If loopAVR14EN = 0 Then
                                Dim tempAutoPhase = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PD_EN_AUTOPHASE), 4).Substring(0, 1)
                                Dim tempPFM = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PD_EN_PFM), 4).Substring(0, 1)
                                If tempAutoPhase = 0 And tempPFM = 0 Then
                                    cboLoopAPS3PFM.SelectedIndex = 0
                                ElseIf tempAutoPhase = 1 And tempPFM = 0 Then
                                    cboLoopAPS3PFM.SelectedIndex = 1
                                ElseIf tempAutoPhase = 1 And tempPFM = 1 Then
                                    cboLoopAPS3PFM.SelectedIndex = 2
                                Else
                                    cboLoopAPS3PFM.SelectedIndex = -1
                                    SetError(cboLoopAPS3PFM, "Select a valid item")
                                End If
                            End If

                        Case cboLoopBPS0AutoPhasing.Name
                            ' Loop B's PS0 box is refreshed with no visibility check, like loop
                            ' A's.
                            Dim tempAutoPhase = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PD_EN_AUTOPHASE), 4).Substring(3, 1)
                            Dim tempPFM = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PD_EN_PFM), 4).Substring(3, 1)
                            If tempAutoPhase = 0 And tempPFM = 0 Then
                                cboLoopBPS0AutoPhasing.SelectedIndex = 0
                            ElseIf tempAutoPhase = 1 And tempPFM = 0 Then
                                cboLoopBPS0AutoPhasing.SelectedIndex = 1
                            ElseIf tempAutoPhase = 1 And tempPFM = 1 Then
                                cboLoopBPS0AutoPhasing.SelectedIndex = 2
                            Else
                                cboLoopBPS0AutoPhasing.SelectedIndex = -1
                                SetError(cboLoopBPS0AutoPhasing, "Select a valid item")
                            End If

                        ' Loop B's PS1 and PS2 boxes are gated on LP1_VR14_ENABLE being zero, in
                        ' the same way as loop A's.
                        Case cboLoopBPS1AutoPhasing.Name
                            If loopBVR14EN = 0 Then
                                Dim tempAutoPhase = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PD_EN_AUTOPHASE), 4).Substring(2, 1)
                                Dim tempPFM = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PD_EN_PFM), 4).Substring(2, 1)
                                If tempAutoPhase = 0 And tempPFM = 0 Then
                                    cboLoopBPS1AutoPhasing.SelectedIndex = 0
                                ElseIf tempAutoPhase = 1 And tempPFM = 0 Then
                                    cboLoopBPS1AutoPhasing.SelectedIndex = 1
                                ElseIf tempAutoPhase = 1 And tempPFM = 1 Then
                                    cboLoopBPS1AutoPhasing.SelectedIndex = 2
                                Else
                                    cboLoopBPS1AutoPhasing.SelectedIndex = -1
                                    SetError(cboLoopBPS1AutoPhasing, "Select a valid item")
                                End If
                            End If

                        Case cboLoopBPS2AutoPhasing.Name
                            If loopBVR14EN = 0 Then
                                Dim tempAutoPhase = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PD_EN_AUTOPHASE), 4).Substring(1, 1)
                                Dim tempPFM = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PD_EN_PFM), 4).Substring(1, 1)
                                If tempAutoPhase = 0 And tempPFM = 0 Then
                                    cboLoopBPS2AutoPhasing.SelectedIndex = 0
                                ElseIf tempAutoPhase = 1 And tempPFM = 0 Then
                                    cboLoopBPS2AutoPhasing.SelectedIndex = 1
                                ElseIf tempAutoPhase = 1 And tempPFM = 1 Then
                                    cboLoopBPS2AutoPhasing.SelectedIndex = 2
                                Else
                                    cboLoopBPS2AutoPhasing.SelectedIndex = -1
                                    SetError(cboLoopBPS2AutoPhasing, "Select a valid item")
                                End If
                            End If

                        ' Loop B's PS3 box is refreshed whatever loopBVR14EN holds. It reads
                        ' position 0 of both loop B strings.
                        Case cboLoopBPS3PFM.Name
                            Dim tempAutoPhase = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PD_EN_AUTOPHASE), 4).Substring(0, 1)
                            Dim tempPFM = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PD_EN_PFM), 4).Substring(0, 1)
                            If tempAutoPhase = 0 And tempPFM = 0 Then
                                cboLoopBPS3PFM.SelectedIndex = 0
                            ElseIf tempAutoPhase = 1 And tempPFM = 0 Then
                                cboLoopBPS3PFM.SelectedIndex = 1
                            ElseIf tempAutoPhase = 1 And tempPFM = 1 Then
                                cboLoopBPS3PFM.SelectedIndex = 2
                            Else
                                cboLoopBPS3PFM.SelectedIndex = -1
                                SetError(cboLoopBPS3PFM, "Select a valid item")
                            End If

                        ' These boxes do not use the raw code as an index. Code 0 maps to item 0
                        ' and code 2 maps to item 1. Any other code, including 1, leaves no
                        ' selection and flags an error.
                        Case cboLoopAAtrPs1.Name, cboLoopAAtrPs2.Name, cboLoopBAtrPs1.Name, cboLoopBAtrPs2.Name
                            Dim tempReg As RegisterClass
                            tempReg = ControlDictionary(controlItem.Name)
                            Dim ccbo As ComboBox
                            ccbo = controlItem
                            Dim regValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg)
                            Select Case regValue
                                Case 0
                                    ccbo.SelectedIndex = 0
                                Case 2
                                    ccbo.SelectedIndex = 1
                                Case Else
                                    ccbo.SelectedIndex = -1
                                    SetError(ccbo, "Select a valid item")
                            End Select

                        ' For any other combo box, the raw register code is used directly as the
                        ' item index.
                        Case Else
                            Dim tempReg As RegisterClass
                            tempReg = ControlDictionary(controlItem.Name)
                            Dim ccbo As ComboBox
                            ccbo = controlItem
                            ' If the code is past the last item, setting SelectedIndex throws an
                            ' out-of-range exception. The inner Try catches it, so the box shows
                            ' the error instead of reaching the outer message box. For example,
                            ' code 5 on a three-item box lands here.
                            Try
                                ccbo.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg)
                            Catch ex As Exception
                                ccbo.SelectedIndex = -1
                                SetError(ccbo, "Select a valid item")
                            End Try
                    End Select


                ' Text boxes that pair with a numeric box are skipped. Phase-add rows only have
                ' their visibility toggled, and any other text box shows its decoded register
                ' value.
                Case GetType(TextBox)
                    Select Case controlItem.Name
                        Case txtLoopARebalancingTime.Name, txtLoopADropDelay.Name, txtLoopBRebalancingTime.Name, txtLoopBDropDelay.Name
                            ' This one is taken care of in its paired textbox
                        Case txtLoopAPhaseAddTo2Phase.Name
                            ' The k-phase add row is hidden when NPH_MAX is k - 1 or less. For
                            ' example, with NPH_MAX = 4, the add-to-2, add-to-3 and add-to-4 rows
                            ' show and the rows for 5 to 8 phases hide. Unlike the drop rows, no
                            ' enable or error state is changed here.
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX) <= 1 Then
                                lblLoopAPhaseAddTo2Phase.Visible = False
                                txtLoopAPhaseAddTo2Phase.Visible = False
                                lblLoopAPhaseAddTo2PhaseUnit.Visible = False
                            Else
                                lblLoopAPhaseAddTo2Phase.Visible = True
                                txtLoopAPhaseAddTo2Phase.Visible = True
                                lblLoopAPhaseAddTo2PhaseUnit.Visible = True
                            End If

                        Case txtLoopAPhaseAddTo3Phase.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX) <= 2 Then
                                lblLoopAPhaseAddTo3Phase.Visible = False
                                txtLoopAPhaseAddTo3Phase.Visible = False
                                lblLoopAPhaseAddTo3PhaseUnit.Visible = False
                            Else
                                lblLoopAPhaseAddTo3Phase.Visible = True
                                txtLoopAPhaseAddTo3Phase.Visible = True
                                lblLoopAPhaseAddTo3PhaseUnit.Visible = True
                            End If

                        Case txtLoopAPhaseAddTo4Phase.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX) <= 3 Then
                                lblLoopAPhaseAddTo4Phase.Visible = False
                                txtLoopAPhaseAddTo4Phase.Visible = False
                                lblLoopAPhaseAddTo4PhaseUnit.Visible = False
                            Else
                                lblLoopAPhaseAddTo4Phase.Visible = True
                                txtLoopAPhaseAddTo4Phase.Visible = True
                                lblLoopAPhaseAddTo4PhaseUnit.Visible = True
                            End If

                        Case txtLoopAPhaseAddTo5Phase.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX) <= 4 Then
                                lblLoopAPhaseAddTo5Phase.Visible = False
                                txtLoopAPhaseAddTo5Phase.Visible = False
                                lblLoopAPhaseAddTo5PhaseUnit.Visible = False
                            Else
                                lblLoopAPhaseAddTo5Phase.Visible = True
                                txtLoopAPhaseAddTo5Phase.Visible = True
                                lblLoopAPhaseAddTo5PhaseUnit.Visible = True
                            End If

                        Case txtLoopAPhaseAddTo6Phase.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX) <= 5 Then
                                lblLoopAPhaseAddTo6Phase.Visible = False
                                txtLoopAPhaseAddTo6Phase.Visible = False
                                lblLoopAPhaseAddTo6PhaseUnit.Visible = False
                            Else
                                lblLoopAPhaseAddTo6Phase.Visible = True
                                txtLoopAPhaseAddTo6Phase.Visible = True
                                lblLoopAPhaseAddTo6PhaseUnit.Visible = True
                            End If

                        Case txtLoopAPhaseAddTo7Phase.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX) <= 6 Then
                                lblLoopAPhaseAddTo7Phase.Visible = False
                                txtLoopAPhaseAddTo7Phase.Visible = False
                                lblLoopAPhaseAddTo7PhaseUnit.Visible = False
                            Else
                                lblLoopAPhaseAddTo7Phase.Visible = True
                                txtLoopAPhaseAddTo7Phase.Visible = True
                                lblLoopAPhaseAddTo7PhaseUnit.Visible = True
                            End If

                        ' The 8-phase add row shows only when loop A's NPH_MAX is above 7.
                        Case txtLoopAPhaseAddTo8Phase.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX) <= 7 Then
                                lblLoopAPhaseAddTo8Phase.Visible = False
                                txtLoopAPhaseAddTo8Phase.Visible = False
                                lblLoopAPhaseAddTo8PhaseUnit.Visible = False
                            Else
                                lblLoopAPhaseAddTo8Phase.Visible = True
                                txtLoopAPhaseAddTo8Phase.Visible = True
                                lblLoopAPhaseAddTo8PhaseUnit.Visible = True
                            End If

                        ' Loop B's add-to rows for 2, 3 and 4 phases test LP1_NPH_MAX with
                        ' thresholds of 1, 2 and 3.
                        Case txtLoopBPhaseAddTo2Phase.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX) <= 1 Then
                                lblLoopBPhaseAddTo2Phase.Visible = False
                                txtLoopBPhaseAddTo2Phase.Visible = False
                                lblLoopBPhaseAddTo2PhaseUnit.Visible = False
                            Else
                                lblLoopBPhaseAddTo2Phase.Visible = True
                                txtLoopBPhaseAddTo2Phase.Visible = True
                                lblLoopBPhaseAddTo2PhaseUnit.Visible = True
                            End If

                        Case txtLoopBPhaseAddTo3Phase.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX) <= 2 Then
                                lblLoopBPhaseAddTo3Phase.Visible = False
                                txtLoopBPhaseAddTo3Phase.Visible = False
                                lblLoopBPhaseAddTo3PhaseUnit.Visible = False
                            Else
                                lblLoopBPhaseAddTo3Phase.Visible = True
                                txtLoopBPhaseAddTo3Phase.Visible = True
                                lblLoopBPhaseAddTo3PhaseUnit.Visible = True
                            End If

                        Case txtLoopBPhaseAddTo4Phase.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX) <= 3 Then
                                lblLoopBPhaseAddTo4Phase.Visible = False
                                txtLoopBPhaseAddTo4Phase.Visible = False
                                lblLoopBPhaseAddTo4PhaseUnit.Visible = False
                            Else
                                lblLoopBPhaseAddTo4Phase.Visible = True
                                txtLoopBPhaseAddTo4Phase.Visible = True
                                lblLoopBPhaseAddTo4PhaseUnit.Visible = True
                            End If

                        Case txtLoopATonPulseWidth.Name, txtLoopBTonPulseWidth.Name
                            ' This one is taken care of in its paired textbox

                        Case Else
                            ' The generic text box looks up its register by control name, in the
                            ' same way as the generic numeric box and combo box.
                            Dim tempReg As RegisterClass
                            tempReg = ControlDictionary(controlItem.Name)
                            Dim ctxt As TextBox
                            ctxt = controlItem
                            Dim tempValue As Single
                            ' Signed fields in every other text box go through UInt2Int with the
                            ' field length, and all are then scaled by Delta and Offset.
                            If tempReg.Signed Then
                                tempValue = UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg), tempReg.Length) * tempReg.Delta + tempReg.Offset
                            Else
                                tempValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg) * tempReg.Delta + tempReg.Offset
                            End If
                            ' The decoded Single is shown with exactly two decimal places. For
                            ' example, 1.234 displays as 1.23 and 5 displays as 5.00.
                            ctxt.Text = Format(tempValue, "0.00")
                    End Select

                ' Labels, buttons and every other unlisted type are left as they are.
                Case Else

            End Select

        Catch ex As Exception
            ' The full exception text, including the stack trace, is shown. Execution then carries
            ' on past the Try, so the Write button caption is reset even when this control's
            ' refresh failed. That reset happens once for every call, including each recursive
            ' one.
            MsgBox(ex.ToString)
        End Try
        ' To ensure that this button can be used again after the short circuit clearing flag has been checked.
        btnWrite.Text = "Write to device"
    End Sub

End Class
