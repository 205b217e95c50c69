' Mirrors one device's configuration registers into the form's controls and writes edited values
' back to the device. RefreshForm() copies the selected group and device from GlobalVariables,
' sets the title and which loop B groups and phase rows are shown and enabled, then hands each
' enabled top-level control to RefreshForm(control). That overload recurses into tab controls and
' group boxes and fills each leaf control from its register. Value-change handlers append an
' asterisk to btnWrite's text once FormLoaded is true, and each RefreshForm(control) call resets
' it. UpdateRegisters() collects registers from every control, writes them, reads them back and
' reports the outcome on the write button.
Partial Public Class SierraMisc
    Inherits System.Windows.Forms.Form

    Dim be As Integer


    ''' <summary>
    ''' Shared by both duty-cycle boxes. The FormLoaded guard stops values set while the form is
    ''' still loading from marking the form as having unwritten changes.
    ''' </summary>
    Private Sub nud_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopADutyCycle.ValueChanged, nudLoopBDutyCycle.ValueChanged
        If FormLoaded Then
            btnWrite.Text = "Write to device" & "*"
        End If
    End Sub

    ''' <summary>
    ''' Restores the display when the user leaves a duty-cycle box empty, because the Value property
    ''' keeps its old number while the edit text stays blank.
    ''' </summary>
    Private Sub nud_Leave(sender As Object, e As EventArgs) Handles nudLoopADutyCycle.Leave, nudLoopBDutyCycle.Leave
        Dim nud = DirectCast(sender, NumericUpDown)
        ' Controls index 1 of a NumericUpDown is its inner edit box, so this tests the visible
        ' text rather than Value.
        If nud.Controls.Item(1).Text = "" Then
            ' The format string has as many zeros after the point as DecimalPlaces: with
            ' DecimalPlaces = 2, "0.".PadRight(4, "0") gives "0.00", so a Value of 12.5 is shown
            ' as "12.50".
            nud.Controls.Item(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, CChar("0")))
        End If
    End Sub

    '''<summary>
    ''' Refreshes UI, register values. Sets various controls' enable status based
    ''' on current configuration.
    '''</summary>
    Private Sub RefreshForm()

        ' These form-level fields are what every later RefreshForm(control) call reads, so they
        ' must be copied before the control walk below.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ' loop_mode is kept in a field. Here it decides whether loop B is usable.
        loop_mode = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LOOP_MODE)
        Dim nph_a As Integer
        Dim nph_b As Integer

        ' Phase counts for loop A and loop B decide how many phase rows are shown below.
        nph_a = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_NPH_MAX)
        nph_b = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX)

        ' In 8-bit mode the stored address is shown doubled. An i2cAddress of &H2C gives &H58 and
        ' the title "Misc - 0x58". PadLeft keeps two digits, so 5 shows as "05".
        If GlobalVariables.Use8BitAddress Then
            Me.Text = "Misc - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
        Else
            Me.Text = "Misc - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
        End If


        ' Loop B is disabled when loop_mode is 1 or loop B has no phases. Its behavior error is
        ' cleared here because the recursive refresh skips disabled controls, so a stale error
        ' mark would otherwise stay on screen.
        If loop_mode = 1 Or nph_b = 0 Then
            grpLoopBOpenLoop.Enabled = False
            grpLoopBDriver.Enabled = False
            SetError(cboLoopBOpenLoopBehavior, "")
        Else
            grpLoopBOpenLoop.Enabled = True
            grpLoopBDriver.Enabled = True
        End If

        ' The labels and combos are listed in phase order so that the same index picks the
        ' matching label and combo pair.
        Dim loop_A_lbl_list As New List(Of Label) From {lblLoopAOpenLoopPh1, lblLoopAOpenLoopPh2, lblLoopAOpenLoopPh3, lblLoopAOpenLoopPh4, lblLoopAOpenLoopPh5, lblLoopAOpenLoopPh6, lblLoopAOpenLoopPh7, lblLoopAOpenLoopPh8}
        Dim loop_A_cbo_list As New List(Of ComboBox) From {cboLoopAOpenLoopPh1, cboLoopAOpenLoopPh2, cboLoopAOpenLoopPh3, cboLoopAOpenLoopPh4, cboLoopAOpenLoopPh5, cboLoopAOpenLoopPh6, cboLoopAOpenLoopPh7, cboLoopAOpenLoopPh8}

        ' Only the first nph_a pairs are shown. With nph_a = 3, indexes 0 to 2 are visible and 3
        ' to 7 are hidden with their errors cleared. A count of 0 or less hides all eight, and a
        ' count of 8 or more shows all eight.
        For ct = 0 To loop_A_lbl_list.Count - 1
            If ct <= nph_a - 1 Then
                loop_A_lbl_list.Item(ct).Visible = True
                loop_A_lbl_list.Item(ct).Enabled = True
                loop_A_cbo_list.Item(ct).Visible = True
                loop_A_cbo_list.Item(ct).Enabled = True

            Else
                loop_A_lbl_list.Item(ct).Visible = False
                loop_A_lbl_list.Item(ct).Enabled = False
                loop_A_cbo_list.Item(ct).Visible = False
                loop_A_cbo_list.Item(ct).Enabled = False
                SetError(loop_A_cbo_list.Item(ct), "")

            End If
        Next

        ' Loop B has only four phase rows, handled the same way against nph_b.
        Dim loop_B_lbl_list As New List(Of Label) From {lblLoopBOpenLoopPh1, lblLoopBOpenLoopPh2, lblLoopBOpenLoopPh3, lblLoopBOpenLoopPh4}
        Dim loop_B_cbo_list As New List(Of ComboBox) From {cboLoopBOpenLoopPh1, cboLoopBOpenLoopPh2, cboLoopBOpenLoopPh3, cboLoopBOpenLoopPh4}

        For ct = 0 To loop_B_lbl_list.Count - 1
            If ct <= nph_b - 1 Then
                loop_B_lbl_list.Item(ct).Visible = True
                loop_B_lbl_list.Item(ct).Enabled = True
                loop_B_cbo_list.Item(ct).Visible = True
                loop_B_cbo_list.Item(ct).Enabled = True

            Else
                loop_B_lbl_list.Item(ct).Visible = False
                loop_B_lbl_list.Item(ct).Enabled = False
                loop_B_cbo_list.Item(ct).Visible = False
                loop_B_cbo_list.Item(ct).Enabled = False
                SetError(loop_B_cbo_list.Item(ct), "")

            End If
        Next


        ' This walk must come after the enable settings above, because only enabled controls are
        ' refreshed. Hidden and disabled rows keep whatever they showed before.
        For Each tab As TabPage In tbcTopLevel.TabPages
            For Each new_ctl As Control In tab.Controls
                If new_ctl.Enabled Then RefreshForm(new_ctl)
            Next
        Next
    End Sub

    '''<summary>
    ''' Refreshes UI, register values for the passed control. Sets various
    ''' controls' enable status based on current configuration.
    '''
    ''' <param name="controlItem">Control to refresh form for.</param>
    '''</summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        ' Fills one control, or every enabled control inside a container, from the current
        ' register values. The control's Name is the key into ControlDictionary and selects any
        ' special branch. It relies on SelectedGroupIndex and SelectedDeviceIndex already being
        ' set by RefreshForm().
        Dim reg As RegisterClass

        ' Despite its name, this holds the LOOP_MODE register value. The loop B phase 1 and phase
        ' 2 branches compare it with 7 and 3 to choose which channel registers to read. It is read
        ' again on every call, including the recursive ones.
        Dim nph_a As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LOOP_MODE)

        Dim temp_object_type = controlItem.GetType
        ' The comparisons test exact types, so a control of a type derived from one of these
        ' matches no branch and is left unchanged.
        If temp_object_type = GetType(TabControl) Then
            Dim temp_object = DirectCast(controlItem, TabControl)
            ' Nested tab controls are walked page by page, and only enabled children are visited,
            ' as at the top level.
            For Each t As TabPage In temp_object.TabPages
                For Each ctl_in_tab As Control In t.Controls
                    If ctl_in_tab.Enabled Then RefreshForm(ctl_in_tab)
                Next
            Next

        ElseIf temp_object_type = GetType(GroupBox) Then

            Dim temp_object = DirectCast(controlItem, GroupBox)
            For Each c As Control In temp_object.Controls
                If c.Enabled Then RefreshForm(c)
            Next

        ElseIf temp_object_type = GetType(CheckBox) Then

            ' Each checkbox is bound by its Name to one register, and the register's integer value
            ' becomes the checked state.
            reg = ControlDictionary.Item(controlItem.Name)
            Dim chkControl = DirectCast(controlItem, CheckBox)

            Select Case controlItem.Name
                ' The two double-driver checkboxes show the opposite of their register, so a
                ' register value of 0 leaves them checked.
                Case chkLoopAUseDoubleDriver.Name, chkLoopBUseDoubleDriver.Name
                    chkControl.Checked = Not Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))
                Case Else
                    chkControl.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))
            End Select


        ElseIf temp_object_type = GetType(NumericUpDown) Then
            reg = ControlDictionary.Item(controlItem.Name)
            Dim nupcntl = DirectCast(controlItem, NumericUpDown)

            ' Minimum and Maximum are set before the value, so the scaled value is checked against
            ' this register's own range rather than the range left from an earlier refresh.
            nupcntl.Minimum = reg.Min
            nupcntl.Maximum = reg.Max
            nupcntl.Increment = reg.Delta

            If reg.Signed = True Then
                ' Displayed value = raw × Delta + Offset. For example, raw 10 with Delta 0.5 and
                ' Offset 1 shows 6. For signed registers, the raw value first goes through
                ' UInt2Int with the register's Length.
                SetValue(nupcntl, (UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), reg.Length) * reg.Delta) + reg.Offset)
            Else
                SetValue(nupcntl, (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta) + reg.Offset)
            End If

        ElseIf temp_object_type = GetType(ComboBox) Then

            Dim temp_cbo_control = DirectCast(controlItem, ComboBox)

            ' The behavior combo is derived from two registers: (LP0_FORCE_DUTY_EN,
            ' LP0_PWM_FORCE_SOURCE) = (0,0) gives index 0, (0,1) gives 1 and (1,0) gives 2. Any
            ' other pair, such as (1,1), clears the selection and flags an error.
            If controlItem.Name = cboLoopAOpenLoopBehavior.Name Then
                Dim h As Integer
                Dim hs As Integer
                Dim msg As String = ""
                h = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_FORCE_DUTY_EN)
                hs = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_PWM_FORCE_SOURCE)

                If h = 0 And hs = 0 Then
                    temp_cbo_control.SelectedIndex = 0
                ElseIf h = 0 And hs = 1 Then
                    temp_cbo_control.SelectedIndex = 1
                ElseIf h = 1 And hs = 0 Then
                    temp_cbo_control.SelectedIndex = 2
                Else
                    temp_cbo_control.SelectedIndex = -1
                    msg = "Select a valid item"
                End If

                ' SetError always runs, so an empty msg clears any error left by an earlier
                ' refresh.
                SetError(temp_cbo_control, msg)
            ElseIf controlItem.Name = cboLoopAOpenLoopPh1.Name Then
                Dim hi As Integer
                Dim lo As Integer
                Dim msg As String = ""
                hi = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH1_PWM_FORCE_HI_BIF)
                lo = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH1_PWM_FORCE_LO_BIF)

                If hi = 0 And lo = 0 Then
                    temp_cbo_control.SelectedIndex = 0
                ElseIf hi = 1 And lo = 1 Then
                    temp_cbo_control.SelectedIndex = 1
                Else
                    temp_cbo_control.SelectedIndex = -1
                    msg = "Select a valid item"
                End If
                SetError(temp_cbo_control, msg)
            ElseIf controlItem.Name = cboLoopAOpenLoopPh2.Name Then
                Dim hi As Integer
                Dim lo As Integer
                Dim msg As String = ""
                hi = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH2_PWM_FORCE_HI_BIF)
                lo = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH2_PWM_FORCE_LO_BIF)

                If hi = 0 And lo = 0 Then
                    temp_cbo_control.SelectedIndex = 0
                ElseIf hi = 1 And lo = 1 Then
                    temp_cbo_control.SelectedIndex = 1
                Else
                    temp_cbo_control.SelectedIndex = -1
                    msg = "Select a valid item"
                End If
                SetError(temp_cbo_control, msg)
            ElseIf controlItem.Name = cboLoopAOpenLoopPh3.Name Then
                Dim hi As Integer
                Dim lo As Integer
                Dim msg As String = ""
                hi = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH3_PWM_FORCE_HI_BIF)
                lo = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH3_PWM_FORCE_LO_BIF)

                If hi = 0 And lo = 0 Then
                    temp_cbo_control.SelectedIndex = 0
                ElseIf hi = 1 And lo = 1 Then
                    temp_cbo_control.SelectedIndex = 1
                Else
                    temp_cbo_control.SelectedIndex = -1
                    msg = "Select a valid item"
                End If
                SetError(temp_cbo_control, msg)
            ElseIf controlItem.Name = cboLoopAOpenLoopPh4.Name Then
                Dim hi As Integer
                Dim lo As Integer
                Dim msg As String = ""
                hi = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH4_PWM_FORCE_HI_BIF)
                lo = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH4_PWM_FORCE_LO_BIF)

                If hi = 0 And lo = 0 Then
                    temp_cbo_control.SelectedIndex = 0
                ElseIf hi = 1 And lo = 1 Then
                    temp_cbo_control.SelectedIndex = 1
                Else
                    temp_cbo_control.SelectedIndex = -1
                    msg = "Select a valid item"
                End If
                SetError(temp_cbo_control, msg)
            ElseIf controlItem.Name = cboLoopAOpenLoopPh5.Name Then
                Dim hi As Integer
                Dim lo As Integer
                Dim msg As String = ""
                hi = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH5_PWM_FORCE_HI_BIF)
                lo = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH5_PWM_FORCE_LO_BIF)

                If hi = 0 And lo = 0 Then
                    temp_cbo_control.SelectedIndex = 0
                ElseIf hi = 1 And lo = 1 Then
                    temp_cbo_control.SelectedIndex = 1
                Else
                    temp_cbo_control.SelectedIndex = -1
                    msg = "Select a valid item"
                End If
                SetError(temp_cbo_control, msg)
            ElseIf controlItem.Name = cboLoopAOpenLoopPh6.Name Then
                Dim hi As Integer
                Dim lo As Integer
                Dim msg As String = ""
                hi = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH6_PWM_FORCE_HI_BIF)
                lo = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH6_PWM_FORCE_LO_BIF)

                If hi = 0 And lo = 0 Then
                    temp_cbo_control.SelectedIndex = 0
                ElseIf hi = 1 And lo = 1 Then
                    temp_cbo_control.SelectedIndex = 1
                Else
                    temp_cbo_control.SelectedIndex = -1
                    msg = "Select a valid item"
                End If
                SetError(temp_cbo_control, msg)
            ElseIf controlItem.Name = cboLoopAOpenLoopPh7.Name Then
                Dim hi As Integer
                Dim lo As Integer
                Dim msg As String = ""
                hi = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH7_PWM_FORCE_HI_BIF)
                lo = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH7_PWM_FORCE_LO_BIF)

                If hi = 0 And lo = 0 Then
                    temp_cbo_control.SelectedIndex = 0
                ElseIf hi = 1 And lo = 1 Then
                    temp_cbo_control.SelectedIndex = 1
                Else
                    temp_cbo_control.SelectedIndex = -1
                    msg = "Select a valid item"
                End If
                SetError(temp_cbo_control, msg)
            ElseIf controlItem.Name = cboLoopAOpenLoopPh8.Name Then
                Dim hi As Integer
                Dim lo As Integer
                Dim msg As String = ""
                hi = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH8_PWM_FORCE_HI_BIF)
                lo = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH8_PWM_FORCE_LO_BIF)

                If hi = 0 And lo = 0 Then
                    temp_cbo_control.SelectedIndex = 0
                ElseIf hi = 1 And lo = 1 Then
                    temp_cbo_control.SelectedIndex = 1
                Else
                    temp_cbo_control.SelectedIndex = -1
                    msg = "Select a valid item"
                End If

                SetError(temp_cbo_control, msg)
            ElseIf controlItem.Name = cboLoopBOpenLoopBehavior.Name Then
                Dim h As Integer
                Dim hs As Integer
                Dim msg As String = ""
                h = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_FORCE_DUTY_EN)
                hs = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_PWM_FORCE_SOURCE)

                If h = 0 And hs = 0 Then
                    temp_cbo_control.SelectedIndex = 0
                ElseIf h = 0 And hs = 1 Then
                    temp_cbo_control.SelectedIndex = 1
                ElseIf h = 1 And hs = 0 Then
                    temp_cbo_control.SelectedIndex = 2
                ElseIf temp_cbo_control.Enabled Then
                    temp_cbo_control.SelectedIndex = -1
                    msg = "Select a valid item"
                End If

                SetError(temp_cbo_control, msg)
            ElseIf controlItem.Name = cboLoopBOpenLoopPh1.Name Then
                Dim hi5 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH5_PWM_FORCE_HI_BIF)
                Dim lo5 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH5_PWM_FORCE_LO_BIF)

                Dim hi8 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH8_PWM_FORCE_HI_BIF)
                Dim lo8 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH8_PWM_FORCE_LO_BIF)
                Dim msg As String = ""

                If nph_a = 7 Or nph_a = 3 Then
                    If hi5 = 0 And lo5 = 0 Then
                        temp_cbo_control.SelectedIndex = 0
                    ElseIf hi5 = 1 And lo5 = 1 Then
                        temp_cbo_control.SelectedIndex = 1
                    Else
                        temp_cbo_control.SelectedIndex = -1
                        msg = "Select a valid item"
                    End If
                Else
                    If hi8 = 0 And lo8 = 0 Then
                        temp_cbo_control.SelectedIndex = 0
                    ElseIf hi8 = 1 And lo8 = 1 Then
                        temp_cbo_control.SelectedIndex = 1
                    Else
                        temp_cbo_control.SelectedIndex = -1
                        msg = "Select a valid item"
                    End If
                End If


                SetError(temp_cbo_control, msg)
            ElseIf controlItem.Name = cboLoopBOpenLoopPh2.Name Then
                Dim hi4 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH4_PWM_FORCE_HI_BIF)
                Dim lo4 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH4_PWM_FORCE_LO_BIF)

                Dim hi7 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH7_PWM_FORCE_HI_BIF)
                Dim lo7 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH7_PWM_FORCE_LO_BIF)
                Dim msg As String = ""

                If nph_a = 7 Or nph_a = 3 Then
                    If hi4 = 0 And lo4 = 0 Then
                        temp_cbo_control.SelectedIndex = 0
                    ElseIf hi4 = 1 And lo4 = 1 Then
                        temp_cbo_control.SelectedIndex = 1
                    Else
                        temp_cbo_control.SelectedIndex = -1
                        msg = "Select a valid item"
                    End If
                Else
                    If hi7 = 0 And lo7 = 0 Then
                        temp_cbo_control.SelectedIndex = 0
                    ElseIf hi7 = 1 And lo7 = 1 Then
                        temp_cbo_control.SelectedIndex = 1
                    Else
                        temp_cbo_control.SelectedIndex = -1
                        msg = "Select a valid item"
                    End If
                End If


                SetError(temp_cbo_control, msg)
            ElseIf controlItem.Name = cboLoopBOpenLoopPh3.Name Then
                Dim hi As Integer
                Dim lo As Integer
                Dim msg As String = ""
                hi = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH6_PWM_FORCE_HI_BIF)
                lo = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH6_PWM_FORCE_LO_BIF)

                If hi = 0 And lo = 0 Then
                    temp_cbo_control.SelectedIndex = 0
                ElseIf hi = 1 And lo = 1 Then
                    temp_cbo_control.SelectedIndex = 1
                Else
                    temp_cbo_control.SelectedIndex = -1
                    msg = "Select a valid item"
                End If
                SetError(temp_cbo_control, msg)
            ElseIf controlItem.Name = cboLoopBOpenLoopPh4.Name Then
                Dim hi As Integer
                Dim lo As Integer
                Dim msg As String = ""
                hi = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH5_PWM_FORCE_HI_BIF)
                lo = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH5_PWM_FORCE_LO_BIF)

                If hi = 0 And lo = 0 Then
                    temp_cbo_control.SelectedIndex = 0
                ElseIf hi = 1 And lo = 1 Then
                    temp_cbo_control.SelectedIndex = 1
                Else
                    temp_cbo_control.SelectedIndex = -1
                    msg = "Select a valid item"
                End If
                SetError(temp_cbo_control, msg)
            ElseIf controlItem.Name = cboLoopAMinPulseWidth.Name Then
                reg = ControlDictionary.Item(controlItem.Name)
                temp_cbo_control.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                SetError(temp_cbo_control, "")

                ' Indexes 0, 1 and 2 get the warning and 3 or higher clear it. The warning is
                ' shown separately from the error mark, which is cleared above.
                If temp_cbo_control.SelectedIndex < 3 Then
                    SetWarning(temp_cbo_control, "Loop A Min Pulse Width can not be less than 40nS if you Power Stage is Traveler/Voyager/BigRock")
                Else
                    SetWarning(temp_cbo_control, "")
                End If

            ElseIf controlItem.Name = cboLoopBMinPulseWidth.Name Then
                ' Loop B's minimum pulse width works like loop A's, with the same index-3
                ' threshold for the warning.
                reg = ControlDictionary.Item(controlItem.Name)
                temp_cbo_control.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                SetError(temp_cbo_control, "")
                If temp_cbo_control.SelectedIndex < 3 Then
                    SetWarning(temp_cbo_control, "Loop B Min Pulse Width can not be less than 40nS if you Power Stage is Traveler/Voyager/BigRock")
                Else
                    SetWarning(temp_cbo_control, "")
                End If

            Else
                ' Any other combo maps its register value straight to an item index. A failure,
                ' such as a name missing from ControlDictionary or a value past the last item, is
                ' caught, and the selection is cleared with an error instead.
                Try
                    reg = ControlDictionary.Item(controlItem.Name)
                    temp_cbo_control.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                    SetError(temp_cbo_control, "")
                Catch ex As Exception
                    temp_cbo_control.SelectedIndex = -1
                    SetError(temp_cbo_control, "Select a valid item")
                End Try
            End If

        ElseIf temp_object_type = GetType(TextBox) Then
            reg = ControlDictionary.Item(controlItem.Name)
            Dim tb_control = CType(controlItem, TextBox)
            ' The text box shows the register value as bare uppercase hex with no prefix or
            ' padding, so 255 shows as "FF".
            tb_control.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))

        End If

        ' Every call ends by removing the pending-changes asterisk. Setting control values above
        ' can fire the change handlers, which add it back once FormLoaded is true, so the last
        ' call of a full refresh leaves the button unmarked.
        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' One handler covers all six checkboxes. Like nud_ValueChanged, it only marks pending changes
    ''' after the form has loaded.
    ''' </summary>
    Private Sub chk_CheckedChanged(sender As Object, e As EventArgs) Handles chkLoopAUseDoubleDriver.CheckedChanged,
                                                                             chkLoopBUseDoubleDriver.CheckedChanged,
                                                                             chkLoopACbootRefresh.CheckedChanged,
                                                                             chkLoopBCbootRefresh.CheckedChanged,
                                                                             chkTmonWaitOK.CheckedChanged,
                                                                             chkEnableAutoPhaseDetect.CheckedChanged


        If FormLoaded Then btnWrite.Text = "Write to device" & "*"
    End Sub

    '''<summary>
    ''' Update register values and send them to the device.
    '''</summary>
    Private Sub UpdateRegisters()
        Dim errorFlag As Integer
        Dim registers As New List(Of RegisterClass)

        ' Unlike the refresh, every top-level control is visited here, enabled or not, and each
        ' adds its registers to the shared list.
        For Each tab As TabPage In tbcTopLevel.TabPages
            For Each new_ctl As Control In tab.Controls
                UpdateRegisters(new_ctl, registers)
            Next
        Next
        ' This flag is reset before every write, whether the write then succeeds or not.
        shutdown_mask_previous_updated = False
        ' Write control registers to device.
        errorFlag = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, registers)
        ' The list is read back only after a successful write, and any read failure replaces the
        ' success code.
        If errorFlag = 0 Then errorFlag = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, registers)

        ' Result codes: 0 clears the button's error, -1 points to the USB connection, and any
        ' other nonzero value is shown as an I2C bus interruption.
        If errorFlag = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf errorFlag = -1 Then
            errWriteButton.SetError(btnWrite, _
                    "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, _
                    "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub
End Class
