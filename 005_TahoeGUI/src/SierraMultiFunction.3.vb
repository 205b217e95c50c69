Option Explicit On

Imports System.Drawing
Imports System.Windows.Forms.VisualStyles
Imports TahoeGUI.SierraRegisterModule.SierraRegisterLengths

Partial Public Class SierraMultiFunction
    Inherits System.Windows.Forms.Form

    ' A dictionary to hold the controls in the window 
    ' and the corresponding register object.
    ' No rule says that we can't have different controls 
    ' pointing to the same register object ... just don't 
    ' do it unless you want bad results.
    ' A boolean to determine whether the form has been fully loaded or not.
    ' Use these as global currenly selected Device index and group indexes.  Just reduces the number of lines of code to read/compose.


#Region " Form Error Detection / Display Logic "

    ' This timer checks whether the device is correctly set for online mode or not,
    ' or if the window has no corresponding Sierra device selected.
    Private Sub tmrErrorProvider_Tick(sender As Object, e As EventArgs) Handles tmrErrorProvider.Tick
        ' Stop the timer while you're doing stuff
        tmrErrorProvider.Stop()

        ' Re-read on every tick so the window follows the selection in the main window.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ' Make sure that the form title 'sees' which device it's currently connected to in the main window.
        ' There should always be one associated with this window so make sure it's up to date with the currently
        ' selected device in the main window.
        If SelectedDeviceIndex <> -1 Then
            If Use8BitAddress Then
                ' The 8-bit form is the 7-bit address doubled, e.g. 0x40 shows as "0x80". PadLeft
                ' keeps at least two hex digits, e.g. 0x5 shows as "05".
                Text = "Multi Function - " & "0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Text = "Multi Function - " & "0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        ' Detect if the parent window of the form has a valid device associated to it.
        If SelectedDeviceIndex = -1 Then

            ' Me.Controls holds only top-level controls. Disabling them also disables everything
            ' nested inside, including both buttons, which still show the warning.
            For Each ctrlItemMod As Control In Me.Controls
                ctrlItemMod.Enabled = False
            Next

            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")

            ' Check for conditions that would prevent the form from properly writing to the board.

            ' Gather the list of error providers in the form. If there are any errors,
            ' then disable writing to the device.
        ElseIf CheckErrors() Then

            For Each ctrlItemMod As Control In Me.Controls
                ctrlItemMod.Enabled = True
            Next

            ' This must come after the enable loop, which would otherwise turn Write back on.
            btnWrite.Enabled = False

            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")

            ' Refresh stays usable with errors so register values can be reloaded over bad
            ' entries.
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)

        ElseIf (GlobalVariables.OnLineMode = True) And (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = GlobalEnums.i2cErrorCodes.Disconnected) Then

            ' Disconnection is checked only in online mode and only when no form error exists.
            ' When both apply, the error branch wins and Refresh stays enabled.
            For Each ctrlItemMod As Control In Me.Controls
                ctrlItemMod.Enabled = True
            Next

            btnWrite.Enabled = False

            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

        Else

            For Each ctrlItemMod As Control In Me.Controls
                ctrlItemMod.Enabled = True
            Next
            ' If there are no errors or warnings, then clear the warnings.
            SetWarning(btnWrite, Nothing)

            SetWarning(btnRefresh, Nothing)

        End If

        ' Forces a repaint after CheckErrors may have changed page Tags.
        tbcTopLevel.Refresh()
        ' Start the timer to keep checking for errors.
        tmrErrorProvider.Start()
    End Sub

    ' Evaluates all the controls on all the tab pages for errors. 
    ' If an error exists, the tab page is tagged.
    Private Function CheckErrors() As Boolean
        Dim tP As TabPage
        Dim FormError As Boolean = False
        Dim TabError As Boolean = False
        ' Start looking through the controls for errors.
        For Each tP In Me.tbcTopLevel.TabPages
            ' Remove the error tag from prior testing.
            tP.Tag = 0
            ' Check the tab page for an error coming into it.
            ' Look for errors on the group box
            For Each ctlItem As Control In tP.Controls
                ' TabError is set here when any control under ctlItem has an error message.
                CheckErrors(ctlItem, FormError, TabError)
                ' If there's an error, tag the Tab Page control,
                If TabError = True Then
                    ' Tag 1 marks a page that holds at least one error, and 0 marks a clean page.
                    ' The page keeps 1 once set within this pass.
                    tP.Tag = 1
                End If
                ' Reset before the next control so each control is judged on its own errors.
                TabError = False
            Next
        Next
        ' True when any leaf control on any page carries an error message.
        Return FormError
    End Function

    ' Overloaded version that goes through the controls recursively.
    ' This version takes the form control as an argument.
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim ctlItem As Control
        Dim ctlType As System.Type

        ' Start looking for items in the group box.
        ctlType = controlItem.GetType()
        ' Item is Tab Control
        If ctlType Is (GetType(TabControl)) Then
            ' The type test is exact. Only TabControl, TabPage and GroupBox are descended, and any
            ' other container, or a subclass of these, is checked as a single leaf control.
            Dim targetTabControl As TabControl = CType(controlItem, TabControl)
            For Each tp As TabPage In targetTabControl.TabPages
                ' Each nested page gets its own flag. An error on any inner page also marks the
                ' outer page through tabError.
                Dim TabPageError As Boolean = False
                tp.Tag = 0
                For Each ctlItem In tp.Controls
                    CheckErrors(ctlItem, formError, TabPageError)
                Next
                ' If there's an error, tag the Tab Page control,
                If TabPageError = True Then
                    tp.Tag = 1
                    tabError = True
                End If
            Next
            ' Item is Tab Page
        ElseIf ctlType Is (GetType(TabPage)) Then
            Dim targetTabPage As TabPage = CType(controlItem, TabPage)
            For Each ctlItem In targetTabPage.Controls
                CheckErrors(ctlItem, formError, tabError)
            Next
            'item is groupbox
        ElseIf ctlType Is (GetType(GroupBox)) Then
            Dim targetGroupBox As GroupBox = CType(controlItem, GroupBox)
            For Each ctlItem In targetGroupBox.Controls
                CheckErrors(ctlItem, formError, tabError)
            Next
            'Other item types
        Else
            ' Only ErrorProvider1 messages count. WarningProvider messages never block writing.
            If ErrorProvider1.GetError(controlItem).Length > 0 Then
                tabError = True
                formError = True
            End If
            Return
        End If
    End Sub

    ''' <summary>
    ''' Recurses through all descendants, placing every icon 5 pixels to the right of its control at
    ''' mid height.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each ctlItem As Control In controls
            Provider.SetIconPadding(ctlItem, 5)
            Provider.SetIconAlignment(ctlItem, Windows.Forms.ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctlItem.Controls)
        Next
    End Sub

    ''' <summary>
    ''' Setting an empty string removes the provider icon. DoEvents processes pending messages, so
    ''' other handlers, including the timer tick, can run mid-clear. With clearChildren, only direct
    ''' children are cleared, because the recursive call passes False.
    ''' </summary>
    Private Sub ClearMessages(ByRef targetControl As Control, Optional clearChildren As Boolean = False)
        SetError(targetControl, "")
        SetWarning(targetControl, "")
        Application.DoEvents()
        If clearChildren Then
            If targetControl.HasChildren Then
                For Each ctlItem As Control In targetControl.Controls
                    ClearMessages(ctlItem, False)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends depth-first to the caller's list without clearing it first.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        For Each ctlItem As Control In controls
            Dim error1 As String = provider.GetError(ctlItem)
            If error1.Length > 0 Then
                errors.Add(error1)
            End If
            ErrorProviderErrorsList(provider, ctlItem.Controls, errors)
        Next
    End Sub

    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub

    ''' <summary>
    ''' Warnings go to a separate provider so that CheckErrors never counts them.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(sender, warningString)
    End Sub

