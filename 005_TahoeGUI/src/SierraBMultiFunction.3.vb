' Backs a form for the multi-function pin settings of the selected device. It checks those
' settings, controls which parts of the form are enabled, and reloads values from the device
' registers. A repeating timer tick copies the selected group and device from GlobalVariables,
' sets the title, and runs the cross-field checks. It then calls CheckErrors to decide whether
' Write is allowed. Blocking problems go on ErrorProvider1 and notices go on WarningProvider. Only
' ErrorProvider1 blocks a write. The change handlers stay idle until FormLoaded is set, and then
' mark the Write button with an asterisk. RefreshForm reloads the controls, and Action_38_5
' decides whether the LPM output group is enabled.
Imports TahoeGUI.UsbCommandModule
Imports TahoeGUI.SierraBRegisterModule
Imports TahoeGUI.GlobalVariables

Partial Public Class SierraBMultiFunction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Revalidates the whole form on each tick. The timer is stopped for the pass and restarted at
    ''' the end, so the next interval is counted from when this pass finishes.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(sender As Object, e As EventArgs) _
    Handles tmrErrorProvider.Tick

        tmrErrorProvider.Stop()
        ' The indices are copied on every tick, so the form follows whichever device is selected
        ' in the main window.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then

            If GlobalVariables.Use8BitAddress Then
                ' In 8-bit mode the stored address is doubled before display. For example, 0x40 is
                ' shown as "0x80". PadLeft keeps at least two hex digits, so 5 becomes "05".
                Me.Text = "Multi Function - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Multi Function - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If

            ' The mark is a warning, not an error. CheckErrors reads only ErrorProvider1, so this
            ' warning never disables Write.
            If (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.DRIVER_ID_EN) = 1 And cboFault1Function.SelectedIndex <> 0) Then
                SetWarning(cboFault1Function, "Fault 1 can't be used if driver_id_en is set ")
            Else
                SetWarning(cboFault1Function, Nothing)
            End If
            ' The item text is compared only when both combos have a selection. Choosing
            ' "MP_BVREN" for loop B ties the BVREN pin to the BVR_EN function, so any other
            ' function on that pin is a blocking error.
            If cboVrEnSelectionLoopB.SelectedIndex >= 0 And cboBvrEnFunction.SelectedIndex >= 0 Then
                If cboVrEnSelectionLoopB.SelectedItem.ToString = "MP_BVREN" And cboBvrEnFunction.SelectedItem.ToString <> "BVR_EN" Then
                    SetError(cboBvrEnFunction, "BVREN already selected as VR_EN signal. Please change in VR_EN if a different function is wanted")
                Else
                    SetError(cboBvrEnFunction, Nothing)
                End If
            Else
                ' If either combo has no selection, only the empty one is marked. An earlier mark
                ' on the other combo is left as it is.
                If cboVrEnSelectionLoopB.SelectedIndex = -1 Then
                    SetError(cboVrEnSelectionLoopB, "Select a valid item")
                End If
                If cboBvrEnFunction.SelectedIndex = -1 Then
                    SetError(cboBvrEnFunction, "Select a valid item")
                End If
            End If
        End If

        ' The branches run in order: no device, then errors, then lost communication, then normal.
        ' A form with errors therefore shows the error message even while communication is down.
        If SelectedDeviceIndex = -1 Then
            ' Only the top-level controls are switched. In Windows Forms, children of a disabled
            ' container also report Enabled = False.
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")

        ElseIf CheckErrors() Then
            ' Re-enabling the top-level controls does not undo Enabled = False set directly on
            ' inner controls. That happens, for example, when a function handler disables the
            ' polarity and drive combos.
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)

        ElseIf GlobalVariables.OnLineMode And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

        Else
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = True
            Next
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If

        tbcTopLevel.Refresh()
        tmrErrorProvider.Start()


    End Sub

    ''' <summary>
    ''' Returns True if any control under any top-level tab page has a non-empty ErrorProvider1
    ''' message. Each page's Tag is reset to 0 and then set to 1 if one of its controls holds an
    ''' error. The flag e is passed ByRef and never reset, so once True it stays True for the rest
    ''' of the pages.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim pg As TabPage
        Dim e As Boolean = False
        Dim TabHasError As Boolean = False
        For Each pg In tbcTopLevel.TabPages
            pg.Tag = 0
            For Each ctrlinList As Control In pg.Controls
                CheckErrors(ctrlinList, e, TabHasError)

                ' TabHasError is cleared after each control. The page Tag is only ever raised to 1
                ' here, so one faulty control keeps the page flagged.
                If TabHasError Then
                    pg.Tag = 1
                End If
                TabHasError = False
            Next
        Next

        Return e

    End Function

    ''' <summary>
    ''' Walks the controls recursively. A nested TabControl gets a flag per inner page, and any
    ''' inner error also raises the caller's tabError. Type matching is exact, so a Panel or a
    ''' subclass of GroupBox goes to the leaf branch, and only that control's own message is read,
    ''' not its children's.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim controlType As Type
        Dim tControl As TabControl
        Dim tabPage As TabPage
        Dim grp As GroupBox
        Dim ControlTabHasError As Boolean
        controlType = controlItem.GetType

        If controlType Is GetType(TabControl) Then

            tControl = DirectCast(controlItem, TabControl)
            For Each tabPage In tControl.TabPages
                ControlTabHasError = False
                tabPage.Tag = 0
                For Each child As Control In tabPage.Controls
                    CheckErrors(child, formError, ControlTabHasError)
                Next child
                If ControlTabHasError Then
                    tabPage.Tag = 1
                    tabError = True
                End If
            Next

        ElseIf controlType Is GetType(TabPage) Then

            tabPage = DirectCast(controlItem, TabPage)

            For Each child As Control In tabPage.Controls
                CheckErrors(child, formError, tabError)
            Next child

        ElseIf controlType Is GetType(GroupBox) Then
            grp = DirectCast(controlItem, GroupBox)
            For Each child As Control In grp.Controls
                CheckErrors(child, formError, tabError)
            Next child
        Else
            Dim Err As String = ""

            Err = ErrorProvider1.GetError(controlItem)

            ' Disabled controls, including those under a disabled group, lose both their error and
            ' their warning. A disabled section therefore never blocks Write. Err is re-read so it
            ' becomes empty.
            If controlItem.Enabled = False Then
                SetError(controlItem, "")
                SetWarning(controlItem, "")
                Err = ErrorProvider1.GetError(controlItem)

            End If

            If Err.Length > 0 Then
                tabError = True
                formError = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Applies a 5-pixel padding and middle-right alignment to every descendant of the given
    ''' collection, depth first.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As System.Windows.Forms.Control.ControlCollection)
        For Each ctrl As Control In controls
            Provider.SetIconPadding(ctrl, 5)
            Provider.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctrl.Controls)
        Next

    End Sub

    ''' <summary>
    ''' With clearChildren set, only the direct children are cleared, because the recursive call
    ''' passes False. DoEvents processes pending messages so the cleared icons redraw, but other
    ''' queued events can also run inside this call.
    ''' </summary>
    Private Sub ClearMessages(ByRef targetControl As Control, Optional clearChildren As Boolean = False)
        'Changes to this routine must also be made to 
        'SetError() and SetWarning

        SetError(targetControl, "")
        SetWarning(targetControl, "")
        Application.DoEvents()

        If clearChildren AndAlso targetControl.HasChildren Then
            For Each ctrl As Control In targetControl.Controls
                ClearMessages(ctrl, False)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Appends every non-empty error under the collection to the caller's list, parent before its
    ''' children, without clearing the list first.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(
        ByVal provider As ErrorProvider, ByVal controls As System.Windows.Forms.Control.ControlCollection,
        ByVal errors As List(Of String))

        Dim error_ As String
        For Each ctl As Control In controls
            error_ = provider.GetError(ctl)
            If error_.Length > 0 Then
                errors.Add(error_)
            End If
            ErrorProviderErrorsList(provider, ctl.Controls, errors)
        Next

    End Sub

    Private Function GetError(ByVal sender As Object) As String
        Return Me.ErrorProvider1.GetError(sender)
    End Function

    ''' <summary>
    ''' Passing "" or Nothing removes the error icon from the control.
    ''' </summary>
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub

    ''' <summary>
    ''' A separate provider keeps warnings apart from errors, so CheckErrors, which reads only
    ''' ErrorProvider1, ignores them.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(sender, warningString)
    End Sub

    ''' <summary>
    ''' Maps each combo's Name to the register field it stands for. There are 24 entries. The loop B
    ''' VR_EN combo, the check boxes and the fault mapping lists have no entry here.
    ''' </summary>
    Private Sub BuildControlDictionary()

        ControlDictionary.Add(cboBvrReadyFunction.Name, SierraB.GP0_PAD_SEL)
        ControlDictionary.Add(cboBvrReadyPolarity.Name, SierraB.GP0_FLIP)
        ControlDictionary.Add(cboBvrReadyDrive.Name, SierraB.GP0_DRIVE_EN)
        ControlDictionary.Add(cboBvrEnFunction.Name, SierraB.GP1_PAD_SEL)
        ControlDictionary.Add(cboBvrEnPolarity.Name, SierraB.GP1_FLIP)
        ControlDictionary.Add(cboBvrEnDrive.Name, SierraB.GP1_DRIVE_EN)
        ControlDictionary.Add(cboVrEnSelectionLoopA.Name, SierraB.LP0_VR_EN_SEL)
        ControlDictionary.Add(cboFault2Function.Name, SierraB.FAULT2_PAD_SEL)
        ControlDictionary.Add(cboFault2Polarity.Name, SierraB.FAULT2_FLIP)
        ControlDictionary.Add(cboFault2Drive.Name, SierraB.FAULT2_DRIVE_EN)
        ControlDictionary.Add(cboFault1Function.Name, SierraB.FAULT1_PAD_SEL)
        ControlDictionary.Add(cboFault1Polarity.Name, SierraB.FAULT1_FLIP)
        ControlDictionary.Add(cboFault1Drive.Name, SierraB.FAULT1_DRIVE_EN)
        ControlDictionary.Add(cboIMONFunction.Name, SierraB.IMON_PAD_SEL)
        ControlDictionary.Add(cboIMONPolarity.Name, SierraB.IMON_FLIP)
        ControlDictionary.Add(cboIMONDrive.Name, SierraB.IMON_DRIVE_EN)
        ControlDictionary.Add(cboPinAlertFunction.Name, SierraB.PIN_ALERT_PAD_SEL)
        ControlDictionary.Add(cboPinAlertPolarity.Name, SierraB.PIN_ALERT_FLIP)
        ControlDictionary.Add(cboPinAlertDrive.Name, SierraB.PIN_ALERT_DRIVE_EN)
        ControlDictionary.Add(cboSmbAlertFunction.Name, SierraB.SMB_ALERT_PAD_SEL)
        ControlDictionary.Add(cboSmbAlertPolarity.Name, SierraB.SMB_ALERT_FLIP)
        ControlDictionary.Add(cboSmbAlertDrive.Name, SierraB.SMB_ALERT_DRIVE_EN)
        ControlDictionary.Add(cboFault1Persistence.Name, SierraB.FAULT1_SEL)
        ControlDictionary.Add(cboFault2Persistence.Name, SierraB.FAULT2_SEL)

    End Sub

    ''' <summary>
    ''' Unlike the other handlers, this one does not check FormLoaded, so it marks unsaved changes
    ''' even during loading.
    ''' </summary>
    Private Sub lstFaultSignalMapping_SelectedIndexChanged(sender As Object, e As EventArgs) _
    Handles lstFault1SignalMapping.SelectedIndexChanged, lstFault2SignalMapping.SelectedIndexChanged
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' Shared handler for every listed combo. It does nothing until FormLoaded is set, so loading
    ''' values neither marks changes nor cascades. It marks an empty selection as an error, then
    ''' applies the rules for the combo that changed. It finishes by recomputing the LPM group and
    ''' marking Write with an asterisk.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(sender As Object, e As EventArgs) _
    Handles cboBvrReadyFunction.SelectedIndexChanged, cboBvrReadyPolarity.SelectedIndexChanged, cboBvrReadyDrive.SelectedIndexChanged, cboBvrEnFunction.SelectedIndexChanged, cboBvrEnPolarity.SelectedIndexChanged,
        cboBvrEnDrive.SelectedIndexChanged, cboVrEnSelectionLoopB.SelectedIndexChanged, cboVrEnSelectionLoopA.SelectedIndexChanged, cboFault1Drive.SelectedIndexChanged,
        cboFault1Polarity.SelectedIndexChanged, cboFault1Function.SelectedIndexChanged, cboFault2Drive.SelectedIndexChanged, cboFault2Polarity.SelectedIndexChanged, cboFault2Function.SelectedIndexChanged, cboIMONDrive.SelectedIndexChanged, cboIMONPolarity.SelectedIndexChanged, cboIMONFunction.SelectedIndexChanged, cboPinAlertDrive.SelectedIndexChanged, cboPinAlertPolarity.SelectedIndexChanged, cboPinAlertFunction.SelectedIndexChanged, cboFault2Persistence.SelectedIndexChanged, cboFault1Persistence.SelectedIndexChanged,
        cboSmbAlertDrive.SelectedIndexChanged, cboSmbAlertPolarity.SelectedIndexChanged, cboSmbAlertFunction.SelectedIndexChanged

        Dim c As ComboBox
        Dim Err As String = ""


        If FormLoaded Then
            c = DirectCast(sender, ComboBox)
            If c.SelectedIndex = -1 Then
                Err = "Select a valid item"
            Else
                Err = ""
            End If
            SetError(c, Err)

            Select Case c.Name
                Case cboBvrReadyFunction.Name
                    ' The LPM group is disabled here, and Action_38_5 at the end of the handler
                    ' enables it again if any watched function is "LPM#".
                    grpLPMOutputSelection.Enabled = False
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
                    ' Indices 0, 3 and 5 disable polarity and drive. Every other index enables
                    ' them.
                    If cboPinAlertFunction.SelectedIndex = 0 Or cboPinAlertFunction.SelectedIndex = 3 Or cboPinAlertFunction.SelectedIndex = 5 Then
                        cboPinAlertPolarity.Enabled = False
                        cboPinAlertDrive.Enabled = False
                    Else
                        cboPinAlertPolarity.Enabled = True
                        cboPinAlertDrive.Enabled = True
                    End If

                    ' Setting SelectedIndex raises this handler again for those combos. The
                    ' register value is used directly as the index, so it must be below the item
                    ' count, or the ComboBox throws.
                    cboPinAlertPolarity.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIN_ALERT_FLIP)
                    cboPinAlertDrive.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIN_ALERT_DRIVE_EN)

                Case cboSmbAlertFunction.Name
                    If cboSmbAlertFunction.SelectedIndex = 0 Or cboSmbAlertFunction.SelectedIndex = 1 Then
                        cboSmbAlertPolarity.Enabled = False
                        cboSmbAlertDrive.Enabled = False
                    Else
                        cboSmbAlertPolarity.Enabled = True
                        cboSmbAlertDrive.Enabled = True
                    End If

                    cboSmbAlertPolarity.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SMB_ALERT_FLIP)
                    cboSmbAlertDrive.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SMB_ALERT_DRIVE_EN)
                Case cboIMONFunction.Name
                    If cboIMONFunction.SelectedIndex >= 0 Then
                        ' The decision is made on the item text, not the index.
                        If cboIMONFunction.SelectedItem.ToString = "Unused" Or cboIMONFunction.SelectedItem.ToString = "Loop A Iout" Then
                            cboIMONPolarity.Enabled = False
                            cboIMONDrive.Enabled = False
                        Else
                            cboIMONPolarity.Enabled = True
                            cboIMONDrive.Enabled = True

                        End If
                    Else
                        SetError(cboIMONFunction, "Select a valid Item")
                    End If

                    CheckLoopBVREN()
                    ' Loop B's list is filled only once, with the presence of "AVR_EN" as the
                    ' guard. Adding items leaves the current selection unchanged.
                    If Not cboVrEnSelectionLoopB.Items.Contains("AVR_EN") Then
                        cboVrEnSelectionLoopB.Items.Add("AVR_EN")
                        cboVrEnSelectionLoopB.Items.Add("MP_BVRRDY")
                        cboVrEnSelectionLoopB.Items.Add("MP_BVREN")
                        cboVrEnSelectionLoopB.Items.Add("MP_FAULT2")
                        cboVrEnSelectionLoopB.Items.Add("MP_FAULT1")
                        cboVrEnSelectionLoopB.Items.Add("MP_IMON")
                    End If

                Case cboVrEnSelectionLoopB.Name
                    ' Choosing an MP_ source for loop B sets that pin's function combo to
                    ' "BVR_EN". That can raise this handler for the pin's combo, so its case then
                    ' runs too.
                    If c.SelectedIndex >= 0 Then
                        Select Case c.SelectedItem.ToString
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
                        End Select
                    Else
                        SetError(c, "Select a valid Item")
                    End If
            End Select
            Action_38_5()
            btnWrite.Text = "Write to device*"
        End If

    End Sub

    Private Sub chk_CheckedChanged(sender As Object, e As EventArgs) _
    Handles chkLPMLoopB.CheckedChanged, chkLPMLoopA.CheckedChanged, chkFault2LoopBSelected.CheckedChanged,
    chkFault2LoopASelected.CheckedChanged, chkFault1LoopBSelected.CheckedChanged, chkFault1LoopASelected.CheckedChanged
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub RefreshForm()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ' Any exception in this block is caught, and its message is marked on the Refresh button until
        ' a refresh goes through. A failure partway leaves earlier controls updated and later ones
        ' unchanged.
        Try
            SetError(btnRefresh, "")

            If SelectedDeviceIndex <> -1 Then

                If GlobalVariables.Use8BitAddress Then
                    Me.Text = "Multi Function - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
                Else
                    Me.Text = "Multi Function - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
                End If

                ' When LP1_NPH_MAX reads 0, the loop B controls are disabled and the VR_EN error
                ' is cleared. Disabled controls are then skipped by the refresh loop below, and
                ' CheckErrors clears their messages.
                If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_MAX) = 0 Then
                    chkLPMLoopB.Enabled = False
                    chkFault1LoopBSelected.Enabled = False
                    chkFault2LoopBSelected.Enabled = False
                    cboVrEnSelectionLoopB.Enabled = False
                    SetError(cboVrEnSelectionLoopB, "")
                Else
                    chkLPMLoopB.Enabled = True
                    chkFault1LoopBSelected.Enabled = True
                    chkFault2LoopBSelected.Enabled = True
                    cboVrEnSelectionLoopB.Enabled = True
                End If

                ' Only controls that are enabled at this moment are refreshed from registers. The
                ' groups that the part-number settings below disable are enabled first, so that
                ' they hold this device's values.
                grpBVREN.Enabled = True
                grpPINALERT.Enabled = True
                grpFAULT2.Enabled = True
                grpFAULT1.Enabled = True
                ' Only the direct children of each page are passed on, and only if they are
                ' enabled at this moment.
                For Each Page As TabPage In tbcTopLevel.TabPages
                    For Each ctrl As Control In Page.Controls
                        If ctrl.Enabled = True Then
                            RefreshForm(ctrl)
                        End If
                    Next ctrl
                Next Page

                ' Recomputed after the combos are loaded, because FormLoaded may suppress the
                ' handler that would otherwise do it.
                Action_38_5()

                ' Polarity and drive for PIN_ALERT and SMB_ALERT are always reloaded, whatever
                ' enabled state the function handlers left them in.
                cboPinAlertPolarity.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIN_ALERT_FLIP)
                cboPinAlertDrive.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIN_ALERT_DRIVE_EN)
                cboSmbAlertPolarity.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SMB_ALERT_FLIP)
                cboSmbAlertDrive.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SMB_ALERT_DRIVE_EN)

                ' Only the four groups are switched here. Part numbers not listed enable all four.
                ' The timer pass touches only top-level controls, so these group states persist
                ' between ticks.
                Select Case GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber

                    Case "XDPE12254B", "XDPE12254C", "XDPE12284B", "XDPE12284C"
                        grpBVREN.Enabled = False
                        grpPINALERT.Enabled = True
                        grpFAULT2.Enabled = False
                        grpFAULT1.Enabled = True
                    Case "XDPE12283B", "XDPE12283C"
                        grpBVREN.Enabled = False
                        grpPINALERT.Enabled = False
                        grpFAULT2.Enabled = False
                        grpFAULT1.Enabled = True
                    Case "XDPE12250B", "XDPE12250C"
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
            End If
        Catch ex As Exception
            SetError(btnRefresh, ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Enables the LPM output group only when the BVR ready, PIN_ALERT, FAULT2 or SMB_ALERT
    ''' function text is "LPM#". FAULT1 and IMON are not checked. AndAlso skips reading SelectedItem
    ''' when the index is -1. For example, PIN_ALERT set to "LPM#" enables the group whatever the
    ''' others show.
    ''' </summary>
    Private Sub Action_38_5()
        If (cboBvrReadyFunction.SelectedIndex <> -1 AndAlso cboBvrReadyFunction.SelectedItem.ToString = "LPM#") Or
            (cboPinAlertFunction.SelectedIndex <> -1 AndAlso cboPinAlertFunction.SelectedItem.ToString = "LPM#") Or
           (cboFault2Function.SelectedIndex <> -1 AndAlso cboFault2Function.SelectedItem.ToString = "LPM#") Or (cboSmbAlertFunction.SelectedIndex <> -1 AndAlso cboSmbAlertFunction.SelectedItem.ToString = "LPM#") Then


            grpLPMOutputSelection.Enabled = True


        Else
            grpLPMOutputSelection.Enabled = False
        End If
    End Sub

End Class
