' Binds the engineering controls on this form to register fields of the selected Tahoe device,
' loads register values into those controls, and writes control values back.
' BuildControlDictionary fills ControlDictionary, keyed by control name. RefreshForm and
' UpdateRegisters both walk every tab page, step into nested TabControls and GroupBoxes, and look
' up each CheckBox, NumericUpDown, ComboBox or TextBox by its Name, so the dictionary must be
' filled before either walk runs. RefreshForm turns stored raw codes into display values.
' UpdateRegisters turns them back, queues every register it touches in one list, writes that list
' to the device and reads it back. The power-management NumericUpDown has no dictionary entry and
' is split across three 16-bit registers.
Partial Public Class TahoeEngineering
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each leaf control that the two walks reach, other than nudPowerManagement, needs an entry
    ''' here, because they look it up by Name. A second call would add every name again. The Loop A
    ''' controls map to LP0 fields.
    ''' </summary>
    Private Sub BuildControlDictionary()
        ControlDictionary.Add(cboLoopAPfmStartHigh.Name, Tahoe.LP0_PFM_EN_START_HIGH)
        ControlDictionary.Add(nudLoopAPfmTonScaleRatio.Name, Tahoe.LP0_PFM_TON_SCALE_THIZ_RATIO)
        ControlDictionary.Add(chkLoopAPfmTonScaleEn.Name, Tahoe.LP0_PFM_TON_SCALE_EN)
        ControlDictionary.Add(nudLoopAIbalFaultFilter.Name, Tahoe.LP0_IBAL_FAULT_KFP_INDEX)
        ControlDictionary.Add(cboLoopAFaultInteg.Name, Tahoe.LP0_IBAL_INTEG_THRESH)
        ControlDictionary.Add(nudLoopAIbalFaultThreshold.Name, Tahoe.LP0_IBAL_FAULT_THRESH)
        ControlDictionary.Add(nudLoopAPhaseFault.Name, Tahoe.LP0_PH_FAULT_DI)
        ControlDictionary.Add(chkLoopAPhaseFault.Name, Tahoe.LP0_PHASE_FAULT_EN)
        ControlDictionary.Add(cboLoopAPhaseLocalDrop.Name, Tahoe.LP0_PWM_VALID_CLR_AUTO)
        ControlDictionary.Add(cboLoopAPhaseLocalAdd.Name, Tahoe.LP0_PWM_VALID_SET_AUTO)
        ControlDictionary.Add(cboLoopAPhaseGlobalDrop.Name, Tahoe.LP0_PH_DROP_SET_SEL)
        ControlDictionary.Add(cboLoopAPhaseGlobalAdd.Name, Tahoe.LP0_PH_ADD_SET_SEL)
        ControlDictionary.Add(chkLoopAIgnorIvid.Name, Tahoe.LP0_PD_IGNORE_IVID)
        ControlDictionary.Add(cboLoopAVstart.Name, Tahoe.LP0_VSTART)
        ControlDictionary.Add(cboLoopAOuvpDisabled.Name, Tahoe.LP0_OUVP_VOUT_MIN)
        ControlDictionary.Add(nudLoopAMaxDuty.Name, Tahoe.LP0_DUTY_LIMIT_LOWV)
        ControlDictionary.Add(cboLoopAVoutLow.Name, Tahoe.LP0_VOUT_LOWV_THRESH)

        ' The Loop B block matches the Loop A block field for field, using the LP1 registers.
        ControlDictionary.Add(cboLoopBPfmStartHigh.Name, Tahoe.LP1_PFM_EN_START_HIGH)
        ControlDictionary.Add(nudLoopBPfmTonScaleRatio.Name, Tahoe.LP1_PFM_TON_SCALE_THIZ_RATIO)
        ControlDictionary.Add(chkLoopBPfmTonScaleEn.Name, Tahoe.LP1_PFM_TON_SCALE_EN)
        ControlDictionary.Add(nudLoopBIbalFaultFilter.Name, Tahoe.LP1_IBAL_FAULT_KFP_INDEX)
        ControlDictionary.Add(cboLoopBFaultInteg.Name, Tahoe.LP1_IBAL_INTEG_THRESH)
        ControlDictionary.Add(nudLoopBIbalFaultThreshold.Name, Tahoe.LP1_IBAL_FAULT_THRESH)
        ControlDictionary.Add(nudLoopBPhaseFault.Name, Tahoe.LP1_PH_FAULT_DI)
        ControlDictionary.Add(chkLoopBPhaseFault.Name, Tahoe.LP1_PHASE_FAULT_EN)
        ControlDictionary.Add(cboLoopBPhaseLocalDrop.Name, Tahoe.LP1_PWM_VALID_CLR_AUTO)
        ControlDictionary.Add(cboLoopBPhaseLocalAdd.Name, Tahoe.LP1_PWM_VALID_SET_AUTO)
        ControlDictionary.Add(cboLoopBPhaseGlobalDrop.Name, Tahoe.LP1_PH_DROP_SET_SEL)
        ControlDictionary.Add(cboLoopBPhaseGlobalAdd.Name, Tahoe.LP1_PH_ADD_SET_SEL)
        ControlDictionary.Add(chkLoopBIgnorIvid.Name, Tahoe.LP1_PD_IGNORE_IVID)
        ControlDictionary.Add(cboLoopBVstart.Name, Tahoe.LP1_VSTART)
        ControlDictionary.Add(cboLoopBOuvpDisabled.Name, Tahoe.LP1_OUVP_VOUT_MIN)
        ControlDictionary.Add(nudLoopBMaxDuty.Name, Tahoe.LP1_DUTY_LIMIT_LOWV)
        ControlDictionary.Add(cboLoopBVoutLow.Name, Tahoe.LP1_VOUT_LOWV_THRESH)

        ' Device-wide settings that belong to neither loop.
        ControlDictionary.Add(nudDataRdyWinStart.Name, Tahoe.DATA_RDY_WIN_START)
        ControlDictionary.Add(nudSvidWdt.Name, Tahoe.WDT_CFG)
        ControlDictionary.Add(chkPfmCompAddEn.Name, Tahoe.PFM_COMP_ADD_EN)
        ControlDictionary.Add(chkAtrhImmeAddEn.Name, Tahoe.ATRH_IMMEDIATE_ADD_EN)
        ControlDictionary.Add(chkPfmImmeExit.Name, Tahoe.PFM_EN_IMMEDIATE_EXIT)
        ControlDictionary.Add(cboTsPulseMode.Name, Tahoe.TS_PULSE_MODE)
        ControlDictionary.Add(cboFaaultErrorRatio.Name, Tahoe.ERR_RATIO_SEL)
        ControlDictionary.Add(cboCatFault.Name, Tahoe.CATFAULT_OOVP_EN)
        ControlDictionary.Add(nudLsfetBodyDiode.Name, Tahoe.VBODY_LSFET)
        ControlDictionary.Add(cboShutdownWait.Name, Tahoe.BYPASS_SHUTDOWN_WAIT)
        ControlDictionary.Add(cboFaultLpfNumFsw.Name, Tahoe.FAULT_LPF_NUM_FSW)
        ControlDictionary.Add(nudPtatPwlSlope.Name, Tahoe.PTAT_PWL_SLOPE)
        ControlDictionary.Add(nudPtat0cCode.Name, Tahoe.PTAT_0C_CODE)
        ControlDictionary.Add(chkTmonWaitOK.Name, Tahoe.WAIT_FOR_TEMP_OK)
        ControlDictionary.Add(nudPtatMinCode.Name, Tahoe.PTAT_MIN_CODE)
        ControlDictionary.Add(cboXaddr2.Name, Tahoe.XV_PINSET2_MEAS)
        ControlDictionary.Add(cboXaddr1.Name, Tahoe.XV_PINSET1_MEAS)
        ControlDictionary.Add(cboI2cLogicLevel.Name, Tahoe.I2C_EN_3V3)
        ' This field is only ever loaded, shown as hex by RefreshForm. The TextBox case in
        ' UpdateRegisters is empty, so nothing typed here is queued for writing.
        ControlDictionary.Add(txtI2cAddrBaseTrim.Name, Tahoe.XV_SADDR_BASE_TRIM)
        ControlDictionary.Add(nudI2cAddrBase.Name, Tahoe.SADDR_BASE)
        ControlDictionary.Add(cboI2cAddrBaseSelection.Name, Tahoe.USE_TRIM_XV_SADDR)
        ControlDictionary.Add(cboI2cResync.Name, Tahoe.I2C_RESYNC_ON_START)
        ControlDictionary.Add(cboI2cWatchdog.Name, Tahoe.WDT_CLK_HIGH_ENABLE)
    End Sub

    ''' <summary>
    ''' Copies the selection from GlobalVariables into the form's fields. UpdateRegisters later
    ''' writes to whatever device this refresh selected.
    ''' </summary>
    Private Sub RefreshForm()
        'Load the selection stored in global variables
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ' In 8-bit mode the stored address is doubled, so 0x2A shows as 0x54. PadLeft keeps at
        ' least two hex digits, so 0x5 shows as 0x05.
        If Use8BitAddress Then
            Me.Text = "Engineering - 0x" & Hex(Board.Group.Item(SelectedGroupIndex).Device.Item(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
        Else
            Me.Text = "Engineering - 0x" & Hex(Board.Group.Item(SelectedGroupIndex).Device.Item(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
        End If

        ' Only controls placed directly on each top-level page are passed in. The overload
        ' recurses into nested containers.
        For Each pageItem As TabPage In tbcTopLevel.TabPages
            For Each controlItem As Control In pageItem.Controls
                RefreshForm(controlItem)
            Next
        Next

    End Sub

    ''' <summary>
    ''' The Select Case matches the exact runtime type. Any other control type, such as a Label,
    ''' falls through and is left alone.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        Dim dataItem As RegisterClass
        Dim comboItem As ComboBox
        Dim nudItem As NumericUpDown
        Dim index As Long
        Dim mint1 As Long
        Dim mint2 As Long

        Select Case controlItem.GetType

            Case GetType(TabControl)
                Dim tabItem As TabControl = DirectCast(controlItem, TabControl)
                For Each pageItem As TabPage In tabItem.TabPages
                    For Each ctrlItem As Control In pageItem.Controls
                        RefreshForm(ctrlItem)
                    Next
                Next

            Case GetType(GroupBox)
                Dim groupItem As GroupBox = DirectCast(controlItem, GroupBox)
                For Each ctrlItem As Control In groupItem.Controls
                    RefreshForm(ctrlItem)
                Next

            Case GetType(CheckBox)
                dataItem = ControlDictionary.Item(controlItem.Name)
                ' The raw field code is converted with Int2Bln before it sets Checked.
                DirectCast(controlItem, CheckBox).Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, dataItem))

            Case GetType(NumericUpDown)
                ' The displayed value is built from three 16-bit registers as low + mid*65536 +
                ' high*4294967296. For example, codes 1, 2 and 3 give 1 + 131072 + 12884901888 =
                ' 12885032961.
                If controlItem.Name = nudPowerManagement.Name Then
                    nudItem = nudPowerManagement
                    'NOTE: PM_LP_OVERRIDE_element values represent bitfields, not control values
                    index = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.PM_LP_OVERRIDE_15_0)
                    mint1 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.PM_LP_OVERRIDE_31_16) * 65536
                    mint2 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.PM_LP_OVERRIDE_47_32) * 4294967296L
                    SetValue(nudItem, index + mint1 + mint2)
                Else
                    dataItem = ControlDictionary.Item(controlItem.Name)
                    nudItem = DirectCast(controlItem, NumericUpDown)
                    ' Minimum, Maximum and Increment come from the register description before the
                    ' value is set, so the control uses the same scale as the field.
                    nudItem.Minimum = dataItem.Min
                    nudItem.Maximum = dataItem.Max
                    nudItem.Increment = dataItem.Delta

                    ' The display value is code*Delta+Offset. For example, code 10 with Delta 0.5
                    ' and Offset 1 shows 6. For signed fields the code first goes through UInt2Int
                    ' with the field Length.
                    If dataItem.Signed Then
                        SetValue(nudItem, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, dataItem), dataItem.Length) * dataItem.Delta + dataItem.Offset)
                    Else
                        SetValue(nudItem, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, dataItem) * dataItem.Delta + dataItem.Offset)
                    End If
                End If

            Case GetType(ComboBox)
                dataItem = ControlDictionary.Item(controlItem.Name)
                comboItem = DirectCast(controlItem, ComboBox)
                'Shutdown wait is 0 = No, 1 = Yes. This is opposite of what is listed in the manual.
                Try
                    'Cat Fault
                    If controlItem.Name = cboCatFault.Name Then
                        ' The If/Else below runs right after this and sets the index again through
                        ' its Else branch. In the end the cat fault combo uses the raw code as its
                        ' index, like the other combos.
                        comboItem.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, dataItem)
                    End If
                    If controlItem.Name = cboShutdownWait.Name Then
                        ' The index is the inverse of the raw code: raw 0 selects index 1 and raw
                        ' 1 selects index 0. UpdateRegisters applies the same mapping, so a
                        ' load-then-write round trip keeps the code.
                        comboItem.SelectedIndex = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, dataItem) + 1) Mod 2
                    Else
                        comboItem.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, dataItem)
                    End If
                Catch ex As Exception
                    ' Reached when setting SelectedIndex throws, for example when the raw code is
                    ' past the last item. The combo is cleared and flagged with SetError.
                    comboItem.SelectedIndex = -1
                    Call SetError(comboItem, "Select a valid item")
                End Try

            Case GetType(TextBox)
                dataItem = ControlDictionary.Item(controlItem.Name)
                ' The code is shown as bare hex, with no prefix or padding.
                DirectCast(controlItem, TextBox).Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, dataItem))

        End Select

        ' This runs once for every control visited, including each recursive call, and resets the
        ' button caption after a refresh.
        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' A nonzero write result skips the read-back. Result 0 clears the button error, -1 shows the
    ''' USB message, and any other value shows the I2C interruption message.
    ''' </summary>
    Private Sub UpdateRegisters()
        Dim commandList As New List(Of RegisterClass)
        Dim result As Integer

        For Each pageItem As TabPage In tbcTopLevel.TabPages
            For Each controlItem As Control In pageItem.Controls
                UpdateRegisters(controlItem, commandList)
            Next
        Next

        ' The list holds every register queued by the walk, including the three power-management
        ' registers when that control is present.
        result = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        ' The read-back runs only after a successful write and uses the same list.
        If result = 0 Then result = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)

        If result = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf result = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub

    ''' <summary>
    ''' For each leaf control, this stores the new value for the selected device through
    ''' UpdateRegisterValue and adds its register to commandList. Nothing is sent to the device
    ''' here. The caller writes the whole list afterwards.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim dataItem As RegisterClass
        Dim result As Integer
        Dim mint0 As Integer
        Dim mint1 As Integer
        Dim mint2 As Integer

        Select Case controlItem.GetType

            Case GetType(TabControl)
                Dim tabItem As TabControl = DirectCast(controlItem, TabControl)
                For Each pageItem As TabPage In tabItem.TabPages
                    For Each ctrlItem As Control In pageItem.Controls
                        UpdateRegisters(ctrlItem, commandList)
                    Next
                Next

            Case GetType(GroupBox)
                Dim groupItem As GroupBox = DirectCast(controlItem, GroupBox)
                For Each ctrlItem As Control In groupItem.Controls
                    UpdateRegisters(ctrlItem, commandList)
                Next

            Case GetType(CheckBox)
                Dim chkName As String = controlItem.Name
                dataItem = ControlDictionary.Item(controlItem.Name)
                commandList.Add(dataItem)
                With DirectCast(controlItem, CheckBox)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, dataItem, Bln2Int(.Checked))
                End With

            Case GetType(NumericUpDown)
                If controlItem.Name = nudPowerManagement.Name Then
                    ' This reverses the RefreshForm assembly. Mod 65536 takes the low 16 bits,
                    ' \65536 Mod 65536 takes the next 16, and \4294967296 takes the rest. For
                    ' example, 12885032961 splits into 1, 2 and 3.
                    mint0 = CInt(nudPowerManagement.Value Mod 65536)
                    mint1 = CInt((nudPowerManagement.Value \ 65536) Mod 65536)
                    mint2 = CInt(nudPowerManagement.Value \ 4294967296L)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.PM_LP_OVERRIDE_15_0, mint0)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.PM_LP_OVERRIDE_31_16, mint1)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.PM_LP_OVERRIDE_47_32, mint2)
                    commandList.Add(Tahoe.PM_LP_OVERRIDE_15_0)
                    commandList.Add(Tahoe.PM_LP_OVERRIDE_31_16)
                    commandList.Add(Tahoe.PM_LP_OVERRIDE_47_32)
                Else
                    dataItem = ControlDictionary.Item(controlItem.Name)
                    commandList.Add(dataItem)
                    ' This inverts the display formula: code = (value - Offset)/Delta. For
                    ' example, 6 with Offset 1 and Delta 0.5 gives 10. CInt rounds halves to the
                    ' nearest even integer, and the math is done in single precision.
                    result = CInt(((Convert.ToSingle(DirectCast(controlItem, NumericUpDown).Value) - dataItem.Offset) / dataItem.Delta))
                    ' A negative result is turned into a Length-bit unsigned code by Int2UInt. A
                    ' non-negative result is stored as it is.
                    If result < 0 Then
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, dataItem, Int2UInt(result, dataItem.Length))
                    Else
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, dataItem, result)
                    End If
                End If

            Case GetType(ComboBox)
                ' Cat fault stores SelectedIndex directly, the same as every other combo except
                ' shutdown wait.
                If controlItem.Name = cboCatFault.Name Then
                    dataItem = ControlDictionary.Item(controlItem.Name)
                    commandList.Add(dataItem)
                    With DirectCast(controlItem, ComboBox)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, dataItem, .SelectedIndex)
                    End With
                Else
                    dataItem = ControlDictionary.Item(controlItem.Name)
                    commandList.Add(dataItem)
                    With DirectCast(controlItem, ComboBox)
                        'Shutdown wait is 0 = No, 1 = Yes. This is opposite of what is listed in the manual.
                        If controlItem.Name = cboShutdownWait.Name Then
                            ' This uses the same inversion as RefreshForm: index 0 stores 1 and
                            ' index 1 stores 0. A cleared combo (SelectedIndex -1) stores 0 here,
                            ' while the other combos store -1 unchanged.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, dataItem, (.SelectedIndex + 1) Mod 2)
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, dataItem, .SelectedIndex)
                        End If
                    End With
                End If

            ' TextBoxes are neither updated nor queued.
            Case GetType(TextBox)

        End Select

    End Sub

#Region " Event Handlers "

    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Opens the Engineering topic from the Tahoe help documents.
        Call HelpDocuments.LaunchHelpFile(TahoeHelpDocuments.Engineering)
    End Sub

#End Region

End Class