#End Region

    Private Sub BuildControlDictionary()
        ' Keys are control names, and Dictionary.Add throws on a duplicate key, so each control
        ' can be listed only once. ControlDictionary must be created before this runs.
        ControlDictionary.Add(cboBvrReadyFunction.Name, Sierra.GP0_PAD_SEL)
        ControlDictionary.Add(cboBvrReadyPolarity.Name, Sierra.GP0_FLIP)
        ControlDictionary.Add(cboBvrReadyDrive.Name, Sierra.GP0_DRIVE_EN)

        ControlDictionary.Add(cboBvrEnFunction.Name, Sierra.GP1_PAD_SEL)
        ControlDictionary.Add(cboBvrEnPolarity.Name, Sierra.GP1_FLIP)
        ControlDictionary.Add(cboBvrEnDrive.Name, Sierra.GP1_DRIVE_EN)

        ControlDictionary.Add(cboVrEnSelectionLoopA.Name, Sierra.LP0_VR_EN_SEL)

        ControlDictionary.Add(cboFault2Function.Name, Sierra.FAULT2_PAD_SEL)
        ControlDictionary.Add(cboFault2Polarity.Name, Sierra.FAULT2_FLIP)
        ControlDictionary.Add(cboFault2Drive.Name, Sierra.FAULT2_DRIVE_EN)

        ControlDictionary.Add(cboFault1Function.Name, Sierra.FAULT1_PAD_SEL)
        ControlDictionary.Add(cboFault1Polarity.Name, Sierra.FAULT1_FLIP)
        ControlDictionary.Add(cboFault1Drive.Name, Sierra.FAULT1_DRIVE_EN)

        ControlDictionary.Add(cboIMONFunction.Name, Sierra.IMON_PAD_SEL)
        ControlDictionary.Add(cboIMONPolarity.Name, Sierra.IMON_FLIP)
        ControlDictionary.Add(cboIMONDrive.Name, Sierra.IMON_DRIVE_EN)

        ControlDictionary.Add(cboPinAlertFunction.Name, Sierra.PIN_ALERT_PAD_SEL)
        ControlDictionary.Add(cboPinAlertPolarity.Name, Sierra.PIN_ALERT_FLIP)
        ControlDictionary.Add(cboPinAlertDrive.Name, Sierra.PIN_ALERT_DRIVE_EN)

        ControlDictionary.Add(cboSmbAlertFunction.Name, Sierra.SMB_ALERT_PAD_SEL)
        ControlDictionary.Add(cboSmbAlertPolarity.Name, Sierra.SMB_ALERT_FLIP)
        ControlDictionary.Add(cboSmbAlertDrive.Name, Sierra.SMB_ALERT_DRIVE_EN)

        ControlDictionary.Add(cboFault1Persistence.Name, Sierra.FAULT1_SEL)
        ControlDictionary.Add(cboFault2Persistence.Name, Sierra.FAULT2_SEL)
    End Sub

