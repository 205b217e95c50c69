' Copies the values shown in the form's controls into the cached register values for the selected
' device, then writes those registers over USB and reads them back. It also keeps the chained
' phase-drop thresholds and the phase-add read-outs consistent while the user edits them. The
' parameterless UpdateRegisters walks every tab page and hands each control to the recursive
' overload. That overload converts each value into a register code, stores it with
' UsbCommandModule.UpdateRegisterValue and adds the register to a shared command list. That list
' is what WriteRegisterList and ReadRegisterList then act on.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Numerics

Partial Public Class TahoePowerStateTransition
    Inherits Form

#Region " Write Function "

#Region " Write Registers "

    ''' <summary>
    ''' Builds the command list from the whole form, then writes it and reads it back, reporting the
    ''' outcome through the error provider beside the Write button.
    ''' </summary>
    Private Sub UpdateRegisters()
        Dim commandList As New List(Of RegisterClass)

        ' Only controls placed directly on a top-level tab page start here; nested tab controls
        ' and group boxes are reached through the recursive overload.
        For Each tpageItem As TabPage In tbcTopLevel.TabPages
            For Each ctlItem As Control In tpageItem.Controls
                UpdateRegisters(ctlItem, commandList)
            Next
        Next

        ' A result of 0 means success; the read-back runs only when the write succeeded, so a
        ' failed write is reported without a second bus transaction.
        Dim failureFlag As Integer = UsbCommandModule.WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        If failureFlag = 0 Then
            failureFlag = UsbCommandModule.ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        End If

        If failureFlag = 0 Then
            errWriteButton.SetError(btnWrite, "")
        Else
            ' -1 is reported as a USB connection problem; any other non-zero code is treated as an
            ' I2C bus interruption.
            Select Case failureFlag
                Case -1
                    errWriteButton.SetError(btnWrite, "Check USB cable connections.")
                Case Else
                    errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
            End Select
        End If

    End Sub
    ''' <summary>
    ''' Converts one control's value into its register code and appends the register to commandList,
    ''' recursing into TabControl pages and GroupBox children. Types are matched exactly by GetType,
    ''' so controls of other types, including subclasses of the listed ones, are skipped. Each
    ''' handled control name must have an entry in ControlDictionary.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim regItem As RegisterClass

        Select Case controlItem.[GetType]
            Case GetType(TabControl)
                Dim tabItem As TabControl = CType(controlItem, TabControl)
                For Each page As TabPage In tabItem.TabPages
                    For Each item As Control In page.Controls
                        UpdateRegisters(item, commandList)
                    Next
                Next
            Case GetType(GroupBox)
                Dim gb As GroupBox = CType(controlItem, GroupBox)
                For Each item As Control In gb.Controls
                    UpdateRegisters(item, commandList)
                Next
            Case GetType(CheckBox)
                Select Case controlItem.Name
                    Case Else
                        regItem = ControlDictionary(controlItem.Name)
                        commandList.Add(regItem)

                        Dim cb As CheckBox = CType(controlItem, CheckBox)
                        ' A checked box stores 1 and an unchecked one stores 0, through Bln2Int.
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, UtilityModule.Bln2Int(cb.Checked))
                End Select
            Case GetType(NumericUpDown)
                Select Case controlItem.Name
                    Case nudLoopAVdropThresholdExitPFM.Name
                        Dim nudItem As NumericUpDown = nudLoopAVdropThresholdExitPFM
                        regItem = ControlDictionary(controlItem.Name)

                        ' These two controls store a step count, value divided by Increment, with
                        ' no register offset; for example a value of 30 with an Increment of 10
                        ' gives 3.
                        Dim tempStep As Integer = nudItem.Value / nudItem.Increment
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, tempStep)
                        commandList.Add(regItem)
                    Case nudLoopAPhaseAddVerrorThreshold.Name
                        Dim nudItem As NumericUpDown = nudLoopAPhaseAddVerrorThreshold
                        regItem = ControlDictionary(controlItem.Name)

                        Dim tempStep As Integer = nudItem.Value / nudItem.Increment
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, tempStep)
                        commandList.Add(regItem)
                    Case nudLoopBVdropThresholdExitPFM.Name
                        Dim nudItem As NumericUpDown = nudLoopBVdropThresholdExitPFM
                        regItem = ControlDictionary(controlItem.Name)

                        Dim tempStep As Integer = nudItem.Value / nudItem.Increment
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, tempStep)
                        commandList.Add(regItem)
                    Case nudLoopBPhaseAddVerrorThreshold.Name
                        Dim nudItem As NumericUpDown = nudLoopBPhaseAddVerrorThreshold
                        regItem = ControlDictionary(controlItem.Name)

                        Dim tempStep As Integer = nudItem.Value / nudItem.Increment
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, tempStep)
                        commandList.Add(regItem)

                    ' These four controls store their displayed value directly as the register
                    ' code.
                    Case nudLoopARebalancingTime.Name, nudLoopADropDelay.Name, _
                         nudLoopBRebalancingTime.Name, nudLoopBDropDelay.Name
                        Dim nudItem As NumericUpDown = CType(controlItem, NumericUpDown)
                        regItem = ControlDictionary(controlItem.Name)

                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, nudItem.Value)
                        commandList.Add(regItem)
                    Case nudLoopALoadlineInPFM.Name
                        Dim nudItem As NumericUpDown = CType(controlItem, NumericUpDown)
                        regItem = ControlDictionary(controlItem.Name)

                        ' The loadline code is scaled by the loop's KAVP setting, which is read
                        ' from its cached register and converted with that register's Delta and
                        ' Offset, then divided by 8.
                        Dim LP0_PD_KAVP As RegisterClass = Tahoe.LP0_KAVP
                        Dim tempValue As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, LP0_PD_KAVP)

                        ' When the cached KAVP code is zero, the loadline register is neither
                        ' updated nor added to the command list.
                        If tempValue <> 0 Then
                            Dim KAVP As Single = (tempValue * LP0_PD_KAVP.Delta + LP0_PD_KAVP.Offset) / 8
                            ' With Delta 1 and Offset 0, a KAVP code of 4 gives KAVP 0.5, so a
                            ' displayed value of 2 becomes 2 / 0.5 - 1 = 3.
                            Dim desiredStep As Integer = (CType(nudItem.Value, Single) / KAVP) - 1

                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, desiredStep)
                            commandList.Add(regItem)
                        End If
                    Case nudLoopBLoadlineInPFM.Name
                        Dim nudItem As NumericUpDown = CType(controlItem, NumericUpDown)
                        regItem = ControlDictionary(controlItem.Name)

                        Dim LP1_PD_KAVP As RegisterClass = Tahoe.LP1_KAVP
                        Dim tempValue As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, LP1_PD_KAVP)

                        If tempValue <> 0 Then
                            Dim KAVP As Single = (tempValue * LP1_PD_KAVP.Delta + LP1_PD_KAVP.Offset) / 8
                            Dim desiredStep As Integer = (CType(nudItem.Value, Single) / KAVP) - 1
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, desiredStep)
                            commandList.Add(regItem)
                        End If
                    Case nudLoopAPhaseDropTo1Phase.Name
                        ' Disabled phase-drop controls contribute nothing, so their registers are
                        ' neither changed nor written.
                        If nudLoopAPhaseDropTo1Phase.Enabled = True Then
                            Dim nudItem As NumericUpDown = CType(controlItem, NumericUpDown)
                            regItem = ControlDictionary(controlItem.Name)

                            ' The first threshold is stored as half its displayed value, so a
                            ' value of 10 becomes 5.
                            Dim tempValue As Integer = nudItem.Value / 2
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, tempValue)
                            commandList.Add(regItem)
                        End If
                    Case nudLoopAPhaseDropTo2Phase.Name
                        If nudLoopAPhaseDropTo2Phase.Enabled = True Then
                            Dim nudItem As NumericUpDown = CType(controlItem, NumericUpDown)
                            regItem = ControlDictionary(controlItem.Name)

                            Dim tempValue As Integer
                            ' Each later threshold stores half of the gap above the previous
                            ' threshold rather than its absolute value; for example, To1 = 10 and
                            ' To2 = 16 store (16 - 10) / 2 = 3.
                            tempValue = (nudLoopAPhaseDropTo2Phase.Value - nudLoopAPhaseDropTo1Phase.Value) / 2

                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, tempValue)
                            commandList.Add(regItem)

                        End If
                    Case nudLoopAPhaseDropTo3Phase.Name
                        If nudLoopAPhaseDropTo3Phase.Enabled = True Then
                            Dim nudItem As NumericUpDown = CType(controlItem, NumericUpDown)
                            regItem = ControlDictionary(controlItem.Name)

                            Dim tempValue As Integer
                            tempValue = (nudLoopAPhaseDropTo3Phase.Value - nudLoopAPhaseDropTo2Phase.Value) / 2

                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, tempValue)
                            commandList.Add(regItem)

                        End If
                    Case nudLoopAPhaseDropTo4Phase.Name
                        If nudLoopAPhaseDropTo4Phase.Enabled = True Then
                            Dim nudItem As NumericUpDown = CType(controlItem, NumericUpDown)
                            regItem = ControlDictionary(controlItem.Name)

                            Dim tempValue As Integer
                            tempValue = (nudLoopAPhaseDropTo4Phase.Value - nudLoopAPhaseDropTo3Phase.Value) / 2

                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, tempValue)
                            commandList.Add(regItem)

                        End If
                    Case nudLoopAPhaseDropTo5Phase.Name
                        If nudLoopAPhaseDropTo5Phase.Enabled = True Then
                            Dim nudItem As NumericUpDown = CType(controlItem, NumericUpDown)
                            regItem = ControlDictionary(controlItem.Name)

                            Dim tempValue As Integer
                            tempValue = (nudLoopAPhaseDropTo5Phase.Value - nudLoopAPhaseDropTo4Phase.Value) / 2

                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, tempValue)
                            commandList.Add(regItem)

                        End If
                    Case nudLoopAPhaseDropTo6Phase.Name
                        If nudLoopAPhaseDropTo6Phase.Enabled = True Then
                            Dim nudItem As NumericUpDown = CType(controlItem, NumericUpDown)
                            regItem = ControlDictionary(controlItem.Name)

                            Dim tempValue As Integer
                            tempValue = (nudLoopAPhaseDropTo6Phase.Value - nudLoopAPhaseDropTo5Phase.Value) / 2

                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, tempValue)
                            commandList.Add(regItem)

                        End If
                    Case nudLoopAPhaseDropTo7Phase.Name
                        If nudLoopAPhaseDropTo7Phase.Enabled = True Then
                            Dim nudItem As NumericUpDown = CType(controlItem, NumericUpDown)
                            regItem = ControlDictionary(controlItem.Name)

                            Dim tempValue As Integer
                            tempValue = (nudLoopAPhaseDropTo7Phase.Value - nudLoopAPhaseDropTo6Phase.Value) / 2

                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, tempValue)
                            commandList.Add(regItem)

                        End If
                    ' Loop B has only three chained drop thresholds, encoded the same way as Loop
                    ' A's.
                    Case nudLoopBPhaseDropTo1Phase.Name
                        If nudLoopBPhaseDropTo1Phase.Enabled = True Then
                            Dim nudItem As NumericUpDown = CType(controlItem, NumericUpDown)
                            regItem = ControlDictionary(controlItem.Name)

                            Dim tempValue As Integer = nudItem.Value / 2
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, tempValue)
                            commandList.Add(regItem)

                        End If
                    Case nudLoopBPhaseDropTo2Phase.Name
                        If nudLoopBPhaseDropTo2Phase.Enabled = True Then
                            Dim nudItem As NumericUpDown = CType(controlItem, NumericUpDown)
                            regItem = ControlDictionary(controlItem.Name)

                            Dim tempValue As Integer
                            tempValue = (nudLoopBPhaseDropTo2Phase.Value - nudLoopBPhaseDropTo1Phase.Value) / 2

                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, tempValue)
                            commandList.Add(regItem)

                        End If
                    Case nudLoopBPhaseDropTo3Phase.Name
                        If nudLoopBPhaseDropTo3Phase.Enabled = True Then
                            Dim nudItem As NumericUpDown = CType(controlItem, NumericUpDown)
                            regItem = ControlDictionary(controlItem.Name)

                            Dim tempValue As Integer
                            tempValue = (nudLoopBPhaseDropTo3Phase.Value - nudLoopBPhaseDropTo2Phase.Value) / 2

                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, tempValue)
                            commandList.Add(regItem)

                        End If
                    Case Else
                        regItem = ControlDictionary(controlItem.Name)
                        commandList.Add(regItem)

                        Dim nudItem As NumericUpDown = CType(controlItem, NumericUpDown)
                        ' Generic conversion: the code is (value - Offset) / Delta; with Offset 0
                        ' and Delta 0.5, a value of 1.5 gives 3.
                        Dim tempStep As Integer = (nudItem.Value - regItem.Offset) / regItem.Delta

                        ' A negative code is passed through Int2UInt with the register's Length
                        ' before storing, so it fits the register's bit width.
                        If tempStep < 0 Then
                            Dim value As Integer = UtilityModule.Int2UInt(tempStep, regItem.Length)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, value)
                        Else
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, tempStep)
                        End If
                End Select
            Case GetType(ComboBox)
                Select Case controlItem.Name
                    ' These four combo boxes share two registers, one bit each: the combo's
                    ' position in the list picks the bit, and its selection sets that bit in both
                    ' registers.
                    Case cboLoopAPS0AutoPhasing.Name, cboLoopAPS1AutoPhasing.Name, cboLoopAPS2AutoPhasing.Name, cboLoopAPS3PFM.Name
                        ' Both registers are added once for each of the four combos visited, so
                        ' they appear repeatedly in the command list.
                        commandList.Add(Tahoe.LP0_PD_EN_AUTOPHASE)
                        commandList.Add(Tahoe.LP0_PD_EN_PFM)

                        Dim tpItem As ComboBox = CType(controlItem, ComboBox)
                        ' The index in this list, 0 to 3, selects the bit, passed to ReplaceBit as
                        ' 3 - phase; for example the PS1 combo has index 1 and uses position 2.
                        Dim phase As Integer = New List(Of ComboBox)({cboLoopAPS0AutoPhasing, cboLoopAPS1AutoPhasing, cboLoopAPS2AutoPhasing, cboLoopAPS3PFM}).IndexOf(tpItem)
                        ' Read-modify-write: the current register values are turned into bit
                        ' strings so that only this combo's bit changes and bits set by the other
                        ' combos are kept.
                        Dim valueAP As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_PD_EN_AUTOPHASE)
                        Dim bitStringAP As String = UtilityModule.Int2Bin(valueAP, Tahoe.LP0_PD_EN_AUTOPHASE.Length)
                        Dim valuePFM As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_PD_EN_PFM)
                        Dim bitStringPFM As String = UtilityModule.Int2Bin(valuePFM, Tahoe.LP0_PD_EN_PFM.Length)

                        ' Selection 0 clears both bits, 1 sets only the auto-phase bit, and 2 sets
                        ' both; any other index leaves the values as they were read.
                        Select Case tpItem.SelectedIndex
                            Case 0
                                valueAP = UtilityModule.Bin2Int(UtilityModule.ReplaceBit(bitStringAP, 3 - phase, "0"), False)
                                valuePFM = UtilityModule.Bin2Int(UtilityModule.ReplaceBit(bitStringPFM, 3 - phase, "0"), False)
                            Case 1
                                valueAP = UtilityModule.Bin2Int(UtilityModule.ReplaceBit(bitStringAP, 3 - phase, "1"), False)
                                valuePFM = UtilityModule.Bin2Int(UtilityModule.ReplaceBit(bitStringPFM, 3 - phase, "0"), False)
                            Case 2
                                valueAP = UtilityModule.Bin2Int(UtilityModule.ReplaceBit(bitStringAP, 3 - phase, "1"), False)
                                valuePFM = UtilityModule.Bin2Int(UtilityModule.ReplaceBit(bitStringPFM, 3 - phase, "1"), False)
                        End Select

                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_PD_EN_AUTOPHASE, valueAP)
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_PD_EN_PFM, valuePFM)

                    ' Loop B uses the same bit layout and selection rules as Loop A, on its own
                    ' pair of registers.
                    Case cboLoopBPS0AutoPhasing.Name, cboLoopBPS1AutoPhasing.Name, cboLoopBPS2AutoPhasing.Name, cboLoopBPS3PFM.Name
                        commandList.Add(Tahoe.LP1_PD_EN_AUTOPHASE)
                        commandList.Add(Tahoe.LP1_PD_EN_PFM)

                        Dim tpItem As ComboBox = CType(controlItem, ComboBox)
                        Dim phase As Integer = New List(Of ComboBox)({cboLoopBPS0AutoPhasing, cboLoopBPS1AutoPhasing, cboLoopBPS2AutoPhasing, cboLoopBPS3PFM}).IndexOf(tpItem)
                        Dim valueAP As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_PD_EN_AUTOPHASE)
                        Dim bitStringAP As String = UtilityModule.Int2Bin(valueAP, Tahoe.LP1_PD_EN_AUTOPHASE.Length)
                        Dim valuePFM As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_PD_EN_PFM)
                        Dim bitStringPFM As String = UtilityModule.Int2Bin(valuePFM, Tahoe.LP1_PD_EN_PFM.Length)

                        Select Case tpItem.SelectedIndex
                            Case 0
                                valueAP = UtilityModule.Bin2Int(UtilityModule.ReplaceBit(bitStringAP, 3 - phase, "0"), False)
                                valuePFM = UtilityModule.Bin2Int(UtilityModule.ReplaceBit(bitStringPFM, 3 - phase, "0"), False)
                            Case 1
                                valueAP = UtilityModule.Bin2Int(UtilityModule.ReplaceBit(bitStringAP, 3 - phase, "1"), False)
                                valuePFM = UtilityModule.Bin2Int(UtilityModule.ReplaceBit(bitStringPFM, 3 - phase, "0"), False)
                            Case 2
                                valueAP = UtilityModule.Bin2Int(UtilityModule.ReplaceBit(bitStringAP, 3 - phase, "1"), False)
                                valuePFM = UtilityModule.Bin2Int(UtilityModule.ReplaceBit(bitStringPFM, 3 - phase, "1"), False)
                        End Select

                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_PD_EN_AUTOPHASE, valueAP)
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_PD_EN_PFM, valuePFM)

                    ' The three menu entries map to codes 0, 2 and 3, so the list index is not the
                    ' register code here.
                    Case cboLoopAAtrPs1.Name, cboLoopAAtrPs2.Name, cboLoopBAtrPs1.Name, cboLoopBAtrPs2.Name
                        regItem = ControlDictionary(controlItem.Name)

                        Dim tpItem As ComboBox = CType(controlItem, ComboBox)
                        If tpItem.SelectedIndex = 0 Then
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, 0)
                        ElseIf tpItem.SelectedIndex = 1 Then
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, 2)
                        ElseIf tpItem.SelectedIndex = 2 Then
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, 3)
                        Else
                            ' Any other index, including no selection, clears the selection and
                            ' flags the combo, but the register is still added to the command list
                            ' with whatever value it held.
                            tpItem.SelectedIndex = -1
                            SetError(tpItem, "Select a valid item")
                        End If
                        commandList.Add(regItem)

                    Case Else
                        regItem = ControlDictionary(controlItem.Name)
                        commandList.Add(regItem)

                        Dim tpItem As ComboBox = CType(controlItem, ComboBox)
                        ' For all remaining combo boxes the selected index itself is the register
                        ' code.
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, tpItem.SelectedIndex)
                End Select
        End Select

    End Sub
    ''' <summary>
    ''' Refills a combo box with 256 voltage entries whose list index equals the VID code, using a
    ''' step size chosen by vidTableValue. The previous selection is kept across the refill.
    ''' </summary>
    Private Sub PopulateVoutComboBox(ByRef cboControl As ComboBox, ByRef vidTableValue As Integer)

        Dim multiplier As Integer = 0
        ' Table 0 doubles the voltages and table 1 uses them as listed; any other value empties
        ' the box, clears its selection and flags it, without refilling.
        Select Case vidTableValue
            Case 0
                multiplier = 2
            Case 1
                multiplier = 1
            Case Else
                multiplier = 0
                cboControl.Items.Clear()
                cboControl.SelectedIndex = -1
                SetError(cboControl, "Select a valid item")
                Exit Sub
        End Select
        ' The current selection is parked in Tag before clearing; a box that was empty starts at
        ' index 0.
        If cboControl.Items.Count = 0 Then
            cboControl.Tag = 0
        Else
            cboControl.Tag = cboControl.SelectedIndex
            cboControl.Items.Clear()
        End If

        ' Index 0 always means 0 V; indices 1 to 255 start at 0.25 V and rise by 5 mV, scaled by
        ' the multiplier.
        cboControl.Items.Add("0.000 V")
        For i As Integer = 1 To 255
            ' With multiplier 1, index 1 reads 0.250 V and index 255 reads 0.25 + 0.005 * 254 =
            ' 1.520 V; with multiplier 2 they read 0.500 V and 3.040 V.
            cboControl.Items.Add(Format(((0.25 + 0.005 * (i - 1)) * multiplier), "0.000 V"))
        Next
        ' Restores the parked index; a box that had no selection (-1) comes back with none.
        cboControl.SelectedIndex = cboControl.Tag

    End Sub

#End Region

#End Region

#Region " Phase Drop/Add Adjustment "

#Region " Loop A "

    ''' <summary>
    ''' The FormLoaded and Visible guard keeps value changes made while the form is being filled
    ''' from marking it unsaved or re-chaining thresholds; the asterisk marks values not yet
    ''' written.
    ''' </summary>
    Private Sub nudLoopAPhaseDrop_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAPhaseDropTo1Phase.ValueChanged, nudLoopAPhaseDropTo2Phase.ValueChanged, nudLoopAPhaseDropTo3Phase.ValueChanged, nudLoopAPhaseDropTo4Phase.ValueChanged, nudLoopAPhaseDropTo5Phase.ValueChanged, nudLoopAPhaseDropTo6Phase.ValueChanged, nudLoopAPhaseDropTo7Phase.ValueChanged
        If FormLoaded And Me.Visible Then
            btnWrite.Text = "Write to device*"
            Dim nudItem As NumericUpDown = CType(sender, NumericUpDown)
            ' Re-chains the later thresholds first, then refreshes the phase-add read-outs from
            ' the updated values.
            AdjustLoopAPhaseDrop(nudItem)
            AdjustLoopAPhaseAdd()
        End If
    End Sub

    ''' <summary>
    ''' Hysteresis only shifts the phase-add read-outs, so the drop thresholds are left alone.
    ''' </summary>
    Private Sub nudLoopAPhaseAddHysteresis_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAPhaseAddHysteresis.ValueChanged
        If FormLoaded And Me.Visible Then
            btnWrite.Text = "Write to device*"
            AdjustLoopAPhaseAdd()
        End If
    End Sub

    ''' <summary>
    ''' Re-bases every threshold after the changed one so each stays at or above its predecessor.
    ''' Each later threshold is set to the previous threshold plus the gap decoded from its own
    ''' cached register, so the gaps, not the absolute values, are preserved.
    ''' </summary>
    Private Sub AdjustLoopAPhaseDrop(ByRef controlItem As NumericUpDown)
        Dim phaseDropList As New List(Of NumericUpDown) From {nudLoopAPhaseDropTo1Phase, nudLoopAPhaseDropTo2Phase, nudLoopAPhaseDropTo3Phase, nudLoopAPhaseDropTo4Phase, nudLoopAPhaseDropTo5Phase, nudLoopAPhaseDropTo6Phase, nudLoopAPhaseDropTo7Phase}
        ' The changed control's position plus one gives the first threshold to adjust; for example
        ' changing To3 (index 2) re-bases To4 to To7, and changing To7 adjusts nothing.
        Dim startIndex As Integer = phaseDropList.IndexOf(controlItem) + 1

        For i As Integer = startIndex To phaseDropList.Count - 1
            Dim nudItem As NumericUpDown = phaseDropList(i)
            Dim regItem As RegisterClass = ControlDictionary(nudItem.Name)

            ' The gap is the cached register code converted with Delta and Offset, truncated to an
            ' Integer.
            Dim stepValue As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem) * regItem.Delta + regItem.Offset
            Dim previousValue As Integer = phaseDropList(i - 1).Value

            ' Minimum is set before Value so the new value is accepted; the gap must lie between 0
            ' and 62, because NumericUpDown rejects a Value outside Minimum to Maximum.
            nudItem.Minimum = previousValue
            nudItem.Maximum = previousValue + 62
            ' Setting Value raises ValueChanged on this control, which runs the same handler and
            ' re-chains the thresholds after it again.
            nudItem.Value = previousValue + stepValue
        Next
    End Sub

    ''' <summary>
    ''' Each phase-add point is the matching drop threshold plus the hysteresis; for example, a drop
    ''' of 20 with hysteresis 4 shows 24.
    ''' </summary>
    Private Sub AdjustLoopAPhaseAdd()
        ' A first drop threshold of 0 is shown as "N/A" for the add-to-2-phase point instead of a
        ' number equal to the hysteresis alone.
        If nudLoopAPhaseDropTo1Phase.Value = 0 Then
            txtLoopAPhaseAddTo2Phase.Text = "N/A"
        Else
            txtLoopAPhaseAddTo2Phase.Text = nudLoopAPhaseDropTo1Phase.Value + nudLoopAPhaseAddHysteresis.Value
        End If
        txtLoopAPhaseAddTo3Phase.Text = nudLoopAPhaseDropTo2Phase.Value + nudLoopAPhaseAddHysteresis.Value
        txtLoopAPhaseAddTo4Phase.Text = nudLoopAPhaseDropTo3Phase.Value + nudLoopAPhaseAddHysteresis.Value
        txtLoopAPhaseAddTo5Phase.Text = nudLoopAPhaseDropTo4Phase.Value + nudLoopAPhaseAddHysteresis.Value
        txtLoopAPhaseAddTo6Phase.Text = nudLoopAPhaseDropTo5Phase.Value + nudLoopAPhaseAddHysteresis.Value
        txtLoopAPhaseAddTo7Phase.Text = nudLoopAPhaseDropTo6Phase.Value + nudLoopAPhaseAddHysteresis.Value
        txtLoopAPhaseAddTo8Phase.Text = nudLoopAPhaseDropTo7Phase.Value + nudLoopAPhaseAddHysteresis.Value
    End Sub

