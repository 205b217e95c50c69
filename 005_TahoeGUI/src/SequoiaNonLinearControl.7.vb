' Walks a form's control tree recursively. For each input control it recognises, it turns the
' control's current setting into a raw register value, stores it through UpdateRegisterValue for
' the selected group and device, and appends the affected register to the caller's commandList.
' Tab controls, group boxes and panels only pass each child back into the same method. Check boxes
' and most numeric or combo inputs are looked up in ControlDictionary, while a set of named
' controls get their own scaling, or read-modify-write handling of bit fields that two controls
' share. SelectedGroupIndex and SelectedDeviceIndex must already point at the target device,
' because every read and write goes there, and the caller owns commandList, which fills in
' traversal order.
Imports System.Windows.Forms.DataVisualization.Charting

Imports System.Math

Partial Public Class SequoiaNonLinearControl
    Inherits Form

#Region "Methods"
    'Very useful function to update all the registers based on form control type and Dictionary match
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        ' Holds the ControlDictionary entry for the current control; it is only meaningful inside
        ' the branch that assigned it.
        Dim reg As RegisterClass
        ' The type tests below use exact equality, not inheritance, so a control whose class
        ' derives from one of these types (a TableLayoutPanel, for instance, derives from Panel)
        ' matches no branch, and its children are never visited.
        Dim ctl_type As Type = controlItem.GetType

        ' A tab control only forwards: every control on every page is passed back into this method
        ' with the same list, including pages not currently shown, so the list fills page by page
        ' in each page's Controls order.
        If ctl_type = GetType(TabControl) Then
            Dim tabctl As TabControl = DirectCast(controlItem, TabControl)
            For Each tabpg As TabPage In tabctl.TabPages
                For Each ctrl As Control In tabpg.Controls
                    UpdateRegisters(ctrl, commandList)
                Next
            Next

        ElseIf ctl_type = GetType(GroupBox) Then
            ' A group box never maps to a register itself; each child is recursed into in Controls
            ' order.
            Dim groupBx As GroupBox = DirectCast(controlItem, GroupBox)
            For Each ctrl As Control In groupBx.Controls
                UpdateRegisters(ctrl, commandList)
            Next

        ElseIf ctl_type = GetType(Panel) Then
            ' A plain Panel is handled like a group box: children only, with no register of its
            ' own.
            Dim panel As Panel = DirectCast(controlItem, Panel)
            For Each ctrl As Control In panel.Controls
                UpdateRegisters(ctrl, commandList)
            Next

        ElseIf ctl_type = GetType(PictureBox) Then

        ElseIf ctl_type = GetType(Button) Then
        ElseIf ctl_type = GetType(CheckBox) Then
            ' Picture boxes and buttons land in the empty branches above, so they neither write a
            ' register nor add to the list. Of the check boxes, the two advanced-settings boxes
            ' named here match an empty Case, so they are skipped even if ControlDictionary has
            ' their names.
            Select Case controlItem.Name
                Case chkLoopADvidAdvancedSettings.Name, chkLoopBDvidAdvancedSettings.Name
                Case Else
                    ' Any other check box is handled only if its name is a dictionary key; Bln2Int
                    ' turns Checked into the value that is stored.
                    If ControlDictionary.ContainsKey(controlItem.Name) Then
                        reg = ControlDictionary(controlItem.Name)
                        commandList.Add(reg)
                        'Update registers
                        Dim c As CheckBox = DirectCast(controlItem, CheckBox)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Bln2Int(c.Checked))
                    End If
            End Select
        ElseIf ctl_type = GetType(NumericUpDown) Then
            ' Every numeric box, including the specially scaled ones below, must be a
            ' ControlDictionary key; otherwise nothing is queued or written for it. The looked-up
            ' reg is the register that each case below writes.
            If ControlDictionary.ContainsKey(controlItem.Name) Then
                reg = ControlDictionary(controlItem.Name)
                commandList.Add(reg)
                Dim nud As NumericUpDown = DirectCast(controlItem, NumericUpDown)

                ' Each case converts the displayed value into a count of Increment steps. The
                ' cases differ in whether Offset is subtracted, whether the sign is flipped and
                ' whether signed registers pass through Int2UInt.
                Select Case controlItem.Name
                    Case nudLoopAAtrlKiDelta.Name, nudLoopBAtrlKiDelta.Name
                        ' ATRL Ki delta: subtract Offset, divide by Increment, round with
                        ' Math.Round (halves go to the even integer), then negate. With Offset 0
                        ' and Increment 0.5, a shown value of -2 gives -4 steps, stored as 4.
                        ' Signed registers then go through Int2UInt with the register's Length,
                        ' and unsigned ones take the integer as is.
                        Dim value As Integer = -1 * Math.Round(((Convert.ToSingle(nud.Value) - reg.Offset) / Convert.ToSingle(nud.Increment)))
                        If reg.Signed Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Int2UInt(value, reg.Length))
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, value)
                        End If
                    Case nudLoopAAtrlOnThreshold.Name
                        ' The on-threshold is stored as a plain step count, with no Offset and no
                        ' sign change; for example, 30 with Increment 2 gives 15.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, nudLoopAAtrlOnThreshold.Value / nudLoopAAtrlOnThreshold.Increment)
                    Case nudLoopAAtrlHysteresis.Name
                        ' This register receives the threshold minus the hysteresis, each in its
                        ' own step count: threshold 30 (Increment 2) and hysteresis 6 (Increment
                        ' 1) give 15 - 6 = 9. The result depends on the threshold box's value at
                        ' the moment the walk reaches this control.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, nudLoopAAtrlOnThreshold.Value / nudLoopAAtrlOnThreshold.Increment - nudLoopAAtrlHysteresis.Value / nudLoopAAtrlHysteresis.Increment)
                    Case nudLoopBAtrlOnThreshold.Name
                        ' Loop B's on-threshold uses the same plain step count as loop A's.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, nudLoopBAtrlOnThreshold.Value / nudLoopBAtrlOnThreshold.Increment)
                    Case nudLoopBAtrlHysteresis.Name
                        ' Loop B's hysteresis register follows the same threshold-minus-hysteresis
                        ' rule as loop A's.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, nudLoopBAtrlOnThreshold.Value / nudLoopBAtrlOnThreshold.Increment - nudLoopBAtrlHysteresis.Value / nudLoopBAtrlHysteresis.Increment)
                    Case nudLoopAFatrKpDelta.Name, nudLoopAFatrKdDelta.Name, nudLoopAFatrKfp1Delta.Name, nudLoopAFatrKfp2Delta.Name
                        ' The four FATR gain deltas for loop A are stored as negated step counts,
                        ' with no Offset and no Int2UInt even for signed registers. The Decimal
                        ' quotient is rounded to the nearest integer on assignment, so 0.3 with
                        ' Increment 0.1 is exactly 3 and is stored as -3.
                        Dim value As Integer = -1 * (nud.Value / nud.Increment)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, value)
                    Case nudLoopBFatrKpDelta.Name, nudLoopBFatrKdDelta.Name, nudLoopBFatrKfp1Delta.Name, nudLoopBFatrKfp2Delta.Name
                        ' Loop B's four FATR deltas use the same negated step count.
                        Dim value As Integer = -1 * (nud.Value / nud.Increment)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, value)
                    Case nudLoopANonLinearPositiveVerror.Name
                        ' Loop A's positive error threshold is a plain step count, with no Offset
                        ' and no negation; 12 with Increment 4 gives 3.
                        Dim value As Integer = nud.Value / nud.Increment
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, value)
                    Case nudLoopANlPosVerrKiDelta.Name
                        ' The Ki delta for the positive error is also a plain, un-negated step
                        ' count.
                        Dim value As Integer = nud.Value / nud.Increment
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, value)
                    Case nudLoopANonLinearNegativeVerror.Name
                        ' The negative error threshold is stored negated, so a positive magnitude
                        ' in the box becomes a negative step count: 8 with Increment 4 gives -2.
                        Dim value As Integer = -1 * (nud.Value / nud.Increment)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, value)
                    Case nudLoopANlNegVerrKiDelta.Name
                        ' Unlike the negative error threshold just above, the negative-error Ki
                        ' delta is not negated.
                        Dim value As Integer = nud.Value / nud.Increment
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, value)
                    Case nudLoopBNonLinearPositiveVerror.Name
                        ' Loop B mirrors loop A: the positive error threshold is a plain step
                        ' count.
                        Dim value As Integer = nud.Value / nud.Increment
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, value)
                    Case nudLoopBNlPosVerrKiDelta.Name
                        ' Loop B's positive-error Ki delta is a plain step count.
                        Dim value As Integer = nud.Value / nud.Increment
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, value)
                    Case nudLoopBNonLinearNegativeVerror.Name
                        ' Loop B's negative error threshold is negated, as loop A's is.
                        Dim value As Integer = -1 * (nud.Value / nud.Increment)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, value)
                    Case nudLoopBNlNegVerrKiDelta.Name
                        ' Loop B's negative-error Ki delta is not negated.
                        Dim value As Integer = nud.Value / nud.Increment
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, value)
                    Case nudLoopADvidOvershootCurrentGain.Name
                        ' Overshoot current gain uses the Offset-then-divide conversion without
                        ' Math.Round; the Single quotient is converted to Integer on assignment,
                        ' which also rounds to the nearest integer. Offset 1, Increment 0.5 and a
                        ' shown 3 give 4.
                        Dim value As Integer = ((Convert.ToSingle(nud.Value) - reg.Offset) / Convert.ToSingle(nud.Increment))
                        If reg.Signed Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Int2UInt(value, reg.Length))
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, value)
                        End If
                    Case Else
                        ' The default conversion is (Value - Offset) / Increment in Single
                        ' precision, rounded to Integer on assignment: Value 1.5, Offset 0.5 and
                        ' Increment 0.25 give 4. A Single quotient such as 3.9999 still lands on 4
                        ' because the conversion rounds rather than truncates.
                        Dim value As Integer = ((Convert.ToSingle(nud.Value) - reg.Offset) / Convert.ToSingle(nud.Increment))
                        ' For signed registers the step count goes through Int2UInt with the
                        ' register's Length before it is stored; unsigned registers get it
                        ' unchanged.
                        If reg.Signed Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Int2UInt(value, reg.Length))
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, value)
                        End If
                End Select
            End If
        ElseIf ctl_type = GetType(ComboBox) Then
            ' The named combos below write fixed Sequoia registers directly and never consult
            ' ControlDictionary, so they act whether or not their names are keys.
            Select Case controlItem.Name
                ' Loop A's ATR phase-count combo matches an empty case, so it writes nothing and
                ' queues nothing here.
                Case cboLoopAAtrPhaseCount.Name
                Case cboLoopAAtrPhaseCount.Name

                Case cboLoopAAtrh1Control.Name
                    ' ATRH1 and ATRH2 both live in LP0_ATRH_EN, and the fast pull-down enable is
                    ' shared in the same way. Each control therefore reads the stored value for
                    ' the selected group and device, takes Int2Bin's two-character string, and
                    ' rewrites only its own character, keeping the other control's character.
                    Dim lp0_atrh_en As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ATRH_EN)
                    Dim lp0_atrh_en_str As String = Int2Bin(lp0_atrh_en, 2)
                    Dim lp0_pd_en_add_fast_atrh As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PD_EN_ADD_FAST_ATRH)
                    Dim lp0_pd_en_add_fastatrh_str As String = Int2Bin(lp0_pd_en_add_fast_atrh, 2)
                    ' Index 0 turns ATRH1 off; indexes 1 to 4 turn it on and set ATRH1_GAIN to the
                    ' index minus one (0 to 3). Any other index, such as -1 with nothing selected,
                    ' matches no case, and nothing is written or queued.
                    Select Case cboLoopAAtrh1Control.SelectedIndex
                        Case 0 'Off
                            ' Off clears only the second character of the enable string; the gain
                            ' and pull-down registers keep their stored values and are not queued.
                            lp0_atrh_en_str = lp0_atrh_en_str.Substring(0, 1) & "0"
                            lp0_atrh_en = Bin2Int(lp0_atrh_en_str, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ATRH_EN, lp0_atrh_en)
                            commandList.Add(Sequoia.LP0_ATRH_EN)

                        Case 1 'Slow Only Transient Detection
                            lp0_atrh_en_str = lp0_atrh_en_str.Substring(0, 1) & "1"
                            lp0_atrh_en = Bin2Int(lp0_atrh_en_str, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ATRH_EN, lp0_atrh_en)
                            ' Slow-only detection writes gain 0.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ATRH1_GAIN, 0)
                            commandList.Add(Sequoia.LP0_ATRH_EN)
                            commandList.Add(Sequoia.LP0_ATRH1_GAIN)
                            'Set Fast Pulle Down On ATRH
                            lp0_pd_en_add_fastatrh_str = lp0_pd_en_add_fastatrh_str.Substring(0, 1) & "1"
                            ' In every enabled mode, the second character of the pull-down string
                            ' is set to 1 and the first character, which ATRH2 edits, is
                            ' preserved.
                            lp0_pd_en_add_fast_atrh = Bin2Int(lp0_pd_en_add_fastatrh_str, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PD_EN_ADD_FAST_ATRH, lp0_pd_en_add_fast_atrh)
                            commandList.Add(Sequoia.LP0_PD_EN_ADD_FAST_ATRH)

                        Case 2 'Slow Only Transient Detection + Monitoring
                            lp0_atrh_en_str = lp0_atrh_en_str.Substring(0, 1) & "1"
                            lp0_atrh_en = Bin2Int(lp0_atrh_en_str, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ATRH_EN, lp0_atrh_en)
                            ' Slow detection with monitoring writes gain 1.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ATRH1_GAIN, 1)
                            commandList.Add(Sequoia.LP0_ATRH_EN)
                            commandList.Add(Sequoia.LP0_ATRH1_GAIN)
                            'Set Fast Pulle Down On ATRH
                            lp0_pd_en_add_fastatrh_str = lp0_pd_en_add_fastatrh_str.Substring(0, 1) & "1"
                            lp0_pd_en_add_fast_atrh = Bin2Int(lp0_pd_en_add_fastatrh_str, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PD_EN_ADD_FAST_ATRH, lp0_pd_en_add_fast_atrh)
                            commandList.Add(Sequoia.LP0_PD_EN_ADD_FAST_ATRH)

                        Case 3 'Slow + Fast Transient Detection
                            lp0_atrh_en_str = lp0_atrh_en_str.Substring(0, 1) & "1"
                            lp0_atrh_en = Bin2Int(lp0_atrh_en_str, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ATRH_EN, lp0_atrh_en)
                            ' Slow plus fast detection writes gain 2.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ATRH1_GAIN, 2)
                            commandList.Add(Sequoia.LP0_ATRH_EN)
                            commandList.Add(Sequoia.LP0_ATRH1_GAIN)
                            'Set Fast Pulle Down On ATRH
                            lp0_pd_en_add_fastatrh_str = lp0_pd_en_add_fastatrh_str.Substring(0, 1) & "1"
                            lp0_pd_en_add_fast_atrh = Bin2Int(lp0_pd_en_add_fastatrh_str, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PD_EN_ADD_FAST_ATRH, lp0_pd_en_add_fast_atrh)
                            commandList.Add(Sequoia.LP0_PD_EN_ADD_FAST_ATRH)

                        Case 4 'Slow + Fast + Monitoring
                            lp0_atrh_en_str = lp0_atrh_en_str.Substring(0, 1) & "1"
                            lp0_atrh_en = Bin2Int(lp0_atrh_en_str, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ATRH_EN, lp0_atrh_en)
                            ' Slow plus fast with monitoring writes gain 3.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ATRH1_GAIN, 3)
                            commandList.Add(Sequoia.LP0_ATRH_EN)
                            commandList.Add(Sequoia.LP0_ATRH1_GAIN)
                            'Set Fast Pulle Down On ATRH
                            lp0_pd_en_add_fastatrh_str = lp0_pd_en_add_fastatrh_str.Substring(0, 1) & "1"
                            lp0_pd_en_add_fast_atrh = Bin2Int(lp0_pd_en_add_fastatrh_str, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PD_EN_ADD_FAST_ATRH, lp0_pd_en_add_fast_atrh)
                            commandList.Add(Sequoia.LP0_PD_EN_ADD_FAST_ATRH)

                    End Select

                Case cboLoopAAtrh2Control.Name
                    ' ATRH2 reads the same two registers but edits the first character;
                    ' Substring(1, 1) keeps the second character, which ATRH1 edits.
                    Dim lp0_atrh_en As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ATRH_EN)
                    Dim lp0_atrh_en_str As String = Int2Bin(lp0_atrh_en, 2)
                    Dim lp0_pd_en_add_fast_atrh As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PD_EN_ADD_FAST_ATRH)
                    Dim lp0_pd_en_add_fastatrh_str As String = Int2Bin(lp0_pd_en_add_fast_atrh, 2)
                    Select Case cboLoopAAtrh2Control.SelectedIndex
                        Case 0 'Off
                            ' Off clears only the first character of the enable string; the
                            ' pull-down register is left as stored and not queued.
                            lp0_atrh_en_str = "0" & lp0_atrh_en_str.Substring(1, 1)
                            lp0_atrh_en = Bin2Int(lp0_atrh_en_str, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ATRH_EN, lp0_atrh_en)
                        Case 1 'On and set pull down
                            lp0_atrh_en_str = "1" & lp0_atrh_en_str.Substring(1, 1)
                            lp0_atrh_en = Bin2Int(lp0_atrh_en_str, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ATRH_EN, lp0_atrh_en)

                            'Set Fast Pulle Down On ATRH
                            lp0_pd_en_add_fastatrh_str = "1" & lp0_pd_en_add_fastatrh_str.Substring(1, 1)
                            ' When ATRH2 is on, the first character of the pull-down string is
                            ' also set to 1 and the result is queued.
                            lp0_pd_en_add_fast_atrh = Bin2Int(lp0_pd_en_add_fastatrh_str, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PD_EN_ADD_FAST_ATRH, lp0_pd_en_add_fast_atrh)
                            commandList.Add(Sequoia.LP0_PD_EN_ADD_FAST_ATRH)

                    End Select
                    ' LP0_ATRH_EN is queued after the Select, so it is queued for any
                    ' SelectedIndex, even one that no case matched.
                    commandList.Add(Sequoia.LP0_ATRH_EN)

                Case cboLoopAAtrlControlMethod.Name
                    ' Each recognised index queues both ATRL_EN and ATRLZ_EN. Index 0 writes 1 and
                    ' 1, and index 2 writes 1 and 0. Index 1 writes only ATRL_EN = 0, so ATRLZ_EN
                    ' is queued with whatever value it already holds. Other indexes do nothing.
                    Select Case cboLoopAAtrlControlMethod.SelectedIndex
                        Case 0 '1-phase
                            commandList.Add(Sequoia.LP0_ATRL_EN)
                            commandList.Add(Sequoia.LP0_ATRLZ_EN)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ATRL_EN, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ATRLZ_EN, 1)
                        Case 1 '0-phase
                            commandList.Add(Sequoia.LP0_ATRL_EN)
                            commandList.Add(Sequoia.LP0_ATRLZ_EN)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ATRL_EN, 0)
                        Case 2
                            commandList.Add(Sequoia.LP0_ATRL_EN)
                            commandList.Add(Sequoia.LP0_ATRLZ_EN)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ATRL_EN, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ATRLZ_EN, 0)
                    End Select

                ' Loop A's FATR phase-count combo matches an empty case and writes nothing.
                Case cboLoopAFatrPhaseCount.Name
                Case cboLoopALoadline.Name
                    ' Only index 0 selects automatic; every other index, including -1, falls
                    ' through to the fixed settings. The two coefficients swap between 0 and 16,
                    ' and both are queued in either case.
                    If cboLoopALoadline.SelectedIndex = 0 Then
                        'Automatic Loadline
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_KLOW_AVP, 0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_KMID_AVP, 16)
                    Else
                        'Fixed Loadline
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_KLOW_AVP, 16)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_KMID_AVP, 0)
                    End If
                    commandList.Add(Sequoia.LP0_KLOW_AVP)
                    commandList.Add(Sequoia.LP0_KMID_AVP)

                ' Loop B's ATR phase-count combo matches an empty case and writes nothing.
                Case cboLoopBAtrPhaseCount.Name
                Case cboLoopBAtrPhaseCount.Name

                Case cboLoopBAtrh1Control.Name
                    ' Loop B uses the same two-character read-modify-write as loop A, on the LP1
                    ' registers; here each case queues its registers before writing them.
                    Dim lp1_atrh_en As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ATRH_EN)
                    Dim lp1_atrh_en_str As String = Int2Bin(lp1_atrh_en, 2)
                    Dim lp1_pd_en_add_fast_atrh As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PD_EN_ADD_FAST_ATRH)
                    Dim lp1_pd_en_add_fastatrh_str As String = Int2Bin(lp1_pd_en_add_fast_atrh, 2)
                    ' As for loop A, index 1 to 4 sets ATRH1_GAIN to the index minus one, and an
                    ' index outside 0 to 4 writes and queues nothing.
                    Select Case cboLoopBAtrh1Control.SelectedIndex
                        Case 0 'Off
                            ' Off queues LP1_ATRH_EN and clears only its second character; the
                            ' gain and pull-down registers are untouched.
                            commandList.Add(Sequoia.LP1_ATRH_EN)
                            lp1_atrh_en_str = lp1_atrh_en_str.Substring(0, 1) & "0"
                            lp1_atrh_en = Bin2Int(lp1_atrh_en_str, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ATRH_EN, lp1_atrh_en)

                        Case 1 'Slow Only Transient Detection
                            commandList.Add(Sequoia.LP1_ATRH_EN)
                            commandList.Add(Sequoia.LP1_ATRH1_GAIN)
                            commandList.Add(Sequoia.LP1_ATRH_EN)

                            lp1_atrh_en_str = lp1_atrh_en_str.Substring(0, 1) & "1"
                            lp1_atrh_en = Bin2Int(lp1_atrh_en_str, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ATRH_EN, lp1_atrh_en)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ATRH1_GAIN, 0)
                            'Set Fast Pulle Down On ATRH
                            lp1_pd_en_add_fastatrh_str = lp1_pd_en_add_fastatrh_str.Substring(0, 1) & "1"
                            ' The pull-down's second character is set in each enabled mode, and
                            ' its first character is kept for ATRH2.
                            lp1_pd_en_add_fast_atrh = Bin2Int(lp1_pd_en_add_fastatrh_str, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PD_EN_ADD_FAST_ATRH, lp1_pd_en_add_fast_atrh)
                            commandList.Add(Sequoia.LP1_PD_EN_ADD_FAST_ATRH)

                        Case 2 'Slow Only Transient Detection + Monitoring
                            commandList.Add(Sequoia.LP1_ATRH_EN)
                            commandList.Add(Sequoia.LP1_ATRH1_GAIN)
                            commandList.Add(Sequoia.LP1_ATRH_EN)

                            lp1_atrh_en_str = lp1_atrh_en_str.Substring(0, 1) & "1"
                            lp1_atrh_en = Bin2Int(lp1_atrh_en_str, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ATRH_EN, lp1_atrh_en)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ATRH1_GAIN, 1)
                            'Set Fast Pulle Down On ATRH
                            lp1_pd_en_add_fastatrh_str = lp1_pd_en_add_fastatrh_str.Substring(0, 1) & "1"
                            lp1_pd_en_add_fast_atrh = Bin2Int(lp1_pd_en_add_fastatrh_str, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PD_EN_ADD_FAST_ATRH, lp1_pd_en_add_fast_atrh)
                            commandList.Add(Sequoia.LP1_PD_EN_ADD_FAST_ATRH)

                        Case 3 'Slow + Fast Transient Detection
                            commandList.Add(Sequoia.LP1_ATRH_EN)
                            commandList.Add(Sequoia.LP1_ATRH1_GAIN)
                            commandList.Add(Sequoia.LP1_ATRH_EN)

                            lp1_atrh_en_str = lp1_atrh_en_str.Substring(0, 1) & "1"
                            lp1_atrh_en = Bin2Int(lp1_atrh_en_str, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ATRH_EN, lp1_atrh_en)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ATRH1_GAIN, 2)
                            'Set Fast Pulle Down On ATRH
                            lp1_pd_en_add_fastatrh_str = lp1_pd_en_add_fastatrh_str.Substring(0, 1) & "1"
                            lp1_pd_en_add_fast_atrh = Bin2Int(lp1_pd_en_add_fastatrh_str, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PD_EN_ADD_FAST_ATRH, lp1_pd_en_add_fast_atrh)
                            commandList.Add(Sequoia.LP1_PD_EN_ADD_FAST_ATRH)

                        Case 4 'Slow + Fast + Monitoring
                            commandList.Add(Sequoia.LP1_ATRH_EN)
                            commandList.Add(Sequoia.LP1_ATRH1_GAIN)
                            commandList.Add(Sequoia.LP1_ATRH_EN)

                            lp1_atrh_en_str = lp1_atrh_en_str.Substring(0, 1) & "1"
                            lp1_atrh_en = Bin2Int(lp1_atrh_en_str, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ATRH_EN, lp1_atrh_en)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ATRH1_GAIN, 3)
                            'Set Fast Pulle Down On ATRH
                            lp1_pd_en_add_fastatrh_str = lp1_pd_en_add_fastatrh_str.Substring(0, 1) & "1"
                            lp1_pd_en_add_fast_atrh = Bin2Int(lp1_pd_en_add_fastatrh_str, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PD_EN_ADD_FAST_ATRH, lp1_pd_en_add_fast_atrh)
                            commandList.Add(Sequoia.LP1_PD_EN_ADD_FAST_ATRH)

                    End Select

                Case cboLoopBAtrh2Control.Name
                    ' For loop B's ATRH2, LP1_ATRH_EN is queued before the Select, so it is queued
                    ' whatever the index.
                    Dim lp1_atrh_en As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ATRH_EN)
                    Dim lp1_atrh_en_str As String = Int2Bin(lp1_atrh_en, 2)
                    commandList.Add(Sequoia.LP1_ATRH_EN)
                    Dim lp1_pd_en_add_fast_atrh As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PD_EN_ADD_FAST_ATRH)
                    Dim lp1_pd_en_add_fastatrh_str As String = Int2Bin(lp1_pd_en_add_fast_atrh, 2)
                    Select Case cboLoopBAtrh2Control.SelectedIndex
                        Case 0 'Off
                            ' Off clears only the first character; the pull-down register keeps
                            ' its stored value and is not queued.
                            lp1_atrh_en_str = "0" & lp1_atrh_en_str.Substring(1, 1)
                            lp1_atrh_en = Bin2Int(lp1_atrh_en_str, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ATRH_EN, lp1_atrh_en)

                        Case 1 'On and set pull down
                            lp1_atrh_en_str = "1" & lp1_atrh_en_str.Substring(1, 1)
                            lp1_atrh_en = Bin2Int(lp1_atrh_en_str, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ATRH_EN, lp1_atrh_en)

                            lp1_pd_en_add_fastatrh_str = "1" & lp1_pd_en_add_fastatrh_str.Substring(1, 1)
                            ' When ATRH2 is on, the pull-down's first character is set as well,
                            ' keeping ATRH1's second character.
                            lp1_pd_en_add_fast_atrh = Bin2Int(lp1_pd_en_add_fastatrh_str, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PD_EN_ADD_FAST_ATRH, lp1_pd_en_add_fast_atrh)
                            commandList.Add(Sequoia.LP1_PD_EN_ADD_FAST_ATRH)
                    End Select

                Case cboLoopBAtrlControlMethod.Name
                    ' The index mapping matches loop A's: 0 writes 1 and 1, 2 writes 1 and 0, and
                    ' 1 writes only ATRL_EN = 0, with both registers queued for any of the three
                    ' indexes.
                    Select Case cboLoopBAtrlControlMethod.SelectedIndex
                        Case 0 '1-phase
                            commandList.Add(Sequoia.LP1_ATRL_EN)
                            commandList.Add(Sequoia.LP1_ATRLZ_EN)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ATRL_EN, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ATRLZ_EN, 1)
                        Case 1 '0-phase
                            commandList.Add(Sequoia.LP1_ATRL_EN)
                            commandList.Add(Sequoia.LP1_ATRLZ_EN)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ATRL_EN, 0)

                        Case 2  '2-phase
                            commandList.Add(Sequoia.LP1_ATRL_EN)
                            commandList.Add(Sequoia.LP1_ATRLZ_EN)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ATRL_EN, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ATRLZ_EN, 0)
                    End Select

                ' Loop B's FATR phase-count combo matches an empty case and writes nothing.
                Case cboLoopBFatrPhaseCount.Name
                Case cboLoopBLoadline.Name
                    ' Only index 0 selects automatic; any other index, including -1, gets the
                    ' fixed 16/0 pair, and both registers are queued.
                    If cboLoopBLoadline.SelectedIndex = 0 Then
                        'Automatic Loadline
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_KLOW_AVP, 0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_KMID_AVP, 16)
                    Else
                        'Fixed Loadline
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_KLOW_AVP, 16)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_KMID_AVP, 0)
                    End If
                    commandList.Add(Sequoia.LP1_KLOW_AVP)
                    commandList.Add(Sequoia.LP1_KMID_AVP)

                Case Else
                    ' Any other combo must be a dictionary key. Its SelectedIndex is stored as the
                    ' raw register value, so the item order must match the register encoding, and
                    ' -1 with no selection is passed on unchanged.
                    If ControlDictionary.ContainsKey(controlItem.Name) Then
                        reg = ControlDictionary(controlItem.Name)
                        commandList.Add(reg)
                        'Update registers
                        Dim cbo As ComboBox = DirectCast(controlItem, ComboBox)
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, cbo.SelectedIndex)
                    End If
            End Select

        ElseIf ctl_type = GetType(TextBox) Then
        End If
    End Sub
#End Region

End Class
