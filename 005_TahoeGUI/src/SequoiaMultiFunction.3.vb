' Handles the change events of the multi-function pin settings form and reloads it from the
' selected device. Each combo-box or check-box change marks the Write button, and a function
' choice enables or disables that pin's polarity and drive boxes. RefreshForm reads the global
' group and device selection into the form's fields, reloads every enabled control, and then
' enables groups by part number. Setting a SelectedIndex or SelectedItem in code raises
' SelectedIndexChanged again, so once FormLoaded is True, the handler re-enters itself for the
' combos it changes. Action_38_5 is called last on both paths, so the LPM output group follows the
' final function selections.
Partial Public Class SequoiaMultiFunction
    Inherits System.Windows.Forms.Form

    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBvrReadyDrive.SelectedIndexChanged, cboBvrReadyPolarity.SelectedIndexChanged, cboBvrReadyFunction.SelectedIndexChanged, cboBvrEnDrive.SelectedIndexChanged, cboBvrEnPolarity.SelectedIndexChanged, cboBvrEnFunction.SelectedIndexChanged, cboVrEnSelectionLoopB.SelectedIndexChanged, cboVrEnSelectionLoopA.SelectedIndexChanged, cboFault1Drive.SelectedIndexChanged, cboFault1Polarity.SelectedIndexChanged, cboFault1Function.SelectedIndexChanged, cboFault2Drive.SelectedIndexChanged, cboFault2Polarity.SelectedIndexChanged, cboFault2Function.SelectedIndexChanged, cboIMONDrive.SelectedIndexChanged, cboIMONPolarity.SelectedIndexChanged, cboIMONFunction.SelectedIndexChanged, cboPinAlertDrive.SelectedIndexChanged, cboPinAlertPolarity.SelectedIndexChanged, cboPinAlertFunction.SelectedIndexChanged, cboFault2Persistence.SelectedIndexChanged, cboFault1Persistence.SelectedIndexChanged, cboSmbAlertDrive.SelectedIndexChanged, cboSmbAlertPolarity.SelectedIndexChanged, cboSmbAlertFunction.SelectedIndexChanged
        Dim ErrorMessage As String = ""

        ' Until FormLoaded is True, combo changes are ignored: nothing is validated and the Write
        ' button is not marked.
        If FormLoaded = True Then
            Dim buffer As ComboBox = DirectCast(sender, ComboBox)
            ' An index of -1 means no item is selected. The message goes to the combo's parent
            ' container, not to the combo itself.
            If buffer.SelectedIndex = -1 Then
                ErrorMessage = "Select a valid item"
            Else
                ErrorMessage = ""
            End If
            SetError(buffer.Parent, ErrorMessage)

            ' Dispatch compares names. The drive, polarity and persistence combos match no case,
            ' so they only get the validation above and the common steps after the Select.
            Select Case buffer.Name
                Case cboBvrReadyFunction.Name
                    ' Action_38_5 at the end of the handler recomputes this Enabled value, so the
                    ' group's final state depends on the LPM# selections.
                    grpLPMOutputSelection.Enabled = False
                    ' Index 0 is the only function choice that disables this pin's polarity and
                    ' drive boxes. Fault1, Fault2 and BvrEn follow the same rule.
                    If cboBvrReadyFunction.SelectedIndex = 0 Then
                        cboBvrReadyPolarity.Enabled = False
                        cboBvrReadyDrive.Enabled = False
                    Else
                        cboBvrReadyPolarity.Enabled = True
                        cboBvrReadyDrive.Enabled = True
                    End If
                    CheckLoopBVREN()
                Case cboBvrEnFunction.Name
                    CheckLoopBVREN()
                    If cboBvrEnFunction.SelectedIndex = 0 Then
                        cboBvrEnPolarity.Enabled = False
                        cboBvrEnDrive.Enabled = False
                    Else
                        cboBvrEnPolarity.Enabled = True
                        cboBvrEnDrive.Enabled = True
                    End If
                Case cboFault1Function.Name
                    CheckLoopBVREN()
                    If cboFault1Function.SelectedIndex = 0 Then
                        cboFault1Polarity.Enabled = False
                        cboFault1Drive.Enabled = False
                    Else
                        cboFault1Polarity.Enabled = True
                        cboFault1Drive.Enabled = True
                    End If
                Case cboFault2Function.Name
                    CheckLoopBVREN()
                    If cboFault2Function.SelectedIndex = 0 Then
                        cboFault2Polarity.Enabled = False
                        cboFault2Drive.Enabled = False
                    Else
                        cboFault2Polarity.Enabled = True
                        cboFault2Drive.Enabled = True
                    End If
                Case cboPinAlertFunction.Name
                    ' For this pin, indices 0, 3 and 5 disable polarity and drive. For example,
                    ' index 4 enables both boxes.
                    If cboPinAlertFunction.SelectedIndex = 0 Or cboPinAlertFunction.SelectedIndex = 3 Or cboPinAlertFunction.SelectedIndex = 5 Then
                        cboPinAlertPolarity.Enabled = False
                        cboPinAlertDrive.Enabled = False
                    Else
                        cboPinAlertPolarity.Enabled = True
                        cboPinAlertDrive.Enabled = True
                    End If
                    ' Register values are used directly as list indices, so a register value of 1
                    ' selects the second item. Each assignment re-enters this handler for the
                    ' polarity or drive combo.
                    cboPinAlertPolarity.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIN_ALERT_FLIP)
                    cboPinAlertDrive.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIN_ALERT_DRIVE_EN)
                Case cboSmbAlertFunction.Name
                    ' For the SMBus alert pin, indices 0 and 1 disable polarity and drive.
                    If cboSmbAlertFunction.SelectedIndex = 0 Or cboSmbAlertFunction.SelectedIndex = 1 Then
                        cboSmbAlertPolarity.Enabled = False
                        cboSmbAlertDrive.Enabled = False
                    Else
                        cboSmbAlertPolarity.Enabled = True
                        cboSmbAlertDrive.Enabled = True
                    End If
                    cboSmbAlertPolarity.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SMB_ALERT_FLIP)
                    cboSmbAlertDrive.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SMB_ALERT_DRIVE_EN)
                Case cboIMONFunction.Name
                    ' This guard stops ToString from being called on a null SelectedItem. Without
                    ' it, the item-text comparison below would throw.
                    If cboIMONFunction.SelectedIndex >= 0 Then
                        If cboIMONFunction.SelectedItem.ToString = "Unused" Or cboIMONFunction.SelectedItem.ToString = "Loop A Iout" Then
                            cboIMONPolarity.Enabled = False
                            cboIMONDrive.Enabled = False
                        Else
                            cboIMONPolarity.Enabled = True
                            cboIMONDrive.Enabled = True
                        End If
                        CheckLoopBVREN()
                        ' "AVR_EN" is checked as a marker that the loop B list has been filled.
                        ' The six items are added only once, no matter how often the IMON function
                        ' changes.
                        If Not cboVrEnSelectionLoopB.Items.Contains("AVR_EN") Then
                            cboVrEnSelectionLoopB.Items.Add("AVR_EN")
                            cboVrEnSelectionLoopB.Items.Add("MP_BVRRDY")
                            cboVrEnSelectionLoopB.Items.Add("MP_BVREN")
                            cboVrEnSelectionLoopB.Items.Add("MP_FAULT2")
                            cboVrEnSelectionLoopB.Items.Add("MP_FAULT1")
                            cboVrEnSelectionLoopB.Items.Add("MP_IMON")
                        End If
                    Else
                        SetError(cboIMONFunction.Parent, "Select a valid item")
                    End If
                Case cboVrEnSelectionLoopB.Name
                    ' Choosing an MP_ pin as loop B's enable source sets that pin's function combo
                    ' to "BVR_EN". That combo's own case then runs through re-entry.
                    If buffer.SelectedIndex >= 0 Then
                        Select Case buffer.SelectedItem.ToString
                            Case "MP_BVRRDY"
                                cboBvrReadyFunction.SelectedItem = "BVR_EN"
                            Case "MP_BVREN"
                                cboBvrEnFunction.SelectedItem = "BVR_EN"
                            Case "MP_FAULT2"
                                cboFault2Function.SelectedItem = "BVR_EN"
                            Case "MP_FAULT1"
                                cboFault1Function.SelectedItem = "BVR_EN"
                            Case "MP_IMON"
                                cboIMONFunction.SelectedItem = "BVR_EN"
                            Case Else
                                'nothing needs to be done
                        End Select
                    Else
                        SetError(buffer.Parent, "Select a valid item")
                    End If

            End Select
            ' Runs for every combo change, including the re-entrant ones, so the LPM group's state
            ' is recomputed after each change.
            Action_38_5()
            ' The asterisk in the caption marks that form values have changed since the last write
            ' or refresh.
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Check boxes need no validation. They only mark the Write button, and only after the form has
    ''' loaded.
    ''' </summary>
    Private Sub chk_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    chkLPMLoopB.CheckedChanged, _
    chkLPMLoopA.CheckedChanged, _
    chkFault2LoopBSelected.CheckedChanged, _
    chkFault2LoopASelected.CheckedChanged, _
    chkFault1LoopBSelected.CheckedChanged, _
    chkFault1LoopASelected.CheckedChanged
        If FormLoaded = True Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub RefreshForm()
        Dim buffer As String
        ' Copies the global selection into the form's fields, which both RefreshForm and the combo
        ' handler pass to GetRegisterValue.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ' Any exception ends the refresh, leaving some controls updated and others not. Its message
        ' is marked on the Refresh button until a refresh goes through.
        Try
            SetError(btnRefresh, "")
            ' A device index of -1 skips the whole reload. Only the Refresh button's error message
            ' is reset.
            If SelectedDeviceIndex <> -1 Then
                If Use8BitAddress = True Then
                    ' The 8-bit form is the stored address doubled, padded to two hex digits. For
                    ' example, 0x30 is shown as 0x60, and 0x05 is shown as 0x0A.
                    Me.Text = "Multi Function - " & "0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
                Else
                    Me.Text = "Multi Function - " & "0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
                End If

                ' When this register reads 0, the four loop-B controls are disabled. Because only
                ' enabled controls are reloaded, they are skipped by the reload loop below.
                If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX) = 0 Then
                    chkLPMLoopB.Enabled = False
                    chkFault1LoopBSelected.Enabled = False
                    chkFault2LoopBSelected.Enabled = False
                    cboVrEnSelectionLoopB.Enabled = False
                    ' The loop-B combo's container gets an empty message, since the combo is
                    ' disabled and won't be checked.
                    SetError(cboVrEnSelectionLoopB.Parent, "")
                Else
                    chkLPMLoopB.Enabled = True
                    chkFault1LoopBSelected.Enabled = True
                    chkFault2LoopBSelected.Enabled = True
                    cboVrEnSelectionLoopB.Enabled = True
                End If

                ' Only enabled controls are reloaded. The loop-B controls disabled above keep
                ' whatever they showed before. The groups that the part-number settings further
                ' down disable are enabled first, so that they hold this device's values.
                grpBVREN.Enabled = True
                grpPINALERT.Enabled = True
                grpFAULT2.Enabled = True
                grpFAULT1.Enabled = True
                ' Only each tab page's direct child controls are passed to the RefreshForm
                ' overload. Controls nested deeper are left to that overload.
                For Each page As TabPage In tbcTopLevel.TabPages
                    For Each ctl As Control In page.Controls
                        If ctl.Enabled = True Then
                            RefreshForm(ctl)
                        End If
                    Next
                Next

                ' Run after the reload so that the LPM group reflects the function values just
                ' read.
                Action_38_5()

                ' These four boxes are set straight from their registers here, whatever the reload
                ' loop or the handler's re-entry left in them.
                cboPinAlertPolarity.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIN_ALERT_FLIP)
                cboPinAlertDrive.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIN_ALERT_DRIVE_EN)

                cboSmbAlertPolarity.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SMB_ALERT_FLIP)
                cboSmbAlertDrive.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SMB_ALERT_DRIVE_EN)

                'Figure Out Which controls can be enabled and which cannot
                buffer = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber
                ' The first two part numbers keep PIN ALERT and FAULT1 enabled. The next three
                ' keep only FAULT1 enabled. Any other part number enables all four groups.
                Select Case buffer
                    Case "XDPE14284A", "XDPE18284A"
                        grpBVREN.Enabled = False
                        grpPINALERT.Enabled = True
                        grpFAULT2.Enabled = False
                        grpFAULT1.Enabled = True
                    Case "XDPE14283A", "XDPE14243A", "XDPE18287A"
                        grpBVREN.Enabled = False
                        grpPINALERT.Enabled = False
                        grpFAULT2.Enabled = False
                        grpFAULT1.Enabled = True
                    Case Else
                        grpBVREN.Enabled = True
                        grpPINALERT.Enabled = True
                        grpFAULT2.Enabled = True
                        grpFAULT1.Enabled = True
                End Select
            End If
        Catch ex As Exception
            ' The exception text is attached to the Refresh button.
            SetError(btnRefresh, ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Enables the LPM output group when any of the BvrReady, PinAlert, Fault2 or SmbAlert function
    ''' boxes shows "LPM#". For example, with only Fault2 set to "LPM#", the group is enabled. Each
    ''' check tests for index -1 first, so a combo with nothing selected counts as false instead of
    ''' throwing.
    ''' </summary>
    Private Sub Action_38_5()
        If (cboBvrReadyFunction.SelectedIndex <> -1 AndAlso cboBvrReadyFunction.SelectedItem.ToString = "LPM#") Or _
            (cboPinAlertFunction.SelectedIndex <> -1 AndAlso cboPinAlertFunction.SelectedItem.ToString = "LPM#") Or _
            (cboFault2Function.SelectedIndex <> -1 AndAlso cboFault2Function.SelectedItem.ToString = "LPM#") Or _
            (cboSmbAlertFunction.SelectedIndex <> -1 AndAlso cboSmbAlertFunction.SelectedItem.ToString = "LPM#") Then
            grpLPMOutputSelection.Enabled = True
        Else
            grpLPMOutputSelection.Enabled = False
        End If
    End Sub
End Class
