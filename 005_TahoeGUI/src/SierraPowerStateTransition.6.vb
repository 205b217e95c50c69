' Collects the values shown in the form's input controls into raw register values, writes them to
' the selected device over USB, and keeps the power-state pages consistent while the user edits.
' UpdateRegisters walks every tab recursively. It finds each control's register through
' ControlDictionary by the control's Name and converts the displayed number or selection with
' UpdateRegisterValue. The affected registers are gathered into one list, which is written and
' then read back in a single pass. All device access uses the shared SelectedGroupIndex and
' SelectedDeviceIndex. The Loop A handlers re-chain each later phase-drop threshold from the one
' before it and recompute the phase-add thresholds. They run only after the form is loaded and
' visible. PopulateVoutComboBox fills a voltage list from a VID table setting.
Partial Public Class SierraPowerStateTransition
    Inherits Form

#Region "Shared Procedures - General"
    ''' <summary>
    ''' Entry point for a write. It builds the complete command list first and talks to the device
    ''' only after the whole control tree has been visited, so one USB exchange carries every
    ''' register.
    ''' </summary>
    Private Sub UpdateRegisters()

        ' Registers are appended in the order the walk meets their controls, and that order is the
        ' order handed to WriteRegisterList. A register can appear more than once, as with the
        ' shared phase-enable registers below.
        Dim commandList = New List(Of RegisterClass)

        ' --- get a list of commands. Execute these commands after the list is complete
        ' Enumerate through the devices' TabPage(s) to find a matching register name to dictionary key
        For Each tabitem As TabPage In tbcTopLevel.TabPages
            For Each controlItem As Control In tabitem.Controls
                ' Each top-level child goes through the recursive overload, which descends into
                ' nested tab controls, group boxes and panels.
                UpdateRegisters(controlItem, commandList)
            Next
        Next

        ' --- then perform the commands...
        Dim intError As Integer = UsbCommandModule.WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        ' The read-back runs only if the write returned 0, so a failed write never triggers a
        ' second bus exchange.
        If intError = 0 Then
            intError = UsbCommandModule.ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        End If
        ' The error provider on btnWrite reflects the last result. An empty message clears any
        ' earlier error, -1 is reported as a cabling problem, and any other nonzero code is
        ' reported as a bus interruption.
        If intError = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf intError = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

    End Sub

    ''' <summary>
    ''' Recursive worker. Containers recurse into their children, and leaf input controls turn their
    ''' current value into a raw register value and add that register to commandList.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))

        Dim controlType As System.Type = controlItem.GetType()

        ' The match is on the exact runtime type. A control whose class derives from one of these
        ' types (for example a class inheriting Panel) is not matched and falls through to Case
        ' Else, so its children are not visited.
        Select Case controlType
            Case GetType(TabControl)
                Dim tabControl As TabControl = DirectCast(controlItem, TabControl)
                ' A nested TabControl is walked page by page, so controls on pages that are not
                ' currently shown are still written.
                For Each tabitem As TabPage In tabControl.TabPages
                    For Each optionItem As Control In tabitem.Controls
                        UpdateRegisters(optionItem, commandList)
                    Next
                Next
            Case GetType(GroupBox)
                Dim groupBox As GroupBox = DirectCast(controlItem, GroupBox)
                For Each optionItem As Control In groupBox.Controls
                    UpdateRegisters(optionItem, commandList)
                Next
            Case GetType(Panel)
                Dim panel As Panel = DirectCast(controlItem, Panel)
                For Each optionItem As Control In panel.Controls
                    UpdateRegisters(optionItem, commandList)
                Next
            Case GetType(CheckBox)
                Dim itemName = controlItem.Name
                ' Every CheckBox reached by the walk must have an entry in ControlDictionary under
                ' its Name. Its checked state is stored as the converted value from Bln2Int.
                Dim register As RegisterClass = ControlDictionary(controlItem.Name)
                commandList.Add(register)

                Dim CheckBox As CheckBox = DirectCast(controlItem, CheckBox)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, Bln2Int(CheckBox.Checked))

            Case GetType(NumericUpDown)
                ' NumericUpDown controls are dispatched by Name because several of them need a
                ' conversion other than the generic offset and delta formula in Case Else.
                Select Case controlItem.Name
                    Case nudLoopAVdropThresholdExitPFM.Name
                        Dim nud As NumericUpDown = nudLoopAVdropThresholdExitPFM
                        Dim register As RegisterClass = ControlDictionary(controlItem.Name)
                        ' The raw value is the number of increments in the displayed value. For
                        ' example, Value 0.75 with Increment 0.25 stores 3.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, nud.Value / nud.Increment)
                        commandList.Add(register)
                    Case nudLoopAPhaseAddVerrorThreshold.Name
                        Dim nud As NumericUpDown = nudLoopAPhaseAddVerrorThreshold
                        Dim register As RegisterClass = ControlDictionary(controlItem.Name)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, nud.Value / nud.Increment)
                        commandList.Add(register)
                    Case nudLoopBVdropThresholdExitPFM.Name
                        Dim nud As NumericUpDown = nudLoopBVdropThresholdExitPFM
                        Dim register As RegisterClass = ControlDictionary(controlItem.Name)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, nud.Value / nud.Increment)
                        commandList.Add(register)
                    Case nudLoopBPhaseAddVerrorThreshold.Name
                        Dim nud As NumericUpDown = nudLoopBPhaseAddVerrorThreshold
                        Dim register As RegisterClass = ControlDictionary(controlItem.Name)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, nud.Value / nud.Increment)
                        commandList.Add(register)
                    ' These four controls already show the raw register value, so it is stored
                    ' without scaling.
                    Case nudLoopARebalancingTime.Name, nudLoopADropDelay.Name,
                         nudLoopBRebalancingTime.Name, nudLoopBDropDelay.Name
                        Dim nud As NumericUpDown = DirectCast(controlItem, NumericUpDown)
                        Dim register As RegisterClass = ControlDictionary(controlItem.Name)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, nud.Value)
                        commandList.Add(register)
                    Case nudLoopALoadlineInPFM.Name
                        Dim nud As NumericUpDown = DirectCast(controlItem, NumericUpDown)
                        Dim register As RegisterClass = ControlDictionary(controlItem.Name)
                        Dim register_LoopADefault As RegisterClass = Sierra.LP0_KAVP
                        ' The Loop A PFM loadline is expressed relative to the physical value of
                        ' LP0_KAVP, which is read back and converted through its own Delta and
                        ' Offset and then divided by 8.
                        Dim val_LoopADefault As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register_LoopADefault)
                        ' When LP0_KAVP holds 0 the conversion is skipped entirely, and the
                        ' loadline register is neither updated nor added to the list.
                        If val_LoopADefault <> 0 Then
                            Dim phy_LoopADefault As Single = ((val_LoopADefault * register_LoopADefault.Delta) + register_LoopADefault.Offset) / 8
                            ' Worked example: raw KAVP 16 with Delta 0.5 and Offset 0 gives (16 ×
                            ' 0.5 + 0) / 8 = 1.0, so a displayed 3 stores 3 / 1.0 − 1 = 2.
                            Dim value As Integer = (nud.Value / phy_LoopADefault) - 1
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, value)
                            commandList.Add(register)
                        End If
                    Case nudLoopBLoadlineInPFM.Name
                        Dim nud As NumericUpDown = DirectCast(controlItem, NumericUpDown)
                        Dim register As RegisterClass = ControlDictionary(controlItem.Name)
                        ' Same conversion as Loop A, based on LP1_KAVP instead.
                        Dim register_LoopBDefault As RegisterClass = Sierra.LP1_KAVP
                        Dim val_LoopBDefault As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register_LoopBDefault)
                        If val_LoopBDefault <> 0 Then
                            Dim phy_LoopBDefault As Single = ((val_LoopBDefault * register_LoopBDefault.Delta) + register_LoopBDefault.Offset) / 8
                            Dim value As Integer = (nud.Value / phy_LoopBDefault) - 1
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, value)
                            commandList.Add(register)
                        End If

                    ' Disabled phase-drop controls are skipped, so their registers keep their
                    ' previous values and are not written.
                    Case nudLoopAPhaseDropTo1Phase.Name
                        If nudLoopAPhaseDropTo1Phase.Enabled Then
                            Dim nud As NumericUpDown = DirectCast(controlItem, NumericUpDown)
                            Dim register As RegisterClass = ControlDictionary(controlItem.Name)
                            ' The first threshold is stored as half of its value. Assigning the
                            ' decimal result to Integer rounds half to even, so 9 stores 4 (from
                            ' 4.5) and 11 stores 6 (from 5.5).
                            Dim value As Integer = nud.Value / 2
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, value)
                            commandList.Add(register)
                        End If
                    Case nudLoopAPhaseDropTo2Phase.Name
                        If nudLoopAPhaseDropTo2Phase.Enabled Then
                            Dim nud As NumericUpDown = DirectCast(controlItem, NumericUpDown)
                            Dim register As RegisterClass = ControlDictionary(controlItem.Name)
                            ' Each later threshold is stored as half the gap from the previous
                            ' threshold, not as an absolute value. AdjustLoopAPhaseDrop rebuilds
                            ' the absolute values from these gaps. For example, thresholds 10 and
                            ' 16 store (16 − 10) / 2 = 3.
                            Dim value As Integer = (nudLoopAPhaseDropTo2Phase.Value - nudLoopAPhaseDropTo1Phase.Value) / 2
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, value)
                            commandList.Add(register)
                        End If
                    Case nudLoopAPhaseDropTo3Phase.Name
                        If nudLoopAPhaseDropTo3Phase.Enabled Then
                            Dim nud As NumericUpDown = DirectCast(controlItem, NumericUpDown)
                            Dim register As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim value As Integer = (nudLoopAPhaseDropTo3Phase.Value - nudLoopAPhaseDropTo2Phase.Value) / 2
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, value)
                            commandList.Add(register)
                        End If
                    Case nudLoopAPhaseDropTo4Phase.Name
                        If nudLoopAPhaseDropTo4Phase.Enabled Then
                            Dim nud As NumericUpDown = DirectCast(controlItem, NumericUpDown)
                            Dim register As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim value As Integer = (nudLoopAPhaseDropTo4Phase.Value - nudLoopAPhaseDropTo3Phase.Value) / 2
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, value)
                            commandList.Add(register)
                        End If
                    Case nudLoopAPhaseDropTo5Phase.Name
                        If nudLoopAPhaseDropTo5Phase.Enabled Then
                            Dim nud As NumericUpDown = DirectCast(controlItem, NumericUpDown)
                            Dim register As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim value As Integer = (nudLoopAPhaseDropTo5Phase.Value - nudLoopAPhaseDropTo4Phase.Value) / 2
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, value)
                            commandList.Add(register)
                        End If
                    Case nudLoopAPhaseDropTo6Phase.Name
                        If nudLoopAPhaseDropTo6Phase.Enabled Then
                            Dim nud As NumericUpDown = DirectCast(controlItem, NumericUpDown)
                            Dim register As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim value As Integer = (nudLoopAPhaseDropTo6Phase.Value - nudLoopAPhaseDropTo5Phase.Value) / 2
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, value)
                            commandList.Add(register)
                        End If
                    Case nudLoopAPhaseDropTo7Phase.Name
                        If nudLoopAPhaseDropTo7Phase.Enabled Then
                            Dim nud As NumericUpDown = DirectCast(controlItem, NumericUpDown)
                            Dim register As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim value As Integer = (nudLoopAPhaseDropTo7Phase.Value - nudLoopAPhaseDropTo6Phase.Value) / 2
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, value)
                            commandList.Add(register)
                        End If
                    ' Loop B has only three phase-drop levels, encoded the same way as Loop A.
                    Case nudLoopBPhaseDropTo1Phase.Name
                        If nudLoopBPhaseDropTo1Phase.Enabled Then
                            Dim nud As NumericUpDown = DirectCast(controlItem, NumericUpDown)
                            Dim register As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim value As Integer = nud.Value / 2
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, value)
                            commandList.Add(register)
                        End If
                    Case nudLoopBPhaseDropTo2Phase.Name
                        If nudLoopBPhaseDropTo2Phase.Enabled Then
                            Dim nud As NumericUpDown = DirectCast(controlItem, NumericUpDown)
                            Dim register As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim value As Integer = (nudLoopBPhaseDropTo2Phase.Value - nudLoopBPhaseDropTo1Phase.Value) / 2
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, value)
                            commandList.Add(register)
                        End If
                    Case nudLoopBPhaseDropTo3Phase.Name
                        If nudLoopBPhaseDropTo3Phase.Enabled Then
                            Dim nud As NumericUpDown = DirectCast(controlItem, NumericUpDown)
                            Dim register As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim value As Integer = (nudLoopBPhaseDropTo3Phase.Value - nudLoopBPhaseDropTo2Phase.Value) / 2
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, value)
                            commandList.Add(register)
                        End If
                    Case Else
                        Dim register As RegisterClass = ControlDictionary(controlItem.Name)
                        commandList.Add(register)
                        Dim nud = DirectCast(controlItem, NumericUpDown)
                        ' Generic conversion: raw = (physical − Offset) / Delta, rounded by CInt.
                        ' For example, Offset −1, Delta 0.5 and a displayed −2 give (−2 + 1) / 0.5
                        ' = −2.
                        Dim value = CInt((Convert.ToSingle(nud.Value) - register.Offset) / register.Delta)
                        ' A negative raw value goes through Int2UInt with the register's Length
                        ' before it is stored, while zero or positive values are stored unchanged.
                        If value < 0 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, Int2UInt(value, register.Length))
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, value)
                        End If
                End Select
            Case GetType(ComboBox)
                Select Case controlItem.Name
                    ' These four boxes share one bit each in the LP0 auto-phase and PFM enable
                    ' registers. Both registers are added every time one of the four boxes is
                    ' visited, so each can appear up to four times in the list.
                    Case cboLoopAPS0AutoPhasing.Name, cboLoopAPS1AutoPhasing.Name, cboLoopAPS2AutoPhasing.Name, cboLoopAPS3PFM.Name
                        commandList.Add(Sierra.LP0_PD_EN_AUTOPHASE)
                        commandList.Add(Sierra.LP0_PD_EN_PFM)
                        Dim comboBox As ComboBox = DirectCast(controlItem, ComboBox)
                        ' The box's position in this list (PS0 = 0 … PS3 = 3) selects the bit,
                        ' which is passed as 3 − index, so PS0 uses position 3 and PS3 uses
                        ' position 0.
                        Dim comboBoxIndex As Integer = New List(Of ComboBox) From {cboLoopAPS0AutoPhasing, cboLoopAPS1AutoPhasing, cboLoopAPS2AutoPhasing, cboLoopAPS3PFM}.IndexOf(comboBox)
                        ' Each box reads the current register value, changes only its own bit and
                        ' stores the result again. Bits belonging to the other three boxes are
                        ' carried over from that read.
                        Dim valueAutoPhasing = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_PD_EN_AUTOPHASE)
                        Dim strAutoPhasing = Int2Bin(valueAutoPhasing, Sierra.LP0_PD_EN_AUTOPHASE.Length)
                        Dim valuePFM = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_PD_EN_PFM)
                        Dim strPFM = Int2Bin(valuePFM, Sierra.LP0_PD_EN_PFM.Length)
                        ' Index 0 clears both bits, index 1 sets only auto-phasing, and index 2
                        ' sets both. Any other index (for example -1 with no selection) stores the
                        ' read values back unchanged.
                        Select Case comboBox.SelectedIndex
                            Case 0
                                valueAutoPhasing = Bin2Int(ReplaceBit(strAutoPhasing, 3 - comboBoxIndex, "0"))
                                valuePFM = Bin2Int(ReplaceBit(strPFM, 3 - comboBoxIndex, "0"))
                            Case 1
                                valueAutoPhasing = Bin2Int(ReplaceBit(strAutoPhasing, 3 - comboBoxIndex, "1"))
                                valuePFM = Bin2Int(ReplaceBit(strPFM, 3 - comboBoxIndex, "0"))
                            Case 2
                                valueAutoPhasing = Bin2Int(ReplaceBit(strAutoPhasing, 3 - comboBoxIndex, "1"))
                                valuePFM = Bin2Int(ReplaceBit(strPFM, 3 - comboBoxIndex, "1"))
                        End Select
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_PD_EN_AUTOPHASE, valueAutoPhasing)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_PD_EN_PFM, valuePFM)

                    ' Loop B counterpart using the LP1 enable registers, with the same bit layout
                    ' and selection mapping.
                    Case cboLoopBPS0AutoPhasing.Name, cboLoopBPS1AutoPhasing.Name, cboLoopBPS2AutoPhasing.Name, cboLoopBPS3PFM.Name
                        commandList.Add(Sierra.LP1_PD_EN_AUTOPHASE)
                        commandList.Add(Sierra.LP1_PD_EN_PFM)
                        Dim comboBox As ComboBox = DirectCast(controlItem, ComboBox)
                        Dim comboBoxIndex As Integer = New List(Of ComboBox) From {cboLoopBPS0AutoPhasing, cboLoopBPS1AutoPhasing, cboLoopBPS2AutoPhasing, cboLoopBPS3PFM}.IndexOf(comboBox)
                        Dim valueAutoPhasing = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_PD_EN_AUTOPHASE)
                        Dim strAutoPhasing = Int2Bin(valueAutoPhasing, Sierra.LP1_PD_EN_AUTOPHASE.Length)
                        Dim valuePFM = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_PD_EN_PFM)
                        Dim strPFM = Int2Bin(valuePFM, Sierra.LP1_PD_EN_PFM.Length)
                        Select Case comboBox.SelectedIndex
                            Case 0
                                valueAutoPhasing = Bin2Int(ReplaceBit(strAutoPhasing, 3 - comboBoxIndex, "0"))
                                valuePFM = Bin2Int(ReplaceBit(strPFM, 3 - comboBoxIndex, "0"))
                            Case 1
                                valueAutoPhasing = Bin2Int(ReplaceBit(strAutoPhasing, 3 - comboBoxIndex, "1"))
                                valuePFM = Bin2Int(ReplaceBit(strPFM, 3 - comboBoxIndex, "0"))
                            Case 2
                                valueAutoPhasing = Bin2Int(ReplaceBit(strAutoPhasing, 3 - comboBoxIndex, "1"))
                                valuePFM = Bin2Int(ReplaceBit(strPFM, 3 - comboBoxIndex, "1"))
                        End Select
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_PD_EN_AUTOPHASE, valueAutoPhasing)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_PD_EN_PFM, valuePFM)

                    Case cboLoopAAtrPs1.Name, cboLoopAAtrPs2.Name, cboLoopBAtrPs1.Name, cboLoopBAtrPs2.Name
                        Dim register As RegisterClass = ControlDictionary(controlItem.Name)
                        Dim comboBox = DirectCast(controlItem, ComboBox)
                        ' Only two choices are encoded here. Index 0 stores 0 and index 1 stores
                        ' 2, and any other index leaves the register value as it was but still
                        ' adds it to the list.
                        If comboBox.SelectedIndex = 0 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, 0)
                        ElseIf comboBox.SelectedIndex = 1 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, 2)
                        End If
                        commandList.Add(register)

                    Case Else
                        Dim register As RegisterClass = ControlDictionary(controlItem.Name)
                        commandList.Add(register)
                        Dim comboBox = DirectCast(controlItem, ComboBox)
                        ' All other combo boxes store SelectedIndex directly as the raw value, so
                        ' the item order must match the register encoding.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, comboBox.SelectedIndex)
                End Select
            ' Labels, buttons and every other unmatched control type add nothing to the command
            ' list.
            Case Else

        End Select

    End Sub


