' Validates and refreshes a settings form with tab pages, group boxes, combo boxes, numeric boxes
' and check boxes that map to device register fields. Input problems are shown through two error
' providers: ErrorProvider1 holds errors, and WarningProvider is driven through the same SetError
' call. Change handlers do nothing until FormLoaded is True. Once loaded, they validate the edited
' control, update dependent controls, and add an asterisk to the write button. RefreshForm reads
' the selected group and device from GlobalVariables and register values, then shows or hides
' tabs, groups and per-phase rows to match them.
Option Explicit On

Partial Public Class SierraBMisc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walks a control tree and reports whether any control below it has ErrorProvider1 text;
    ''' warnings are not counted. formError is shared by the whole walk. Each tab page gets its own
    ''' flag: its Tag is reset to 0 and set to 1 if any child has an error, and the caller's
    ''' tabError is then raised as well. Only the exact TabControl and GroupBox types are searched;
    ''' any other container is read as a single control.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim controlType = controlItem.GetType
        If controlType Is GetType(System.Windows.Forms.TabControl) Then
            For Each tp As TabPage In CType(controlItem, TabControl).TabPages
                Dim error_found As Boolean = False
                tp.Tag = 0
                For Each c As Control In tp.Controls
                    CheckErrors(c, formError, error_found)
                Next
                If error_found = True Then
                    tp.Tag = 1
                    tabError = True
                End If
            Next
        ElseIf controlType Is GetType(System.Windows.Forms.GroupBox) Then
            For Each c As Control In CType(controlItem, GroupBox).Controls
                CheckErrors(c, formError, tabError)
            Next
        Else
            ' A disabled NVM address box has its error and warning cleared here, so a stale
            ' message from an earlier entry cannot mark the form or its tab as failed.
            If controlItem.Name = "txtNvmAddress" Then
                If txtNvmAddress.Enabled = False Then
                    SetError(txtNvmAddress, "")
                    SetWarning(txtNvmAddress, "")
                End If
            End If
            If ErrorProvider1.GetError(controlItem).Length > 0 Then
                tabError = True
                formError = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies 5 pixels of padding and middle-right icon alignment to every descendant of the
    ''' collection, depth first, for one provider.
    ''' </summary>
    Private Sub setIconPadding(Provider As ErrorProvider, controlCollection As Control.ControlCollection)
        For Each C As Control In controlCollection
            Provider.SetIconPadding(C, 5)
            Provider.SetIconAlignment(C, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, C.Controls)
        Next
    End Sub

    ''' <summary>
    ''' Clears both the error and the warning on the control. When clearChildren is True, only its
    ''' direct children are also cleared, because the recursive call passes False.
    ''' </summary>
    Private Sub ClearMessages(ByRef targetControl As Control, Optional clearChildren As Boolean = False)
        SetError(targetControl, "")
        SetWarning(targetControl, "")
        ' Processes pending window messages so the removed icons disappear before any later work
        ' runs.
        Application.DoEvents()
        If clearChildren = True Then
            If targetControl.HasChildren = True Then
                For Each child As Control In targetControl.Controls
                    ClearMessages(child, False)
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Appends each non-empty error text to the caller's list in depth-first order, with a parent's
    ''' text before its children's.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(provider As ErrorProvider, controlCollection As Control.ControlCollection, errors As List(Of String))
        For Each ctl As Control In controlCollection
            Dim error_text As String = provider.GetError(ctl)
            If error_text.Length > 0 Then errors.Add(error_text)
            ErrorProviderErrorsList(provider, ctl.Controls, errors)
        Next
    End Sub

    ''' <summary>
    ''' ErrorProvider1 returns an empty string for a control that has no error.
    ''' </summary>
    Private Function GetError(sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    Private Sub SetError(sender As Object, errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub

    ''' <summary>
    ''' The warning provider uses SetError, so an empty string removes the warning icon just as it
    ''' does for errors.
    ''' </summary>
    Private Sub SetWarning(sender As Object, warningString As String)
        WarningProvider.SetError(sender, warningString)
    End Sub

    ''' <summary>
    ''' Keys are control Name values, so a lookup must use the control's name rather than the
    ''' control object. Combo boxes that appear in the change handler but not here, such as the base
    ''' address and open-loop phase boxes, have no entry.
    ''' </summary>
    Private Sub BuildControlDictionary()
        ControlDictionary.Add(nudLoopADutyCycle.Name, SierraBRegisterModule.SierraB.LP0_FORCE_DUTY)
        ControlDictionary.Add(nudLoopBDutyCycle.Name, SierraBRegisterModule.SierraB.LP1_FORCE_DUTY)
        ControlDictionary.Add(cboLsfetOnTime.Name, SierraBRegisterModule.SierraB.PWM_CBOOT_LOW_TIME)
        ControlDictionary.Add(cboCbootRefreshRate.Name, SierraBRegisterModule.SierraB.PWM_CBOOT_REFRESH_RATE)
        ControlDictionary.Add(cboPwmTriStateType.Name, SierraBRegisterModule.SierraB.DRIVER_HIZ_TYPE_SEL)
        ControlDictionary.Add(cboLoopAMinHiZ.Name, SierraBRegisterModule.SierraB.LP0_PWM_MIN_THIZ)
        ControlDictionary.Add(cboLoopAMinToffTime.Name, SierraBRegisterModule.SierraB.LP0_PWM_MIN_TOFF)
        ControlDictionary.Add(cboLoopAMinPulseWidth.Name, SierraBRegisterModule.SierraB.LP0_PWM_MIN_TON)
        ControlDictionary.Add(cboLoopBMinHiZ.Name, SierraBRegisterModule.SierraB.LP1_PWM_MIN_THIZ)
        ControlDictionary.Add(cboLoopBMinToffTime.Name, SierraBRegisterModule.SierraB.LP1_PWM_MIN_TOFF)
        ControlDictionary.Add(cboLoopBMinPulseWidth.Name, SierraBRegisterModule.SierraB.LP1_PWM_MIN_TON)
        ControlDictionary.Add(chkEnableAutoPhaseDetect.Name, SierraBRegisterModule.SierraB.AUTO_PH_DETECT_EN)
        ControlDictionary.Add(chkLoopAUseDoubleDriver.Name, SierraBRegisterModule.SierraB.LP0_DOUBLER_MODE_N_CFG)
        ControlDictionary.Add(chkLoopBUseDoubleDriver.Name, SierraBRegisterModule.SierraB.LP1_DOUBLER_MODE_N_CFG)
        ControlDictionary.Add(chkTmonWaitOK.Name, SierraBRegisterModule.SierraB.WAIT_FOR_TEMP_OK)
        ControlDictionary.Add(chkLoopAAutoPhaseStartup.Name, SierraBRegisterModule.SierraB.LP0_AUTOPHASE_STARTUP)
        ControlDictionary.Add(chkLoopBAutoPhaseStartup.Name, SierraBRegisterModule.SierraB.LP1_AUTOPHASE_STARTUP)
        ControlDictionary.Add(cboAddressSelection.Name, SierraBRegisterModule.SierraB.XV_SADDR_OVERRIDE)
        ControlDictionary.Add(txtNvmAddress.Name, SierraBRegisterModule.SierraB.NVM_PMB_SADDR)
    End Sub

    Private Sub cbo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboAddressSelection.SelectedIndexChanged, cboBaseAddress.SelectedIndexChanged, cboLoopAMinPulseWidth.SelectedIndexChanged, cboLoopAMinToffTime.SelectedIndexChanged, cboLoopAMinHiZ.SelectedIndexChanged, cboLoopBMinPulseWidth.SelectedIndexChanged, cboLoopBMinToffTime.SelectedIndexChanged, cboLoopBMinHiZ.SelectedIndexChanged, cboPwmTriStateType.SelectedIndexChanged, cboCbootRefreshRate.SelectedIndexChanged, cboLsfetOnTime.SelectedIndexChanged, cboLoopAOpenLoopBehavior.SelectedIndexChanged, cboLoopAOpenLoopPh1.SelectedIndexChanged, cboLoopAOpenLoopPh2.SelectedIndexChanged, cboLoopAOpenLoopPh3.SelectedIndexChanged, cboLoopAOpenLoopPh4.SelectedIndexChanged, cboLoopAOpenLoopPh5.SelectedIndexChanged, cboLoopAOpenLoopPh6.SelectedIndexChanged, cboLoopAOpenLoopPh7.SelectedIndexChanged, cboLoopAOpenLoopPh8.SelectedIndexChanged, cboLoopBOpenLoopBehavior.SelectedIndexChanged, cboLoopBOpenLoopPh1.SelectedIndexChanged, cboLoopBOpenLoopPh2.SelectedIndexChanged, cboLoopBOpenLoopPh3.SelectedIndexChanged, cboLoopBOpenLoopPh4.SelectedIndexChanged
        If FormLoaded = True Then
            Dim targetControl As ComboBox = sender
            Dim warningString As String = ""
            ' SelectedIndex is -1 when nothing in the list is chosen. Despite the variable name,
            ' this text is later set on ErrorProvider1, so it counts as an error in CheckErrors.
            If targetControl.SelectedIndex = -1 Then
                warningString = "Select a valid item"
            Else
                warningString = ""
            End If
            If targetControl.Name = cboBaseAddress.Name Then
                PopulateAddress(targetControl.SelectedIndex)
            End If
            ' Action_6_2 runs before the Enabled check, so the check sees whatever state that call
            ' leaves on the address box.
            If targetControl.Name = cboAddressSelection.Name Then
                Action_6_2()
                If txtNvmAddress.Enabled = True Then
                    ' Upper-casing and padding normalise the text before the checks. For example,
                    ' "a" becomes "0A", which parses to 10 and passes; "17" parses to 23, lands in
                    ' the excluded range between 16 and 19 hex, and is flagged.
                    txtNvmAddress.Text = txtNvmAddress.Text.ToUpper()
                    txtNvmAddress.Text = txtNvmAddress.Text.PadLeft(2, "0")
                    Dim nvm_info As Integer
                    ' The text is parsed as hex. A value of three or more digits such as "1FF"
                    ' gives 511, which is above FE and fails the range test.
                    Dim parsed As Boolean = Integer.TryParse(txtNvmAddress.Text, System.Globalization.NumberStyles.AllowHexSpecifier, System.Globalization.CultureInfo.InvariantCulture, nvm_info)
                    ' Blank text pads to "00" and fails. Text that is not hex fails the parse, and
                    ' is flagged through the Not parsed term.
                    If txtNvmAddress.Text = "00" Or txtNvmAddress.Text = "18" Or txtNvmAddress.Text = "EE" _
                        Or Not parsed Or nvm_info < &H2 Or (nvm_info > &H16 And nvm_info < &H19) Or nvm_info = &HEE Or nvm_info > &HFE Then
                        SetError(txtNvmAddress, "Please enter a valid address between [02- 16] and [19-FE] other than 00, 18, and EE")
                    End If
                End If
            End If
            ' This is the combo box's own message. It is separate from the NVM address error set
            ' above, so a valid selection clears only the combo box.
            SetError(targetControl, warningString)
            ' The asterisk marks the write button as having unsaved edits. Every loaded change
            ' handler in this file sets it.
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nud_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopADutyCycle.ValueChanged, nudLoopBDutyCycle.ValueChanged
        If FormLoaded = True Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Runs even before FormLoaded. If the user blanked the entry text, the current Value is
    ''' written back with DecimalPlaces digits. For example, with 2 places the pattern
    ''' "0.".PadRight(4, "0") is "0.00", so a Value of 45.5 shows as "45.50".
    ''' </summary>
    Private Sub nud_Leave(sender As Object, e As EventArgs) Handles nudLoopADutyCycle.Leave, nudLoopBDutyCycle.Leave
        Dim targetControl As NumericUpDown = sender
        If targetControl.Controls(1).Text = "" Then
            targetControl.Controls(1).Text = Format(targetControl.Value, "0.".PadRight(targetControl.DecimalPlaces + 2, "0"))
        End If
    End Sub

    Private Sub chk_CheckedChanged(sender As Object, e As EventArgs) Handles chkTmonWaitOK.CheckedChanged, chkLoopBUseDoubleDriver.CheckedChanged, chkLoopBAutoPhaseStartup.CheckedChanged, chkLoopAUseDoubleDriver.CheckedChanged, chkLoopAAutoPhaseStartup.CheckedChanged
        If FormLoaded = True Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    ''' <summary>
    ''' Both loops' auto-phase panels follow the single detect check box.
    ''' </summary>
    Private Sub chkEnableAutoPhaseDetect_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableAutoPhaseDetect.CheckedChanged
        If FormLoaded = True Then
            If chkEnableAutoPhaseDetect.Checked = True Then
                pnlLoopAAutoPhase.Enabled = True
                pnlLoopBAutoPhase.Enabled = True
            Else
                pnlLoopAAutoPhase.Enabled = False
                pnlLoopBAutoPhase.Enabled = False
            End If
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Does nothing when no device is selected (index -1). Each step reads from the globally
    ''' selected group and device, so GlobalVariables must already hold a valid selection.
    ''' </summary>
    Private Sub RefreshForm()
        Dim loop_a_num_phases As Integer
        Dim loop_b_num_phases As integer

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        Try
            If SelectedDeviceIndex <> -1 Then
                If (GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12250B" Or
                    GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12286B" Or
                    GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12250C" Or
                    GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12286C") Then
                    ' The count checks stop the address tab from being removed twice or inserted
                    ' twice. For the four listed part numbers the tab is dropped; for all others
                    ' it is put back as the third page.
                    If tbcTopLevel.TabPages.Count = 3 Then
                        tbcTopLevel.TabPages.Remove(tabAddress)
                    End If
                Else
                    If tbcTopLevel.TabPages.Count = 2 Then
                        tbcTopLevel.TabPages.Insert(2, tabAddress)
                    End If
                End If

                loop_mode = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LOOP_MODE)
                loop_a_num_phases = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NPH_MAX)
                loop_b_num_phases = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_MAX)

                ' In 8-bit mode the stored address is doubled before display. For example, 0x40 is
                ' shown as "Misc - 0x80"; otherwise it is shown as 0x40. Hex output is padded to
                ' at least two digits.
                If GlobalVariables.Use8BitAddress = True Then
                    Me.Text = "Misc - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
                Else
                    Me.Text = "Misc - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
                End If

                ' Loop B's groups are disabled when loop_mode is 1 or loop B has no phases.
                ' Because this comes before the per-page refresh below, disabled groups are
                ' skipped there.
                If loop_mode = 1 Or loop_b_num_phases = 0 Then
                    grpLoopBOpenLoop.Enabled = False
                    grpLoopBDriver.Enabled = False
                    SetError(cboLoopBOpenLoopBehavior, "")
                Else
                    grpLoopBOpenLoop.Enabled = True
                    grpLoopBDriver.Enabled = True
                End If

                Dim lblLoopAList As List(Of Label) = New List(Of Label) From {lblLoopAOpenLoopPh1, lblLoopAOpenLoopPh2, lblLoopAOpenLoopPh3, lblLoopAOpenLoopPh4, lblLoopAOpenLoopPh5, lblLoopAOpenLoopPh6, lblLoopAOpenLoopPh7, lblLoopAOpenLoopPh8}
                Dim cboLoopAList As List(Of ComboBox) = New List(Of ComboBox) From {cboLoopAOpenLoopPh1, cboLoopAOpenLoopPh2, cboLoopAOpenLoopPh3, cboLoopAOpenLoopPh4, cboLoopAOpenLoopPh5, cboLoopAOpenLoopPh6, cboLoopAOpenLoopPh7, cboLoopAOpenLoopPh8}

                ' Shows the first loop_a_num_phases rows and hides the rest, clearing errors on
                ' hidden rows so they cannot fail validation. For example, 3 phases shows rows 1
                ' to 3 and hides rows 4 to 8; a count above 8 shows all of them.
                For i As Integer = 0 To lblLoopAList.Count - 1
                    If i <= loop_a_num_phases - 1 Then
                        lblLoopAList(i).Visible = True
                        lblLoopAList(i).Enabled = True
                        cboLoopAList(i).Visible = True
                        cboLoopAList(i).Enabled = True
                    Else
                        lblLoopAList(i).Visible = False
                        lblLoopAList(i).Enabled = False
                        cboLoopAList(i).Visible = False
                        cboLoopAList(i).Enabled = False
                        SetError(cboLoopAList(i), "")
                    End If
                Next

                Dim lblLoopBList As List(Of Label) = New List(Of Label) From {lblLoopBOpenLoopPh1, lblLoopBOpenLoopPh2, lblLoopBOpenLoopPh3, lblLoopBOpenLoopPh4}
                Dim cboLoopBList As List(Of ComboBox) = New List(Of ComboBox) From {cboLoopBOpenLoopPh1, cboLoopBOpenLoopPh2, cboLoopBOpenLoopPh3, cboLoopBOpenLoopPh4}

                ' Loop B has only four phase rows, so a larger register count shows all four.
                For i As Integer = 0 To lblLoopBList.Count - 1
                    If i <= loop_b_num_phases - 1 Then
                        lblLoopBList(i).Visible = True
                        lblLoopBList(i).Enabled = True
                        cboLoopBList(i).Visible = True
                        cboLoopBList(i).Enabled = True
                    Else
                        lblLoopBList(i).Visible = False
                        lblLoopBList(i).Enabled = False
                        cboLoopBList(i).Visible = False
                        cboLoopBList(i).Enabled = False
                        SetError(cboLoopBList(i), "")
                    End If
                Next

                ' Only top-level controls on each page that are enabled at this point are passed
                ' to the RefreshForm overload that takes a control.
                For Each page As TabPage In tbcTopLevel.TabPages
                    For Each C As Control In page.Controls
                        If C.Enabled = True Then
                            Me.RefreshForm(C)
                        End If
                    Next
                Next

                ' This runs after the per-control refresh, so the panels match the check box's
                ' current state. The check box handler does the same thing, but only once
                ' FormLoaded is True.
                If chkEnableAutoPhaseDetect.Checked = True Then
                    pnlLoopAAutoPhase.Enabled = True
                    pnlLoopBAutoPhase.Enabled = True
                Else
                    pnlLoopAAutoPhase.Enabled = False
                    pnlLoopBAutoPhase.Enabled = False
                End If

                ' With the first address option selected, Action_6_2 runs and any error on the
                ' base address box is cleared.
                If cboAddressSelection.SelectedIndex = 0 Then
                    Action_6_2()
                    SetError(cboBaseAddress, "")
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
