' Checks the design wizard's input controls on a timer and marks each bad value with an error icon
' and message. On each tick the handler looks only at the page shown in tabDesignWizard: page 0
' holds the basic settings and page 1 holds the extended settings. It sets or clears messages
' through the SetError helper on ErrorProvider1. It then scans that page's controls for any
' message left, which drives the shared tabError and formError flags. Those flags decide whether
' btnWriteToDevice and btnSettingOptions are enabled, with explanations shown through the separate
' errButton provider. Two recursive helpers walk nested control collections, one to place the
' icons and one to gather messages.
Option Explicit On
Option Strict On

Imports System.Drawing.Color
Imports System.Threading
Imports PowerLib.Power.Formats.PMBus
Imports PowerManagerApp
Imports System.Resources


Partial Public Class TDA38740R1Wizard
    Inherits System.Windows.Forms.Form

#Region "Error Provider Handling"



#Region "Extenstion Limits"
#End Region

    ''' <summary>
    ''' The timer is stopped on entry and started again only on the last line, so the next check
    ''' comes a full interval after this pass ends. Both flags are reset here. If the selected page
    ''' is neither 0 nor 1, no check runs, the flags stay False and both buttons end up enabled.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' Check for errors on the form and generate 
        tmrErrorProvider.Stop()
        tabError = False
        formError = False

        If tabDesignWizard.SelectedIndex = 0 Then

