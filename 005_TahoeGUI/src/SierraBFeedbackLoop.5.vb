' Keeps the loop-settings form and the register values of the selected group and device in step,
' in both directions. RefreshForm descends through tab pages and group boxes and shows each
' control's register value: raw, scaled or as a list position. UpdateRegisters copies values from
' the controls back into registers and collects each register it touches in a list, then writes
' that list to the device and reads it back. Both rely on ControlDictionary to map a control name
' to its register. Both also rely on SelectedGroupIndex and SelectedDeviceIndex. A few controls
' are matched by name and get conversions of their own.
Imports System.Math

Partial Public Class SierraBFeedbackLoop
    Inherits Form

    ''' <summary>
    ''' Update user input controls with the register values
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        ' tempInteger is reused as a raw register value for the frequency boxes and as the loop
        ' counter that fills the phase combo boxes.
        Dim tempRegister As RegisterClass
        Dim tempInteger As Integer

        ' Both phase limits are read on every call, including each recursive call for a child
        ' control, because only the two phase combo boxes below use them.
        Dim maxPhaseCntA As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NPH_MAX).ToString
        Dim maxPhaseCntB As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_MAX).ToString

        ' Any exception in the Select below goes to the empty Catch, which ends this call quietly.
        ' The remaining branches and the button caption reset are then skipped for this control,
        ' and the parent loop carries on with its next child.
        Try
            Select Case controlItem.GetType
                ' Container controls hold no register themselves; recursion on each page's
                ' children lets nested group boxes and their inputs be reached at any depth.
                Case GetType(TabControl)
                    Dim controlAsTab As TabControl = DirectCast(controlItem, TabControl)

                    For Each ctrl As TabPage In controlAsTab.TabPages
                        For Each ctrl2 As Control In ctrl.Controls
                            RefreshForm(ctrl2)
                        Next ctrl2
                    Next ctrl

                Case GetType(GroupBox)
                    Dim controlAsGrouper As GroupBox = DirectCast(controlItem, GroupBox)

                    For Each ctrl As Control In controlAsGrouper.Controls
                        RefreshForm(ctrl)
                    Next ctrl


                Case GetType(TextBox)
                    ' Text boxes found in the dictionary show the raw register value with no
                    ' scaling or offset applied.
                    If ControlDictionary.ContainsKey(controlItem.Name) Then
                        tempRegister = ControlDictionary.Item(controlItem.Name)
                        DirectCast(controlItem, TextBox).Text = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempRegister).ToString
                    Else
                        ' The two switching-frequency boxes have no register of their own; their
                        ' text is computed by SierraBFsw from the loop's maximum phase count and
                        ' its OSRATE register.
                        Select Case controlItem.Name
                            Case txtLoopAFsw.Name
                                tempInteger = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_NPH_MAX)
                                DirectCast(controlItem, TextBox).Text = SierraBFsw(tempInteger, UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_OSRATE))
                            Case txtLoopBFsw.Name
                                tempInteger = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_MAX)
                                DirectCast(controlItem, TextBox).Text = SierraBFsw(tempInteger, UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_OSRATE))
                        End Select
                    End If

                Case GetType(CheckBox)
                    If ControlDictionary.ContainsKey(controlItem.Name) Then
                        tempRegister = ControlDictionary.Item(controlItem.Name)
                        ' The raw register value is turned into the check state by Int2Bln;
                        ' UpdateRegisters writes it back with Bln2Int.
                        DirectCast(controlItem, CheckBox).Checked = Int2Bln(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempRegister))
                    End If
                Case GetType(NumericUpDown)
                    Select Case controlItem.Name
                        ' The two PID reduction boxes take their limits from the register's Min
                        ' and Max and step by 2. The value shown is the raw value times Delta,
                        ' with no offset and no clamping here, unlike the general case.
                        Case nudLoopAPidReduction.Name
                            tempRegister = SierraB.LP0_KPID_DELTA_SS
                            Dim tempNumericBox As NumericUpDown = nudLoopAPidReduction
                            With tempNumericBox
                                .Minimum = CType(tempRegister.Min, Decimal)
                                .Maximum = CType(tempRegister.Max, Decimal)
                                .Increment = 2
                            End With
                            SetValue(tempNumericBox, CSng(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempRegister) * tempRegister.Delta))
                        Case nudLoopBPIDReduction.Name
                            tempRegister = SierraB.LP1_KPID_DELTA_SS
                            Dim tempNumericBox As NumericUpDown = nudLoopBPIDReduction
                            With tempNumericBox
                                .Minimum = CType(tempRegister.Min, Decimal)
                                .Maximum = CType(tempRegister.Max, Decimal)
                                .Increment = 2
                            End With
                            SetValue(tempNumericBox, CSng(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempRegister) * tempRegister.Delta))

                        Case Else
                            ' Every NumericUpDown not named above must have a dictionary entry.
                            ' Without one, Item throws and the outer Catch ends the refresh of
                            ' this control.
                            tempRegister = ControlDictionary.Item(controlItem.Name)
                            Dim tempNumericBox As NumericUpDown = DirectCast(controlItem, NumericUpDown)
                            tempNumericBox.Increment = CType(tempRegister.Delta, Decimal)
                            Dim tempSet As Single = 0.0
                            If tempRegister.Signed Then
                                ' Signed registers are first reinterpreted over their bit Length
                                ' by UInt2Int, then scaled. For example, raw 10 with Delta 0.5 and
                                ' Offset 1 shows 6.
                                tempSet = UInt2Int(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempRegister), tempRegister.Length) * tempRegister.Delta + tempRegister.Offset
                            Else
                                tempSet = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempRegister) * tempRegister.Delta + tempRegister.Offset
                            End If
                            ' The value is clamped to the control's existing range before it is
                            ' shown. A register holding a value outside the designer limits is
                            ' shown at the nearest limit.
                            If tempSet > CType(tempNumericBox.Maximum, Single) Then
                                tempSet = CType(tempNumericBox.Maximum, Single)
                            ElseIf tempSet < CType(tempNumericBox.Minimum, Single) Then
                                tempSet = CType(tempNumericBox.Minimum, Single)
                            End If
                            SetValue(tempNumericBox, tempSet)
                    End Select

                Case GetType(ComboBox)
                    Dim cboSelection As ComboBox = DirectCast(controlItem, ComboBox)
                    Select Case cboSelection.Name
                        Case cboLoopASelectedPhase.Name
                            ' The selection is saved first because Items.Clear drops it; the list
                            ' is then rebuilt as "1 Ph" up to the current maximum phase count.
                            Dim tempSelectedIndex As Integer = cboSelection.SelectedIndex
                            cboSelection.Items.Clear()
                            For tempInteger = 1 To maxPhaseCntA
                                cboSelection.Items.Add(tempInteger.ToString + " Ph")
                            Next tempInteger

                            ' Say index 3 ("4 Ph") was chosen and the maximum is now 2. Then 4 >
                            ' 2, so the selection is cleared and the error reads "Highest
                            ' selectable phase is 2". A previous -1 selects the first item. Any
                            ' other index is restored and its error cleared.
                            If (tempSelectedIndex + 1) > cboSelection.Items.Count Then
                                'do not compare number of channels, use highest selectable phase 
                                cboSelection.SelectedIndex = -1
                                SetError(cboSelection, "Highest selectable phase is " & maxPhaseCntA)
                            ElseIf tempSelectedIndex = -1 Then
                                cboSelection.SelectedIndex = 0
                            Else
                                cboSelection.SelectedIndex = tempSelectedIndex
                                SetError(cboSelection, "")
                            End If
                        Case cboLoopBSelectedPhase.Name
                            Dim tempSelectedIndex As Integer = cboSelection.SelectedIndex
                            cboSelection.Items.Clear()
                            For tempInteger = 1 To maxPhaseCntB
                                cboSelection.Items.Add(tempInteger.ToString + " Ph")
                            Next tempInteger

                            If (tempSelectedIndex + 1) > cboSelection.Items.Count Then
                                'do not compare number of channels, use highest selectable phase
                                cboSelection.SelectedIndex = -1
                                SetError(cboSelection, "Highest selectable phase is " & maxPhaseCntB)
                            ElseIf tempSelectedIndex = -1 Then
                                cboSelection.SelectedIndex = 0
                            Else
                                cboSelection.SelectedIndex = tempSelectedIndex
                                SetError(cboSelection, "")
                            End If
                        Case Else
                            'standard combo boxes
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                tempRegister = ControlDictionary.Item(controlItem.Name)
                                Dim tempCombo As ComboBox = DirectCast(controlItem, ComboBox)
                                Try
                                    ' For standard combo boxes the raw register value is used
                                    ' directly as the list position, so item order must match the
                                    ' register encoding.
                                    tempCombo.SelectedIndex = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempRegister)

                                Catch ex As Exception
                                    ' A register value outside the item range throws when set. The
                                    ' combo is left empty and flagged, and nothing is guessed.
                                    tempCombo.SelectedIndex = -1
                                    SetError(CType(tempCombo, Control), "Select a valid item")
                                End Try

                            End If
                    End Select

            End Select
            ' The button caption is reset at the end of each call that finishes without an
            ' exception, including each recursive one.
            btnWrite.Text = "Write to device"
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Update register list with values from user input controls
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateRegisters()
        ' returnCode carries the result of the write and then of the read-back. 0 means success
        ' and -1 a USB connection problem; any other value is reported as an I2C bus interruption.
        Dim returnCode As Integer

        'go into registerDictionary and change all variables as needed before writing
        Dim registerList As New List(Of RegisterClass)


        ' The loop's physical parameters are copied from the input boxes into the board's device
        ' model for both loops. This happens before any register is built from the controls.
        With GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex)
            .PidLoopAVinNormal = CSng(nudLoopAVinNormal.Value)
            .PidLoopAVout = CSng(nudLoopARecVout.Value)
            .PidLoopARL2 = CSng(nudLoopARL2.Value)
            .PidLoopAL2 = CSng(nudLoopAL2.Value)
            .PidLoopAExtRfb = CSng(nudLoopAExtRfb.Value)
            .PidLoopAExtCfb = CSng(nudLoopAExtCfb.Value)
            .PidLoopALbuckDCR = CSng(nudLoopALbuckDCR.Value)
            .PidLoopALbuck = CSng(nudLoopALbuck.Value)
            .PidLoopABank1Ncap = CSng(nudLoopABank1Ncap.Value)
            .PidLoopABank1RC1 = CSng(nudLoopABank1Rc.Value)
            .PidLoopABank1C1 = CSng(nudLoopABank1C.Value)
            .PidLoopABank2Ncap = CSng(nudLoopABank2Ncap.Value)
            .PidLoopABank2RC1 = CSng(nudLoopABank2Rc.Value)
            .PidLoopABank2C1 = CSng(nudLoopABank2C.Value)
            .PidLoopABank3Ncap = CSng(nudLoopABank3Ncap.Value)
            .PidLoopABank3RC1 = CSng(nudLoopABank3Rc.Value)
            .PidLoopABank3C1 = CSng(nudLoopABank3C.Value)
            .PidLoopABank4Ncap = CSng(nudLoopABank4Ncap.Value)
            .PidLoopABank4RC1 = CSng(nudLoopABank4RC.Value)
            .PidLoopABank4C1 = CSng(nudLoopABank4C.Value)

            .PidLoopBVinNormal = CSng(nudLoopBVinNormal.Value)
            .PidLoopBVout = CSng(nudLoopBRecVout.Value)
            .PidLoopBRL2 = CSng(nudLoopBRL2.Value)
            .PidLoopBL2 = CSng(nudLoopBL2.Value)
            .PidLoopBExtRfb = CSng(nudLoopBExtRfb.Value)
            .PidLoopBExtCfb = CSng(nudLoopBExtCfb.Value)
            .PidLoopBLbuckDCR = CSng(nudLoopBLbuckDCR.Value)
            .PidLoopBLbuck = CSng(nudLoopBLbuck.Value)
            .PidLoopBBank1Ncap = CSng(nudLoopBBank1Ncap.Value)
            .PidLoopBBank1RC1 = CSng(nudLoopBBank1Rc.Value)
            .PidLoopBBank1C1 = CSng(nudLoopBBank1C.Value)
            .PidLoopBBank2Ncap = CSng(nudLoopBBank2Ncap.Value)
            .PidLoopBBank2RC1 = CSng(nudLoopBBank2Rc.Value)
            .PidLoopBBank2C1 = CSng(nudLoopBBank2C.Value)
            .PidLoopBBank3Ncap = CSng(nudLoopBBank3Ncap.Value)
            .PidLoopBBank3RC1 = CSng(nudLoopBBank3Rc.Value)
            .PidLoopBBank3C1 = CSng(nudLoopBBank3C.Value)
            .PidLoopBBank4Ncap = CSng(nudLoopBBank4Ncap.Value)
            .PidLoopBBank4RC1 = CSng(nudLoopBBank4RC.Value)
            .PidLoopBBank4C1 = CSng(nudLoopBBank4C.Value)

        End With

        ' Only controls placed on tbcTopLevel's pages are visited. The overload adds each register
        ' it changes to registerList, so only those registers are sent.
        For Each ctrl As TabPage In tbcTopLevel.TabPages
            For Each ctrl2 As Control In ctrl.Controls
                UpdateRegisters(ctrl2, registerList)
            Next ctrl2
        Next ctrl

        'write the values to the devices
        returnCode = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, registerList)

        ' The same list is read back only after a successful write, so the cached values reflect
        ' what the device actually holds.
        If returnCode = 0 Then returnCode = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, registerList)

        If returnCode = 0 Then
            errWriteButton.SetError(btnWrite, "")
            ' On success the error is cleared and the sub returns; the two other branches leave an
            ' explanatory error on the write button.
            Exit Sub
        ElseIf returnCode = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

    End Sub

    ''' <summary>
    ''' Sub over-load for iterating through the user input controls
    ''' </summary>
    ''' <param name="controlItem">Any user input control</param>
    ''' <param name="commandList">List of Display Register Class to change</param>
    ''' <remarks></remarks>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        ' Mirrors RefreshForm: it descends through containers and converts each input control's
        ' value into a raw register value. It stores that value with UpdateRegisterValue and adds
        ' the register to commandList. The caller then writes the list.
        Dim tempRegister As RegisterClass
        Select Case controlItem.GetType
            Case GetType(TabControl)
                'call this on all tab pages
                Dim controlAsTab As TabControl = DirectCast(controlItem, TabControl)
                For Each ctrl As TabPage In controlAsTab.TabPages
                    For Each ctrl2 As Control In ctrl.Controls
                        UpdateRegisters(ctrl2, commandList)
                    Next ctrl2
                Next ctrl
            Case GetType(GroupBox)
                'call this on all child controls
                Dim controlAsGrouper As GroupBox = DirectCast(controlItem, GroupBox)
                For Each ctrl As Control In controlAsGrouper.Controls
                    UpdateRegisters(ctrl, commandList)
                Next ctrl

                'CHECKBOXES
            Case GetType(CheckBox)
                ' Check boxes only: the check state is stored as an integer through Bln2Int.
                If ControlDictionary.ContainsKey(controlItem.Name) Then
                    tempRegister = ControlDictionary.Item(controlItem.Name)
                    commandList.Add(tempRegister)


                    Dim value = DirectCast(controlItem, CheckBox).Checked
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempRegister, Bln2Int(value))
                End If

                'Comboboxes just take selectedindex
            Case GetType(NumericUpDown)
                Select Case controlItem.Name
                    Case nudLoopALbuck.Name
                        ' The entered inductance is first snapped to a whole multiple of
                        ' L_DIV_TCLK's Delta. That way the reciprocal and the slope below use the
                        ' same value the L_DIV_TCLK register will hold.
                        Dim currentLbuck As Single = CInt(nudLoopALbuck.Value / SierraB.LP0_L_DIV_TCLK.Delta) * SierraB.LP0_L_DIV_TCLK.Delta
                        ' oneOverL = 327680 / L. For example, L = 100 gives 3276.8.
                        Dim oneOverL As Single = CSng(2 ^ 15 * 10) / currentLbuck
                        Dim tempBinary As String
                        ' Each branch picks exponent e with divisor 2^e so that the mantissa
                        ' oneOverL / 2^e - 32 lands near 0..31, capped at 31. For 3276.8, the >
                        ' 2047 branch gives e = 6 and mantissa CInt(51.2 - 32) = 19, which decodes
                        ' back as (19 + 32) * 64 = 3264.
                        If oneOverL > 8191 Then
                            tempBinary = Int2Bin(8, 4) & Int2Bin(Math.Min(31, CInt((1 / 256) * oneOverL - 32)), 5)
                        ElseIf oneOverL > 4095 Then
                            tempBinary = Int2Bin(7, 4) & Int2Bin(Math.Min(31, CInt((1 / 128) * oneOverL - 32)), 5)
                        ElseIf oneOverL > 2047 Then
                            tempBinary = Int2Bin(6, 4) & Int2Bin(Math.Min(31, CInt((1 / 64) * oneOverL - 32)), 5)
                        ElseIf oneOverL > 1023 Then
                            tempBinary = Int2Bin(5, 4) & Int2Bin(Math.Min(31, CInt((1 / 32) * oneOverL - 32)), 5)
                        ElseIf oneOverL > 511 Then
                            tempBinary = Int2Bin(4, 4) & Int2Bin(Math.Min(31, CInt((1 / 16) * oneOverL - 32)), 5)
                        ElseIf oneOverL > 255 Then
                            tempBinary = Int2Bin(3, 4) & Int2Bin(Math.Min(31, CInt((1 / 8) * oneOverL - 32)), 5)
                        ElseIf oneOverL > 127 Then
                            tempBinary = Int2Bin(2, 4) & Int2Bin(Math.Min(31, CInt((1 / 4) * oneOverL - 32)), 5)
                        ElseIf oneOverL > 63 Then
                            tempBinary = Int2Bin(1, 4) & Int2Bin(Math.Min(31, CInt((1 / 2) * oneOverL - 32)), 5)
                        Else
                            ' At or below 63 the exponent is 0 and the mantissa is oneOverL - 32
                            ' with no upper cap.
                            tempBinary = Int2Bin(0, 4) & Int2Bin(CInt((1 / 1) * oneOverL - 32), 5)
                        End If
                        ' The 4-character exponent string sits ahead of the 5-character mantissa
                        ' string and is read as one unsigned value. With the helpers producing
                        ' MSB-first binary, "0110" & "10011" gives 211.
                        Dim writeValue As Integer = Bin2Int(tempBinary, False)
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ONE_OVER_L, writeValue)
                        commandList.Add(SierraB.LP0_ONE_OVER_L)

                        ' The raw L_DIV_TCLK value is the same quotient that was used to snap
                        ' currentLbuck above.
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_L_DIV_TCLK, CInt(nudLoopALbuck.Value / SierraB.LP0_L_DIV_TCLK.Delta))
                        commandList.Add(SierraB.LP0_L_DIV_TCLK)


                        'write ks_(couts)/16
                        Dim tempKs As Single = CalculateAPC(0)
                        Dim tempL As Single = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_L_DIV_TCLK)
                        ' The slope value is 3276.8 / (L * Ks), where Ks comes from CalculateAPC
                        ' for loop 0, and it is capped at 255 to fit eight bits.
                        Dim KsLoutTCLK As Integer = CInt(2 ^ 15 / 10 / (currentLbuck * tempKs))
                        If KsLoutTCLK > 255 Then
                            KsLoutTCLK = 255
                        End If
                        ' The eight-bit value is split into its low 7 bits and its top bit. For
                        ' example, 200 is written as 72 to KSLOPE_DIDV and 1 to
                        ' KSLOPE_DIDV_SMALLL.
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_KSLOPE_DIDV, KsLoutTCLK Mod 128)
                        commandList.Add(SierraB.LP0_KSLOPE_DIDV)

                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_KSLOPE_DIDV_SMALLL, KsLoutTCLK \ 128)
                        commandList.Add(SierraB.LP0_KSLOPE_DIDV_SMALLL)

                    ' Loop B repeats the loop A conversion step for step, using the LP1 registers
                    ' and CalculateAPC(1).
                    Case nudLoopBLbuck.Name
                        Dim currentLbuck As Single = CInt(nudLoopBLbuck.Value / SierraB.LP1_L_DIV_TCLK.Delta) * SierraB.LP1_L_DIV_TCLK.Delta
                        Dim oneOverL As Single = CSng(2 ^ 15 * 10) / currentLbuck
                        'write OneoverLbuck with 4 bit exponent and 5 bit mantissa
                        Dim tempBinary As String
                        If oneOverL > 8191 Then
                            tempBinary = Int2Bin(8, 4) & Int2Bin(Math.Min(31, CInt((1 / 256) * oneOverL - 32)), 5)
                        ElseIf oneOverL > 4095 Then
                            tempBinary = Int2Bin(7, 4) & Int2Bin(Math.Min(31, CInt((1 / 128) * oneOverL - 32)), 5)
                        ElseIf oneOverL > 2047 Then
                            tempBinary = Int2Bin(6, 4) & Int2Bin(Math.Min(31, CInt((1 / 64) * oneOverL - 32)), 5)
                        ElseIf oneOverL > 1023 Then
                            tempBinary = Int2Bin(5, 4) & Int2Bin(Math.Min(31, CInt((1 / 32) * oneOverL - 32)), 5)
                        ElseIf oneOverL > 511 Then
                            tempBinary = Int2Bin(4, 4) & Int2Bin(Math.Min(31, CInt((1 / 16) * oneOverL - 32)), 5)
                        ElseIf oneOverL > 255 Then
                            tempBinary = Int2Bin(3, 4) & Int2Bin(Math.Min(31, CInt((1 / 8) * oneOverL - 32)), 5)
                        ElseIf oneOverL > 127 Then
                            tempBinary = Int2Bin(2, 4) & Int2Bin(Math.Min(31, CInt((1 / 4) * oneOverL - 32)), 5)
                        ElseIf oneOverL > 63 Then
                            tempBinary = Int2Bin(1, 4) & Int2Bin(Math.Min(31, CInt((1 / 2) * oneOverL - 32)), 5)
                        Else
                            tempBinary = Int2Bin(0, 4) & Int2Bin(CInt((1 / 1) * oneOverL - 32), 5)
                        End If
                        Dim writeValue As Integer = Bin2Int(tempBinary, False)
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ONE_OVER_L, writeValue)
                        commandList.Add(SierraB.LP1_ONE_OVER_L)

                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_L_DIV_TCLK, CInt(nudLoopBLbuck.Value / SierraB.LP1_L_DIV_TCLK.Delta))
                        commandList.Add(SierraB.LP1_L_DIV_TCLK)

                        'write ks_(couts)/16
                        Dim tempKs As Single = CalculateAPC(1)
                        Dim tempL As Single = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_L_DIV_TCLK)
                        Dim KsLoutTCLK As Integer = CInt(2 ^ 15 / 10 / (currentLbuck * tempKs))
                        If KsLoutTCLK > 255 Then
                            KsLoutTCLK = 255
                        End If
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_KSLOPE_DIDV, KsLoutTCLK Mod 128)
                        commandList.Add(SierraB.LP1_KSLOPE_DIDV)

                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_KSLOPE_DIDV_SMALLL, KsLoutTCLK \ 128)
                        commandList.Add(SierraB.LP1_KSLOPE_DIDV_SMALLL)


                    Case Else
                        ' A NumericUpDown without a dictionary entry is skipped here, unlike in
                        ' RefreshForm.
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            tempRegister = ControlDictionary.Item(controlItem.Name)
                            commandList.Add(tempRegister)
                            ' This inverts the refresh scaling: raw = (value - Offset) / Delta,
                            ' rounded by CInt. A shown 6 with Offset 1 and Delta 0.5 becomes 10.
                            Dim value = CInt((CSng(DirectCast(controlItem, NumericUpDown).Value) - tempRegister.Offset) / tempRegister.Delta)
                            ' A negative result is converted by Int2UInt to its unsigned form over
                            ' the register's bit Length; non-negative values are stored as is.
                            If value < 0 Then
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempRegister, Int2UInt(value, tempRegister.Length))
                            Else
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempRegister, value)
                            End If

                        End If

                End Select
            Case GetType(ComboBox)
                ' COMBOBOXES
                If ControlDictionary.ContainsKey(controlItem.Name) AndAlso DirectCast(controlItem, ComboBox).SelectedIndex >= 0 Then
                    tempRegister = ControlDictionary.Item(controlItem.Name)
                    commandList.Add(tempRegister)
                    Dim tempCombo As ComboBox = DirectCast(controlItem, ComboBox)
                    ' SelectedIndex is stored as the raw value; a combo box with nothing
                    ' selected is skipped.
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempRegister, tempCombo.SelectedIndex)
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Find a valid kfp bin for any given kfp value. Kfp_was_lperiod actual kfp = 2^(-Kfp_Was_Lperiod) * (Kfp_Was + 8)
    ''' </summary>
    ''' <param name="kfp">Actual kfp, for CPWM1 = 2^13.</param>
    ''' <returns>Kfp_Was_Lperiod, Kfp_Was</returns>
    ''' <remarks></remarks>
    Private Function CalculateKfpNph(ByVal kfp As Single) As Integer
        ' The function searches for a 3-bit range index j and a mantissa w so that kfp is close to
        ' (w + 8) / 2^(12 - j). It then packs j ahead of w.
        Dim test As Single
        Dim temp4msbs As Integer
        Dim temp3lsbs As Integer
        ' Raising j halves the scale each time, so the first j whose rounded mantissa falls in
        ' 0..7 is the one that keeps the most precision.
        For j As Integer = 0 To 7
            ' Math.Round here rounds halves to even. For kfp = 0.01, j = 0 gives 33 and j = 1
            ' gives 12, both out of range, while j = 2 gives Round(2.24) = 2.
            test = CSng(Round(kfp * 2 ^ (12 - j) - 8))
            ' If no j in 0..7 fits, both fields keep their initial 0 and the function returns 0.
            If test < 8 And test >= 0 Then
                temp4msbs = j
                temp3lsbs = CInt(test)
                Exit For
            End If
        Next j

        ' For j = 2 and w = 2, the 3-character fields "010" and "010" join into "010010". Read as
        ' unsigned, that is 18.
        Return Bin2Int(Int2Bin(temp4msbs, 3) & Int2Bin(temp3lsbs, 3), False)

    End Function

End Class
