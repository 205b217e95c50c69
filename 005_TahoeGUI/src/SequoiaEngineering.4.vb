' Links each setting control on this engineering form to a register definition and copies values
' both ways between the controls and the stored register values of the selected device.
' BuildControlDictionary keys each register by its control's Name, and both tree walks look
' controls up through that dictionary, so it has to be filled before either walk runs. RefreshForm
' records the selected group and device and then loads every reachable control from the stored
' values. UpdateRegisters walks the same tree to store control values and collect their registers,
' then bulk-writes that list to the device and reads it back, using the indexes RefreshForm last
' recorded.
Partial Public Class SequoiaEngineering
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keys are the controls' Name strings, and each tree walk looks up controlItem.Name here.
    ''' Every CheckBox, NumericUpDown, ComboBox and TextBox the walks reach must have an entry,
    ''' except nudPowerManagement, which is handled by name. Loop A controls map to LP0 registers.
    ''' </summary>
    Private Sub BuildControlDictionary()
        ControlDictionary.Add(cboLoopAPfmStartHigh.Name, SequoiaRegisterModule.Sequoia.LP0_PFM_EN_START_HIGH)
        ControlDictionary.Add(nudLoopAPfmTonScaleRatio.Name, SequoiaRegisterModule.Sequoia.LP0_PFM_TON_SCALE_THIZ_RATIO)
        ControlDictionary.Add(chkLoopAPfmTonScaleEn.Name, SequoiaRegisterModule.Sequoia.LP0_PFM_TON_SCALE_EN)
        ControlDictionary.Add(nudLoopAIbalFaultFilter.Name, SequoiaRegisterModule.Sequoia.LP0_IBAL_FAULT_KFP_INDEX)
        ControlDictionary.Add(cboLoopAFaultInteg.Name, SequoiaRegisterModule.Sequoia.LP0_IBAL_INTEG_THRESH)
        ControlDictionary.Add(nudLoopAIbalFaultThreshold.Name, SequoiaRegisterModule.Sequoia.LP0_IBAL_FAULT_THRESH)
        ControlDictionary.Add(nudLoopAPhaseFault.Name, SequoiaRegisterModule.Sequoia.LP0_PH_FAULT_DI)
        ControlDictionary.Add(chkLoopAPhaseFault.Name, SequoiaRegisterModule.Sequoia.LP0_PHASE_FAULT_EN)
        ControlDictionary.Add(cboLoopAPhaseLocalDrop.Name, SequoiaRegisterModule.Sequoia.LP0_PWM_VALID_CLR_AUTO)
        ControlDictionary.Add(cboLoopAPhaseLocalAdd.Name, SequoiaRegisterModule.Sequoia.LP0_PWM_VALID_SET_AUTO)
        ControlDictionary.Add(cboLoopAPhaseGlobalDrop.Name, SequoiaRegisterModule.Sequoia.LP0_PH_DROP_SET_SEL)
        ControlDictionary.Add(cboLoopAPhaseGlobalAdd.Name, SequoiaRegisterModule.Sequoia.LP0_PH_ADD_SET_SEL)
        ControlDictionary.Add(chkLoopAIgnorIvid.Name, SequoiaRegisterModule.Sequoia.LP0_PD_IGNORE_IVID)
        ControlDictionary.Add(cboLoopAVstart.Name, SequoiaRegisterModule.Sequoia.LP0_VSTART)
        ControlDictionary.Add(cboLoopAOuvpDisabled.Name, SequoiaRegisterModule.Sequoia.LP0_OUVP_VOUT_MIN)
        ControlDictionary.Add(nudLoopAMaxDuty.Name, SequoiaRegisterModule.Sequoia.LP0_DUTY_LIMIT_LOWV)
        ControlDictionary.Add(cboLoopAVoutLow.Name, SequoiaRegisterModule.Sequoia.LP0_VOUT_LOWV_THRESH)

        ' Loop B repeats the Loop A list in the same order, mapped to the LP1 registers.
        ControlDictionary.Add(cboLoopBPfmStartHigh.Name, SequoiaRegisterModule.Sequoia.LP1_PFM_EN_START_HIGH)
        ControlDictionary.Add(nudLoopBPfmTonScaleRatio.Name, SequoiaRegisterModule.Sequoia.LP1_PFM_TON_SCALE_THIZ_RATIO)
        ControlDictionary.Add(chkLoopBPfmTonScaleEn.Name, SequoiaRegisterModule.Sequoia.LP1_PFM_TON_SCALE_EN)
        ControlDictionary.Add(nudLoopBIbalFaultFilter.Name, SequoiaRegisterModule.Sequoia.LP1_IBAL_FAULT_KFP_INDEX)
        ControlDictionary.Add(cboLoopBFaultInteg.Name, SequoiaRegisterModule.Sequoia.LP1_IBAL_INTEG_THRESH)
        ControlDictionary.Add(nudLoopBIbalFaultThreshold.Name, SequoiaRegisterModule.Sequoia.LP1_IBAL_FAULT_THRESH)
        ControlDictionary.Add(nudLoopBPhaseFault.Name, SequoiaRegisterModule.Sequoia.LP1_PH_FAULT_DI)
        ControlDictionary.Add(chkLoopBPhaseFault.Name, SequoiaRegisterModule.Sequoia.LP1_PHASE_FAULT_EN)
        ControlDictionary.Add(cboLoopBPhaseLocalDrop.Name, SequoiaRegisterModule.Sequoia.LP1_PWM_VALID_CLR_AUTO)
        ControlDictionary.Add(cboLoopBPhaseLocalAdd.Name, SequoiaRegisterModule.Sequoia.LP1_PWM_VALID_SET_AUTO)
        ControlDictionary.Add(cboLoopBPhaseGlobalDrop.Name, SequoiaRegisterModule.Sequoia.LP1_PH_DROP_SET_SEL)
        ControlDictionary.Add(cboLoopBPhaseGlobalAdd.Name, SequoiaRegisterModule.Sequoia.LP1_PH_ADD_SET_SEL)
        ControlDictionary.Add(chkLoopBIgnorIvid.Name, SequoiaRegisterModule.Sequoia.LP1_PD_IGNORE_IVID)
        ControlDictionary.Add(cboLoopBVstart.Name, SequoiaRegisterModule.Sequoia.LP1_VSTART)
        ControlDictionary.Add(cboLoopBOuvpDisabled.Name, SequoiaRegisterModule.Sequoia.LP1_OUVP_VOUT_MIN)
        ControlDictionary.Add(nudLoopBMaxDuty.Name, SequoiaRegisterModule.Sequoia.LP1_DUTY_LIMIT_LOWV)
        ControlDictionary.Add(cboLoopBVoutLow.Name, SequoiaRegisterModule.Sequoia.LP1_VOUT_LOWV_THRESH)

        ' Device-wide settings that are not tied to either loop.
        ControlDictionary.Add(nudDataRdyWinStart.Name, SequoiaRegisterModule.Sequoia.DATA_RDY_WIN_START)
        ControlDictionary.Add(nudSvidWdt.Name, SequoiaRegisterModule.Sequoia.WDT_CFG)
        ControlDictionary.Add(chkPfmCompAddEn.Name, SequoiaRegisterModule.Sequoia.PFM_COMP_ADD_EN)
        ControlDictionary.Add(chkAtrhImmeAddEn.Name, SequoiaRegisterModule.Sequoia.ATRH_IMMEDIATE_ADD_EN)
        ControlDictionary.Add(chkPfmImmeExit.Name, SequoiaRegisterModule.Sequoia.PFM_EN_IMMEDIATE_EXIT)
        ControlDictionary.Add(cboTsPulseMode.Name, SequoiaRegisterModule.Sequoia.TS_PULSE_MODE)
        ControlDictionary.Add(cboFaaultErrorRatio.Name, SequoiaRegisterModule.Sequoia.ERR_RATIO_SEL)
        ControlDictionary.Add(cboCatFault.Name, SequoiaRegisterModule.Sequoia.CATFAULT_OOVP_EN)
        ControlDictionary.Add(nudLsfetBodyDiode.Name, SequoiaRegisterModule.Sequoia.VBODY_LSFET)
        ControlDictionary.Add(cboShutdownWait.Name, SequoiaRegisterModule.Sequoia.BYPASS_SHUTDOWN_WAIT)
        ControlDictionary.Add(cboFaultLpfNumFsw.Name, SequoiaRegisterModule.Sequoia.FAULT_LPF_NUM_FSW)
        ControlDictionary.Add(nudPtatPwlSlope.Name, SequoiaRegisterModule.Sequoia.PTAT_PWL_SLOPE)
        ControlDictionary.Add(nudPtat0cCode.Name, SequoiaRegisterModule.Sequoia.PTAT_0C_CODE)
        ControlDictionary.Add(chkTmonWaitOK.Name, SequoiaRegisterModule.Sequoia.WAIT_FOR_TEMP_OK)
        ControlDictionary.Add(nudPtatMinCode.Name, SequoiaRegisterModule.Sequoia.PTAT_MIN_CODE)
        ControlDictionary.Add(cboXaddr2.Name, SequoiaRegisterModule.Sequoia.XV_PINSET2_MEAS)
        ControlDictionary.Add(cboXaddr1.Name, SequoiaRegisterModule.Sequoia.XV_PINSET1_MEAS)
        ControlDictionary.Add(cboI2cLogicLevel.Name, SequoiaRegisterModule.Sequoia.I2C_EN_3V3)
        ' UpdateRegisters has an empty TextBox branch, so this register is only displayed by this
        ' form and is never queued for a write.
        ControlDictionary.Add(txtI2cAddrBaseTrim.Name, SequoiaRegisterModule.Sequoia.XV_SADDR_BASE_TRIM)
        ControlDictionary.Add(nudI2cAddrBase.Name, SequoiaRegisterModule.Sequoia.SADDR_BASE)
        ControlDictionary.Add(cboI2cAddrBaseSelection.Name, SequoiaRegisterModule.Sequoia.USE_TRIM_XV_SADDR)
        ControlDictionary.Add(cboI2cResync.Name, SequoiaRegisterModule.Sequoia.I2C_RESYNC_ON_START)
        ControlDictionary.Add(cboI2cWatchdog.Name, SequoiaRegisterModule.Sequoia.WDT_CLK_HIGH_ENABLE)
    End Sub

    ''' <summary>
    ''' Reads the selection from GlobalVariables into the form's own index fields, which
    ''' UpdateRegisters reuses. It then retitles the form and loads every control. Any exception
    ''' ends the whole refresh silently, so controls after the failing one keep their old values.
    ''' </summary>
    Private Sub RefreshForm()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        Try
            ' -1 means no device is selected: the title and controls are left unchanged.
            If SelectedDeviceIndex <> -1 Then
                If GlobalVariables.Use8BitAddress Then
                    ' Doubling shifts the 7-bit address into 8-bit form, e.g. 0x28 is shown as
                    ' 0x50. PadLeft keeps two digits, so 0x5 is shown as 05.
                    Text = "Engineering - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
                Else
                    Text = "Engineering - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
                End If

                ' Only the direct children of each top-level page are passed in; the overload
                ' descends into nested TabControls and GroupBoxes.
                For Each tabItem As TabPage In tbcTopLevel.TabPages
                    For Each controlItem As Control In tabItem.Controls
                        RefreshForm(controlItem)
                    Next
                Next
            End If

        Catch ex As Exception
            'Don't freak out. This code tends to trip early on because the form is initially drawn before the .AllDevice List
            'has been populated.
        End Try
    End Sub

    ''' <summary>
    ''' Dispatches on the exact runtime type because it compares with =, so a subclass of any listed
    ''' control type matches no branch and is skipped. Containers other than TabControl and GroupBox
    ''' are also not entered. A leaf control with no dictionary entry makes Item throw, and the
    ''' caller's Catch stops the whole refresh.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        Dim ControlType As Type = controlItem.GetType
        Dim currentRegister As RegisterClass

        If ControlType = GetType(TabControl) Then
            'Recursive routine: calls itself, until a "non-container" is achieved.
            Dim thisTabControl As TabControl = controlItem
            For Each tabItem As TabPage In thisTabControl.TabPages
                For Each nestedControlItem As Control In tabItem.Controls
                    RefreshForm(nestedControlItem)
                Next
            Next
        ElseIf ControlType = GetType(GroupBox) Then
            Dim thisGroupBox As GroupBox = controlItem
            For Each nestedControlItem As Control In thisGroupBox.Controls
                RefreshForm(nestedControlItem)
            Next
        ElseIf ControlType = GetType(CheckBox) Then
            Dim thisCheckBox As CheckBox
            ' The stored integer is turned into Checked through Int2Bln.
            currentRegister = ControlDictionary.Item(controlItem.Name)
            thisCheckBox = controlItem
            thisCheckBox.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister))
        ElseIf ControlType = GetType(NumericUpDown) Then
            ' nudPowerManagement shows one 48-bit value built from three 16-bit registers, and its
            ' Minimum, Maximum and Increment are not taken from a register. Example: words 1, 2
            ' and 3 give 1 + 2×65536 + 3×4294967296 = 12885032961.
            If controlItem.Name = nudPowerManagement.Name Then
                Dim thisPM_LP_OVERRIDE As NumericUpDown = nudPowerManagement
                Dim val15_0 As Long = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.PM_LP_OVERRIDE_15_0)
                ' The Long literals make the multiplication run in Long, so upper words cannot
                ' overflow a 32-bit Integer.
                Dim val31_16 As Long = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.PM_LP_OVERRIDE_31_16) * 65536L
                Dim val47_32 As Long = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.PM_LP_OVERRIDE_47_32) * 4294967296L

                SetValue(thisPM_LP_OVERRIDE, val15_0 + val31_16 + val47_32)
            Else
                currentRegister = ControlDictionary.Item(controlItem.Name)
                Dim thisNumericUpDown As NumericUpDown = controlItem

                ' Range and step come from the register definition and are set before the value is
                ' assigned.
                thisNumericUpDown.Minimum = currentRegister.Min
                thisNumericUpDown.Maximum = currentRegister.Max
                thisNumericUpDown.Increment = currentRegister.Delta

                ' A raw field becomes a physical value as raw × Delta + Offset. For example, raw
                ' 10 with Delta 0.5 and Offset 1 shows 6. For signed registers, the raw value
                ' first goes through UInt2Int with the field's Length.
                If currentRegister.Signed Then
                    SetValue(thisNumericUpDown, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister), currentRegister.Length) * currentRegister.Delta + currentRegister.Offset)
                Else
                    SetValue(thisNumericUpDown, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister) * currentRegister.Delta + currentRegister.Offset)
                End If
            End If

        ElseIf ControlType = GetType(ComboBox) Then
            'find this Register Class object
            currentRegister = ControlDictionary.Item(controlItem.Name)

            'set the value of the control
            Dim thisComboBox As ComboBox = controlItem

            'Because we have reserved space in the combo boxes for unimplemented bits, we need to handle a direct indexing differently
            'depending on the control.
            Try
                ' Because this If is separate from the next one, cboCatFault also reaches the Else
                ' branch below and gets the same raw index assigned again.
                If controlItem.Name = cboCatFault.Name Then
                    thisComboBox.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister)
                End If
                If controlItem.Name = cboShutdownWait.Name Then
                    ' The list order is the reverse of the register: raw 0 selects index 1, and
                    ' raw 1 selects index 0. Mod 2 keeps any raw value within those two indexes.
                    thisComboBox.SelectedIndex = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister) + 1) Mod 2
                Else
                    ' The raw value is used directly as the list index. A value past the last item
                    ' makes the SelectedIndex setter throw, which lands in the Catch.
                    thisComboBox.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister)
                End If

            Catch ex As Exception
                ' Clears the selection and marks the control through SetError instead of letting
                ' the exception end the refresh.
                thisComboBox.SelectedIndex = -1
                SetError(thisComboBox, "Select a valid item")
            End Try
        ElseIf ControlType = GetType(TextBox) Then
            'find this Register Class object
            currentRegister = ControlDictionary.Item(controlItem.Name)

            'Calculate a physical value and set this control.
            Dim thisTextBox As TextBox = controlItem
            ' Hex gives uppercase digits with no prefix or padding.
            thisTextBox.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister))
        End If

        'Finally, reset the form. This function is called after the device writes its register values, so we
        'want to warn the user that the current values are on the device.
        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' Builds the register list from the controls, writes it, and reads the same list back only if
    ''' the write returned 0. The stored values therefore end up matching what the device reports.
    ''' Result 0 clears the button error, -1 is reported as a USB connection problem, and any other
    ''' code is reported as an I2C interruption.
    ''' </summary>
    Private Sub UpdateRegisters()
        Dim RegisterList As New List(Of RegisterClass)
        Dim CommandResult As Integer

        'Update the NVM array with the current contents of the TabPages.
        For Each tabItem As TabPage In tbcTopLevel.TabPages
            ' Only the direct children of each top-level page are passed in; the overload handles
            ' the nesting.
            For Each controlItem As Control In tabItem.Controls
                UpdateRegisters(controlItem, RegisterList)
            Next
        Next

        'Send a command to the USB board, execute a bulk write of the register address list.
        CommandResult = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegisterList)

        'If the write is successful, read back the values and update the equivalent value in the NVM array.
        If CommandResult = 0 Then
            ' Reuses the list that was just written, so exactly the written registers are
            ' refreshed.
            CommandResult = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegisterList)
        End If

        ' An empty string clears the error icon on btnWrite.
        If CommandResult = 0 Then
            'If the value correctly read back, then display a success message. Otherwise, inform the user of an error.
            errWriteButton.SetError(btnWrite, "")
        ElseIf CommandResult = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub

    ''' <summary>
    ''' Mirrors RefreshForm's exact-type dispatch. Each leaf control appends its register to
    ''' commandList in tree order and stores the control's raw value with UpdateRegisterValue. A
    ''' leaf without a dictionary entry makes Item throw here.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim ControlType As Type = controlItem.GetType
        Dim currentRegister As RegisterClass

        If ControlType = GetType(TabControl) Then
            'Recursive routine: calls itself, until a "non-container" is achieved.
            Dim thisTabControl As TabControl = controlItem
            For Each tabItem As TabPage In thisTabControl.TabPages
                For Each nestedControlItem As Control In tabItem.Controls
                    UpdateRegisters(nestedControlItem, commandList)
                Next
            Next
        ElseIf ControlType = GetType(GroupBox) Then
            Dim thisGroupBox As GroupBox = controlItem
            For Each nestedControlItem As Control In thisGroupBox.Controls
                UpdateRegisters(nestedControlItem, commandList)
            Next
        ElseIf ControlType = GetType(CheckBox) Then
            Dim controlName As String = controlItem.Name
            Dim thisCheckBox As CheckBox
            currentRegister = ControlDictionary.Item(controlItem.Name)

            commandList.Add(currentRegister)

            thisCheckBox = controlItem
            ' Bln2Int turns Checked back into the stored integer.
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister, Bln2Int(thisCheckBox.Checked))
        ElseIf ControlType = GetType(NumericUpDown) Then
            If controlItem.Name = nudPowerManagement.Name Then
                ' Splits the 48-bit value into three 16-bit words, which reverses the combining
                ' step in RefreshForm: 12885032961 gives 1, 2 and 3.
                Dim val15_0 As Integer = Convert.ToInt32(nudPowerManagement.Value Mod 65536)
                Dim val31_16 As Integer = Convert.ToInt32((nudPowerManagement.Value \ 65536) Mod 65536)
                Dim val47_32 As Integer = Convert.ToInt32(nudPowerManagement.Value \ 4294967296L)

                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.PM_LP_OVERRIDE_15_0, val15_0)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.PM_LP_OVERRIDE_31_16, val31_16)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.PM_LP_OVERRIDE_47_32, val47_32)

                ' All three words are queued so the whole 48-bit value is written and read back
                ' together.
                commandList.Add(SequoiaRegisterModule.Sequoia.PM_LP_OVERRIDE_15_0)
                commandList.Add(SequoiaRegisterModule.Sequoia.PM_LP_OVERRIDE_31_16)
                commandList.Add(SequoiaRegisterModule.Sequoia.PM_LP_OVERRIDE_47_32)
            Else

                currentRegister = ControlDictionary.Item(controlItem.Name)

                commandList.Add(currentRegister)
                ' Reverses the refresh scaling: (value − Offset) / Delta, so 6 with Offset 1 and
                ' Delta 0.5 gives raw 10. Assigning the Single result to an Integer rounds to the
                ' nearest whole number, with halves going to the even number.
                Dim intData As Integer = (Convert.ToSingle(CType(controlItem, NumericUpDown).Value) - currentRegister.Offset) / currentRegister.Delta

                ' A negative raw value, which is only possible for signed fields, is re-encoded
                ' through Int2UInt with the field's Length before it is stored.
                If intData < 0 Then
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister, Int2UInt(intData, currentRegister.Length))
                Else
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister, intData)
                End If
            End If
        ElseIf ControlType = GetType(ComboBox) Then
            ' cboCatFault stores its index directly. An empty selection (-1) is passed through
            ' unchanged.
            If controlItem.Name = cboCatFault.Name Then
                currentRegister = ControlDictionary.Item(controlItem.Name)
                commandList.Add(currentRegister)
                Dim thisComboBox As ComboBox = controlItem
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister, thisComboBox.SelectedIndex)
            Else
                currentRegister = ControlDictionary.Item(controlItem.Name)
                commandList.Add(currentRegister)

                Dim thisComboBox As ComboBox = controlItem

                If controlItem.Name = cboShutdownWait.Name Then
                    ' Reverses the refresh mapping: index 0 stores 1, and index 1 stores 0. An
                    ' empty selection (-1) stores 0.
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister, (thisComboBox.SelectedIndex + 1) Mod 2)
                Else
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister, thisComboBox.SelectedIndex)
                End If
            End If
        ElseIf ControlType = GetType(TextBox) Then

        End If
    End Sub

    ''' <summary>
    ''' Opens the help document registered for the Engineering form.
    ''' </summary>
    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        Call HelpDocuments.LaunchHelpFile(SequoiaHelpDocumentsModule.SequoiaHelpDocuments.Engineering)
    End Sub
End Class
