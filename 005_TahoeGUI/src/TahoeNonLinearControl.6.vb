' Pushes the non-linear control settings shown on the form into the selected device's registers
' and reports the outcome. The parameterless UpdateRegisters first copies the four overshoot and
' undershoot trackbar values onto the selected device record. It then walks every tab page and
' hands each direct child to the recursive overload, which sets the stored value of each register
' tied to an input control and appends that register to a shared list. The whole list is written
' with WriteRegisterList and, only if that succeeds, read back with ReadRegisterList, and the
' resulting code sets the error icon on the write button.
Partial Public Class TahoeNonLinearControl
    Inherits Form

#Region "Write"

    ''' <summary>
    ''' Write the non-linear control parameters to FPGA.
    ''' </summary>
    Private Sub UpdateRegisters()

        ' Holds the status of the write and then of the read-back; 0 means success, -1 is reported
        ' as a USB connection problem and any other value as an I2C interruption.
        Dim ret As Integer                                          ' return value of reading/writing command

        ' Filled by the recursive overload in the order controls are visited, then passed
        ' unchanged to both the write and the read-back; it can hold the same register more than
        ' once, since several controls share ATRH_EN.
        Dim TahoeRegisterList As New List(Of RegisterClass)         ' registers that has just been modified

        ' record registers (do not save the min/max of a register, because they won't change)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkLoopAOvershoot = trkLoopADvidOvershoot.Value
        ' The trackbar values are only kept on the device record here; the recursive walk adds
        ' nothing for TrackBar controls because no branch there matches that type.
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkLoopAundershoot = trkLoopADvidUndershoot.Value
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkloopBOvershoot = trkLoopBDvidOvershoot.Value
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkloopBundershoot = trkLoopBDvidUndershoot.Value

        ' update registers
        For Each col As TabPage In tbcTopLevel.TabPages
            ' Only direct children of each tab page are passed; nested containers are reached by
            ' the overload's own recursion, and every register found is gathered into the one
            ' list.
            For Each DirectChild As Control In col.Controls
                UpdateRegisters(DirectChild, TahoeRegisterList)
            Next
        Next

        ' write entire list of registers to the chip
        ret = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterList)

        ' The read-back runs only after a clean write, so a failed write keeps its own code for
        ' the message below instead of being replaced by the read result.
        If ret = 0 Then
            ' read entire list of registers from the chip to make sure that the communication was not interrupted
            ret = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterList)
        End If

        ' check result of writing process
        If ret = 0 Then
            ' An empty string clears any error icon left by an earlier failed write.
            errWriteButton.SetError(btnWrite, "")
        ElseIf ret = -1 Then
            ' -1 is the only code treated as a lost USB link; every other nonzero code from either
            ' the write or the read-back falls to the I2C message.
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

    End Sub

    ''' <summary>
    ''' Update registers recursively. This function is called by UpdateRegisters.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))

        ' Register looked up for the current control by its Name; in the numeric branch its
        ' Offset, Signed flag and Length shape the stored value.
        Dim tmpRgstr As RegisterClass               ' registers to be modified
        Dim result As Integer                       ' used to read the value in a register

        ' Branches compare the exact runtime type with Is, so a control whose class derives from
        ' one of these types, as well as any type not listed here such as Label or TrackBar,
        ' matches no branch and adds nothing to the list.
        If controlItem.GetType() Is GetType(TabControl) Then

            ' if the control is a tab group

            Dim subTabGroup As TabControl = CType(controlItem, TabControl)

            ' Nested tab controls are flattened: the direct children of each page recurse with the
            ' same list, so their registers join the one write.
            For Each firstLevelTabPage As TabPage In subTabGroup.TabPages
                For Each DirectChild As Control In firstLevelTabPage.Controls
                    UpdateRegisters(DirectChild, commandList)
                Next
            Next

        ElseIf controlItem.GetType Is GetType(GroupBox) Then

            ' if the control is a group of objects

            Dim subGroupBox As GroupBox = CType(controlItem, GroupBox)

            ' Group box children are recursed the same way; the group box itself contributes no
            ' register.
            For Each DirectChild As Control In subGroupBox.Controls
                UpdateRegisters(DirectChild, commandList)
            Next

        ElseIf controlItem.GetType Is GetType(Panel) Then
            ' if the control is another panel

            For Each DirectChild As Control In CType(controlItem, Panel).Controls
                ' Panels only hold other controls, so they are unwrapped like group boxes.
                UpdateRegisters(DirectChild, commandList)
            Next

        ElseIf (controlItem.GetType Is GetType(PictureBox)) OrElse (controlItem.GetType Is GetType(Button)) Then

            ' exit if control is any one of these

        ElseIf controlItem.GetType Is GetType(CheckBox) Then
            ' checkbox

            Select Case controlItem.Name

                ' The two advanced-settings check boxes are matched here and write nothing; every
                ' other check box reaching this branch must have a ControlDictionary entry under
                ' its Name.
                Case chkLoopADvidAdvancedSettings.Name, chkLoopBDvidAdvancedSettings.Name

                Case Else

                    ' update the selected register
                    tmpRgstr = ControlDictionary.Item(controlItem.Name)
                    commandList.Add(tmpRgstr)
                    Dim tmpcheckbox As CheckBox = CType(controlItem, CheckBox)
                    ' Bln2Int turns the Checked state into the number passed as the register
                    ' value.
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpRgstr, Bln2Int(tmpcheckbox.Checked))

            End Select

        ElseIf controlItem.GetType Is GetType(NumericUpDown) Then
            ' if the control is numeric up down

            ' update the register corresponding to the numeric up/down
            tmpRgstr = ControlDictionary.Item(controlItem.Name)
            ' Every numeric up/down reaching this branch needs a ControlDictionary entry,
            ' including the hysteresis controls whose value is built from another control.
            commandList.Add(tmpRgstr)
            Dim tmpnud As NumericUpDown = CType(controlItem, NumericUpDown)

            Select Case controlItem.Name

                ' Values are stored in steps of the control's Increment: a threshold of 12.5 with
                ' Increment 0.5 is stored as 25.
                Case nudLoopAAtrlOnThreshold.Name
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpRgstr, nudLoopAAtrlOnThreshold.Value / nudLoopAAtrlOnThreshold.Increment)

                Case nudLoopAAtrlHysteresis.Name
                    ' The hysteresis register receives threshold steps minus hysteresis steps
                    ' rather than the hysteresis alone: threshold 12.5 and hysteresis 2, both with
                    ' Increment 0.5, give 25 - 4 = 21. Both values are read straight from the
                    ' controls, so it does not matter which of the two is visited first.
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpRgstr, nudLoopAAtrlOnThreshold.Value / nudLoopAAtrlOnThreshold.Increment - nudLoopAAtrlHysteresis.Value / nudLoopAAtrlHysteresis.Increment)

                ' Loop B repeats the loop A threshold scaling with its own controls.
                Case nudLoopBAtrlOnThreshold.Name
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpRgstr, nudLoopBAtrlOnThreshold.Value / nudLoopBAtrlOnThreshold.Increment)

                ' Same difference as loop A, using loop B's threshold and hysteresis controls.
                Case nudLoopBAtrlHysteresis.Name
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpRgstr, nudLoopBAtrlOnThreshold.Value / nudLoopBAtrlOnThreshold.Increment - nudLoopBAtrlHysteresis.Value / nudLoopBAtrlHysteresis.Increment)

                ' These deltas are stored with their sign flipped and scaled by Increment: a value
                ' of -3 with Increment 0.5 becomes 6. Assigning the Decimal quotient to an Integer
                ' rounds to the nearest whole number, with ties going to the even one.
                Case nudLoopAFatrKpDelta.Name, nudLoopAFatrKdDelta.Name, nudLoopAFatrKfp1Delta.Name, nudLoopAFatrKfp2Delta.Name

                    ' update non-linear deltas
                    Dim tmpDeltaInt As Integer = -tmpnud.Value / tmpnud.Increment
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpRgstr, tmpDeltaInt)

                ' Loop B's Kp, Kd and Kfp deltas use the same sign flip and scaling as loop A's.
                Case nudLoopBFatrKpDelta.Name, nudLoopBFatrKdDelta.Name, nudLoopBFatrKfp1Delta.Name, nudLoopBFatrKfp2Delta.Name

                    ' update non-linear deltas
                    Dim tmpDeltaInt As Integer = -tmpnud.Value / tmpnud.Increment
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpRgstr, tmpDeltaInt)

                ' The positive error threshold keeps its sign: 0.75 with Increment 0.25 is stored
                ' as 3.
                Case nudLoopANonLinearPositiveVerror.Name
                    Dim tmpDeltaInt As Integer = tmpnud.Value / tmpnud.Increment
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpRgstr, tmpDeltaInt)

                ' Ki deltas for both the positive and the negative error band are stored without
                ' negation, unlike the Kp, Kd and Kfp deltas above.
                Case nudLoopANlPosVerrKiDelta.Name
                    Dim tmpDeltaInt As Integer = tmpnud.Value / tmpnud.Increment
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpRgstr, tmpDeltaInt)

                ' The negative error threshold is negated before scaling, so an entry of -0.5 with
                ' Increment 0.25 is stored as 2.
                Case nudLoopANonLinearNegativeVerror.Name
                    Dim tmpDeltaInt As Integer = -tmpnud.Value / tmpnud.Increment
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpRgstr, tmpDeltaInt)

                Case nudLoopANlNegVerrKiDelta.Name
                    Dim tmpDeltaInt As Integer = tmpnud.Value / tmpnud.Increment
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpRgstr, tmpDeltaInt)

                ' Loop B's error thresholds and Ki deltas follow the same sign rules as loop A's:
                ' only the negative threshold is negated.
                Case nudLoopBNonLinearPositiveVerror.Name
                    Dim tmpDeltaInt As Integer = tmpnud.Value / tmpnud.Increment
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpRgstr, tmpDeltaInt)

                Case nudLoopBNlPosVerrKiDelta.Name
                    Dim tmpDeltaInt As Integer = tmpnud.Value / tmpnud.Increment
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpRgstr, tmpDeltaInt)

                Case nudLoopBNonLinearNegativeVerror.Name
                    Dim tmpDeltaInt As Integer = -tmpnud.Value / tmpnud.Increment
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpRgstr, tmpDeltaInt)

                Case nudLoopBNlNegVerrKiDelta.Name
                    Dim tmpDeltaInt As Integer = tmpnud.Value / tmpnud.Increment
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpRgstr, tmpDeltaInt)

                ' Scaled relative to the register's Offset: a value of 1.5 with Offset 0.5 and
                ' Increment 0.25 gives (1.5 - 0.5) / 0.25 = 4.
                Case nudLoopADvidOvershootCurrentGain.Name

                    ' update current registers (there should be some calibration data to find the proper scale)
                    Dim tmpInt As Integer = (tmpnud.Value - tmpRgstr.Offset) / tmpnud.Increment

                    ' For signed registers the integer goes through Int2UInt together with the
                    ' register's Length before it is stored; unsigned registers take it as
                    ' computed.
                    If tmpRgstr.Signed Then
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpRgstr, Int2UInt(tmpInt, tmpRgstr.Length))
                    Else
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpRgstr, tmpInt)
                    End If

                ' Any numeric control not named above gets the same Offset and Increment scaling
                ' as the gain case, so a new control with a ControlDictionary entry needs no case
                ' of its own unless its value needs a sign flip or another control's value.
                Case Else

                    ' update current registers (there should be some calibration data to find the proper scale)
                    Dim tmpInt As Integer = (tmpnud.Value - tmpRgstr.Offset) / tmpnud.Increment

                    If tmpRgstr.Signed Then
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpRgstr, Int2UInt(tmpInt, tmpRgstr.Length))
                    Else
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpRgstr, tmpInt)
                    End If

            End Select

        ElseIf controlItem.GetType Is GetType(ComboBox) Then
            ' for combobox

            Select Case controlItem.Name

                ' Phase count selections write nothing, and matching them here also keeps them
                ' away from the dictionary lookup in Case Else.
                Case cboLoopAAtrPhaseCount.Name, cboLoopAAtrPhaseCount.Name
                    ' do not write to register

                Case cboLoopAAtrh1Control.Name
                    ' ATRH_EN ATRH1_GAIN

                    Dim tmpReg1 As Integer
                    ' ATRH_EN is edited as two characters from Int2Bin: this control replaces only
                    ' the right one, and cboLoopAAtrh2Control replaces only the left one, so the
                    ' current value is read first to keep the other character.
                    Dim tmpStr As String

                    ' get the register value
                    tmpReg1 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_ATRH_EN)

                    ' convert to binary to set bits
                    tmpStr = Int2Bin(tmpReg1, 2)

                    ' set register value according to selected index
                    Select Case cboLoopAAtrh1Control.SelectedIndex

                        ' Index 0 clears this control's character; ATRH1_GAIN is neither changed
                        ' nor added to the list here.
                        Case 0

                            ' set bit to 0
                            tmpStr = tmpStr.Substring(0, 1) & "0"

                            ' form register value
                            tmpReg1 = Bin2Int(tmpStr, False)

                            ' write to register
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_ATRH_EN, tmpReg1)
                            commandList.Add(Tahoe.LP0_ATRH_EN)

                        ' Indexes 1 to 4 set the character to 1 and store ATRH1_GAIN as the index
                        ' minus one, so index 3 gives gain 2; an Int2Bin result of "10", for
                        ' example, becomes "11".
                        Case 1

                            ' set bit to 1
                            tmpStr = tmpStr.Substring(0, 1) & "1"

                            ' form register value
                            tmpReg1 = Bin2Int(tmpStr, False)

                            ' write to registers ATRH_EN ATRH1_GAIN
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_ATRH_EN, tmpReg1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_ATRH1_GAIN, 0)
                            commandList.Add(Tahoe.LP0_ATRH_EN)
                            commandList.Add(Tahoe.LP0_ATRH1_GAIN)

                        Case 2

                            ' set bit to 1
                            tmpStr = tmpStr.Substring(0, 1) & "1"

                            ' form register value
                            tmpReg1 = Bin2Int(tmpStr, False)

                            ' write to registers ATRH_EN ATRH1_GAIN
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_ATRH_EN, tmpReg1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_ATRH1_GAIN, 1)
                            commandList.Add(Tahoe.LP0_ATRH_EN)
                            commandList.Add(Tahoe.LP0_ATRH1_GAIN)

                        Case 3

                            ' set bit to 1
                            tmpStr = tmpStr.Substring(0, 1) & "1"

                            ' form register value
                            tmpReg1 = Bin2Int(tmpStr, False)

                            ' write to registers ATRH_EN ATRH1_GAIN
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_ATRH_EN, tmpReg1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_ATRH1_GAIN, 2)
                            commandList.Add(Tahoe.LP0_ATRH_EN)
                            commandList.Add(Tahoe.LP0_ATRH1_GAIN)

                        Case 4

                            ' set bit to 1
                            tmpStr = tmpStr.Substring(0, 1) & "1"

                            ' form register value
                            tmpReg1 = Bin2Int(tmpStr, False)

                            ' write to registers ATRH_EN ATRH1_GAIN
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_ATRH_EN, tmpReg1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_ATRH1_GAIN, 3)
                            commandList.Add(Tahoe.LP0_ATRH_EN)
                            commandList.Add(Tahoe.LP0_ATRH1_GAIN)

                        ' Any other index, including -1 when nothing is selected, changes and
                        ' queues nothing.
                        Case Else
                    End Select

                Case cboLoopAAtrh2Control.Name
                    ' ATRH_EN ATRH2_GAIN

                    Dim tmpStr As String
                    ' Mirror of the ATRH1 control for the left character of the same ATRH_EN
                    ' value; the right character read from the current value is kept.
                    Dim tmpReg2 As Integer

                    ' get the register value
                    tmpReg2 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_ATRH_EN)

                    ' convert to binary to set bits
                    tmpStr = Int2Bin(tmpReg2, 2)

                    ' Only indexes 0 and 1 are handled, and no gain register is touched by this
                    ' control.
                    Select Case cboLoopAAtrh2Control.SelectedIndex

                        Case 0

                            ' Set the bit to 0
                            tmpStr = "0" & tmpStr.Substring(1, 1)

                            ' convert to decimal
                            tmpReg2 = Bin2Int(tmpStr, False)

                            ' write to chip
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_ATRH_EN, tmpReg2)

                        Case 1

                            ' set bit to 1
                            tmpStr = "1" & tmpStr.Substring(1, 1)

                            ' convert to decimal
                            tmpReg2 = Bin2Int(tmpStr, False)

                            ' write to chip
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_ATRH_EN, tmpReg2)

                    End Select

                    ' The register is queued after the Select, so it is added even when no index
                    ' matched and its value was left as it was.
                    commandList.Add(Tahoe.LP0_ATRH_EN)

                Case cboLoopAAtrlControlMethod.Name
                    ' ATRL_EN ATRLZ_EN

                    Select Case cboLoopAAtrlControlMethod.SelectedIndex

                        ' Index 0 sets both ATRL_EN and ATRLZ_EN to 1, index 1 clears ATRL_EN
                        ' only, and index 2 sets ATRL_EN and clears ATRLZ_EN.
                        Case 0
                            commandList.Add(Tahoe.LP0_ATRL_EN)
                            commandList.Add(Tahoe.LP0_ATRLZ_EN)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_ATRL_EN, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_ATRLZ_EN, 1)

                        ' ATRLZ_EN is still queued here, so it is sent with whatever value it
                        ' already holds.
                        Case 1

                            commandList.Add(Tahoe.LP0_ATRL_EN)
                            commandList.Add(Tahoe.LP0_ATRLZ_EN)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_ATRL_EN, 0)

                        Case 2

                            commandList.Add(Tahoe.LP0_ATRL_EN)
                            commandList.Add(Tahoe.LP0_ATRLZ_EN)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_ATRL_EN, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_ATRLZ_EN, 0)
                    End Select

                ' These phase count selections write nothing either.
                Case cboLoopAFatrPhaseCount.Name, cboLoopBAtrPhaseCount.Name, cboLoopBAtrPhaseCount.Name
                    ' do not update register

                Case cboLoopBAtrh1Control.Name
                    ' ATRH_EN ATRH1_GAIN

                    Dim tmpReg1 As Integer
                    ' Loop B's ATRH1 control uses the same right-character edit on LP1_ATRH_EN and
                    ' the same index to gain mapping, with index 4 storing gain 3.
                    Dim tmpStr As String

                    ' get the register value
                    tmpReg1 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_ATRH_EN)

                    ' convert to binary to set bits
                    tmpStr = Int2Bin(tmpReg1, 2)

                    ' set register value according to selected index
                    Select Case cboLoopBAtrh1Control.SelectedIndex

                        Case 0

                            ' Unlike loop A, registers are queued before the value edit in each
                            ' case.
                            commandList.Add(Tahoe.LP1_ATRH_EN)

                            ' set bit to 0
                            tmpStr = tmpStr.Substring(0, 1) & "0"

                            ' form register value
                            tmpReg1 = Bin2Int(tmpStr, False)

                            ' write to register ATRH_EN
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_ATRH_EN, tmpReg1)

                        Case 1

                            commandList.Add(Tahoe.LP1_ATRH_EN)
                            commandList.Add(Tahoe.LP1_ATRH1_GAIN)
                            ' set bit to 1
                            commandList.Add(Tahoe.LP1_ATRH_EN)
                            tmpStr = tmpStr.Substring(0, 1) & "1"

                            ' form register value
                            tmpReg1 = Bin2Int(tmpStr, False)

                            ' write to registers ATRH_EN ATRH1_GAIN
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_ATRH_EN, tmpReg1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_ATRH1_GAIN, 0)

                        Case 2

                            commandList.Add(Tahoe.LP1_ATRH_EN)
                            commandList.Add(Tahoe.LP1_ATRH1_GAIN)
                            ' set bit to 1
                            commandList.Add(Tahoe.LP1_ATRH_EN)
                            tmpStr = tmpStr.Substring(0, 1) & "1"

                            ' form register value
                            tmpReg1 = Bin2Int(tmpStr, False)

                            ' write to registers ATRH_EN ATRH1_GAIN
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_ATRH_EN, tmpReg1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_ATRH1_GAIN, 1)

                        Case 3

                            commandList.Add(Tahoe.LP1_ATRH_EN)
                            commandList.Add(Tahoe.LP1_ATRH1_GAIN)
                            ' set bit to 1
                            commandList.Add(Tahoe.LP1_ATRH_EN)
                            tmpStr = tmpStr.Substring(0, 1) & "1"

                            ' form register value
                            tmpReg1 = Bin2Int(tmpStr, False)

                            ' write to registers ATRH_EN ATRH1_GAIN
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_ATRH_EN, tmpReg1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_ATRH1_GAIN, 2)

                        Case 4

                            commandList.Add(Tahoe.LP1_ATRH_EN)
                            commandList.Add(Tahoe.LP1_ATRH1_GAIN)
                            ' set bit to 1
                            commandList.Add(Tahoe.LP1_ATRH_EN)
                            tmpStr = tmpStr.Substring(0, 1) & "1"

                            ' form register value
                            tmpReg1 = Bin2Int(tmpStr, False)

                            ' write to registers ATRH_EN ATRH1_GAIN
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_ATRH_EN, tmpReg1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_ATRH1_GAIN, 3)

                        ' Unmatched indexes leave LP1_ATRH_EN and LP1_ATRH1_GAIN unchanged and
                        ' unqueued.
                        Case Else
                    End Select

                Case cboLoopBAtrh2Control.Name
                    ' ATRH_EN ATRH2_GAIN

                    Dim tmpReg2 As Integer
                    ' Left-character edit of LP1_ATRH_EN, paired with the right character set by
                    ' cboLoopBAtrh1Control.
                    Dim tmpStr As String

                    ' get the register value
                    tmpReg2 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_ATRH_EN)

                    ' convert to binary to set bits
                    tmpStr = Int2Bin(tmpReg2, 2)
                    ' Queued before the Select, so the register is sent even when the index is
                    ' neither 0 nor 1.
                    commandList.Add(Tahoe.LP1_ATRH_EN)

                    Select Case cboLoopBAtrh2Control.SelectedIndex

                        Case 0

                            ' Set the bit to 0
                            tmpStr = "0" & tmpStr.Substring(1, 1)

                            ' convert to decimal
                            tmpReg2 = Bin2Int(tmpStr, False)

                            ' write to chip
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_ATRH_EN, tmpReg2)

                        Case 1

                            ' set bit to 1
                            tmpStr = "1" & tmpStr.Substring(1, 1)

                            ' convert to decimal
                            tmpReg2 = Bin2Int(tmpStr, False)

                            ' write to chip
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_ATRH_EN, tmpReg2)

                    End Select

                Case cboLoopBAtrlControlMethod.Name
                    ' ATRL_EN ATRLZ_EN

                    Select Case cboLoopBAtrlControlMethod.SelectedIndex

                        ' Same three-way mapping onto LP1_ATRL_EN and LP1_ATRLZ_EN as loop A.
                        Case 0
                            commandList.Add(Tahoe.LP1_ATRL_EN)
                            commandList.Add(Tahoe.LP1_ATRLZ_EN)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_ATRL_EN, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_ATRLZ_EN, 1)

                        ' As in loop A, LP1_ATRLZ_EN is queued without a new value.
                        Case 1
                            commandList.Add(Tahoe.LP1_ATRL_EN)
                            commandList.Add(Tahoe.LP1_ATRLZ_EN)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_ATRL_EN, 0)

                        Case 2
                            commandList.Add(Tahoe.LP1_ATRL_EN)
                            commandList.Add(Tahoe.LP1_ATRLZ_EN)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_ATRL_EN, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_ATRLZ_EN, 0)

                    End Select

                ' This phase count selection writes nothing.
                Case cboLoopBFatrPhaseCount.Name
                    ' do not update register

                Case Else

                    ' update the selected register by comboIndex
                    Dim tmpcombo As ComboBox = CType(controlItem, ComboBox)
                    ' Combo boxes not named above store their SelectedIndex directly as the
                    ' register value, so the item order must match the register encoding; with
                    ' nothing selected the index is -1.
                    tmpRgstr = ControlDictionary.Item(controlItem.Name)
                    commandList.Add(tmpRgstr)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpRgstr, tmpcombo.SelectedIndex)

            End Select

        ElseIf controlItem.GetType Is GetType(TextBox) Then

            ' Text boxes are matched but write nothing and add no register.
            Select Case controlItem.Name

                Case Else

            End Select

        End If

    End Sub

#End Region


End Class