#Region "Basic Settings Error check"
            ' Every check below sets a message when the rule fails and sets an empty string when
            ' it passes. A message set on an earlier tick is therefore cleared as soon as the
            ' value is fixed.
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

            ' Both bounds are inclusive: 3 and 17 pass, while 2.9 or 17.1 is marked.
            If nudVin.Value > 17 Or nudVin.Value < 3 Then
                SetError(nudVin, "Vin range is 3V to 17V")
            Else
                SetError(nudVin, "")
            End If

            ' The digital limit is only checked while its box is visible. A hidden box keeps
            ' whatever message it last had.
            If nudDOCP.Visible = True Then
                If nudDOCP.Value > 63.9375 Then
                    SetError(nudDOCP, "Digital OC fault limit range is 0A to 63.9375A")
                ElseIf cboAOCP.SelectedIndex <> -1 AndAlso nudDOCP.Value > CInt(cboAOCP.SelectedItem.ToString()) Then
                    SetError(nudDOCP, "Digital OC fault limit should be smaller than AOCP limit")
                Else
                    SetError(nudDOCP, "")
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

            ' rI2c and rPMbus mark addresses found in lstInvalidAddress, and sameAddress marks an
            ' I2C/PMBus clash. They are worked out first so that each address box gets exactly one
            ' message below.
            Dim rI2c As Boolean = False
            Dim rPMbus As Boolean = False
            Dim sameAddress As Boolean = False


            ' Without an offset, the raw box values are compared to the reserved list. The offset
            ' box is cleared, so a message from when the offset was on does not linger.
            If chkAddressOffset.Checked = False Then
                SetError(txtAddrOffset, "")
                For Each address As Integer In lstInvalidAddress
                    If (nudI2cAddress.Value = address) Then
                        rI2c = True
                        Exit For
                    End If
                Next
                ' A PMBus address of zero is never looked up in the reserved list.
                If (nudPMBusAddress.Value <> 0) Then
                    For Each address As Integer In lstInvalidAddress
                        If (nudPMBusAddress.Value = address) Then
                            rPMbus = True
                            Exit For
                        End If
                    Next
                End If
            Else
                ' With the offset on, an I2C address of 0 is always flagged. Otherwise the
                ' effective address is the value plus the offset text read as hex. For example,
                ' 0x10 with offset "20" is checked as 0x30. Offset text that is not plain hex
                ' digits is marked on the offset box, and no offset is added on this tick.
                Dim addrOffset As Integer = 0
                If Integer.TryParse(txtAddrOffset.Text, System.Globalization.NumberStyles.HexNumber, Nothing, addrOffset) Then
                    SetError(txtAddrOffset, "")
                Else
                    SetError(txtAddrOffset, "Address offset must be a hex value")
                End If
                If (nudI2cAddress.Value = 0) Then
                    rI2c = True
                Else
                    For Each address As Integer In lstInvalidAddress
                        If ((nudI2cAddress.Value + addrOffset) = address) Then
                            rI2c = True
                            Exit For
                        End If
                    Next
                End If

                ' The PMBus address uses the same hex offset as the I2C address, and a zero value
                ' again skips the lookup.
                If (nudPMBusAddress.Value <> 0) Then
                    For Each address As Integer In lstInvalidAddress
                        If ((nudPMBusAddress.Value + addrOffset) = address) Then
                            rPMbus = True
                            Exit For
                        End If
                    Next
                End If
            End If

            ' The clash test compares raw values, so the offset plays no part in it. It only fires
            ' when both are nonzero and neither is reserved. For example, 0x40 and 0x40 clash, but
            ' 0x08 and 0x08 are reported only as reserved.
            If ((nudI2cAddress.Value <> 0) And (nudPMBusAddress.Value <> 0) And (nudI2cAddress.Value = nudPMBusAddress.Value) And (Not rI2c) And (Not rPMbus)) Then
                sameAddress = True
            End If

            ' The reserved-address message takes precedence over the clash message on the same
            ' box.
            If (rI2c) Then
                SetError(nudI2cAddress, "Reserved I2C addresses should be avoided: (0x00 to 0x07), 0x08, 0x0c, 0x28, 0x37, 0x61, (0x78 to 0x7F)")
            ElseIf (sameAddress) Then
                SetError(nudI2cAddress, "I2C address cannot be equal to PMBus address")
            Else
                SetError(nudI2cAddress, "")
            End If

            If (rPMbus) Then
                SetError(nudPMBusAddress, "Reserved PMBus addresses should be avoided: (0x00 to 0x07), 0x08, 0x0c, 0x28, 0x37, 0x61, (0x78 to 0x7F)")
            ElseIf (sameAddress) Then
                SetError(nudPMBusAddress, "PMBus address cannot be equal to I2C address")
            Else
                SetError(nudPMBusAddress, "")
            End If


            ' When neither VR mode is chosen, the message is attached to radVR14 alone.
            If Not radVR13.Checked And Not radVR14.Checked Then
                SetError(radVR14, "Please choose a valid VR Mode")
            Else
                SetError(radVR14, "")
            End If

            If cboVboot.SelectedIndex = -1 Then
                SetError(cboVboot, "Please choose a valid vboot value from the list")
            Else
                SetError(cboVboot, "")
            End If

            If cboVoutScaleLoop.SelectedIndex = -1 Then
                SetError(cboVoutScaleLoop, "Please choose a valid vout scale loop value from the list")
            Else
                SetError(cboVoutScaleLoop, "")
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
#End Region

            ' Only the direct children of tabBasicSettings are read here. A message on a control
            ' nested inside another container on that page does not set the flags.
            ' btnWriteToDevice is skipped by name.
            For Each ctrl As Control In Me.tabBasicSettings.Controls
                ' Get the current error in a string  
                Dim currentError As String = ErrorProvider1.GetError(ctrl)
                ' check that the error is not for the Ok button and
                ' flag the tab as having errors if not 
                If Not ctrl.Name = btnWriteToDevice.Name AndAlso currentError.Length > 0 Then
                    tabError = True
                    formError = True
                    Exit For
                End If
            Next
        ElseIf tabDesignWizard.SelectedIndex = 1 Then

            ' The extended page repeats the address rules of the basic page. It uses its own
            ' address boxes, offset check box and offset text.
            Dim rI2c As Boolean = False
            Dim rPMbus As Boolean = False
            Dim sameAddress As Boolean = False

            If chkExtUseExtAddressOffset.Checked = False Then
                SetError(txtExtAddrOffset, "")
                For Each address As Integer In lstInvalidAddress
                    If (nudExtI2CAddress.Value = address) Then
                        rI2c = True
                        Exit For
                    End If
                Next
                If (nudExtPMBusAddress.Value <> 0) Then
                    For Each address As Integer In lstInvalidAddress
                        If (nudExtPMBusAddress.Value = address) Then
                            rPMbus = True
                            Exit For
                        End If
                    Next
                End If
            Else
                Dim extAddrOffset As Integer = 0
                ' As on the basic page, offset text that fails hex parsing leaves extAddrOffset at
                ' zero for this tick.
                If Integer.TryParse(txtExtAddrOffset.Text, System.Globalization.NumberStyles.HexNumber, Nothing, extAddrOffset) Then
                    SetError(txtExtAddrOffset, "")
                Else
                    SetError(txtExtAddrOffset, "Address offset must be a hex value")
                End If
                If (nudExtI2CAddress.Value = 0) Then
                    rI2c = True
                Else
                    For Each address As Integer In lstInvalidAddress
                        If ((nudExtI2CAddress.Value + extAddrOffset) = address) Then
                            rI2c = True
                            Exit For
                        End If
                    Next
                End If

                If (nudExtPMBusAddress.Value <> 0) Then
                    For Each address As Integer In lstInvalidAddress
                        If ((nudExtPMBusAddress.Value + extAddrOffset) = address) Then
                            rPMbus = True
                            Exit For
                        End If
                    Next
                End If
            End If

            If ((nudExtI2CAddress.Value <> 0) And (nudExtPMBusAddress.Value <> 0) And (nudExtI2CAddress.Value = nudExtPMBusAddress.Value) And (Not rI2c) And (Not rPMbus)) Then
                sameAddress = True
            End If

            If (rI2c) Then
                SetError(nudExtI2CAddress, "Reserved I2C addresses should be avoided: (0x00 to 0x07), 0x08, 0x0c, 0x28, 0x37, 0x61, (0x78 to 0x7F)")
            ElseIf (sameAddress) Then
                SetError(nudExtI2CAddress, "I2C address cannot be equal to PMBus address")
            Else
                SetError(nudExtI2CAddress, "")
            End If

            If (rPMbus) Then
                SetError(nudExtPMBusAddress, "Reserved PMBus addresses should be avoided: (0x00 to 0x07), 0x08, 0x0c, 0x28, 0x37, 0x61, (0x78 to 0x7F)")
            ElseIf (sameAddress) Then
                SetError(nudExtPMBusAddress, "PMBus address cannot be equal to I2C address")
            Else
                SetError(nudExtPMBusAddress, "")
            End If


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

            If cboExtVoutScaleLoop.SelectedIndex = -1 Then
                SetError(cboExtVoutScaleLoop, "Please choose a valid vout scale from the list")
            Else
                SetError(cboExtVoutScaleLoop, "")
            End If

            If cboExtVboot.SelectedIndex = -1 Then
                SetError(cboExtVboot, "Please choose a valid vboot from the list")
            Else
                SetError(cboExtVboot, "")
            End If

            ' The Vboot comparison only runs when Vout Max is within maxVoutMax and a Vboot item
            ' is chosen. For example, Vboot "1.0" with Vout Max 0.9 marks both controls. This test
            ' can replace the message set on cboExtVboot just above. An unselected Vboot keeps its
            ' "choose from the list" message, because this branch is skipped.
            If nudExtVoutMax.Value > maxVoutMax Then
                SetError(nudExtVoutMax, "Vout Max is " & maxVoutMax & "V")
            Else
                SetError(nudExtVoutMax, "")
                If cboExtVboot.SelectedIndex <> -1 Then
                    If nudExtVoutMax.Value < CSng(cboExtVboot.SelectedItem.ToString()) Then
                        SetError(nudExtVoutMax, "Vboot cannot be greater than Vout Max")
                        SetError(cboExtVboot, "Vboot cannot be greater than Vout Max")
                    Else
                        SetError(nudExtVoutMax, "")
                        SetError(cboExtVboot, "")
                    End If
                End If
            End If


            ' Margin high must be no more than maxMarginhigh and no less than Vboot. For example,
            ' with Vboot "1.0", 0.95 is marked with the Vboot text. The upper-bound message wins
            ' when both rules fail.
            If (nudExtMarginHigh.Value > maxMarginhigh) Then
                SetError(nudExtMarginHigh, "Max = " & maxMarginhigh & " V")
            ElseIf cboExtVboot.SelectedIndex <> -1 AndAlso nudExtMarginHigh.Value < CSng(cboExtVboot.SelectedItem.ToString()) Then
                SetError(nudExtMarginHigh, "Min > Vout(" & CSng(cboExtVboot.SelectedItem.ToString()) & " V)")
            Else
                SetError(nudExtMarginHigh, "")
            End If

            ' Margin low must be no more than maxMarginLow and no more than Vboot, so with Vboot
            ' "1.0", 1.05 is marked. Equal values pass both margin tests.
            If (nudExtMarginLow.Value > maxMarginLow) Then
                SetError(nudExtMarginLow, "Max = " & maxMarginLow & " V")
            ElseIf cboExtVboot.SelectedIndex <> -1 AndAlso nudExtMarginLow.Value > CSng(cboExtVboot.SelectedItem.ToString()) Then
                SetError(nudExtMarginLow, "Max < Vout(" & CSng(cboExtVboot.SelectedItem.ToString()) & " V)")
            Else
                SetError(nudExtMarginLow, "")
            End If

            If cboExtOVFaultResponse.SelectedIndex = -1 Then
                SetError(cboExtOVFaultResponse, "Please select a valid value from the list")
            Else
                SetError(cboExtOVFaultResponse, "")
                ' Only the response at index 2 requires a retry count and a delay. Any other
                ' response clears both of those boxes, so they do not block the page while unused.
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
                ' The UV response follows the OV rule: index 2 makes its retry and delay boxes
                ' required.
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

            ' The warn limit may equal the fault limit. Only a fault limit below the warn limit
            ' marks both boxes.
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
                ' This check runs only when the digital box is visible and an AOCP item is chosen.
                ' The AOCP item is read with CSng, so fractional list values compare exactly. For
                ' example, AOCP "30" with a digital limit of 30.5 marks both boxes.
                If (nudExtDOCP.Visible = True) Then
                    If CSng(cboExtAOCP.SelectedItem.ToString()) < nudExtDOCP.Value Then
                        SetError(cboExtAOCP, "Digital OC Fault Limit should not be greater than Analog OC Fault Limit")
                        SetError(nudExtDOCP, "Digital OC Fault Limit should not be greater than Analog OC Fault Limit")
                    Else
                        SetError(cboExtAOCP, "")
                        SetError(nudExtDOCP, "")
                    End If

                End If
            End If

            If cboExtOCFaultResponse.SelectedIndex = -1 Then
                SetError(cboExtOCFaultResponse, "Please select a valid value from the list")
            Else
                SetError(cboExtOCFaultResponse, "")
                ' For the OC response, index 1 (not 2) is the choice that makes the retry and
                ' delay boxes required.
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

            ' The outer loop visits each page of tabExtSettings, and the inner loop reads that
            ' page's direct children. Exit For leaves only the inner loop, so the remaining pages
            ' are still visited, but the flags stay True once set.
            For Each tab As Control In tabExtSettings.Controls
                For Each ctrl As Control In tab.Controls
                    ' Get the current error in a string
                    Dim currentError As String = ErrorProvider1.GetError(ctrl)
                    ' check that the error is not for the Ok button and
                    ' flag the tab as having errors if not
                    If Not ctrl.Name = btnWriteToDevice.Name AndAlso currentError.Length > 0 Then
                        tabError = True
                        formError = True
                        Exit For
                    End If
                Next
            Next

        End If
        

        ' Button messages go through errButton rather than ErrorProvider1, so they never feed back
        ' into the scans above. On page 1, errors disable only btnWriteToDevice, and
        ' btnSettingOptions keeps its current state.
        If tabError = True Then
            ' Disable the OK button when there are errors on the form
            btnWriteToDevice.Enabled = False
            errButton.SetError(btnWriteToDevice, "Please correct all errors on this page before going to next step.")
            If tabDesignWizard.SelectedIndex = 0 Then
                btnSettingOptions.Enabled = False
                errButton.SetError(btnSettingOptions, "Please correct all errors before going to the Extended Settings.")
            End If
        Else
            ' With no errors, both buttons are enabled and their messages cleared, whichever page
            ' is shown.
            btnWriteToDevice.Enabled = True
            errButton.SetError(btnWriteToDevice, "")
            btnSettingOptions.Enabled = True
            errButton.SetError(btnSettingOptions, "")
        End If
        ' Restarting here resumes the periodic check for the next interval.
        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' Ensures all error icons have padding of 1 pixel from the control
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, _
                               ByVal controls As Control.ControlCollection)

        ' The recursion reaches every descendant, not just the top-level controls. Each control
        ' gets a 1-pixel gap and its icon on the middle right. The same settings apply to
        ' containers and to their children.
        For Each cntrl As Control In controls
            Provider.SetIconPadding(cntrl, 1)
            Provider.SetIconAlignment(cntrl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, cntrl.Controls)
        Next
    End Sub

    ''' <summary>
    ''' Adds error messages from all error providers to a list
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, _
                                               ByVal controls As Control.ControlCollection, _
                                               ByVal errors As List(Of String))
        ' The walk is depth-first: a control's message is added before the messages of its
        ' children. Messages are appended to the caller's list, which is not cleared first, so the
        ' list must already exist. An empty message is never added.
        Dim err As String
        For Each cntrl As Control In controls
            err = provider.GetError(cntrl)
            If err.Length > 0 Then
                errors.Add(err)
            End If
            ErrorProviderErrorsList(provider, cntrl.Controls, errors)
        Next
    End Sub

    ''' <summary>
    ''' The sender is cast to Control, so passing an object that is not a control throws
    ''' InvalidCastException.
    ''' </summary>
    Private Function GetError(ByVal sender As Object) As String
        Return Me.ErrorProvider1.GetError(CType(sender, Control))
    End Function

    ''' <summary>
    ''' All checks in the tick handler go through here. Passing an empty string removes the
    ''' control's icon, and the scans then treat that control as error-free.
    ''' </summary>
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        Me.ErrorProvider1.SetError(CType(sender, Control), errorString)
    End Sub

    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
    End Sub

#End Region

End Class
