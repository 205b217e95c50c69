' Moves values both ways between the current-sense dialog's controls and the selected device's
' registers. RefreshForm walks the control tree, reaching tab pages, group boxes and panels by
' recursion, and sets each leaf control from the register that ControlDictionary maps to its name,
' scaling by the register's Delta and Offset or by fixed factors; some controls are handed to
' Action_26_* routines or left for the caller to fill. UpdateRegisters works the other way: it
' stores the loop A/B resistor settings on the board's device object, collects register commands
' from every tab page, adds the phase calibration masks and the current-sense gains, then writes
' the list and reads it back. Both directions choose the register behind the loop B gain and
' offset fields from LOOP_MODE, so that choice must stay the same in both.
Partial Public Class SierraBCurrentSense
    Inherits System.Windows.Forms.Form



#Region " Refresh Form "

    ' Recursive subroutine to refresh the form elements on the current form (which may be a specific tab page) with values from the hardware
    Private Sub RefreshForm(ByRef controlItem As Control)

        Dim RegItem As RegisterClass
        Dim NumItem As NumericUpDown
        Dim j As Integer

#If Not MandatoryTestBuild Then
        ' These reads run on every call, including each recursive call for a child control, before
        ' the control's type is examined; their return values are not used here.
        GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.BOND_OPTION_TRIM)
