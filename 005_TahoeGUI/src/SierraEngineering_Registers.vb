' Option Strict Off lets the implicit narrowing conversions below compile, such as Decimal to
' Integer and Long to Decimal. The engineering page links each on-screen control to a device
' register through ControlDictionary, keyed by control name. RefreshForm walks every tab page
' recursively and copies cached register values into check boxes, numeric boxes, combo boxes and
' text boxes. UpdateRegisters walks the same control tree the other way: it writes control values
' into the register cache, collects the touched registers, writes that list to the device and
' reads it back. The group and device indices that RefreshForm copies from GlobalVariables are
' reused by UpdateRegisters, so a refresh must come before a write.
Option Strict Off
Option Explicit On

Imports TahoeGUI
Partial Public Class SierraEngineering
    Inherits System.Windows.Forms.Form

    'DESCRIPTION: Engineering Control Page


#Region "REGISTER_DICTIONARY"
    ''' <summary>
    ''' Fills ControlDictionary with control names as keys and register descriptors as values. Every
    ''' check box, combo box, text box and numeric box inside the tab pages needs an entry here,
    ''' except nudPowerManagement, because both walks look them up by Name. Loop A controls map to
    ''' LP0 registers and loop B controls map to the matching LP1 registers, in the same order.
    ''' </summary>
    Private Sub BuildControlDictionary()
        ControlDictionary.Add(cboLoopAPfmStartHigh.Name, SierraRegisterModule.Sierra.LP0_PFM_EN_START_HIGH)
        ControlDictionary.Add(nudLoopAPfmTonScaleRatio.Name, SierraRegisterModule.Sierra.LP0_PFM_TON_SCALE_THIZ_RATIO)
        ControlDictionary.Add(chkLoopAPfmTonScaleEn.Name, SierraRegisterModule.Sierra.LP0_PFM_TON_SCALE_EN)
        ControlDictionary.Add(nudLoopAIbalFaultFilter.Name, SierraRegisterModule.Sierra.LP0_IBAL_FAULT_KFP_INDEX)
        ControlDictionary.Add(cboLoopAFaultInteg.Name, SierraRegisterModule.Sierra.LP0_IBAL_INTEG_THRESH)
        ControlDictionary.Add(nudLoopAIbalFaultThreshold.Name, SierraRegisterModule.Sierra.LP0_IBAL_FAULT_THRESH)
        ControlDictionary.Add(nudLoopAPhaseFault.Name, SierraRegisterModule.Sierra.LP0_PH_FAULT_DI)
        ControlDictionary.Add(chkLoopAPhaseFault.Name, SierraRegisterModule.Sierra.LP0_PHASE_FAULT_EN)
        ControlDictionary.Add(cboLoopAPhaseLocalDrop.Name, SierraRegisterModule.Sierra.LP0_PWM_VALID_CLR_AUTO)
        ControlDictionary.Add(cboLoopAPhaseLocalAdd.Name, SierraRegisterModule.Sierra.LP0_PWM_VALID_SET_AUTO)
        ControlDictionary.Add(cboLoopAPhaseGlobalDrop.Name, SierraRegisterModule.Sierra.LP0_PH_DROP_SET_SEL)
        ControlDictionary.Add(cboLoopAPhaseGlobalAdd.Name, SierraRegisterModule.Sierra.LP0_PH_ADD_SET_SEL)
        ControlDictionary.Add(chkLoopAIgnorIvid.Name, SierraRegisterModule.Sierra.LP0_PD_IGNORE_IVID)
        ControlDictionary.Add(cboLoopAVstart.Name, SierraRegisterModule.Sierra.LP0_VSTART)
        ControlDictionary.Add(cboLoopAOuvpDisabled.Name, SierraRegisterModule.Sierra.LP0_OUVP_VOUT_MIN)
        ControlDictionary.Add(nudLoopAMaxDuty.Name, SierraRegisterModule.Sierra.LP0_DUTY_LIMIT_LOWV)
        ControlDictionary.Add(cboLoopAVoutLow.Name, SierraRegisterModule.Sierra.LP0_VOUT_LOWV_THRESH)
        ControlDictionary.Add(cboLoopBPfmStartHigh.Name, SierraRegisterModule.Sierra.LP1_PFM_EN_START_HIGH)
        ControlDictionary.Add(nudLoopBPfmTonScaleRatio.Name, SierraRegisterModule.Sierra.LP1_PFM_TON_SCALE_THIZ_RATIO)
        ControlDictionary.Add(chkLoopBPfmTonScaleEn.Name, SierraRegisterModule.Sierra.LP1_PFM_TON_SCALE_EN)
        ControlDictionary.Add(nudLoopBIbalFaultFilter.Name, SierraRegisterModule.Sierra.LP1_IBAL_FAULT_KFP_INDEX)
        ControlDictionary.Add(cboLoopBFaultInteg.Name, SierraRegisterModule.Sierra.LP1_IBAL_INTEG_THRESH)
        ControlDictionary.Add(nudLoopBIbalFaultThreshold.Name, SierraRegisterModule.Sierra.LP1_IBAL_FAULT_THRESH)
        ControlDictionary.Add(nudLoopBPhaseFault.Name, SierraRegisterModule.Sierra.LP1_PH_FAULT_DI)
        ControlDictionary.Add(chkLoopBPhaseFault.Name, SierraRegisterModule.Sierra.LP1_PHASE_FAULT_EN)
        ControlDictionary.Add(cboLoopBPhaseLocalDrop.Name, SierraRegisterModule.Sierra.LP1_PWM_VALID_CLR_AUTO)
        ControlDictionary.Add(cboLoopBPhaseLocalAdd.Name, SierraRegisterModule.Sierra.LP1_PWM_VALID_SET_AUTO)
        ControlDictionary.Add(cboLoopBPhaseGlobalDrop.Name, SierraRegisterModule.Sierra.LP1_PH_DROP_SET_SEL)
        ControlDictionary.Add(cboLoopBPhaseGlobalAdd.Name, SierraRegisterModule.Sierra.LP1_PH_ADD_SET_SEL)
        ControlDictionary.Add(chkLoopBIgnorIvid.Name, SierraRegisterModule.Sierra.LP1_PD_IGNORE_IVID)
        ControlDictionary.Add(cboLoopBVstart.Name, SierraRegisterModule.Sierra.LP1_VSTART)
        ControlDictionary.Add(cboLoopBOuvpDisabled.Name, SierraRegisterModule.Sierra.LP1_OUVP_VOUT_MIN)
        ControlDictionary.Add(nudLoopBMaxDuty.Name, SierraRegisterModule.Sierra.LP1_DUTY_LIMIT_LOWV)
        ControlDictionary.Add(cboLoopBVoutLow.Name, SierraRegisterModule.Sierra.LP1_VOUT_LOWV_THRESH)
        ' The entries from here down are device-wide settings, not per-loop ones.
        ControlDictionary.Add(nudDataRdyWinStart.Name, SierraRegisterModule.Sierra.DATA_RDY_WIN_START)
        ControlDictionary.Add(nudSvidWdt.Name, SierraRegisterModule.Sierra.WDT_CFG)
        ControlDictionary.Add(chkPfmCompAddEn.Name, SierraRegisterModule.Sierra.PFM_COMP_ADD_EN)
        ControlDictionary.Add(chkAtrhImmeAddEn.Name, SierraRegisterModule.Sierra.ATRH_IMMEDIATE_ADD_EN)
        ControlDictionary.Add(chkPfmImmeExit.Name, SierraRegisterModule.Sierra.PFM_EN_IMMEDIATE_EXIT)
        ControlDictionary.Add(cboTsPulseMode.Name, SierraRegisterModule.Sierra.TS_PULSE_MODE)
        ControlDictionary.Add(cboFaaultErrorRatio.Name, SierraRegisterModule.Sierra.ERR_RATIO_SEL)
        ControlDictionary.Add(cboCatFault.Name, SierraRegisterModule.Sierra.CATFAULT_OOVP_EN)
        ControlDictionary.Add(nudLsfetBodyDiode.Name, SierraRegisterModule.Sierra.VBODY_LSFET)
        ControlDictionary.Add(cboShutdownWait.Name, SierraRegisterModule.Sierra.BYPASS_SHUTDOWN_WAIT)
        ControlDictionary.Add(cboFaultLpfNumFsw.Name, SierraRegisterModule.Sierra.FAULT_LPF_NUM_FSW)
        ControlDictionary.Add(nudPtatPwlSlope.Name, SierraRegisterModule.Sierra.PTAT_PWL_SLOPE)
        ControlDictionary.Add(nudPtat0cCode.Name, SierraRegisterModule.Sierra.PTAT_0C_CODE)
        ControlDictionary.Add(chkTmonWaitOK.Name, SierraRegisterModule.Sierra.WAIT_FOR_TEMP_OK)
        ControlDictionary.Add(nudPtatMinCode.Name, SierraRegisterModule.Sierra.PTAT_MIN_CODE)
        ControlDictionary.Add(cboXaddr2.Name, SierraRegisterModule.Sierra.XV_PINSET2_MEAS)
        ControlDictionary.Add(cboXaddr1.Name, SierraRegisterModule.Sierra.XV_PINSET1_MEAS)
        ControlDictionary.Add(cboI2cLogicLevel.Name, SierraRegisterModule.Sierra.I2C_EN_3V3)
        ' This text box is only displayed, as hex. UpdateRegisters skips text boxes, so its
        ' register is never written from this page.
        ControlDictionary.Add(txtI2cAddrBaseTrim.Name, SierraRegisterModule.Sierra.XV_SADDR_BASE_TRIM)
        ControlDictionary.Add(nudI2cAddrBase.Name, SierraRegisterModule.Sierra.SADDR_BASE)
        ControlDictionary.Add(cboI2cAddrBaseSelection.Name, SierraRegisterModule.Sierra.USE_TRIM_XV_SADDR)
        ControlDictionary.Add(cboI2cResync.Name, SierraRegisterModule.Sierra.I2C_RESYNC_ON_START)
        ControlDictionary.Add(cboI2cWatchdog.Name, SierraRegisterModule.Sierra.WDT_CLK_HIGH_ENABLE)
    End Sub
