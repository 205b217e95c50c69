' Backs a PWM settings window that shows one device's registers from the Sierra register set, lets
' the user edit them, and writes them back through UsbCommandModule. RefreshForm reads the
' selected group and device from GlobalVariables, sets the three voltage spin boxes from raw codes
' on a scale chosen by LP0_VID_TABLE, then walks the control tree and fills every other control
' from the register that ControlDictionary maps to its name. UpdateRegisters walks the same tree
' the other way: it turns each control back into a raw code, queues the registers, writes them as
' one list and reads them back. A timer keeps checking the selection, the error icons and the link
' state, and enables or disables controls to match. Closing only hides the form, so the same
' instance is reused.
Imports TahoeGUI.UsbCommandModule
Imports TahoeGUI.SierraRegisterModule
Imports TahoeGUI.UtilityModule

Public Class SierraPWM
    ''' <summary>
    ''' Created on the first Pin Assignment click and reused after that, so only one diagram window
    ''' exists for this form.
    ''' </summary>
    Private frmPinoutDiagram As SierraPinoutDiagram
    ''' <summary>
    ''' Maps a control's Name to the register it edits; the refresh and update walks look controls
    ''' up here by name.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' Stays False until Load has finished its first refresh, so value-change handlers fired while
    ''' controls are being filled neither recompute DC100 nor mark the form as changed.
    ''' </summary>
    Private FormLoaded As Boolean = False

    ''' <summary>
    ''' Declared WithEvents and set to frmMain so that the Handles clause below subscribes this form
    ''' to the main form's PropertyChanged event.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    ''' <summary>
    ''' Local copies of the global selection, re-read by RefreshForm and by every timer tick; -1 for
    ''' the device means nothing is selected.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0

    ''' <summary>
    ''' Runs when the main form raises PropertyChanged; only the "Sierra" name triggers a reload,
    ''' which is the same name btnWrite_Click sends after a write.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Because this form is always using the entire list of registers, there is no need to check WHICH register
        ' changed. Simply refresh the form for any register change, and the state will be correct.
        '(If that ever changes, add a Case statement here to check the value of e.PropertyName)
        If e.PropertyName = "Sierra" Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' Closing only hides the form, so showing it again must reload the registers. The FormLoaded
    ''' check skips the first show, because Load already refreshes then.
    ''' </summary>
    Private Sub SierraSVI2_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible And FormLoaded Then
            RefreshForm()
        End If
    End Sub


    ''' <summary>
    ''' Order matters: the dictionary must exist before RefreshForm looks controls up by name.
    ''' FormLoaded is set last so the handlers fired by that first fill stay inactive.
    ''' </summary>
    Private Sub SierraPWM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        Me.errWriteButton.SetIconPadding(btnWrite, 5)  ' Workaround for bug in setIconPadding()

        ' Must run exactly once, because Dictionary.Add throws on a duplicate key.
        BuildControlDictionary()
        RefreshForm()
        ' The timer does all later enable/disable and warning upkeep.
        tmrErrorProvider.Start()
        FormLoaded = True
    End Sub

    ''' <summary>
    ''' ORs an extended window-style bit into the creation parameters, so it takes effect when the
    ''' form's window handle is created.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim createParam As CreateParams = MyBase.CreateParams
            createParam.ExStyle = createParam.ExStyle Or &H2000000
            Return createParam
        End Get
    End Property
    ''' <summary>
    ''' Any close started by the user is cancelled and turned into a hide. The form only really
    ''' closes on Windows shutdown, an application exit call or its owner closing.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        If e.CloseReason <> System.Windows.Forms.CloseReason.WindowsShutDown AndAlso
                e.CloseReason <> System.Windows.Forms.CloseReason.ApplicationExitCall AndAlso
                e.CloseReason <> System.Windows.Forms.CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        ' Hide runs on every path, including the ones that go on to close.
        Me.Hide()
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' UpdateRegisters performs the write and read-back. The notification that follows makes
    ''' RegisterUpdate_Event reload this form, and any other listener for "Sierra", from the
    ''' register values.
    ''' </summary>
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click

        UpdateRegisters()

        frmMain.NotifyPropertyChanged("Sierra")
    End Sub

    ''' <summary>
    ''' Reloads every control from the registers, clears the write error icon and removes the
    ''' trailing "*" that marks unsaved edits.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        Me.errWriteButton.SetError(Me.btnWrite, "")
        Me.btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' Periodic upkeep of the form state. The timer is stopped at the start and restarted at the
    ''' end, so the next interval counts from when this handler finishes.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        tmrErrorProvider.Stop()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ' Change the window title to reflect the current device address
        If SelectedDeviceIndex <> -1 Then
            If GlobalVariables.Use8BitAddress Then
                ' For the 8-bit display the 7-bit address is doubled; for example, an i2cAddress
                ' of &H40 shows as "0x80". PadLeft keeps at least two hex digits, so 5 shows as
                ' "05".
                Me.Text = "PWM - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "PWM - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        ' With no device selected, every top-level control is disabled, so nothing can be read or
        ' written.
        If SelectedDeviceIndex = -1 Then
            'If windows is not in the focus, disabling all fields
            For Each obj As Control In Me.Controls
                obj.Enabled = False
            Next

            SetWarning(Me.btnWrite, "Select a valid device in the Main Window.")
            SetWarning(Me.btnRefresh, "Select a valid device in the Main Window.")
        Else

            ' An error icon on any checked control blocks writing but leaves Refresh available, so
            ' the user can reload good values.
            If CheckErrors() Then
                'Disable the writing ability if there is an error in the window; enable the clearing ability

                For Each obj As Control In Me.Controls
                    obj.Enabled = True
                Next
                Me.btnWrite.Enabled = False
                SetWarning(Me.btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")

                Me.btnRefresh.Enabled = True
                SetWarning(Me.btnRefresh, Nothing)
            Else
                ' -------------------------------------
                ' --- No Errors in Window, continue ---
                ' -------------------------------------
                ' Add sections below to perform context-senstive checking for errors or inconsistencies across 
                ' multiple controls.

                If GlobalVariables.OnLineMode And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then

                    ' This branch runs in online mode when the device's i2cOK is 0. Controls stay
                    ' editable, but both Write and Refresh are disabled because neither can reach
                    ' the device.
                    For Each obj As Control In Me.Controls
                        obj.Enabled = True
                    Next

                    Me.btnWrite.Enabled = False
                    SetWarning(Me.btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

                    Me.btnRefresh.Enabled = False
                    SetWarning(Me.btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

                Else

                    ' Normal state: every top-level control is enabled. The one exception is a
                    ' control named like nudLoopAPhaseCount, which is enabled only while
                    ' LP1_NPH_MAX reads nonzero.
                    For Each obj As Control In Me.Controls
                        Dim controlItem As Control = obj
                        Dim controlType = controlItem.GetType
                        If controlItem.Name = Me.nudLoopAPhaseCount.Name Then
                            'enable the control only when 2 phasing is enabled in DVID2.LP1_NPH_MAX
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX) = 0 Then  'register LP1_NPH_MAX explicitly depends on SelectedGroupIndex and SelectedDeviceIndex
                                controlItem.Enabled = False
                            Else
                                controlItem.Enabled = True
                            End If

                        Else
                            controlItem.Enabled = True

                        End If
                    Next
                    SetWarning(Me.btnWrite, Nothing)
                    SetWarning(Me.btnRefresh, Nothing)
                End If
            End If
        End If

        ' Restarts the timer for the next check.
        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' Returns True if any control reached through tab pages and group boxes carries a non-empty
    ''' ErrorProvider1 message. Panels are not descended here.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim hasFormError As Boolean = False
        Dim hasTabError As Boolean = False
        For Each obj In Me.Controls
            Dim controlItem As Control = obj

            CheckErrors(controlItem, hasFormError, hasTabError)

        Next
        Return hasFormError
    End Function

    'Overload this function to return True/False for use by individual controls, and return 3 values
    'for use at the top level (form).
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        ' Recursive worker for CheckErrors. formError goes True when any error is found. tabError
        ' goes True for errors inside the subtree it was called for, which lets each tab page be
        ' flagged on its own.
        Dim controlType = controlItem.GetType

        If controlType = GetType(TabControl) Then
            ' If the item is a tab, run recursively on each sub control.
            Dim controlTabs As TabControl = controlItem

            For Each tabitem As TabPage In controlTabs.TabPages
                Dim setAsterisk As Boolean = False
                ' Each TabPage's Tag is reset to 0 and set to 1 only if a control on that page has
                ' an error. Each page starts with its own flag, so one page's error does not mark
                ' the others.
                tabitem.Tag = 0
                For Each obj As Control In tabitem.Controls
                    Dim item As Control = obj
                    CheckErrors(item, formError, setAsterisk)
                Next
                If setAsterisk Then
                    tabitem.Tag = 1
                    tabError = True
                End If
            Next
        ElseIf controlType = GetType(GroupBox) Then
            ' If the item is a group, run recursively on each sub control.
            Dim controlGroup As GroupBox = controlItem

            For Each obj As Control In controlGroup.Controls
                Dim item As Control = obj
                CheckErrors(item, formError, tabError)
            Next

        ElseIf ErrorProvider1.GetError(controlItem).Length > 0 Then
            ' A leaf with an error message marks both the enclosing page and the whole form.
            tabError = True
            formError = True
        End If

    End Sub

    ''' <summary>
    ''' Recurses through the whole control tree and puts every control's error icon 5 pixels to its
    ''' right, centred vertically.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)

        For Each ctrl As Control In controls
            Provider.SetIconPadding(ctrl, 5)
            Provider.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctrl.Controls)
        Next
    End Sub

    ''' <summary>
    ''' Clears the error and warning text on a control and, if requested, on all its descendants.
    ''' DoEvents lets pending window messages, such as repaints, run after each control is cleared.
    ''' </summary>
    Private Sub ClearMessages(ByRef targetControl As Control, Optional ByVal clearChildren As Boolean = False)
        SetError(targetControl, "")
        SetWarning(targetControl, "")
        Application.DoEvents()
        If clearChildren Then
            If targetControl.HasChildren Then
                For Each tc As Control In targetControl.Controls
                    ClearMessages(tc, clearChildren)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Depth-first walk that appends each non-empty error message to the caller's list. The method
    ''' is Shared, so the provider is passed in rather than taken from the form.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection,
                                               ByVal errors As List(Of String))
        Dim [error] As String
        For Each ctrl As Control In controls
            [error] = provider.GetError(ctrl)
            If [error].Length > 0 Then errors.Add([error])
            ErrorProviderErrorsList(provider, ctrl.Controls, errors)
        Next
    End Sub

    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(DirectCast(sender, Control))
    End Function

    ''' <summary>
    ''' Thin wrapper that lets handlers pass their sender straight in; the cast throws if sender is
    ''' not a Control.
    ''' </summary>
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(DirectCast(sender, Control), errorString)
    End Sub
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
    End Sub


    ''' <summary>
    ''' Every CheckBox, NumericUpDown and ComboBox reached by the refresh and update walks, apart
    ''' from cboPinSelection, needs an entry here, or the lookup throws KeyNotFoundException.
    ''' </summary>
    Private Sub BuildControlDictionary()
        ControlDictionary.Add(nudLoopAPhaseCount.Name, Sierra.LP0_NPH_PS3_MAX)
        ControlDictionary.Add(nudLoopBPhaseCount.Name, Sierra.LP1_NPH_PS3_MAX)
        ControlDictionary.Add(nudStandbyVout.Name, Sierra.VAUX_VID_STDBY)
        ControlDictionary.Add(nudVoutDC0.Name, Sierra.VOUT_VID_VMIN)
        ' nudVoutDC100 is stored as the slope code, not as volts; the conversions in RefreshForm
        ' and UpdateRegisters turn one into the other.
        ControlDictionary.Add(nudVoutDC100.Name, Sierra.PWM_VID_SLOPE)
        ControlDictionary.Add(chkLowPerformanceMode.Name, Sierra.PWM_VID_V12_AUX_EN)
        ControlDictionary.Add(cboDynamicVoltageControl.Name, Sierra.PWM_VID_MODE)
    End Sub

    ''' <summary>
    ''' An index of -1 gets an error icon, which CheckErrors then turns into a blocked Write. Any
    ''' index change, including one made in code, adds the "*" marker. RefreshForm removes it again
    ''' after each control it fills.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDynamicVoltageControl.SelectedIndexChanged, cboPinSelection.SelectedIndexChanged
        Dim controlItem As ComboBox = sender
        Dim ErrorToShow As String = ""
        If controlItem.SelectedIndex = -1 Then
            ErrorToShow = "Select a valid item"
        Else
            ErrorToShow = ""
        End If
        Me.SetError(controlItem, ErrorToShow)
        ErrorToShow = ""
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' Handles nudVoutDC0 changes. It keeps DC100 between DC0 and DC0 plus the full 10-bit slope
    ''' range, and uses the same scale choice by LP0_VID_TABLE as RefreshForm.
    ''' </summary>
    Private Sub nudVoutDC100_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudVoutDC0.ValueChanged
        'update the nudVoutDC100 maximum and value when the nudVoutDC0 value is changed
        Dim A = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.VAUX_VID_STDBY)
        Dim B = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.VOUT_VID_VMIN)
        Dim C = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PWM_VID_SLOPE)
        Dim D = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_VID_TABLE)

        If FormLoaded Then
            Select Case D
                Case 1
                    ' The limits move with DC0, the minimum keeping DC100 at or above it. The
                    ' value is rebuilt from the stored slope register C, so an unwritten DC100
                    ' edit is replaced whenever DC0 changes.
                    nudVoutDC100.Minimum = nudVoutDC0.Value
                    ' Example for table 1: with DC0 = 0.8 and a slope code C = 200, DC100 = 0.8 +
                    ' 0.005 × 200 / 4 = 1.05, and the maximum is 0.8 + 1.27875 = 2.07875.
                    nudVoutDC100.Maximum = nudVoutDC0.Value + 0.005 * 1023 / 4
                    SetWarning(nudVoutDC100, SetValue(nudVoutDC100, nudVoutDC0.Value + 0.005 * C / 4))
                Case 2
                    nudVoutDC100.Minimum = nudVoutDC0.Value
                    nudVoutDC100.Maximum = nudVoutDC0.Value + 0.00625 * 1023 / 4
                    SetWarning(nudVoutDC100, SetValue(nudVoutDC100, nudVoutDC0.Value + 0.00625 * C / 4))
                Case Else
                    nudVoutDC100.Minimum = nudVoutDC0.Value
                    nudVoutDC100.Maximum = nudVoutDC0.Value + 0.01 * 1023 / 4
                    SetWarning(nudVoutDC100, SetValue(nudVoutDC100, nudVoutDC0.Value + 0.01 * C / 4))
            End Select
            ' Marks the form as changed only after loading, since RefreshForm also sets DC0.
            btnWrite.Text = "Write to device*"
        End If

    End Sub
    ''' <summary>
    ''' Only marks unsaved edits. DC100 and standby values are converted to codes when Write is
    ''' clicked.
    ''' </summary>
    Private Sub nudStandbyVou_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudStandbyVout.ValueChanged, nudVoutDC100.ValueChanged
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If

    End Sub

    ''' <summary>
    ''' Only marks unsaved edits; phase counts are written as their plain numeric value.
    ''' </summary>
    Private Sub nudPhaseCount_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopAPhaseCount.ValueChanged, nudLoopBPhaseCount.ValueChanged

        Dim controlItem As NumericUpDown = sender
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If

    End Sub

    ''' <summary>
    ''' A NumericUpDown whose text was emptied keeps its last Value, so on leave the text is rebuilt
    ''' from Value. Controls(1) is the spin box's inner edit box.
    ''' </summary>
    Private Sub nud_Leave(sender As Object, e As System.EventArgs) Handles nudStandbyVout.Leave, nudVoutDC0.Leave, _
        nudVoutDC100.Leave, nudLoopAPhaseCount.Leave, nudLoopBPhaseCount.Leave

        With DirectCast(sender, NumericUpDown)
            ' The format has one "0" per decimal place; for example, DecimalPlaces 3 gives
            ' "0.000", so a Value of 1.2 shows as "1.200".
            If .Controls(1).Text = "" Then .Controls(1).Text = Format(.Value, "0.".PadRight(.DecimalPlaces + 2, "0"))
        End With

    End Sub

    ''' <summary>
    ''' Low performance mode drives both which pin controls are enabled and which pin the combo
    ''' shows. Before loading, the refresh sets these states itself.
    ''' </summary>
    Private Sub chk_CheckChanged(sender As Object, e As System.EventArgs) Handles chkLowPerformanceMode.CheckedChanged
        If FormLoaded Then
            Action_47_5()
            Action_47_7()
            btnWrite.Text = "Write to device*"
        End If

    End Sub

    ''' <summary>
    ''' When checked, the pin combo and loop A count are enabled, and loop B count is enabled only
    ''' if LP1_NPH_MAX is nonzero. When unchecked, all three are disabled.
    ''' </summary>
    Private Sub Action_47_5() 'low performance mode checked or unchecked
        If chkLowPerformanceMode.Checked = True Then
            cboPinSelection.Enabled = True

            'Loop A Phase Count
            nudLoopAPhaseCount.Enabled = True

            'Loop B Phase Count
            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX) = 0 Then
                nudLoopBPhaseCount.Enabled = False
            Else
                nudLoopBPhaseCount.Enabled = True
            End If
        Else
            cboPinSelection.Enabled = False
            nudLoopAPhaseCount.Enabled = False
            nudLoopBPhaseCount.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Chooses the pin combo entry from the four pad-select registers. The first one holding 1,
    ''' checked in the order GP0, GP1, FAULT2, FAULT1, wins; if none does, or the mode is off, index
    ''' 4 is shown.
    ''' </summary>
    Private Sub Action_47_7()

        Dim A = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.GP0_PAD_SEL)
        Dim B = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.GP1_PAD_SEL)
        Dim C = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.FAULT2_PAD_SEL)
        Dim D = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.FAULT1_PAD_SEL)

        If chkLowPerformanceMode.Checked = True Then
            ' Example: with GP0 at 0 and GP1 and FAULT1 both at 1, GP1 is found first and index 1
            ' is selected.
            If A = 1 Then
                cboPinSelection.SelectedIndex = 0
            ElseIf B = 1 Then
                cboPinSelection.SelectedIndex = 1
            ElseIf C = 1 Then
                cboPinSelection.SelectedIndex = 2
            ElseIf D = 1 Then
                cboPinSelection.SelectedIndex = 3
            Else
                cboPinSelection.SelectedIndex = 4
            End If
        Else
            cboPinSelection.SelectedIndex = 4
        End If

    End Sub

    ''' <summary>
    ''' Reloads the whole form. The voltage boxes are set here first, because their ranges depend on
    ''' the VID table; the recursive walk then fills every other control.
    ''' </summary>
    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ' No device is selected, so there are no registers to load.
        If SelectedDeviceIndex = -1 Then Exit Sub

        ' Change the window title to reflect the current device address
        If GlobalVariables.Use8BitAddress Then
            ' This title is later replaced by the shorter one the timer sets on its next tick.
            Me.Text = "nVidia PWM" & " - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
        Else
            Me.Text = "nVidia PWM" & " - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        End If

        'LP1_NPH_MAX setting enable/disable Loop B contorls
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX) = 0 Then  'register LP1_NPH_MAX explicitly depends on SelectedGroupIndex and SelectedDeviceIndex
            ' Loop B's count and its group box follow LP1_NPH_MAX: they are disabled while it
            ' reads 0.
            nudLoopBPhaseCount.Enabled = False
            grpLoopB.Enabled = False
        Else
            nudLoopBPhaseCount.Enabled = True
            grpLoopB.Enabled = True
        End If

        'set ranges for the new groupbox section "Basic Vout Setting" using registers VAUX_VID_STDBY, VOUT_VID_VMIN, PWM_VID_SLOPE
        'load the current values of registers VAUX_VID_STDBY, VOUT_VID_VMIN, PWM_VID_SLOPE
        Dim A = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.VAUX_VID_STDBY)
        ' A, B and C are raw codes for standby, DC0 and slope; D selects the voltage step size.
        Dim B = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.VOUT_VID_VMIN)
        Dim C = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PWM_VID_SLOPE)
        Dim D = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_VID_TABLE)

        ' Each table gives 255 steps above its base. For table 1, 0.245 + 0.005 × 255 = 1.52; for
        ' the default table, 0.19 + 0.01 × 255 = 2.74.
        Select Case D
            Case 1  '0.005
                nudStandbyVout.Minimum = 0.245
                nudStandbyVout.Maximum = 1.52
                nudStandbyVout.Increment = 0.005
                nudVoutDC0.Minimum = 0.245
                nudVoutDC0.Maximum = 1.52
                nudVoutDC0.Increment = 0.005
                nudVoutDC100.Increment = 0.005
                ' Example: a standby code A = 100 gives 0.005 × 100 + 0.245 = 0.745 V, and
                ' UpdateRegisters turns 0.745 back into (0.745 − 0.245) / 0.005 = 100.
                SetWarning(nudStandbyVout, SetValue(nudStandbyVout, 0.005 * A + 0.245))
                SetWarning(nudVoutDC0, SetValue(nudVoutDC0, 0.005 * B + 0.245))
                ' DC0 must already hold its new value here, because DC100's limits and value are
                ' built from it. Minimum is set before Maximum, so the range never inverts.
                nudVoutDC100.Minimum = nudVoutDC0.Value
                nudVoutDC100.Maximum = nudVoutDC0.Value + 0.005 * 1023 / 4
                SetWarning(nudVoutDC100, SetValue(nudVoutDC100, nudVoutDC0.Value + 0.005 * C / 4))
            Case 2  '0.00625
                ' Table 2 has no offset; for example, a code B = 160 gives 0.00625 × 160 = 1.0 V.
                nudStandbyVout.Minimum = 0.0
                nudStandbyVout.Maximum = 1.5937
                nudStandbyVout.Increment = 0.00625
                nudVoutDC0.Minimum = 0.0
                nudVoutDC0.Maximum = 1.59375
                nudVoutDC0.Increment = 0.00625
                nudVoutDC100.Increment = 0.00625
                SetWarning(nudStandbyVout, SetValue(nudStandbyVout, 0.00625 * A))
                SetWarning(nudVoutDC0, SetValue(nudVoutDC0, 0.00625 * B))
                nudVoutDC100.Minimum = nudVoutDC0.Value
                nudVoutDC100.Maximum = nudVoutDC0.Value + 0.00625 * 1023 / 4
                SetWarning(nudVoutDC100, SetValue(nudVoutDC100, nudVoutDC0.Value + 0.00625 * C / 4))
            Case Else  '0.01
                nudStandbyVout.Minimum = 0.19
                nudStandbyVout.Maximum = 2.74
                nudStandbyVout.Increment = 0.01
                nudVoutDC0.Minimum = 0.19
                nudVoutDC0.Maximum = 2.74
                nudVoutDC0.Increment = 0.01
                nudVoutDC100.Increment = 0.01
                ' Example for the default table: A = 50 gives 0.01 × 50 + 0.19 = 0.69 V.
                SetWarning(nudStandbyVout, SetValue(nudStandbyVout, 0.01 * A + 0.19))
                SetWarning(nudVoutDC0, SetValue(nudVoutDC0, 0.01 * B + 0.19))
                nudVoutDC100.Minimum = nudVoutDC0.Value
                nudVoutDC100.Maximum = nudVoutDC0.Value + 0.01 * 1023 / 4
                SetWarning(nudVoutDC100, SetValue(nudVoutDC100, nudVoutDC0.Value + 0.01 * C / 4))

        End Select

        ' Walks the top-level controls; containers recurse inside RefreshForm(Control).
        For Each obj As Control In Me.Controls
            RefreshForm(obj)
        Next
    End Sub

    ''' <summary>
    ''' Recursive worker. Tab pages, group boxes and panels are descended; each leaf is filled
    ''' according to its type.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)

        ' This sub/method is called recursively, so controlItem could be of any level, not just the form.
        ' e.g.: "form-->tab-->groupbox-->etc.-->(final control item)"
        Dim controlType = controlItem.GetType

        If controlType = GetType(TabControl) Then
            ' If the item is a tab, run recursively on each tab page.
            Dim controlTabs As TabControl = controlItem

            For Each tabitem As TabPage In controlTabs.TabPages
                For Each obj As Control In tabitem.Controls
                    Dim item As Control = obj
                    RefreshForm(item)
                Next
            Next
        ElseIf controlType = GetType(GroupBox) Then
            ' If the item is a group, run recursively on each control.
            Dim controlGroup As GroupBox = controlItem

            For Each obj As Control In controlGroup.Controls
                Dim item As Control = obj
                RefreshForm(item)
            Next
        ElseIf controlType = GetType(Panel) Then
            ' If the item is a group, run recursively on each control.
            Dim controlPanel As Panel = controlItem

            For Each obj As Control In controlPanel.Controls
                Dim item As Control = obj
                RefreshForm(item)
            Next
        Else
            ' Calling UsbCommandModule.GetRegisterValue for each control at the highest level causes
            ' the USB or I2C device to be read for each register, increasing the time it takes to
            ' populate the screen.  This may need to be investigated.  However, because some registers
            ' are used in multiple places in the GUI (or not used at all), simply doing a bulk read
            ' might be either wasted effort or could introduce new inconsistencies.

            Dim RegValue As RegisterClass
            ' Checkboxes hold a 0/1 register, converted to Boolean by Int2Bln.
            If controlType = GetType(CheckBox) Then
                RegValue = ControlDictionary(controlItem.Name)
                Dim ctrlCheckbox As CheckBox = controlItem
                ctrlCheckbox.Checked = Int2Bln(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegValue))

            ElseIf controlType = GetType(NumericUpDown) Then
                RegValue = ControlDictionary(controlItem.Name)
                Dim ctrlNud As NumericUpDown = controlItem
                Select Case controlItem.Name
                    ' The three voltage boxes are skipped because RefreshForm already set their
                    ' ranges and values from the VID table.
                    Case nudStandbyVout.Name, nudVoutDC0.Name, nudVoutDC100.Name
                    Case Else
                        ' Other spin boxes take their limits and step from the register's Min, Max
                        ' and Delta before the value is set, so the value falls within the new
                        ' range.
                        ctrlNud.Minimum = RegValue.Min
                        ctrlNud.Maximum = RegValue.Max
                        ctrlNud.Increment = RegValue.Delta
                        SetValue(ctrlNud, UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegValue))
                End Select

            ElseIf controlType = GetType(ComboBox) Then
                If controlItem.Name = cboPinSelection.Name Then
                    Action_47_7()
                Else
                    RegValue = ControlDictionary(controlItem.Name)
                    Dim cboBox As ComboBox = controlItem
                    ' A register value with no matching item makes the SelectedIndex setter throw.
                    ' The catch clears the selection and sets the error that blocks Write.
                    Try
                        cboBox.SelectedIndex = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegValue)
                    Catch ex As Exception
                        cboBox.SelectedIndex = -1
                        SetError(cboBox, "Select a valid item")
                    End Try

                End If

            ElseIf controlType = GetType(TextBox) Then
                Select Case controlItem.Name
                    Case txtLoopAVboot.Name
                        ' Each loop's Vboot text uses that loop's own VID table, so the two loops
                        ' can show different scales.
                        Dim VidTableValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_VID_TABLE)
                        txtLoopAVboot.Text = Me.GetVboot(Sierra.LP0_VBOOT, VidTableValue)
                    Case txtLoopBVboot.Name
                        Dim VidTableValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_VID_TABLE)
                        txtLoopBVboot.Text = Me.GetVboot(Sierra.LP1_VBOOT, VidTableValue)
                    Case txtLoopASlewRate.Name
                        RegValue = Sierra.LP0_DVID_SR_FAST
                        ' Slew rate is shown as raw × Delta + Offset from the register's own
                        ' description.
                        txtLoopASlewRate.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegValue) * RegValue.Delta + RegValue.Offset
                    Case txtLoopBSlewRate.Name
                        RegValue = Sierra.LP1_DVID_SR_FAST
                        txtLoopBSlewRate.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegValue) * RegValue.Delta + RegValue.Offset
                    Case Else
                        RegValue = ControlDictionary(controlItem.Name)
                        Dim textBox As TextBox = controlItem
                        ' Any other text box shows its register's raw value in hex.
                        textBox.Text = Hex(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegValue))
                End Select

            End If
        End If
        ' Runs after every call, including the containers, so the "*" that programmatic changes
        ' add during the walk is removed.
        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' Gathers every edited register, writes the list, and reads the same list back only if the
    ''' write returned 0. A return of -1 is reported as a USB problem; any other nonzero code, from
    ''' either step, is reported as an I2C interruption.
    ''' </summary>
    Private Sub UpdateRegisters()
        Dim commandList As New List(Of RegisterClass)
        Dim WriteReturnCode As Integer

        For Each obj As Control In Me.Controls
            UpdateRegisters(obj, commandList)
        Next

        ' SelectedGroupIndex and SelectedDeviceIndex are the values cached by the last refresh or
        ' timer tick.
        WriteReturnCode = UsbCommandModule.WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)

        If WriteReturnCode = 0 Then ' Success
            WriteReturnCode = UsbCommandModule.ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        End If

        If WriteReturnCode = 0 Then ' Success
            errWriteButton.SetError(btnWrite, "")
        Else
            If WriteReturnCode = -1 Then '-1 means failure in writing the register
                errWriteButton.SetError(btnWrite, "Check USB cable connections.")
            Else
                errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Recursive worker. For each editable leaf it stores the new value through UpdateRegisterValue
    ''' and queues the register in commandList; text boxes are display-only and add nothing.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))

        ' This sub/method is called recursively, so controlItem could be of any level, not just the form.
        ' e.g.: "form-->tab-->groupbox-->etc.-->(final control item)"
        Dim controlType = controlItem.GetType

        If controlType = GetType(TabControl) Then
            ' If the item is a tab, run recursively on each tab page.
            Dim controlTabs As TabControl = controlItem

            For Each tabitem As TabPage In controlTabs.TabPages
                For Each obj As Control In tabitem.Controls
                    Dim item As Control = obj
                    UpdateRegisters(item, commandList)
                Next
            Next
        ElseIf controlType = GetType(GroupBox) Then
            ' If the item is a group, run recursively on each control.
            Dim controlGroup As GroupBox = controlItem

            For Each obj As Control In controlGroup.Controls
                Dim item As Control = obj
                UpdateRegisters(item, commandList)
            Next
        ElseIf controlType = GetType(Panel) Then
            ' If the item is a group, run recursively on each control.
            Dim controlPanel As Panel = controlItem

            For Each obj As Control In controlPanel.Controls
                Dim item As Control = obj
                UpdateRegisters(item, commandList)
            Next
        Else
            Dim RegValue As RegisterClass
            ' Checkbox state is written as 0 or 1 through Bln2Int.
            If controlType = GetType(CheckBox) Then
                RegValue = ControlDictionary(controlItem.Name)
                commandList.Add(RegValue)

                Dim controlCKB As CheckBox = controlItem
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegValue, Bln2Int(controlCKB.Checked))

            ElseIf controlType = GetType(NumericUpDown) Then
                RegValue = ControlDictionary(controlItem.Name)
                Dim controlNUD As NumericUpDown = controlItem
                Dim NUDSetting As Integer
                Select Case controlItem.Name
                    ' Standby and DC0 invert the RefreshForm scale for the current LP0_VID_TABLE.
                    ' The Decimal result is rounded to the nearest integer by the implicit
                    ' conversion to Integer.
                    Case nudStandbyVout.Name, nudVoutDC0.Name
                        Dim VidTableValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_VID_TABLE)
                        Select Case VidTableValue
                            Case 1
                                NUDSetting = (controlNUD.Value - 0.245) / 0.005
                            Case 2
                                NUDSetting = controlNUD.Value / 0.00625
                            Case Else
                                NUDSetting = (controlNUD.Value - 0.19) / 0.01
                        End Select
                    Case nudVoutDC100.Name
                        Dim VidTableValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_VID_TABLE)
                        Select Case VidTableValue
                            Case 1
                                ' DC100 becomes a slope code relative to DC0's on-screen value.
                                ' Example: (1.05 − 0.8) × 4 / 0.005 = 200, which matches the
                                ' RefreshForm example.
                                NUDSetting = (controlNUD.Value - nudVoutDC0.Value) * 4 / 0.005
                            Case 2
                                NUDSetting = (controlNUD.Value - nudVoutDC0.Value) * 4 / 0.00625
                            Case Else
                                NUDSetting = (controlNUD.Value - nudVoutDC0.Value) * 4 / 0.01
                        End Select
                    Case Else
                        ' Phase counts and other plain spin boxes are written as their value.
                        NUDSetting = controlNUD.Value
                End Select

                ' The register is queued after its value is stored, so the list write sends the
                ' new value.
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegValue, NUDSetting)
                commandList.Add(RegValue)

            ElseIf controlType = GetType(ComboBox) Then
                If controlItem.Name = cboPinSelection.Name Then
                    ' With low performance mode on, a pad-select register left at 1 by an earlier
                    ' pin is set back to 0 and queued, and the chosen one is then set to 1. A pin
                    ' holding another function's code keeps it, and index 4 ("N/A") sets no pin.
                    If chkLowPerformanceMode.Checked Then
                        For Each pinRegister As RegisterClass In New RegisterClass() {Sierra.GP0_PAD_SEL, Sierra.GP1_PAD_SEL, Sierra.FAULT2_PAD_SEL, Sierra.FAULT1_PAD_SEL}
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, pinRegister) = 1 Then
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, pinRegister, 0)
                                commandList.Add(pinRegister)
                            End If
                        Next
                    End If
                    ' Indexes 0–3 match the order Action_47_7 reads the pins in; any other index,
                    ' including 4, sets no pin.
                    Select Case cboPinSelection.SelectedIndex
                        Case 0
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.GP0_PAD_SEL, 1)
                            commandList.Add(Sierra.GP0_PAD_SEL)
                        Case 1
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.GP1_PAD_SEL, 1)
                            commandList.Add(Sierra.GP1_PAD_SEL)
                        Case 2
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.FAULT2_PAD_SEL, 1)
                            commandList.Add(Sierra.FAULT2_PAD_SEL)
                        Case 3
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.FAULT1_PAD_SEL, 1)
                            commandList.Add(Sierra.FAULT1_PAD_SEL)
                    End Select
                Else
                    RegValue = ControlDictionary(controlItem.Name)
                    commandList.Add(RegValue)

                    Dim firstComboBox As ComboBox = controlItem
                    ' The combo's index is written directly as the register value, the reverse of
                    ' how RefreshForm selects it.
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegValue, firstComboBox.SelectedIndex)
                End If
            ElseIf controlType = GetType(TextBox) Then
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens the PWM help document through HelpDocuments.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(SierraHelpDocuments.PWM)
    End Sub

    ''' <summary>
    ''' Shows the shared diagram window, or brings it to the front if it is already open. It then
    ''' picks the pinout image by the selected device's part number; other parts show no image.
    ''' </summary>
    Private Sub btnPinAssignment_Click(sender As Object, e As System.EventArgs) Handles btnPinAssignment.Click
        If frmPinoutDiagram Is Nothing Then frmPinoutDiagram = New SierraPinoutDiagram
        If Not frmPinoutDiagram.Visible Then
            frmPinoutDiagram.Show()
        Else
            frmPinoutDiagram.BringToFront()
        End If
        Select Case GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber
            Case "XDPE12283A"
                frmPinoutDiagram.PictureBox1.Image = My.Resources.XDPE12283PWM
            Case "XDPE12286A"
                frmPinoutDiagram.PictureBox1.Image = My.Resources.XDPE12286PWM
            Case Else
                frmPinoutDiagram.PictureBox1.Image = Nothing
        End Select

    End Sub

    ''' <summary>
    ''' Hands over to the main form's Vout settings view, passing 0.
    ''' </summary>
    Private Sub btnChangeSetting_Click(sender As Object, e As EventArgs) Handles btnChangeSetting.Click
        frmMain.SierraShowVoutSettings(0)
    End Sub

    ''' <summary>
    ''' Fills a combo with one formatted voltage per code and selects the item for the register's
    ''' current code. Disabled combos have their error cleared instead of being set.
    ''' </summary>
    Private Sub PopulateVoutComboBox(ByRef controlItem As Control, ByVal vidTableValue As Integer)
        If controlItem.GetType() = GetType(ComboBox) Then
            Dim cbo As ComboBox = controlItem
            Dim ctrlInfo As RegisterClass = ControlDictionary(cbo.Name)
            Dim bitValue As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ctrlInfo)
            ' Items are rebuilt on every call, so the item index always equals the raw code.
            cbo.Items.Clear()
            Select Case vidTableValue
                Case 1
                    cbo.Items.Add("0.00")
                    ' In table 1, index 0 is "0.00" and index i from 1 shows 0.25 + 0.005 × i; for
                    ' example, index 10 is "0.300".
                    For i As Integer = 1 To 255
                        cbo.Items.Add(Format(0.25 + 0.005 * i, "0.000"))
                    Next
                    If cbo.Enabled Then
                        SetError(cbo, UtilityModule.SetValue(cbo, bitValue))
                    Else
                        SetError(cbo, "")
                    End If
                Case 2
                    ' Table 2 has 248 items, from 0.000 up to 247 × 0.00625 = 1.54375.
                    For i As Integer = 0 To 247
                        cbo.Items.Add(Format(i * 0.00625, "0.000"))
                    Next
                    If cbo.Enabled Then
                        SetError(cbo, UtilityModule.SetValue(cbo, bitValue))
                    Else
                        SetError(cbo, "")
                    End If
                Case Else
                    cbo.Items.Add("0.00")
                    ' In the default table, index i from 1 shows i × 0.01 + 0.19, so index 1 is
                    ' "0.20" and index 255 is "2.74".
                    For i As Integer = 1 To 255
                        cbo.Items.Add(Format(i * 0.01 + 0.19, "0.00"))
                    Next

                    If cbo.Enabled Then
                        SetError(cbo, UtilityModule.SetValue(cbo, bitValue))
                    Else
                        SetError(cbo, "")
                    End If
            End Select

        Else
            MsgBox("PopulateVoutComboBox has been called with an invalid Control Type.")
        End If
    End Sub
   
#Region "Vboot, slew rate"

    ''' <summary>
    ''' Turns a loop's Vboot code into display text on that loop's VID table scale. Code 0 always
    ''' shows "0".
    ''' </summary>
    Private Function GetVboot(ByVal loopVboot As RegisterClass, ByVal vidTableValue As Integer) As String
        Dim bitValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, loopVboot)

        Select Case vidTableValue
            Case 1
                If bitValue = 0 Then
                    Return "0"
                Else
                    ' Table 1 starts at code 1 = 0.250; for example, code 21 gives 0.25 + 0.005 ×
                    ' 20 = "0.350".
                    Return Format(0.25 + 0.005 * (bitValue - 1), "0.000")
                End If
            Case 2
                If bitValue = 0 Then
                    Return "0"
                Else
                    ' Table 2 has no offset; for example, code 160 gives "1.000".
                    Return Format(bitValue * 0.00625, "0.000")
                End If
            Case Else
                If bitValue = 0 Then
                    Return "0"
                Else
                    ' Example for the default table: code 81 gives 0.81 + 0.19 = "1.00".
                    Return Format(bitValue * 0.01 + 0.19, "0.00")
                End If
        End Select
    End Function

#End Region

End Class