#End If 'Not MandatoryTestBuild

        ' j keeps LOOP_MODE for the loop B fields below: with j = 3, Gain1/Ioffset1 use CH5 and
        ' Gain2/Ioffset2 use CH4; with j = 7, CH5 and CH7; with any other value, CH8 and CH7.
        j = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LOOP_MODE)

        GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_DCR_MODE)
        GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_DCR_MODE)
        GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_TRAVELER)
        GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_TRAVELER)
        GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.AUTO_CAL_EN)

        Try

            ' The match is on the exact runtime type, so a control whose class derives from one of
            ' these types matches no case and is left unchanged.
            Select Case controlItem.GetType

                ' Only the controls placed on each tab page are recursed into; the TabPage objects
                ' themselves are never passed in.
                Case GetType(TabControl)
                    Dim tc As TabControl = DirectCast(controlItem, TabControl)
                    For Each tp As TabPage In tc.TabPages
                        For Each ctrl As Control In tp.Controls
                            RefreshForm(ctrl)
                        Next
                    Next

                Case GetType(GroupBox)
                    Dim gb As GroupBox = DirectCast(controlItem, GroupBox)
                    For Each ctrl As Control In gb.Controls
                        RefreshForm(ctrl)
                    Next

                Case GetType(Panel)
                    Dim pan As Panel = DirectCast(controlItem, Panel)
                    For Each ctrl As Control In pan.Controls
                        RefreshForm(ctrl)
                    Next

                Case GetType(RadioButton)
                    ' Item throws if the radio button's name has no entry. The Try in this call
                    ' catches it, so only this control is skipped and sibling controls are still
                    ' refreshed by their own calls.
                    RegItem = ControlDictionary.Item(controlItem.Name)
                    DirectCast(controlItem, RadioButton).Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegItem))

                Case GetType(CheckBox)

                    Select Case controlItem.Name

                        ' The Use Rc checkboxes are refreshed through the Action routines instead
                        ' of through a single register.
                        Case chkLoopAUseRc.Name
                            Action_26_7()
                            Action_26_11()

                        Case chkLoopBUseRc.Name
                            Action_26_1_7()
                            Action_26_1_11()

                        ' The phase checkboxes are listed so they do nothing here and never reach
                        ' the dictionary lookup in Case Else. UpdateRegisters reads them through
                        ' the chkLoopAPh and chkLoopBPh arrays.
                        Case chkLoopAPh1.Name, chkLoopAPh2.Name, chkLoopAPh3.Name, chkLoopAPh4.Name, chkLoopAPh5.Name, chkLoopAPh6.Name, chkLoopAPh7.Name, chkLoopAPh8.Name, chkLoopBPh1.Name, chkLoopBPh2.Name, chkLoopBPh3.Name, chkLoopBPh4.Name

                        Case Else

                            ' Unlike radio buttons, checkboxes without a dictionary entry are
                            ' silently left unchanged.
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                RegItem = ControlDictionary.Item(controlItem.Name)
                                DirectCast(controlItem, CheckBox).Checked = _
                                    Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegItem))
                            End If

                    End Select

                Case GetType(NumericUpDown)
                    NumItem = CType(controlItem, NumericUpDown)

                    Select Case controlItem.Name

                        Case nudLoopAGain1.Name, _
                             nudLoopAGain2.Name, _
                             nudLoopAGain3.Name, _
                             nudLoopAGain4.Name, _
                             nudLoopAGain5.Name, _
                             nudLoopAGain6.Name, _
                             nudLoopAGain7.Name, _
                             nudLoopAGain8.Name, _
                             nudLoopBGain3.Name, _
                             nudLoopBGain4.Name

                            RegItem = ControlDictionary.Item(controlItem.Name)
                            NumItem = DirectCast(controlItem, NumericUpDown)
                            ' Displayed gain = raw * Delta / 1000, for example raw 20 with Delta
                            ' 50 gives 1.0.
                            SetValue(NumItem, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegItem) * RegItem.Delta / 1000)

                        Case nudLoopBGain1.Name

                            ' Gain1 on loop B maps to a different channel depending on the loop
                            ' mode read at the start of this call.
                            If j = 7 Or j = 3 Then 'CH5_APC
                                RegItem = SierraBRegisterModule.SierraB.CH5_APC
                            Else 'CH8_APC
                                RegItem = SierraBRegisterModule.SierraB.CH8_APC
                            End If
                            ' The raw value is used unsigned here, with the same Delta / 1000
                            ' scaling as the other gain fields.
                            SetValue(NumItem, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegItem) * RegItem.Delta / 1000)

                        Case nudLoopBGain2.Name

                            If j = 3 Then 'CH4_APC
                                RegItem = SierraBRegisterModule.SierraB.CH4_APC
                            Else 'CH7_APC
                                RegItem = SierraBRegisterModule.SierraB.CH7_APC
                            End If
                            SetValue(NumItem, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegItem) * RegItem.Delta / 1000)

                        Case nudLoopAPositionAdjust.Name, nudLoopBPositionAdjust.Name
                            RegItem = ControlDictionary.Item(controlItem.Name)
                            ' Position = raw * 40 - 160: raw 0 gives -160, raw 4 gives 0 and raw 8
                            ' gives 160.
                            SetValue(NumItem, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegItem) * 40 - 160)

                        Case nudLoopARb.Name, nudLoopBRb.Name, nudLoopAMismatch.Name, nudLoopBMismatch.Name
                            ' These dialog fields are initialized by the calling program

                        Case nudLoopAIsenGainTC.Name, nudLoopBIsenGainTC.Name
                            RegItem = ControlDictionary.Item(controlItem.Name)
                            ' Limits and step are scaled by 10000 like the value itself, so the
                            ' value set below falls on the control's grid. For example, a Delta of
                            ' 0.0001 becomes an Increment of 1.
                            NumItem.Minimum = RegItem.Min * 10000
                            NumItem.Maximum = RegItem.Max * 10000
                            NumItem.Increment = RegItem.Delta * 10000
                            SetValue(NumItem, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegItem), RegItem.Length) * RegItem.Delta * 10000)

                        Case nudLoopAIsenGain.Name
                            RegItem = SierraBRegisterModule.SierraB.CH1_APC
                            Action_26_2()
                            Action_26_11()

                            ' The zero check runs after the Action routines have updated the
                            ' control, so it flags the value just loaded.
                            If nudLoopAIsenGain.Value = 0 Then
                                SetError(nudLoopAIsenGain, "Set Isen Gain > 0")
                            Else
                                SetError(nudLoopAIsenGain, "")
                            End If

                            Action_26_5()

                        Case nudLoopBIsenGain.Name
                            RegItem = SierraBRegisterModule.SierraB.CH1_APC
                            Action_26_1_2()
                            Action_26_1_11()

                            If nudLoopBIsenGain.Value = 0 Then
                                SetError(nudLoopBIsenGain, "Set Isen Gain > 0")
                            Else
                                SetError(nudLoopBIsenGain, "")
                            End If

                            Action_26_1_5()

                        ' The Rc fields get no register value here.
                        Case nudLoopARc.Name, nudLoopBRc.Name

                        Case nudLoopBIoffset1.Name
                            If j = 7 Or j = 3 Then 'CH5_IOFFSET
                                RegItem = SierraBRegisterModule.SierraB.CH5_IOFFSET
                            Else 'CH8_IOFFSET
                                RegItem = SierraBRegisterModule.SierraB.CH8_IOFFSET
                            End If

                            ' Limits and step are set before SetValue, so the value is checked
                            ' against this register's range rather than the previous one.
                            NumItem.Minimum = RegItem.Min
                            NumItem.Maximum = RegItem.Max
                            NumItem.Increment = RegItem.Delta
                            SetValue(NumItem, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegItem), RegItem.Length) * RegItem.Delta)

                        Case nudLoopBIoffset2.Name
                            If j = 3 Then 'CH4_IOFFSET
                                RegItem = SierraBRegisterModule.SierraB.CH4_IOFFSET
                            Else 'CH7_IOFFSET
                                RegItem = SierraBRegisterModule.SierraB.CH7_IOFFSET
                            End If

                            NumItem.Minimum = RegItem.Min
                            NumItem.Maximum = RegItem.Max
                            NumItem.Increment = RegItem.Delta
                            SetValue(NumItem, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegItem), RegItem.Length) * RegItem.Delta)

                        Case nudLoopAVoutGainAdjust.Name, nudLoopBVoutGainAdjust.Name
                            RegItem = ControlDictionary.Item(controlItem.Name)
                            NumItem = DirectCast(controlItem, NumericUpDown)
                            ' Fixed limits are used here instead of the register's Min and Max;
                            ' the step still comes from Delta.
                            NumItem.Minimum = -0.1953125D
                            NumItem.Maximum = 0.1937893D
                            NumItem.Increment = RegItem.Delta
                            SetValue(NumItem, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegItem), RegItem.Length) * RegItem.Delta)

                        Case nudLoopAVoutIoffsetAdjust.Name, nudLoopBVoutIoffsetAdjust.Name
                            RegItem = ControlDictionary.Item(controlItem.Name)
                            NumItem = DirectCast(controlItem, NumericUpDown)
                            NumItem.Minimum = -0.78125D
                            NumItem.Maximum = 0.7751465D
                            NumItem.Increment = RegItem.Delta
                            ' The raw value goes through UInt2Int only when the register is marked
                            ' Signed; otherwise it is scaled as read.
                            If RegItem.Signed Then
                                SetValue(NumItem, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegItem), RegItem.Length) * RegItem.Delta)
                            Else
                                SetValue(NumItem, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegItem) * RegItem.Delta)
                            End If

                        Case Else

                            ' Generic path: value = raw * Delta + Offset, for example raw 10 with
                            ' Delta 0.5 and Offset 1 gives 6. Item throws for an unmapped name,
                            ' which the outer Catch reports.
                            RegItem = ControlDictionary.Item(controlItem.Name)
                            NumItem = DirectCast(controlItem, NumericUpDown)
                            NumItem.Minimum = RegItem.Min
                            NumItem.Maximum = RegItem.Max
                            NumItem.Increment = RegItem.Delta
                            If RegItem.Signed Then
                                SetValue(NumItem, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegItem), RegItem.Length) * RegItem.Delta + RegItem.Offset)
                            Else
                                SetValue(NumItem, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegItem) * RegItem.Delta + RegItem.Offset)
                            End If

                    End Select

                Case GetType(ComboBox)
                    Dim CboItem As ComboBox

                    Select Case controlItem.Name

                        Case cboLoopACurrentSenseType.Name
                            Action_26_11()

                        Case cboLoopBCurrentSenseType.Name
                            Action_26_1_11()

                        Case cboLoopACb.Name, cboLoopBCb.Name
                            ' These dialog fields are initialized by the calling program

                        Case cboLoopAPowerStage.Name
                            Action_26_15()
                            Action_26_5()

                        Case cboLoopBPowerStage.Name
                            Action_26_1_17()
                            Action_26_1_5()

                        Case Else

                            RegItem = ControlDictionary.Item(controlItem.Name)
                            CboItem = DirectCast(controlItem, ComboBox)
                            Try
                                ' The raw register value is used directly as the list index. An
                                ' index outside the items throws, and the control is then cleared
                                ' and flagged instead.
                                CboItem.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegItem)
                            Catch ex As Exception

                                CboItem.SelectedIndex = -1
                                SetError(CboItem, "Select a valid item")

                            End Try

                    End Select
            End Select

        Catch ex As Exception

            ' Any other failure while handling this control is shown in a message box. The
            ' recursion continues with the caller's next control.
            MsgBox(ex.ToString)

        End Try

    End Sub