#Region " Event Handlers "

    ' Basic logic to help ensure that the user knows if a write action would be necessary.
    Private Sub lstFaultSignalMapping_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstFault1SignalMapping.SelectedIndexChanged, lstFault2SignalMapping.SelectedIndexChanged
        btnWrite.Text = "Write to device*"
    End Sub


    ' Basic logic to help ensure that the user knows if a write action would be necessary.
    Private Sub cbo_SelectedIndexChanged(sender As Object, e As EventArgs) _
            Handles cboIMONDrive.SelectedIndexChanged, cboBvrEnDrive.SelectedIndexChanged, _
                cboBvrEnFunction.SelectedIndexChanged, cboBvrReadyDrive.SelectedIndexChanged, _
                cboFault1Drive.SelectedIndexChanged, cboFault1Function.SelectedIndexChanged, _
                cboFault2Drive.SelectedIndexChanged, cboFault2Function.SelectedIndexChanged, _
                cboSmbAlertDrive.SelectedIndexChanged, cboSmbAlertFunction.SelectedIndexChanged, _
                cboPinAlertDrive.SelectedIndexChanged, cboPinAlertFunction.SelectedIndexChanged, _
                cboBvrEnPolarity.SelectedIndexChanged, cboBvrReadyFunction.SelectedIndexChanged, _
                cboFault1Persistence.SelectedIndexChanged, cboFault1Polarity.SelectedIndexChanged, _
                cboFault2Persistence.SelectedIndexChanged, cboFault2Polarity.SelectedIndexChanged, _
                cboIMONFunction.SelectedIndexChanged, cboIMONPolarity.SelectedIndexChanged, cboPinAlertPolarity.SelectedIndexChanged, _
                cboBvrReadyPolarity.SelectedIndexChanged, cboVrEnSelectionLoopB.SelectedIndexChanged, cboVrEnSelectionLoopA.SelectedIndexChanged, _
                cboSmbAlertPolarity.SelectedIndexChanged
        Dim cbo As ComboBox
        Dim ErrorMessage As String = ""
        ' Index changes fired before FormLoaded is set neither flag errors nor mark the form as
        ' unwritten.
        If FormLoaded = True Then
            ' Perform so idiot proof screens 
            cbo = CType(sender, ComboBox)
            ' -1 means nothing is selected. That error blocks writing through CheckErrors on the
            ' next tick.
            If cbo.SelectedIndex = -1 Then
                ErrorMessage = "Select a valid item"
            Else
                ErrorMessage = ""
            End If
            SetError(cbo, ErrorMessage)

            ' Add any logic intended to prevent improper combinations.
            Select Case cbo.Name
                ' BVREN Logic
                Case cboBvrReadyFunction.Name
                    'Lock loop B options.
                    grpLPMOutputSelection.Enabled = False
                    'Conditional logic
                    If cboBvrReadyFunction.SelectedIndex = 0 Then
                        cboBvrReadyPolarity.Enabled = False
                        cboBvrReadyDrive.Enabled = False
                    Else
                        cboBvrReadyPolarity.Enabled = True
                        cboBvrReadyDrive.Enabled = True
                    End If
                    'Lock LOOP B selection options if used as MFIO source
                    CheckLoopBVREN()
                Case cboBvrEnFunction.Name
                    ' BVREN Logic 
                    CheckLoopBVREN()
                    If cboBvrEnFunction.SelectedIndex = 0 Then
                        cboBvrEnPolarity.Enabled = False
                        cboBvrEnDrive.Enabled = False
                    Else
                        cboBvrEnPolarity.Enabled = True
                        cboBvrEnDrive.Enabled = True
                    End If
                    'Fault1 Logic
                Case cboFault1Function.Name
                    ' BVREN Logic 
                    CheckLoopBVREN()
                    If cboFault1Function.SelectedIndex = 0 Then
                        cboFault1Polarity.Enabled = False
                        cboFault1Drive.Enabled = False
                    Else
                        cboFault1Polarity.Enabled = True
                        cboFault1Drive.Enabled = True
                    End If
                    'FAULT2 Logic
                Case cboFault2Function.Name
                    ' BVREN Logic 
                    CheckLoopBVREN()
                    If cboFault2Function.SelectedIndex = 0 Then
                        cboFault2Polarity.Enabled = False
                        cboFault2Drive.Enabled = False
                    Else
                        cboFault2Polarity.Enabled = True
                        cboFault2Drive.Enabled = True
                    End If
                    'PINALERT Logic
                Case cboPinAlertFunction.Name
                    ' Function indexes 0, 3 and 5 disable polarity and drive. The current values
                    ' are left in place.
                    If cboPinAlertFunction.SelectedIndex = 0 Or cboPinAlertFunction.SelectedIndex = 3 Or cboPinAlertFunction.SelectedIndex = 5 Then
                        cboPinAlertPolarity.Enabled = False
                        cboPinAlertDrive.Enabled = False
                    Else
                        cboPinAlertPolarity.Enabled = True
                        cboPinAlertDrive.Enabled = True
                    End If
                    ' Polarity and drive are reloaded from the stored register values on every
                    ' function change, which discards unsaved picks. The stored value must be a
                    ' valid index (-1 up to count-1), or the SelectedIndex setter throws
                    ' ArgumentOutOfRangeException.
                    cboPinAlertPolarity.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PIN_ALERT_FLIP)
                    cboPinAlertDrive.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PIN_ALERT_DRIVE_EN)
                    'SMB_ALERT Logic
                Case cboSmbAlertFunction.Name
                    ' Function indexes 0 and 1 disable polarity and drive. The current values are
                    ' left in place.
                    If cboSmbAlertFunction.SelectedIndex = 0 Or cboSmbAlertFunction.SelectedIndex = 1 Then
                        cboSmbAlertPolarity.Enabled = False
                        cboSmbAlertDrive.Enabled = False
                    Else
                        cboSmbAlertPolarity.Enabled = True
                        cboSmbAlertDrive.Enabled = True
                    End If
                    cboSmbAlertPolarity.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.SMB_ALERT_FLIP)
                    cboSmbAlertDrive.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.SMB_ALERT_DRIVE_EN)
                Case cboIMONFunction.Name
                    If cboIMONFunction.SelectedIndex >= 0 Then
                        ' The comparison is on item text, so "Unused" and "Loop A Iout" must match
                        ' the list entries exactly.
                        If cboIMONFunction.SelectedItem.ToString = "Unused" Or cboIMONFunction.SelectedItem.ToString = "Loop A Iout" Then
                            cboIMONPolarity.Enabled = False
                            cboIMONDrive.Enabled = False
                        Else
                            cboIMONPolarity.Enabled = True
                            cboIMONDrive.Enabled = True
                        End If
                    Else
                        ' Overwrites the message set above with the same text, so an empty IMON
                        ' selection stays flagged.
                        SetError(cboIMONFunction, "Select a valid item")
                    End If
                ' A loop B selection forces the matching source pin's function combo to index 1.
                ' The mapping is 1 BvrReady, 2 BvrEn, 3 Fault2, 4 Fault1, 5 IMON. Index 0 and any
                ' other value change nothing. Setting SelectedIndex re-enters this handler for the
                ' target combo.
                Case cboVrEnSelectionLoopB.Name
                    Select Case cbo.SelectedIndex
                        Case 1
                            cboBvrReadyFunction.SelectedIndex = 1
                        Case 2
                            cboBvrEnFunction.SelectedIndex = 1
                        Case 3
                            cboFault2Function.SelectedIndex = 1
                        Case 4
                            cboFault1Function.SelectedIndex = 1
                        Case 5
                            ' The IMON list index depends on part number and board customer. Each
                            ' pairing uses a list shifted by one, so these indexes must track the
                            ' item order of those lists.
                            If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12283A" Then
                                If Board.Customer = "NORRANO" Then
                                    cboIMONFunction.SelectedIndex = 5 'Customer-specific customization
                                Else : cboIMONFunction.SelectedIndex = 4
                                End If
                            Else
                                If Board.Customer = "NORRANO" Then
                                    cboIMONFunction.SelectedIndex = 6 'Customer-specific customization
                                Else : cboIMONFunction.SelectedIndex = 5
                                End If
                            End If
                    End Select
            End Select
            ' Runs after every combo change so the LPM group tracks the current function choices.
            Action_38_5()
            'Set the flag for 'not written to device.'
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Check boxes only mark the form as unwritten. They are not validated here.
    ''' </summary>
    Private Sub chk_CheckedChanged(sender As Object, e As EventArgs) Handles chkFault1LoopBSelected.CheckedChanged, chkFault2LoopBSelected.CheckedChanged, chkLPMLoopB.CheckedChanged, chkLPMLoopA.CheckedChanged, chkFault1LoopASelected.CheckedChanged, chkFault2LoopASelected.CheckedChanged
        If FormLoaded = True Then
            'Set the flag for 'not written to device.'
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    '===========================================================================
    '                           RefreshForm Sub
    '===========================================================================
    ' RefreshForm Sub fills the values in the Form with
    ' the values in the corresponding register objects in the current device.

    Private Sub RefreshForm()
        ' Unlike the tick handler, this method has no -1 check, so a valid device must already be
        ' selected when it is called.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        ' Make sure that the form title 'sees' which device it's currently connected to in the main window.
        If Use8BitAddress Then
            Text = "Multi Function - " & "0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
        Else
            Text = "Multi Function - " & "0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        End If

        ' If the NUM Phase configuration is less than 2, then we can assume that 
        ' loop B of LPM is not present.
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX) = 0 Then
            chkLPMLoopB.Enabled = False
            chkFault1LoopBSelected.Enabled = False
            chkFault2LoopBSelected.Enabled = False
            cboVrEnSelectionLoopB.Enabled = False
            ' The error is cleared because CheckErrors reads ErrorProvider1 on disabled controls
            ' too. A stale message would otherwise keep Write disabled.
            SetError(cboVrEnSelectionLoopB, "")
        Else
            chkLPMLoopB.Enabled = True
            chkFault1LoopBSelected.Enabled = True
            chkFault2LoopBSelected.Enabled = True
            cboVrEnSelectionLoopB.Enabled = True
        End If

        ' Only each page's direct children are tested for Enabled, and a disabled child is not
        ' refreshed. The groups that the part-number settings below disable are enabled first, so
        ' that they hold this device's values.
        grpBVREN.Enabled = True
        grpPINALERT.Enabled = True
        grpFAULT2.Enabled = True
        grpFAULT1.Enabled = True
        For Each tp As TabPage In Me.tbcTopLevel.TabPages
            For Each ctlItem As Control In tp.Controls
                If ctlItem.Enabled = True Then
                    RefreshForm(ctlItem)
                End If
            Next
        Next

        ' Runs after the combos are filled so the LPM group matches the loaded functions.
        Action_38_5()
        cboPinAlertPolarity.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PIN_ALERT_FLIP)
        cboPinAlertDrive.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PIN_ALERT_DRIVE_EN)

        cboSmbAlertPolarity.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.SMB_ALERT_FLIP)
        cboSmbAlertDrive.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.SMB_ALERT_DRIVE_EN)

        ' Enables groups per listed part number. Any part number not listed gets all four groups
        ' enabled.
        Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber

            Case "XDPE12284A", "XDPE12254A"
                grpBVREN.Enabled = False
                grpPINALERT.Enabled = True
                grpFAULT2.Enabled = False
                grpFAULT1.Enabled = True

            Case "XDPE12283A"
                grpBVREN.Enabled = False
                grpPINALERT.Enabled = False
                grpFAULT2.Enabled = False
                grpFAULT1.Enabled = True

            Case "XDPE12250A"
                grpBVREN.Enabled = True
                grpPINALERT.Enabled = True
                grpFAULT2.Enabled = False
                grpFAULT1.Enabled = False

            Case Else
                grpBVREN.Enabled = True
                grpPINALERT.Enabled = True
                grpFAULT2.Enabled = True
                grpFAULT1.Enabled = True

        End Select


    End Sub

    Private Sub Action_38_5()
        ' AndAlso binds tighter than Or, so each clause reads SelectedItem only when that combo
        ' has a selection. Or does not short-circuit, so every combo is tested. Matching is on the
        ' display text "LPM#", so renaming that item changes the result.
        If cboBvrReadyFunction.SelectedIndex <> -1 AndAlso cboBvrReadyFunction.SelectedItem.ToString = "LPM#" Or _
            (cboPinAlertFunction.SelectedIndex <> -1 AndAlso cboPinAlertFunction.SelectedItem.ToString = "LPM#") Or _
            (cboFault2Function.SelectedIndex <> -1 AndAlso cboFault2Function.SelectedItem.ToString = "LPM#") Or _
            (cboSmbAlertFunction.SelectedIndex <> -1 AndAlso cboSmbAlertFunction.SelectedItem.ToString = "LPM#") Then
            grpLPMOutputSelection.Enabled = True
        Else : grpLPMOutputSelection.Enabled = False
        End If
    End Sub

#End Region

End Class