#End Region

#Region "METHODS"

#Region "PRIVATE"

#Region "FORM_REFRESH"
    ''' <summary>
    ''' Copies the global selection into the form's fields first, because the title and every
    ''' register lookup below depend on them.
    ''' </summary>
    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ' The 8-bit form is the stored address doubled, which is a left shift by one. For example,
        ' i2cAddress 0x30 shows as 0x60. PadLeft keeps two digits, so 0x5 shows as 0x05.
        If (GlobalVariables.Use8BitAddress) Then
            Me.Text = "Engineering - 0x" + Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
        Else
            Me.Text = "Engineering - 0x" + Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
        End If

        ' Only the direct children of each top-level page are visited here. The overload below
        ' recurses into nested tab controls and group boxes.
        For Each tabItem As TabPage In tbcTopLevel.TabPages
            For Each controlItem As Control In tabItem.Controls
                RefreshForm(controlItem)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Dispatches on the exact runtime type, so a subclass of one of these controls matches no
    ''' branch. Labels, buttons and other unmatched types are left unchanged. Containers recurse,
    ''' and leaf controls load their value from the cached register that ControlDictionary maps them
    ''' to.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        Dim currentRetType As Type = controlItem.GetType()

        If currentRetType Is GetType(TabControl) Then
            Dim tabCtrl As TabControl = CType(controlItem, TabControl)

            For Each tabItem As TabPage In tabCtrl.TabPages
                For Each subVar As Control In tabItem.Controls
                    RefreshForm(subVar)
                Next
            Next
        ElseIf currentRetType Is GetType(GroupBox) Then
            Dim groupCtrl As GroupBox = CType(controlItem, GroupBox)

            For Each subVar As Control In groupCtrl.Controls
                RefreshForm(subVar)
            Next
        ElseIf currentRetType Is GetType(CheckBox) Then
            Dim register As RegisterClass

            register = ControlDictionary.Item(controlItem.Name)
            CType(controlItem, CheckBox).Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register))
        ElseIf currentRetType Is GetType(NumericUpDown) Then
            ' nudPowerManagement has no dictionary entry. Its value is one number spread across
            ' three 16-bit registers: lsb + nsb·65536 + msb·2^32. For example, registers 1, 2 and
            ' 3 give 1 + 131072 + 12884901888 = 12885032961. CLng comes before the multiply so the
            ' product is computed as a Long.
            If controlItem.Name = nudPowerManagement.Name Then
                Dim numCtrl As NumericUpDown = nudPowerManagement
                Dim lsb As Long
                Dim nsb As Long
                Dim msb As Long
                lsb = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.PM_LP_OVERRIDE_15_0)
                nsb = CLng(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.PM_LP_OVERRIDE_31_16)) * 65536
                msb = CLng(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.PM_LP_OVERRIDE_47_32)) * 4294967296

                SetValue(numCtrl, lsb + nsb + msb)
            Else
                Dim register As RegisterClass
                register = ControlDictionary.Item(controlItem.Name)

                Dim numCtrl As NumericUpDown = CType(controlItem, NumericUpDown)

                ' Range and step come from the register descriptor before the value is assigned,
                ' so the control's limits follow the register.
                numCtrl.Minimum = register.Min
                numCtrl.Maximum = register.Max
                numCtrl.Increment = register.Delta

                ' Displayed value = raw·Delta + Offset. For example, raw 10 with Delta 0.5 and
                ' Offset 1 shows as 6. For signed registers, the raw field first goes through
                ' UInt2Int with the register's bit Length.
                If (register.Signed) Then
                    SetValue(numCtrl, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register), register.Length) * register.Delta + register.Offset)
                Else
                    SetValue(numCtrl, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register) * register.Delta + register.Offset)
                End If
            End If
        ElseIf currentRetType Is GetType(ComboBox) Then
            Dim register As RegisterClass

            register = ControlDictionary.Item(controlItem.Name)

            Dim comboCtrl As ComboBox = CType(controlItem, ComboBox)

            Try
                If controlItem.Name = cboCatFault.Name Then
                    comboCtrl.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register)
                End If
                ' This combo's list is in the opposite order to the register. (v + 1) Mod 2 maps
                ' register 0 to index 1 and register 1 to index 0.
                If controlItem.Name = cboShutdownWait.Name Then
                    comboCtrl.SelectedIndex = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register) + 1) Mod 2
                Else
                    ' For other combos the register value is used directly as the list index, so
                    ' the item order must match the register encoding.
                    comboCtrl.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register)
                End If
            Catch ex As Exception
                comboCtrl.SelectedIndex = -1
                SetError(comboCtrl, "Select a valid item")
            End Try
        ElseIf currentRetType Is GetType(TextBox) Then
            Dim register As RegisterClass

            register = ControlDictionary.Item(controlItem.Name)

            Dim textCtrl As TextBox = CType(controlItem, TextBox)

            ' Hex gives uppercase digits with no prefix and no padding.
            textCtrl.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register))
        End If

        ' Runs on every call, including each recursive step, so the button caption is reset after
        ' any refresh.
        btnWrite.Text = "Write to device"

    End Sub
#End Region

#Region "UPDATE_REGISTERS"
    ''' <summary>
    ''' Builds the register list from the controls, writes it, and reads it back only if the write
    ''' returned 0, so the cache reflects the device. The result code picks the error text on the
    ''' Write button: 0 clears it, -1 suggests a USB problem, and any other value reports a bus
    ''' interruption.
    ''' </summary>
    Private Sub UpdateRegisters()
        Dim currentCommandList As New List(Of RegisterClass)

        Dim errorValue As Integer

        For Each tabItem As TabPage In tbcTopLevel.TabPages
            For Each controlItem As Control In tabItem.Controls
                UpdateRegisters(controlItem, currentCommandList)
            Next
        Next

        ' Uses the indices captured by the last RefreshForm, not the current GlobalVariables.
        errorValue = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, currentCommandList)
        If (errorValue = 0) Then
            errorValue = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, currentCommandList)
        End If

        If errorValue = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf errorValue = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub

    ''' <summary>
    ''' The inverse of the RefreshForm overload. Each leaf control stores its value in the register
    ''' cache and appends its register to commandList. The list order follows the control traversal
    ''' order, and it is this order that WriteRegisterList receives.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim currentRetType As Type = controlItem.GetType()

        If currentRetType Is GetType(TabControl) Then
            Dim tabCtrl As TabControl = CType(controlItem, TabControl)

            For Each tabItem As TabPage In tabCtrl.TabPages
                For Each subVar As Control In tabItem.Controls
                    UpdateRegisters(subVar, commandList)
                Next
            Next
        ElseIf currentRetType Is GetType(GroupBox) Then
            Dim groupCtrl As GroupBox = CType(controlItem, GroupBox)

            For Each subVar As Control In groupCtrl.Controls
                UpdateRegisters(subVar, commandList)
            Next
        ElseIf currentRetType Is GetType(CheckBox) Then
            Dim controlName As String = controlItem.Name
            Dim register As RegisterClass

            register = ControlDictionary.Item(controlItem.Name)
            commandList.Add(register)

            Dim checkCtrl As CheckBox = CType(controlItem, CheckBox)

            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, Bln2Int(checkCtrl.Checked))
        ElseIf currentRetType Is GetType(NumericUpDown) Then
            ' Splits the number back into three 16-bit parts. For example, 12885032961 gives lsb
            ' 1, nsb 2 and msb 3. The top part is not masked, so anything above 48 bits stays in
            ' msb.
            If controlItem.Name = nudPowerManagement.Name Then
                Dim lsb As Integer
                Dim nsb As Integer
                Dim msb As Integer
                lsb = nudPowerManagement.Value Mod 65536
                nsb = (nudPowerManagement.Value \ 65536) Mod 65536
                msb = nudPowerManagement.Value \ 4294967296

                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.PM_LP_OVERRIDE_15_0, lsb)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.PM_LP_OVERRIDE_31_16, nsb)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.PM_LP_OVERRIDE_47_32, msb)
                commandList.Add(SierraRegisterModule.Sierra.PM_LP_OVERRIDE_15_0)
                commandList.Add(SierraRegisterModule.Sierra.PM_LP_OVERRIDE_31_16)
                commandList.Add(SierraRegisterModule.Sierra.PM_LP_OVERRIDE_47_32)

            Else
                Dim value As Integer
                Dim register As RegisterClass

                register = ControlDictionary.Item(controlItem.Name)
                commandList.Add(register)

                ' Undoes the display scaling: raw = (value − Offset) / Delta. For example, 6 with
                ' Delta 0.5 and Offset 1 gives 10. Assigning to Integer rounds the quotient, and
                ' under VB rules a .5 result goes to the nearest even integer.
                value = (CType(controlItem, NumericUpDown).Value - register.Offset) / register.Delta

                ' The sign of the raw value decides the encoding here, not register.Signed. A
                ' negative raw value is turned into the field's unsigned form by Int2UInt with the
                ' register's bit Length.
                If value < 0 Then
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, Int2UInt(value, register.Length))
                Else
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, value)
                End If
            End If
        ElseIf currentRetType Is GetType(ComboBox) Then
            ' cboCatFault writes its list index directly as the register value.
            If controlItem.Name = cboCatFault.Name Then
                Dim register As RegisterClass
                Dim comboCtrl As ComboBox

                register = ControlDictionary.Item(controlItem.Name)
                commandList.Add(register)

                comboCtrl = CType(controlItem, ComboBox)

                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, comboCtrl.SelectedIndex)
            Else
                Dim register As RegisterClass
                Dim comboCtrl As ComboBox
                register = ControlDictionary.Item(controlItem.Name)
                commandList.Add(register)
                comboCtrl = CType(controlItem, ComboBox)
                If controlItem.Name = cboShutdownWait.Name Then
                    ' The same inversion as on refresh: index 0 writes 1 and index 1 writes 0.
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, (comboCtrl.SelectedIndex + 1) Mod 2)
                Else
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, comboCtrl.SelectedIndex)
                End If
            End If
        ElseIf currentRetType Is GetType(TextBox) Then
            'Do no updates because text box is read only.
        End If
    End Sub
#End Region

#End Region

#End Region


#Region "EVENTS"
    ''' <summary>
    ''' Opens the help document for the engineering page.
    ''' </summary>
    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(SierraHelpDocumentsModule.SierraHelpDocuments.Engineering)
    End Sub
#End Region

End Class
