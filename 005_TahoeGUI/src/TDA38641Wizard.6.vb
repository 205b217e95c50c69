' Validates the wizard's input controls on a repeating timer and shows each problem as an
' ErrorProvider1 icon and message beside the offending control. On each tick, only the controls of
' the currently selected tab are checked. Each control's message is set or cleared, including
' cross-field rules such as Vboot against Vout Max and the digital against the analog OC limit.
' The tab's controls are then scanned for any remaining message to set tabError and formError.
' Those flags decide whether btnWriteToDevice is enabled, with its own notice shown through the
' separate errWriteButton provider. Small helpers wrap ErrorProvider1 and walk control trees
' recursively, either to lay out error icons or to gather every message into a list.
Partial Public Class TDA38641Wizard
    Inherits System.Windows.Forms.Form

    '*********************************************************************************************
    '*
    '*  Custom event to check for all control value. If a control has an invalid value, it will set
    '*  error text and error blinking icon on that particular control. If control has no error, error
    '*  text is set to nothing and blinking icon will not be visible on that control.
    '*
    '*********************************************************************************************
    Private Sub tmrErrorProvider_Tick(sender As Object, e As EventArgs) Handles tmrErrorProvider.Tick
        ' The timer is stopped for the whole pass and started again at the end, so the next check
        ' is timed from when this one finishes rather than overlapping a slow pass.
        tmrErrorProvider.Stop()
        ' Both flags start False on every tick, so they reflect only what this pass finds; here
        ' formError is always set together with tabError.
        tabError = False
        formError = False

        ' Index 0 checks the basic settings tab and index 1 the extended tab; on any other tab no
        ' control is checked, the flags stay False and the write button ends up enabled.
        If tabDesignWizard.SelectedIndex = 0 Then
            ' Check Device Name
            If txtDeviceName.Text = "" Then
                ' Passing an empty string in the Else branch clears the icon, so each check both
                ' raises and removes its own message.
                SetError(txtDeviceName, "Device name is blank")
            Else
                SetError(txtDeviceName, "")
            End If

            ' Check Rail Name
            If txtRailName.Text = "" Then
                SetError(txtRailName, "Rail name is blank")
            Else
                SetError(txtRailName, "")
            End If

            ' Check Vin
            If nudVin.Value > 17 Or nudVin.Value < 3 Then
                SetError(nudVin, "Vin range is 3V to 17V")
            Else
                SetError(nudVin, "")
            End If

            ' Check Icc Max
            If nudIccMax.Visible = True Then
                If DeviceInDesign.DeviceMode = "SVID" Then
                    If nudIccMax.Value > 255 Then
                        SetError(nudIccMax, "Icc Max range is 0A to 255A")
                    ElseIf cboAOCP.SelectedIndex <> -1 AndAlso nudIccMax.Value > CInt(cboAOCP.SelectedItem.ToString) Then
                        SetError(nudIccMax, "Icc Max should be smaller than AOCP Limit")
                    Else
                        SetError(nudIccMax, "")
                    End If
                ElseIf DeviceInDesign.DeviceMode = "PMBus" Then
                    ' PMBus mode uses a lower ceiling than SVID's 255, but the AOCP cross-check
                    ' that follows is the same.
                    If nudIccMax.Value > 63.9375 Then
                        SetError(nudIccMax, "Icc Max range is 0A to 63.9375A")
                    ElseIf cboAOCP.SelectedIndex <> -1 AndAlso nudIccMax.Value > CInt(cboAOCP.SelectedItem.ToString) Then
                        SetError(nudIccMax, "Icc max should be smaller than AOCP limit")
                    Else
                        SetError(nudIccMax, "")
                    End If
                End If
            End If

            ' Check AOCP
            If cboAOCP.SelectedIndex = -1 Then
                SetError(cboAOCP, "Please choose a valid AOCP limit value from the list")
            Else
                SetError(cboAOCP, "")
            End If

            ' Check Zero Settings
            If cboZeroSettings.SelectedIndex = -1 Then
                SetError(cboZeroSettings, "Please choose a valid zero setting value from the list")
            Else
                SetError(cboZeroSettings, "")
            End If

            ' Check Vid Mode
            If radVR13.Checked = False And radVR14.Checked = False Then
                SetError(radVR14, "Please choose a valid VR Mode")
            Else
                SetError(radVR14, "")
            End If

            ' Check Vboot
            If cboVboot.SelectedIndex = -1 Then
                SetError(cboVboot, "Please choose a valid vboot value from the list")
            Else
                SetError(cboVboot, "")
            End If

            ' Check ROVP
            If cboROVP.SelectedIndex = -1 Then
                SetError(cboROVP, "Please choose a valid relative OVP threshold value from the list")
            Else
                SetError(cboROVP, "")
            End If

            ' Check FOVP
            If cboFOVP.SelectedIndex = -1 Then
                SetError(cboFOVP, "Please choose a valid fixed OVP threshold value from the list")
            Else
                SetError(cboFOVP, "")
            End If

            ' Check Fsw
            If cboFsw.SelectedIndex = -1 Then
                SetError(cboFsw, "Please choose a valid switch frequency value from the list")
            Else
                SetError(cboFsw, "")
            End If

            ' Loop through all controls
            For Each ctrl As Control In tabBasicSettings.Controls
                Dim msg As String = ErrorProvider1.GetError(ctrl)
                If ctrl.Name <> btnWriteToDevice.Name AndAlso msg.Length > 0 Then
                    tabError = True
                    formError = True
                End If
            Next
        ElseIf tabDesignWizard.SelectedIndex = 1 Then

            ' The extended tab's list checks follow the same pattern: an unselected list (index
            ' -1) is flagged, and any selection clears the message.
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

            If cboExtVboot.SelectedIndex = -1 Then
                SetError(cboExtVboot, "Please choose a valid vboot from the list")
            Else
                SetError(cboExtVboot, "")
            End If

            ' Check Vout Max
            If CSng(nudExtVoutMax.Value) > maxVoutMax Then
                SetError(nudExtVoutMax, "Vout Max is " & maxVoutMax & "V")
            Else
                SetError(nudExtVoutMax, "")

                ' cboExtVboot's own message was already set a few lines above, so this cross-check
                ' deliberately overwrites it; for example, Vout Max 1.2 with Vboot "1.5" flags
                ' both controls, while 1.5 and 1.5 clears both.
                If cboExtVboot.SelectedIndex <> -1 Then
                    If CSng(nudExtVoutMax.Value) < CSng(cboExtVboot.SelectedItem.ToString()) Then
                        SetError(nudExtVoutMax, "Vboot cannot be greater than Vout Max")
                        SetError(cboExtVboot, "Vboot cannot be greater than Vout Max")
                    Else
                        SetError(nudExtVoutMax, "")
                        SetError(cboExtVboot, "")
                    End If
                End If
            End If

            'Check Margin High
            If CSng(nudExtMarginHigh.Value) > maxMarginhigh Then
                SetError(nudExtMarginHigh, "Max = " & maxMarginhigh & " V")
            ElseIf cboExtVboot.SelectedIndex <> -1 AndAlso CSng(nudExtMarginHigh.Value) < CSng(cboExtVboot.SelectedItem.ToString()) Then
                SetError(nudExtMarginHigh, "Min > Vout(" & CSng(cboExtVboot.SelectedItem.ToString()) & " V)")
            Else
                SetError(nudExtMarginHigh, "")
            End If

            'Check Margin Low
            If CSng(nudExtMarginLow.Value) > maxMarginLow Then
                SetError(nudExtMarginLow, "Max = " & maxMarginLow & " V")
            ElseIf cboExtVboot.SelectedIndex <> -1 AndAlso CSng(nudExtMarginLow.Value) > CSng(cboExtVboot.SelectedItem.ToString()) Then
                SetError(nudExtMarginLow, "Max < Vout(" & CSng(cboExtVboot.SelectedItem.ToString()) & " V)")
            Else
                SetError(nudExtMarginLow, "")
            End If


            'Check OVP Fault Response
            If cboExtOVFaultResponse.SelectedIndex = -1 Then
                SetError(cboExtOVFaultResponse, "Please select a valid value from the list")
            Else
                SetError(cboExtOVFaultResponse, "")

                ' Only response index 2 needs a retry and delay selection; for any other response
                ' both are cleared so that old messages from an earlier choice do not keep the tab
                ' in error.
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

            'Check UVFault Response
            If cboExtUVFaultResponse.SelectedIndex = -1 Then
                SetError(cboExtUVFaultResponse, "Please select a valid value from the list")
            Else
                SetError(cboExtUVFaultResponse, "")
                ' This applies the same index-2 rule as the OV response to the UV retry and delay
                ' lists.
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

            'Check OT Fault/Warn Limit
            If nudExtOTFaultLimit.Value < nudExtOTWarnLimit.Value Then
                SetError(nudExtOTFaultLimit, "OT Warn Limit cannot be greater than OT Fault Limit")
                SetError(nudExtOTWarnLimit, "OT Warn Limit cannot be greater than OT Fault Limit")
            Else
                SetError(nudExtOTFaultLimit, "")
                SetError(nudExtOTWarnLimit, "")
            End If

            ' Check OT Fault Response
            If cboExtOTFaultResponse.SelectedIndex = -1 Then
                SetError(cboExtOTFaultResponse, "Please select a valid value from the list")
            Else
                SetError(cboExtOTFaultResponse, "")
            End If

            ' Check Analog OC Fault Limit
            If cboExtAOCP.SelectedIndex = -1 Then
                SetError(cboExtAOCP, "Please select a valid value from the list")
            Else
                SetError(cboExtAOCP, "")

                ' This runs right after the clear above, so a failing comparison replaces it; AOCP
                ' "40" with DOCP 45 flags both controls, while DOCP 40 passes.
                If (CSng(cboExtAOCP.SelectedItem.ToString()) < CSng(nudExtDOCP.Value)) Then
                    SetError(cboExtAOCP, "Digital OC Fault Limit should not be greater than Analog OC Fault Limit")
                    SetError(nudExtDOCP, "Digital OC Fault Limit should not be greater than Analog OC Fault Limit")
                Else
                    SetError(cboExtAOCP, "")
                    SetError(nudExtDOCP, "")
                End If
            End If

            'Check ISNS OC Fault Response
            If cboExtOCFaultResponse.SelectedIndex = -1 Then
                SetError(cboExtOCFaultResponse, "Please select a valid value from the list")
            Else
                SetError(cboExtOCFaultResponse, "")

                ' For the OC response, index 1 is the one that requires retry and delay, unlike
                ' index 2 for OV and UV.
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

            ' Check All Call Address
            If cboExtAllCallAddr.SelectedIndex = -1 Then
                SetError(cboExtAllCallAddr, "Please select a valid value from the list")
            Else
                SetError(cboExtAllCallAddr, "")
            End If

            '' Check Slew Rate Fast
            If cboExtSlewRateFast.SelectedIndex = -1 Then
                SetError(cboExtSlewRateFast, "Please select a valid value from the list")
            Else
                SetError(cboExtSlewRateFast, "")
            End If

            '' Check Slew Rate Slow
            If cboExtSlewRateSlow.SelectedIndex = -1 Then
                SetError(cboExtSlewRateSlow, "Please select a valid value from the list")
            Else
                SetError(cboExtSlewRateSlow, "")
            End If


            ' Loop through all controls
            For Each ctrl As Control In tabExtSettings.Controls
                ' Then loop through all controls inside the main control
                For Each Subctrl As Control In ctrl.Controls
                    ' This looks one level down, at the children of each direct child of
                    ' tabExtSettings, so messages on controls placed straight on the tab or nested
                    ' deeper are not counted.
                    Dim msg As String = ErrorProvider1.GetError(Subctrl)
                    If Subctrl.Name <> btnWriteToDevice.Name AndAlso msg.Length > 0 Then
                        tabError = True
                        formError = True
                        ' Exit For leaves only the inner loop; the outer loop goes on, but the
                        ' flags are already True and nothing resets them in this pass.
                        Exit For
                    End If
                Next
            Next

        End If

        'Disable Write button if Error provider detects any error
        If tabError Then
            ' The button's notice goes through errWriteButton, not ErrorProvider1, so it never
            ' counts as a field error in the scans above.
            btnWriteToDevice.Enabled = False
            errWriteButton.SetError(btnWriteToDevice, "Please correct all errors on this page before going to next step.")
        Else
            btnWriteToDevice.Enabled = True
            errWriteButton.SetError(btnWriteToDevice, "")
        End If

        ' The timer is restarted unconditionally, so validation keeps running for as long as the
        ' form has the timer active.
        tmrErrorProvider.Start()
    End Sub

    '*********************************************************************************************
    '*
    '*  Sub to that will recursively check if control has any child controls and will align icon 
    '*  to middle right of that child control and will add 1px icon padding. If child control has 
    '*  no child controls, loop will exit
    '*
    '*********************************************************************************************
    Private Sub setIconPadding(ByVal [Provider] As System.Windows.Forms.ErrorProvider, _
                           ByVal controls As Control.ControlCollection)
        ' This walks depth-first through every descendant, giving each a 1 px gap and a
        ' middle-right icon; recursion ends at controls whose Controls collection is empty.
        For Each ctl As Control In controls
            [Provider].SetIconPadding(ctl, 1)
            [Provider].SetIconAlignment(ctl, ErrorIconAlignment.MiddleRight)


            Me.setIconPadding([Provider], ctl.Controls)
        Next
    End Sub

    '*********************************************************************************************
    '*
    '*  Sub to that will check if control has error text and the error text will be added to error
    '*  text list. This will work recursively. So all the error text from sub control with no child
    '*  controls to that of parent control will be added to list.
    '*
    '*********************************************************************************************
    Private Shared Sub ErrorProviderErrorsList(ByVal [Provider] As System.Windows.Forms.ErrorProvider _
                                               , ByVal controls As Control.ControlCollection _
                                               , ByVal errors As List(Of String))
        Dim msg As String
        For Each ctl As Control In controls
            msg = [Provider].GetError(ctl)
            If msg.Length > 0 Then
                errors.Add(msg)
            End If
            ' The parent's message is added before its children's, so the list is in pre-order;
            ' the caller's list is only appended to, never cleared.
            ErrorProviderErrorsList([Provider], ctl.Controls, errors)
        Next ctl
    End Sub

    '*********************************************************************************************
    '*
    '*  Sub to get error text of a particular control
    '*
    '*********************************************************************************************
    Private Function GetError(ByVal sender As System.Object) As String
        ' This reads from ErrorProvider1 only; messages held by errWriteButton are not returned.
        Return Me.ErrorProvider1.GetError(sender)
    End Function

    '*********************************************************************************************
    '*
    '*  Sub to set error text of a particular control
    '*
    '*********************************************************************************************
    Private Sub SetError(ByVal sender As System.Object, ByVal errorString As String)
        ' Every validation result flows through here; an empty errorString removes the control's
        ' icon, and that is how each check clears its earlier message.
        ErrorProvider1.SetError(sender, errorString)
    End Sub

    '*********************************************************************************************
    '*
    '*  Sub to display warning text of a particular control
    '*
    '*********************************************************************************************
    Private Sub SetWarning(ByVal sender As System.Object, ByVal warningString As String)
    End Sub

End Class
