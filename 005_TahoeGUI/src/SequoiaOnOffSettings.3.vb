' Binds the on/off sequencing controls for two regulation loops to register definitions, loads
' their values from the selected device into the form, and reacts to user edits.
' BuildControlDictionary fills ControlDictionary, keyed by control name. The parameterless
' RefreshForm reads the selected indexes from GlobalVariables and sets the controls that need
' custom handling. It then walks every tab page through the recursive RefreshForm(Control), which
' looks each leaf control up in that dictionary, so the dictionary must be built before any
' refresh. The event handlers act only once FormLoaded is set, and they add an asterisk to
' btnWrite's caption to flag unwritten edits; a full refresh removes it.
Partial Public Class SequoiaOnOffSettings
    Inherits System.Windows.Forms.Form

    ' =======================================================================================================
    ' Global Variables
    ' -------------------------------------------------------------------------------------------------------
    ' UI controls and registers
    ' process

    ' =======================================================================================================
    ' This function builds a register dictionary with all the bindings between controls and
    ' the registers/fields
    ' -------------------------------------------------------------------------------------------------------
    Private Sub BuildControlDictionary()

        ' General
        ControlDictionary.Add(cboVRShutdownOnFault.Name, Sequoia.MODE_SHUTDOWN_FAULT)
        ' RefreshForm reads this entry back with the literal key "nudConfigDelay" and has no
        ' ContainsKey guard, so the control name and this key must stay identical.
        ControlDictionary.Add(nudConfigDelay.Name, Sequoia.CONFIG_DELAY)

        ' VR Ctrl Loop A
        ControlDictionary.Add(cboLoopARateOption.Name, Sequoia.LP0_SS_RATE)
        ' Both shutdown radio buttons map to the same register. RefreshForm(Control) still looks
        ' this entry up before it picks the radio state by name, so removing either entry makes
        ' that radio's refresh throw and be skipped.
        ControlDictionary.Add(radLoopAHiZShutdown.Name, Sequoia.LP0_HIZ_SHUTDOWN_EN)
        ControlDictionary.Add(radLoopAProgrammedShutdown.Name, Sequoia.LP0_HIZ_SHUTDOWN_EN)
        ControlDictionary.Add(chkLoopAOutenActiveHi.Name, Sequoia.LP0_VR_EN_FLIP)
        ControlDictionary.Add(nudLoopATurnOnDelay.Name, Sequoia.LP0_TON_DELAY)
        ' The rate-option combo and this rate-index spinner share LP0_SS_RATE. RefreshForm sets
        ' the combo from this register: zero selects index 0 and any other value selects index 1.
        ControlDictionary.Add(nudLoopAStartUpShutdownRateIndex.Name, Sequoia.LP0_SS_RATE)
        ControlDictionary.Add(nudLoopATurnOffDelay.Name, Sequoia.LP0_TOFF_DELAY)
        ControlDictionary.Add(cboLoopAStartupRate.Name, Sequoia.LP0_SS_SR_SLOW_SEL)
        ' Only Loop A has VR-ready combos. Their warnings depend on the protocol and pad-select
        ' registers of both loops, not only on Loop A's.
        ControlDictionary.Add(cboLoopAVRReadyAssertAt.Name, Sequoia.VR_RDY_MODE_SEL)
        ControlDictionary.Add(cboLoopAVRReadyAssertFor.Name, Sequoia.VR_RDY_OUT_SEL)

        'VR Ctrl Loop B
        ControlDictionary.Add(cboLoopBRateOption.Name, Sequoia.LP1_SS_RATE)
        ControlDictionary.Add(radLoopBHiZShutdown.Name, Sequoia.LP1_HIZ_SHUTDOWN_EN)
        ControlDictionary.Add(radLoopBProgrammedShutdown.Name, Sequoia.LP1_HIZ_SHUTDOWN_EN)
        ControlDictionary.Add(chkLoopBOutenActiveHi.Name, Sequoia.LP1_VR_EN_FLIP)
        ControlDictionary.Add(nudLoopBTurnOnDelay.Name, Sequoia.LP1_TON_DELAY)
        ControlDictionary.Add(nudLoopBTurnOffDelay.Name, Sequoia.LP1_TOFF_DELAY)
        ControlDictionary.Add(nudLoopBStartUpShutdownRateIndex.Name, Sequoia.LP1_SS_RATE)
        ' Dictionary.Add throws ArgumentException on a duplicate key, so this method can run only
        ' once against a given dictionary.
        ControlDictionary.Add(cboLoopBStartupRate.Name, Sequoia.LP1_SS_SR_SLOW_SEL)

    End Sub


    ' =======================================================================================================
    ' This function manages combo boxes' SelectedIndexChanged event
    ' -------------------------------------------------------------------------------------------------------
    Private Sub cbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles _
        cboLoopAStartupRate.SelectedIndexChanged, cboVRShutdownOnFault.SelectedIndexChanged, _
         cboLoopAVRReadyAssertFor.SelectedIndexChanged, cboLoopBStartupRate.SelectedIndexChanged, _
          cboLoopARateOption.SelectedIndexChanged, cboLoopBRateOption.SelectedIndexChanged, _
           cboLoopAVRReadyAssertAt.SelectedIndexChanged

        Dim errorText As String = ""
        Dim CurrentControl As ComboBox

        ' These five registers are read each time the event fires, even before the FormLoaded
        ' check and for combos whose case never uses them.
        Dim LoopADir As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                   Sequoia.LP0_PROT_ID)
        Dim LoopBDir As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                   Sequoia.LP1_PROT_ID)

        Dim GP0_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                      Sequoia.GP0_PAD_SEL)
        Dim GP1_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                      Sequoia.GP1_PAD_SEL)
        Dim ALERT_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                        Sequoia.PIN_ALERT_PAD_SEL)

        If FormLoaded Then              ' Avoid the event firing while the form is being loaded
            CurrentControl = CType(sender, ComboBox)
            Select Case CurrentControl.Name
                Case cboLoopAVRReadyAssertAt.Name
                    ' If either loop's PROT_ID reads 8 while index 0 is chosen, the IMVP warning
                    ' is shown. The same rule is repeated in RefreshForm(Control), so a change
                    ' here must be made there too.
                    If ((LoopADir = 8) Or (LoopBDir = 8)) And CurrentControl.SelectedIndex = 0 Then
                        Call SetWarning(CurrentControl.Parent, "You should select ""Beginning of Soft Start"" for IMVP application")
                    ElseIf ((LoopADir = 4) Or (LoopBDir = 4) Or (LoopADir = 7) Or _
                        (LoopBDir = 7) Or (LoopADir = 9) Or (LoopBDir = 9) Or _
                         (LoopADir = 10) Or (LoopBDir = 10)) And CurrentControl.SelectedIndex = 1 Then

                        ' This warning is reached when either loop's PROT_ID is 4, 7, 9 or 10 and
                        ' index 1 is chosen. A value of 8 is tested first, so PROT_ID 8 with index
                        ' 1 falls through to the Else and clears the warning.
                        Call SetWarning(CurrentControl.Parent, "You should select ""After Soft Start""  for VR13/VR14 application")
                    Else
                        ' The warning is cleared explicitly, so an earlier warning on this group
                        ' does not linger after the selection becomes acceptable.
                        Call SetWarning(CurrentControl.Parent, "")
                    End If

                Case cboLoopAVRReadyAssertFor.Name
                    ' Any one of the three pad selects matching its listed value is enough when
                    ' index 1 is chosen. For example, GP1_PAD_SEL = 3 with index 1 gives the
                    ' warning, whatever GP0 and ALERT hold.
                    If ((GP0_PAD_SEL = 5) Or (GP1_PAD_SEL = 3) Or (ALERT_PAD_SEL = 3)) _
                       And CurrentControl.SelectedIndex = 1 Then
                        Call SetWarning(CurrentControl.Parent, "There is another VR_READY pin for non-Loop A. Please double check which pin will be used for non-Loop A VR_READY")
                    Else
                        Call SetWarning(CurrentControl.Parent, "")
                    End If

                Case cboLoopAStartupRate.Name
                    Action_1_6UG()

                Case cboLoopBStartupRate.Name
                    Action_2_6UG()

                Case cboLoopARateOption.Name
                    Action_1_6()

                Case cboLoopBRateOption.Name
                    Action_2_6()

            End Select
            ' SelectedIndex is -1 when nothing is selected, which RefreshForm causes on purpose
            ' when a register value does not fit the list.
            If CurrentControl.SelectedIndex = -1 Then
                errorText = "Select a valid item"
            Else
                errorText = ""
            End If
            ' The error is attached to the combo's Parent container, not to the combo itself.
            ' Passing an empty string clears an error left by an earlier refresh.
            Call SetError(CurrentControl.Parent, errorText)
            ' The asterisk marks changes not yet written. RefreshForm sets the plain caption again
            ' only after all controls are loaded.
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ' =======================================================================================================
    ' This function manages numericUpDown's ValueChanged event
    ' -------------------------------------------------------------------------------------------------------
    Private Sub nud_ValueChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles _
        nudLoopAStartUpShutdownRateIndex.ValueChanged, nudLoopATurnOnDelay.ValueChanged, _
         nudConfigDelay.ValueChanged, nudLoopATurnOffDelay.ValueChanged, _
         nudLoopBTurnOffDelay.ValueChanged, nudLoopBStartUpShutdownRateIndex.ValueChanged, _
          nudLoopBTurnOnDelay.ValueChanged
        Dim CurrentControl As NumericUpDown

        ' Without this gate, the programmatic SetValue calls made while the form loads would run
        ' the Action helpers and mark the form as changed. nudConfigDelay has no case below, so it
        ' only marks the write button.
        If FormLoaded Then
            CurrentControl = CType(sender, NumericUpDown)

            Select Case CurrentControl.Name
                Case nudLoopAStartUpShutdownRateIndex.Name
                    Action_1_1UG()

                Case nudLoopATurnOnDelay.Name
                    Action_1_3()

                Case nudLoopATurnOffDelay.Name
                    Action_1_4()

                Case nudLoopBStartUpShutdownRateIndex.Name
                    Action_2_1UG()

                Case nudLoopBTurnOnDelay.Name
                    Action_2_3()

                Case nudLoopBTurnOffDelay.Name
                    Action_2_4()

            End Select
            btnWrite.Text = "Write to device*"

        End If

    End Sub

    ' =======================================================================================================
    ' This function manages numericUpDown's Leave event. This function is needed due to a bug in .NET
    ' -------------------------------------------------------------------------------------------------------
    Private Sub nud_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        nudLoopAStartUpShutdownRateIndex.Leave, nudLoopATurnOnDelay.Leave, nudConfigDelay.Leave, _
         nudLoopATurnOffDelay.Leave, nudLoopBTurnOffDelay.Leave, nudLoopBStartUpShutdownRateIndex.Leave, _
          nudLoopBTurnOnDelay.Leave
        Dim CurrentControl As NumericUpDown = CType(sender, NumericUpDown)

        ' Child control 1 of the NumericUpDown holds the displayed text. If the user empties it
        ' and leaves, Value keeps its last number, so the text is rebuilt from Value to keep the
        ' display and the value in step.
        If CurrentControl.Controls(1).Text = "" Then
            ' The pattern has DecimalPlaces zeros after the point. For example, DecimalPlaces = 2
            ' gives "0.".PadRight(4) = "0.00", so a Value of 1.5 is shown as "1.50".
            CurrentControl.Controls(1).Text = Format(CurrentControl.Value, _
            "0.".PadRight(CurrentControl.DecimalPlaces + 2, "0"c))
        End If

    End Sub

    ' =======================================================================================================
    ' This function manages checkboxes' CheckedChanged event
    ' -------------------------------------------------------------------------------------------------------
    Private Sub chkLoopAOutenActiveHi_CheckedChanged(ByVal sender As System.Object, ByVal e As EventArgs) _
        Handles chkLoopAOutenActiveHi.CheckedChanged, chkLoopBOutenActiveHi.CheckedChanged
        ' There is no FormLoaded gate here, so the checkbox changes made during RefreshForm also
        ' add the asterisk. The caption reset at the end of RefreshForm removes it again.
        btnWrite.Text = "Write to device*"
    End Sub

    ' =======================================================================================================
    ' This function manages radio buttons' CheckedChanged event
    ' -------------------------------------------------------------------------------------------------------
    Private Sub rad_CheckedChanged(ByVal sender As System.Object, ByVal e As EventArgs) _
        Handles radLoopAProgrammedShutdown.CheckedChanged, radLoopAHiZShutdown.CheckedChanged, _
         radLoopBProgrammedShutdown.CheckedChanged, radLoopBHiZShutdown.CheckedChanged

        ' Like the checkbox handler, this fires for programmatic changes too, including the
        ' automatic unchecking of the other radio in the same container.
        btnWrite.Text = "Write to device*"

    End Sub

    ' =======================================================================================================
    ' This function refreshes the form
    ' -------------------------------------------------------------------------------------------------------
    Private Sub RefreshForm()

        ' These form-level indexes choose the device that every GetRegisterValue call in both
        ' RefreshForm overloads reads from, so they are copied first.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex                   ' Get the device and
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex                       ' group indexes

        ' Any exception from here on is swallowed silently. The steps after the failing one are
        ' skipped and btnWrite keeps its previous caption.
        Try
            ' A device index of -1 means no device is selected, and the form is left exactly as it
            ' was.
            If SelectedDeviceIndex <> -1 Then

                Dim LoopAStartupRateRegValue As Integer = GetRegisterValue(SelectedGroupIndex, _
                                                                           SelectedDeviceIndex, _
                                                                           Sequoia.LP0_SS_RATE)
                Dim LoopBStartupRateRegValue As Integer = GetRegisterValue(SelectedGroupIndex, _
                                                                           SelectedDeviceIndex, _
                                                                           Sequoia.LP1_SS_RATE)
                ' In 8-bit mode the 7-bit address is shown doubled, so 0x30 appears as 0x60.
                ' PadLeft keeps at least two hex digits, so 0x5 appears as 05.
                If Use8BitAddress Then
                    Me.Text = "On/Off Settings - 0x" & Hex(Board.Group(SelectedGroupIndex).Device( _
                       SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
                Else
                    Me.Text = "On/Off Settings - 0x" & Hex(Board.Group(SelectedGroupIndex).Device( _
                        SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
                End If

                'If line count is 2, then it's single loop and will remove tabLoopB. Otherwise, if line count is
                'one then it's two loops and will insert tabLoopB.
                If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX) = 0 Then
                    ' The Loop B tab is removed only when LP1_NPH_MAX reads 0 and both tabs are
                    ' present. The count checks make repeated refreshes safe, with no double
                    ' removal and no duplicate insert.
                    If tbcTopLevel.TabPages.Count = 2 Then
                        tbcTopLevel.TabPages.Remove(tabLoopB)
                    End If
                ElseIf tbcTopLevel.TabPages.Count = 1 Then
                    ' Inserting at position 1 puts Loop B back after the first tab. A removed tab
                    ' is not visited by the control walk below.
                    tbcTopLevel.TabPages.Insert(1, tabLoopB)
                End If

                'The value for fast rate is 0 therefore if LoopAStartupRateRegValue is 0 then cboLoopARateRegValue
                'will be set to index 0, otherwise 1 since the lew slew rate selection value is 1.
                If LoopAStartupRateRegValue = 0 Then
                    ' Setting SelectedIndex fires cbo_SelectedIndexChanged once FormLoaded is
                    ' true. Any nonzero register value, for example 5, selects index 1.
                    cboLoopARateOption.SelectedIndex = 0
                Else
                    cboLoopARateOption.SelectedIndex = 1
                End If
                ' Calling Action_1_6 directly makes it run even before FormLoaded is set, when the
                ' event handler ignores the change above.
                Action_1_6()

                'Same process for Loop B
                If LoopBStartupRateRegValue = 0 Then
                    cboLoopBRateOption.SelectedIndex = 0
                Else
                    cboLoopBRateOption.SelectedIndex = 1
                End If
                Action_2_6()

                Dim cboTemp As ComboBox
                Dim cboRegister As RegisterClass

                If ControlDictionary.ContainsKey("cboVRShutdownOnFault") Then
                    cboRegister = ControlDictionary("cboVRShutdownOnFault")
                    cboTemp = cboVRShutdownOnFault
                    Try
                        ' SelectedIndex throws ArgumentOutOfRangeException when the raw register
                        ' value is larger than the last item's index. The handler then leaves the
                        ' combo blank and flags its group.
                        cboTemp.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cboRegister)
                    Catch ex As Exception
                        cboTemp.SelectedIndex = -1
                        Call SetError(cboTemp.Parent, "Select a valid item")
                    End Try
                End If


                ' Get the member from the dictionary and cache the values to local variables
                Dim NumRegister As RegisterClass

                ' A missing key throws KeyNotFoundException here. The outer Catch swallows it and
                ' every refresh step below is skipped.
                NumRegister = ControlDictionary("nudConfigDelay")
                Dim nudNumeric As NumericUpDown
                nudNumeric = nudConfigDelay
                ' The spinner limits come straight from the register definition, before the value
                ' is set, so SetValue sees the right range.
                nudNumeric.Minimum = NumRegister.Min
                nudNumeric.Maximum = NumRegister.Max
                nudNumeric.Increment = NumRegister.Delta
                nudNumeric.DecimalPlaces = NumberOfDecimalPlaces(NumRegister.Delta)

                ' The displayed value is raw × Delta + Offset. For example, raw 4 with Delta 0.5
                ' and Offset 1 shows 3.0.
                SetValue(nudNumeric, ((GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, NumRegister)) * NumRegister.Delta) + NumRegister.Offset)

                Action_1_2()
                Action_2_2()

                Try
                    cboLoopAStartupRate.SelectedIndex = GetRegisterValue(SelectedGroupIndex, _
                                                                         SelectedDeviceIndex, _
                                                                         Sequoia.LP0_SS_SR_SLOW_SEL)
                    ' Only indexes 0 through 6 are accepted. A larger value throws on assignment
                    ' if the list is shorter, or is rejected by this check if the list is longer,
                    ' and both paths blank the combo and set an error.
                    If cboLoopAStartupRate.SelectedIndex < 0 Or cboLoopAStartupRate.SelectedIndex > 6 Then
                        cboLoopAStartupRate.SelectedIndex = -1
                        SetError(cboLoopAStartupRate.Parent, "Select a valid item")
                    End If
                Catch ex As Exception
                    cboLoopAStartupRate.SelectedIndex = -1
                    SetError(cboLoopAStartupRate.Parent, "Select a valid item")
                End Try

                Try
                    cboLoopBStartupRate.SelectedIndex = GetRegisterValue(SelectedGroupIndex, _
                                                                         SelectedDeviceIndex, _
                                                                         Sequoia.LP1_SS_SR_SLOW_SEL)
                    If cboLoopBStartupRate.SelectedIndex < 0 Or cboLoopBStartupRate.SelectedIndex > 6 Then
                        cboLoopBStartupRate.SelectedIndex = -1
                        SetError(cboLoopBStartupRate.Parent, "Select a valid item")
                    End If
                Catch ex As Exception
                    cboLoopBStartupRate.SelectedIndex = -1
                    SetError(cboLoopBStartupRate.Parent, "Select a valid item")
                End Try

                ' The four turn-on and turn-off delay registers are passed to ReadRegisterList as
                ' one list before the control walk queries them one by one.
                Dim regList As New List(Of RegisterClass)

                regList.Add(Sequoia.LP0_TON_DELAY)
                regList.Add(Sequoia.LP0_TOFF_DELAY)
                regList.Add(Sequoia.LP1_TON_DELAY)
                regList.Add(Sequoia.LP1_TOFF_DELAY)

                ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, regList)

                ' Only the direct children of each tab page are visited here. Containers inside
                ' them are handled by the recursive overload.
                For Each tp As TabPage In tbcTopLevel.TabPages
                    For Each ctl As Control In tp.Controls
                        RefreshForm(ctl)
                    Next
                Next

                ' This reset must come after the walk, because the programmatic changes made
                ' during it fire handlers that add the asterisk.
                btnWrite.Text = "Write to device"
            End If
        Catch ex As Exception
        End Try

    End Sub

    ' =======================================================================================================
    ' This function refreshes the form
    ' -------------------------------------------------------------------------------------------------------
    Private Sub RefreshForm(ByRef controlItem As Control)
        ' The overload recurses through containers and fills each leaf control from its register.
        ' It only reads controlItem, even though the parameter is ByRef.
        Dim cboCurrent As ComboBox = Nothing
        ' An exception for one control is swallowed. Inside a container it also stops the refresh
        ' of that container's remaining children, because the loop runs inside the same Try.
        Try
            ' Matching is on the exact runtime type, so a control of a class derived from one of
            ' these types matches no case and is skipped.
            Select Case controlItem.GetType
                Case GetType(TabControl)
                    Dim tbcCurrent As TabControl = CType(controlItem, TabControl)
                    For Each tp As TabPage In tbcCurrent.TabPages
                        For Each ctl As Control In tp.Controls
                            RefreshForm(ctl)
                        Next
                    Next

                Case GetType(System.Windows.Forms.GroupBox)
                    Dim grbCurrent As GroupBox = CType(controlItem, GroupBox)
                    For Each ctl As Control In grbCurrent.Controls
                        RefreshForm(ctl)
                    Next

                Case GetType(System.Windows.Forms.Panel)
                    Dim grbCurrent As Panel = CType(controlItem, Panel)
                    For Each ctl As Control In grbCurrent.Controls
                        RefreshForm(ctl)
                    Next

                Case GetType(System.Windows.Forms.RadioButton)

                    ' The lookup happens before the name switch. A radio button with no dictionary
                    ' entry therefore throws and is skipped, even if it is one of the named cases.
                    Dim CurrentItem As RegisterClass = ControlDictionary(controlItem.Name)
                    Dim xtbCurrent As RadioButton = CType(controlItem, RadioButton)
                    Select Case controlItem.Name
                        Case radLoopAHiZShutdown.Name, radLoopAProgrammedShutdown.Name
                            Dim LoopAHiZShutdownRegValue As Integer = _
                                GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                 Sequoia.LP0_HIZ_SHUTDOWN_EN)

                            Dim LoopAProgrammedShutdownRegValue As Integer = _
                                GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                 Sequoia.LP0_NEGVREN_ACT_OTP)
                            Dim LoopANegVrEnRegValue As Integer = _
                                GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                 Sequoia.LP0_NEGVREN_ACT)

                            ' HiZ 0 with OTP 0 checks the Hi-Z radio, and HiZ 0 with OTP 3 checks
                            ' the programmed radio. Any other combination, such as HiZ 1, leaves
                            ' both radios as they were.
                            If LoopAHiZShutdownRegValue = 0 And LoopAProgrammedShutdownRegValue = 0 Then
                                radLoopAHiZShutdown.Checked = True
                            ElseIf LoopAHiZShutdownRegValue = 0 And LoopAProgrammedShutdownRegValue = 3 Then
                                radLoopAProgrammedShutdown.Checked = True
                            End If

                        Case radLoopBHiZShutdown.Name, radLoopBProgrammedShutdown.Name
                            Dim LoopBHiZShutdownRegValue As Integer = _
                                GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                 Sequoia.LP1_HIZ_SHUTDOWN_EN)

                            Dim LoopBProgrammedShutdownRegValue As Integer = _
                                GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                 Sequoia.LP1_NEGVREN_ACT_OTP)
                            Dim LoopBNegVrEnRegValue As Integer = _
                                GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                 Sequoia.LP1_NEGVREN_ACT)

                            ' This uses the same decision table as Loop A, applied to the LP1
                            ' registers.
                            If LoopBHiZShutdownRegValue = 0 And LoopBProgrammedShutdownRegValue = 0 Then
                                radLoopBHiZShutdown.Checked = True
                            ElseIf LoopBHiZShutdownRegValue = 0 And LoopBProgrammedShutdownRegValue = 3 Then
                                radLoopBProgrammedShutdown.Checked = True
                            End If


                        Case Else
                            ' The radio is checked when Int2Bln of the register value is False, so
                            ' the control shows the inverse of that conversion.
                            xtbCurrent.Checked = Not Int2Bln(GetRegisterValue(SelectedGroupIndex, _
                                                                              SelectedDeviceIndex, _
                                                                              CurrentItem))
                    End Select

                Case GetType(System.Windows.Forms.CheckBox)
                    Dim CurrentItem As RegisterClass = ControlDictionary(controlItem.Name)
                    Dim xtbCurrent As CheckBox = CType(controlItem, CheckBox)
                    ' The checkbox uses the same inversion: it is checked when Int2Bln of the
                    ' register value is False.
                    xtbCurrent.Checked = Not Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentItem))

                Case GetType(System.Windows.Forms.NumericUpDown)
                    Dim CurrentItem As RegisterClass = ControlDictionary(controlItem.Name)
                    Dim xnudCurrent As NumericUpDown = CType(controlItem, NumericUpDown)
                    xnudCurrent.Minimum = CurrentItem.Min
                    ' The maximum is the largest raw value the field length allows, times Delta.
                    ' For example, Length 5 with Delta 1 gives 31.
                    xnudCurrent.Maximum = ((2 ^ CurrentItem.Length) - 1) * CurrentItem.Delta
                    xnudCurrent.Increment = CurrentItem.Delta
                    ' This sets the raw register value with no Delta or Offset scaling. Most named
                    ' cases below set the value again after they change the limits.
                    SetValue(xnudCurrent, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentItem))
                    Select Case controlItem.Name
                        Case nudLoopAStartUpShutdownRateIndex.Name
                            'Slew Rate Index can have a value of 1 when slew rate option is programmable.
                            If cboLoopARateOption.SelectedIndex = 1 Then
                                ' Raising the minimum to 1 only when index 1 is selected lets the
                                ' value 0 be shown only for rate option index 0.
                                nudLoopAStartUpShutdownRateIndex.Minimum = Decimal.One
                            End If
                            Action_1_1()
                        Case nudLoopATurnOnDelay.Name
                            Dim TempReg As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentItem)
                            'This register, as per spec, cannot have a value of 0, however it's possible to be set by the
                            'user outside this design tool. Therefore if that happens, then the following code will
                            'set it to 1 in the GUI. If you press the WRITE button, then it will also write it with 1.

                            If TempReg = 0 Then
                                ' Only the on-screen value becomes 1. The register keeps 0 until
                                ' the user writes, and the warning on txtLoopATurnOnDelay says so.
                                TempReg = 1
                                SetWarning(txtLoopATurnOnDelay, "This register was set to 0 outside this design tool. Please press the Write button to update the register.")
                            Else
                                SetWarning(txtLoopATurnOnDelay, "")
                            End If
                            ' The range 1 to 31 replaces the range computed from the definition,
                            ' so the turn-on delay can never show 0.
                            xnudCurrent.Minimum = Decimal.One
                            xnudCurrent.Increment = Decimal.One
                            xnudCurrent.Maximum = 31
                            SetValue(xnudCurrent, TempReg)
                            Action_1_3()
                        Case nudLoopATurnOffDelay.Name
                            ' Unlike the turn-on delay, the minimum stays at the definition's Min,
                            ' so 0 is accepted for the turn-off delay.
                            Dim TempReg As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentItem)
                            xnudCurrent.Increment = Decimal.One
                            xnudCurrent.Maximum = 31
                            SetValue(xnudCurrent, TempReg)
                            Action_1_4()
                        Case nudLoopBStartUpShutdownRateIndex.Name
                            'Slew Rate Index can have a value of 1 when slew rate option is programmable.
                            If cboLoopBRateOption.SelectedIndex = 1 Then
                                ' Same rule as for Loop A: the minimum rises to 1 only when the
                                ' Loop B rate option has index 1.
                                nudLoopBStartUpShutdownRateIndex.Minimum = Decimal.One
                            End If
                            Action_2_1()
                        Case nudLoopBTurnOnDelay.Name
                            Dim TempReg As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentItem)
                            'This register, as per spec, cannot have a value of 0, however it's possible to be set by the
                            'user outside this design tool. Therefore if that happens, then the following code will
                            'set it to 1 in the GUI. If you press the WRITE button, then it will also write it with 1.

                            If TempReg = 0 Then
                                ' The value is replaced by 1 for display only, and the warning
                                ' appears on txtLoopBTurnOnDelay.
                                TempReg = 1
                                SetWarning(txtLoopBTurnOnDelay, "This register was set to 0 outside this design tool. Please press the Write button to update the register.")
                            Else
                                SetWarning(txtLoopBTurnOnDelay, "")
                            End If
                            xnudCurrent.Minimum = Decimal.One
                            xnudCurrent.Maximum = 31
                            xnudCurrent.Increment = Decimal.One
                            SetValue(xnudCurrent, TempReg)
                            Action_2_3()
                        Case nudLoopBTurnOffDelay.Name
                            Dim TempReg As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentItem)
                            xnudCurrent.Increment = Decimal.One
                            xnudCurrent.Maximum = 31
                            SetValue(xnudCurrent, TempReg)
                            Action_2_4()


                        Case Else
                            ' Spinners without their own case, such as nudConfigDelay, get the
                            ' definition's Min, Max, Delta and decimal places. These replace the
                            ' raw-based settings made above.
                            Dim CurrentItem1 As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim xnudCurrent1 As NumericUpDown = CType(controlItem, NumericUpDown)
                            xnudCurrent1.Minimum = CurrentItem1.Min
                            xnudCurrent1.Maximum = CurrentItem1.Max
                            xnudCurrent1.Increment = CurrentItem1.Delta
                            xnudCurrent1.DecimalPlaces = NumberOfDecimalPlaces(CurrentItem1.Delta)
                            If CurrentItem1.Signed Then
                                ' For signed fields, the raw value first goes through UInt2Int
                                ' with the field length, then is scaled by Delta and shifted by
                                ' Offset.
                                SetValue(xnudCurrent1, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentItem1), CurrentItem1.Length) * CurrentItem1.Delta _
                                            + CurrentItem1.Offset)
                            Else
                                SetValue(xnudCurrent1, (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentItem1) * CurrentItem1.Delta) + CurrentItem1.Offset)
                            End If
                    End Select
                Case GetType(System.Windows.Forms.ComboBox)

                    ' First, handle the "special" ones
                    Dim LoopADir As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                        Sequoia.LP0_PROT_ID)
                    ' These registers are read for every combo visited, although only the two
                    ' VR-ready cases use them.
                    Dim LoopBDir As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                        Sequoia.LP1_PROT_ID)

                    Dim GP0_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                    Sequoia.GP0_PAD_SEL)
                    Dim GP1_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                    Sequoia.GP1_PAD_SEL)
                    Dim ALERT_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                    Sequoia.PIN_ALERT_PAD_SEL)

                    Select Case controlItem.Name
                        Case cboLoopAVRReadyAssertAt.Name
                            cboCurrent = CType(controlItem, ComboBox)
                            Dim CurrentRegister As RegisterClass = ControlDictionary(controlItem.Name)
                            ' An out-of-range register value throws here and, as in Case Else,
                            ' clears the selection and sets a "Select a valid item" error.
                            Try
                                cboCurrent.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                    CurrentRegister)
                            Catch ex As Exception
                                cboCurrent.SelectedIndex = -1
                                SetError(cboCurrent.Parent, "Select a valid item")
                            End Try
                            ' This repeats the warning rule of cbo_SelectedIndexChanged, applied
                            ' after the selection has been loaded from the register.
                            If ((LoopADir = 8) Or (LoopBDir = 8)) And cboCurrent.SelectedIndex = 0 Then
                                Call SetWarning(cboCurrent.Parent, "You should select ""Beginning of Soft Start"" for IMVP application")
                            ElseIf ((LoopADir = 4) Or (LoopADir = 7) Or (LoopADir = 9) Or _
                                (LoopADir = 10) Or (LoopBDir = 4) Or (LoopBDir = 7) Or _
                                 (LoopBDir = 9) Or (LoopBDir = 10)) And cboCurrent.SelectedIndex = 1 Then

                                Call SetWarning(cboCurrent.Parent, "You should select ""After Soft Start""  for VR13/VR14 application")
                            Else
                                Call SetWarning(cboCurrent.Parent, "")
                            End If

                        Case cboLoopAVRReadyAssertFor.Name
                            cboCurrent = CType(controlItem, ComboBox)
                            Dim CurrentRegister As RegisterClass = ControlDictionary(controlItem.Name)
                            Try
                                cboCurrent.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                    CurrentRegister)
                            Catch ex As Exception
                                cboCurrent.SelectedIndex = -1
                                SetError(cboCurrent.Parent, "Select a valid item")
                            End Try
                            ' This is the same pad-select rule as in the event handler, so both
                            ' places must be changed together.
                            If ((GP0_PAD_SEL = 5) Or (GP1_PAD_SEL = 3) Or (ALERT_PAD_SEL = 3)) _
                                And cboCurrent.SelectedIndex = 1 Then
                                Call SetWarning(cboCurrent.Parent, "There is another VR_READY pin for non-Loop A. Please double check which pin will be used for non-Loop A VR_READY")
                            Else
                                Call SetWarning(cboCurrent.Parent, "")
                            End If

                        Case cboLoopARateOption.Name, cboLoopBRateOption.Name
                            'Nothing to do here; these are set from the startup rate registers in RefreshForm().

                        Case cboLoopAStartupRate.Name
                            ' The startup-rate combos are not loaded here. RefreshForm() already
                            ' set them from the SS_SR_SLOW_SEL registers, so only Action_1_1 runs.
                            Action_1_1()

                        Case cboLoopBStartupRate.Name
                            Action_2_1()

                        Case Else
                            Try
                                cboCurrent = CType(controlItem, ComboBox)
                                Dim CurrentRegister As RegisterClass = ControlDictionary(controlItem.Name)
                                ' For ordinary combos, the raw register value is the item index.
                                ' For example, raw 2 selects the third item.
                                cboCurrent.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                    CurrentRegister)
                            Catch ex As Exception
                                cboCurrent.SelectedIndex = -1
                                SetError(cboCurrent.Parent, "Select a valid item")
                            End Try


                    End Select
                ' Text boxes match this case and are left unchanged. They get their values from
                ' the Action helpers and SetWarning calls made elsewhere.
                Case GetType(System.Windows.Forms.TextBox)
            End Select
        Catch ex As Exception
        End Try
    End Sub
End Class