#End Region

#Region " Update Registers "

    ''' <summary>
    ''' Builds one command list from the whole form, writes it, and reads it back to confirm the
    ''' write.
    ''' </summary>
    Private Sub UpdateRegisters()

        Dim RetVal As Integer
        Dim CommandList As New List(Of RegisterClass)
        Dim Temp As String

        ' The UpdateRegisters subroutine retrieves the contents of each of the controls on the form and converts 
        ' the contents to an array of register commands that are placed into the command list.
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAUseRc = chkLoopAUseRc.Checked
        ' These loop A/B values are kept on the device object, not written to registers;
        ' RefreshForm leaves the matching fields for the caller to fill.
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopARb = nudLoopARb.Value
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopARc = nudLoopARc.Value
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopACb = cboLoopACb.SelectedIndex
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMismatch = nudLoopAMismatch.Value
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBUseRc = chkLoopBUseRc.Checked
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBRb = nudLoopBRb.Value
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBRc = nudLoopBRc.Value
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBCb = cboLoopBCb.SelectedIndex
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMismatch = nudLoopBMismatch.Value

        ' Each top-level control on each tab page goes to the overload that takes a control and
        ' the list, which adds that control's register commands.
        For Each tp As TabPage In tbcTopLevel.TabPages
            For Each ctrl As Control In tp.Controls
                UpdateRegisters(ctrl, CommandList)
            Next
        Next

        Temp = ""
        ' The mask string is built from index 7 down to 0, so chkLoopAPh(7) is the leftmost
        ' character passed to Bin2Int.
        For i As Integer = 7 To 0 Step -1
            If chkLoopAPh(i).Checked Then
                Temp = Temp & "1"
            Else
                Temp = Temp & "0"
            End If
        Next
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_PD_CAL_MASK, Bin2Int(Temp))
        CommandList.Add(SierraBRegisterModule.SierraB.LP0_PD_CAL_MASK)

        Temp = ""
        ' Loop B has only four phase checkboxes, so its mask string has four characters, index 3
        ' first.
        For i As Integer = 3 To 0 Step -1
            If chkLoopBPh(i).Checked Then
                Temp = Temp & "1"
            Else
                Temp = Temp & "0"
            End If
        Next
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_PD_CAL_MASK, Bin2Int(Temp))
        CommandList.Add(SierraBRegisterModule.SierraB.LP1_PD_CAL_MASK)

        ' Update Isense Gain for proper DCR or Active current sense, and add registers to command list
        UpdateIsenseGain(CommandList)

        ' Write the command list.  If successful, then read back the register values to refresh the GUI control values and update the change list
        RetVal = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, CommandList)
