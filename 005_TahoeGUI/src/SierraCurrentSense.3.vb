' Loads the selected device's register values into this form's controls and writes the form's
' settings back to that device. RefreshForm walks the control tree recursively. Each leaf control
' is matched by name to a register through ControlDictionary, and the raw register value is scaled
' into the control's units. Some loop A/B controls are instead handed to dedicated Update helpers.
' UpdateRegisters copies the loop A/B Rb, Rc, Cb and mismatch settings into the shared board
' model, gathers registers from the top-level tabs, writes them, reads them back and reports the
' outcome on the Write button. Both methods act on the device named by SelectedGroupIndex and
' SelectedDeviceIndex.
Option Infer Off

Partial Public Class SierraCurrentSense
    Inherits System.Windows.Forms.Form

    ' Access to dynamic parts of form

    Private Sub RefreshForm(ByRef controlItem As Control)
        ' Call Update for each control on the form
        Dim SelectedRegister As RegisterClass
        Dim nudBox As NumericUpDown
        Dim loopMode As Integer

        ' These reads run at the start of every call, so they repeat for every control the
        ' recursion visits. Only the LOOP_MODE result is kept; it picks the loop B phase IOffset
        ' registers further down.
        GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.BOND_OPTION_TRIM)
        loopMode = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LOOP_MODE)
        GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_DCR_MODE)
        GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_DCR_MODE)
        GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_TRAVELER)
        GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_TRAVELER)
        GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.AUTO_CAL_EN)

        'control update
        Try
            ' Cases compare the exact runtime type, so a class derived from one of these controls
            ' matches nothing. Controls of any other type, such as labels and buttons, fall
            ' through untouched.
            Select Case controlItem.GetType
                ' Container types only recurse into their children. Each child gets its own Try,
                ' so one failing child does not stop its siblings from refreshing.
                Case GetType(TabControl)
                    Dim tabCtl As TabControl = CType(controlItem, TabControl)
                    For Each tabPg As TabPage In tabCtl.TabPages
                        For Each childCtl As Control In tabPg.Controls
                            RefreshForm(childCtl)
                        Next
                    Next

                Case GetType(GroupBox)
                    Dim GrpCtl As GroupBox = CType(controlItem, GroupBox)
                    For Each childCtl As Control In GrpCtl.Controls
                        RefreshForm(childCtl)
                    Next

                Case GetType(Panel)
                    Dim PanelCtl As Panel = CType(controlItem, Panel)
                    For Each childCtl As Control In PanelCtl.Controls
                        RefreshForm(childCtl)
                    Next

                Case GetType(RadioButton)
                    SelectedRegister = ControlDictionary.Item(controlItem.Name)
                    ' A bit-style register drives the Checked state through Int2Bln.
                    CType(controlItem, RadioButton).Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister))

                Case GetType(CheckBox)
                    Select Case controlItem.Name
                        ' The Use Rc check boxes are not read straight from a register. Their
                        ' helpers set them, and the current sense type combo is refreshed next
                        ' because it follows this setting.
                        Case chkLoopAUseRc.Name
                            UpdateChkLoopAUseRc()
                            UpdateCboLoopACurrentSenseType()
                        Case chkLoopBUseRc.Name
                            UpdateChkLoopBUseRc()
                            UpdateCboLoopBCurrentSenseType()
                        Case Else
                            SelectedRegister = ControlDictionary.Item(controlItem.Name)
                            CType(controlItem, CheckBox).Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister))
                    End Select

                Case GetType(NumericUpDown)
                    nudBox = CType(controlItem, NumericUpDown)
                    Select Case controlItem.Name
                        Case nudLoopAPositionAdjust.Name, nudLoopBPositionAdjust.Name
                            SelectedRegister = ControlDictionary.Item(controlItem.Name)
                            ' The displayed value is raw × 40 − 160. For example, raw 0 shows
                            ' −160, raw 4 shows 0 and raw 8 shows 160.
                            SetValue(nudBox, (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister) * 40) - 160)

                        Case nudLoopARb.Name, nudLoopBRb.Name, nudLoopAMismatch.Name, nudLoopBMismatch.Name
                            'These controls are special and updated together

                        Case nudLoopAIsenGainTC.Name, nudLoopBIsenGainTC.Name
                            SelectedRegister = ControlDictionary.Item(controlItem.Name)
                            ' The range, step and value are all scaled by 10000, so a small
                            ' per-bit Delta shows as a whole-number step. If Delta were 0.0005,
                            ' the increment would be 5 and a signed raw value of −3 would show
                            ' −15. The raw value is made signed over the register's Length bits
                            ' through UInt2Int.
                            nudBox.Minimum = SelectedRegister.Min * 10000
                            nudBox.Maximum = SelectedRegister.Max * 10000
                            nudBox.Increment = SelectedRegister.Delta * 10000
                            SetValue(nudBox, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister), SelectedRegister.Length) * SelectedRegister.Delta * 10000)

                        Case nudLoopAIsenGain.Name
                            SelectedRegister = Sierra.CH1_APC
                            ' The gain helper runs first, because the current sense type and the
                            ' dependent loop A controls are refreshed from the gain that was just
                            ' loaded.
                            UpdateNudLoopAIsenGain()
                            UpdateCboLoopACurrentSenseType()
                            ' A zero gain puts a warning on the control. Any other value passes an
                            ' empty message in its place.
                            If nudLoopAIsenGain.Value = 0 Then
                                SetError(nudLoopAIsenGain, "Set Isen Gain > 0")
                            Else
                                SetError(nudLoopAIsenGain, "")
                            End If
                            UpdateLoopADependentControls()

                        Case nudLoopBIsenGain.Name
                            SelectedRegister = Sierra.CH1_APC
                            ' Same order as loop A: gain, then sense type, then the error check,
                            ' then the dependent loop B controls.
                            UpdateNudLoopBIsenGain()
                            UpdateCboLoopBCurrentSenseType()
                            If nudLoopBIsenGain.Value = 0 Then
                                SetError(nudLoopBIsenGain, "Set Isen Gain > 0")
                            Else
                                SetError(nudLoopBIsenGain, "")
                            End If
                            UpdateLoopBDependentControls()

                        Case nudLoopARc.Name, nudLoopBRc.Name
                            ' These controls are updated using linked controls
                            '       chkLoopAUseRc
                            '       chkLoopBUseRc
                            '       btnWrite

                        Case nudLoopBPh1IOffset.Name
                            ' The loop mode decides which channel's IOffset feeds the phase 1 box.
                            ' Modes 3 and 7 use CH5, and every other mode uses CH8.
                            If loopMode = 7 Or loopMode = 3 Then
                                SelectedRegister = Sierra.CH5_IOFFSET
                            Else
                                SelectedRegister = Sierra.CH8_IOFFSET
                            End If
                            ' The limits are set from the register chosen for this loop mode
                            ' before the value is loaded. The value is signed raw × Delta, with no
                            ' Offset added, unlike the default case.
                            nudBox.Minimum = SelectedRegister.Min
                            nudBox.Maximum = SelectedRegister.Max
                            nudBox.Increment = SelectedRegister.Delta
                            'Always signed
                            SetValue(nudBox, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister), SelectedRegister.Length) * SelectedRegister.Delta)

                        Case nudLoopBPh2IOffset.Name
                            '3: Two-loop mode, 2x 3-phase output, loop B travelling power stage, in loop mode 11 IOffset register name: CH4_IOFFSET
                            '7: Three-loop mode, 2x 3-phase output, loop D travelling power stage, in loop mode 11 IOffset register name: CH7_IOFFSET
                            If loopMode = 3 Then
                                SelectedRegister = Sierra.CH4_IOFFSET
                            Else
                                SelectedRegister = Sierra.CH7_IOFFSET
                            End If
                            nudBox.Minimum = SelectedRegister.Min
                            nudBox.Maximum = SelectedRegister.Max
                            nudBox.Increment = SelectedRegister.Delta
                            'Always signed
                            SetValue(nudBox, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister), SelectedRegister.Length) * SelectedRegister.Delta)
                        Case Else
                            ' Default mapping: the limits come from the register, and the value is
                            ' raw × Delta + Offset, with raw made signed first when the register
                            ' is Signed. For example, an unsigned raw 10 with Delta 0.5 and Offset
                            ' 1 shows 6.
                            SelectedRegister = ControlDictionary.Item(controlItem.Name)
                            nudBox = CType(controlItem, NumericUpDown)
                            nudBox.Minimum = SelectedRegister.Min
                            nudBox.Maximum = SelectedRegister.Max
                            nudBox.Increment = SelectedRegister.Delta
                            If SelectedRegister.Signed Then
                                SetValue(nudBox, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister), SelectedRegister.Length) * SelectedRegister.Delta + SelectedRegister.Offset)
                            Else
                                SetValue(nudBox, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister) * SelectedRegister.Delta + SelectedRegister.Offset)
                            End If

                    End Select

                Case GetType(ComboBox)
                    Dim cbo As ComboBox = CType(controlItem, ComboBox)
                    Select Case controlItem.Name
                        Case cboLoopACurrentSenseType.Name
                            UpdateCboLoopACurrentSenseType()
                        Case cboLoopBCurrentSenseType.Name
                            UpdateCboLoopBCurrentSenseType()
                        Case cboLoopACb.Name, cboLoopBCb.Name
                            'These controls are special and updated together
                        Case cboLoopAPowerStage.Name
                            ' The power stage is loaded before the dependent loop controls are
                            ' refreshed, since they follow it.
                            UpdateCboLoopAPowerStage()
                            UpdateLoopADependentControls()
                        Case cboLoopBPowerStage.Name
                            UpdateCboLoopBPowerStage()
                            UpdateLoopBDependentControls()
                        Case Else
                            SelectedRegister = ControlDictionary.Item(controlItem.Name)
                            Try
                                ' The raw value is used directly as the list index. A value below
                                ' −1 or at or past the item count makes SelectedIndex throw. The
                                ' combo is then cleared and flagged, and the refresh continues.
                                cbo.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)
                            Catch ex As Exception
                                cbo.SelectedIndex = -1
                                SetError(cbo, "Select a valid item")
                            End Try
                    End Select

            End Select
        Catch ex As Exception
            ' The full exception text is shown. Recursion continues at the caller with the next
            ' sibling control.
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Collects the form's settings, writes them to the selected device and verifies them by
    ''' reading back, then reports the result on the Write button.
    ''' </summary>
    Private Sub UpdateRegisters()
        ' Call UpdateRegister for each control on the form
        Dim ErrCode As Integer
        Dim list As List(Of RegisterClass) = New List(Of RegisterClass)


        ' The Rb, Rc, Cb and mismatch controls are skipped by RefreshForm's register mapping.
        ' Their values are stored on the selected device object here instead, with Cb kept as the
        ' combo's index.
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAUseRc = chkLoopAUseRc.Checked
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopARb = nudLoopARb.Value
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopARc = nudLoopARc.Value
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopACb = cboLoopACb.SelectedIndex
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMismatch = nudLoopAMismatch.Value
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBUseRc = chkLoopBUseRc.Checked
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBRb = nudLoopBRb.Value
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBRc = nudLoopBRc.Value
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBCb = cboLoopBCb.SelectedIndex
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMismatch = nudLoopBMismatch.Value

        ' Only controls placed directly on the top-level tab pages are passed to the overload. It
        ' adds the registers for those controls and their children to list.
        For Each tabPg As TabPage In tbcTopLevel.TabPages
            For Each childCtl As Control In tabPg.Controls
                UpdateRegisters(childCtl, list)
            Next
        Next

        ' The read-back runs only if the write returned 0, and its code then replaces the write's
        ' code.
        ErrCode = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, list)
        If ErrCode = 0 Then ErrCode = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, list)

        ' 0 clears the warning, −1 points to the USB link, and any other code is reported as an
        ' I2C bus interruption.
        If ErrCode = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf ErrCode = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

    End Sub


End Class