#End Region

#Region "Shared Procedures - Power State Control"
    ' ---------------------------------------------------------------------------------------------
    ' FORM PAGE: Set the V0 VID table value - populate the list of 255 Vouts based 
    ' on the PS0 VID table OfSet value
    ' --------------------------------------------------------------------------------------------- 
    Private Sub PopulateVoutComboBox(ByRef cboControl As ComboBox, ByRef vidTableValue As Integer)
        ' vidTableValue as integer - OfSet value from VID table in 0.025 or 0.005, or 0.000 volts
        '
        ' Calculate the Vstep to be multiplied against vidTableValue:
        '     VTS = 0 for Vstep = 0 V
        '     VTS = 1 for Vstep = 0.025 V
        '     VTS = 2 for Vstep = 0.005 V
        Dim VTS As Integer

        ' Only table settings 0 and 1 produce a voltage list. Any other value empties the box and
        ' flags an error on it.
        Select Case vidTableValue
            Case 0, 1
                ' generate the values for Vout ... Vout = (0.25 + .005 * (vidcode - 1)) * (2 - vidTableValue)
                If vidTableValue = 0 Then
                    ' Setting 0 uses a multiplier of 2 and setting 1 uses a multiplier of 1 in the
                    ' voltage formula below.
                    VTS = 2
                ElseIf vidTableValue = 1 Then
                    VTS = 1
                Else
                    VTS = 0
                End If
                ' (2 - vidTableValue) = 2 = Vstep = 0.005
                ' (2 - vidTableValue) = 1 = Vstep = 0.025
                ' (2 - vidTableValue) = 0 = Vstep = 0
                ' 
                If cboControl.Items.Count <> 0 Then
                    ' When the box already has items, the current selection is saved in Tag before
                    ' the list is rebuilt, so the same index is reselected afterwards.
                    cboControl.Tag = cboControl.SelectedIndex
                    cboControl.Items.Clear()
                Else
                    ' On first population the box starts at index 0, which is the 0.000 V entry.
                    cboControl.Tag = 0
                End If
                cboControl.Items.Add("0.000 V")
                ' Index 0 is always 0.000 V, and codes 1 through 255 follow the formula, for 256
                ' items in all. With setting 0, code 1 is (0.25) × 2 = 0.500 V and code 255 is
                ' (0.25 + 0.005 × 254) × 2 = 3.040 V. With setting 1 the range is 0.250 V to 1.520
                ' V.
                For vidcode = 1 To &HFF
                    cboControl.Items.Add(Format((0.25 + 0.005 * (vidcode - 1)) * VTS, "0.000 V"))
                Next
                ' Restores the saved index. If nothing was selected before the rebuild, Tag holds
                ' -1 and the box stays unselected.
                cboControl.SelectedIndex = cboControl.Tag

            Case Else
                VTS = 0
                cboControl.Items.Clear()
                ' Clearing the selection leaves no stale voltage shown while the error is
                ' displayed.
                cboControl.SelectedIndex = -1
                SetError(cboControl, "Select a valid item")
        End Select

    End Sub

