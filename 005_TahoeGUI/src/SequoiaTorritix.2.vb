' Edits a set of device registers for the device selected in the main window, using numeric, combo
' and check box controls. Load pads the error and warning icons, maps control names to register
' objects, and fills the controls with RefreshForm. It sets FormLoaded only after that, so the
' guarded change handlers ignore the initial fill. A timer that restarts itself re-reads the
' selected group and device indexes from GlobalVariables, updates the title, and decides which
' controls are enabled and which warnings show, using CheckErrors to scan ErrorProvider1. Writing
' calls UpdateRegisters and raises the "Sequoia" property change, the same name that makes this
' form run RefreshForm. A user close only hides the form, and showing it again refreshes it.
Partial Public Class SequoiaTorritix
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs RefreshForm only for the "Sequoia" property name; changes to any other property on
    ''' RegisterUpdate are ignored.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If (e.PropertyName = "Sequoia") Then
            RefreshForm()
        End If
    End Sub

    Private Sub SequoiaTorritix_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' The form is hidden rather than closed, so this re-reads the controls each time it is
        ' shown again; FormLoaded keeps it from running before Load has built the control
        ' dictionary and done its first fill.
        If (Me.Visible And FormLoaded) Then
            RefreshForm()
        End If
    End Sub

    Private Sub SequoiaSVI2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Establish the error provider icon padding
        Me.setIconPadding(Me.ErrorProvider1, Me.ErrorProvider1.ContainerControl.Controls)
        Me.setIconPadding(Me.WarningProvider, Me.ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(Me.btnWrite, 5)

        'Assign all the controls to a dictionary for look-up
        Me.BuildControlDictionary()

        'Set the form's values
        Me.RefreshForm()

        'Start the error provider
        tmrErrorProvider.Start()
        ' Set last, after RefreshForm has filled the controls, so the change handlers that test
        ' FormLoaded do not mark the write button as changed during the initial fill.
        FormLoaded = True
    End Sub

    Protected Overrides ReadOnly Property CreateParams As System.Windows.Forms.CreateParams
        Get
            Dim CP As System.Windows.Forms.CreateParams = MyBase.CreateParams
            ' ORs one extended window style bit into the parameters built by the base form,
            ' keeping every other bit as it was.
            CP.ExStyle = CP.ExStyle Or &H2000000
            Return CP
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        'This is required for MDI forms, otherwise the main form becomes hidden when closing this form.
        'Prevent form from being closed by user
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            ' Cancels any close that is not a Windows shutdown, an Application.Exit call or an
            ' owner closing; for those three reasons Cancel is left unchanged.
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)

        ' Hide runs whether or not the close was cancelled, so a user close leaves the form alive
        ' but invisible, ready for VisibleChanged to refresh it when shown.
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        'Write all register values to the device
        UpdateRegisters()
        ' Raises the same "Sequoia" name that RegisterUpdate_Event responds to, so any listener
        ' keyed on that name re-reads the register values after the write.
        frmMain.NotifyPropertyChanged("Sequoia")
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        'Refresh all values to the devices default values
        RefreshForm()
        ' Clears the write button's error and removes the trailing asterisk that the edit handlers
        ' add.
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    Private Sub tmrErrorProvider_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' Stopped at the start and started again at the end, so the next tick is timed from the
        ' end of this pass rather than from its start.
        tmrErrorProvider.Stop()

        ' Re-read on every tick so a device or group change in the main window is picked up
        ' without any event.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then
            'This section will ensure if user changes device, the title gets updated
            If Use8BitAddress Then
                ' In 8-bit mode the address is doubled before formatting, then padded to two hex
                ' digits; for example address 5 shows as 0x0A, and as 0x05 in 7-bit mode.
                Me.Text = "Torritix - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Torritix - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
            Dim fault1Pad_sel As Integer
            fault1Pad_sel = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT1_PAD_SEL)
            'Display warning if Fault Pin and Driver ID ckeck box are both enabled
            If chkEnableDriverID.Checked = True And fault1Pad_sel <> 0 Then
                ' Only a warning, so it does not disable writing; any nonzero pad selection counts
                ' as the fault pin being in use.
                SetWarning(chkEnableDriverID, "Driver ID cna't be enabled if Fault 1 pin is used ")
            Else
                SetWarning(chkEnableDriverID, Nothing)
            End If


        End If

        'First determine if we're online and our device is selected.
        If SelectedDeviceIndex = -1 Then
            'Disable the whole tab if we are offline or no device is selected
            For Each ctl As Control In Me.Controls
                ' With no device selected, every top-level control is disabled, the buttons
                ' included, and both buttons get a warning pointing to the main window.
                ctl.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() Then
            For Each ctl As Control In Me.Controls
                ctl.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)

        ElseIf OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
            For Each ctl As Control In Me.Controls
                ctl.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            Dim ctl As Control
            For Each ctl In Me.Controls
                ' Loop B scaling is enabled only while LP1_NPH_MAX is nonzero; every other
                ' top-level control is enabled.
                If (ctl.Name = Me.cboLoopBScaling.Name) Then    'Only to enable Loop B when in dual loop mode

                    If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX) <> 0 Then
                        ctl.Enabled = True
                    Else
                        ctl.Enabled = False
                    End If
                Else
                    ctl.Enabled = True
                End If


                If (ctl.Name = Me.nudLoopALoadline.Name) Or (ctl.Name = Me.nudLoopBLoadline.Name) Then
                    ' Same limit rule as RefreshForm: SVI2_ENABLE_CFG equal to 1 caps both
                    ' loadline boxes at 2.4902, and any other value caps them at 19.99.
                    If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SVI2_ENABLE_CFG) = 1 Then
                        nudLoopALoadline.Maximum = 2.4902D
                        nudLoopBLoadline.Maximum = 2.4902D
                    Else
                        nudLoopALoadline.Maximum = 19.99D
                        nudLoopBLoadline.Maximum = 19.99D
                    End If
                End If

            Next
            ' Both buttons lose their warnings only on this branch, where a device is selected,
            ' there are no errors and communication is fine.
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If

        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' Walks the top-level controls and returns True when any control reached by the walk has error
    ''' text in ErrorProvider1; the tab flag is gathered but not part of the result.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        CheckErrors = False

        Dim d As Boolean = False
        Dim t As Boolean = False
        For Each ctl As Control In Me.Controls
            Me.CheckErrors(ctl, d, t)
        Next
        Return d

    End Function

    ''' <summary>
    ''' Descends only into TabControl pages and GroupBox children, matched by exact type, so
    ''' subclasses and other containers such as panels are tested as single controls. Warnings set
    ''' through WarningProvider are never counted.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim ctlType As Type = controlItem.GetType

        If ctlType = GetType(TabControl) Then
            Dim tc As TabControl = DirectCast(controlItem, TabControl)
            For Each page As TabPage In tc.TabPages
                Dim hasError As Boolean = False
                ' Each page's Tag is reset to 0 on every scan and set to 1 when any control under
                ' it has an error; that page result is then ORed into the caller's tab flag.
                page.Tag = 0
                For Each ctl As Control In page.Controls
                    Me.CheckErrors(ctl, formError, hasError)
                Next
                If hasError = True Then
                    page.Tag = 1
                    tabError = True
                End If
            Next
        ElseIf ctlType = GetType(GroupBox) Then
            Dim gb As GroupBox = DirectCast(controlItem, GroupBox)
            For Each ctl As Control In gb.Controls
                Me.CheckErrors(ctl, formError, tabError)
            Next
        Else
            ' GetError gives an empty string when no error is set, so a nonzero length means an
            ' error message is present.
            If ErrorProvider1.GetError(controlItem).Length > 0 Then
                tabError = True
                formError = True
            End If
        End If
    End Sub

    'This sub ensures the icons are formatted the same throughout the form, while giving them 
    'a little more space from the control to which they are linked.
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        ' Depth-first over the whole tree, so controls nested in group boxes and tab pages get the
        ' same 5-pixel padding and middle-right alignment.
        For Each c As Control In controls
            Provider.SetIconPadding(c, 5)
            Provider.SetIconAlignment(c, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, c.Controls)
        Next
    End Sub

    'This function will look for all errors set by a specified ErrorProvider
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        ' Collects messages parent first, then its children, appending to the caller's list;
        ' controls with no error add nothing.
        For Each c As Control In controls
            Dim err As String = provider.GetError(c)
            If err.Length > 0 Then
                errors.Add(err)
            End If

            ErrorProviderErrorsList(provider, c.Controls, errors)
        Next
    End Sub

    'Shortcuts to getError and setError
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ' A Nothing sender is skipped rather than passed to the provider; callers clear an error
        ' by passing an empty string.
        If sender IsNot Nothing Then
            ErrorProvider1.SetError(sender, errorString)
        End If
    End Sub

    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        If sender IsNot Nothing Then
            ' Uses WarningProvider, so warnings show apart from errors and are not seen by
            ' CheckErrors; callers clear a warning by passing Nothing or an empty string.
            WarningProvider.SetError(sender, warningString)
        End If
    End Sub

    Private Sub BuildControlDictionary()
        'This function builds a dictionary of all the windows controls and their register object.
        ' Each control will have the same name as the register, with instance names to distinguish them.
        ' And more often than not there is a loop in a register. The best practice in this case is to have
        ' the loop be the last separate part of the name.
        ControlDictionary.Add(Me.nudLoopAIoffset.Name, Sequoia.IOFFSET_ALT)
        ControlDictionary.Add(Me.nudLoopAIsenGain.Name, Sequoia.APC_ALT)
        ControlDictionary.Add(Me.nudLoopAIsenGainTc.Name, Sequoia.DCR_TCOMP_ALT)
        ControlDictionary.Add(Me.chkDriverId3v3.Name, Sequoia.DRID_SEL)    'For group checkbox
        ControlDictionary.Add(Me.chkDriverId2v1.Name, Sequoia.DRID_SEL)
        ControlDictionary.Add(Me.chkDriverId1v2.Name, Sequoia.DRID_SEL)
        ControlDictionary.Add(Me.chkDriverId0V.Name, Sequoia.DRID_SEL)
        ControlDictionary.Add(Me.nudLoopAGainAdjust.Name, Sequoia.DR_NL_GAIN_ALT)
        ControlDictionary.Add(Me.nudLoopACondition.Name, Sequoia.DR_NL_KNEE_ALT)
        ControlDictionary.Add(Me.chkEnableDriverID.Name, Sequoia.DRID_MEAS_EN)
        ControlDictionary.Add(Me.cboLoopAScaling.Name, Sequoia.LP0_LOADLINE_SCALE)
        ControlDictionary.Add(Me.cboLoopBScaling.Name, Sequoia.LP1_LOADLINE_SCALE)
        ControlDictionary.Add(Me.nudLoopALoadline.Name, Sequoia.LP0_KAVP)
        ControlDictionary.Add(Me.nudLoopBLoadline.Name, Sequoia.LP1_KAVP)
        ControlDictionary.Add(Me.txtLoopAScalingEff.Name, Sequoia.LP0_LL_SCALE_PMB)
        ControlDictionary.Add(Me.txtLoopBScalingEff.Name, Sequoia.LP1_LL_SCALE_PMB)
        ControlDictionary.Add(Me.txtLoopALoadlineEff.Name, Sequoia.LP0_KAVP_PMB)
        ControlDictionary.Add(Me.txtLoopBLoadlineEff.Name, Sequoia.LP1_KAVP_PMB)
        ControlDictionary.Add(Me.txtDriverID.Name, Sequoia.DRIVER_ID)
        ControlDictionary.Add(Me.nudLoopAKtrackOn.Name, Sequoia.LP0_KTRACK_ON)
        ControlDictionary.Add(Me.nudLoopAKtrackTr.Name, Sequoia.LP0_KTRACK_TR)
        ControlDictionary.Add(Me.nudLoopAKtrackHiz.Name, Sequoia.LP0_KTRACK_HIZ)
        ControlDictionary.Add(Me.nudLoopAKtrackOff.Name, Sequoia.LP0_KTRACK_OFF)
        ControlDictionary.Add(Me.nudLoopBKtrackOn.Name, Sequoia.LP1_KTRACK_ON)
        ControlDictionary.Add(Me.nudLoopBKtrackTr.Name, Sequoia.LP1_KTRACK_TR)
        ControlDictionary.Add(Me.nudLoopBKtrackHiz.Name, Sequoia.LP1_KTRACK_HIZ)
        ControlDictionary.Add(Me.nudLoopBKtrackOff.Name, Sequoia.LP1_KTRACK_OFF)
        ControlDictionary.Add(Me.nudLoopBCondition.Name, Sequoia.DR_NL_KNEE_ALT_LP1)
        ControlDictionary.Add(Me.nudLoopBGainAdjust.Name, Sequoia.DR_NL_GAIN_ALT_LP1)
        ControlDictionary.Add(Me.nudLoopBIsenGainTC.Name, Sequoia.DCR_TCOMP_ALT_LP1)
        ControlDictionary.Add(Me.nudLoopBIsenGain.Name, Sequoia.APC_ALT_LP1)
        ControlDictionary.Add(Me.nudLoopBIoffset.Name, Sequoia.IOFFSET_ALT_LP1)
        ControlDictionary.Add(Me.cboImonFunction.Name, Sequoia.IMON_PAD_SEL)
        ControlDictionary.Add(Me.cboImonPolarity.Name, Sequoia.IMON_FLIP)
        ControlDictionary.Add(Me.cboImonDrive.Name, Sequoia.IMON_DRIVE_EN)
        ControlDictionary.Add(Me.cboPhaseSelection.Name, Sequoia.TMUXB_SUBBLK)
    End Sub

    Private Sub cbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBScaling.SelectedIndexChanged, cboLoopAScaling.SelectedIndexChanged
        ' The FormLoaded check skips the initial fill done during Load.
        If FormLoaded Then
            Dim errString As String = ""
            Dim cbo As ComboBox = DirectCast(sender, ComboBox)
            ' A selection index of -1 sets the error; any valid selection clears it.
            If cbo.SelectedIndex = -1 Then
                errString = "Select a valid item"
            Else
                errString = ""
            End If

            ' The error is set on the combo's parent container, not on the combo itself.
            SetError(cbo.Parent, errString)
            ' The asterisk marks edits not yet written; btnRefresh removes it.
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nud_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAIoffset.ValueChanged, nudLoopAIsenGain.ValueChanged, nudLoopAIsenGainTc.ValueChanged, nudLoopAGainAdjust.ValueChanged, nudLoopACondition.ValueChanged, nudLoopALoadline.ValueChanged, nudLoopBLoadline.ValueChanged, nudLoopBIoffset.ValueChanged, nudLoopBIsenGain.ValueChanged, nudLoopBIsenGainTC.ValueChanged, nudLoopBGainAdjust.ValueChanged, nudLoopBCondition.ValueChanged, nudLoopBKtrackHiz.ValueChanged, nudLoopBKtrackOff.ValueChanged, nudLoopBKtrackOn.ValueChanged, nudLoopBKtrackTr.ValueChanged, nudLoopAKtrackHiz.ValueChanged, nudLoopAKtrackOff.ValueChanged, nudLoopAKtrackTr.ValueChanged, nudLoopAKtrackOn.ValueChanged
        If FormLoaded Then
            Dim nud As NumericUpDown = DirectCast(sender, NumericUpDown)
            btnWrite.Text = "Write to device*"
            ' Only the eight Ktrack boxes get the clamp warning. The test is strictly greater than
            ' 1, so 1.2 shows the warning and 1.000 clears it.
            If nud.Name = Me.nudLoopAKtrackOff.Name Or nud.Name = Me.nudLoopAKtrackTr.Name Or nud.Name = Me.nudLoopAKtrackHiz.Name Or nud.Name = Me.nudLoopAKtrackOn.Name Or nud.Name = Me.nudLoopBKtrackOff.Name Or nud.Name = Me.nudLoopBKtrackTr.Name Or nud.Name = Me.nudLoopBKtrackHiz.Name Or nud.Name = Me.nudLoopBKtrackOn.Name Then
                'If current value is mor than 1.000
                If nud.Value > 1 Then
                    SetWarning(nud, "This value is internally clamped to 1.000")
                Else
                    SetWarning(nud, "")
                End If
            End If

        End If
    End Sub

    Private Sub nud_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAIoffset.Leave, nudLoopAIsenGain.Leave, nudLoopAIsenGainTc.Leave, nudLoopAGainAdjust.Leave, nudLoopACondition.Leave, nudLoopALoadline.Leave, nudLoopBLoadline.Leave, nudLoopBIoffset.Leave, nudLoopBIsenGain.Leave, nudLoopBIsenGainTC.Leave, nudLoopBGainAdjust.Leave, nudLoopBCondition.Leave, nudLoopBKtrackHiz.Leave, nudLoopBKtrackOff.Leave, nudLoopBKtrackOn.Leave, nudLoopBKtrackTr.Leave, nudLoopAKtrackHiz.Leave, nudLoopAKtrackOff.Leave, nudLoopAKtrackTr.Leave, nudLoopAKtrackOn.Leave
        'Forces numeric up down back to the original numeric value
        Dim nud As NumericUpDown = DirectCast(sender, NumericUpDown)
        ' When the second child control's text is empty, it is refilled from the kept Value with
        ' DecimalPlaces digits; with 3 places the format becomes "0.000", so 0.5 shows as 0.500.
        If nud.Controls(1).Text = "" Then nud.Controls(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"c))
    End Sub

    Private Sub chk_CheckChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDriverId3v3.CheckedChanged, chkDriverId2v1.CheckedChanged, chkDriverId1v2.CheckedChanged, chkDriverId0V.CheckedChanged, chkEnableDriverID.CheckedChanged
        ' Unlike the combo and numeric handlers, this has no FormLoaded check, so any check change
        ' marks the write button.
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub RefreshForm()
        ' Takes the indexes fresh so the refresh targets whatever the main window has selected
        ' now, not what the last timer tick saw.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        'Refresh everything in the window. This includes the value of every control, the color to signify the 
        ' inherited state, and whether or not a parent control (combobox/radiobuttonlist) is set to use
        'its child value.
        Try
            'Update the window's display
            If SelectedDeviceIndex <> -1 Then
                If Use8BitAddress Then
                    ' Same title rule as the timer tick: the 8-bit form doubles the address before
                    ' the two-digit hex padding.
                    Me.Text = "Torritix - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
                Else
                    Me.Text = "Torritix - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
                End If

                'Only to enable loop B when board is configured as Dual Loop mode
                If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX) = 0 Then
                    grpLoopBLoadline.Enabled = False

                    For Each ctlB As Control In grpLoopBLoadline.Controls
                        ctlB.Enabled = False
                    Next

                    grpLoopBCurrentSense.Enabled = False
                Else
                    grpLoopBLoadline.Enabled = True

                    For Each ctlB As Control In grpLoopBLoadline.Controls
                        ctlB.Enabled = True
                    Next

                    grpLoopBCurrentSense.Enabled = True

                End If
                Dim registerList As New List(Of RegisterClass)
                registerList.Add(Sequoia.LP0_LL_SCALE_PMB)
                registerList.Add(Sequoia.LP0_KAVP_PMB)
                registerList.Add(Sequoia.LP1_LL_SCALE_PMB)
                registerList.Add(Sequoia.LP1_KAVP_PMB)
                ' Reads these four registers, which back the four effective-value text boxes
                ' mapped in BuildControlDictionary, before the per-control refresh runs.
                ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, registerList)

                'Cycle through every control on the page
                For Each ctl As Control In Me.Controls
                    ' The overload that takes a control runs once for each top-level control.
                    RefreshForm(ctl)
                Next

                'Change the Maximum value on the loadline calibration set points in SVI2 or SVI3 Mode
                If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SVI2_ENABLE_CFG) = 1 Then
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
