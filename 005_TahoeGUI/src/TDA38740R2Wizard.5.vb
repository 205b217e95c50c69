' Checks the wizard's inputs on a timer and shows the result as error icons and as the enabled
' state of its navigation buttons. Each tick checks only the selected tab. It sets or clears one
' message per control through SetError, then scans that tab's controls for any message left over
' and sets the shared tabError and formError flags. Those flags decide whether the write and
' settings buttons are enabled, and a separate errButton provider shows the reason on each button.
' The helpers below place error icons across a control tree, gather every message into a list, and
' wrap ErrorProvider1.
Imports TahoeGUI.CommonInfo
Imports System.Windows.Forms.ToolTip

#Region "Error Check Region"
Partial Public Class TDA38740R2Wizard
    Inherits System.Windows.Forms.Form

    '==================================================================
    ' tmrErrorProvider_Tick [Function]
    '   Timer event for error checking
    ' Parameters :
    '   sender[I]: --
    '   e[I]:   --
    ' Return    : None
    '==================================================================


    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' The timer is stopped while the checks run and started again at the end, so the next tick
        ' counts from when this pass finishes. If any check throws, the Start below is never
        ' reached and checking stops until the timer is started again.
        tmrErrorProvider.Stop()

        ' Loop all controls to display any error to user
        tabError = False
        ' Both flags are form fields reset on every pass. They turn True only in the scan at the
        ' end of the tab branch, and only tabError is read later in this method.
        formError = False

        ' Only the selected tab is checked. Messages already on the other tab's controls stay as
        ' they were until that tab is selected again.
        If (tabDesignWizard.SelectedIndex = 0) Then
            ' start error checking on Design Wizard tab

            '---------------------------------------------------
            ' Compose error
            If (txtDeviceName.Text = "") Then
                ' A non-empty message puts an error icon on the control. Passing an empty string
                ' removes it, which is why every check below clears its control in the Else
                ' branch.
                SetError(txtDeviceName, "Device name is blank")
            Else
                SetError(txtDeviceName, "")
            End If

            If (txtRailName.Text = "") Then
                SetError(txtRailName, "Rail name is blank")
            Else
                SetError(txtRailName, "")
            End If
            ' Both ends are allowed, so 3 and 17 pass and 2.9 or 17.1 is flagged.
            If (nudVin.Value > 17) Or (nudVin.Value < 3) Then
                SetError(nudVin, "Vin range is 3V to 17V")
            Else
                SetError(nudVin, "")
            End If
            ' When the DOCP box is hidden, neither check runs and nudDOCP keeps whatever message
            ' it last received.
            If (nudDOCP.Visible = True) Then
                ' The upper limit is tested first, so a value above 63.9375 shows the range
                ' message even when it also exceeds the AOCP choice.
                If (nudDOCP.Value > 63.9375) Then
                    SetError(nudDOCP, "Digital OC fault limit range is 0A to 63.9375A")
                ElseIf (cboAOCP.SelectedIndex <> -1 AndAlso nudDOCP.Value > CInt(cboAOCP.SelectedItem.ToString)) Then
                    SetError(nudDOCP, "Digital OC fault limit should be smaller than AOCP limit")
                Else
                    SetError(nudDOCP, "")
                End If
            End If

            ' This check runs after the DOCP check above, which already tested SelectedIndex
            ' itself rather than relying on this result.
            If (cboAOCP.SelectedIndex = -1) Then
                SetError(cboAOCP, "Please choose a valid AOCP limit value from the list")
            Else
                SetError(cboAOCP, "")
            End If
            If (cboZeroSettings.SelectedIndex = -1) Then
                SetError(cboZeroSettings, "Please choose a valid zero setting value from the list")
            Else
                SetError(cboZeroSettings, "")
            End If

            ' These three flags carry the address results into the message logic below.
            ' Reserved-address messages take precedence over the equal-address message.
            Dim bInvalidAddress As Boolean = False
            Dim bInvalidOpPMBusAddress As Boolean = False
            Dim bEqualsAddress As Boolean = False
            ' Without an offset, each raw address is compared against every entry in
            ' lstInvalidAddress, and the loop stops at the first match.
            If (chkAddressOffset.Checked = False) Then

                For Each valAdd In lstInvalidAddress
                    If (nudI2cAddress.Value = valAdd) Then
                        bInvalidAddress = True
                        Exit For
                    End If
                Next

                ' A PMBus address of 0 is treated as not set. It is not checked against the list
                ' here and is excluded from the equality test below.
                If (nudPMBusAddress.Value <> 0) Then
                    For Each valAdd In lstInvalidAddress
                        If (nudPMBusAddress.Value = valAdd) Then
                            bInvalidOpPMBusAddress = True
                            Exit For
                        End If
                    Next
                End If
            Else
                Dim addrOffset As Integer
                ' HexNumber accepts bare hex digits only, so "1A" parses as 26 while "0x1A" or an
                ' empty box fails. A failed parse leaves bOffsetValid False.
                Dim bOffsetValid As Boolean = Integer.TryParse(txtAddrOffset.Text, System.Globalization.NumberStyles.HexNumber, System.Globalization.CultureInfo.InvariantCulture, addrOffset)
                ' With the offset enabled, an I2C value of 0 is flagged outright. Without the
                ' offset, 0 is flagged only when lstInvalidAddress contains it.
                If (nudI2cAddress.Value = 0 OrElse Not bOffsetValid) Then
                    bInvalidAddress = True
                Else

                    For Each valAdd In lstInvalidAddress
                        ' The offset text is read as hex. For example,
                        ' "10" gives 16, so I2C 0x20 with offset "10" is checked as 0x30. Empty or
                        ' non-hex text flags the I2C address.
                        If ((nudI2cAddress.Value + addrOffset) = valAdd) Then
                            bInvalidAddress = True
                            Exit For
                        End If
                    Next
                End If

                ' When the offset text does not parse, the PMBus check is skipped. Only the I2C
                ' box then shows the reserved-address message.
                If (nudPMBusAddress.Value <> 0 AndAlso bOffsetValid) Then
                    For Each valAdd In lstInvalidAddress
                        If ((nudPMBusAddress.Value + addrOffset) = valAdd) Then
                            bInvalidOpPMBusAddress = True
                            Exit For
                        End If
                    Next
                End If

            End If


            ' Raw values are compared. Both addresses get the same offset, so equal raw values
            ' stay equal after the shift: 0x40 and 0x40 with offset "10" both become 0x50. Zero on
            ' either side skips the test.
            If (Not nudI2cAddress.Value = 0 And Not nudPMBusAddress.Value = 0 And nudI2cAddress.Value = nudPMBusAddress.Value) Then
                ' Equality is reported only when neither address is already reserved, so a box
                ' never needs two messages at once.
                If (Not bInvalidAddress And Not bInvalidOpPMBusAddress) Then
                    bEqualsAddress = True
                End If
            End If

            ' The same equal-address condition is shown on both the I2C and PMBus boxes, so either
            ' one can be edited to clear it.
            If (bInvalidAddress = True) Then
                SetError(nudI2cAddress, "Reserved I2C addresses should be avoided: (0x00 to 0x07), 0x08, 0x0c, 0x28, 0x37, 0x61, (0x78 to 0x7F)")
            ElseIf (bEqualsAddress) Then
                SetError(nudI2cAddress, "I2C address cannot be equal to PMBus address")
            Else
                SetError(nudI2cAddress, "")
            End If

            If (bInvalidOpPMBusAddress = True) Then
                SetError(nudPMBusAddress, "Reserved PMBus addresses should be avoided: (0x00 to 0x07), 0x08, 0x0c, 0x28, 0x37, 0x61, (0x78 to 0x7F)")
            ElseIf (bEqualsAddress) Then
                SetError(nudPMBusAddress, "PMBus address cannot be equal to I2C address")
            Else
                SetError(nudPMBusAddress, "")
            End If

            ' The VR-mode message is attached to radVR14 alone, so the icon appears next to that
            ' button whichever mode is missing.
            If (radVR13.Checked = False And radVR14.Checked = False) Then
                SetError(radVR14, "Please choose a valid VR Mode")
            Else
                SetError(radVR14, "")
            End If

            If (cboVboot.SelectedIndex = -1) Then
                SetError(cboVboot, "Please choose a valid vboot value from the list")
            Else
                SetError(cboVboot, "")
            End If
            If (cboVoutScaleLoop.SelectedIndex = -1) Then
                SetError(cboVoutScaleLoop, "Please choose a valid vout scale loop value from the list")
            Else
                SetError(cboVoutScaleLoop, "")
            End If
            If (cboROVP.SelectedIndex = -1) Then
                SetError(cboROVP, "Please choose a valid relative OVP threshold value from the list")
            Else
                SetError(cboROVP, "")
            End If
            If (cboFOVP.SelectedIndex = -1) Then
                SetError(cboFOVP, "Please choose a valid fixed OVP threshold value from the list")
            Else
                SetError(cboFOVP, "")
            End If
            If (cboFsw.SelectedIndex = -1) Then
                SetError(cboFsw, "Please choose a valid switch frequency value from the list")
            Else
                SetError(cboFsw, "")
            End If

            ' Only direct children of tabBasicSettings are read. GetError returns an empty string
            ' for a control with no message. btnWriteToDevice is skipped by name because its
            ' message is managed through errButton further down.
            For Each ctrl As Control In Me.tabBasicSettings.Controls
                Dim tmpError As String = ErrorProvider1.GetError(ctrl)
                If ((ctrl.Name <> btnWriteToDevice.Name) AndAlso (tmpError.Length > 0)) Then
                    tabError = True
                    formError = True
                    Exit For
                End If
            Next
        ElseIf (tabDesignWizard.SelectedIndex = 1) Then

            ' Same address rules as the basic tab, applied to the extended-settings address boxes
            ' and their own offset text.
            Dim bExtInvalidAddress As Boolean = False
            Dim bExtInvalidOpPMBusAddress As Boolean = False
            Dim bExtEqualsAddress As Boolean = False

            If (chkExtUseExtAddressOffset.Checked = False) Then

                For Each valAdd In lstInvalidAddress
                    If (nudExtI2CAddress.Value = valAdd) Then
                        bExtInvalidAddress = True
                        Exit For
                    End If
                Next

                If (nudExtPMBusAddress.Value <> 0) Then
                    For Each valAdd In lstInvalidAddress
                        If (nudExtPMBusAddress.Value = valAdd) Then
                            bExtInvalidOpPMBusAddress = True
                            Exit For
                        End If
                    Next
                End If
            Else
                Dim extAddrOffset As Integer
                ' Same hex rule as txtAddrOffset: bare hex digits, no prefix. A failure flags the
                ' extended I2C address and skips the PMBus check.
                Dim bExtOffsetValid As Boolean = Integer.TryParse(txtExtAddrOffset.Text, System.Globalization.NumberStyles.HexNumber, System.Globalization.CultureInfo.InvariantCulture, extAddrOffset)
                If (nudExtI2CAddress.Value = 0 OrElse Not bExtOffsetValid) Then
                    bExtInvalidAddress = True
                Else

                    For Each valAdd In lstInvalidAddress
                        If ((nudExtI2CAddress.Value + extAddrOffset) = valAdd) Then
                            bExtInvalidAddress = True
                            Exit For
                        End If
                    Next
                End If

                If (nudExtPMBusAddress.Value <> 0 AndAlso bExtOffsetValid) Then
                    For Each valAdd In lstInvalidAddress
                        If ((nudExtPMBusAddress.Value + extAddrOffset) = valAdd) Then
                            bExtInvalidOpPMBusAddress = True
                            Exit For
                        End If
                    Next
                End If

            End If

            ' Raw-value comparison as on the basic tab. An address of 0 on either side skips it,
            ' and a reserved address on either side suppresses the equal-address message.
            If (Not nudExtI2CAddress.Value = 0 And Not nudExtPMBusAddress.Value = 0 And nudExtI2CAddress.Value = nudExtPMBusAddress.Value) Then
                If (Not bExtInvalidAddress And Not bExtInvalidOpPMBusAddress) Then
                    bExtEqualsAddress = True
                End If
            End If

            If (bExtInvalidAddress = True) Then
                SetError(nudExtI2CAddress, "Reserved I2C addresses should be avoided: (0x00 to 0x07), 0x08, 0x0c, 0x28, 0x37, 0x61, (0x78 to 0x7F)")
            ElseIf (bExtEqualsAddress) Then
                SetError(nudExtI2CAddress, "I2C address cannot be equal to PMBus address")
            Else
                SetError(nudExtI2CAddress, "")
            End If

            If (bExtInvalidOpPMBusAddress = True) Then
                SetError(nudExtPMBusAddress, "Reserved PMBus addresses should be avoided: (0x00 to 0x07), 0x08, 0x0c, 0x28, 0x37, 0x61, (0x78 to 0x7F)")
            ElseIf (bExtEqualsAddress) Then
                SetError(nudExtPMBusAddress, "PMBus address cannot be equal to I2C address")
            Else
                SetError(nudExtPMBusAddress, "")
            End If

            ' Each list box below needs a selection. SelectedIndex -1 means nothing was chosen or
            ' the typed text matches no entry.
            If (cboExtFsw.SelectedIndex = -1) Then
                SetError(cboExtFsw, "Please choose a valid switch frequency value from the list")
            Else
                SetError(cboExtFsw, "")
            End If


            If (cboExtStartupCondition.SelectedIndex = -1) Then
                SetError(cboExtStartupCondition, "Please choose a valid startup condition from the list")
            Else
                SetError(cboExtStartupCondition, "")
            End If


            If (cboExtENPinBehavior.SelectedIndex = -1) Then
                SetError(cboExtENPinBehavior, "Please choose a valid startup condition from the list")
            Else
                SetError(cboExtENPinBehavior, "")
            End If

            If (cboExtOperation.SelectedIndex = -1) Then
                SetError(cboExtOperation, "Please choose a valid startup condition from the list")
            Else
                SetError(cboExtOperation, "")
            End If

            If (cboExtVoutScaleLoop.SelectedIndex = -1) Then
                SetError(cboExtVoutScaleLoop, "Please choose a valid vout scale from the list")
            Else
                SetError(cboExtVoutScaleLoop, "")
            End If

            If (cboExtVboot.SelectedIndex = -1) Then
                SetError(cboExtVboot, "Please choose a valid vboot from the list")
            Else
                SetError(cboExtVboot, "")
            End If

            ' The upper limit comes from the maxVoutMax field. When it is exceeded, the Vboot
            ' comparison below is skipped and cboExtVboot keeps the message set just above.
            If (Convert.ToSingle(nudExtVoutMax.Value) > maxVoutMax) Then
                SetError(nudExtVoutMax, "Vout Max is " & maxVoutMax & "V")
            Else
                SetError(nudExtVoutMax, "")
                If (cboExtVboot.SelectedIndex <> -1) Then
                    ' This runs after the Vboot list check, so it can overwrite the cleared state
                    ' on cboExtVboot. For example, Vout Max 1.0 with Vboot "1.2" flags both boxes,
                    ' and Vout Max 1.2 with Vboot "1.2" passes.
                    If (Convert.ToSingle(nudExtVoutMax.Value) < CSng(cboExtVboot.SelectedItem.ToString())) Then
                        SetError(nudExtVoutMax, "Vboot cannot be greater than Vout Max")
                        SetError(cboExtVboot, "Vboot cannot be greater than Vout Max")
                    Else
                        SetError(nudExtVoutMax, "")
                        SetError(cboExtVboot, "")
                    End If
                End If
            End If

            ' Margin high must lie between the selected Vboot and maxMarginhigh. For example, with
            ' Vboot "1.0", 0.9 is flagged as too low. Without a Vboot selection, only the upper
            ' limit applies.
            If (Convert.ToSingle(nudExtMarginHigh.Value) > maxMarginhigh) Then
                SetError(nudExtMarginHigh, "Max = " & maxMarginhigh & " V")
            ElseIf (cboExtVboot.SelectedIndex <> -1 AndAlso Convert.ToSingle(nudExtMarginHigh.Value) < CSng(cboExtVboot.SelectedItem.ToString())) Then
                SetError(nudExtMarginHigh, "Min > Vout(" & CSng(cboExtVboot.SelectedItem.ToString()) & " V)")
            Else
                SetError(nudExtMarginHigh, "")
            End If


            ' Margin low is bounded above twice: by maxMarginLow, then by the selected Vboot. With
            ' Vboot "1.0", 1.1 is flagged even when maxMarginLow allows it.
            If (Convert.ToSingle(nudExtMarginLow.Value) > maxMarginLow) Then
                SetError(nudExtMarginLow, "Max = " & maxMarginLow & " V")
            ElseIf (cboExtVboot.SelectedIndex <> -1 AndAlso Convert.ToSingle(nudExtMarginLow.Value) > CSng(cboExtVboot.SelectedItem.ToString())) Then
                SetError(nudExtMarginLow, "Max < Vout(" & CSng(cboExtVboot.SelectedItem.ToString()) & " V)")
            Else
                SetError(nudExtMarginLow, "")
            End If


            If (cboExtOVFaultResponse.SelectedIndex = -1) Then
                SetError(cboExtOVFaultResponse, "Please select a valid value from the list")
            Else
                SetError(cboExtOVFaultResponse, "")
                ' Only the third OV response entry, index 2, makes the retry and delay lists
                ' required. Any other choice clears their messages, so a stale error cannot keep
                ' the buttons disabled.
                If (cboExtOVFaultResponse.SelectedIndex = 2) Then

                    If (cboExtOVFaultResponseRetry.SelectedIndex = -1) Then
                        SetError(cboExtOVFaultResponseRetry, "Please select a valid value from the list")
                    Else
                        SetError(cboExtOVFaultResponseRetry, "")
                    End If


                    If (cboExtOVFaultResponseDelay.SelectedIndex = -1) Then
                        SetError(cboExtOVFaultResponseDelay, "Please select a valid value from the list")
                    Else
                        SetError(cboExtOVFaultResponseDelay, "")
                    End If
                Else
                    SetError(cboExtOVFaultResponseRetry, "")
                    SetError(cboExtOVFaultResponseDelay, "")
                End If
            End If

            If (cboExtUVFaultResponse.SelectedIndex = -1) Then
                SetError(cboExtUVFaultResponse, "Please select a valid value from the list")
            Else
                SetError(cboExtUVFaultResponse, "")
                ' Same rule as the OV response: index 2 makes retry and delay required, and any
                ' other choice clears their messages.
                If (cboExtUVFaultResponse.SelectedIndex = 2) Then

                    If (cboExtUVFaultResponseRetry.SelectedIndex = -1) Then
                        SetError(cboExtUVFaultResponseRetry, "Please select a valid value from the list")
                    Else
                        SetError(cboExtUVFaultResponseRetry, "")
                    End If


                    If (cboExtUVFaultResponseDelay.SelectedIndex = -1) Then
                        SetError(cboExtUVFaultResponseDelay, "Please select a valid value from the list")
                    Else
                        SetError(cboExtUVFaultResponseDelay, "")
                    End If
                Else
                    SetError(cboExtUVFaultResponseRetry, "")
                    SetError(cboExtUVFaultResponseDelay, "")
                End If
            End If

            '-----------
            If (nudExtOTFaultLimit.Value < nudExtOTWarnLimit.Value) Then
                ' Equal limits pass. Only a warn limit strictly above the fault limit flags both
                ' boxes.
                SetError(nudExtOTFaultLimit, "OT Warn Limit cannot be greater than OT Fault Limit")
                SetError(nudExtOTWarnLimit, "OT Warn Limit cannot be greater than OT Fault Limit")
            Else
                SetError(nudExtOTFaultLimit, "")
                SetError(nudExtOTWarnLimit, "")
            End If

            If (cboExtOTFaultResponse.SelectedIndex = -1) Then
                SetError(cboExtOTFaultResponse, "Please select a valid value from the list")
            Else
                SetError(cboExtOTFaultResponse, "")
            End If



            ' The AOCP box is cleared first, then may be flagged again by the DOCP comparison in
            ' the same pass. The last SetError call is the one shown.
            If (cboExtAOCP.SelectedIndex = -1) Then
                SetError(cboExtAOCP, "Please select a valid value from the list")
            Else
                SetError(cboExtAOCP, "")
                If (nudExtDOCP.Visible = True) Then
                    ' AOCP "30" with DOCP 30 passes, and DOCP 31 flags both boxes. When DOCP is
                    ' hidden, nudExtDOCP keeps its last message.
                    If (CSng(cboExtAOCP.SelectedItem.ToString()) < Convert.ToSingle(nudExtDOCP.Value)) Then
                        SetError(cboExtAOCP, "Digital OC Fault Limit should not be greater than Analog OC Fault Limit")
                        SetError(nudExtDOCP, "Digital OC Fault Limit should not be greater than Analog OC Fault Limit")
                    Else
                        SetError(cboExtAOCP, "")
                        SetError(nudExtDOCP, "")
                    End If
                End If
            End If

            If (cboExtOCFaultResponse.SelectedIndex = -1) Then
                SetError(cboExtOCFaultResponse, "Please select a valid value from the list")
            Else
                SetError(cboExtOCFaultResponse, "")
                ' For the OC response, index 1 is the entry that makes retry and delay required.
                ' Any other choice clears their messages.
                If (cboExtOCFaultResponse.SelectedIndex = 1) Then

                    If (cboExtOCFaultResponseRetry.SelectedIndex = -1) Then
                        SetError(cboExtOCFaultResponseRetry, "Please select a valid value from the list")
                    Else
                        SetError(cboExtOCFaultResponseRetry, "")
                    End If


                    If (cboExtOCFaultResponseDelay.SelectedIndex = -1) Then
                        SetError(cboExtOCFaultResponseDelay, "Please select a valid value from the list")
                    Else
                        SetError(cboExtOCFaultResponseDelay, "")
                    End If
                Else
                    SetError(cboExtOCFaultResponseRetry, "")
                    SetError(cboExtOCFaultResponseDelay, "")
                End If
            End If

            '----------------------
            For Each ctrlTabs As Control In Me.tabExtSettings.Controls
                ' The extended tab's controls are read one level deeper: each child of
                ' tabExtSettings is a container whose children are scanned. Exit For leaves only
                ' the inner loop, but the flags are already True by then.
                For Each ctrl As Control In ctrlTabs.Controls
                    Dim tmpError As String = ErrorProvider1.GetError(ctrl)
                    If ((ctrl.Name <> btnWriteToDevice.Name) AndAlso (tmpError.Length > 0)) Then
                        tabError = True
                        formError = True
                        Exit For
                    End If
                Next
            Next
        End If

        ' tabError reflects only the tab checked on this pass.
        If (tabError = True) Then
            ' Disable navigation buttons if there are any error
            btnWriteToDevice.Enabled = False
            errButton.SetError(btnWriteToDevice, "Please correct all errors on this page before going to next step.")
            ' The settings button is disabled only from the first tab. On the second tab it stays
            ' as it was while errors exist, and it is re-enabled once that tab is clear.
            If (tabDesignWizard.SelectedIndex = 0) Then
                btnSettingOptions.Enabled = False
                errButton.SetError(btnSettingOptions, "Please correct all errors before going to the Extended Settings.")
            End If
        Else
            ' Enabled navigation buttons when there is no error
            btnWriteToDevice.Enabled = True
            errButton.SetError(btnWriteToDevice, "")
            btnSettingOptions.Enabled = True
            errButton.SetError(btnSettingOptions, "")
        End If

        ' Restarting here means the interval counts from the end of this pass rather than from the
        ' previous tick.
        tmrErrorProvider.Start()

    End Sub
    ' end of tmrErrorProvider_Tick


    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As System.Windows.Forms.Control.ControlCollection)
        ' Walks the whole control tree depth first, so icons on nested controls get the same
        ' one-pixel padding and right-middle placement as top-level ones.
        For Each ctrl As Control In controls
            Provider.SetIconPadding(ctrl, 1)
            Provider.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctrl.Controls)
        Next
    End Sub


    ''' <summary>
    ''' Collects each non-empty message into the caller's list, recursing into children after their
    ''' parent. The order therefore follows the control tree, and an empty tree leaves the list
    ''' unchanged.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As System.Windows.Forms.Control.ControlCollection, ByVal errors As List(Of String))
        Dim text As String
        For Each ctrl As Control In controls
            text = provider.GetError(ctrl)
            If (text.Length > 0) Then
                errors.Add(text)
            End If
            ErrorProviderErrorsList(provider, ctrl.Controls, errors)
        Next
    End Sub

    ''' <summary>
    ''' Reads through ErrorProvider1 only. Messages placed with errButton on the navigation buttons
    ''' are not visible here.
    ''' </summary>
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    ''' <summary>
    ''' Every check in the timer goes through this wrapper, so all field messages share
    ''' ErrorProvider1. Passing an empty string clears the icon.
    ''' </summary>
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub

    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)

    End Sub
End Class
' end of TDA38740R2Wizard
#End Region