#End Region

#Region " Loop B "

    ''' <summary>
    ''' Loop B has only three chained drop thresholds; the same guard and dirty marker apply as for
    ''' Loop A.
    ''' </summary>
    Private Sub nudLoopBPhaseDrop_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBPhaseDropTo1Phase.ValueChanged, nudLoopBPhaseDropTo2Phase.ValueChanged, nudLoopBPhaseDropTo3Phase.ValueChanged
        If FormLoaded And Me.Visible Then
            btnWrite.Text = "Write to device*"
            Dim nudItem As NumericUpDown = CType(sender, NumericUpDown)
            AdjustLoopBPhaseDrop(nudItem)
            AdjustLoopBPhaseAdd()
        End If
    End Sub

    ''' <summary>
    ''' Same as Loop A: hysteresis changes only refresh the phase-add read-outs.
    ''' </summary>
    Private Sub nudLoopBPhaseAddHysteresis_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBPhaseAddHysteresis.ValueChanged
        If FormLoaded And Me.Visible Then
            btnWrite.Text = "Write to device*"
            AdjustLoopBPhaseAdd()
        End If
    End Sub

#End Region

#End Region

#Region " Data Verification "

    ''' <summary>
    ''' When the user clears a numeric box's text and leaves it, this puts the current Value back as
    ''' text so the box is not left blank.
    ''' </summary>
    Private Sub nud_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles nudLoopAVinScaleFactor.Leave, nudLoopAPhaseAddVerrorThreshold.Leave, _
            nudLoopADropDelay.Leave, nudLoopAPhaseDropTo7Phase.Leave, _
            nudLoopAPhaseDropTo6Phase.Leave, nudLoopAPhaseDropTo5Phase.Leave, _
            nudLoopAPhaseDropTo4Phase.Leave, nudLoopAPhaseDropTo3Phase.Leave, _
            nudLoopAPhaseDropTo2Phase.Leave, nudLoopAPhaseDropTo1Phase.Leave, _
            nudLoopAPhaseAddHysteresis.Leave, nudLoopAKpAVP.Leave, nudLoopAOffsetVout.Leave, nudLoopALoadlineInPFM.Leave, _
            nudLoopAHiZDelayCompensation.Leave, nudLoopACurrentReadingGainAdjust.Leave, nudLoopACurrentThresholdEnterPFM.Leave, _
            nudLoopAMinHizDurationExitPFM.Leave, nudLoopAVdropThresholdExitPFM.Leave, nudLoopACurrentThresholdExitPFM.Leave, _
            nudLoopBPhaseAddHysteresis.Leave, nudLoopBVinScaleFactor.Leave, nudLoopBPhaseAddVerrorThreshold.Leave, _
            nudLoopBDropDelay.Leave, nudLoopBPhaseDropTo3Phase.Leave, nudLoopBPhaseDropTo2Phase.Leave, _
            nudLoopBPhaseDropTo1Phase.Leave, nudLoopBMinHizDurationExitPFM.Leave, nudLoopBVdropThresholdExitPFM.Leave, _
            nudLoopBCurrentThresholdExitPFM.Leave, nudLoopBCurrentThresholdEnterPFM.Leave, nudLoopBKpAVP.Leave, _
            nudLoopBOffsetVout.Leave, nudLoopBLoadlineInPFM.Leave, nudLoopBHiZDelayCompensation.Leave, nudLoopBCurrentReadingGainAdjust.Leave

        Dim sndr As NumericUpDown = CType(sender, NumericUpDown)
        ' Controls(1) is the NumericUpDown's text entry area; only an empty entry is rewritten,
        ' and any other text is left as typed.
        If sndr.Controls(1).Text = "" Then
            ' The format has one zero per decimal place; with DecimalPlaces 2 the pattern is
            ' "0.00", so a value of 1.5 shows as 1.50.
            sndr.Controls(1).Text = Format(sndr.Value, "0.".PadRight(sndr.DecimalPlaces + 2, "0"c))
        End If
    End Sub

#End Region

End Class
