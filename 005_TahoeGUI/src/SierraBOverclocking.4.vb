' Keeps the overclocking form and the register values held by UsbCommandModule in step for the
' device picked in GlobalVariables. RefreshForm reads the selected group and device, shows or
' hides the loop B tab and the Intel groups, then walks every tab page recursively. Each control
' is matched by name through ControlDictionary to a RegisterClass, and its raw register value
' becomes a display value. UpdateRegisters walks the same tree the other way: it turns control
' values back into raw values, stores them, collects the registers it touched, writes that list to
' the device and reads it back. UpdateRegisters uses the SelectedGroupIndex and
' SelectedDeviceIndex fields that RefreshForm sets. The Equation methods compute the
' spread-spectrum frequency limits shown in text boxes.
Partial Public Class SierraBOverclocking
    Inherits System.Windows.Forms.Form

#Region "Methods"

    ''' <summary>
    ''' Full refresh for the device chosen in GlobalVariables. Nothing is read while
    ''' SelectedDeviceIndex is -1, and any exception thrown while reading or setting controls is
    ''' swallowed, which leaves the form partly refreshed.
    ''' </summary>
    Private Sub RefreshForm()
        Try
            SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
            SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

            If SelectedDeviceIndex <> -1 Then
                ' In 8-bit mode the stored 7-bit address is shown doubled, so 0x28 appears as
                ' 0x50; PadLeft keeps at least two hex digits, so 0x05 stays "05".
                If (GlobalVariables.Use8BitAddress) Then
                    Me.Text = "Overclocking - " & "0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
                Else
                    Me.Text = "Overclocking - " & "0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
                End If


                ' if disable loop b, invisible loop b tab
                If UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_MAX) = 0 Then
                    ' The form expects either one or two top-level tabs, with loop B at index 1.
                    ' The count checks stop the tab being removed twice or inserted twice on
                    ' repeated refreshes.
                    If tbcTopLevel.TabPages.Count = 2 Then
                        tbcTopLevel.TabPages.Remove(tabLoopB)
                    End If
                ElseIf tbcTopLevel.TabPages.Count = 1 Then
                    tbcTopLevel.TabPages.Insert(1, tabLoopB)
                End If

                ' if  SVI2_ENABLE_CFG=0, PWM=0 and LP0_SPARE_CFG5 = 0 then, enable Intel Part
                Dim intRegister1 As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SVI2_ENABLE_CFG)
                Dim intRegister2 As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PWM_VID_EN)
                ' Only the first two characters of the 16-character binary string are kept, and
                ' both must be "0" for the Intel condition below to hold.
                Dim strRegiste3 As String = Int2Bin(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_SPARE_CFG5), 16)
                strRegiste3 = strRegiste3.Substring(0, 2)

                'only when 0x18[2] = 0, 0xF4[0]= 0 and 0xff[15:14]=00 will be able to see Intel parts
                If intRegister1 = 0 And intRegister2 = 0 And strRegiste3 = "00" Then

                    ' Visibility needs all three conditions to be zero. Enabled state, set further
                    ' down, ignores PWM_VID_EN.
                    grpLoopAIntel.Visible = True
                    grpLoopBIntel.Visible = True
                    nudLoopAPinMax.Enabled = True
                Else
                    grpLoopAIntel.Visible = False
                    grpLoopBIntel.Visible = False
                    nudLoopAPinMax.Enabled = False
                End If

                ' control manual Vid
                Dim intLoopA_ManutaulVidType As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_MANUAL_VID_TYPE)
                Dim intLoopB_ManutaulVidType As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_MANUAL_VID_TYPE)
                ' LP0_MANUAL_VID_TYPE
                ' 0: VID
                ' 1:Offset

                If intLoopA_ManutaulVidType = 0 Then
                    ' VID
                    lblLoopAOffset.Enabled = True
                    nudLoopAOffset.Enabled = True
                    lblLoopAVidCode.Text = "VID Code"
                    lblLoopAVout.Text = "Vout"

                Else
                    'Offset
                    lblLoopAOffset.Enabled = False
                    nudLoopAOffset.Enabled = False
                    lblLoopAVidCode.Text = "Offset"
                    lblLoopAVout.Text = "Vout Offset"
                End If


                ' control manual Vid
                ' LP1_MANUAL_VID_TYPE
                ' 0: VID
                ' 1:Offset

                If intLoopB_ManutaulVidType = 0 Then
                    ' VID
                    lblLoopBOffset.Enabled = True
                    nudLoopBOffset.Enabled = True
                    lblLoopBVidCode.Text = "VID Code"
                    lblLoopBVout.Text = "Vout"

                Else
                    'Offset
                    lblLoopBOffset.Enabled = False
                    nudLoopBOffset.Enabled = False
                    lblLoopBVidCode.Text = "Offset"
                    lblLoopBVout.Text = "Vout Offset"
                End If


                ' The checkbox is first set from its ControlDictionary register and then
                ' overwritten by the OVERCLOCK_EN check below, so OVERCLOCK_EN decides its final
                ' state.
                Dim Register_Overclock_En As RegisterClass = Me.ControlDictionary("chkEnableOverclocking")
                chkEnableOverclocking.Checked = Int2Bln(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Register_Overclock_En))

                ' control overclock auto phase detect enable
                Register_Overclock_En = Me.ControlDictionary("chkEnableAutoPhaseDetect")
                chkEnableAutoPhaseDetect.Checked = Int2Bln(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Register_Overclock_En))

                'control overclock enable
                Dim intOverclock_En As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.OVERCLOCK_EN)
                ' Only a value of exactly 1 counts as enabled; any other raw value unchecks the
                ' box and disables the overclock group.
                If intOverclock_En = 1 Then
                    chkEnableOverclocking.Checked = True
                Else
                    chkEnableOverclocking.Checked = False
                End If


                ' LP0_OFFSET_I2C
                nudLoopAOffset.Value = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_OFFSET_I2C)
                '  LP0_VID_SETTING_I2C
                nudLoopAVidCode.Value = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VID_SETTING_I2C)
                ' LP1_OFFSET_I2C
                nudLoopBOffset.Value = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_OFFSET_I2C)
                '  LP1_VID_SETTING_I2C
                nudLoopBVidCode.Value = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VID_SETTING_I2C)
                ' LP0_MANUAL_VID_TYPE
                ' 0: VID
                ' 1: OffSet
                cboLoopAManualVidType.SelectedIndex = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_MANUAL_VID_TYPE)

                ' The loop A follow-up actions run only after the manual VID type combo has been
                ' loaded from the register. Loop B repeats the same order after its own combo.
                Action_51_3A()

                Action_51_5A()


                'LP1_MANUAL_VID_TYPE
                ' 0: VID
                ' 1 OffSet
                cboLoopBManualVidType.SelectedIndex = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_MANUAL_VID_TYPE)
                Action_51_3B()
                Action_51_5B()

                ' Enabled state depends only on SVI2_ENABLE_CFG and the spare bits. When
                ' PWM_VID_EN is non-zero the groups are already hidden above, whatever this sets.
                If intRegister1 = 0 And strRegiste3.Substring(0, 2) = "00" Then

                    grpLoopAIntel.Enabled = True
                    grpLoopBIntel.Enabled = True
                Else
                    grpLoopAIntel.Enabled = False
                    grpLoopBIntel.Enabled = False
                End If

                ' The overclock group is enabled or disabled before the per-control walk. The walk
                ' skips disabled children inside TabControls and Panels, so this order decides
                ' which nested controls get refreshed.
                If intOverclock_En = 1 Then ' OverClocking enable
                    EnableOverclockGroup()
                Else
                    DisableOverclockGroup()
                End If

                For Each tabpage As TabPage In tbcTopLevel.TabPages
                    For Each controlItem As System.Windows.Forms.Control In tabpage.Controls
                        RefreshForm(controlItem)
                    Next
                Next

            End If
        Catch ex As Exception
            'This event will occur when the group is removed from the treeview.
        End Try
    End Sub

    ''' <summary>
    ''' Recursive per-control refresh. It dispatches on the control's exact runtime type, because Is
    ''' compares Type objects, so a subclass of CheckBox or NumericUpDown would match no branch.
    ''' Containers recurse; leaf controls look up their register by control name.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Windows.Forms.Control)
        Dim controlType As Type = controlItem.GetType
        Dim reg As RegisterClass

        If controlType Is GetType(TabControl) Then
            Dim ctl As TabControl = CType(controlItem, TabControl)
            For Each tb As TabPage In ctl.TabPages
                For Each controlItem2 As System.Windows.Forms.Control In tb.Controls
                    ' Inside a TabControl or Panel only enabled children are refreshed, but
                    ' GroupBox children below are refreshed whatever their state.
                    If controlItem2.Enabled = True Then
                        RefreshForm(controlItem2)
                    End If

                Next
            Next
        ElseIf controlType Is GetType(Windows.Forms.GroupBox) Then
            Dim ctl As GroupBox = CType(controlItem, GroupBox)
            For Each controlItem2 As System.Windows.Forms.Control In ctl.Controls
                RefreshForm(controlItem2)
            Next
        ElseIf controlType Is GetType(Windows.Forms.Panel) Then
            Dim ctl As Panel = CType(controlItem, Panel)
            For Each controlItem2 As System.Windows.Forms.Control In ctl.Controls
                If controlItem2.Enabled = True Then
                    RefreshForm(controlItem2)
                End If
            Next
        ElseIf controlType Is GetType(Windows.Forms.CheckBox) Then
            reg = Me.ControlDictionary(controlItem.Name)
            Dim ctl As CheckBox = CType(controlItem, CheckBox)
            ' Both phase doubler checkboxes show the inverse of their register bit: raw 0 shows as
            ' checked. UpdateRegisters inverts again when writing, so a round trip keeps the same
            ' raw value.
            If controlItem.Name = chkLoopAPhaseDoubler.Name Or controlItem.Name = chkLoopBPhaseDoubler.Name Then
                ctl.Checked = Not Int2Bln(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))
            Else
                ctl.Checked = Int2Bln(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))
            End If

        ElseIf controlType Is GetType(Windows.Forms.NumericUpDown) Then
            reg = Me.ControlDictionary(controlItem.Name)
            Dim ctl As NumericUpDown = CType(controlItem, NumericUpDown)
            Select Case controlItem.Name
                ' The pin maximum is stored as a raw value plus a scale index. Index 0 to 3 picks
                ' multiplier 2, 4, 8 or 2 from the array, so raw 100 with scale 2 displays as 800.
                Case nudLoopAPinMax.Name
                    Dim intLoopAPin_Max As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PIN_MAX)
                    Dim intLoopAPin_Scale As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PIN_MAX_SCALE)
                    Dim intLoopAHCSupport As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_HC_SUPPORT)
                    Dim intArrayScale As Integer() = {2, 4, 8, 2}
                    ctl.Increment = intArrayScale(intLoopAPin_Scale)
                    ' With high-current support the spinner is capped at 510 (255 times 2);
                    ' otherwise the cap is 2040 (255 times the largest multiplier 8).
                    If intLoopAHCSupport = 1 Then ' Support High current, maximum is 2 x 255 electrical current.
                        ctl.Maximum = 510
                    Else
                        ctl.Maximum = 255 * 2 * 4
                    End If

                    '8 x 255 = 2040
                    SetValue(ctl, intLoopAPin_Max * intArrayScale(intLoopAPin_Scale))
                    txtLoopBPinMax.Text = ctl.Value.ToString

                Case nudLoopAFswSSMaxDelta.Name
                    ' LP0_OSRATE limits the delta spinner to at most OSRATE - 1 and never above
                    ' 15. For OSRATE 10 the maximum is 9, which keeps OSRATE - delta at least 1 in
                    ' Equation_51_1.
                    Dim maxOscFreq As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_OSRATE)

                    ctl.Minimum = 0
                    ctl.Maximum = Math.Min(15, maxOscFreq - 1)
                    ctl.Increment = 1

                    ' SetValue returns a string here that is handed to SetWarning, so the
                    ' spinner's warning state is refreshed with its value.
                    Dim str As String = SetValue(ctl, CSng(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)))
                    SetWarning(ctl, str)

                ' Same bounds rule as loop A, taken from LP1_OSRATE for Equation_51_1_1 and
                ' Equation_51_1_2.
                Case nudLoopBFswSSMaxDelta.Name
                    Dim maxOscFreq As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_OSRATE)

                    ctl.Minimum = 0
                    ctl.Maximum = Math.Min(15, maxOscFreq - 1)
                    ctl.Increment = 1

                    Dim str As String = SetValue(ctl, CSng(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)))
                    SetWarning(ctl, str)

                ' The fast slew-rate spinners take their minimum from the register but a fixed
                ' maximum of 50, and keep their existing increment. The display value is raw times
                ' Delta plus Offset.
                Case nudLoopASRFast.Name, nudLoopBSRFast.Name
                    Dim val As Single = 0
                    ctl.Minimum = reg.Min
                    ctl.Maximum = 50
                    val = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta + reg.Offset
                    SetValue(ctl, val)

                ' Offset and VID code spinners are not decoded here; the loop's 51_5 action is
                ' called for them.
                Case nudLoopAOffset.Name, nudLoopAVidCode.Name
                    Action_51_5A()

                Case nudLoopBOffset.Name, nudLoopBVidCode.Name
                    Action_51_5B()
                ' Generic decoding: display = raw * Delta + Offset, with the raw value first
                ' sign-extended over reg.Length bits when the register is signed. For Delta 0.5,
                ' Offset 0 and raw 6 the spinner shows 3.0; UpdateRegisters reverses this as (3.0
                ' - 0) / 0.5 = 6.
                Case Else
                    ctl.Minimum = reg.Min
                    ctl.Maximum = reg.Max
                    ctl.Increment = reg.Delta
                    Dim val As Single = 0
                    If reg.Signed Then
                        val = UInt2Int(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), reg.Length) * reg.Delta + reg.Offset
                    Else
                        val = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta + reg.Offset
                    End If
                    SetValue(ctl, val)
            End Select

        ElseIf controlType Is GetType(Windows.Forms.ComboBox) Then
            reg = Me.ControlDictionary(controlItem.Name)
            Dim ctl As ComboBox = CType(controlItem, System.Windows.Forms.ComboBox)
            Dim int_Loop_Reg As Integer
            Select Case controlItem.Name
                Case Me.cboLoopAManualVidType.Name
                    ' Changing a manual VID type combo also reruns that loop's 51_3 and 51_5
                    ' actions, matching the order used in the parameterless RefreshForm.
                    ctl.SelectedIndex = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                    Action_51_3A()
                    Action_51_5A()

                Case Me.cboLoopBManualVidType.Name
                    ctl.SelectedIndex = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                    Action_51_3B()
                    Action_51_5B()

                Case Me.cboLoopAManualMinVIDType.Name
                    ctl.SelectedIndex = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)

                Case Me.cboLoopBManualMinVIDType.Name
                    ctl.SelectedIndex = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)

                Case Me.cboLoopAVoutMax.Name
                    ' The Vout maximum combos are filled by PopulateVoutComboBox, which receives
                    ' that loop's VID table register value.
                    int_Loop_Reg = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VID_TABLE)

                    PopulateVoutComboBox(ctl, int_Loop_Reg)

                Case Me.cboLoopBVoutMax.Name
                    int_Loop_Reg = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VID_TABLE)

                    PopulateVoutComboBox(ctl, int_Loop_Reg)

                Case Else
                    Try

                        ' A raw value outside the item range makes the SelectedIndex setter throw.
                        ' The handler clears the selection and shows a validation error only when
                        ' the combo is enabled.
                        ctl.SelectedIndex = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)

                    Catch ex As Exception
                        'This is to deal with the issue of the combo box with the same name acting goofy
                        ctl.SelectedIndex = -1
                        ctl.Text = ""
                        If ctl.Enabled = True Then
                            SetError(ctl, "Select a valid item")
                        Else
                            SetError(ctl, "")
                        End If

                    End Try
            End Select
        ElseIf controlType Is GetType(Windows.Forms.TextBox) Then
            ' These text boxes have no register of their own. Their text is computed from NPH_MAX,
            ' OSRATE and the current value of the matching delta spinner.
            Select Case controlItem.Name
                Case Me.txtLoopAFswSSMax.Name
                    'LP0_OSRATE(0x51[3:0])
                    Equation_51_1()

                Case Me.txtLoopAFswSSMin.Name
                    'LP0_OSRATE(0x51[3:0])
                    Equation_51_2()

                Case Me.txtLoopBFswSSMax.Name
                    'LP1_OSRATE(0x51[3:0])
                    Equation_51_1_1()

                Case Me.txtLoopBFswSSMin.Name
                    'LP1_OSRATE(0x51[3:0])
                    Equation_51_1_2()
            End Select
        End If

        ' Every refreshed control resets the button caption, so any caption set elsewhere is
        ' replaced after a refresh.
        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' Collects every register that needs writing and sends the whole list in one WriteRegisterList
    ''' call. The list is read back only when the write returned 0.
    ''' </summary>
    Private Sub UpdateRegisters()
        Dim commandList As New List(Of RegisterClass)
        Dim status As Integer

        ' if user enable overclock , cupdate the enable basic.
        Call UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.OVERCLOCK_EN, Bln2Int(chkEnableOverclocking.Checked))
        commandList.Add(SierraBRegisterModule.SierraB.OVERCLOCK_EN)

        Call UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.AUTO_PH_DETECT_EN, Bln2Int(chkEnableAutoPhaseDetect.Checked))
        commandList.Add(SierraBRegisterModule.SierraB.AUTO_PH_DETECT_EN)


        For Each tabpage As TabPage In tbcTopLevel.TabPages
            For Each controlItem As System.Windows.Forms.Control In tabpage.Controls
                UpdateRegisters(controlItem, commandList)
            Next
        Next
        ' when user  change registers write to device.
        status = UsbCommandModule.WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        If status = 0 Then
            status = UsbCommandModule.ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        End If

        ' Status 0 clears the button error, -1 points to the USB link, and any other non-zero
        ' status is reported as an I2C interruption.
        If status = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf status = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

    End Sub

    ''' <summary>
    ''' Recursive per-control write, mirroring RefreshForm(control). A disabled control, and
    ''' everything inside a disabled container, is skipped entirely, so its register is neither
    ''' updated nor added to the list.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Windows.Forms.Control, ByRef commandList As List(Of RegisterClass))
        Dim reg As RegisterClass
        Dim controlType As Type = controlItem.GetType
        If Not controlItem.Enabled Then
            Exit Sub
        End If

        If controlType Is GetType(TabControl) Then
            Dim ctl As TabControl = CType(controlItem, TabControl)
            For Each tb As TabPage In ctl.TabPages
                For Each controlItem2 As System.Windows.Forms.Control In tb.Controls
                    UpdateRegisters(controlItem2, commandList)
                Next
            Next

        ElseIf controlType Is GetType(Windows.Forms.GroupBox) Then
            Dim ctl As GroupBox = CType(controlItem, GroupBox)
            For Each controlItem2 As System.Windows.Forms.Control In ctl.Controls
                UpdateRegisters(controlItem2, commandList)
            Next
        ElseIf controlType Is GetType(Windows.Forms.Panel) Then
            Dim ctl As Panel = CType(controlItem, Panel)
            For Each controlItem2 As System.Windows.Forms.Control In ctl.Controls
                UpdateRegisters(controlItem2, commandList)
            Next
        ElseIf controlType Is GetType(Windows.Forms.CheckBox) Then
            ' Every enabled checkbox adds its register to the list and stores 1 or 0. The phase
            ' doublers store the inverse, matching the inverted display in RefreshForm.
            reg = Me.ControlDictionary(controlItem.Name)
            commandList.Add(reg)
            Dim ctl As CheckBox = CType(controlItem, CheckBox)
            If controlItem.Name = chkLoopAPhaseDoubler.Name OrElse controlItem.Name = chkLoopBPhaseDoubler.Name Then
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Bln2Int(Not ctl.Checked))
            Else
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Bln2Int(ctl.Checked))
            End If

        ElseIf controlType Is GetType(Windows.Forms.NumericUpDown) Then
            reg = Me.ControlDictionary(controlItem.Name)
            ' The display value is encoded back to raw as (Value - Offset) / Delta, with the
            ' implicit conversion to Integer rounding to the nearest whole number.
            Dim intTmp As Integer = ((CType(controlItem, NumericUpDown).Value - reg.Offset) / reg.Delta)

            ' The pin maximum is split into a scale index and a raw value, choosing the smallest
            ' multiplier that fits in 255 steps. For example, 800 is above 510 and at most 1020,
            ' so it gets scale 1 and raw 200, which RefreshForm decodes back to 200 * 4 = 800.
            If controlItem.Name = nudLoopAPinMax.Name Then
                If Me.nudLoopAPinMax.Value <= 510 Then
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PIN_MAX_SCALE, 0)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PIN_MAX, Me.nudLoopAPinMax.Value / 2)
                ElseIf Me.nudLoopAPinMax.Value <= 1020 Then
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PIN_MAX_SCALE, 1)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PIN_MAX, Me.nudLoopAPinMax.Value / 4)
                Else
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PIN_MAX_SCALE, 2)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PIN_MAX, Me.nudLoopAPinMax.Value / 8)
                End If
                commandList.Add(SierraBRegisterModule.SierraB.PIN_MAX_SCALE)
                commandList.Add(SierraBRegisterModule.SierraB.PIN_MAX)

            ElseIf intTmp < 0 Then
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Int2UInt(intTmp, reg.Length))
            Else
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, intTmp)
            End If
            ' This runs for every enabled spinner, including the pin maximum, after its scale and
            ' raw registers have been added.
            commandList.Add(reg)

        ElseIf controlType Is GetType(Windows.Forms.ComboBox) Then
            reg = Me.ControlDictionary(controlItem.Name)
            Dim ctl As ComboBox = CType(controlItem, System.Windows.Forms.ComboBox)
            Select Case controlItem.Name
                Case Else
                    ' Each enabled combo stores its SelectedIndex as the raw register value, the
                    ' same mapping RefreshForm uses when it loads the combo.
                    If controlItem.Enabled Then
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, ctl.SelectedIndex)
                        commandList.Add(reg)
                    End If
            End Select

        ElseIf controlType Is GetType(Windows.Forms.TextBox) Then
            ' The derived text boxes are matched but write nothing, because their values are only
            ' computed from other registers.
            Select Case controlItem.Name
                Case Me.txtLoopAFswSSMax.Name


                Case Me.txtLoopAFswSSMin.Name


                Case Me.txtLoopBFswSSMax.Name

                Case Me.txtLoopBFswSSMin.Name

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Upper spread-spectrum frequency for loop A: 50000 / (NPH_MAX * (OSRATE - delta)). With
    ''' NPH_MAX 4, OSRATE 10 and delta 2 this is 50000 / 32, shown as "1562.5".
    ''' </summary>
    Private Sub Equation_51_1()
        Dim RegValue0x04 As Single
        Dim RegValue0x51 As Single
        Dim Temp_Var As Single

        'LP0_NPH_MAX(0x04[6:0])
        RegValue0x04 = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NPH_MAX)

        'LP0_OSRATE(0x51[3:0])
        RegValue0x51 = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_OSRATE)

        Temp_Var = Me.nudLoopAFswSSMaxDelta.Value

        ' The delta spinner's maximum of OSRATE - 1 keeps the bracket at least 1 for values within
        ' the spinner's range.
        Me.txtLoopAFswSSMax.Text = Format((50000 / (RegValue0x04 * (RegValue0x51 - Temp_Var))), "000.0")

    End Sub

    ''' <summary>
    ''' Lower spread-spectrum frequency for loop A: the same formula with OSRATE + delta. With
    ''' NPH_MAX 4, OSRATE 10 and delta 2 this is 50000 / 48, formatted as "1041.7".
    ''' </summary>
    Private Sub Equation_51_2()
        Dim RegValue0x04 As Single
        Dim RegValue0x51 As Single
        Dim Temp_Var As Single
        'LP0_NPH_MAX(0x04[6:0])
        RegValue0x04 = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NPH_MAX)

        'LP0_OSRATE(0x51[3:0])
        RegValue0x51 = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_OSRATE)

        Temp_Var = Me.nudLoopAFswSSMaxDelta.Value

        Me.txtLoopAFswSSMin.Text = Format((50000 / (RegValue0x04 * (RegValue0x51 + Temp_Var))), "000.0")

    End Sub

    ''' <summary>
    ''' Loop B counterpart of Equation_51_1, reading LP1_NPH_MAX, LP1_OSRATE and the loop B delta
    ''' spinner despite the register-style variable names.
    ''' </summary>
    Private Sub Equation_51_1_1()
        Dim RegValue0x04 As Single
        Dim RegValue0x51 As Single
        Dim Temp_Var As Single

        'LP1_NPH_MAX
        RegValue0x04 = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_MAX)

        'LP1_OSRATE
        RegValue0x51 = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_OSRATE)

        Temp_Var = Me.nudLoopBFswSSMaxDelta.Value

        Me.txtLoopBFswSSMax.Text = Format((50000 / (RegValue0x04 * (RegValue0x51 - Temp_Var))), "000.0")

    End Sub

    ''' <summary>
    ''' Loop B counterpart of Equation_51_2; adding the delta gives the lower frequency shown in
    ''' txtLoopBFswSSMin.
    ''' </summary>
    Private Sub Equation_51_1_2()
        Dim RegValue0x04 As Single
        Dim RegValue0x51 As Single
        Dim Temp_Var As Single
        'LP1_NPH_MAX
        RegValue0x04 = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_MAX)

        'LP1_OSRATE
        RegValue0x51 = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_OSRATE)

        Temp_Var = Me.nudLoopBFswSSMaxDelta.Value

        Me.txtLoopBFswSSMin.Text = Format((50000 / (RegValue0x04 * (RegValue0x51 + Temp_Var))), "000.0")

    End Sub

#End Region 'Methods

End Class