#If Not MandatoryTestBuild Then
        ' The read-back runs only when the write returned 0, and only in builds without
        ' MandatoryTestBuild.
        If RetVal = 0 Then RetVal = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, CommandList)
#End If 'Not MandatoryTestBuild
        ' 0 clears the error marker on the Write button, -1 points to the USB cable, and any other
        ' code is reported as an I2C interruption.
        If RetVal = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf RetVal = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

    End Sub

    ''' <summary>
    ''' Adds the current-sense gain registers to the caller's command list, after updating each
    ''' value through UpdateRegisterValue.
    ''' </summary>
    Private Sub UpdateIsenseGain(ByRef commandList As List(Of RegisterClass))

        Dim CurrentSenseGainA As NumericUpDown() = New NumericUpDown() {nudLoopAGain1, nudLoopAGain2, nudLoopAGain3, nudLoopAGain4, nudLoopAGain5, nudLoopAGain6, nudLoopAGain7, nudLoopAGain8}
        Dim CurrentSenseGainB As NumericUpDown() = New NumericUpDown() {nudLoopBGain3, nudLoopBGain4}
        Dim RegItem As RegisterClass
        Dim NumItem As NumericUpDown
        Dim Temp As Integer
        Dim j As Integer

        ' LOOP_MODE is read again here so that Gain1 and Gain2 map to the same channels
        ' RefreshForm used.
        j = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LOOP_MODE)

        ' When the checkbox is set, Action_26_1 adds the loop A gain registers to the list and the
        ' per-phase fields below are not used.
        If chkLoopAIsenGain.Checked Then 'If Control is enabled then writing corresponding registers
            Action_26_1(commandList)
        Else 'Non-synchronous phases
            For Each Item In CurrentSenseGainA
                ' Hidden fields are skipped, so their registers keep their current values and are
                ' not added to the list.
                If Item.Visible Then 'Only processing visible components, invisible ones will remain at their register setting
                    RegItem = ControlDictionary.Item(Item.Name)
                    ' Raw = Value / Increment, rounded by CInt, for example 1.0 with an Increment
                    ' of 0.05 gives 20.
                    Temp = CInt(Item.Value / Item.Increment)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegItem, Temp)
                    commandList.Add(RegItem)
                End If
            Next
        End If
        If chkLoopBIsenGain.Checked Then 'If Control is enabled then writing corresponding registers
            Action_26_1_1(commandList)
        Else 'Non-synchronous phases
            For Each Item In CurrentSenseGainB
                If Item.Visible Then 'Only processing visible components, invisible ones will remain at their register setting
                    RegItem = ControlDictionary.Item(Item.Name)
                    Temp = CInt(Item.Value / Item.Increment)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegItem, Temp)
                    commandList.Add(RegItem)
                End If
            Next
        End If

        NumItem = nudLoopBGain1
        If NumItem.Visible Then
            If j = 7 Or j = 3 Then 'CH5_APC
                RegItem = SierraBRegisterModule.SierraB.CH5_APC
            Else 'CH8_APC
                RegItem = SierraBRegisterModule.SierraB.CH8_APC
            End If
            ' Unlike the gains above, this raw value goes through Int2UInt with the register
            ' length before it is stored.
            Temp = CInt(NumItem.Value / NumItem.Increment)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegItem, Int2UInt(Temp, RegItem.Length))
            commandList.Add(RegItem)
        End If

        NumItem = nudLoopBGain2
        If NumItem.Visible Then
            ' Gain2 uses CH4 only when the mode is 3, and CH7 for every other mode, matching the
            ' choice in RefreshForm.
            If j = 3 Then 'CH4_APC
                RegItem = SierraBRegisterModule.SierraB.CH4_APC
            Else 'CH7_APC
                RegItem = SierraBRegisterModule.SierraB.CH7_APC
            End If
            Temp = CInt(NumItem.Value / NumItem.Increment)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegItem, Int2UInt(Temp, RegItem.Length))
            commandList.Add(RegItem)
        End If

    End Sub

#End Region

End Class
