' Binds this form's controls to device register fields and moves values between them in both
' directions. BuildControlDictionary maps each control's Name to a register field and must run
' before either walk. RefreshForm walks the tab pages and loads stored register values into the
' controls. UpdateRegisters walks the same tree, stores the control values back, then writes those
' registers to the device and reads them back. Both walks use SelectedGroupIndex and
' SelectedDeviceIndex, which RefreshForm copies from GlobalVariables. The power-management spinner
' has no dictionary entry; its value is split across three register fields weighted by 65536.
Partial Public Class SierraBEngineering
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps each control's Name, read at run time, to the register field it edits. RefreshForm and
    ''' UpdateRegisters look up registers by that Name. Every CheckBox, NumericUpDown and ComboBox
    ''' they reach through tab pages and group boxes therefore needs an entry here, except
    ''' nudPowerManagement, which both handle by name.
    ''' </summary>
    Private Sub BuildControlDictionary()

        ' Loop A controls map to LP0_ fields. The loop B block below mirrors this one line for
        ' line with LP1_ fields.
        ControlDictionary.Add(cboLoopAPfmStartHigh.Name, SierraBRegisterModule.SierraB.LP0_PFM_EN_START_HIGH)
        ControlDictionary.Add(nudLoopAPfmTonScaleRatio.Name, SierraBRegisterModule.SierraB.LP0_PFM_TON_SCALE_THIZ_RATIO)
        ControlDictionary.Add(chkLoopAPfmTonScaleEn.Name, SierraBRegisterModule.SierraB.LP0_PFM_TON_SCALE_EN)
        ControlDictionary.Add(nudLoopAIbalFaultFilter.Name, SierraBRegisterModule.SierraB.LP0_IBAL_FAULT_KFP_INDEX)
        ControlDictionary.Add(cboLoopAFaultInteg.Name, SierraBRegisterModule.SierraB.LP0_IBAL_INTEG_THRESH)
        ControlDictionary.Add(nudLoopAIbalFaultThreshold.Name, SierraBRegisterModule.SierraB.LP0_IBAL_FAULT_THRESH)
        ControlDictionary.Add(nudLoopAPhaseFault.Name, SierraBRegisterModule.SierraB.LP0_PH_FAULT_DI)
        ControlDictionary.Add(chkLoopAPhaseFault.Name, SierraBRegisterModule.SierraB.LP0_PHASE_FAULT_EN)
        ControlDictionary.Add(cboLoopAPhaseLocalDrop.Name, SierraBRegisterModule.SierraB.LP0_PWM_VALID_CLR_AUTO)
        ControlDictionary.Add(cboLoopAPhaseLocalAdd.Name, SierraBRegisterModule.SierraB.LP0_PWM_VALID_SET_AUTO)
        ControlDictionary.Add(cboLoopAPhaseGlobalDrop.Name, SierraBRegisterModule.SierraB.LP0_PH_DROP_SET_SEL)
        ControlDictionary.Add(cboLoopAPhaseGlobalAdd.Name, SierraBRegisterModule.SierraB.LP0_PH_ADD_SET_SEL)
        ControlDictionary.Add(chkLoopAIgnorIvid.Name, SierraBRegisterModule.SierraB.LP0_PD_IGNORE_IVID)
        ControlDictionary.Add(cboLoopAVstart.Name, SierraBRegisterModule.SierraB.LP0_VSTART)
        ControlDictionary.Add(cboLoopAOuvpDisabled.Name, SierraBRegisterModule.SierraB.LP0_OUVP_VOUT_MIN)
        ControlDictionary.Add(nudLoopAMaxDuty.Name, SierraBRegisterModule.SierraB.LP0_DUTY_LIMIT_LOWV)
        ControlDictionary.Add(cboLoopAVoutLow.Name, SierraBRegisterModule.SierraB.LP0_VOUT_LOWV_THRESH)

        ControlDictionary.Add(cboLoopBPfmStartHigh.Name, SierraBRegisterModule.SierraB.LP1_PFM_EN_START_HIGH)
        ControlDictionary.Add(nudLoopBPfmTonScaleRatio.Name, SierraBRegisterModule.SierraB.LP1_PFM_TON_SCALE_THIZ_RATIO)
        ControlDictionary.Add(chkLoopBPfmTonScaleEn.Name, SierraBRegisterModule.SierraB.LP1_PFM_TON_SCALE_EN)
        ControlDictionary.Add(nudLoopBIbalFaultFilter.Name, SierraBRegisterModule.SierraB.LP1_IBAL_FAULT_KFP_INDEX)
        ControlDictionary.Add(cboLoopBFaultInteg.Name, SierraBRegisterModule.SierraB.LP1_IBAL_INTEG_THRESH)
        ControlDictionary.Add(nudLoopBIbalFaultThreshold.Name, SierraBRegisterModule.SierraB.LP1_IBAL_FAULT_THRESH)
        ControlDictionary.Add(nudLoopBPhaseFault.Name, SierraBRegisterModule.SierraB.LP1_PH_FAULT_DI)
        ControlDictionary.Add(chkLoopBPhaseFault.Name, SierraBRegisterModule.SierraB.LP1_PHASE_FAULT_EN)
        ControlDictionary.Add(cboLoopBPhaseLocalDrop.Name, SierraBRegisterModule.SierraB.LP1_PWM_VALID_CLR_AUTO)
        ControlDictionary.Add(cboLoopBPhaseLocalAdd.Name, SierraBRegisterModule.SierraB.LP1_PWM_VALID_SET_AUTO)
        ControlDictionary.Add(cboLoopBPhaseGlobalDrop.Name, SierraBRegisterModule.SierraB.LP1_PH_DROP_SET_SEL)
        ControlDictionary.Add(cboLoopBPhaseGlobalAdd.Name, SierraBRegisterModule.SierraB.LP1_PH_ADD_SET_SEL)
        ControlDictionary.Add(chkLoopBIgnorIvid.Name, SierraBRegisterModule.SierraB.LP1_PD_IGNORE_IVID)
        ControlDictionary.Add(cboLoopBVstart.Name, SierraBRegisterModule.SierraB.LP1_VSTART)
        ControlDictionary.Add(cboLoopBOuvpDisabled.Name, SierraBRegisterModule.SierraB.LP1_OUVP_VOUT_MIN)
        ControlDictionary.Add(nudLoopBMaxDuty.Name, SierraBRegisterModule.SierraB.LP1_DUTY_LIMIT_LOWV)
        ControlDictionary.Add(cboLoopBVoutLow.Name, SierraBRegisterModule.SierraB.LP1_VOUT_LOWV_THRESH)

        ' Device-wide settings that belong to neither loop.
        ControlDictionary.Add(nudDataRdyWinStart.Name, SierraBRegisterModule.SierraB.DATA_RDY_WIN_START)
        ControlDictionary.Add(nudSvidWdt.Name, SierraBRegisterModule.SierraB.WDT_CFG)
        ControlDictionary.Add(chkPfmCompAddEn.Name, SierraBRegisterModule.SierraB.PFM_COMP_ADD_EN)
        ControlDictionary.Add(chkAtrhImmeAddEn.Name, SierraBRegisterModule.SierraB.ATRH_IMMEDIATE_ADD_EN)
        ControlDictionary.Add(chkPfmImmeExit.Name, SierraBRegisterModule.SierraB.PFM_EN_IMMEDIATE_EXIT)
        ControlDictionary.Add(cboTsPulseMode.Name, SierraBRegisterModule.SierraB.TS_PULSE_MODE)
        ControlDictionary.Add(cboFaaultErrorRatio.Name, SierraBRegisterModule.SierraB.ERR_RATIO_SEL)
        ControlDictionary.Add(cboCatFault.Name, SierraBRegisterModule.SierraB.CATFAULT_OOVP_EN)
        ControlDictionary.Add(nudLsfetBodyDiode.Name, SierraBRegisterModule.SierraB.VBODY_LSFET)
        ControlDictionary.Add(cboShutdownWait.Name, SierraBRegisterModule.SierraB.BYPASS_SHUTDOWN_WAIT)
        ControlDictionary.Add(cboFaultLpfNumFsw.Name, SierraBRegisterModule.SierraB.FAULT_LPF_NUM_FSW)
        ControlDictionary.Add(nudPtatPwlSlope.Name, SierraBRegisterModule.SierraB.PTAT_PWL_SLOPE)
        ControlDictionary.Add(nudPtat0cCode.Name, SierraBRegisterModule.SierraB.PTAT_0C_CODE)
        ControlDictionary.Add(chkTmonWaitOK.Name, SierraBRegisterModule.SierraB.WAIT_FOR_TEMP_OK)
        ControlDictionary.Add(nudPtatMinCode.Name, SierraBRegisterModule.SierraB.PTAT_MIN_CODE)

        ' Addressing and I2C interface settings. The trim TextBox here is display-only, because
        ' UpdateRegisters stores and queues nothing for TextBox controls.
        ControlDictionary.Add(cboXaddr2.Name, SierraBRegisterModule.SierraB.XV_PINSET2_MEAS)
        ControlDictionary.Add(cboXaddr1.Name, SierraBRegisterModule.SierraB.XV_PINSET1_MEAS)
        ControlDictionary.Add(cboI2cLogicLevel.Name, SierraBRegisterModule.SierraB.I2C_EN_3V3)
        ControlDictionary.Add(txtI2cAddrBaseTrim.Name, SierraBRegisterModule.SierraB.XV_SADDR_BASE_TRIM)
        ControlDictionary.Add(nudI2cAddrBase.Name, SierraBRegisterModule.SierraB.SADDR_BASE)
        ControlDictionary.Add(cboI2cAddrBaseSelection.Name, SierraBRegisterModule.SierraB.USE_TRIM_XV_SADDR)
        ControlDictionary.Add(cboI2cResync.Name, SierraBRegisterModule.SierraB.I2C_RESYNC_ON_START)
        ControlDictionary.Add(cboI2cWatchdog.Name, SierraBRegisterModule.SierraB.WDT_CLK_HIGH_ENABLE)

    End Sub

    ''' <summary>
    ''' Reloads the whole form from the stored register values of the selected device and shows that
    ''' device's I2C address in the title.
    ''' </summary>
    Private Sub RefreshForm()
        ' The recursive overload and UpdateRegisters read these copies. A selection change in
        ' GlobalVariables therefore takes effect only at the next refresh.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        ' In 8-bit mode the 7-bit address is shown doubled, so 0x3A appears as 0x74. PadLeft keeps
        ' at least two hex digits, so 0x5 shows as 0x05.
        If (Use8BitAddress) Then
            Text = "Engineering - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
        Else
            Text = "Engineering - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
        End If

        ' The walk starts from controls placed directly on top-level tab pages. Nested controls
        ' are reached through the recursive overload.
        For Each tp As TabPage In tbcTopLevel.TabPages
            For Each ctrl As Control In tp.Controls
                RefreshForm(ctrl)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Fills one control from its register field and recurses into TabControl and GroupBox
    ''' children. Select Case compares the exact runtime Type. A derived control, or another
    ''' container such as a Panel, therefore falls to Case Else, and neither it nor its children are
    ''' refreshed.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        Dim myRegister As RegisterClass
        Select Case controlItem.GetType
            Case GetType(System.Windows.Forms.TabControl)
                Dim ctrl As TabControl = DirectCast(controlItem, TabControl)
                For Each t As TabPage In ctrl.TabPages
                    For Each ct As Control In t.Controls
                        RefreshForm(ct)
                    Next
                Next

            Case GetType(System.Windows.Forms.GroupBox)
                Dim ctrl As GroupBox = DirectCast(controlItem, GroupBox)
                For Each ct As Control In ctrl.Controls
                    RefreshForm(ct)
                Next
            Case GetType(System.Windows.Forms.CheckBox)
                myRegister = ControlDictionary(controlItem.Name)

                Dim ctrlCheck As CheckBox = CType(controlItem, CheckBox)
                ctrlCheck.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, myRegister))
            Case GetType(System.Windows.Forms.NumericUpDown)
                Dim myVal As Single
                ' The power-management spinner spans three register fields, so it is reassembled
                ' here instead of being looked up in ControlDictionary.
                If (controlItem.Name = nudPowerManagement.Name) Then
                    Dim ctrlPower As NumericUpDown = nudPowerManagement
                    Dim tmp_15_0, tmp_31_16, tmp_47_32 As Long
                    tmp_15_0 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PM_LP_OVERRIDE_15_0)
                    ' Each part is weighted by its bit position. Parts 3, 2 and 1 give 3 + 2*65536
                    ' + 1*4294967296 = 4295098371. The Long literals keep the products in 64-bit
                    ' arithmetic.
                    tmp_31_16 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PM_LP_OVERRIDE_31_16) * 65536L
                    tmp_47_32 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PM_LP_OVERRIDE_47_32) * 4294967296L
                    SetValue(ctrlPower, tmp_15_0 + tmp_31_16 + tmp_47_32)
                Else
                    myRegister = ControlDictionary(controlItem.Name)
                    Dim ctrliNumeric As NumericUpDown = CType(controlItem, NumericUpDown)
                    ' Range and step come from the register definition and are set before the
                    ' value is assigned.
                    ctrliNumeric.Minimum = myRegister.Min
                    ctrliNumeric.Maximum = myRegister.Max
                    ctrliNumeric.Increment = myRegister.Delta

                    If (myRegister.Signed) Then
                        ' Displayed value = raw code * Delta + Offset. For a signed field,
                        ' UInt2Int first reinterprets the raw code over the field's Length bits.
                        ' With Delta 0.5 and Offset 1, raw code 4 shows as 3.
                        myVal = UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, myRegister), myRegister.Length) * myRegister.Delta + myRegister.Offset
                        SetValue(ctrliNumeric, myVal)

                    Else
                        myVal = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, myRegister) * myRegister.Delta + myRegister.Offset
                        SetValue(ctrliNumeric, myVal)

                    End If
                End If

            Case GetType(System.Windows.Forms.ComboBox)
                myRegister = ControlDictionary(controlItem.Name)

                Dim ctrlCombo As ComboBox = CType(controlItem, ComboBox)


                ' The cat-fault combo is assigned here in its own Try block, so an out-of-range
                ' value is caught on this line.
                Try
                    If (controlItem.Name = cboCatFault.Name) Then
                        ctrlCombo.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, myRegister)
                    End If
                Catch ex As Exception
                    ctrlCombo.SelectedIndex = -1
                    SetError(ctrlCombo, "Select a valid item")
                End Try

                Try
                    If controlItem.Name = cboShutdownWait.Name Then
                        ' The shutdown-wait list is ordered opposite to the field: raw 0 selects
                        ' index 1 and raw 1 selects index 0. UpdateRegisters applies the same (x +
                        ' 1) Mod 2, which is its own inverse, so values round-trip.
                        ctrlCombo.SelectedIndex = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, myRegister) + 1) Mod 2
                    Else
                        ctrlCombo.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, myRegister)
                    End If

                Catch ex As Exception
                    ' A stored value with no matching list entry makes the SelectedIndex
                    ' assignment throw. The combo is then cleared and flagged, so the user sees
                    ' which setting needs a choice.
                    ctrlCombo.SelectedIndex = -1
                    SetError(ctrlCombo, "Select a valid item")
                End Try

            Case GetType(System.Windows.Forms.TextBox)
                myRegister = ControlDictionary(controlItem.Name)
                Dim ctrlText As TextBox = CType(controlItem, TextBox)
                ' Shown as bare uppercase hex with no prefix or padding.
                ctrlText.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, myRegister))
            Case Else
        End Select

        ' Runs at the end of every call, including each recursive one.
        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' Copies every editable control into the stored register values. It then writes all queued
    ''' registers to the device and reads them back, so the stored values match the device
    ''' afterwards.
    ''' </summary>
    Private Sub UpdateRegisters()
        Dim commandList As New List(Of RegisterClass)
        For Each tp As TabPage In tbcTopLevel.TabPages
            For Each ctrl As Control In tp.Controls
                UpdateRegisters(ctrl, commandList)
            Next
        Next

        Dim retval As Integer

        ' The read-back runs only when the write returns 0. The result of whichever call ran last
        ' decides the message shown on the write button.
        retval = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        If retval = 0 Then
            retval = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        End If

        ' 0 clears the error icon, -1 points the user at the USB connection, and any other code is
        ' reported as an I2C bus interruption.
        Select Case retval
            Case 0
                errWriteButton.SetError(btnWrite, "")
            Case -1
                errWriteButton.SetError(btnWrite, "Check USB cable connections.")
            Case Else
                errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End Select


    End Sub

    ''' <summary>
    ''' Mirrors the RefreshForm overload, with the same container recursion and exact-type matching.
    ''' It appends each register to commandList in walk order and updates its stored value from the
    ''' control.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim myRegister As RegisterClass
        Select Case controlItem.GetType
            Case GetType(System.Windows.Forms.TabControl)
                Dim ctrl As TabControl = DirectCast(controlItem, TabControl)
                For Each t As TabPage In ctrl.TabPages
                    For Each ct As Control In t.Controls
                        UpdateRegisters(ct, commandList)
                    Next
                Next

            Case GetType(System.Windows.Forms.GroupBox)
                Dim ctrl As GroupBox = DirectCast(controlItem, GroupBox)
                For Each ct As Control In ctrl.Controls
                    UpdateRegisters(ct, commandList)
                Next
            Case GetType(System.Windows.Forms.CheckBox)
                myRegister = ControlDictionary(controlItem.Name)
                commandList.Add(myRegister)
                Dim ctrlCheck As CheckBox = CType(controlItem, CheckBox)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, myRegister, Bln2Int(ctrlCheck.Checked))
            Case GetType(System.Windows.Forms.NumericUpDown)
                If (controlItem.Name = nudPowerManagement.Name) Then
                    Dim tmp_15_0, tmp_31_16, tmp_47_32 As Integer
                    ' Splits the spinner value back into three 16-bit parts, undoing the weighting
                    ' in RefreshForm. For 4295098371, Mod 65536 gives 3; \ 65536 then Mod 65536
                    ' gives 2; \ 4294967296 gives 1.
                    tmp_15_0 = CInt(nudPowerManagement.Value Mod 65536)
                    tmp_31_16 = CInt((nudPowerManagement.Value \ 65536) Mod 65536)
                    tmp_47_32 = CInt(nudPowerManagement.Value \ 4294967296L)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PM_LP_OVERRIDE_15_0, tmp_15_0)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PM_LP_OVERRIDE_31_16, tmp_31_16)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PM_LP_OVERRIDE_47_32, tmp_47_32)
                    ' The three parts are queued low to high, after their stored values have been
                    ' updated.
                    commandList.Add(SierraBRegisterModule.SierraB.PM_LP_OVERRIDE_15_0)
                    commandList.Add(SierraBRegisterModule.SierraB.PM_LP_OVERRIDE_31_16)
                    commandList.Add(SierraBRegisterModule.SierraB.PM_LP_OVERRIDE_47_32)
                Else
                    Dim myVal As Integer
                    myRegister = ControlDictionary(controlItem.Name)
                    commandList.Add(myRegister)
                    ' Inverse of the display formula: code = (value - Offset) / Delta. CType to
                    ' Integer rounds to the nearest integer, with ties to even. With Offset 1 and
                    ' Delta 0.5, a value of 3.3 gives 4.6 and stores 5.
                    myVal = CType(((Convert.ToSingle(DirectCast(controlItem, NumericUpDown).Value) - myRegister.Offset) / myRegister.Delta), Integer)
                    ' Before storing, Int2UInt converts a negative code to its unsigned form over
                    ' the field's Length bits, matching the UInt2Int decoding used on refresh.
                    If (myVal < 0) Then
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, myRegister, Int2UInt(myVal, myRegister.Length))
                    Else
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, myRegister, myVal)
                    End If
                End If

            Case GetType(System.Windows.Forms.ComboBox)

                If (controlItem.Name = cboCatFault.Name) Then
                    myRegister = ControlDictionary(controlItem.Name)

                    commandList.Add(myRegister)

                    Dim ctrlCombo As ComboBox = CType(controlItem, ComboBox)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, myRegister, ctrlCombo.SelectedIndex)
                Else

                    myRegister = ControlDictionary(controlItem.Name)
                    commandList.Add(myRegister)
                    Dim ctrlCombo As ComboBox = CType(controlItem, ComboBox)

                    If (controlItem.Name = cboShutdownWait.Name) Then
                        ' Same self-inverse mapping as in RefreshForm: index 0 stores 1 and index
                        ' 1 stores 0.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, myRegister, ((ctrlCombo.SelectedIndex + 1) Mod 2))
                    Else
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, myRegister, ctrlCombo.SelectedIndex)
                    End If
                End If

            ' TextBox fields are display-only: nothing is stored or queued for them, so the trim
            ' value is never written from this form.
            Case GetType(System.Windows.Forms.TextBox)
            Case Else
        End Select
    End Sub


    ''' <summary>
    ''' Opens the help document registered for the engineering form.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        LaunchHelpFile(SierraBHelpDocuments.Engineering)
    End Sub

End Class
