' Re-checks the wizard's inputs on every tick of tmrErrorProvider. Each pass validates only the
' selected tab: index 0 holds the basic settings and index 1 the extended settings. Each check
' sets or clears a message on ErrorProvider1 through SetError. Afterwards it scans that tab's
' controls for any non-empty message to raise tabError and formError. Those flags decide whether
' btnWriteToDevice and btnSettingOptions are enabled and what errButton shows on them. The helpers
' below wrap ErrorProvider1 and walk nested control collections recursively.
Partial Public Class TDA38740Wizard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The timer is stopped on entry and restarted on the last line, so the next interval is
    ''' counted only after this whole pass has finished.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        tmrErrorProvider.Stop()
        ' Both flags start false on every pass, and only the scan of the tab's controls sets them
        ' again. A pass that finds no message leaves them false, and the buttons are then
        ' re-enabled.
        tabError = False
        formError = False
        ' Only tab indexes 0 and 1 are validated. On any other tab the flags stay false, and the
        ' final block enables both buttons.
        If Me.tabDesignWizard.SelectedIndex = 0 Then
            'Vin range: 3V – 17V
            'device name
            If Me.txtDeviceName.Text = "" Then
                SetError(txtDeviceName, "Device name is blank")
            Else
                ' Passing an empty string clears the icon. Every check sets or clears its control,
                ' so a corrected field loses its message on the next tick without any other step.
                SetError(txtDeviceName, "")
            End If

            'rail name
            If Me.txtRailName.Text = "" Then
                SetError(txtRailName, "Rail name is blank")
            Else
                SetError(txtRailName, "")
            End If

            ' Both bounds are inclusive: 3 and 17 pass, while 2.9 or 17.1 raise the message.
            If Me.nudVin.Value > 17 Or Me.nudVin.Value < 3 Then
                SetError(nudVin, "Vin range is 3V to 17V")
            Else
                SetError(nudVin, "")
            End If

            ' nudDOCP is checked only while visible. A message set while it was visible is left in
            ' place until the control is checked again.
            If Me.nudDOCP.Visible = True Then
                If Me.nudDOCP.Value > 63.9375 Then
                    SetError(nudDOCP, "Digital OC fault limit range is 0A to 63.9375A")
                ElseIf Me.cboAOCP.SelectedIndex <> -1 AndAlso Me.nudDOCP.Value > CInt(Me.cboAOCP.SelectedItem.ToString) Then
                    SetError(nudDOCP, "Digital OC fault limit should be smaller than AOCP limit")
                Else
                    SetError(nudDOCP, "")
                End If
            End If

            If Me.cboAOCP.SelectedIndex = -1 Then
                SetError(cboAOCP, "Please choose a valid AOCP limit value from the list")
            Else
                SetError(cboAOCP, "")
            End If

            If Me.cboZeroSettings.SelectedIndex = -1 Then
                SetError(cboZeroSettings, "Please choose a valid zero setting value from the list")
            Else
                SetError(cboZeroSettings, "")
            End If

            ' The three flags record a reserved I2C address, a reserved PMBus address, and
            ' identical I2C and PMBus addresses. They are turned into messages only after all
            ' address checks are done.
            Dim invalidI2CSettings As Boolean = False
            Dim invalidPMBusSettings As Boolean = False
            Dim invalidBothPMBusandI2C As Boolean = False
            ' Without the offset, the raw I2C value is matched against lstInvalidAddress. A PMBus
            ' value of 0 skips its lookup entirely, so 0 counts as "no PMBus address" and is never
            ' flagged as reserved.
            If chkAddressOffset.Checked = False Then
                For Each invalidAddress As Integer In Me.lstInvalidAddress
                    If Me.nudI2cAddress.Value = invalidAddress Then
                        invalidI2CSettings = True
                        Exit For
                    End If
                Next
                If Me.nudPMBusAddress.Value = 0 Then
                Else
                    For Each invalidAddress As Integer In Me.lstInvalidAddress
                        If Me.nudPMBusAddress.Value = invalidAddress Then
                            invalidPMBusSettings = True
                            Exit For
                        End If
                    Next
                End If
            Else

                ' With the offset enabled, an I2C value of 0 is always invalid. Otherwise the
                ' offset text is read as hexadecimal through the "&H" prefix and added before the
                ' lookup. For example, an address of 16 with offset text "18" (24) is looked up as
                ' 40.
                If Me.nudI2cAddress.Value = 0 Then
                    invalidI2CSettings = True
                Else
                    For Each invalidAddress As Integer In Me.lstInvalidAddress
                        ' CInt raises an exception if txtAddrOffset holds text that is not valid
                        ' hexadecimal, and the exception escapes the tick handler.
                        If Me.nudI2cAddress.Value + CInt("&H" & Me.txtAddrOffset.Text) = invalidAddress Then
                            invalidI2CSettings = True
                            Exit For
                        End If
                    Next
                End If

                If Me.nudPMBusAddress.Value = 0 Then
                Else
                    For Each invalidAddress As Integer In Me.lstInvalidAddress
                        If Me.nudPMBusAddress.Value + CInt("&H" & Me.txtAddrOffset.Text) = invalidAddress Then
                            invalidPMBusSettings = True
                            Exit For
                        End If
                    Next
                End If
            End If

            ' The duplicate test compares the raw values without the offset and ignores a zero on
            ' either side. It is recorded only when neither address is already reserved, so the
            ' reserved message takes priority.
            If Me.nudI2cAddress.Value <> 0 And Me.nudPMBusAddress.Value <> 0 And Me.nudI2cAddress.Value = Me.nudPMBusAddress.Value Then
                If invalidI2CSettings = False And invalidPMBusSettings = False Then
                    invalidBothPMBusandI2C = True 'Both PMBus And I2C have same address
                End If
            End If

            ' The order of the branches means a reserved address always shows the reserved
            ' message. The duplicate message appears only when neither address is reserved.
            If invalidI2CSettings = True Then
                SetError(Me.nudI2cAddress, "Reserved I2C addresses should be avoided: (0x00 to 0x07), 0x08, 0x0c, 0x28, 0x37, 0x61, (0x78 to 0x7F)")
            ElseIf invalidBothPMBusandI2C = True Then
                SetError(Me.nudI2cAddress, "I2C address cannot be equal to PMBus address")
            Else
                SetError(Me.nudI2cAddress, "")
            End If

            If invalidPMBusSettings = True Then
                SetError(Me.nudPMBusAddress, "Reserved PMBus addresses should be avoided: (0x00 to 0x07), 0x08, 0x0c, 0x28, 0x37, 0x61, (0x78 to 0x7F)")
            ElseIf invalidBothPMBusandI2C = True Then
                SetError(Me.nudPMBusAddress, "PMBus address cannot be equal to I2C address")
            Else
                SetError(Me.nudPMBusAddress, "")
            End If

            ' The VR mode message is attached to radVR14 alone, so it is also cleared from radVR14
            ' alone.
            If Me.radVR13.Checked = False And Me.radVR14.Checked = False Then
                SetError(radVR14, "Please choose a valid VR Mode")
            Else
                SetError(radVR14, "")
            End If

            ' The remaining combo boxes on this tab are only checked for having a selection; the
            ' value chosen is not compared with anything.
            If Me.cboVboot.SelectedIndex = -1 Then
                SetError(cboVboot, "Please choose a valid vboot value from the list")
            Else
                SetError(cboVboot, "")
            End If

            If Me.cboVoutScaleLoop.SelectedIndex = -1 Then
                SetError(cboVoutScaleLoop, "Please choose a valid vout scale loop value from the list")
            Else
                SetError(cboVoutScaleLoop, "")
            End If

            If Me.cboROVP.SelectedIndex = -1 Then
                SetError(cboROVP, "Please choose a valid relative OVP threshold value from the list")
            Else
                SetError(cboROVP, "")
            End If

            If Me.cboFOVP.SelectedIndex = -1 Then
                SetError(cboFOVP, "Please choose a valid fixed OVP threshold value from the list")
            Else
                SetError(cboFOVP, "")
            End If

            If Me.cboFsw.SelectedIndex = -1 Then
                SetError(cboFsw, "Please choose a valid switch frequency value from the list")
            Else
                SetError(cboFsw, "")
            End If

            ' Only direct children of tabBasicSettings are inspected, and the first non-empty
            ' message ends the loop. btnWriteToDevice is skipped by name because its own message
            ' is managed through errButton.
            For Each ctrl As Control In tabBasicSettings.Controls
                Dim strError As String = ErrorProvider1.GetError(ctrl)
                If ctrl.Name = btnWriteToDevice.Name Then
                Else
                    If strError.Length > 0 Then
                        tabError = True
                        formError = True
                        Exit For
                    End If
                End If
            Next
        ElseIf Me.tabDesignWizard.SelectedIndex = 1 Then
            ' The extended tab repeats the basic tab's address rules on its own controls, with
            ' txtExtAddrOffset as the hexadecimal offset.
            Dim invalidI2CSettings As Boolean = False
            Dim invalidPMBusSettings As Boolean = False
            Dim invalidBothPMBusandI2C As Boolean = False

            If Me.chkExtUseExtAddressOffset.Checked = False Then
                For Each invalidAddress As Integer In Me.lstInvalidAddress
                    If Me.nudExtI2CAddress.Value = invalidAddress Then
                        invalidI2CSettings = True
                        Exit For
                    End If
                Next
                If Me.nudExtPMBusAddress.Value = 0 Then
                Else
                    For Each invalidAddress As Integer In Me.lstInvalidAddress
                        If Me.nudExtPMBusAddress.Value = invalidAddress Then
                            invalidPMBusSettings = True
                            Exit For
                        End If
                    Next
                End If
            Else

                ' As on the basic tab, a zero I2C address is rejected only when the offset is in
                ' use.
                If Me.nudExtI2CAddress.Value = 0 Then
                    invalidI2CSettings = True
                Else
                    For Each invalidAddress As Integer In Me.lstInvalidAddress
                        If Me.nudExtI2CAddress.Value + CInt("&H" & Me.txtExtAddrOffset.Text) = invalidAddress Then
                            invalidI2CSettings = True
                            Exit For
                        End If
                    Next
                End If

                If Me.nudExtPMBusAddress.Value = 0 Then
                Else
                    For Each invalidAddress As Integer In Me.lstInvalidAddress
                        If Me.nudExtPMBusAddress.Value + CInt("&H" & Me.txtExtAddrOffset.Text) = invalidAddress Then
                            invalidPMBusSettings = True
                            Exit For
                        End If
                    Next
                End If
            End If

            ' As before, duplicates are judged on raw values and recorded only when neither
            ' address is reserved.
            If Me.nudExtI2CAddress.Value <> 0 And Me.nudExtPMBusAddress.Value <> 0 And Me.nudExtI2CAddress.Value = Me.nudExtPMBusAddress.Value Then
                If invalidI2CSettings = False And invalidPMBusSettings = False Then
                    invalidBothPMBusandI2C = True 'Both PMBus And I2C have same address
                End If
            End If

            If invalidI2CSettings = True Then
                SetError(Me.nudExtI2CAddress, "Reserved I2C addresses should be avoided: (0x00 to 0x07), 0x08, 0x0c, 0x28, 0x37, 0x61, (0x78 to 0x7F)")
            ElseIf invalidBothPMBusandI2C = True Then
                SetError(Me.nudExtI2CAddress, "I2C address cannot be equal to PMBus address")
            Else
                SetError(Me.nudExtI2CAddress, "")
            End If

            If invalidPMBusSettings = True Then
                SetError(Me.nudExtPMBusAddress, "Reserved PMBus addresses should be avoided: (0x00 to 0x07), 0x08, 0x0c, 0x28, 0x37, 0x61, (0x78 to 0x7F)")
            ElseIf invalidBothPMBusandI2C = True Then
                SetError(Me.nudExtPMBusAddress, "PMBus address cannot be equal to I2C address")
            Else
                SetError(Me.nudExtPMBusAddress, "")
            End If

            ' The startup condition, EN pin and operation boxes share one message text, so the
            ' icon alone identifies which box is empty.
            If Me.cboExtFsw.SelectedIndex = -1 Then
                SetError(cboExtFsw, "Please choose a valid switch frequency value from the list")
            Else
                SetError(cboExtFsw, "")
            End If

            If Me.cboExtStartupCondition.SelectedIndex = -1 Then
                SetError(cboExtStartupCondition, "Please choose a valid startup condition from the list")
            Else
                SetError(cboExtStartupCondition, "")
            End If

            If Me.cboExtENPinBehavior.SelectedIndex = -1 Then
                SetError(cboExtENPinBehavior, "Please choose a valid startup condition from the list")
            Else
                SetError(cboExtENPinBehavior, "")
            End If

            If Me.cboExtOperation.SelectedIndex = -1 Then
                SetError(cboExtOperation, "Please choose a valid startup condition from the list")
            Else
                SetError(cboExtOperation, "")
            End If

            If Me.cboExtVoutScaleLoop.SelectedIndex = -1 Then
                SetError(cboExtVoutScaleLoop, "Please choose a valid vout scale from the list")
            Else
                SetError(cboExtVoutScaleLoop, "")
            End If

            If Me.cboExtVboot.SelectedIndex = -1 Then
                SetError(cboExtVboot, "Please choose a valid vboot from the list")
            Else
                SetError(cboExtVboot, "")
            End If

            ' The upper cap is checked first. When it fails, the Vboot comparison is skipped and
            ' cboExtVboot keeps the state set just above. Otherwise the Vboot text is parsed with
            ' CSng: a VoutMax of 1.2 with Vboot "1.5" flags both controls.
            If Me.nudExtVoutMax.Value > maxVoutMax Then
                SetError(Me.nudExtVoutMax, "Vout Max is " & maxVoutMax & "V")
            Else
                SetError(Me.nudExtVoutMax, "")
                If Me.cboExtVboot.SelectedIndex <> -1 Then
                    If Me.nudExtVoutMax.Value < CSng(Me.cboExtVboot.SelectedItem.ToString) Then
                        SetError(Me.nudExtVoutMax, "Vboot cannot be greater than Vout Max")
                        SetError(cboExtVboot, "Vboot cannot be greater than Vout Max")
                    Else
                        SetError(Me.nudExtVoutMax, "")
                        SetError(cboExtVboot, "")
                    End If
                End If
            End If

            ' Margin high must lie between the selected Vboot and maxMarginhigh. For example, with
            ' Vboot "1.0", a value of 0.9 gets the minimum message. Without a Vboot selection only
            ' the cap applies.
            If Me.nudExtMarginHigh.Value > maxMarginhigh Then
                SetError(Me.nudExtMarginHigh, "Max = " & maxMarginhigh & " V")
            ElseIf Me.cboExtVboot.SelectedIndex <> -1 AndAlso Me.nudExtMarginHigh.Value < CSng(Me.cboExtVboot.SelectedItem.ToString) Then
                SetError(Me.nudExtMarginHigh, "Min > Vout(" & CSng(Me.cboExtVboot.SelectedItem.ToString) & " V)")
            Else
                SetError(Me.nudExtMarginHigh, "")
            End If

            ' Margin low mirrors margin high: it may not exceed maxMarginLow or the selected
            ' Vboot. A value equal to Vboot passes.
            If Me.nudExtMarginLow.Value > maxMarginLow Then
                SetError(Me.nudExtMarginLow, "Max = " & maxMarginLow & " V")
            ElseIf Me.cboExtVboot.SelectedIndex <> -1 AndAlso Me.nudExtMarginLow.Value > CSng(Me.cboExtVboot.SelectedItem.ToString) Then
                SetError(Me.nudExtMarginLow, "Max < Vout(" & CSng(Me.cboExtVboot.SelectedItem.ToString) & " V)")
            Else
                SetError(Me.nudExtMarginLow, "")
            End If

            If Me.cboExtOVFaultResponse.SelectedIndex = -1 Then
                SetError(Me.cboExtOVFaultResponse, "Please select a valid value from the list")
            Else
                SetError(Me.cboExtOVFaultResponse, "")
                ' Retry and delay are required only for response index 2. For any other response
                ' both are cleared, so stale messages from an earlier choice do not block the tab.
                If Me.cboExtOVFaultResponse.SelectedIndex = 2 Then 'Retry until OV Condition Is Removed
                    If Me.cboExtOVFaultResponseRetry.SelectedIndex = -1 Then
                        SetError(Me.cboExtOVFaultResponseRetry, "Please select a valid value from the list")
                    Else
                        SetError(Me.cboExtOVFaultResponseRetry, "")
                    End If

                    If Me.cboExtOVFaultResponseDelay.SelectedIndex = -1 Then
                        SetError(Me.cboExtOVFaultResponseDelay, "Please select a valid value from the list")
                    Else
                        SetError(Me.cboExtOVFaultResponseDelay, "")
                    End If
                Else
                    SetError(Me.cboExtOVFaultResponseRetry, "")
                    SetError(Me.cboExtOVFaultResponseDelay, "")
                End If
            End If

            If Me.cboExtUVFaultResponse.SelectedIndex = -1 Then
                SetError(Me.cboExtUVFaultResponse, "Please select a valid value from the list")
            Else
                SetError(Me.cboExtUVFaultResponse, "")
                ' Same rule as the OV response: index 2 requires a retry and a delay selection,
                ' and other choices clear both.
                If Me.cboExtUVFaultResponse.SelectedIndex = 2 Then 'Retry until UV Condition Is Removed
                    If Me.cboExtUVFaultResponseRetry.SelectedIndex = -1 Then
                        SetError(Me.cboExtUVFaultResponseRetry, "Please select a valid value from the list")
                    Else
                        SetError(Me.cboExtUVFaultResponseRetry, "")
                    End If

                    If Me.cboExtUVFaultResponseDelay.SelectedIndex = -1 Then
                        SetError(Me.cboExtUVFaultResponseDelay, "Please select a valid value from the list")
                    Else
                        SetError(Me.cboExtUVFaultResponseDelay, "")
                    End If
                Else
                    SetError(Me.cboExtUVFaultResponseRetry, "")
                    SetError(Me.cboExtUVFaultResponseDelay, "")
                End If
            End If

            ' Equal fault and warn limits pass. Only a fault limit strictly below the warn limit
            ' flags both controls together.
            If Me.nudExtOTFaultLimit.Value < Me.nudExtOTWarnLimit.Value Then
                SetError(Me.nudExtOTFaultLimit, "OT Warn Limit cannot be greater than OT Fault Limit")
                SetError(Me.nudExtOTWarnLimit, "OT Warn Limit cannot be greater than OT Fault Limit")
            Else
                SetError(Me.nudExtOTFaultLimit, "")
                SetError(Me.nudExtOTWarnLimit, "")
            End If

            If Me.cboExtOTFaultResponse.SelectedIndex = -1 Then
                SetError(Me.cboExtOTFaultResponse, "Please select a valid value from the list")
            Else
                SetError(Me.cboExtOTFaultResponse, "")
            End If

            If Me.cboExtAOCP.SelectedIndex = -1 Then
                SetError(Me.cboExtAOCP, "Please select a valid value from the list")
            Else
                SetError(Me.cboExtAOCP, "")
                ' The AOCP message was cleared just above, so when nudExtDOCP is hidden the AOCP
                ' box shows no error. Here the AOCP text is parsed with CSng, so fractional limits
                ' compare exactly.
                If Me.nudExtDOCP.Visible = True Then
                    'Digital Minimum OC Fault Limit Should be smaller than Analog Maximum OC Fault Limit
                    If CSng(Me.cboExtAOCP.SelectedItem.ToString) < Me.nudExtDOCP.Value Then
                        SetError(Me.cboExtAOCP, "Digital OC Fault Limit should not be greater than Analog OC Fault Limit")
                        SetError(Me.nudExtDOCP, "Digital OC Fault Limit should not be greater than Analog OC Fault Limit")
                    Else
                        SetError(Me.cboExtAOCP, "")
                        SetError(Me.nudExtDOCP, "")
                    End If
                End If
            End If

            If Me.cboExtOCFaultResponse.SelectedIndex = -1 Then
                SetError(Me.cboExtOCFaultResponse, "Please select a valid value from the list")
            Else
                SetError(Me.cboExtOCFaultResponse, "")
                ' Only hiccup mode at index 1 needs retry and delay. Other responses clear them,
                ' as with the OV and UV responses.
                If Me.cboExtOCFaultResponse.SelectedIndex = 1 Then 'Hiccup mode
                    If Me.cboExtOCFaultResponseRetry.SelectedIndex = -1 Then
                        SetError(Me.cboExtOCFaultResponseRetry, "Please select a valid value from the list")
                    Else
                        SetError(Me.cboExtOCFaultResponseRetry, "")
                    End If

                    If Me.cboExtOCFaultResponseDelay.SelectedIndex = -1 Then
                        SetError(Me.cboExtOCFaultResponseDelay, "Please select a valid value from the list")
                    Else
                        SetError(Me.cboExtOCFaultResponseDelay, "")
                    End If
                Else
                    SetError(Me.cboExtOCFaultResponseRetry, "")
                    SetError(Me.cboExtOCFaultResponseDelay, "")
                End If
            End If

            ' This scan goes two levels deep, into the tab's children and their children. Exit For
            ' leaves only the inner loop, but the flags are already set by then.
            For Each ctrlParent As Control In Me.tabExtSettings.Controls
                For Each ctrl As Control In ctrlParent.Controls
                    Dim strError As String = ErrorProvider1.GetError(ctrl)
                    If ctrl.Name = btnWriteToDevice.Name Then
                    Else
                        If strError.Length > 0 Then
                            tabError = True
                            formError = True
                            Exit For
                        End If
                    End If
                Next
            Next

        End If

        ' A tab 0 error disables both buttons. A tab 1 error disables only the write button. Any
        ' error-free pass on either tab enables both again.
        If tabError = True Then
            btnWriteToDevice.Enabled = False
            errButton.SetError(btnWriteToDevice, "Please correct all errors on this page before going to next step.")
            If Me.tabDesignWizard.SelectedIndex = 0 Then
                btnSettingOptions.Enabled = False
                errButton.SetError(btnSettingOptions, "Please correct all errors before going to the Extended Settings.")
            End If
        Else
            btnWriteToDevice.Enabled = True
            errButton.SetError(btnWriteToDevice, "")
            btnSettingOptions.Enabled = True 'In case user changes voltage rail name
            errButton.SetError(btnSettingOptions, "")
        End If
        ' Restarting here makes validation continuous: every interval re-evaluates the current tab
        ' until the form stops the timer.
        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' Recurses depth-first through every descendant, so controls inside containers also get 1
    ''' pixel of padding and a middle-right icon.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each Ctrl As Control In controls
            Provider.SetIconPadding(Ctrl, 1)
            Provider.SetIconAlignment(Ctrl, ErrorIconAlignment.MiddleRight)
            Call setIconPadding(Provider, Ctrl.Controls)
        Next
    End Sub

    ''' <summary>
    ''' Walks the tree depth-first and appends each non-empty message, a parent's before its
    ''' children's. The caller's list is only appended to, so messages from earlier calls remain.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, _
        ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        Dim err As String
        For Each Ctrl As Control In controls
            err = provider.GetError(Ctrl)
            If err.Length > 0 Then
                errors.Add(err)
            End If
            Call ErrorProviderErrorsList(provider, Ctrl.Controls, errors)
        Next
    End Sub

    ''' <summary>
    ''' CType raises InvalidCastException if sender is not a Control. The same applies to SetError
    ''' below.
    ''' </summary>
    Private Function GetError(ByVal sender As Object) As String
        Return Me.ErrorProvider1.GetError(CType(sender, Control))
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        Me.ErrorProvider1.SetError(CType(sender, Control), errorString)
    End Sub

    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
    End Sub

End Class