#End Region


#Region "Page 2- Loop A Settings"

    ''' <summary>
    ''' Shared handler for all seven Loop A phase-drop thresholds. A change to one threshold
    ''' re-derives every later threshold and then all phase-add thresholds.
    ''' </summary>
    Private Sub nudLoopAPhaseDrop_ValueChanged(sender As Object, e As EventArgs) Handles _
        nudLoopAPhaseDropTo1Phase.ValueChanged,
        nudLoopAPhaseDropTo2Phase.ValueChanged,
        nudLoopAPhaseDropTo3Phase.ValueChanged,
        nudLoopAPhaseDropTo4Phase.ValueChanged,
        nudLoopAPhaseDropTo5Phase.ValueChanged,
        nudLoopAPhaseDropTo6Phase.ValueChanged,
        nudLoopAPhaseDropTo7Phase.ValueChanged

        ' Changes made during loading, or while the form is hidden, neither mark the form as
        ' modified nor start the cascade.
        If Me.FormLoaded And Me.Visible Then
            ' The asterisk marks that the shown values differ from what was last written.
            btnWrite.Text = "Write to device*"

            Dim controlItem = DirectCast(sender, NumericUpDown)
            ' Setting values on later controls raises this handler again for each of them, so the
            ' re-chaining moves down the list one control at a time.
            AdjustLoopAPhaseDrop(controlItem)
            AdjustLoopAPhaseAdd()
        End If

    End Sub

    ''' <summary>
    ''' A hysteresis change does not move the drop thresholds, so only the phase-add values are
    ''' recomputed.
    ''' </summary>
    Private Sub nudLoopAPhaseAddHysteresis_ValueChanged(sender As Object, e As EventArgs)

        If Me.FormLoaded And Me.Visible Then
            btnWrite.Text = "Write to device*"

            AdjustLoopAPhaseAdd()
        End If

    End Sub

    ''' <summary>
    ''' Restores a numeric box's text when the user leaves it blank. The control's Value is
    ''' unchanged by the blank text, so that value is written back in.
    ''' </summary>
    Private Sub nud_Leave(sender As Object, e As EventArgs) Handles _
        nudLoopAPhaseDropTo1Phase.Leave,
        nudLoopAPhaseDropTo2Phase.Leave,
        nudLoopAPhaseDropTo3Phase.Leave,
        nudLoopAPhaseDropTo4Phase.Leave,
        nudLoopAPhaseDropTo5Phase.Leave,
        nudLoopAPhaseDropTo6Phase.Leave,
        nudLoopAPhaseDropTo7Phase.Leave,
        nudLoopAPhaseAddVerrorThreshold.Leave,
        nudLoopAVinScaleFactor.Leave,
        nudLoopAHiZDelayCompensation.Leave,
        nudLoopADropDelay.Leave,
        nudLoopAOffsetVout.Leave,
        nudLoopAKpAVP.Leave,
        nudLoopALoadlineInPFM.Leave,
        nudLoopACurrentReadingGainAdjust.Leave,
        nudLoopAMinHizDurationExitPFM.Leave,
        nudLoopAVdropThresholdExitPFM.Leave,
        nudLoopACurrentThresholdEnterPFM.Leave,
        nudLoopACurrentThresholdExitPFM.Leave,
        nudLoopBHiZDelayCompensation.Leave,
        nudLoopBPhaseDropTo1Phase.Leave,
        nudLoopBPhaseDropTo2Phase.Leave,
        nudLoopBPhaseDropTo3Phase.Leave,
        nudLoopBPhaseAddVerrorThreshold.Leave,
        nudLoopBVinScaleFactor.Leave,
        nudLoopBOffsetVout.Leave,
        nudLoopBKpAVP.Leave,
        nudLoopBLoadlineInPFM.Leave,
        nudLoopBCurrentReadingGainAdjust.Leave,
        nudLoopBDropDelay.Leave,
        nudLoopBCurrentThresholdEnterPFM.Leave,
        nudLoopBCurrentThresholdExitPFM.Leave,
        nudLoopBVdropThresholdExitPFM.Leave,
        nudLoopBMinHizDurationExitPFM.Leave

        Dim nud As NumericUpDown = DirectCast(sender, NumericUpDown)
        ' Child control 1 holds the typed text, and only a completely empty text is replaced.
        If nud.Controls(1).Text = "" Then
            ' The format pattern has as many zeros as DecimalPlaces. For example, DecimalPlaces 3
            ' gives "0.000", so a value of 1.5 is shown as 1.500.
            nud.Controls(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"c))
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the absolute thresholds after the changed one from the half-step gaps held for
    ''' their registers. Each control's allowed range is kept relative to its predecessor.
    ''' </summary>
    Private Sub AdjustLoopAPhaseDrop(ByRef controlItem As NumericUpDown)

        ' --- get the list of 7 NUDs
        Dim lstNUD As New List(Of NumericUpDown)
        lstNUD.Add(nudLoopAPhaseDropTo1Phase)
        lstNUD.Add(nudLoopAPhaseDropTo2Phase)
        lstNUD.Add(nudLoopAPhaseDropTo3Phase)
        lstNUD.Add(nudLoopAPhaseDropTo4Phase)
        lstNUD.Add(nudLoopAPhaseDropTo5Phase)
        lstNUD.Add(nudLoopAPhaseDropTo6Phase)
        lstNUD.Add(nudLoopAPhaseDropTo7Phase)

        '--- get index of nud
        Dim nudIndex As Integer = lstNUD.IndexOf(controlItem) + 1

        For i = nudIndex To lstNUD.Count - 1
            Dim nud As NumericUpDown = lstNUD(i)
            Dim reg = ControlDictionary(nud.Name)

            ' The gap held for this register is converted to a physical step with the register's
            ' Delta and Offset. This pairs with the halved differences stored by UpdateRegisters.
            Dim level = CInt(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta + reg.Offset)

            Dim previousValue As Integer = CInt(lstNUD((i) - 1).Value)
            ' Each threshold can never be below the previous one and can be at most 62 above it.
            ' For example, with a previous value of 10 the range is 10 to 72.
            nud.Minimum = previousValue
            nud.Maximum = previousValue + 62
            ' With a previous value of 10 and a gap of 4, the control is set to 14, and that in
            ' turn re-chains the controls after it.
            nud.Value = previousValue + level
        Next
    End Sub

    ''' <summary>
    ''' Each phase-add threshold is the corresponding phase-drop threshold plus the hysteresis
    ''' chosen in cboLoopAHysteresis.
    ''' </summary>
    Private Sub AdjustLoopAPhaseAdd()

        ' Hysteresis values indexed by the combo box selection. Index 4 gives 6, so a drop-to-2
        ' threshold of 20 shows an add-to-3 threshold of 26. The box must have a selection in 0 to
        ' 7 for the lookup to succeed.
        Dim lst As Integer() = {1, 2, 3, 4, 6, 8, 10, 12}

        ' A drop-to-1 threshold of 0 shows N/A for adding the second phase instead of a number.
        If nudLoopAPhaseDropTo1Phase.Value = 0 Then
            txtLoopAPhaseAddTo2Phase.Text = "N/A"
        Else
            txtLoopAPhaseAddTo2Phase.Text = (nudLoopAPhaseDropTo1Phase.Value + lst(cboLoopAHysteresis.SelectedIndex)).ToString
        End If

        ' The add threshold for n + 1 phases is based on the drop threshold for n phases.
        txtLoopAPhaseAddTo3Phase.Text = (nudLoopAPhaseDropTo2Phase.Value + lst(cboLoopAHysteresis.SelectedIndex)).ToString
        txtLoopAPhaseAddTo4Phase.Text = (nudLoopAPhaseDropTo3Phase.Value + lst(cboLoopAHysteresis.SelectedIndex)).ToString
        txtLoopAPhaseAddTo5Phase.Text = (nudLoopAPhaseDropTo4Phase.Value + lst(cboLoopAHysteresis.SelectedIndex)).ToString
        txtLoopAPhaseAddTo6Phase.Text = (nudLoopAPhaseDropTo5Phase.Value + lst(cboLoopAHysteresis.SelectedIndex)).ToString
        txtLoopAPhaseAddTo7Phase.Text = (nudLoopAPhaseDropTo6Phase.Value + lst(cboLoopAHysteresis.SelectedIndex)).ToString
        txtLoopAPhaseAddTo8Phase.Text = (nudLoopAPhaseDropTo7Phase.Value + lst(cboLoopAHysteresis.SelectedIndex)).ToString

    End Sub


#End Region


#Region "Page 3- Loop B Settings"
    ''' <summary>
    ''' Loop B counterpart, covering its three phase-drop thresholds with the same
    ''' loaded-and-visible gate.
    ''' </summary>
    Private Sub nudLoopBPhaseDrop_ValueChanged(sender As Object, e As EventArgs) Handles _
        nudLoopBPhaseDropTo1Phase.ValueChanged,
        nudLoopBPhaseDropTo2Phase.ValueChanged,
        nudLoopBPhaseDropTo3Phase.ValueChanged

        If Me.FormLoaded And Me.Visible Then
            btnWrite.Text = "Write to device*"

            Dim controlItem = DirectCast(sender, NumericUpDown)
            AdjustLoopBPhaseDrop(controlItem)
            AdjustLoopBPhaseAdd()
        End If

    End Sub

    ''' <summary>
    ''' Recomputes only the Loop B phase-add values when its hysteresis changes.
    ''' </summary>
    Private Sub nudLoopBPhaseAddHysteresis_ValueChanged(sender As Object, e As EventArgs)

        If Me.FormLoaded And Me.Visible Then
            btnWrite.Text = "Write to device*"

            AdjustLoopBPhaseAdd()
        End If

    End Sub

#End Region


End Class
