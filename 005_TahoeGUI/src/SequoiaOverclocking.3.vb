' Mirrors the selected device's register image onto an overclocking form and writes edited values
' back to the device. RefreshForm reads raw fields with GetRegisterValue and walks the tab pages
' recursively, turning each raw value into a checkbox state, spinner value, combo index or
' computed text depending on the control type. UpdateRegisters walks the same tree the other way:
' it converts each enabled control back to a raw field with UpdateRegisterValue, collects the
' registers it touched into one list, writes that list and then reads it back. Controls are tied
' to registers by name through ControlDictionary, so a control whose name is not a key is skipped
' in both directions. The Equation routines derive the displayed switching-frequency bounds from
' the NPH_MAX and OSRATE registers and the max-delta spinner, and the ValueChanged handler keeps
' that spinner below OSRATE before it recomputes them.
Imports TahoeGUI.UsbCommandModule
Imports TahoeGUI.UtilityModule
Imports TahoeGUI.GlobalVariables
Imports TahoeGUI.SequoiaRegisterModule.Sequoia

Partial Public Class SequoiaOverclocking
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Top-level refresh. Any exception raised below, including one from the recursive overload,
    ''' lands in the empty Catch and silently ends the refresh partway through.
    ''' </summary>
    Private Sub RefreshForm()
        Try

            ' These copies are the indices every later read and write uses, so a write targets the
            ' device that was selected at the last refresh.
            SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
            SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

            'Make sure we have a valid device selected
            If SelectedDeviceIndex = -1 Then
                ' With no device selected the form is left untouched, including its title.
                Exit Sub
            End If

            If Use8BitAddress Then
                ' In 8-bit mode the stored address is doubled before display. For example, an
                ' address of 5 shows as "0A" instead of "05"; PadLeft keeps at least two hex
                ' digits.
                Me.Text = "Overclocking - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Overclocking - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If

            ' A zero NPH_MAX on the second loop hides its tab. Because the loops below iterate
            ' only over the pages that are present, a hidden loop B tab is neither refreshed nor
            ' written.
            Dim value As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX)

            If value = 0 Then
                ' The page-count checks make the remove and insert idempotent across repeated
                ' refreshes. Index 1 puts loop B back after the first page.
                If tbcTopLevel.TabPages.Count = 2 Then
                    tbcTopLevel.TabPages.Remove(tabLoopB)
                End If
            Else
                If tbcTopLevel.TabPages.Count = 1 Then
                    tbcTopLevel.TabPages.Insert(1, tabLoopB)
                End If
            End If

            Dim SVI2_EN, PWM_VID_EN, LP0_SPARE5 As Integer
            Dim LP0_SPARE5_Bin As String

            SVI2_EN = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SVI2_ENABLE_CFG)
            PWM_VID_EN = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.PWM_VID_EN)
            LP0_SPARE5 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_SPARE_CFG5)
            LP0_SPARE5_Bin = Int2Bin(LP0_SPARE5, 16)
            ' Only the first two characters of the 16-character Int2Bin string are kept. Together
            ' with the two enables they decide whether the Intel groups are shown.
            LP0_SPARE5_Bin = LP0_SPARE5_Bin.Substring(0, 2)
            If SVI2_EN = 0 And PWM_VID_EN = 0 And LP0_SPARE5_Bin = "00" Then
                grpLoopAIntel.Visible = True
                grpLoopBIntel.Visible = True
            Else
                grpLoopAIntel.Visible = False
                grpLoopBIntel.Visible = False
            End If

            Dim LoopAManualVIDType As Integer
            Dim LoopBManualVIDType As Integer

            LoopAManualVIDType = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_MANUAL_VID_TYPE)           'Check if LoopAManualVIDType is absolute VID or relative VID
            LoopBManualVIDType = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_MANUAL_VID_TYPE)           'Check if LoopBManualVIDType is absolute VID or relative VID
            ' Type 0 enables the offset spinner and labels the code and voltage fields as absolute
            ' values. Any other value disables the offset and relabels both fields as offsets.
            ' Loop B below follows the same rule.
            If LoopAManualVIDType = 0 Then
                lblLoopAOffset.Enabled = True
                nudLoopAOffset.Enabled = True

                lblLoopAVidCode.Text = "VID Code"
                lblLoopAVout.Text = "Vout"
            Else
                lblLoopAOffset.Enabled = False
                nudLoopAOffset.Enabled = False

                lblLoopAVidCode.Text = "Offset"
                lblLoopAVout.Text = "Vout Offset"
            End If

            If LoopBManualVIDType = 0 Then
                lblLoopBOffset.Enabled = True
                nudLoopBOffset.Enabled = True

                lblLoopBVidCode.Text = "VID Code"
                lblLoopBVout.Text = "Vout"
            Else
                lblLoopBOffset.Enabled = False
                nudLoopBOffset.Enabled = False

                lblLoopBVidCode.Text = "Offset"
                lblLoopBVout.Text = "Vout Offset"
            End If

            'Set value for Overclock Control Enable
            If ControlDictionary.ContainsKey("chkEnableOverclocking") Then
                Dim register As RegisterClass

                register = ControlDictionary.Item("chkEnableOverclocking")

                ' This value is overwritten a few lines later by the direct OVERCLOCK_EN read, so
                ' the final checkbox state comes from that register.
                chkEnableOverclocking.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register))
            End If

            If ControlDictionary.ContainsKey("chkEnableAutoPhaseDetect") Then
                Dim register As RegisterClass

                register = ControlDictionary.Item("chkEnableAutoPhaseDetect")

                chkEnableAutoPhaseDetect.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register))
            End If

            Dim overclocking_en As Integer

            overclocking_en = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.OVERCLOCK_EN)

            ' Only a raw value of exactly 1 checks the box; any other value unchecks it.
            If overclocking_en = 1 Then
                chkEnableOverclocking.Checked = True
            Else
                chkEnableOverclocking.Checked = False
            End If

            ' NumericUpDown.Value throws if the register value lies outside the spinner's current
            ' Minimum/Maximum. That exception ends the refresh through the outer Catch.
            nudLoopAOffset.Value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_OFFSET_I2C)
            nudLoopAVidCode.Value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VID_SETTING_I2C)

            nudLoopBOffset.Value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_OFFSET_I2C)
            nudLoopBVidCode.Value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VID_SETTING_I2C)

            ' The Action routines for each loop run after its combo index is assigned, so they see
            ' the selection just loaded from the register.
            cboLoopAManualVidType.SelectedIndex = GetRegisterValue(SelectedGroupIndex, _
                                                                   SelectedDeviceIndex, _
                                                                    Sequoia.LP0_MANUAL_VID_TYPE)
            Action_51_3A()
            Action_51_5A()

            cboLoopBManualVidType.SelectedIndex = GetRegisterValue(SelectedGroupIndex, _
                                                                  SelectedDeviceIndex, _
                                                                   Sequoia.LP1_MANUAL_VID_TYPE)

            Action_51_3B()
            Action_51_5B()

            ' Enabling ignores PWM_VID_EN, unlike the visibility test above. This matters because
            ' UpdateRegisters checks only Enabled, so a hidden group that is still enabled is
            ' written.
            If SVI2_EN = 0 And LP0_SPARE5_Bin.Substring(0, 2) = "00" Then
                grpLoopAIntel.Enabled = True
                grpLoopBIntel.Enabled = True
            Else
                grpLoopAIntel.Enabled = False
                grpLoopBIntel.Enabled = False
            End If

            ' Runs after every value above is loaded, so the group's enable state is set last.
            If overclocking_en = 1 Then
                EnableOverclockGroup()
            Else
                DisableOverclockGroup()
            End If

            ' The per-control pass comes last so it sees the Enabled states set above.
            For Each tp As TabPage In tbcTopLevel.TabPages
                For Each c As Control In tp.Controls
                    RefreshForm(c)
                Next
            Next

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Dispatch compares exact types with Is GetType, so a control derived from one of these
    ''' classes matches no branch and is ignored. TabControl and Panel children are refreshed only
    ''' while enabled; GroupBox children are refreshed regardless.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        'Refresh a given control on the form
        'If it is an indexer then also refresh all controls contained in it
        Dim register As RegisterClass
        Dim ctl As Type

        ctl = controlItem.GetType
        If ctl Is GetType(TabControl) Then
            Dim panelItem As TabControl
            panelItem = controlItem
            For Each tp As TabPage In panelItem.TabPages
                For Each c As Control In tp.Controls
                    If c.Enabled = True Then
                        RefreshForm(c)
                    End If
                Next
            Next
        ElseIf ctl Is GetType(GroupBox) Then
            Dim panelitem As GroupBox
            panelitem = controlItem
            For Each c As Control In panelitem.Controls
                RefreshForm(c)
            Next
        ElseIf ctl Is GetType(Panel) Then
            Dim panelitem As Panel
            panelitem = controlItem
            For Each c As Control In panelitem.Controls
                If c.Enabled = True Then
                    RefreshForm(c)
                End If
            Next
        ElseIf ctl Is GetType(CheckBox) Then
            If ControlDictionary.ContainsKey(ControlItem.Name) Then

                register = ControlDictionary.Item(ControlItem.Name)

                Dim controlCheckBox As CheckBox
                controlCheckBox = controlItem
                If ControlItem.Name = chkLoopAPhaseDoubler.Name Or ControlItem.Name = chkLoopBPhaseDoubler.Name Then
                    ' UpdateRegisters inverts the checkbox again on write, so the raw value
                    ' survives a refresh/write round trip unchanged.
                    controlCheckBox.Checked = Not (Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register)))         'Value = 1 for phase halving, value = 0 phase doubler
                Else
                    controlCheckBox.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register))
                End If

            End If
        ElseIf ctl Is GetType(NumericUpDown) Then
            If ControlDictionary.ContainsKey(controlItem.Name) Then
                Dim controlNumericUpDown As NumericUpDown
                Dim errString As String

                register = ControlDictionary.Item(ControlItem.Name)

                controlNumericUpDown = controlItem
                Select Case ControlItem.Name

                    Case nudLoopAFswSSMaxDelta.Name
                        Dim OSRATE As Integer
                        Dim value As Integer
                        OSRATE = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_OSRATE)
                        controlNumericUpDown.Minimum = 0
                        ' The cap keeps the delta below OSRATE, so the OSRATE minus delta
                        ' denominator in the max-frequency equation stays positive. For example,
                        ' OSRATE 8 gives a maximum of 7, and OSRATE 20 is capped at 15.
                        controlNumericUpDown.Maximum = Math.Min(15, OSRATE - 1)
                        controlNumericUpDown.Increment = 1

                        value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register)

                        ' SetValue returns an error string, which SetWarning attaches to the
                        ' spinner. Loop B below does the same against its own OSRATE.
                        errString = SetValue(controlNumericUpDown, value)
                        SetWarning(controlNumericUpDown, errString)

                    Case nudLoopBFswSSMaxDelta.Name
                        Dim OSRATE As Integer
                        Dim value As Integer
                        OSRATE = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_OSRATE)
                        controlNumericUpDown.Minimum = 0
                        controlNumericUpDown.Maximum = Math.Min(15, OSRATE - 1)
                        controlNumericUpDown.Increment = 1

                        value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register)

                        errString = SetValue(controlNumericUpDown, value)
                        SetWarning(controlNumericUpDown, errString)

                    Case nudLoopASRFast.Name, nudLoopBSRFast.Name
                        Dim SRFast As Single = 0

                        controlNumericUpDown.Minimum = register.Min
                        ' The upper bound is fixed at 50 rather than taken from register.Max. The
                        ' displayed value is raw times Delta plus Offset; for example, raw 4 with
                        ' Delta 2.5 and Offset 0 shows 10.
                        controlNumericUpDown.Maximum = 50

                        SRFast = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register) * register.Delta + register.Offset
                        SetValue(controlNumericUpDown, SRFast)

                    Case nudLoopAOffset.Name, nudLoopAVidCode.Name                                              'Action DC50.5A
                        ' These spinners get no range or scaling here; Action_51_5A alone fills
                        ' them. On write, however, they still go through the generic scaling in
                        ' UpdateRegisters.
                        Action_51_5A()

                    Case nudLoopBOffset.Name, nudLoopBVidCode.Name                                              'Action DC50.5B
                        Action_51_5B()

                    Case Else
                        ' Range and step come from the register description, so Increment steps
                        ' land on whole raw codes.
                        controlNumericUpDown.Minimum = register.Min
                        controlNumericUpDown.Maximum = register.Max
                        controlNumericUpDown.Increment = register.Delta

                        Dim value As Single = 0

                        If register.Signed = True Then
                            ' Signed fields first pass their raw bits through UInt2Int with the
                            ' field length, then apply the same Delta/Offset scaling. For example,
                            ' an unsigned raw 3 with Delta 0.5 and Offset 1 shows 2.5.
                            value = UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register), register.Length) * register.Delta + register.Offset
                        Else
                            value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register) * register.Delta + register.Offset
                        End If

                        SetValue(controlNumericUpDown, value)
                End Select
            End If
        ElseIf ctl Is GetType(ComboBox) Then
            If ControlDictionary.ContainsKey(ControlItem.Name) Then
                Dim controlComboBox As ComboBox
                Dim index As Integer

                register = ControlDictionary.Item(ControlItem.Name)

                controlComboBox = controlItem
                Select Case ControlItem.Name

                    Case cboLoopAManualVidType.Name
                        ' The manual VID type combo is reloaded together with its dependent Action
                        ' routines, repeating what the top-level refresh already did for both
                        ' loops.
                        controlComboBox.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register)
                        Action_51_3A()
                        Action_51_5A()
                    Case cboLoopBManualVidType.Name
                        controlComboBox.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register)
                        Action_51_3B()
                        Action_51_5B()
                    Case cboLoopAManualMinVIDType.Name
                        controlComboBox.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register)
                    Case cboLoopBManualMinVIDType.Name
                        controlComboBox.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register)
                    Case cboLoopAVoutMax.Name
                        ' The value passed to PopulateVoutComboBox is the loop's VID table
                        ' register, not the register mapped to this combo.
                        index = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_VID_TABLE)
                        PopulateVoutComboBox(controlComboBox, index)
                    Case cboLoopBVoutMax.Name
                        index = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_VID_TABLE)
                        PopulateVoutComboBox(controlComboBox, index)
                    Case Else
                        Try
                            ' SelectedIndex throws when the raw value is not a valid item index.
                            ' The catch clears the combo and raises an error marker only while the
                            ' combo is enabled.
                            controlComboBox.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register)
                        Catch Ex As Exception
                            controlComboBox.SelectedIndex = -1
                            controlComboBox.Text = ""
                            If controlComboBox.Enabled Then
                                SetError(controlComboBox, "Select a valid item")
                            Else
                                SetError(controlComboBox, "")
                            End If
                        End Try
                End Select
            End If
        ElseIf ctl Is GetType(TextBox) Then
            Select Case ControlItem.Name
                Case txtLoopAPinMax.Name
                    Dim vr14_enable, pin_max_scale, pin_max_by_ten, pin_max As Integer
                    ' The index into this array is the scale field plus the by-ten flag, so sums 0
                    ' through 4 select multipliers 2 through 32. For example, scale 1 plus flag 1
                    ' gives ×8, and pin_max 25 shows 200; without VR14 the multiplier is always 2.
                    Dim scale_array() As Integer = {2, 4, 8, 16, 32}
                    vr14_enable = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VR14_ENABLE)
                    pin_max_scale = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIN_MAX_SCALE)
                    pin_max_by_ten = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIN_MAX_SCALE_EN)
                    pin_max = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIN_MAX)

                    If vr14_enable = 1 Then
                        txtLoopAPinMax.Text = (pin_max * scale_array(pin_max_scale + pin_max_by_ten)).ToString()
                    Else
                        txtLoopAPinMax.Text = (pin_max * 2).ToString()
                    End If

                    ' Both loops read the same PIN_MAX fields, so loop B simply copies loop A's
                    ' text.
                    txtLoopBPinMax.Text = txtLoopAPinMax.Text

                Case txtLoopAFswSSMax.Name
                    ' The frequency boxes are display-only: they are recomputed from registers
                    ' here and never written back.
                    Equation_51_1()
                Case txtLoopAFswSSMin.Name
                    Equation_51_2()
                Case txtLoopBFswSSMax.Name
                    Equation_51_1_1()
                Case txtLoopBFswSSMin.Name
                    Equation_51_1_2()
            End Select


        End If
        ' Runs for every control visited, containers included. It clears the "*" that the
        ' ValueChanged handler adds to mark unsaved edits.
        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' Builds one command list and writes it in a single pass, then reads the same list back only
    ''' if the write returned 0. The two hard-coded checkbox registers are queued even when their
    ''' checkboxes are disabled, and one may be queued again by the tree walk if its name is a
    ''' ControlDictionary key.
    ''' </summary>
    Private Sub UpdateRegisters()
        Dim commandList As New List(Of RegisterClass)
        Dim value As Integer

        'Hardcode chkEnableOverclocking register
        Dim enableOverclockingRegister As RegisterClass = Sequoia.OVERCLOCK_EN
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, enableOverclockingRegister, _
                            Bln2Int(chkEnableOverclocking.Checked))
        commandList.Add(enableOverclockingRegister)

        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.AUTO_PH_DETECT_EN, Bln2Int(chkEnableAutoPhaseDetect.Checked))
        commandList.Add(Sequoia.AUTO_PH_DETECT_EN)

        For Each tp As TabPage In tbcTopLevel.TabPages
            For Each c As Control In tp.Controls
                UpdateRegisters(c, commandList)
            Next
        Next

        value = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)

        If value = 0 Then
            value = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        End If

        ' Result codes: 0 is success, -1 points to the USB link, and any other value is reported
        ' as an I2C bus interruption.
        If value = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf value = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make" _
                                & " sure that the I2C communication has no interruption, then click the Refresh button to" _
                                & " update the GUI.")
        End If
    End Sub

    ''' <summary>
    ''' Disabled controls return here before dispatch, so disabling a container excludes its whole
    ''' subtree. Unlike the refresh, each Panel child is visited and then filtered by this same
    ''' check.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim register As RegisterClass
        Dim ctl As Type

        If controlItem.Enabled = False Then
            Exit Sub
        End If

        ctl = controlItem.GetType

        If ctl Is GetType(TabControl) Then
            Dim panelItem As TabControl
            panelItem = controlItem
            For Each tp As TabPage In panelItem.TabPages
                For Each c As Control In tp.Controls
                    UpdateRegisters(c, commandList)
                Next
            Next
        ElseIf ctl Is GetType(GroupBox) Then
            Dim panelitem As GroupBox
            panelitem = controlItem
            For Each c As Control In panelitem.Controls
                UpdateRegisters(c, commandList)
            Next
        ElseIf ctl Is GetType(Panel) Then
            Dim panelitem As Panel
            panelitem = controlItem
            For Each c As Control In panelitem.Controls
                UpdateRegisters(c, commandList)
            Next
        ElseIf ctl Is GetType(CheckBox) Then
            If ControlDictionary.ContainsKey(controlItem.Name) Then

                register = ControlDictionary.Item(controlItem.Name)
                commandList.Add(register)

                Dim controlCheckBox As CheckBox
                controlCheckBox = controlItem
                If controlItem.Name = chkLoopAPhaseDoubler.Name OrElse controlItem.Name = chkLoopBPhaseDoubler.Name Then
                    ' The phase doubler checkboxes are stored inverted, matching the inversion on
                    ' refresh.
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, Bln2Int(Not (controlCheckBox.Checked)))
                Else
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, Bln2Int(controlCheckBox.Checked))
                End If
            End If
        ElseIf ctl Is GetType(NumericUpDown) Then
            If ControlDictionary.ContainsKey(controlItem.Name) Then
                Dim controlNumericUpDown As NumericUpDown
                Dim value As Integer

                register = ControlDictionary.Item(controlItem.Name)

                controlNumericUpDown = controlItem
                ' Reverses the display scaling. The Single result is narrowed to Integer with VB's
                ' round-half-to-even; for example, 2.5 with Offset 1 and Delta 0.5 gives raw 3.
                value = (Convert.ToSingle(controlNumericUpDown.Value) - register.Offset) / register.Delta
                Select Case controlItem.Name
                    Case Else
                        If value < 0 Then
                            ' A negative result is converted to the field's raw bit pattern by
                            ' Int2UInt using the register length before it is stored.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, Int2UInt(value, register.Length))
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, value)
                        End If
                        commandList.Add(register)
                End Select
            End If
        ElseIf ctl Is GetType(ComboBox) Then
            If ControlDictionary.ContainsKey(controlItem.Name) Then
                Dim controlComboBox As ComboBox

                register = ControlDictionary.Item(controlItem.Name)

                controlComboBox = controlItem
                Select Case controlItem.Name
                    Case Else

                        If controlItem.Enabled Then
                            ' Stores the selected index directly as the raw value. After a failed
                            ' refresh this can be -1.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, controlComboBox.SelectedIndex)
                            commandList.Add(register)
                        End If

                End Select
            End If
        ElseIf ctl Is GetType(TextBox) Then

        End If
    End Sub

    Private Sub Equation_51_1()
        Dim NPH_MAX As Single
        Dim OSRATE As Single
        Dim FSW_SS_MAX_DELTA As Single

        NPH_MAX = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX)
        OSRATE = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_OSRATE)
        FSW_SS_MAX_DELTA = CSng(nudLoopAFswSSMaxDelta.Value)

        ' Max frequency is 50000 divided by (NPH_MAX times (OSRATE minus delta)). For example,
        ' NPH_MAX 4, OSRATE 10 and delta 2 gives 50000/32 = 1562.5. The "000.0" format keeps one
        ' decimal and at least three integer digits.
        txtLoopAFswSSMax.Text = Format(50000 / (NPH_MAX * (OSRATE - FSW_SS_MAX_DELTA)), "000.0")
    End Sub

    Private Sub Equation_51_2()
        Dim NPH_MAX As Single
        Dim OSRATE As Single
        Dim FSW_SS_MAX_DELTA As Single

        NPH_MAX = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX)
        OSRATE = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_OSRATE)
        FSW_SS_MAX_DELTA = CSng(nudLoopAFswSSMaxDelta.Value)

        ' Same formula with OSRATE plus delta, giving the lower bound. With the same inputs,
        ' 50000/48 shows 1041.7.
        txtLoopAFswSSMin.Text = Format(50000 / (NPH_MAX * (OSRATE + FSW_SS_MAX_DELTA)), "000.0")
    End Sub

    Private Sub Equation_51_1_1()
        Dim NPH_MAX As Single
        Dim OSRATE As Single
        Dim FSW_SS_MAX_DELTA As Single

        ' Loop B copy of the max-frequency equation, using the LP1 registers and loop B's delta
        ' spinner.
        NPH_MAX = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX)
        OSRATE = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_OSRATE)
        FSW_SS_MAX_DELTA = CSng(nudLoopBFswSSMaxDelta.Value)

        txtLoopBFswSSMax.Text = Format(50000 / (NPH_MAX * (OSRATE - FSW_SS_MAX_DELTA)), "000.0")
    End Sub

    Private Sub Equation_51_1_2()
        Dim NPH_MAX As Single
        Dim OSRATE As Single
        Dim FSW_SS_MAX_DELTA As Single

        ' Loop B copy of the min-frequency equation.
        NPH_MAX = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX)
        OSRATE = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_OSRATE)
        FSW_SS_MAX_DELTA = CSng(nudLoopBFswSSMaxDelta.Value)

        txtLoopBFswSSMin.Text = Format(50000 / (NPH_MAX * (OSRATE + FSW_SS_MAX_DELTA)), "000.0")
    End Sub

    Private Sub nudLoopAFswSSMaxDelta_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopAFswSSMaxDelta.ValueChanged
        Dim OSRATE As Single
        Dim FSW_SS_MAX_DELTA As Single
        ' OSRATE comes from the stored register image, not from any control on the form.
        OSRATE = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_OSRATE)
        FSW_SS_MAX_DELTA = CSng(nudLoopAFswSSMaxDelta.Value)
        ' Changes made while the form is loading are ignored, so nothing is recomputed or marked
        ' unsaved during setup.
        If FormLoaded = True Then
            If OSRATE - FSW_SS_MAX_DELTA <= 0 Then
                ' If the delta reaches OSRATE, the spinner is stepped back one increment, or
                ' clamped to 0. That assignment fires this handler again, and it repeats until the
                ' delta is valid. For example, with OSRATE 8 a delta of 8 becomes 7, and the next
                ' call recomputes.
                If Decimal.Subtract(nudLoopAFswSSMaxDelta.Value, nudLoopAFswSSMaxDelta.Increment) <= 0 Then
                    nudLoopAFswSSMaxDelta.Value = 0
                Else
                    nudLoopAFswSSMaxDelta.Value = Decimal.Subtract(nudLoopAFswSSMaxDelta.Value, nudLoopAFswSSMaxDelta.Increment)
                End If
            Else
                Equation_51_1()
                Equation_51_2()
                ' The asterisk marks an unwritten edit; the refresh path removes it.
                btnWrite.Text = "Write to device*"
            End If
        End If
    End Sub


End Class
