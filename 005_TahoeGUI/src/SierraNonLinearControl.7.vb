' Pushes the settings shown on the form's controls to the selected device's registers, then reads
' them back. The parameterless UpdateRegisters first copies four values into the selected device
' object. It then walks every control on every tab of tbcTopLevel through the recursive overload.
' That overload turns each control's value into a register value with UpdateRegisterValue and
' appends the affected RegisterClass entries to one shared command list. Only after the whole walk
' is that list written with WriteRegisterList and, if the write returned 0, read back with
' ReadRegisterList. The return code then sets or clears the error icon on btnWrite.
Imports System.CodeDom.Compiler
Imports System.Threading.Thread
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class SierraNonLinearControl
    Inherits System.Windows.Forms.Form

    ' ***********************************************************************************************************
    '                                               Refresh of GUI Values
    ' ***********************************************************************************************************
#Region "GUI Update Code"

    ''' <summary>
    ''' Entry point for a write. It builds one command list for the whole form and sends it to the
    ''' device chosen by SelectedGroupIndex and SelectedDeviceIndex in a single WriteRegisterList
    ''' call.
    ''' </summary>
    Private Sub UpdateRegisters()
        'This function will update the registers in Tahoe with data from the GUI controls

        Dim commandList As New List(Of RegisterClass)

        'General
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkLoopAOvershoot = trkLoopADvidOvershoot.Value
        ' These device fields are stored as plain values on the device object; none of them is
        ' added to commandList here.
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkLoopAundershoot = trkLoopADvidUndershoot.Value
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkloopBOvershoot = trkLoopBDvidOvershoot.Value
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkloopBundershoot = trkLoopBDvidUndershoot.Value

        'Scan through tabs and for each control on each tab
        For Each tp As TabPage In tbcTopLevel.TabPages
            For Each item As System.Windows.Forms.Control In tp.Controls
                ' Each top-level control is handed to the overload, which recurses into containers
                ' and fills commandList in tab order, then control order.
                Call UpdateRegisters(item, commandList)
            Next
        Next

        'Flush command list
        Dim retVal As Integer = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        ' The read-back runs only when the write returned 0. A failed write leaves its own error
        ' code in retVal for the branch below.
        If retVal = 0 Then retVal = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        If retVal = 0 Then
            ' An empty message clears the error icon, so a later successful write removes an
            ' earlier warning.
            errWriteButton.SetError(btnWrite, "")
        ElseIf retVal = -1 Then
            ' A return code of -1 is reported as a connection problem. Every other nonzero code
            ' falls through to the I2C message below.
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub

    ''' <summary>
    ''' Recursive worker for UpdateRegisters. Container controls are descended into. Value controls
    ''' are translated into register values, and their RegisterClass entries are appended to
    ''' commandList. Nothing is sent to the device here; the caller flushes the list once the walk
    ''' is done.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As System.Windows.Forms.Control, ByRef commandList As List(Of RegisterClass))

        Dim rc As RegisterClass
        Dim iVal As Integer

        ' The match is on the exact runtime type, not on inheritance. A control whose class
        ' derives from Panel, GroupBox, CheckBox and so on lands in Case Else and is skipped,
        ' together with any controls inside it.
        Select Case controlItem.GetType()

            ' A TabControl nested inside a page is walked the same way as tbcTopLevel, page by
            ' page.
            Case GetType(TabControl)
                For Each tp As TabPage In CType(controlItem, TabControl).TabPages
                    For Each item As System.Windows.Forms.Control In tp.Controls
                        Call UpdateRegisters(item, commandList)
                    Next
                Next

            ' GroupBox and Panel are only containers here; their children are visited and they add
            ' nothing to commandList themselves.
            Case GetType(GroupBox)
                For Each item As System.Windows.Forms.Control In CType(controlItem, GroupBox).Controls
                    Call UpdateRegisters(item, commandList)
                Next

            Case GetType(Panel)
                For Each item As System.Windows.Forms.Control In CType(controlItem, Panel).Controls
                    Call UpdateRegisters(item, commandList)
                Next

            Case GetType(PictureBox)
                'Don't need to do anything with these

            Case GetType(Button)
                'Don't need to do anything with these

            Case GetType(CheckBox)

                ' The two advanced-settings check boxes have no register behind them, so their
                ' empty cases keep them out of the dictionary lookup below.
                Select Case controlItem.Name
                    Case chkLoopADvidAdvancedSettings.Name
                    Case chkLoopBDvidAdvancedSettings.Name
                    Case Else
                        ' Every other check box must have an entry in ControlDictionary under its
                        ' control name; that entry names the register to write.
                        rc = ControlDictionary(controlItem.Name)

                        commandList.Add(rc)
                        ' The checked state is written as the integer from Bln2Int.
                        Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, Bln2Int(CType(controlItem, CheckBox).Checked))
                End Select


            Case GetType(NumericUpDown)
                ' The lookup and the Add happen for every NumericUpDown, including the special
                ' cases below, so each one always queues its own register.
                rc = ControlDictionary(controlItem.Name)

                commandList.Add(rc)
                Dim nud As NumericUpDown = CType(controlItem, NumericUpDown)

                Select Case controlItem.Name
                    Case nudLoopAAtrlOnThreshold.Name
                        ' Writes the threshold as a count of increments. For example, a value of
                        ' 1.5 with an increment of 0.5 writes 3. No offset is subtracted here.
                        Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, nudLoopAAtrlOnThreshold.Value / nudLoopAAtrlOnThreshold.Increment)
                    Case nudLoopAAtrlHysteresis.Name
                        ' The hysteresis register receives the on-threshold steps minus the
                        ' hysteresis steps. For example, a threshold of 10 and a hysteresis of 3,
                        ' both with increment 1, write 7.
                        Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, (nudLoopAAtrlOnThreshold.Value / nudLoopAAtrlOnThreshold.Increment) - (nudLoopAAtrlHysteresis.Value / nudLoopAAtrlHysteresis.Increment))
                    Case nudLoopBAtrlOnThreshold.Name
                        Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, (nudLoopBAtrlOnThreshold.Value / nudLoopBAtrlOnThreshold.Increment))
                    Case nudLoopBAtrlHysteresis.Name
                        Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, (nudLoopBAtrlOnThreshold.Value / nudLoopBAtrlOnThreshold.Increment) - (nudLoopBAtrlHysteresis.Value / nudLoopBAtrlHysteresis.Increment))
                    Case nudLoopAFatrKpDelta.Name, nudLoopAFatrKdDelta.Name, nudLoopAFatrKfp1Delta.Name, nudLoopAFatrKfp2Delta.Name
                        ' These deltas are stored negated. For example, a value of 2 with
                        ' increment 1 gives -2. The Decimal result is converted to Integer on
                        ' assignment to iVal, and is passed on without Int2UInt.
                        iVal = nud.Value / nud.Increment * -1
                        Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, iVal)
                    Case nudLoopBFatrKpDelta.Name, nudLoopBFatrKdDelta.Name, nudLoopBFatrKfp1Delta.Name, nudLoopBFatrKfp2Delta.Name
                        iVal = nud.Value / nud.Increment * -1
                        Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, iVal)
                    Case nudLoopANonLinearPositiveVerror.Name
                        ' Positive-error limits and both Ki deltas keep their sign; only the
                        ' negative-error limits are negated.
                        iVal = nud.Value / nud.Increment
                        Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, iVal)
                    Case nudLoopANlPosVerrKiDelta.Name
                        iVal = nud.Value / nud.Increment
                        Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, iVal)
                    Case nudLoopANonLinearNegativeVerror.Name
                        ' The negative-error limit is entered as a positive number and negated.
                        ' For example, 4 with increment 0.5 writes -8.
                        iVal = nud.Value / nud.Increment * -1
                        Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, iVal)
                    Case nudLoopANlNegVerrKiDelta.Name
                        iVal = nud.Value / nud.Increment
                        Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, iVal)
                    Case nudLoopBNonLinearPositiveVerror.Name
                        iVal = nud.Value / nud.Increment
                        Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, iVal)
                    Case nudLoopBNlPosVerrKiDelta.Name
                        iVal = nud.Value / nud.Increment
                        Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, iVal)
                    Case nudLoopBNonLinearNegativeVerror.Name
                        iVal = nud.Value / nud.Increment * -1
                        Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, iVal)
                    Case nudLoopBNlNegVerrKiDelta.Name
                        iVal = nud.Value / nud.Increment
                        Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, iVal)
                    Case nudLoopADvidOvershootCurrentGain.Name
                        ' Uses the register's offset and scale. For example, a value of 2.5 with
                        ' Offset 0.5 and Increment 0.25 gives (2.5 - 0.5) / 0.25 = 8. The
                        ' arithmetic is in Single before the result is converted to Integer.
                        iVal = (CSng(nud.Value) - rc.Offset) / CSng(nud.Increment)

                        ' Signed registers pass the possibly negative step count through Int2UInt
                        ' with rc.Length before it is stored. Unsigned registers take iVal as is.
                        If rc.Signed Then
                            Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, Int2UInt(iVal, rc.Length))
                        Else
                            Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, iVal)
                        End If
                    Case Else
                        ' Default for all other spin boxes, with the same offset-and-increment
                        ' mapping and signed handling as the overshoot gain above.
                        Dim iVal2 As Integer = (CSng(nud.Value) - rc.Offset) / CSng(nud.Increment)

                        If rc.Signed Then
                            Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, Int2UInt(iVal2, rc.Length))
                        Else
                            Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, iVal2)
                        End If

                End Select


            Case GetType(ComboBox)
                Dim itemBin As String
                Dim retVal As Integer
                Select Case controlItem.Name

                    ' The phase-count combo boxes fall into empty cases, so they never touch
                    ' ControlDictionary and add nothing to commandList.
                    Case cboLoopAAtrPhaseCount.Name
                    Case cboLoopAAtrPhaseCount.Name

                    Case cboLoopAAtrh1Control.Name
                        ' LP0_ATRH_EN is shared with cboLoopAAtrh2Control. Its current value is
                        ' read and formatted as a two-character string so that only this box's
                        ' character is replaced.
                        retVal = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_ATRH_EN)
                        itemBin = Int2Bin(retVal, 2)
                        ' Index 0 clears the second character and leaves the gain alone. Indexes 1
                        ' to 4 set the second character to 1 and write index minus one to
                        ' LP0_ATRH1_GAIN. For example, "10" with index 3 becomes "11" with gain 2.
                        Select Case cboLoopAAtrh1Control.SelectedIndex
                            Case 0
                                itemBin = itemBin.Substring(0, 1) & "0"
                                retVal = Bin2Int(itemBin, False)
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_ATRH_EN, retVal)
                                commandList.Add(Sierra.LP0_ATRH_EN)
                            Case 1
                                itemBin = itemBin.Substring(0, 1) & "1"
                                retVal = Bin2Int(itemBin, False)
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_ATRH_EN, retVal)
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_ATRH1_GAIN, 0)
                                commandList.Add(Sierra.LP0_ATRH_EN)
                                commandList.Add(Sierra.LP0_ATRH1_GAIN)
                            Case 2
                                itemBin = itemBin.Substring(0, 1) & "1"
                                retVal = Bin2Int(itemBin, False)
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_ATRH_EN, retVal)
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_ATRH1_GAIN, 1)
                                commandList.Add(Sierra.LP0_ATRH_EN)
                                commandList.Add(Sierra.LP0_ATRH1_GAIN)
                            Case 3
                                itemBin = itemBin.Substring(0, 1) & "1"
                                retVal = Bin2Int(itemBin, False)
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_ATRH_EN, retVal)
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_ATRH1_GAIN, 2)
                                commandList.Add(Sierra.LP0_ATRH_EN)
                                commandList.Add(Sierra.LP0_ATRH1_GAIN)
                            Case 4
                                itemBin = itemBin.Substring(0, 1) & "1"
                                retVal = Bin2Int(itemBin, False)
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_ATRH_EN, retVal)
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_ATRH1_GAIN, 3)
                                commandList.Add(Sierra.LP0_ATRH_EN)
                                commandList.Add(Sierra.LP0_ATRH1_GAIN)
                        End Select

                    ' The counterpart of the Atrh1 box. It rewrites only the first character of
                    ' the same two-character value and keeps the second.
                    Case cboLoopAAtrh2Control.Name
                        retVal = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_ATRH_EN)
                        itemBin = Int2Bin(retVal, 2)
                        Select Case cboLoopAAtrh2Control.SelectedIndex
                            Case 0
                                itemBin = "0" & itemBin.Substring(1, 1)
                                retVal = Bin2Int(itemBin, False)
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_ATRH_EN, retVal)
                            Case 1
                                itemBin = "1" & itemBin.Substring(1, 1)
                                retVal = Bin2Int(itemBin, False)
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_ATRH_EN, retVal)
                            ' Any other index, including -1 when nothing is selected, leaves the
                            ' value unchanged, but LP0_ATRH_EN is still queued just after.
                            Case Else
                        End Select
                        commandList.Add(Sierra.LP0_ATRH_EN)

                    Case cboLoopAAtrlControlMethod.Name
                        ' Index 0 sets both ATRL_EN and ATRLZ_EN to 1. Index 2 sets ATRL_EN to 1
                        ' and ATRLZ_EN to 0. Index 1 clears only ATRL_EN.
                        Select Case cboLoopAAtrlControlMethod.SelectedIndex
                            Case 0
                                commandList.Add(Sierra.LP0_ATRL_EN)
                                commandList.Add(Sierra.LP0_ATRLZ_EN)
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_ATRL_EN, 1)
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_ATRLZ_EN, 1)
                            Case 1
                                commandList.Add(Sierra.LP0_ATRL_EN)
                                commandList.Add(Sierra.LP0_ATRLZ_EN)
                                ' ATRLZ_EN keeps its previous value here, but it was still queued
                                ' above and is written with that value.
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_ATRL_EN, 0)
                            Case 2
                                commandList.Add(Sierra.LP0_ATRL_EN)
                                commandList.Add(Sierra.LP0_ATRLZ_EN)
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_ATRL_EN, 1)
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_ATRLZ_EN, 0)
                            ' With no valid selection, neither register is updated or queued.
                            Case Else
                        End Select

                    ' Skipped like the other phase-count boxes, for both loops.
                    Case cboLoopAFatrPhaseCount.Name
                    Case cboLoopBAtrPhaseCount.Name
                    Case cboLoopBAtrPhaseCount.Name

                    Case cboLoopBAtrh1Control.Name
                        ' Loop B mirrors loop A on the LP1 registers. Its adds come before the
                        ' value updates, which does not change what is sent, because the list is
                        ' only flushed after the whole walk.
                        retVal = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_ATRH_EN)
                        itemBin = Int2Bin(retVal, 2)
                        Select Case cboLoopBAtrh1Control.SelectedIndex
                            Case 0
                                commandList.Add(Sierra.LP1_ATRH_EN)
                                itemBin = itemBin.Substring(0, 1) & "0"
                                retVal = Bin2Int(itemBin, False)
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_ATRH_EN, retVal)
                            Case 1
                                commandList.Add(Sierra.LP1_ATRH_EN)
                                ' LP1_ATRH_EN is appended both before and after the gain register,
                                ' so it appears twice in the list passed to WriteRegisterList.
                                commandList.Add(Sierra.LP1_ATRH1_GAIN)
                                commandList.Add(Sierra.LP1_ATRH_EN)
                                itemBin = itemBin.Substring(0, 1) & "1"
                                retVal = Bin2Int(itemBin, False)
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_ATRH_EN, retVal)
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_ATRH1_GAIN, 0)
                            Case 2
                                commandList.Add(Sierra.LP1_ATRH_EN)
                                commandList.Add(Sierra.LP1_ATRH1_GAIN)
                                commandList.Add(Sierra.LP1_ATRH_EN)
                                itemBin = itemBin.Substring(0, 1) & "1"
                                retVal = Bin2Int(itemBin, False)
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_ATRH_EN, retVal)
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_ATRH1_GAIN, 1)
                            Case 3
                                commandList.Add(Sierra.LP1_ATRH_EN)
                                commandList.Add(Sierra.LP1_ATRH1_GAIN)
                                commandList.Add(Sierra.LP1_ATRH_EN)
                                itemBin = itemBin.Substring(0, 1) & "1"
                                retVal = Bin2Int(itemBin, False)
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_ATRH_EN, retVal)
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_ATRH1_GAIN, 2)
                            Case 4
                                commandList.Add(Sierra.LP1_ATRH_EN)
                                commandList.Add(Sierra.LP1_ATRH1_GAIN)
                                commandList.Add(Sierra.LP1_ATRH_EN)
                                itemBin = itemBin.Substring(0, 1) & "1"
                                retVal = Bin2Int(itemBin, False)
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_ATRH_EN, retVal)
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_ATRH1_GAIN, 3)
                        End Select


                    Case cboLoopBAtrh2Control.Name
                        retVal = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_ATRH_EN)
                        itemBin = Int2Bin(retVal, 2)
                        ' Queued before the index check, so LP1_ATRH_EN is sent even when the
                        ' index matches neither case.
                        commandList.Add(Sierra.LP1_ATRH_EN)
                        Select Case cboLoopBAtrh2Control.SelectedIndex
                            Case 0
                                itemBin = "0" & itemBin.Substring(1, 1)
                                retVal = Bin2Int(itemBin, False)
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_ATRH_EN, retVal)
                            Case 1
                                itemBin = "1" & itemBin.Substring(1, 1)
                                retVal = Bin2Int(itemBin, False)
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_ATRH_EN, retVal)
                        End Select


                    ' Same three-way mapping as cboLoopAAtrlControlMethod, applied to LP1_ATRL_EN
                    ' and LP1_ATRLZ_EN.
                    Case cboLoopBAtrlControlMethod.Name
                        Select Case cboLoopBAtrlControlMethod.SelectedIndex
                            Case 0
                                commandList.Add(Sierra.LP1_ATRL_EN)
                                commandList.Add(Sierra.LP1_ATRLZ_EN)
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_ATRL_EN, 1)
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_ATRLZ_EN, 1)
                            Case 1
                                commandList.Add(Sierra.LP1_ATRL_EN)
                                commandList.Add(Sierra.LP1_ATRLZ_EN)
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_ATRL_EN, 0)
                            Case 2
                                commandList.Add(Sierra.LP1_ATRL_EN)
                                commandList.Add(Sierra.LP1_ATRLZ_EN)
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_ATRL_EN, 1)
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_ATRLZ_EN, 0)
                            Case Else
                        End Select


                    Case cboLoopBFatrPhaseCount.Name

                    Case Else
                        ' Any other combo box writes its SelectedIndex directly as the register
                        ' value, so the list order must match the register encoding. With nothing
                        ' selected this is -1.
                        rc = ControlDictionary(controlItem.Name)
                        commandList.Add(rc)
                        Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, CType(controlItem, ComboBox).SelectedIndex)

                End Select

            ' Text boxes are not written from this path.
            Case GetType(TextBox)


            ' Unlisted types, including any subclass of the handled ones, are ignored.
            Case Else

        End Select

    End Sub
#End Region


End Class
