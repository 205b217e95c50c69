' Runs a timer-driven validation pass for the wizard form. Each tick stops the timer, checks only
' the controls on the currently selected tab, and marks each control through ErrorProvider1 with a
' message or clears its mark with an empty string. It then reads those marks back to set tabError
' and formError, and enables or disables btnWriteToDevice to match. setIconPadding and
' ErrorProviderErrorsList walk the nested controls recursively to place error icons and to collect
' messages.
Imports System.Convert

Partial Public Class TDA38641R2Wizard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once per timer interval and recomputes every error on the visible tab from the current
    ''' control values, so a fixed value loses its mark on the next tick.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' Stopping first and restarting at the end makes the next interval count from when this
        ' pass finishes.
        tmrErrorProvider.Stop()

        ' Both flags start each pass as False and are set only by the read-back loops below. On a
        ' tab other than index 0 or 1 they stay False, so the write button ends up enabled.
        tabError = False
        formError = False
        If tabDesignWizard.SelectedIndex = 0 Then
            If txtDeviceName.Text = "" Then
                SetError(txtDeviceName, "Device name is blank")
            Else
                SetError(txtDeviceName, "")
            End If

            If txtRailName.Text = "" Then
                SetError(txtRailName, "Rail name is blank")
            Else
                SetError(txtRailName, "")
            End If

            ' Both bounds are inclusive: 3 and 17 pass, while 17.5 or 2.9 is marked.
            If (nudVin.Value > 17) Or (nudVin.Value < 3) Then
                SetError(nudVin, "Vin range is 3V to 17V")
            Else
                SetError(nudVin, "")
            End If

            ' The Icc Max limit depends on DeviceMode. Any other mode leaves the control's
            ' previous mark unchanged.
            If nudIccMax.Visible Then
                If DeviceInDesign.DeviceMode = "SVID" Then
                    ' AndAlso on the next condition skips the integer parse when no AOCP item is
                    ' chosen. Example: Icc Max 200 with AOCP item "150" is marked; 100 is cleared.
                    If nudIccMax.Value > 255 Then
                        SetError(nudIccMax, "Icc Max range is 0A to 255A")
                    ElseIf cboAOCP.SelectedIndex <> -1 AndAlso nudIccMax.Value > CInt(cboAOCP.SelectedItem.ToString) Then
                        SetError(nudIccMax, "Icc Max should be smaller than AOCP Limit")
                    Else
                        SetError(nudIccMax, "")
                    End If
                ElseIf DeviceInDesign.DeviceMode = "PMBus" Then
                    ' The upper limit is 63.9375 A in this mode, so 64 is marked while 63.9375
                    ' passes. The AOCP comparison works the same way as in the SVID branch.
                    If ToDouble(nudIccMax.Value) > 63.9375 Then
                        SetError(nudIccMax, "Icc Max range is 0A to 63.9375A")
                    ElseIf cboAOCP.SelectedIndex <> -1 AndAlso nudIccMax.Value > CInt(cboAOCP.SelectedItem.ToString) Then
                        SetError(nudIccMax, "Icc max should be smaller than AOCP limit")
                    Else
                        SetError(nudIccMax, "")
                    End If
                End If
            End If

            If cboAOCP.SelectedIndex = -1 Then
                SetError(cboAOCP, "Please choose a valid AOCP limit value from the list")
            Else
                SetError(cboAOCP, "")
            End If
            If cboZeroSettings.SelectedIndex = -1 Then
                SetError(cboZeroSettings, "Please choose a valid zero setting value from the list")
            Else
                SetError(cboZeroSettings, "")
            End If

            ' The two radio buttons share one error icon, which is shown on radVR14.
            If radVR13.Checked = False And radVR14.Checked = False Then
                SetError(radVR14, "Please choose a valid VR Mode")
            Else
                SetError(radVR14, "")
            End If

            If cboVboot.SelectedIndex = -1 Then
                SetError(cboVboot, "Please choose a valid vboot value from the list")
            Else
                SetError(cboVboot, "")
            End If

            If cboROVP.SelectedIndex = -1 Then
                SetError(cboROVP, "Please choose a valid relative OVP threshold value from the list")
            Else
                SetError(cboROVP, "")
            End If

            If cboFOVP.SelectedIndex = -1 Then
                SetError(cboFOVP, "Please choose a valid fixed OVP threshold value from the list")
            Else
                SetError(cboFOVP, "")
            End If

            If cboFsw.SelectedIndex = -1 Then
                SetError(cboFsw, "Please choose a valid switch frequency value from the list")
            Else
                SetError(cboFsw, "")
            End If

            ' Reads back the marks just set and checks only the direct children of
            ' tabBasicSettings. Any non-empty message flags both the tab and the form.
            For Each ctl As Control In tabBasicSettings.Controls
                Dim sError As String
                sError = ErrorProvider1.GetError(ctl)
                ' A control is recognised as the write button by its Name and is skipped.
                If ctl.Name = btnWriteToDevice.Name Then
                    'skip check for OK button
                ElseIf sError.Length > 0 Then
                    tabError = True
                    formError = True
                End If
            Next

        ElseIf tabDesignWizard.SelectedIndex = 1 Then
            ' The extended tab follows the same set-then-read-back pattern, with its own controls
            ' and cross-field rules.
            If cboExtFsw.SelectedIndex = -1 Then
                SetError(cboExtFsw, "Please choose a valid switch frequency value from the list")
            Else
                SetError(cboExtFsw, "")
            End If

            If cboExtStartupCondition.SelectedIndex = -1 Then
                SetError(cboExtStartupCondition, "Please choose a valid startup condition from the list")
            Else
                SetError(cboExtStartupCondition, "")
            End If

            If cboExtENPinBehavior.SelectedIndex = -1 Then
                SetError(cboExtENPinBehavior, "Please choose a valid startup condition from the list")
            Else
                SetError(cboExtENPinBehavior, "")
            End If

            If cboExtOperation.SelectedIndex = -1 Then
                SetError(cboExtOperation, "Please choose a valid startup condition from the list")
            Else
                SetError(cboExtOperation, "")
            End If

            ' This selection check must run before the Vout Max comparison below. That comparison
            ' may set an error on cboExtVboot, and a later clear would overwrite it.
            If cboExtVboot.SelectedIndex = -1 Then
                SetError(cboExtVboot, "Please choose a valid vboot from the list")
            Else
                SetError(cboExtVboot, "")
            End If

            ' Only when Vout Max is within maxVoutMax is it compared against the selected Vboot.
            ' Example: Vboot "1.2" with Vout Max 1.0 marks both controls.
            If ToSingle(nudExtVoutMax.Value) > maxVoutMax Then
                SetError(nudExtVoutMax, "Vout Max is " & maxVoutMax & "V")
            Else
                SetError(nudExtVoutMax, "")
                If cboExtVboot.SelectedIndex <> -1 Then
                    If ToSingle(nudExtVoutMax.Value) < CSng(cboExtVboot.SelectedItem.ToString) Then
                        SetError(nudExtVoutMax, "Vboot cannot be greater than Vout Max")
                        SetError(cboExtVboot, "Vboot cannot be greater than Vout Max")
                    Else
                        SetError(nudExtVoutMax, "")
                        SetError(cboExtVboot, "")
                    End If
                End If
            End If

            ' Margin High must lie between the selected Vboot and maxMarginhigh. With Vboot "1.0",
            ' a value of 0.9 gets the "Min > Vout(1 V)" message.
            If ToSingle(nudExtMarginHigh.Value) > maxMarginhigh Then
                SetError(nudExtMarginHigh, "Max = " & maxMarginhigh & " V")
            ElseIf cboExtVboot.SelectedIndex <> -1 AndAlso ToSingle(nudExtMarginHigh.Value) < CSng(cboExtVboot.SelectedItem.ToString) Then
                SetError(nudExtMarginHigh, "Min > Vout(" & CSng(cboExtVboot.SelectedItem.ToString) & " V)")
            Else
                SetError(nudExtMarginHigh, "")
            End If
            ' Margin Low works the other way and must not exceed the selected Vboot. With Vboot
            ' "1.0", a value of 1.1 gets the "Max < Vout(1 V)" message.
            If ToSingle(nudExtMarginLow.Value) > maxMarginLow Then
                SetError(nudExtMarginLow, "Max = " & maxMarginLow & " V")
            ElseIf cboExtVboot.SelectedIndex <> -1 AndAlso ToSingle(nudExtMarginLow.Value) > CSng(cboExtVboot.SelectedItem.ToString) Then
                SetError(nudExtMarginLow, "Max < Vout(" & CSng(cboExtVboot.SelectedItem.ToString) & " V)")
            Else
                SetError(nudExtMarginLow, "")
            End If

            If cboExtOVFaultResponse.SelectedIndex = -1 Then
                SetError(cboExtOVFaultResponse, "Please select a valid value from the list")
            Else
                SetError(cboExtOVFaultResponse, "")
                ' Only response index 2 requires retry and delay selections. Any other response
                ' clears those two controls so stale marks do not block the write.
                If cboExtOVFaultResponse.SelectedIndex = 2 Then
                    If cboExtOVFaultResponseRetry.SelectedIndex = -1 Then
                        SetError(cboExtOVFaultResponseRetry, "Please select a valid value from the list")
                    Else
                        SetError(cboExtOVFaultResponseRetry, "")
                    End If
                    If cboExtOVFaultResponseDelay.SelectedIndex = -1 Then
                        SetError(cboExtOVFaultResponseDelay, "Please select a valid value from the list")
                    Else
                        SetError(cboExtOVFaultResponseDelay, "")
                    End If
                Else
                    SetError(cboExtOVFaultResponseRetry, "")
                    SetError(cboExtOVFaultResponseDelay, "")
                End If
            End If
            If cboExtUVFaultResponse.SelectedIndex = -1 Then
                SetError(cboExtUVFaultResponse, "Please select a valid value from the list")
            Else
                SetError(cboExtUVFaultResponse, "")
                ' Same rule as the OV response: index 2 requires retry and delay selections, and
                ' other choices clear them.
                If cboExtUVFaultResponse.SelectedIndex = 2 Then
                    If cboExtUVFaultResponseRetry.SelectedIndex = -1 Then
                        SetError(cboExtUVFaultResponseRetry, "Please select a valid value from the list")
                    Else
                        SetError(cboExtUVFaultResponseRetry, "")
                    End If
                    If cboExtUVFaultResponseDelay.SelectedIndex = -1 Then
                        SetError(cboExtUVFaultResponseDelay, "Please select a valid value from the list")
                    Else
                        SetError(cboExtUVFaultResponseDelay, "")
                    End If
                Else
                    SetError(cboExtUVFaultResponseRetry, "")
                    SetError(cboExtUVFaultResponseDelay, "")
                End If
            End If

            ' Equal limits pass. Example: fault 100 with warn 110 marks both controls.
            If nudExtOTFaultLimit.Value < nudExtOTWarnLimit.Value Then
                SetError(nudExtOTFaultLimit, "OT Warn Limit cannot be greater than OT Fault Limit")
                SetError(nudExtOTWarnLimit, "OT Warn Limit cannot be greater than OT Fault Limit")
            Else
                SetError(nudExtOTFaultLimit, "")
                SetError(nudExtOTWarnLimit, "")
            End If

            If cboExtOTFaultResponse.SelectedIndex = -1 Then
                SetError(cboExtOTFaultResponse, "Please select a valid value from the list")
            Else
                SetError(cboExtOTFaultResponse, "")
            End If

            If cboExtAOCP.SelectedIndex = -1 Then
                SetError(cboExtAOCP, "Please select a valid value from the list")
            Else
                SetError(cboExtAOCP, "")
                ' The AOCP item text is parsed as a number and compared with the digital limit.
                ' AOCP "40" with DOCP 45 marks both, and this result overwrites the clear just
                ' made at the previous step.
                If CSng(cboExtAOCP.SelectedItem.ToString) < ToSingle(nudExtDOCP.Value) Then
                    SetError(cboExtAOCP, "Digital OC Fault Limit should not be greater than Analog OC Fault Limit")
                    SetError(nudExtDOCP, "Digital OC Fault Limit should not be greater than Analog OC Fault Limit")
                Else
                    SetError(cboExtAOCP, "")
                    SetError(nudExtDOCP, "")
                End If
            End If
            If cboExtOCFaultResponse.SelectedIndex = -1 Then
                SetError(cboExtOCFaultResponse, "Please select a valid value from the list")
            Else
                SetError(cboExtOCFaultResponse, "")
                ' Unlike OV and UV, here response index 1 is the one that requires retry and delay
                ' selections.
                If cboExtOCFaultResponse.SelectedIndex = 1 Then
                    If cboExtOCFaultResponseRetry.SelectedIndex = -1 Then
                        SetError(cboExtOCFaultResponseRetry, "Please select a valid value from the list")
                    Else
                        SetError(cboExtOCFaultResponseRetry, "")
                    End If

                    If cboExtOCFaultResponseDelay.SelectedIndex = -1 Then
                        SetError(cboExtOCFaultResponseDelay, "Please select a valid value from the list")
                    Else
                        SetError(cboExtOCFaultResponseDelay, "")
                    End If
                Else
                    SetError(cboExtOCFaultResponseRetry, "")
                    SetError(cboExtOCFaultResponseDelay, "")
                End If
            End If
            If cboExtAllCallAddr.SelectedIndex = -1 Then
                SetError(cboExtAllCallAddr, "Please select a valid value from the list")
            Else
                SetError(cboExtAllCallAddr, "")
            End If

            If cboExtSlewRateFast.SelectedIndex = -1 Then
                SetError(cboExtSlewRateFast, "Please select a valid value from the list")
            Else
                SetError(cboExtSlewRateFast, "")
            End If

            If cboExtSlewRateSlow.SelectedIndex = -1 Then
                SetError(cboExtSlewRateSlow, "Please select a valid value from the list")
            Else
                SetError(cboExtSlewRateSlow, "")
            End If

            ' Checks the children of each control on tabExtSettings, such as controls inside group
            ' boxes. It does not check the top-level controls themselves.
            For Each ctlGB As Control In tabExtSettings.Controls
                For Each ctl As Control In ctlGB.Controls
                    Dim sError As String
                    sError = ErrorProvider1.GetError(ctl)
                    If ctl.Name = btnWriteToDevice.Name Then
                        'skip check for OK button
                    ElseIf sError.Length > 0 Then
                        tabError = True
                        formError = True
                        ' Exit For leaves only the inner loop, so the outer loop still visits the
                        ' remaining containers. Both flags stay True once set.
                        Exit For
                    End If
                Next
            Next
        End If


        ' The write button's enabled state follows tabError for the current tab only. A separate
        ' provider, errWriteButton, shows the explanation on the button itself.
        If tabError = True Then
            btnWriteToDevice.Enabled = False
            errWriteButton.SetError(btnWriteToDevice, "Please correct all errors on this page before going to next step.")
        Else
            btnWriteToDevice.Enabled = True
            errWriteButton.SetError(btnWriteToDevice, "")
        End If

        tmrErrorProvider.Start()

    End Sub

    ''' <summary>
    ''' Recurses through every descendant of the collection and places each control's icon one pixel
    ''' to the right of its middle.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each subControl As Control In controls
            Provider.SetIconPadding(subControl, 1)
            Provider.SetIconAlignment(subControl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, subControl.Controls)
        Next
    End Sub

    ''' <summary>
    ''' Walks depth-first, visiting each control before its children, and appends every non-empty
    ''' message to the caller's list. The list is only added to, never cleared.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        Dim error_string As String

        For Each subControl As Control In controls
            error_string = provider.GetError(subControl)
            If error_string.Length > 0 Then
                errors.Add(error_string)
            End If
            ErrorProviderErrorsList(provider, subControl.Controls, errors)
        Next
    End Sub

    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    ''' <summary>
    ''' All checks above go through this method. Passing an empty string removes the control's error
    ''' icon and makes GetError return an empty string, which is what the read-back loops test with
    ''' Length &gt; 0.
    ''' </summary>
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)

    End Sub

    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)

    End Sub
End Class
