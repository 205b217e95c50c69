' Keeps the error (ErrorProvider1) and warning (WarningProvider) icons on the form's controls in
' step with the selected device, and marks unsaved edits. The change handlers act only once
' FormLoaded is set. They validate the changed control and put an asterisk on btnWrite's text.
' RefreshForm reads the selected group and device from GlobalVariables and shows or hides the
' address tab and the per-phase rows from register values. It then hands each enabled control of
' every tab page to a RefreshForm overload. CheckErrors later walks the control tree to report
' whether any error remains, tagging each tab page that holds one.
Partial Public Class SequoiaMisc
    Inherits System.Windows.Forms.Form

    'This function recursively checks all controls for error messages, and clears the messages for NvmAddress when it is disabled.
    'It passes this information back in the formError and tabError Booleans.
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        ' The exact type is compared, so only the children of a TabControl or GroupBox are
        ' visited; a Panel, or a class derived from either, is checked as a single control.
        If controlItem.GetType = GetType(TabControl) Then
            Dim tabs As TabControl = controlItem
            For Each tabPage As TabPage In tabs.TabPages
                ' Each page gets its own flag, passed down as tabError, so an error nested in a
                ' group box marks only its own page. Tag is reset to 0 on every pass, so a page
                ' whose errors were cleared loses its mark.
                Dim errorexists As Boolean = False
                tabPage.Tag = 0
                For Each Tabctrl As Control In tabPage.Controls
                    CheckErrors(Tabctrl, formError, errorexists)
                Next
                If errorexists = True Then
                    tabPage.Tag = 1
                    tabError = True
                End If
            Next
        ElseIf controlItem.GetType = GetType(GroupBox) Then
            Dim grp As GroupBox = controlItem
            For Each Groupctrl As Control In grp.Controls
                CheckErrors(Groupctrl, formError, tabError)
            Next
        Else
            ' Clearing before the read below means a disabled NVM address box never counts as an
            ' error, even if cbo_SelectedIndexChanged set one while it was enabled.
            If controlItem.Name = "txtNvmAddress" Then
                If Not txtNvmAddress.Enabled Then
                    SetError(txtNvmAddress, "")
                    SetWarning(txtNvmAddress, "")
                End If
            End If
            ' An empty string from GetError means no error is set on the control.
            If ErrorProvider1.GetError(controlItem).Length > 0 Then
                tabError = True
                formError = True
            End If
        End If
    End Sub


    'This is for checking to see what's resizing the icons. So far does not look like it's being reset
    'However, every time the screen changes, this routine will reset all icons on applicable controls
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)

        ' Depth-first recursion gives every descendant, not just the top level, a padding of 5 and
        ' middle-right alignment.
        For Each ctrl As Control In controls

            Provider.SetIconPadding(ctrl, 5)
            Provider.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)

            setIconPadding(Provider, ctrl.Controls)

        Next
    End Sub


    ''' <summary>
    ''' With clearChildren set, the recursive call uses the default False, so only the direct
    ''' children are cleared. A group box's controls are cleared, but controls nested one level
    ''' deeper are not. DoEvents runs between controls, so pending UI events can be handled
    ''' mid-walk.
    ''' </summary>
    Private Sub ClearMessages(ByRef targetControl As Control, Optional ByVal clearChildren As Boolean = False)
        SetError(targetControl, "")
        SetWarning(targetControl, "")
        Application.DoEvents()
        If clearChildren Then
            If targetControl.HasChildren Then
                For Each subcontrol As Control In targetControl.Controls
                    ClearMessages(subcontrol)
                Next
            End If
        End If
    End Sub


    ''' <summary>
    ''' Appends to the caller's list without clearing it. Order is depth-first, with a parent's
    ''' message before those of its children; controls with no error add nothing.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        For Each ctrl As Control In controls
            Dim e As String = provider.GetError(ctrl)
            If e.Length > 0 Then
                errors.Add(e)
            End If
            ErrorProviderErrorsList(provider, ctrl.Controls, errors)
        Next
    End Sub


    ''' <summary>
    ''' The Object argument is converted implicitly to Control, so a sender that is not a control
    ''' throws on the assignment.
    ''' </summary>
    Private Function GetError(ByVal sender As Object) As String

        Dim current As Control
        current = sender
        Return ErrorProvider1.GetError(current)

    End Function


    ''' <summary>
    ''' An empty errorString removes the icon; any other text shows it with that tooltip.
    ''' </summary>
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)

        Dim current As Control
        current = sender
        ErrorProvider1.SetError(current, errorString)

    End Sub


    ''' <summary>
    ''' Warnings use a second provider, so a control can carry a warning and an error at the same
    ''' time, and each is cleared separately.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        Dim current As Control
        current = sender
        WarningProvider.SetError(current, warningString)
    End Sub

    ''' <summary>
    ''' Keys are control Name strings and values are Sequoia register identifiers; the open-loop
    ''' phase combos and cboBaseAddress are not mapped.
    ''' </summary>
    Private Sub BuildControlDictionary()
        ControlDictionary.Add(nudLoopADutyCycle.Name, Sequoia.LP0_FORCE_DUTY)
        ControlDictionary.Add(nudLoopBDutyCycle.Name, Sequoia.LP1_FORCE_DUTY)
        ControlDictionary.Add(cboLsfetOnTime.Name, Sequoia.PWM_CBOOT_LOW_TIME)
        ControlDictionary.Add(cboCbootRefreshRate.Name, Sequoia.PWM_CBOOT_REFRESH_RATE)
        ControlDictionary.Add(cboPwmTriStateType.Name, Sequoia.DRIVER_HIZ_TYPE_SEL)

        ControlDictionary.Add(cboLoopAMinHiZ.Name, Sequoia.LP0_PWM_MIN_THIZ)
        ControlDictionary.Add(cboLoopAMinToffTime.Name, Sequoia.LP0_PWM_MIN_TOFF)
        ControlDictionary.Add(cboLoopAMinPulseWidth.Name, Sequoia.LP0_PWM_MIN_TON)

        ControlDictionary.Add(cboLoopBMinHiZ.Name, Sequoia.LP1_PWM_MIN_THIZ)
        ControlDictionary.Add(cboLoopBMinToffTime.Name, Sequoia.LP1_PWM_MIN_TOFF)
        ControlDictionary.Add(cboLoopBMinPulseWidth.Name, Sequoia.LP1_PWM_MIN_TON)

        ControlDictionary.Add(chkEnableAutoPhaseDetect.Name, Sequoia.AUTO_PH_DETECT_EN)
        ControlDictionary.Add(chkLoopAUseDoubleDriver.Name, Sequoia.LP0_DOUBLER_MODE_N_CFG)
        ControlDictionary.Add(chkLoopBUseDoubleDriver.Name, Sequoia.LP1_DOUBLER_MODE_N_CFG)
        ControlDictionary.Add(chkTmonWaitOK.Name, Sequoia.WAIT_FOR_TEMP_OK)
        ControlDictionary.Add(chkLoopAAutoPhaseStartup.Name, Sequoia.LP0_AUTOPHASE_STARTUP)
        ControlDictionary.Add(chkLoopBAutoPhaseStartup.Name, Sequoia.LP1_AUTOPHASE_STARTUP)

        ControlDictionary.Add(cboAddressSelection.Name, Sequoia.XV_SADDR_OVERRIDE)
        ControlDictionary.Add(txtNvmAddress.Name, Sequoia.NVM_PMB_SADDR)

    End Sub


    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) _
    Handles cboLoopAMinPulseWidth.SelectedIndexChanged, cboLoopAMinToffTime.SelectedIndexChanged, cboLoopAMinHiZ.SelectedIndexChanged, cboLoopBMinPulseWidth.SelectedIndexChanged, cboLoopBMinToffTime.SelectedIndexChanged, cboLoopBMinHiZ.SelectedIndexChanged, _
    cboPwmTriStateType.SelectedIndexChanged, cboCbootRefreshRate.SelectedIndexChanged, cboLsfetOnTime.SelectedIndexChanged, _
    cboLoopAOpenLoopPh1.SelectedIndexChanged, cboLoopAOpenLoopPh2.SelectedIndexChanged, cboLoopAOpenLoopPh3.SelectedIndexChanged, cboLoopAOpenLoopPh4.SelectedIndexChanged, cboLoopAOpenLoopPh5.SelectedIndexChanged, cboLoopAOpenLoopPh6.SelectedIndexChanged, cboLoopAOpenLoopPh7.SelectedIndexChanged, cboLoopAOpenLoopPh8.SelectedIndexChanged, cboLoopAOpenLoopBehavior.SelectedIndexChanged, _
    cboLoopBOpenLoopPh1.SelectedIndexChanged, cboLoopBOpenLoopPh2.SelectedIndexChanged, cboLoopBOpenLoopPh3.SelectedIndexChanged, cboLoopBOpenLoopPh4.SelectedIndexChanged, cboLoopBOpenLoopBehavior.SelectedIndexChanged, _
    cboBaseAddress.SelectedIndexChanged, _
    cboAddressSelection.SelectedIndexChanged

        ' Without this guard, changes made while the form is being filled would run validation and
        ' mark the form as edited.
        If FormLoaded Then
            Dim senderCbo As ComboBox = DirectCast(sender, ComboBox)
            Dim errVal As String = ""

            If senderCbo.Name = cboAddressSelection.Name Then
                ' Action_6_2 runs first, because the Enabled state read on the next line is taken
                ' after it.
                Action_6_2()
                If txtNvmAddress.Enabled Then
                    ' Normalises the entry, e.g. "a" becomes "0A". Padding also turns empty text
                    ' into "00", which the check below rejects.
                    txtNvmAddress.Text = txtNvmAddress.Text.ToUpper
                    txtNvmAddress.Text = txtNvmAddress.Text.PadLeft(2, "0"c)
                    If txtNvmAddress.Text <> "" Then
                        Dim intNvmAddress As Integer
                        ' Parsed as hex with the invariant culture; when parsing fails,
                        ' intNvmAddress is left at 0.
                        Dim parsed As Boolean = Integer.TryParse(txtNvmAddress.Text, Globalization.NumberStyles.HexNumber, Globalization.CultureInfo.InvariantCulture, intNvmAddress)
                        ' Besides those three values, text that is not hex and any address outside
                        ' [02-16] and [19-FE] is rejected; for example, "1FF" is 511.
                        If txtNvmAddress.Text = "00" Or txtNvmAddress.Text = "18" Or txtNvmAddress.Text = "EE" Or Not parsed Or intNvmAddress < &H2 Or (intNvmAddress > &H16 And intNvmAddress < &H19) Or intNvmAddress > &HFE Then
                            ' This branch only sets the message; a valid address does not clear an
                            ' earlier one here.
                            SetError(txtNvmAddress, "Please enter a valid address between [02- 16] and [19-FE] other than 00, 18, and EE")
                        End If
                    End If
                End If
            End If

            ' SelectedIndex -1 means no item is chosen. For cboAddressSelection this message goes
            ' on the combo itself, not on txtNvmAddress.
            If senderCbo.SelectedIndex = -1 Then
                errVal = "Select a valid item"
            Else
                errVal = ""
            End If

            If senderCbo.Name = cboBaseAddress.Name Then
                ' The new index is passed on before the combo's own error is set below.
                PopulateAddress(senderCbo.SelectedIndex)
            End If

            SetError(senderCbo, errVal)

            ' The asterisk marks settings changed since the last write.
            btnWrite.Text = "Write to device*"
        End If

    End Sub

    Private Sub nud_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudLoopADutyCycle.ValueChanged, nudLoopBDutyCycle.ValueChanged
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nud_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles nudLoopADutyCycle.Leave, nudLoopBDutyCycle.Leave
        Dim nud As NumericUpDown = DirectCast(sender, NumericUpDown)
        ' The child at index 1 is taken as the text part. When the user empties it and leaves, it
        ' is refilled with Value in a pattern of DecimalPlaces zeros; with 2 places, PadRight(4)
        ' gives "0.00", so 12.5 shows as "12.50".
        If nud.Controls(1).Text = "" Then
            nud.Controls(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"c))
        End If
    End Sub

    Private Sub chk_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkTmonWaitOK.CheckedChanged, chkLoopAAutoPhaseStartup.CheckedChanged, chkLoopAUseDoubleDriver.CheckedChanged, chkLoopBAutoPhaseStartup.CheckedChanged, chkLoopBUseDoubleDriver.CheckedChanged
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub


    Private Sub chkEnableAutoPhaseDetect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableAutoPhaseDetect.CheckedChanged
        If FormLoaded Then
            ' The auto-phase panels of both loops follow this one check box; RefreshForm repeats
            ' the mapping because this handler does nothing before FormLoaded is set.
            If chkEnableAutoPhaseDetect.Checked Then
                pnlLoopAAutoPhase.Enabled = True
                pnlLoopBAutoPhase.Enabled = True
            Else
                pnlLoopAAutoPhase.Enabled = False
                pnlLoopBAutoPhase.Enabled = False
            End If

            btnWrite.Text = "Write to device*"
        End If
    End Sub


    Private Sub RefreshForm()

        ' Copies the global selection into the form's own fields; a device index of -1 skips the
        ' whole refresh.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ' Any exception, such as a group or device index that is out of range, is caught and
        ' ignored, so the form can be left partly refreshed.
        Try
            If SelectedDeviceIndex <> -1 Then

                ' The count checks assume tabAddress is the third tab. For this part number it is
                ' removed when three tabs are shown; otherwise it is put back at index 2 when only
                ' two remain.
                If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE14286A" Then
                    If tbcTopLevel.TabPages.Count = 3 Then
                        tbcTopLevel.TabPages.Remove(tabAddress)
                    End If
                Else
                    If tbcTopLevel.TabPages.Count = 2 Then
                        tbcTopLevel.TabPages.Insert(2, tabAddress)
                    End If
                End If

                loop_mode = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LOOP_MODE)

                Dim numLoopAPhases As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX)
                Dim numLoopBPhases As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX)

                If GlobalVariables.Use8BitAddress Then
                    ' With 8-bit addressing the stored address is doubled, e.g. 0x40 shows as
                    ' "Misc - 0x80"; PadLeft keeps two digits, so 5 shows as "0x05".
                    Me.Text = "Misc - 0x" + Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
                Else
                    Me.Text = "Misc - 0x" + Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
                End If

                ' Loop B is disabled when LOOP_MODE reads 1 or loop B has no phases. Its behaviour
                ' combo's error is cleared because the disabled group is skipped by the refresh
                ' below.
                If loop_mode = 1 Or numLoopBPhases = 0 Then
                    grpLoopBOpenLoop.Enabled = False
                    grpLoopBDriver.Enabled = False
                    SetError(cboLoopBOpenLoopBehavior, "")
                Else
                    grpLoopBOpenLoop.Enabled = True
                    grpLoopBDriver.Enabled = True
                End If

                Dim lbls1 As New List(Of Label) From {lblLoopAOpenLoopPh1, lblLoopAOpenLoopPh2, lblLoopAOpenLoopPh3, lblLoopAOpenLoopPh4, lblLoopAOpenLoopPh5, lblLoopAOpenLoopPh6, lblLoopAOpenLoopPh7, lblLoopAOpenLoopPh8}
                Dim cbos1 As New List(Of ComboBox) From {cboLoopAOpenLoopPh1, cboLoopAOpenLoopPh2, cboLoopAOpenLoopPh3, cboLoopAOpenLoopPh4, cboLoopAOpenLoopPh5, cboLoopAOpenLoopPh6, cboLoopAOpenLoopPh7, cboLoopAOpenLoopPh8}

                For idx As Integer = 0 To lbls1.Count - 1
                    ' Shows the first numLoopAPhases rows. With 3 phases, rows 0-2 show and rows
                    ' 3-7 are hidden and their errors cleared; any count of 8 or more shows all,
                    ' and 0 hides all.
                    If idx <= numLoopAPhases - 1 Then
                        lbls1(idx).Visible = True : lbls1(idx).Enabled = True
                        cbos1(idx).Visible = True : cbos1(idx).Enabled = True
                    Else
                        lbls1(idx).Visible = False : lbls1(idx).Enabled = False
                        cbos1(idx).Visible = False : cbos1(idx).Enabled = False
                        SetError(cbos1(idx), "")
                    End If
                Next


                Dim lbls2 As New List(Of Label) From {lblLoopBOpenLoopPh1, lblLoopBOpenLoopPh2, lblLoopBOpenLoopPh3, lblLoopBOpenLoopPh4}
                Dim cbos2 As New List(Of ComboBox) From {cboLoopBOpenLoopPh1, cboLoopBOpenLoopPh2, cboLoopBOpenLoopPh3, cboLoopBOpenLoopPh4}

                For idx As Integer = 0 To lbls2.Count - 1
                    ' Same rule for loop B, which has four rows, so a count of 4 or more shows all
                    ' of them.
                    If idx <= numLoopBPhases - 1 Then
                        lbls2(idx).Visible = True : lbls2(idx).Enabled = True
                        cbos2(idx).Visible = True : cbos2(idx).Enabled = True
                    Else
                        lbls2(idx).Visible = False : lbls2(idx).Enabled = False
                        cbos2(idx).Visible = False : cbos2(idx).Enabled = False
                        SetError(cbos2(idx), "")
                    End If
                Next

                ' Level 1
                For Each TP As TabPage In tbcTopLevel.TabPages
                    ' Level 2
                    For Each ctrl As Control In TP.Controls
                        ' Only enabled top-level controls are refreshed, so the loop B enable
                        ' state set above decides whether its groups are read.
                        If ctrl.Enabled Then
                            RefreshForm(ctrl)
                        End If
                    Next
                Next


                ' Re-syncs the panels after the per-control refresh, which may have changed the
                ' check box while its handler was still gated off.
                If chkEnableAutoPhaseDetect.Checked Then
                    pnlLoopAAutoPhase.Enabled = True
                    pnlLoopBAutoPhase.Enabled = True
                Else
                    pnlLoopAAutoPhase.Enabled = False
                    pnlLoopBAutoPhase.Enabled = False
                End If

                ' Selection index 0 clears any error on cboBaseAddress.
                If cboAddressSelection.SelectedIndex = 0 Then
                    SetError(cboBaseAddress, "")
                End If

            End If
        Catch ex As Exception

        End Try

    End Sub

End Class
