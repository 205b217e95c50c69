Partial Public Class SierraBTorritix
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This returns True when any control reached by the walk has a non-empty ErrorProvider1
    ''' message. WarningProvider messages, such as the clamp notice, are never counted and so never
    ''' block a write.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim hasError As Boolean = False
        Dim hasTabError As Boolean = False

        'We need to find all controls with Error_Descriptions and apply them to the form here.
        For Each item As Control In Me.Controls
            CheckErrors(item, hasError, hasTabError)
        Next
        'Catch any errors before trying to write to device.
        Return hasError
    End Function

    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        'Recursively looks through the controls for errors set on the ErrorProvider
        Dim tempControlType As Type = controlItem.GetType, tempControlTabPage As TabPage

        ' Only controls whose exact type is TabControl or GroupBox are descended into. Any other
        ' container, including subclasses of these, is checked as a single control, and its
        ' children are skipped.
        If tempControlType Is GetType(TabControl) Then   'If a container control (TabControl in this case) is detected, recursively look through it for child Controls.
            Dim tabCast As TabControl = CType(controlItem, TabControl)

            For Each tempControlTabPage In tabCast.TabPages
                Dim pageError As Boolean = False
                ' The Tag is reset on every pass, so afterwards it holds 1 only for pages with an
                ' error from this check and 0 for the rest.
                tempControlTabPage.Tag = 0

                For Each childControlItem As Control In tempControlTabPage.Controls
                    CheckErrors(childControlItem, formError, pageError)
                Next

                If pageError = True Then
                    tempControlTabPage.Tag = 1
                    ' The page error also propagates to the caller, so a tab control nested in a
                    ' page marks the outer page as well.
                    tabError = True
                End If

            Next
        ElseIf tempControlType Is GetType(GroupBox) Then  'If a container control (GroupBox in this case) is detected, recursively look through it for child Controls.
            Dim grpBoxCast As GroupBox = DirectCast(controlItem, GroupBox)

            For Each childControlItem As Control In grpBoxCast.Controls
                ' A group box passes the caller's tab flag straight through, so errors inside it
                ' count toward the enclosing tab page.
                CheckErrors(childControlItem, formError, tabError)
            Next
        Else
            'If the ErrorProvider has a valid description, flag the Tabpage that the error is on and the form
            If ErrorProvider1.GetError(controlItem).Length > 0 Then
                tabError = True
                formError = True
            End If
        End If
    End Sub
    'Recursively setups error icon padding so that the icon doesn't overlap the object.
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As System.Windows.Forms.Control.ControlCollection)
        ' Padding and alignment are applied to every control at every depth, containers included.
        For Each ctl As Control In controls
            'Padding is set to 5 so the icon does not overlay the control
            Provider.SetIconPadding(ctl, 5)
            'Set the alignment so that the errors icons are on the right side of the controls
            Provider.SetIconAlignment(ctl, ErrorIconAlignment.MiddleRight)
            'Recurse any child controls
            setIconPadding(Provider, ctl.Controls)
        Next ctl
    End Sub
    'Recursively creates a list of Errors from the ErrorProvider
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As System.Windows.Forms.ErrorProvider, ByVal controls As System.Windows.Forms.Control.ControlCollection, ByVal errors As List(Of String))
        Dim controlError As String

        ' Errors are appended depth first, a parent before its children. The caller's list is
        ' never cleared, and repeated messages are kept.
        For Each ctl As Control In controls

            controlError = provider.GetError(ctl)

            'check if the control has an error
            If controlError.Length > 0 Then
                errors.Add(controlError)
            End If

            ErrorProviderErrorsList(provider, ctl.Controls, errors)
        Next ctl
    End Sub
    ''' <summary>
    ''' The sender must be a Control. Any other object makes the cast throw.
    ''' </summary>
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(CType(sender, Control))
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(DirectCast(sender, Control), errorString)
    End Sub

    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(DirectCast(sender, Control), warningString)
    End Sub

    ''' <summary>
    ''' Keys are control Names, and Dictionary.Add throws on a duplicate key. This must therefore
    ''' run once on an empty dictionary, and every listed control name must be unique. Values may
    ''' repeat, as with the four driver ID checkboxes sharing DRID_SEL.
    ''' </summary>
    Private Sub BuildControlDictionary()
        'NumericUpDowns
        ControlDictionary.Add(nudLoopAIoffset.Name, SierraB.IOFFSET_ALT)
        ControlDictionary.Add(nudLoopAIsenGain.Name, SierraB.APC_ALT)
        ControlDictionary.Add(nudLoopAIsenGainTc.Name, SierraB.DCR_TCOMP_ALT)

        'CheckBoxes
        ControlDictionary.Add(chkDriverId3v3.Name, SierraB.DRID_SEL)
        ControlDictionary.Add(chkDriverId2v1.Name, SierraB.DRID_SEL)
        ControlDictionary.Add(chkDriverId1v2.Name, SierraB.DRID_SEL)
        ControlDictionary.Add(chkDriverId0V.Name, SierraB.DRID_SEL)

        ControlDictionary.Add(nudLoopAGainAdjust.Name, SierraB.DR_NL_GAIN_ALT)
        ControlDictionary.Add(nudLoopACondition.Name, SierraB.DR_NL_KNEE_ALT)

        ControlDictionary.Add(chkEnableDriverID.Name, SierraB.DRID_MEAS_EN)

        'ComboBoxes
        ControlDictionary.Add(cboLoopAScaling.Name, SierraB.LP0_LOADLINE_SCALE)
        ControlDictionary.Add(cboLoopBScaling.Name, SierraB.LP1_LOADLINE_SCALE)

        'Loadline NumericUpDowns
        ControlDictionary.Add(nudLoopALoadline.Name, SierraB.LP0_KAVP)
        ControlDictionary.Add(nudLoopBLoadline.Name, SierraB.LP1_KAVP)

        'TextBoxes
        ControlDictionary.Add(txtLoopAScalingEff.Name, SierraB.LP0_LL_SCALE_PMB)
        ControlDictionary.Add(txtLoopBScalingEff.Name, SierraB.LP1_LL_SCALE_PMB)
        ControlDictionary.Add(txtLoopALoadlineEff.Name, SierraB.LP0_KAVP_PMB)
        ControlDictionary.Add(txtLoopBLoadlineEff.Name, SierraB.LP1_KAVP_PMB)

        ControlDictionary.Add(txtDriverID.Name, SierraB.DRIVER_ID)

        'KTracking NUDs
        ControlDictionary.Add(nudLoopAKtrackOn.Name, SierraB.LP0_KTRACK_ON)
        ControlDictionary.Add(nudLoopAKtrackTr.Name, SierraB.LP0_KTRACK_TR)
        ControlDictionary.Add(nudLoopAKtrackHiz.Name, SierraB.LP0_KTRACK_HIZ)
        ControlDictionary.Add(nudLoopAKtrackOff.Name, SierraB.LP0_KTRACK_OFF)
        ControlDictionary.Add(nudLoopBKtrackOn.Name, SierraB.LP1_KTRACK_ON)
        ControlDictionary.Add(nudLoopBKtrackTr.Name, SierraB.LP1_KTRACK_TR)
        ControlDictionary.Add(nudLoopBKtrackHiz.Name, SierraB.LP1_KTRACK_HIZ)
        ControlDictionary.Add(nudLoopBKtrackOff.Name, SierraB.LP1_KTRACK_OFF)

        ControlDictionary.Add(nudLoopBCondition.Name, SierraB.DR_NL_KNEE_ALT_LP1)
        ControlDictionary.Add(nudLoopBGainAdjust.Name, SierraB.DR_NL_GAIN_ALT_LP1)
        ControlDictionary.Add(nudLoopBIsenGainTC.Name, SierraB.DCR_TCOMP_ALT_LP1)
        ControlDictionary.Add(nudLoopBIsenGain.Name, SierraB.APC_ALT_LP1)
        ControlDictionary.Add(nudLoopBIoffset.Name, SierraB.IOFFSET_ALT_LP1)

        ControlDictionary.Add(cboImonFunction.Name, SierraB.IMON_PAD_SEL)
        ControlDictionary.Add(cboImonPolarity.Name, SierraB.IMON_FLIP)
        ControlDictionary.Add(cboImonDrive.Name, SierraB.IMON_DRIVE_EN)

        ControlDictionary.Add(cboPhaseSelection.Name, SierraB.TMUXB_SUBBLK)
    End Sub

    Private Sub cbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBScaling.SelectedIndexChanged, cboLoopAScaling.SelectedIndexChanged
        ' Changes made while the form is still loading neither set errors nor mark a write as
        ' pending.
        If FormLoaded = False Then Exit Sub

        Dim tempErrMsg As String = "", tempcbo As ComboBox = CType(sender, ComboBox)

        ' A SelectedIndex of -1 means no item is chosen. The resulting error makes CheckErrors
        ' return True until a valid item is picked.
        If tempcbo.SelectedIndex = -1 Then
            tempErrMsg = "Select a valid item"
        Else
            tempErrMsg = ""
        End If

        SetError(tempcbo, tempErrMsg)
        ' The asterisk marks settings awaiting a write. It is set even when the selection is
        ' invalid.
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub nud_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles nudLoopAIoffset.ValueChanged, nudLoopAIsenGain.ValueChanged, nudLoopAIsenGainTc.ValueChanged, nudLoopAGainAdjust.ValueChanged, nudLoopACondition.ValueChanged, _
            nudLoopALoadline.ValueChanged, nudLoopBLoadline.ValueChanged, nudLoopBIoffset.ValueChanged, nudLoopBIsenGain.ValueChanged, nudLoopBIsenGainTC.ValueChanged, nudLoopBGainAdjust.ValueChanged, nudLoopBCondition.ValueChanged, _
            nudLoopBKtrackHiz.ValueChanged, nudLoopBKtrackOff.ValueChanged, nudLoopBKtrackOn.ValueChanged, nudLoopBKtrackTr.ValueChanged, _
            nudLoopAKtrackHiz.ValueChanged, nudLoopAKtrackOff.ValueChanged, nudLoopAKtrackTr.ValueChanged, nudLoopAKtrackOn.ValueChanged

        If FormLoaded = False Then Exit Sub

        Dim tempNud As NumericUpDown = CType(sender, NumericUpDown)

        btnWrite.Text = "Write to device*"
        'if this value is a currently handled limitation, refresh the warning screen accordingly
        If tempNud.Name = nudLoopAKtrackOff.Name Or tempNud.Name = nudLoopAKtrackTr.Name Or tempNud.Name = nudLoopAKtrackHiz.Name Or tempNud.Name = nudLoopAKtrackOn.Name Or
                tempNud.Name = nudLoopBKtrackOff.Name Or tempNud.Name = nudLoopBKtrackTr.Name Or tempNud.Name = nudLoopBKtrackHiz.Name Or tempNud.Name = nudLoopBKtrackOn.Name Then

            ' The test is strictly greater than 1, so exactly 1.0 clears the warning. The warning
            ' goes to WarningProvider, not ErrorProvider1, so it never stops CheckErrors from
            ' passing.
            If tempNud.Value > 1 Then
                SetWarning(tempNud, "This value is internally clamped to 1.0")
            Else
                SetWarning(tempNud, "")
            End If

        End If

    End Sub
    Private Sub nud_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles nudLoopAIoffset.Leave, nudLoopAIsenGain.Leave, nudLoopAIsenGainTc.Leave, nudLoopAGainAdjust.Leave, nudLoopACondition.Leave, _
            nudLoopALoadline.Leave, nudLoopBLoadline.Leave, nudLoopBIoffset.Leave, nudLoopBIsenGain.Leave, nudLoopBIsenGainTC.Leave, nudLoopBGainAdjust.Leave, nudLoopBCondition.Leave, _
            nudLoopBKtrackHiz.Leave, nudLoopBKtrackOff.Leave, nudLoopBKtrackOn.Leave, nudLoopBKtrackTr.Leave, _
            nudLoopAKtrackHiz.Leave, nudLoopAKtrackOff.Leave, nudLoopAKtrackTr.Leave, nudLoopAKtrackOn.Leave
        'If the text is empty, reformat this value to zero-fill it to its proper output
        Dim tempNud As NumericUpDown = CType(sender, NumericUpDown)

        ' This relies on the NumericUpDown's edit box being its second child control. When the
        ' user clears the text, the current Value is written back with DecimalPlaces zeros, e.g.
        ' DecimalPlaces 3 gives the format "0.000", so 1.5 shows as "1.500".
        If tempNud.Controls(1).Text = "" Then tempNud.Controls(1).Text = Format(tempNud.Value, "0.".PadRight(tempNud.DecimalPlaces + 2, "0"c))
    End Sub

    Private Sub chk_CheckChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles chkDriverId3v3.CheckedChanged, chkDriverId2v1.CheckedChanged, chkDriverId1v2.CheckedChanged, chkDriverId0V.CheckedChanged, chkEnableDriverID.CheckedChanged
        ' Unlike the combo and numeric handlers, this has no FormLoaded check. Setting these boxes
        ' while the form is being populated also adds the asterisk.
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub RefreshForm()
        'Initiate any local variables
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ' Any exception ends the refresh, and controls not yet reached keep their previous
        ' contents and limits.
        Try
            'Updates the Form title with the Selected Address
            If SelectedDeviceIndex <> -1 Then
                If GlobalVariables.Use8BitAddress = True Then
                    ' The 8-bit form is the 7-bit address times two, e.g. 0x30 shows as 0x60.
                    ' PadLeft keeps at least two hex digits, so 0x5 shows as 0x05.
                    Me.Text = "Torritix - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
                Else
                    Me.Text = "Torritix - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
                End If

                'Quick check for single loop Sierra version, on single loop the following should not be written to so they don't accidently write outside the chip's map
                If UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_MAX) = 0 Then
                    grpLoopBLoadline.Enabled = False
                    For Each ctl As Control In grpLoopBLoadline.Controls
                        ctl.Enabled = False
                    Next ctl
                    grpLoopBCurrentSense.Enabled = False
                Else
                    grpLoopBLoadline.Enabled = True
                    For Each ctl As Control In grpLoopBLoadline.Controls
                        ctl.Enabled = True
                    Next ctl
                    grpLoopBCurrentSense.Enabled = True
                End If

                'Create a list of register that are processed form other registers.
                Dim RegList = New List(Of RegisterClass)
                RegList.Add(SierraB.LP0_LL_SCALE_PMB)
                RegList.Add(SierraB.LP0_KAVP_PMB)
                RegList.Add(SierraB.LP1_LL_SCALE_PMB)
                RegList.Add(SierraB.LP1_KAVP_PMB)

                'Read the list of registers
                UsbCommandModule.ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegList)

                ' Populate all the peripheral data within the form
                For Each sctl As Control In Me.Controls
                    RefreshForm(sctl)
                Next sctl

                ' This runs after the controls are populated. If the new Maximum is below a loop's
                ' current Value, NumericUpDown pulls Value down to the Maximum, which raises
                ' ValueChanged.
                If UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SVI2_ENABLE_CFG) = 1 Then
                    nudLoopALoadline.Maximum = 2.4902D
                    nudLoopBLoadline.Maximum = 2.4902D
                Else
                    nudLoopALoadline.Maximum = 19.99D
                    nudLoopBLoadline.Maximum = 19.99D
                End If

            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
