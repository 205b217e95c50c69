' A repeating timer checks the wizard page that is currently selected and records a message for
' each control through ErrorProvider1, where an empty message clears the error icon. It then scans
' that page's controls for any remaining message, sets tabError and formError, and uses them to
' enable or disable btnWriteToDevice, with the reason shown through the separate errWriteButton
' provider. Because these checks run on every tick, an error disappears as soon as its input
' becomes valid. Two recursive helpers walk a control tree, one to place error icons and one to
' collect error texts.
Partial Public Class TDA38641R1Wizard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only tab indexes 0 and 1 are checked. On any other tab both flags stay False after the reset
    ''' below, so the write button ends up enabled.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        Dim ctl As Control
        Dim ctls As Control
        Dim sError As String

        ' The timer is stopped while the checks run and started again at the end, so the checks
        ' repeat at the timer's interval.
        tmrErrorProvider.Stop()
        ' Both flags are reset on each tick so they describe only the current pass. They are set
        ' again only when an error is found.
        tabError = False
        formError = False

        ' Index 0 is the page whose controls are scanned in tabBasicSettings below.
        If tabDesignWizard.SelectedIndex = 0 Then
            If txtDeviceName.Text = "" Then
                Call SetError(txtDeviceName, "Device name is blank")
            Else
                Call SetError(txtDeviceName, "")
            End If

            If txtRailName.Text = "" Then
                Call SetError(txtRailName, "Rail name is blank")
            Else
                Call SetError(txtRailName, "")
            End If

            ' Both bounds are allowed: 3 and 17 pass, and 17.5 or 2.9 fails.
            If nudVin.Value > 17 Or nudVin.Value < 3 Then
                Call SetError(nudVin, "Vin range is 3V to 17V")
            Else
                Call SetError(nudVin, "")
            End If

            ' Icc Max is checked only while it is shown. Its upper bound depends on DeviceMode,
            ' and any other mode leaves its current error unchanged. The AOCP item text goes
            ' through CInt, so the list items must be numeric text. For example, in SVID mode with
            ' AOCP "100", an Icc Max of 120 is flagged even though it is under 255.
            If nudIccMax.Visible Then
                If DeviceInDesign.DeviceMode = "SVID" Then
                    If nudIccMax.Value > 255 Then
                        Call SetError(nudIccMax, "Icc Max range is 0A to 255A")
                    Else
                        If cboAOCP.SelectedIndex <> -1 AndAlso nudIccMax.Value > CInt(cboAOCP.SelectedItem.ToString) Then
                            Call SetError(nudIccMax, "Icc Max should be smaller than AOCP Limit")
                        Else
                            Call SetError(nudIccMax, "")
                        End If
                    End If
                ElseIf DeviceInDesign.DeviceMode = "PMBus" Then
                    ' PMBus mode uses a much lower ceiling than SVID mode, but the same comparison
                    ' with AOCP follows it.
                    If nudIccMax.Value > 63.9375 Then
                        Call SetError(nudIccMax, "Icc Max range is 0A to 63.9375A")
                    Else
                        If cboAOCP.SelectedIndex <> -1 AndAlso nudIccMax.Value > CInt(cboAOCP.SelectedItem.ToString) Then
                            Call SetError(nudIccMax, "Icc max should be smaller than AOCP limit")
                        Else
                            Call SetError(nudIccMax, "")
                        End If
                    End If
                End If
            End If


            ' A SelectedIndex of -1 means nothing is picked from the list, for example after text
            ' that is not in the list was typed. The combo checks below use the same test.
            If cboAOCP.SelectedIndex = -1 Then
                Call SetError(cboAOCP, "Please choose a valid AOCP limit value from the list")
            Else
                Call SetError(cboAOCP, "")
            End If

            If cboZeroSettings.SelectedIndex = -1 Then
                Call SetError(cboZeroSettings, "Please choose a valid zero setting value from the list")
            Else
                Call SetError(cboZeroSettings, "")
            End If

            ' The two radio buttons are checked as a pair, and any error is shown on radVR14 only.
            If radVR13.Checked = False And radVR14.Checked = False Then
                Call SetError(radVR14, "Please choose a valid VR Mode")
            Else
                Call SetError(radVR14, "")
            End If

            If cboVboot.SelectedIndex = -1 Then
                Call SetError(cboVboot, "Please choose a valid vboot value from the list")
            Else
                Call SetError(cboVboot, "")
            End If

            If cboROVP.SelectedIndex = -1 Then
                Call SetError(cboROVP, "Please choose a valid relative OVP threshold value from the list")
            Else
                Call SetError(cboROVP, "")
            End If

            If cboFOVP.SelectedIndex = -1 Then
                Call SetError(cboFOVP, "Please choose a valid fixed OVP threshold value from the list")
            Else
                Call SetError(cboFOVP, "")
            End If

            If cboFsw.SelectedIndex = -1 Then
                Call SetError(cboFsw, "Please choose a valid switch frequency value from the list")
            Else
                Call SetError(cboFsw, "")
            End If

            ' Only the direct children of tabBasicSettings are read, so controls inside nested
            ' containers are not counted here. The loop does not stop at the first error, although
            ' the flags only ever go from False to True.
            For Each ctl In tabBasicSettings.Controls
                sError = ErrorProvider1.GetError(ctl)
                If ctl.Name <> btnWriteToDevice.Name Then
                    If sError.Length > 0 Then
                        tabError = True
                        formError = True
                    End If
                End If
            Next

        ElseIf tabDesignWizard.SelectedIndex = 1 Then
            ' Index 1 is the page whose controls are scanned in tabExtSettings below.
            If cboExtFsw.SelectedIndex = -1 Then
                Call SetError(cboExtFsw, "Please choose a valid switch frequency value from the list")
            Else
                Call SetError(cboExtFsw, "")
            End If

            If cboExtStartupCondition.SelectedIndex = -1 Then
                Call SetError(cboExtStartupCondition, "Please choose a valid startup condition from the list")
            Else
                Call SetError(cboExtStartupCondition, "")
            End If

            If cboExtENPinBehavior.SelectedIndex = -1 Then
                Call SetError(cboExtENPinBehavior, "Please choose a valid startup condition from the list")
            Else
                Call SetError(cboExtENPinBehavior, "")
            End If

            If cboExtOperation.SelectedIndex = -1 Then
                Call SetError(cboExtOperation, "Please choose a valid startup condition from the list")
            Else
                Call SetError(cboExtOperation, "")
            End If

            If cboExtVboot.SelectedIndex = -1 Then
                Call SetError(cboExtVboot, "Please choose a valid vboot from the list")
            Else
                Call SetError(cboExtVboot, "")
            End If

            ' First the value is checked against the maxVoutMax limit. Only when it passes is it
            ' compared with Vboot. For example, with Vboot "1.8" and a Vout Max of 1.5, both
            ' controls are flagged. When the limit check fails, the Vboot error set just above
            ' stays as it is.
            If nudExtVoutMax.Value > maxVoutMax Then
                Call SetError(nudExtVoutMax, "Vout Max is " & maxVoutMax & "V")
            Else
                Call SetError(nudExtVoutMax, "")
                If cboExtVboot.SelectedIndex <> -1 Then
                    If nudExtVoutMax.Value < CSng(cboExtVboot.SelectedItem.ToString) Then
                        Call SetError(nudExtVoutMax, "Vboot cannot be greater than Vout Max")
                        Call SetError(cboExtVboot, "Vboot cannot be greater than Vout Max")
                    Else
                        Call SetError(nudExtVoutMax, "")
                        Call SetError(cboExtVboot, "")
                    End If
                End If
            End If

            ' Margin high must lie between the selected Vboot and maxMarginhigh. With Vboot "1.0",
            ' a value of 0.9 shows "Min > Vout(1 V)".
            If nudExtMarginHigh.Value > maxMarginhigh Then
                Call SetError(nudExtMarginHigh, "Max = " & maxMarginhigh & " V")
            Else
                If cboExtVboot.SelectedIndex <> -1 AndAlso nudExtMarginHigh.Value < CSng(cboExtVboot.SelectedItem.ToString) Then
                    Call SetError(nudExtMarginHigh, "Min > Vout(" & CSng(cboExtVboot.SelectedItem.ToString) & " V)")
                Else
                    Call SetError(nudExtMarginHigh, "")
                End If
            End If

            ' Margin low is bounded above both by maxMarginLow and by Vboot. With Vboot "1.0", a
            ' value of 1.1 is flagged.
            If nudExtMarginLow.Value > maxMarginLow Then
                Call SetError(nudExtMarginLow, "Max = " & maxMarginLow & " V")
            Else
                If cboExtVboot.SelectedIndex <> -1 AndAlso nudExtMarginLow.Value > CSng(cboExtVboot.SelectedItem.ToString) Then
                    Call SetError(nudExtMarginLow, "Max < Vout(" & CSng(cboExtVboot.SelectedItem.ToString) & " V)")
                Else
                    Call SetError(nudExtMarginLow, "")
                End If
            End If

            ' Only response index 2 requires a retry and a delay choice. For any other response
            ' their errors are cleared, so an old error cannot keep the write button disabled.
            If cboExtOVFaultResponse.SelectedIndex = -1 Then
                Call SetError(cboExtOVFaultResponse, "Please select a valid value from the list")
            Else
                Call SetError(cboExtOVFaultResponse, "")
                If cboExtOVFaultResponse.SelectedIndex = 2 Then
                    If cboExtOVFaultResponseRetry.SelectedIndex = -1 Then
                        Call SetError(cboExtOVFaultResponseRetry, "Please select a valid value from the list")
                    Else
                        Call SetError(cboExtOVFaultResponseRetry, "")
                    End If
                    If cboExtOVFaultResponseDelay.SelectedIndex = -1 Then
                        Call SetError(cboExtOVFaultResponseDelay, "Please select a valid value from the list")
                    Else
                        Call SetError(cboExtOVFaultResponseDelay, "")
                    End If
                Else
                    Call SetError(cboExtOVFaultResponseRetry, "")
                    Call SetError(cboExtOVFaultResponseDelay, "")
                End If
            End If

            ' This follows the same rule as the OV response: index 2 requires retry and delay, and
            ' any other index clears them.
            If cboExtUVFaultResponse.SelectedIndex = -1 Then
                Call SetError(cboExtUVFaultResponse, "Please select a valid value from the list")
            Else
                Call SetError(cboExtUVFaultResponse, "")
                If cboExtUVFaultResponse.SelectedIndex = 2 Then
                    If cboExtUVFaultResponseRetry.SelectedIndex = -1 Then
                        Call SetError(cboExtUVFaultResponseRetry, "Please select a valid value from the list")
                    Else
                        Call SetError(cboExtUVFaultResponseRetry, "")
                    End If
                    If cboExtUVFaultResponseDelay.SelectedIndex = -1 Then
                        Call SetError(cboExtUVFaultResponseDelay, "Please select a valid value from the list")
                    Else
                        Call SetError(cboExtUVFaultResponseDelay, "")
                    End If
                Else
                    Call SetError(cboExtUVFaultResponseRetry, "")
                    Call SetError(cboExtUVFaultResponseDelay, "")
                End If
            End If

            ' Equal limits pass. Only a warn limit above the fault limit flags both controls.
            If nudExtOTFaultLimit.Value < nudExtOTWarnLimit.Value Then
                Call SetError(nudExtOTFaultLimit, "OT Warn Limit cannot be greater than OT Fault Limit")
                Call SetError(nudExtOTWarnLimit, "OT Warn Limit cannot be greater than OT Fault Limit")
            Else
                Call SetError(nudExtOTFaultLimit, "")
                Call SetError(nudExtOTWarnLimit, "")
            End If

            If cboExtOTFaultResponse.SelectedIndex = -1 Then
                Call SetError(cboExtOTFaultResponse, "Please select a valid value from the list")
            Else
                Call SetError(cboExtOTFaultResponse, "")
            End If

            ' The analog limit must not be below the digital one. With AOCP "40" and a DOCP of 45,
            ' both are flagged, while a DOCP of 40 passes. The item text goes through CSng, so it
            ' must be numeric.
            If cboExtAOCP.SelectedIndex = -1 Then
                Call SetError(cboExtAOCP, "Please select a valid value from the list")
            Else
                Call SetError(cboExtAOCP, "")
                If CSng(cboExtAOCP.SelectedItem.ToString) < nudExtDOCP.Value Then
                    Call SetError(cboExtAOCP, "Digital OC Fault Limit should not be greater than Analog OC Fault Limit")
                    Call SetError(nudExtDOCP, "Digital OC Fault Limit should not be greater than Analog OC Fault Limit")
                Else
                    Call SetError(cboExtAOCP, "")
                    Call SetError(nudExtDOCP, "")
                End If
            End If

            If cboExtOCFaultResponse.SelectedIndex = -1 Then
                Call SetError(cboExtOCFaultResponse, "Please select a valid value from the list")
            Else
                Call SetError(cboExtOCFaultResponse, "")
                ' Here the retry and delay choices are required at response index 1, not at index
                ' 2 as for OV and UV.
                If cboExtOCFaultResponse.SelectedIndex = 1 Then
                    If cboExtOCFaultResponseRetry.SelectedIndex = -1 Then
                        Call SetError(cboExtOCFaultResponseRetry, "Please select a valid value from the list")
                    Else
                        Call SetError(cboExtOCFaultResponseRetry, "")
                    End If
                    If cboExtOCFaultResponseDelay.SelectedIndex = -1 Then
                        Call SetError(cboExtOCFaultResponseDelay, "Please select a valid value from the list")
                    Else
                        Call SetError(cboExtOCFaultResponseDelay, "")
                    End If
                Else
                    Call SetError(cboExtOCFaultResponseRetry, "")
                    Call SetError(cboExtOCFaultResponseDelay, "")
                End If
            End If

            If cboExtAllCallAddr.SelectedIndex = -1 Then
                Call SetError(cboExtAllCallAddr, "Please select a valid value from the list")
            Else
                Call SetError(cboExtAllCallAddr, "")
            End If

            If cboExtSlewRateFast.SelectedIndex = -1 Then
                Call SetError(cboExtSlewRateFast, "Please select a valid value from the list")
            Else
                Call SetError(cboExtSlewRateFast, "")
            End If

            If cboExtSlewRateSlow.SelectedIndex = -1 Then
                Call SetError(cboExtSlewRateSlow, "Please select a valid value from the list")
            Else
                Call SetError(cboExtSlewRateSlow, "")
            End If

            ' This page is scanned one level down: the children of each container on the tab are
            ' read, not the tab's direct children. The first error found jumps to tabCleanup,
            ' which skips the rest of that container. The outer loop then goes on with the flags
            ' already set.
            For Each ctl In tabExtSettings.Controls
                For Each ctls In ctl.Controls
                    sError = ErrorProvider1.GetError(ctls)
                    If ctls.Name <> btnWriteToDevice.Name Then
                        If sError.Length > 0 Then
                            tabError = True
                            formError = True
                            GoTo tabCleanup
                        End If
                    End If
                Next
' This label sits just before Next, so jumping here moves straight on to the next container.
tabCleanup:
            Next

        End If

        ' Any error on the checked page disables writing. The message is put on errWriteButton,
        ' which is a different provider from ErrorProvider1, so it never counts as a page error in
        ' the scans above.
        If tabError Then
            btnWriteToDevice.Enabled = False
            errWriteButton.SetError(btnWriteToDevice, "Please correct all errors on this page before going to next step.")
        Else
            btnWriteToDevice.Enabled = True
            errWriteButton.SetError(btnWriteToDevice, "")
        End If

        ' Restarting here completes the stop at the top of the handler, so the next check happens
        ' one interval later.
        tmrErrorProvider.Start()

    End Sub

    ''' <summary>
    ''' Every control in the tree, at any depth, gets 1 pixel of padding and a middle-right icon.
    ''' This needs to run on the provider before errors are shown, so the icons sit beside their
    ''' controls.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each ctrl As System.Windows.Forms.Control In controls
            Provider.SetIconPadding(ctrl, 1)
            Provider.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)
            'Recursive call for all child controls.
            setIconPadding(Provider, ctrl.Controls)
        Next
    End Sub

    ''' <summary>
    ''' The walk is depth first. Each non-empty error text is appended to the list the caller passes
    ''' in, with a parent's text before its children's. Nothing is returned, and the list is not
    ''' cleared first.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        Dim errorText As String
        For Each ctrl As System.Windows.Forms.Control In controls
            errorText = provider.GetError(ctrl)
            If errorText.Length > 0 Then
                errors.Add(errorText)
            End If
            'Recursive call for all child controls.
            ErrorProviderErrorsList(provider, ctrl.Controls, errors)
        Next
    End Sub

    ''' <summary>
    ''' These are thin wrappers over ErrorProvider1, so the checks above can pass any control and
    ''' have an empty string clear its icon.
    ''' </summary>
    Private Function GetError(ByVal sender As Object) As String
        Return Me.ErrorProvider1.GetError(sender)
    End Function
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        Me.ErrorProvider1.SetError(sender, errorString)
    End Sub
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)

    End Sub

End Class
