' Keeps a phase-and-frequency settings form in step with the selected device's registers. The
' parameterless RefreshForm reads the loop-mode, phase-count and operation-mode registers. It
' rebuilds the loop-mode, operation-mode and loop-B phase lists for the device's part number and
' clamps the loop-A phase count. It then passes every top-level control to the recursive
' RefreshForm overload, which descends into tab pages, group boxes and panels and loads each leaf
' control from the register mapped to its name in ControlDictionary. UpdateRegisters goes the
' other way: it gathers register values from the controls into one list, writes the list, reads it
' back and reports the result on the write button. SelectedGroupIndex and SelectedDeviceIndex are
' copied from GlobalVariables only in the parameterless refresh, so the other methods target
' whichever device that refresh last selected.
Partial Public Class SierraBPhaseAndFrequency
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reloads the whole form from the device. It does nothing while no device is selected (index
    ''' -1). Any exception raised inside is caught and ends the refresh at that point without a
    ''' message, which can leave the form only partly updated.
    ''' </summary>
    Private Sub RefreshForm()
        Dim UseDoublerValue As Integer

        ' Copies the current selection into the form's fields, which the recursive overload and
        ' UpdateRegisters read later.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        Try
            If SelectedDeviceIndex <> -1 Then

                ' Mod 2 keeps only the lowest bit of BOND_OPTION_TRIM, so a register value of 5
                ' gives 1 and 6 gives 0.
                UseDoublerValue = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.BOND_OPTION_TRIM) Mod 2
                'LoopMode = 0, disable Phase 2
                'LoopMode = 1, disable Phase 6
                'LoopMode = 2, disable Phase 3
                Dim LoopMode As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LOOP_MODE)
                ' Both phase counts are read once here. Loop A's value is clamped into the
                ' up-down's range further down, while loop B's value is used directly as the index
                ' into the loop-B phase list.
                Dim LOOP_0_NPH_MAX As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NPH_MAX)
                Dim LOOP_1_NPH_MAX As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_MAX)

                'if GUI displays 8-bit address, EX: TPS6299410 0x1A will display "34"
                If GlobalVariables.Use8BitAddress = True Then
                    ' With 8-bit addressing the 7-bit address is doubled, which is a one-bit left
                    ' shift. For example, 0x05 becomes 0x0A and is shown as "0A", because PadLeft
                    ' keeps at least two hex digits.
                    Me.Text = "Phase and Frequency - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
                Else
                    Me.Text = "Phase and Frequency - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
                End If

                ' Loop B's group starts out disabled when its phase count is 0, but the
                ' part-number cases below set Enabled again and override this.
                If LOOP_1_NPH_MAX = 0 Then
                    grpLoopB.Enabled = False
                Else
                    grpLoopB.Enabled = True
                End If

                ' Both lists are cleared before they are refilled, so repeated refreshes do not
                ' pile up duplicate entries.
                Me.cboLoopMode.Items.Clear()
                Me.cboLoopBNphMax.Items.Clear()

                ' Each part-number case lists the loop splits that part supports and maps the
                ' LOOP_MODE register code to one of them. The first number of the split becomes
                ' loop A's maximum phase count, and the second decides how many counts follow
                ' "Disabled" in the loop-B list. A code the part does not recognize leaves no
                ' selection, flags an error, caps loop A at 1, offers only "Disabled" for loop B
                ' and disables both loop groups.
                Select Case GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber
                    Case "XDPE12254B"
                        Me.cboLoopMode.Items.Add("4 + 1")

                        ' This part has a single split and accepts only code 4; every other code
                        ' takes the invalid path.
                        If LoopMode = 4 Then
                            Me.nudLoopANphMax.Maximum = 4
                            Me.cboLoopBNphMax.Items.Add("Disabled")
                            Me.cboLoopBNphMax.Items.Add("1")
                            Me.cboLoopMode.SelectedIndex = 0

                            Me.grpLoopA.Enabled = True
                            Me.grpLoopB.Enabled = True
                        Else
                            Me.nudLoopANphMax.Maximum = 1
                            SetError(Me.cboLoopMode, "Select a valid item")
                            Me.cboLoopBNphMax.Items.Add("Disabled")
                            Me.cboLoopBNphMax.SelectedIndex = 0
                            Me.cboLoopMode.SelectedIndex = -1
                            Me.grpLoopA.Enabled = False
                            Me.grpLoopB.Enabled = False
                        End If

                    Case "XDPE12250B"
                        Me.cboLoopMode.Items.Add("5 + 0")
                        Me.cboLoopMode.Items.Add("4 + 1")
                        Me.cboLoopMode.Items.Add("3 + 2")

                        ' Codes 6, 7 and 3 select list indexes 0, 1 and 2, so the register code is
                        ' not the list index itself. For example, code 3 selects "3 + 2", caps
                        ' loop A at 3 and offers loop-B counts up to 2.
                        Select Case LoopMode
                            Case 6
                                Me.nudLoopANphMax.Maximum = 5
                                Me.cboLoopBNphMax.Items.Add("Disabled")
                                Me.cboLoopMode.SelectedIndex = 0

                                Me.grpLoopA.Enabled = True
                                Me.grpLoopB.Enabled = False
                            Case 7
                                Me.nudLoopANphMax.Maximum = 4
                                Me.cboLoopBNphMax.Items.Add("Disabled")
                                Me.cboLoopBNphMax.Items.Add("1")
                                Me.cboLoopMode.SelectedIndex = 1

                                Me.grpLoopA.Enabled = True
                                Me.grpLoopB.Enabled = True
                            Case 3
                                Me.nudLoopANphMax.Maximum = 3
                                Me.cboLoopBNphMax.Items.Add("Disabled")
                                Me.cboLoopBNphMax.Items.Add("1")
                                Me.cboLoopBNphMax.Items.Add("2")
                                Me.cboLoopMode.SelectedIndex = 2

                                Me.grpLoopA.Enabled = True
                                Me.grpLoopB.Enabled = True
                            Case Else
                                Me.cboLoopMode.SelectedIndex = -1
                                SetError(Me.cboLoopMode, "Select a valid item")
                                Me.cboLoopBNphMax.Items.Add("Disabled")
                                Me.cboLoopBNphMax.SelectedIndex = 0

                                Me.nudLoopANphMax.Maximum = 1
                                Me.grpLoopA.Enabled = False
                                Me.grpLoopB.Enabled = False
                        End Select
                    Case Else
                        Me.cboLoopMode.Items.Add("8 + 0")
                        Me.cboLoopMode.Items.Add("7 + 1")
                        Me.cboLoopMode.Items.Add("6 + 2")
                        Me.cboLoopMode.Items.Add("5 + 3")
                        Me.cboLoopMode.Items.Add("4 + 4")

                        ' Codes map to indexes as 1 to 0, 4 to 1, 0 to 2, 5 to 3 and 2 to 4. For
                        ' example, code 5 selects "5 + 3", caps loop A at 5 and fills the loop-B
                        ' list with "Disabled" plus counts 1 to 3.
                        Select Case LoopMode
                            Case 1
                                Me.nudLoopANphMax.Maximum = 8
                                Me.cboLoopBNphMax.Items.Add("Disabled")
                                Me.cboLoopMode.SelectedIndex = 0

                                Me.grpLoopA.Enabled = True
                                Me.grpLoopB.Enabled = False
                            Case 4
                                Me.nudLoopANphMax.Maximum = 7
                                Me.cboLoopBNphMax.Items.Add("Disabled")
                                Me.cboLoopBNphMax.Items.Add("1")
                                Me.cboLoopMode.SelectedIndex = 1

                                Me.grpLoopA.Enabled = True
                                Me.grpLoopB.Enabled = True
                            Case 0
                                Me.nudLoopANphMax.Maximum = 6
                                Me.cboLoopBNphMax.Items.Add("Disabled")
                                Me.cboLoopBNphMax.Items.Add("1")
                                Me.cboLoopBNphMax.Items.Add("2")
                                Me.cboLoopMode.SelectedIndex = 2

                                Me.grpLoopA.Enabled = True
                                Me.grpLoopB.Enabled = True
                            Case 5
                                Me.nudLoopANphMax.Maximum = 5
                                Me.cboLoopBNphMax.Items.Add("Disabled")
                                Me.cboLoopBNphMax.Items.Add("1")
                                Me.cboLoopBNphMax.Items.Add("2")
                                Me.cboLoopBNphMax.Items.Add("3")
                                Me.cboLoopMode.SelectedIndex = 3

                                Me.grpLoopA.Enabled = True
                                Me.grpLoopB.Enabled = True
                            Case 2
                                Me.nudLoopANphMax.Maximum = 4
                                Me.cboLoopBNphMax.Items.Add("Disabled")
                                Me.cboLoopBNphMax.Items.Add("1")
                                Me.cboLoopBNphMax.Items.Add("2")
                                Me.cboLoopBNphMax.Items.Add("3")
                                Me.cboLoopBNphMax.Items.Add("4")
                                Me.cboLoopMode.SelectedIndex = 4

                                Me.grpLoopA.Enabled = True
                                Me.grpLoopB.Enabled = True
                            Case Else
                                Me.cboLoopMode.SelectedIndex = -1
                                SetError(Me.cboLoopMode, "Select a valid item")
                                Me.cboLoopBNphMax.Items.Add("Disabled")
                                Me.cboLoopBNphMax.SelectedIndex = 0
                                Me.nudLoopANphMax.Maximum = 1
                                Me.grpLoopA.Enabled = False
                                Me.grpLoopB.Enabled = False
                        End Select
                End Select

                ' The mode flags are compared only with 0 and 1 below, so a register holding any
                ' other value matches no mode and ends in the error branch.
                Dim SVI2_ENABLE_CFG As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SVI2_ENABLE_CFG)
                '0 -> enable
                '1 -> disable
                Dim PWM_VID_EN As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PWM_VID_EN)
                '0-> enable
                '1-> disable
                Dim LP0_SPARE_CFG5 As String = UtilityModule.Int2Bin(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_SPARE_CFG5), 16)
                ' Only the first two characters of the 16-character string from Int2Bin are kept.
                ' The mode tests compare them with "00" and "01".
                LP0_SPARE_CFG5 = LP0_SPARE_CFG5.Substring(0, 2)
                '00->SVI2.0
                '01-> POL/Telecom

                Me.cboOperationMode.Items.Clear()
                ' The operation-mode list depends on the part number, and the selected index comes
                ' from the three values read above. The same register combination can therefore
                ' land on a different index in each list.
                Select Case GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber
                    Case "XDPE12286B", "XDPE12286C"
                        Me.cboOperationMode.Items.Add("Intel")
                        Me.cboOperationMode.Items.Add("LANLETRA SVI2")
                        Me.cboOperationMode.Items.Add("PWM-VID")
                        Me.cboOperationMode.Items.Add("POL/Telecom")

                        ' Mode decoding is SVI2_ENABLE_CFG, PWM_VID_EN, spare bits: Intel =
                        ' 0,0,"00"; LANLETRA SVI2 = 1,0,"00"; PWM-VID = 1,1,"00"; POL/Telecom =
                        ' 0,0,"01". Any other combination leaves no selection and flags an error.
                        If (SVI2_ENABLE_CFG = 0) And (PWM_VID_EN = 0) And (LP0_SPARE_CFG5 = "00") Then
                            Me.cboOperationMode.SelectedIndex = 0
                        ElseIf (SVI2_ENABLE_CFG = 1) And (PWM_VID_EN = 0) And (LP0_SPARE_CFG5 = "00") Then
                            Me.cboOperationMode.SelectedIndex = 1
                        ElseIf (SVI2_ENABLE_CFG = 1) And (PWM_VID_EN = 1) And (LP0_SPARE_CFG5 = "00") Then
                            Me.cboOperationMode.SelectedIndex = 2
                        ElseIf (SVI2_ENABLE_CFG = 0) And (PWM_VID_EN = 0) And (LP0_SPARE_CFG5 = "01") Then
                            Me.cboOperationMode.SelectedIndex = 3
                        Else
                            Me.cboOperationMode.SelectedIndex = -1
                            SetError(Me.cboOperationMode, "Select an operation mode")
                        End If
                    ' This list has no Intel entry, so the SVI2 combination (1, 0, "00") selects
                    ' index 0 here instead of index 1.
                    Case "XDPE12283B", "XDPE12283C"
                        Me.cboOperationMode.Items.Add("LANLETRA SVI2")
                        Me.cboOperationMode.Items.Add("PWM-VID")
                        Me.cboOperationMode.Items.Add("POL/Telecom")

                        If (SVI2_ENABLE_CFG = 1) And (PWM_VID_EN = 0) And (LP0_SPARE_CFG5 = "00") Then
                            Me.cboOperationMode.SelectedIndex = 0
                        ElseIf (SVI2_ENABLE_CFG = 1) And (PWM_VID_EN = 1) And (LP0_SPARE_CFG5 = "00") Then
                            Me.cboOperationMode.SelectedIndex = 1
                        ElseIf (SVI2_ENABLE_CFG = 0) And (PWM_VID_EN = 0) And (LP0_SPARE_CFG5 = "01") Then
                            Me.cboOperationMode.SelectedIndex = 2
                        Else
                            Me.cboOperationMode.SelectedIndex = -1
                            SetError(Me.cboOperationMode, "Select an operation mode")
                        End If
                    ' The default list has only two entries. Both need SVI2_ENABLE_CFG and
                    ' PWM_VID_EN to be 0, and the two spare bits alone choose between them.
                    Case Else
                        Me.cboOperationMode.Items.Add("Intel")
                        Me.cboOperationMode.Items.Add("POL/Telecom")

                        If (SVI2_ENABLE_CFG = 0) And (PWM_VID_EN = 0) And (LP0_SPARE_CFG5 = "00") Then
                            Me.cboOperationMode.SelectedIndex = 0
                        ElseIf (SVI2_ENABLE_CFG = 0) And (PWM_VID_EN = 0) And (LP0_SPARE_CFG5 = "01") Then
                            Me.cboOperationMode.SelectedIndex = 1
                        Else
                            Me.cboOperationMode.SelectedIndex = -1
                            SetError(Me.cboOperationMode, "Select an operation mode")
                        End If
                End Select

                ' Runs after both the loop-mode and operation-mode selections are set, and before
                ' the loop-A phase count is clamped and any leaf control is loaded.
                Action_7_11_Note45()

                ' Clamps the register value into the range set by the loop-mode case above. For
                ' example, a register value of 6 under a "4 + 1" split is shown as 4, and a value
                ' of 0 is raised to 1.
                If LOOP_0_NPH_MAX > Me.nudLoopANphMax.Maximum Then
                    LOOP_0_NPH_MAX = Me.nudLoopANphMax.Maximum
                ElseIf LOOP_0_NPH_MAX = 0 Then
                    LOOP_0_NPH_MAX = 1
                End If

                ' The value returned by SetValue is handed to SetWarning together with the
                ' control.
                SetWarning(Me.nudLoopANphMax, SetValue(Me.nudLoopANphMax, LOOP_0_NPH_MAX))  '1~max

                ' Loop B's count is not clamped. Because the list reads "Disabled", "1", "2" and
                ' so on, the register value is also the list index, so a value of 2 selects "2". A
                ' value past the last entry goes to SetValue as it is, and the result is passed to
                ' SetError.
                SetError(Me.cboLoopBNphMax, SetValue(Me.cboLoopBNphMax, LOOP_1_NPH_MAX))    '0~max

                ' Only the form's direct children are walked here, and the overload descends into
                ' containers itself. This walk must come after the clamp above, because the loop-A
                ' frequency list is built from nudLoopANphMax.Value.
                For Each controlItem As Windows.Forms.Control In Me.Controls
                    RefreshForm(controlItem)
                Next

                ' Index 0 means loop B has no phases. Its power-state, frequency and duty-cycle
                ' controls are turned off, and the four power-state values on the form are set to
                ' 0.
                If Me.cboLoopBNphMax.SelectedIndex = 0 Then '"Disabled"
                    'if disabled
                    Me.pnlLoopBPsState.Enabled = False
                    Me.cboLoopBFsw.Enabled = False
                    Me.nudLoopBMaxDutyCycle.Enabled = False

                    SetValue(Me.nudLoopBPS0State, 0)
                    SetValue(Me.nudLoopBPS1State, 0)
                    SetValue(Me.nudLoopBPS2State, 0)
                    SetValue(Me.nudLoopBPS3State, 0)

                    'Write 14 into LP1_XV_VADDR_BASE
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_XV_VADDR_BASE, 14)

                Else
                    ' Otherwise the loop-B controls are switched back on. The frequency list is
                    ' then disabled again if the device reports forced duty on loop B.
                    Me.pnlLoopBPsState.Enabled = True
                    Me.cboLoopBFsw.Enabled = True
                    Me.nudLoopBMaxDutyCycle.Enabled = True

                    'GROUP BOX is disabled when FORCE_DUTY=1 (disable spacing control and auto phase shed) as recommended by FW:
                    'if LP1_FORCE_DUTY_EN = 1, then disable spacing control feature (BIT2 of LP1_CTRL1)

                    If UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_FORCE_DUTY_EN) = 1 Then
                        ' Only a register value of exactly 1 locks the loop-B frequency; any other
                        ' value leaves it editable.
                        Me.cboLoopBFsw.Enabled = False
                    Else
                        Me.cboLoopBFsw.Enabled = True
                    End If
                End If

            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Loads one control from the device and recurses into containers; the ByRef parameter is only
    ''' read. The register reads at the top run on every call, including each visit to a container,
    ''' so a deep control tree triggers many reads.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Windows.Forms.Control)
        'Note: Control_dictionary values have a key and a register (class) value.  The key is the name of the control item, each register class specifies either a unique VOut command or a unique VOut controlled register.
        Dim DisplayRegister As RegisterClass

        Dim LOOP_0_NPH_MAX As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_MAX)
        Dim LOOP_1_NPH_MAX As Integer
        Dim INPUT_NPH_MAX As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_MAX)

        Dim UseDoublerValue As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.BOND_OPTION_TRIM) Mod 2
        'LoopMode = 0, disable Phase 2
        'LoopMode = 1, disable Phase 6
        'LoopMode = 2, disable Phase 3

        Dim LoopMode As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LOOP_MODE)

        Try
            ' Compares the exact runtime type, so a control whose class derives from one of the
            ' listed types matches no case and is left untouched. A TextBox is matched but not
            ' changed.
            Select Case controlItem.GetType
                ' Visits the controls on every tab page, and, through the recursion, nested
                ' controls at any depth.
                Case GetType(Windows.Forms.TabControl)
                    Dim tabCtl As Windows.Forms.TabControl = controlItem
                    For Each tabPage As Windows.Forms.TabPage In tabCtl.TabPages
                        For Each subControl As Windows.Forms.Control In tabPage.Controls
                            RefreshForm(subControl)
                        Next
                    Next

                Case GetType(Windows.Forms.GroupBox)
                    Dim grpBox As Windows.Forms.GroupBox = controlItem
                    For Each subControl As Windows.Forms.Control In grpBox.Controls
                        RefreshForm(subControl)
                    Next

                Case GetType(Windows.Forms.Panel)
                    Dim pnl As Windows.Forms.Panel = controlItem
                    For Each subControl As Windows.Forms.Control In pnl.Controls
                        RefreshForm(subControl)
                    Next

                Case GetType(Windows.Forms.CheckBox)
                    ' The control's name is the key that looks up its register in
                    ' ControlDictionary.
                    DisplayRegister = ControlDictionary(controlItem.Name)
                    Dim chkBox As Windows.Forms.CheckBox = controlItem
                    Select Case controlItem.Name
                        ' Both doubler check boxes show the inverse of their register: a value
                        ' that Int2Bln treats as true leaves the box unchecked.
                        Case chkLoopAUseDoubler.Name, chkLoopBUseDoubler.Name
                            chkBox.Checked = (Not Int2Bln(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, DisplayRegister)))
                        Case Else
                            chkBox.Checked = Int2Bln(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, DisplayRegister))
                    End Select

                Case GetType(Windows.Forms.NumericUpDown)
                    'Set the value of the updown controls, and ensure that the allowable range doesn't allow an invalid value to be assigned or assigned inadvertently.
                    DisplayRegister = ControlDictionary(controlItem.Name)
                    Dim updwnCtl As Windows.Forms.NumericUpDown = controlItem
                    Select Case controlItem.Name
                        ' Left alone here because the parameterless refresh has already set and
                        ' clamped loop A's phase count.
                        Case nudLoopANphMax.Name

                        ' The loop-A power-state counts are loaded with the raw register value,
                        ' with no scaling, and their range is not reset from the register
                        ' definition.
                        Case nudLoopAPS0State.Name, nudLoopAPS1State.Name, nudLoopAPS2State.Name
                            SetWarning(updwnCtl, SetValue(updwnCtl, UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, DisplayRegister)))

                        ' Other up-downs take their minimum, step and maximum from the register
                        ' definition and show raw × Delta + Offset. For example, a raw value of 20
                        ' with Delta 0.5 and Offset 1 shows 11.
                        Case Else
                            updwnCtl.Minimum = DisplayRegister.Min
                            updwnCtl.Increment = DisplayRegister.Delta
                            ' Maximum is set inside the Try so that a failure while setting the
                            ' range or the value falls back to showing the current maximum and
                            ' flags an error.
                            Try
                                updwnCtl.Maximum = DisplayRegister.Max
                                SetValue(updwnCtl, ((UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, DisplayRegister)) * DisplayRegister.Delta) + DisplayRegister.Offset)
                            Catch ex As Exception
                                SetValue(updwnCtl, updwnCtl.Maximum)
                                SetError(updwnCtl, "register value exceeds the maximum")
                            End Try
                    End Select
                Case GetType(Windows.Forms.ComboBox)
                    Select Case controlItem.Name
                        Case cboLoopMode.Name

                        Case cboOperationMode.Name

                        ' The loop-A list comes from the table at index 8 minus the phase count
                        ' shown on the form, so 8 phases use table 0 and 1 phase uses table 7. The
                        ' LP0_OSRATE value is the key whose frequency is then located in the list
                        ' with FindString.
                        Case cboLoopAFsw.Name
                            '===================================================================MUST USE FSW TABLE=======================================================================
                            cboLoopAFsw.Items.Clear()
                            LOOP_0_NPH_MAX = nudLoopANphMax.Value
                            Dim LOOP_0_OSRATE As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_OSRATE)

                            Dim sIndex As Integer = -1

                            ' A phase count outside 1..8 leaves the list empty and nothing
                            ' selected.
                            If (LOOP_0_NPH_MAX >= 1) And (LOOP_0_NPH_MAX <= 8) Then
                                For Each entry As Integer In SierraBFswList(8 - LOOP_0_NPH_MAX).Values
                                    cboLoopAFsw.Items.Add(entry)
                                Next

                                ' Any failure in the OSRATE lookup leaves nothing selected.
                                Try
                                    Dim fswValue As Integer = SierraBFswList(8 - LOOP_0_NPH_MAX).Item(LOOP_0_OSRATE)
                                    sIndex = cboLoopAFsw.FindString(fswValue)
                                Catch ex As Exception
                                    sIndex = -1
                                End Try
                            End If

                            cboLoopAFsw.SelectedIndex = sIndex

                            ' With no match, the error is shown only while the list is enabled and
                            ' is cleared otherwise. The Enabled state here is the one the end of
                            ' an earlier call set from LP0_FORCE_DUTY_EN.
                            If cboLoopAFsw.SelectedIndex = -1 Then
                                If cboLoopAFsw.Enabled Then
                                    SetError(cboLoopAFsw, "Select a switching frequency")
                                Else
                                    SetError(cboLoopAFsw, "")
                                End If
                            End If

                        ' Loop B's list is built from the phase count read from the device rather
                        ' than from the form, and only counts 1..4 are accepted. Unlike loop A, a
                        ' missing match sets no error here.
                        Case cboLoopBFsw.Name

                            cboLoopBFsw.Items.Clear()
                            LOOP_1_NPH_MAX = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_MAX)
                            Dim LOOP_1_OSRATE As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_OSRATE)
                            Dim sIndex As Integer = -1

                            If (LOOP_1_NPH_MAX >= 1) And (LOOP_1_NPH_MAX <= 4) Then
                                For Each entry As Integer In SierraBFswList(8 - LOOP_1_NPH_MAX).Values
                                    cboLoopBFsw.Items.Add(entry)
                                Next

                                Try
                                    Dim fswValue As Integer = SierraBFswList(8 - LOOP_1_NPH_MAX).Item(LOOP_1_OSRATE)
                                    sIndex = cboLoopBFsw.FindString(fswValue)
                                Catch ex As Exception
                                    sIndex = -1
                                End Try
                            End If

                            cboLoopBFsw.SelectedIndex = sIndex

                        ' When a count above zero is selected, this case rebuilds the loop-B
                        ' frequency list again. Whichever of this case and the cboLoopBFsw case
                        ' runs later in the control walk decides the final list and selection.
                        Case cboLoopBNphMax.Name
                            Dim Str As String

                            If cboLoopBNphMax.SelectedIndex > 0 Then
                                cboLoopBFsw.Items.Clear()

                                ' The selected index equals the phase count, so selecting "3" uses
                                ' table 5.
                                LOOP_1_NPH_MAX = cboLoopBNphMax.SelectedIndex
                                Dim LOOP1_OSRATE As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_OSRATE)
                                Dim sIndex As Integer = -1

                                If (LOOP_1_NPH_MAX >= 1) And (LOOP_1_NPH_MAX <= 4) Then
                                    For Each entry As Integer In SierraBFswList(8 - LOOP_1_NPH_MAX).Values
                                        cboLoopBFsw.Items.Add(entry)
                                    Next

                                    ' The selection here is the position of the OSRATE value among
                                    ' the table's keys, rather than a text search. This relies on
                                    ' the keys and values enumerating in matching order.
                                    sIndex = Array.IndexOf(SierraBFswList(8 - LOOP_1_NPH_MAX).Keys.ToArray, LOOP1_OSRATE)

                                    If sIndex = -1 Then
                                        Str = "Select a switching frequency"
                                    Else
                                        Str = ""
                                    End If

                                    cboLoopBFsw.SelectedIndex = sIndex

                                    If (cboLoopBNphMax.SelectedIndex > 0) And grpLoopB.Enabled = True Then
                                        SetError(cboLoopBFsw, Str)
                                    Else
                                        SetError(cboLoopBFsw, "")
                                    End If
                                End If
                            End If

                            ' The loop-B panels then follow the phase selection. No selection
                            ' flags an error, "Disabled" turns off the power-state and frequency
                            ' panels, and any count turns them on.
                            If cboLoopBNphMax.SelectedIndex = -1 Then
                                Str = "Select a phase setting"
                                SetError(cboLoopBNphMax, Str)
                            ElseIf cboLoopBNphMax.SelectedIndex = 0 Then
                                pnlLoopBPsState.Enabled = False
                                pnlLoopBFsw.Enabled = False
                                Str = ""
                                SetError(cboLoopBNphMax, Str)

                            Else
                                'only if not telecom mode

                                If cboOperationMode.SelectedIndex <> -1 Then
                                    ' Power-state settings stay off in the "POL/Telecom" operation
                                    ' mode. When no operation mode is selected, the panel keeps
                                    ' whatever state it already had.
                                    If cboOperationMode.SelectedItem.ToString = "POL/Telecom" Then
                                        pnlLoopBPsState.Enabled = False
                                    Else
                                        pnlLoopBPsState.Enabled = True
                                    End If
                                End If

                                pnlLoopBFsw.Enabled = True
                                cboLoopBFsw.Enabled = True
                                nudLoopBMaxDutyCycle.Enabled = True
                                CheckLoopBPsSettings()
                            End If

                        ' The remaining combo boxes use the raw register value as the item index.
                        ' A value outside the list throws, clears the selection and flags an
                        ' error.
                        Case Else
                            DisplayRegister = ControlDictionary(controlItem.Name)

                            Dim cboBox As Windows.Forms.ComboBox = controlItem
                            Try
                                cboBox.SelectedIndex = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, DisplayRegister)
                            Catch ex As Exception
                                cboBox.SelectedIndex = -1
                                SetError(cboBox, "Select a valid item")
                            End Try

                    End Select
                Case GetType(Windows.Forms.TextBox)
            End Select
        Catch ex As Exception
            ' Any other failure for this control shows the full exception text in a message box,
            ' and the walk then moves on to the next control.
            MsgBox(ex.ToString)
        End Try

        ' Runs at the end of every call, including each recursive one. This keeps the loop-A
        ' frequency list disabled whenever forced duty is set on loop A, whatever order the
        ' controls are visited in.
        If UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_FORCE_DUTY_EN) = 1 Then
            Me.cboLoopAFsw.Enabled = False
        Else
            Me.cboLoopAFsw.Enabled = True
        End If

        Me.btnWrite.Text = "Write to device"

    End Sub

    Private Sub UpdateRegisters()
        Dim WriteStatus As Integer

        'Update the register list based on the current GUI selections
        'UpdateRegisters iterates through all controls in the Form, updating the given register list (List(of RegisterClass)) as needed
        '
        Dim RegisterList As New List(Of RegisterClass)      'Whenever the UpdateRegister function is called, it populates a list 
        'with all of the necessary register data based on the current page and control states on the form.
        'This list of registers then needs to be passed to a UsbModule function that issues a write to the device.
        For Each controlItem As Windows.Forms.Control In Me.Controls
            'Iterate through all controls in the Form
            'Note that each control may actually be a container containing other controls, so UpdateRegisters may need to be called recursively
            UpdateRegisters(controlItem, RegisterList)
        Next

        'Write the Register List to the part
        WriteStatus = UsbCommandModule.WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegisterList)

        'Read back the registers to make sure they are set correctly
        If WriteStatus = 0 Then
            ' The read-back runs only after a successful write, and its status replaces the write
            ' status, so a failed read is reported the same way as a failed write.
            WriteStatus = UsbCommandModule.ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegisterList)
        End If

        ' Status 0 clears the button's error, -1 points to the USB connection, and any other value
        ' is reported as an I2C bus interruption.
        If WriteStatus = 0 Then
            errWriteButton.SetError(Me.btnWrite, "")
        ElseIf WriteStatus = -1 Then
            errWriteButton.SetError(Me.btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(Me.btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub

End Class
