' Edits the PWM-related registers of the device currently selected in the main window. RefreshForm
' reads values with UsbCommandModule.GetRegisterValue and turns them into voltages, phase-count
' text, a checkbox and combo-box selections. UpdateRegisters walks the same control tree in
' reverse: it turns each edited value back into a register code, records it with
' UpdateRegisterValue, writes the collected list and then reads it back. ControlDictionary is
' built once on load and must exist before either walk runs. A repeating timer re-derives enable
' states and warnings, and a SierraB PropertyChanged notification from the main form triggers a
' reload.
Imports System.Linq

Public Class SierraBPWM

    ''' <summary>
    ''' Pinout window created on first use by btnPinAssignment_Click and reused afterwards, so the
    ''' same instance is shown on every later click.
    ''' </summary>
    Private frmPinoutDiagram As SierraBPinoutDiagram
    ''' <summary>
    ''' Maps a control's Name to the register it edits. RefreshForm and UpdateRegisters look
    ''' controls up with Item, which throws for a name never added, so every CheckBox, mapped
    ''' NumericUpDown, non-pin ComboBox and fallback TextBox reached by the walks needs an entry.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' Stays False until the first RefreshForm in Load has finished. The change handlers test it so
    ''' filling the controls during load does not mark pending edits, and VisibleChanged uses it to
    ''' skip refreshing before the dictionary is built.
    ''' </summary>
    Private FormLoaded As Boolean = False

    ''' <summary>
    ''' Bound to the main form so its PropertyChanged event can be handled here; btnWrite_Click
    ''' raises the same notification through frmMain with the property name this handler filters on.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

    ''' <summary>
    ''' Only the SierraB property name causes a reload; any other property name raised by the main
    ''' form is ignored by this window.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "SierraB" Then RefreshForm()
    End Sub

    ''' <summary>
    ''' Copies of the main window's selection, refreshed by RefreshForm and by every timer tick; a
    ''' device index of -1 means nothing is selected. Every register read and write on this form
    ''' passes these two indexes.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0

    ''' <summary>
    ''' The form is hidden rather than closed, so showing it again reuses the same instance;
    ''' refreshing here makes the controls reflect the device and register values current at that
    ''' moment.
    ''' </summary>
    Private Sub SierraBSVI2_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible And FormLoaded Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' Order matters. Icon padding comes first, then the dictionary, because RefreshForm looks
    ''' controls up by name. The first refresh follows, then the timer. FormLoaded is set last, so
    ''' change handlers fired during the first refresh do nothing.
    ''' </summary>
    Private Sub SierraBPWM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Set Error Provider
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        ' errWriteButton is a separate provider used only for write-result messages on the write
        ' button, so CheckErrors, which reads ErrorProvider1, never counts a failed write as a
        ' form error.
        errWriteButton.SetIconPadding(btnWrite, 5)

        BuildControlDictionary()

        'Populate controls with appropriate data
        RefreshForm()
        tmrErrorProvider.Start()
        FormLoaded = True
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams

            ' ORs one extra extended window style bit into the parameters the base class supplies
            ' for handle creation; all the base values are kept.
            cp.ExStyle = cp.ExStyle Or &H2000000

            Return cp
        End Get
    End Property


    ''' <summary>
    ''' A close by the user becomes a hide, so the instance and its provider state survive. Only
    ''' Windows shutdown, an Application.Exit call or the owner form closing leave e.Cancel unset
    ''' and let the form really close.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        'You can see which option on an X button decorated form for closing the form was selected
        '  by checking e.CloseReason. In this case I am allowing all codes except the cancel button
        '  code to close the form. 
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            'Don't actually close the form. Just make it invisible instead
            e.Cancel = True
        End If
        ' The base call still raises FormClosing for other listeners, and Hide runs in every case,
        ' including a real close.
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Hide keeps the instance, so reopening shows the same form and VisibleChanged reloads it.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Writes first and only then raises the notification, so screens that reload on SierraB read
    ''' the values just written.
    ''' </summary>
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        UpdateRegisters()

        frmMain.NotifyPropertyChanged("SierraB") 'Notifies other screens that the eeprom registers have changed.
    End Sub

    ''' <summary>
    ''' Reloading discards unsaved edits, so the write-result error and the asterisk marking pending
    ''' changes are cleared with it.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        errWriteButton.SetError(btnWrite, String.Empty)
        btnWrite.Text = "Write to device"
    End Sub

#Region "Error Checking"


    ''' <summary>
    ''' The timer is stopped at entry and restarted at the end, so a slow pass that reads registers
    ''' cannot overlap the next tick. The branches are tested in priority order: no device,
    ''' validation errors, lost communication in online mode, then the normal state. Only the first
    ''' match sets enable states and warnings.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        tmrErrorProvider.Stop()

        'Check to see if the device is selected from the Main Window
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If Not SelectedDeviceIndex = -1 Then
            ' With 8-bit addressing the stored address is shown doubled, so address 0x40 displays
            ' as 0x80. PadLeft keeps single-digit values two characters wide, so 0x5 shows as
            ' 0x05.
            If GlobalVariables.Use8BitAddress Then
                Me.Text = "PWM - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "PWM - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        ' Every top-level control is disabled, including Close; controls inside containers become
        ' unusable through their disabled parent.
        If SelectedDeviceIndex = -1 Then
            'No device selected. Disable all controls.
            For Each controlItem As Control In Me.Controls
                controlItem.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")

            'Allow scrolling through multiple devices with refresh button
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() Then
            'When an error exists in the form - enable the controls but disable the write function
            For Each controlItem As Control In Me.Controls
                ' Controls stay editable so the user can correct the fields marked in
                ' ErrorProvider1, but Write stays disabled until CheckErrors returns False on a
                ' later tick.
                controlItem.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")

            'Allow scrolling through multiple devices with refresh button
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)
        ElseIf OnLineMode And (GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0) Then
            'In OnLineMode and lost communication to the board
            For Each controlItem As Control In Me.Controls
                ' Editing remains possible while communication is lost, but both Write and Refresh
                ' are disabled because each of them needs the board.
                controlItem.Enabled = True
            Next
            btnWrite.Enabled = False ' When offline, disable the Write button
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

        Else
            'No error exists in the form - No warning message
            For Each c As Control In Me.Controls
                ' Among top-level controls, the phase-count box compared here is enabled only when
                ' LP1_NPH_MAX reads nonzero, and every other control is enabled. Because this runs
                ' on every tick, it replaces enable states set earlier by RefreshForm or
                ' Action_47_5 on top-level controls.
                If c.Name = txtBoxLoopAPhaseCount.Name Then
                    If UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_MAX) <> 0 Then
                        c.Enabled = True
                    Else
                        c.Enabled = False
                    End If
                Else
                    c.Enabled = True
                End If
            Next

            SetWarning(btnWrite, Nothing)

            'Allow scrolling through multiple devices with refresh button
            SetWarning(btnRefresh, Nothing)
        End If

        ' The next tick comes one timer interval after this pass finishes, not after it started.
        tmrErrorProvider.Start()
    End Sub


    ''' <summary>
    ''' Returns True when any control reachable through tab pages and group boxes has a non-empty
    ''' ErrorProvider1 message; the tab-level flag is computed as a side effect and dropped here.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        'Use errorprovider1 to determine if an error exists in the form.
        Dim formError As Boolean = False
        Dim tabError As Boolean = False
        For Each controlItem As Control In Me.Controls
            CheckErrors(controlItem, formError, tabError)
        Next

        Return formError
    End Function

    ''' <summary>
    ''' Recursion uses exact type matches, so a Panel, or a subclass of TabControl or GroupBox, is
    ''' treated as a leaf and its children are not checked. The flags are ByRef and only ever set to
    ''' True, so one error anywhere keeps formError True for the rest of the walk.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim controlType As Type = controlItem.GetType
        If controlType Is GetType(TabControl) Then
            Dim tabItem As TabControl = DirectCast(controlItem, TabControl)
            For Each tab As TabPage In tabItem.TabPages()
                Dim tabErrorResult As Boolean = False
                ' Each page's Tag is reset to 0 before checking, so a page marked 1 on an earlier
                ' tick loses that mark once its errors are cleared.
                tab.Tag = 0
                For Each tabPageItem As Control In tab.Controls
                    CheckErrors(tabPageItem, formError, tabErrorResult)
                Next
                If tabErrorResult Then
                    tab.Tag = 1
                    tabError = True
                End If
            Next
        ElseIf (controlType Is GetType(GroupBox)) Then
            Dim groupBoxItem As GroupBox = DirectCast(controlItem, GroupBox) 'Use directcast because the indexer returns control type not ButtonEdit
            For Each buttonEdit In groupBoxItem.Controls
                CheckErrors(buttonEdit, formError, tabError)
            Next
        Else
            ' A leaf counts as erroneous whenever its ErrorProvider1 text is non-empty, so
            ' SetError with an empty string is what clears it.
            If ErrorProvider1.GetError(controlItem).Length > 0 Then
                tabError = True : formError = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' Recurses into each control's own Controls collection, so every control at any depth gets
    ''' 5-pixel padding and middle-right alignment, and icons placed later by SetError line up the
    ''' same way.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each ctrl As Control In controls
            Provider.SetIconPadding(ctrl, 5)
            Provider.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctrl.Controls)
        Next
    End Sub

    ''' <summary>
    ''' Clears both message kinds on the control. With clearChildren True only the direct children
    ''' are cleared, because the recursive call passes False. Application.DoEvents lets pending
    ''' messages run before the caller continues.
    ''' </summary>
    Private Sub ClearMessages(ByRef targetControl As Control, Optional ByVal clearChildren As Boolean = False)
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
    ''' Depth-first walk that appends every non-empty error text under controls to the caller's
    ''' list, each parent before its children. Controls without an error add nothing, and an empty
    ''' collection leaves the list untouched.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        For Each ctrl As Control In controls
            Dim sError As String = provider.GetError(ctrl)
            If sError.Length > 0 Then errors.Add(sError)
            ErrorProviderErrorsList(provider, ctrl.Controls, errors)
        Next
    End Sub

    ''' <summary>
    ''' Wrappers route every validation message on this form through ErrorProvider1, the provider
    ''' CheckErrors inspects.
    ''' </summary>
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub

    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
    End Sub

#End Region

#Region "Form Subroutines"


    ''' <summary>
    ''' Must run only once, because Dictionary.Add throws on a duplicate key; Load is its only
    ''' caller. nudVoutDC0 maps to VOUT_VID_VMIN and nudVoutDC100 to PWM_VID_SLOPE, which
    ''' UpdateRegisters stores as an offset from nudVoutDC0's voltage.
    ''' </summary>
    Private Sub BuildControlDictionary()
        ControlDictionary.Add(txtBoxLoopAPhaseCount.Name, SierraBRegisterModule.SierraB.LP0_NPH_PS3_MAX)
        ControlDictionary.Add(txtBoxLoopBPhaseCount.Name, SierraBRegisterModule.SierraB.LP1_NPH_PS3_MAX)
        ControlDictionary.Add(nudStandbyVout.Name, SierraBRegisterModule.SierraB.VAUX_VID_STDBY)
        ControlDictionary.Add(nudVoutDC0.Name, SierraBRegisterModule.SierraB.VOUT_VID_VMIN)
        ControlDictionary.Add(nudVoutDC100.Name, SierraBRegisterModule.SierraB.PWM_VID_SLOPE)
        ControlDictionary.Add(chkLowPerformanceMode.Name, SierraBRegisterModule.SierraB.PWM_VID_V12_AUX_EN)
        ControlDictionary.Add(cboDynamicVoltageControl.Name, SierraBRegisterModule.SierraB.PWM_VID_MODE)
    End Sub

#Region "Event Handlers"

    ''' <summary>
    ''' Not gated by FormLoaded, so it also runs while RefreshForm sets SelectedIndex; the
    ''' per-control RefreshForm resets the write button text at the end of each call, removing that
    ''' asterisk. An index of -1 gets an error, so the next tick disables Write.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDynamicVoltageControl.SelectedIndexChanged, cboPinSelection.SelectedIndexChanged
        'Purpose: Detect errors and update the curent value of the item
        Dim comboBox As ComboBox = CType(sender, ComboBox)
        Dim errString As String = String.Empty

        If comboBox.SelectedIndex = -1 Then
            errString = "Select a valid item"
        Else
            errString = String.Empty
        End If

        SetError(comboBox, errString)

        errString = String.Empty

        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' The asterisk on the write button marks edits not yet written; RefreshForm and btnRefresh
    ''' remove it.
    ''' </summary>
    Private Sub nudVoutDC0_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudVoutDC0.ValueChanged
        If Not FormLoaded Then Exit Sub
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' Runs on changes of nudVoutDC0, per its Handles clause. It re-derives nudVoutDC100's range
    ''' and value from the stored PWM_VID_SLOPE code, so the slope code stays fixed and the 100%
    ''' voltage moves with nudVoutDC0. Example with a 10 mV step and nudVoutDC0 at 0.80 V: the
    ''' maximum is 0.80 + 1023 × 0.01 / 4 = 3.3575 V.
    ''' </summary>
    Private Sub nudVoutDC100_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudVoutDC0.ValueChanged
        Dim a_VSAUX_MIN As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.VAUX_VID_STDBY)
        Dim a_V_VMIN As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.VOUT_VID_VMIN)
        Dim a_VID_SLOPE As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PWM_VID_SLOPE)
        ' Only LP0_VID_TABLE decides the step size here. The same three-way switch appears in
        ' RefreshForm and UpdateRegisters, and all three must use matching formulas, or a write
        ' followed by a refresh would shift the shown voltage.
        Dim ptrVID_TABLE As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VID_TABLE)

        If Not FormLoaded Then Exit Sub

        ' Minimum is set first. NumericUpDown clamps Value into the new range and raises Maximum
        ' along with a Minimum above it, so the value may shift briefly before SetValue is called
        ' with the slope-derived value.
        nudVoutDC100.Minimum = nudVoutDC0.Value
        Select Case ptrVID_TABLE
            ' Example: slope code 80 with nudVoutDC0 at 0.80 V gives 0.80 + 0.005 × 80 / 4 = 0.90
            ' V.
            Case 1 'String stepping
                'Vout in PWM mode(duty cycle = 100%)
                'Max
                nudVoutDC100.Maximum = nudVoutDC0.Value + 1023 * 5 / 1000 / 4
                'Input
                SetWarning(nudVoutDC100, SetValue(nudVoutDC100, nudVoutDC0.Value + (5 / 1000) * a_VID_SLOPE / 4))
            ' Example: slope code 80 gives 0.80 + 0.00625 × 80 / 4 = 0.925 V, with a ceiling of
            ' nudVoutDC0 + 1.5984375 V.
            Case 2 '6.25 mV/step
                'Vout in PWM mode(duty cycle = 100%)
                'Max
                nudVoutDC100.Maximum = nudVoutDC0.Value + 1023 * 6.25 / 1000 / 4
                'Input
                SetWarning(nudVoutDC100, SetValue(nudVoutDC100, nudVoutDC0.Value + (6.25 / 1000) * a_VID_SLOPE / 4))
            ' Example: slope code 80 gives 0.80 + 0.01 × 80 / 4 = 1.00 V; UpdateRegisters inverts
            ' this as (1.00 − 0.80) × 4 / 0.01 = 80.
            Case Else 'Case 0 '10 mV/step
                'Vout in PWM mode(duty cycle = 100%)
                'Max
                nudVoutDC100.Maximum = nudVoutDC0.Value + 1023 * 10 / 1000 / 4
                'Input
                SetWarning(nudVoutDC100, SetValue(nudVoutDC100, nudVoutDC0.Value + (10 / 1000) * a_VID_SLOPE / 4))
        End Select

        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' Also handles nudVoutDC100, whose own value changes only need to mark pending edits; its
    ''' range is recomputed whenever nudVoutDC0 changes.
    ''' </summary>
    Private Sub nudStandbyVou_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudStandbyVout.ValueChanged, nudVoutDC100.ValueChanged
        If Not FormLoaded Then Exit Sub
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' No Handles clause is attached here; once loaded it only marks pending edits, and the cast
    ''' result is not used further.
    ''' </summary>
    Private Sub nudPhaseCount_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim numericUpDownCtrl As NumericUpDown = DirectCast(sender, NumericUpDown)
        If Not FormLoaded Then Exit Sub
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' If the user clears a NumericUpDown's text and leaves, the control keeps its last Value but
    ''' shows nothing. This writes the value back into the second child control, which holds the
    ''' text. The pattern has DecimalPlaces zeros, so 3 places give "0.000" and 0.8 shows as
    ''' "0.800".
    ''' </summary>
    Private Sub nud_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudVoutDC0.Leave, nudVoutDC100.Leave, nudStandbyVout.Leave
        Dim nud As NumericUpDown = DirectCast(sender, NumericUpDown)
        If nud.Controls(1).Text = "" Then
            'Restore the displayed text from the current value
            nud.Controls(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"))
        End If
    End Sub

    ''' <summary>
    ''' Gated by FormLoaded, so the Checked assignment in RefreshForm runs these actions only after
    ''' load; they recompute which phase-count boxes are usable and which pin the combo box shows.
    ''' </summary>
    Private Sub chk_CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLowPerformanceMode.CheckedChanged
        If Not FormLoaded Then Exit Sub
        Action_47_5()
        Action_47_7()
        btnWrite.Text = "Write to device*"
    End Sub

#End Region
#End Region

#Region "Actions"

#Region "Write Actions"
    ''' <summary>
    ''' Both phase-count boxes are disabled while the checkbox is off. When it is on, box A is
    ''' enabled, and box B only if LP1_NPH_MAX is nonzero, matching how RefreshForm enables the
    ''' loop-B group.
    ''' </summary>
    Private Sub Action_47_5()
        'Loop A/B Phase Count
        If chkLowPerformanceMode.Checked Then
            txtBoxLoopAPhaseCount.Enabled = True

            If UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_MAX) = 0 Then
                txtBoxLoopBPhaseCount.Enabled = False
            Else
                txtBoxLoopBPhaseCount.Enabled = True
            End If
        Else
            txtBoxLoopAPhaseCount.Enabled = False
            txtBoxLoopBPhaseCount.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Derives the combo index from the pad-select registers, taking the first match in this order:
    ''' GP0, GP1, FAULT2, FAULT1, then IMON = 8 with MDAC_EN = 0. If two pads are set, the earlier
    ''' one wins. Index 5 is used when none matches or the checkbox is off.
    ''' </summary>
    Private Sub Action_47_7()
        'Pin Selection
        Dim a_GP0_pin As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.GP0_PAD_SEL)
        Dim a_GP1_pin As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.GP1_PAD_SEL)
        Dim a_FAULT2_pin As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.FAULT2_PAD_SEL)
        Dim a_FAULT1_pin As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.FAULT1_PAD_SEL)
        Dim a_IMON_pin As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL)
        Dim a_MDAC_EN_pin As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN)

        If chkLowPerformanceMode.Checked Then
            If a_GP0_pin = 1 Then
                cboPinSelection.SelectedIndex = 0
            ElseIf a_GP1_pin = 1 Then
                cboPinSelection.SelectedIndex = 1
            ElseIf a_FAULT2_pin = 1 Then
                cboPinSelection.SelectedIndex = 2
            ElseIf a_FAULT1_pin = 1 Then
                ' The two part numbers list pins differently, so FAULT1 maps to index 1 for the
                ' part compared here and index 3 otherwise. UpdateRegisters uses the reverse
                ' mapping, so index 1 on that part is written back as FAULT1_PAD_SEL = 1.
                cboPinSelection.SelectedIndex = If(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12283B", 1, 3)
            ElseIf a_IMON_pin = 8 And a_MDAC_EN_pin = 0 Then
                ' IMON counts only when its pad code is 8 and MDAC_EN is 0, exactly the pair
                ' UpdateRegisters writes for this option; it is index 2 on the compared part and 4
                ' otherwise.
                cboPinSelection.SelectedIndex = If(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12283B", 2, 4)
            Else
                cboPinSelection.SelectedIndex = 5
            End If
        Else
            ' Setting index 5 raises cbo_SelectedIndexChanged, which adds the pending-edit
            ' asterisk unless a later RefreshForm call resets it.
            cboPinSelection.SelectedIndex = 5
        End If
    End Sub

#End Region

#Region "Refresh Actions"
    ''' <summary>
    ''' Returns without changes when no device is selected. Ranges are set before values, and
    ''' nudVoutDC0 before nudVoutDC100, whose range is computed from nudVoutDC0.Value. The generic
    ''' per-control walk runs last. Any exception, such as a control name missing from
    ''' ControlDictionary, ends the refresh silently and leaves the remaining controls as they were.
    ''' </summary>
    Private Sub RefreshForm()
        'Check to see if the device is selected from the Main Window
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        Try
            'Limit the use of Refresh only to updating form
            If Not SelectedDeviceIndex = -1 Then
                If GlobalVariables.Use8BitAddress Then
                    Me.Text = "Contoso PWM - 0x" & Hex((GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2)).PadLeft(2, "0")
                Else
                    Me.Text = "Contoso PWM - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
                End If

                ' A zero maximum phase count for loop B disables the whole loop-B group as well as
                ' its phase-count box.
                If UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_MAX) = 0 Then
                    txtBoxLoopBPhaseCount.Enabled = False
                    grpLoopB.Enabled = False
                Else
                    txtBoxLoopBPhaseCount.Enabled = True
                    grpLoopB.Enabled = True
                End If

                Dim a_VAUX_VID_STDBY As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.VAUX_VID_STDBY)
                Dim a_VOUT_VID_VMIN As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.VOUT_VID_VMIN)
                Dim a_PWM_VID_SLOPE As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PWM_VID_SLOPE)
                Dim ptrVID_TABLE As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VID_TABLE)

                ' Each table sets minimum, maximum and increment for the voltage boxes before
                ' converting codes to volts, because a NumericUpDown clamps Value to its current
                ' range.
                Select Case ptrVID_TABLE
                    ' Volts = 0.005 × code + 0.245. Code 1 gives the 0.250 V minimum and code 255
                    ' the 1.520 V maximum; UpdateRegisters inverts this as (V − 0.245) / 0.005.
                    Case 1 'String stepping
                        'Vout in standby mode = LP0_VOUTMAX/LP0_VOUTMIN
                        'Min
                        nudStandbyVout.Minimum = New Decimal(250 / 1000)
                        nudVoutDC0.Minimum = New Decimal(250 / 1000)
                        'Max
                        nudStandbyVout.Maximum = New Decimal((5 / 1000) * 255 + 245 / 1000)
                        nudVoutDC0.Maximum = New Decimal((5 / 1000) * 255 + 245 / 1000)
                        'Increment
                        nudStandbyVout.Increment = New Decimal(5 / 1000)
                        nudVoutDC0.Increment = New Decimal(5 / 1000)
                        nudVoutDC100.Increment = New Decimal(5 / 1000)
                        'Input
                        SetWarning(nudStandbyVout, SetValue(nudStandbyVout, (5 / 1000) * a_VAUX_VID_STDBY + 245 / 1000))
                        SetWarning(nudVoutDC0, SetValue(nudVoutDC0, ((5 / 1000) * a_VOUT_VID_VMIN) + 245 / 1000))

                        ' The 100% range follows the value just placed in nudVoutDC0, so it tracks
                        ' the displayed voltage and spans 1023 slope steps of a quarter step each.
                        nudVoutDC100.Minimum = nudVoutDC0.Value
                        nudVoutDC100.Maximum = nudVoutDC0.Value + 1023 * 5 / 1000 / 4

                        'Vout in PWM mode(duty cycle = 100%)
                        SetWarning(nudVoutDC100, SetValue(nudVoutDC100, nudVoutDC0.Value + (5 / 1000) * a_PWM_VID_SLOPE / 4))
                    ' Volts = 0.00625 × code with no offset. Code 40 gives the 0.250 V minimum and
                    ' code 248 the 1.550 V maximum.
                    Case 2 '6.25 mV/step
                        'Vout in standby mode = LP0_VOUTMAX/LP0_VOUTMIN
                        'Min
                        nudStandbyVout.Minimum = New Decimal(250 / 1000)
                        nudVoutDC0.Minimum = New Decimal(250 / 1000)
                        'Max
                        nudStandbyVout.Maximum = New Decimal((6.25 / 1000) * 248)
                        nudVoutDC0.Maximum = New Decimal((6.25 / 1000) * 248)
                        'Increment
                        nudStandbyVout.Increment = New Decimal((6.25 / 1000))
                        nudVoutDC0.Increment = New Decimal((6.25 / 1000))
                        nudVoutDC100.Increment = New Decimal((6.25 / 1000))
                        'Input
                        SetWarning(nudStandbyVout, SetValue(nudStandbyVout, ((6.25 / 1000) * a_VAUX_VID_STDBY)))
                        SetWarning(nudVoutDC0, SetValue(nudVoutDC0, ((6.25 / 1000) * a_VOUT_VID_VMIN)))

                        nudVoutDC100.Minimum = nudVoutDC0.Value
                        nudVoutDC100.Maximum = nudVoutDC0.Value + 1023 * 6.25 / 1000 / 4

                        'Vout in PWM mode(duty cycle = 100%)
                        SetWarning(nudVoutDC100, SetValue(nudVoutDC100, nudVoutDC0.Value + (6.25 / 1000) * a_PWM_VID_SLOPE / 4))
                    ' Volts = 0.01 × code + 0.19. Code 6 gives the 0.250 V minimum and code 255
                    ' the 2.740 V maximum; VOUT_VID_VMIN = 61 shows 0.80 V.
                    Case Else 'Case 0 '10 mV/step
                        'Vout in standby mode = LP0_VOUTMAX/LP0_VOUTMIN
                        'Min
                        nudStandbyVout.Minimum = New Decimal(250 / 1000)
                        nudVoutDC0.Minimum = New Decimal(250 / 1000)
                        'Max
                        nudStandbyVout.Maximum = New Decimal((10 / 1000) * 255 + 190 / 1000)
                        nudVoutDC0.Maximum = New Decimal((10 / 1000) * 255 + 190 / 1000)
                        'Increment
                        nudStandbyVout.Increment = New Decimal(10 / 1000)
                        nudVoutDC0.Increment = New Decimal(10 / 1000)
                        nudVoutDC100.Increment = New Decimal(10 / 1000)
                        'Input
                        SetWarning(nudStandbyVout, SetValue(nudStandbyVout, (10 / 1000 * a_VAUX_VID_STDBY + 190 / 1000)))
                        SetWarning(nudVoutDC0, SetValue(nudVoutDC0, (10 / 1000 * a_VOUT_VID_VMIN + 190 / 1000)))

                        nudVoutDC100.Minimum = nudVoutDC0.Value
                        nudVoutDC100.Maximum = nudVoutDC0.Value + 1023 * 10 / 1000 / 4

                        'Vout in PWM mode(duty cycle = 100%)
                        SetWarning(nudVoutDC100, SetValue(nudVoutDC100, nudVoutDC0.Value + (10 / 1000) * a_PWM_VID_SLOPE / 4))
                End Select


                'Update the pin select if AUX_12V is en
                Dim a_AUX_12V_EN As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PWM_VID_V12_AUX_EN)
                ' After load, a change in Checked here raises chk_CheckChanged, which runs both
                ' actions. The explicit Action_47_5 call covers the first load and the case where
                ' the value is unchanged, since CheckedChanged fires only on a change.
                chkLowPerformanceMode.Checked = Int2Bln(a_AUX_12V_EN)
                Action_47_5()

                ' The per-control walk sets the checkbox again from the same register and fills
                ' the remaining controls, skipping the three voltage boxes handled above.
                For Each controlItem As Control In Me.Controls
                    RefreshForm(controlItem)
                Next
            End If
        Catch exception As Exception
            'If something goes wrong while updating the form
        End Try
    End Sub
    ''' <summary>
    ''' Dispatches on the exact control type: TabControl, GroupBox and Panel are walked recursively,
    ''' and leaves are filled from their registers. Other types such as buttons and labels are left
    ''' alone. Every call, including recursive ones, resets the write button text, clearing any
    ''' asterisk set by handlers fired during the refresh.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        Dim controlType As Type = controlItem.GetType
        If controlType Is GetType(TabControl) Then
            Dim tabItem As TabControl = DirectCast(controlItem, TabControl)
            For Each tab As TabPage In tabItem.TabPages()
                For Each tabPageItem As Control In tab.Controls
                    RefreshForm(tabPageItem)
                Next
            Next
        ElseIf controlType Is GetType(GroupBox) Then
            Dim groupBoxItem As GroupBox = DirectCast(controlItem, GroupBox) 'Use directcast because the indexer returns control type not ButtonEdit
            For Each buttonEdit In groupBoxItem.Controls
                RefreshForm(buttonEdit)
            Next
        ElseIf controlType Is GetType(Panel) Then
            Dim panelItem As Panel = DirectCast(controlItem, Panel)
            For Each control As Control In panelItem.Controls
                RefreshForm(control)
            Next
        ElseIf controlType Is GetType(CheckBox) Then
            ' The register value is converted with Int2Bln here, while UpdateRegisters writes it
            ' back with Bln2Int.
            Dim thisRegister As RegisterClass = ControlDictionary.Item(controlItem.Name)
            DirectCast(controlItem, CheckBox).Checked = Int2Bln(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister))
        ElseIf controlType Is GetType(NumericUpDown) Then
            Dim thisRegister As RegisterClass = ControlDictionary.Item(controlItem.Name)
            Dim N As NumericUpDown = CType(controlItem, NumericUpDown)

            ' The three voltage boxes depend on the VID table and were set above. Others take Min,
            ' Max and Delta from the register definition and show the raw register value.
            Select Case controlItem.Name
                Case nudStandbyVout.Name, nudVoutDC0.Name, nudVoutDC100.Name
                    'Do nothing - these had to be updated already in the RefreshForm() function before this step.
                Case Else
                    N.Minimum = thisRegister.Min
                    N.Maximum = thisRegister.Max
                    N.Increment = thisRegister.Delta
                    SetValue(N, UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister))
            End Select
        ElseIf controlType Is GetType(ComboBox) Then
            ' The pin combo box has no dictionary entry; Action_47_7 derives it from several pad
            ' registers.
            If controlItem.Name = cboPinSelection.Name Then
                'Pin Selection
                Action_47_7()
            Else
                Dim thisRegister As RegisterClass = ControlDictionary.Item(controlItem.Name)
                Dim cbo As ComboBox = CType(controlItem, ComboBox)
                ' A register value outside the item list makes SelectedIndex throw. The catch
                ' leaves no selection and sets a validation error, so the timer disables Write
                ' until the user picks an item.
                Try
                    cbo.SelectedIndex = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister)
                Catch exception As Exception
                    cbo.SelectedIndex = -1
                    SetError(cbo, "Select a valid item")
                End Try
            End If
        ElseIf controlType Is GetType(TextBox) Then
            Select Case controlItem.Name
                ' Each loop's boot voltage uses that loop's own VID table register, so the two
                ' loops can show different step sizes.
                Case txtLoopAVboot.Name
                    Dim ptr As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VID_TABLE)
                    txtLoopAVboot.Text = GetVboot(SierraBRegisterModule.SierraB.LP0_VBOOT, ptr)
                Case txtLoopBVboot.Name
                    Dim ptr As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VID_TABLE)
                    txtLoopBVboot.Text = GetVboot(SierraBRegisterModule.SierraB.LP1_VBOOT, ptr)
                Case txtLoopASlewRate.Name
                    Dim thisRegister As RegisterClass = SierraBRegisterModule.SierraB.LP0_DVID_SR_FAST
                    ' Shown as raw code × Delta + Offset from the register definition; for
                    ' example, with Delta 0.5 and Offset 1, code 4 would show 3.
                    txtLoopASlewRate.Text = (UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister) * thisRegister.Delta) + thisRegister.Offset
                Case txtLoopBSlewRate.Name
                    Dim thisRegister As RegisterClass = SierraBRegisterModule.SierraB.LP1_DVID_SR_FAST
                    txtLoopBSlewRate.Text = (UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister) * thisRegister.Delta) + thisRegister.Offset
                Case Else
                    ' Any other text box shows its raw register value as uppercase hexadecimal
                    ' without padding, so 12 shows as "C".
                    Dim thisRegister As RegisterClass = ControlDictionary.Item(controlItem.Name)
                    DirectCast(controlItem, TextBox).Text = Hex(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister))
            End Select

        End If
        btnWrite.Text = "Write to device"
    End Sub

#End Region
#End Region


    ''' <summary>
    ''' Collects every edited register while recording its new value, writes the whole list, and
    ''' reads the same list back only when the write succeeds. Return code 0 clears the message, -1
    ''' reports a USB connection problem, and any other value reports an I2C interruption. These
    ''' messages go to errWriteButton, so they never block Write through CheckErrors.
    ''' </summary>
    Private Sub UpdateRegisters()
        ' Registers are appended in walk order, and that one list goes to both WriteRegisterList
        ' and ReadRegisterList.
        Dim commandList As New List(Of RegisterClass)

        For Each controlItem As Control In Me.Controls
            UpdateRegisters(controlItem, commandList)
        Next

        Dim rc As Integer

        rc = UsbCommandModule.WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)

        If rc = 0 Then
            ' A failed write skips the read-back, and the write's return code alone decides the
            ' message.
            rc = UsbCommandModule.ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        End If

        If rc = 0 Then
            errWriteButton.SetError(btnWrite, String.Empty)
        ElseIf rc = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub

    ''' <summary>
    ''' Walks the same containers as RefreshForm. Each leaf's value is converted to a register code,
    ''' stored with UpdateRegisterValue, and its register is appended to commandList. Text boxes are
    ''' display-only and contribute nothing.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim controlType As Type = controlItem.GetType
        If controlType Is GetType(TabControl) Then
            Dim tabItem As TabControl = DirectCast(controlItem, TabControl)
            For Each tab As TabPage In tabItem.TabPages()
                For Each tabPageItem As Control In tab.Controls
                    UpdateRegisters(tabPageItem, commandList)
                Next
            Next
        ElseIf controlType Is GetType(GroupBox) Then
            Dim groupBoxItem As GroupBox = DirectCast(controlItem, GroupBox) 'Use directcast because the indexer returns control type not ButtonEdit
            For Each buttonEdit In groupBoxItem.Controls
                UpdateRegisters(buttonEdit, commandList)
            Next
        ElseIf controlType Is GetType(Panel) Then
            Dim panelItem As Panel = DirectCast(controlItem, Panel)
            For Each control As Control In panelItem.Controls
                UpdateRegisters(control, commandList)
            Next
        Else
            ' The CheckBox register receives 1 or 0 through Bln2Int.
            If controlType Is GetType(CheckBox) Then
                Dim thisRegister As RegisterClass = ControlDictionary.Item(controlItem.Name)
                Dim chk As CheckBox = DirectCast(controlItem, CheckBox)

                commandList.Add(thisRegister)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister, Bln2Int(chk.Checked))
            ElseIf controlType Is GetType(NumericUpDown) Then
                Dim thisRegister As RegisterClass = ControlDictionary.Item(controlItem.Name)
                Dim nud As NumericUpDown = CType(controlItem, NumericUpDown)
                Dim thisValue As Integer

                ' Voltage boxes are converted back to codes with the inverse of RefreshForm's
                ' formulas, using LP0_VID_TABLE for all three. The implicit conversion rounds the
                ' result to an Integer.
                Select Case controlItem.Name
                    Case nudStandbyVout.Name, _
                         nudVoutDC0.Name
                        Select Case UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VID_TABLE)
                            Case 1
                                ' Example: 0.800 V gives (0.800 − 0.245) / 0.005 = 111, which
                                ' RefreshForm shows again as 0.005 × 111 + 0.245 = 0.800 V.
                                thisValue = (nud.Value - 245 / 1000) / (5 / 1000)
                            Case 2
                                ' Example: 1.000 V gives 1.000 / 0.00625 = 160.
                                thisValue = nud.Value / (6.25 / 1000)
                            Case Else 'Case 0
                                ' Example: 0.80 V gives (0.80 − 0.19) / 0.01 = 61.
                                thisValue = (nud.Value - 190 / 1000) / (10 / 1000)
                        End Select
                    ' The slope is stored relative to the current nudVoutDC0 value; 1.00 V over
                    ' 0.80 V with a 10 mV step gives (0.20 × 4) / 0.01 = 80. RefreshForm's maximum
                    ' of 1023 quarter steps caps the result at 1023.
                    Case nudVoutDC100.Name
                        'Update PWM_SLOPE in steps of 5mV, 6.25mV or 10mV depending on VID_TABLE type (loop A)
                        Select Case UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VID_TABLE)
                            Case 1
                                thisValue = ((nud.Value - nudVoutDC0.Value) * 4) / (5 / 1000)
                            Case 2
                                thisValue = ((nud.Value - nudVoutDC0.Value) * 4) / (6.25 / 1000)
                            Case Else 'Case 0
                                thisValue = ((nud.Value - nudVoutDC0.Value) * 4) / (10 / 1000)
                        End Select
                    Case Else
                        ' Any other numeric box already holds a raw register value limited by the
                        ' register's Min and Max; the Integer conversion rounds any fraction.
                        thisValue = nud.Value
                End Select

                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister, thisValue)
                commandList.Add(thisRegister)
            ElseIf controlType Is GetType(ComboBox) Then
                ' Pin registers are rewritten only while the checkbox is checked, and only for the
                ' two part numbers handled below; otherwise no pad-select register is touched.
                If controlItem.Name = cboPinSelection.Name Then
                    'Update the correct pin selection in register address (0x)47h
                    If chkLowPerformanceMode.Checked Then
                        Select Case GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber
                            Case "XDPE12286B"
                                ' Clearing first means at most one of the four pad-select
                                ' registers is 1 once the chosen one is set. The cleared registers
                                ' join commandList, so their zeros are written too.
                                ClearPinSelection(commandList)
                                Select Case cboPinSelection.SelectedIndex
                                    Case 0 'MP_BVRRDY
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.GP0_PAD_SEL, 1)
                                        commandList.Add(SierraBRegisterModule.SierraB.GP0_PAD_SEL)
                                    Case 1 'MP_BVREN
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.GP1_PAD_SEL, 1)
                                        commandList.Add(SierraBRegisterModule.SierraB.GP1_PAD_SEL)
                                    Case 2 ' MP_FAULT2
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.FAULT2_PAD_SEL, 1)
                                        commandList.Add(SierraBRegisterModule.SierraB.FAULT2_PAD_SEL)
                                    Case 3 'MP_FAULT1
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.FAULT1_PAD_SEL, 1)
                                        commandList.Add(SierraBRegisterModule.SierraB.FAULT1_PAD_SEL)
                                    ' This option needs two registers, IMON pad code 8 and MDAC_EN
                                    ' 0, the same pair Action_47_7 looks for when reading.
                                    Case 4 'MP_IMON
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 8)
                                        commandList.Add(SierraBRegisterModule.SierraB.IMON_PAD_SEL)
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 0)
                                        commandList.Add(SierraBRegisterModule.SierraB.MDAC_EN)
                                    ' Index 5 writes only the clearing done above.
                                    Case 5 'N/A
                                        'Do nothing
                                End Select
                            ' This part uses a three-entry list: index 1 sets FAULT1 and index 2
                            ' sets IMON, mirroring Action_47_7. Any index without a case only
                            ' clears.
                            Case "XDPE12283B"
                                ClearPinSelection(commandList)
                                Select Case cboPinSelection.SelectedIndex
                                    Case 0 'MP_BVRRDY
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.GP0_PAD_SEL, 1)
                                        commandList.Add(SierraBRegisterModule.SierraB.GP0_PAD_SEL)
                                    Case 1 'MP_BVREN
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.FAULT1_PAD_SEL, 1)
                                        commandList.Add(SierraBRegisterModule.SierraB.FAULT1_PAD_SEL)
                                    Case 2 'MP_IMON
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 8)
                                        commandList.Add(SierraBRegisterModule.SierraB.IMON_PAD_SEL)
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 0)
                                        commandList.Add(SierraBRegisterModule.SierraB.MDAC_EN)
                                End Select
                        End Select
                    End If
                Else
                    ' Other combo boxes store their SelectedIndex directly as the register value.
                    Dim thisRegister As RegisterClass = ControlDictionary.Item(controlItem.Name)
                    Dim cbo As ComboBox = CType(controlItem, ComboBox)


                    commandList.Add(thisRegister)

                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister, cbo.SelectedIndex)
                End If
            ElseIf controlType Is GetType(TextBox) Then


            End If
        End If
    End Sub


    ''' <summary>
    ''' Sets to 0 only those of the four pad-select registers that currently read 1 and lists just
    ''' those, so pads already at 0 cause no extra write. IMON_PAD_SEL and MDAC_EN are outside this
    ''' set.
    ''' </summary>
    Private Sub ClearPinSelection(ByVal commandList As List(Of RegisterClass))
        For Each pinRegister As RegisterClass In New RegisterClass() {SierraBRegisterModule.SierraB.GP0_PAD_SEL, SierraBRegisterModule.SierraB.GP1_PAD_SEL, SierraBRegisterModule.SierraB.FAULT2_PAD_SEL, SierraBRegisterModule.SierraB.FAULT1_PAD_SEL}
            If UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, pinRegister) = 1 Then
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, pinRegister, 0)
                commandList.Add(pinRegister)
            End If
        Next
    End Sub

    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Creates the pinout window once and then reuses it, bringing it forward if already visible.
    ''' The picture follows the selected device's part number and is cleared for any part not
    ''' listed.
    ''' </summary>
    Private Sub btnPinAssignment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPinAssignment.Click
        If frmPinoutDiagram Is Nothing Then
            'If there was an existing document open, this command will just show the existing form.
            frmPinoutDiagram = New SierraBPinoutDiagram
        End If

        If frmPinoutDiagram.Visible Then
            frmPinoutDiagram.BringToFront()
        Else
            frmPinoutDiagram.Show()
        End If

        'Set the appropriate pinout image
        Select Case GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber
            Case "XDPE12283B"
                frmPinoutDiagram.PictureBox1.Image = My.Resources.XDPE12283PWM
            Case "XDPE12286B"
                frmPinoutDiagram.PictureBox1.Image = My.Resources.XDPE12286PWM
            Case Else
                frmPinoutDiagram.PictureBox1.Image = Nothing
        End Select
    End Sub

    Private Sub btnChangeSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeSetting.Click
        'This function opens the configuration form and shows the Vout setting box.
        frmMain.SierraBShowVoutSettings(0)
    End Sub

#Region "Unused Subroutines"


    Private Sub PopulateVoutComboBox(ByRef controlItem As Control, ByVal vidTableValue As Integer)
        If controlItem.GetType = GetType(ComboBox) Then
            Dim cbo As ComboBox = CType(controlItem, ComboBox)
            Dim rc As Integer
            Dim thisRegister As RegisterClass = ControlDictionary.Item(cbo.Name)
            Dim i As Integer

            rc = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister)

            'Clear dropdown options
            cbo.Items.Clear()

            Select Case vidTableValue
                Case 1 '5mV mode
                    cbo.Items.Add("0.00")

                    For i = 1 To 255
                        cbo.Items.Add(Format((0.25 + (i * 5 / 1000)), "0.000"))
                    Next

                    'Read the current value
                    If cbo.Enabled Then
                        SetError(cbo, SetValue(cbo, rc))
                    Else
                        SetError(cbo, "")
                    End If

                Case 2 '6.25mV mode
                    For i = 0 To 247
                        cbo.Items.Add(Format((i * 6.25 / 1000), "0.000"))
                    Next

                    'Read the current value
                    If cbo.Enabled Then
                        SetError(cbo, SetValue(cbo, rc))
                    Else
                        SetError(cbo, "")
                    End If
                Case Else
                    'Case 0
                    'Case 10mV mode
                    cbo.Items.Add("0.00")
                    For i = 1 To 255
                        cbo.Items.Add(Format((i * 10 / 1000 + (190 / 1000)), "0.00"))
                    Next

                    'Read the current value
                    If cbo.Enabled Then
                        SetError(cbo, SetValue(cbo, rc))
                    Else
                        SetError(cbo, "")
                    End If
            End Select
        Else
            MsgBox("PopulateVoutComboBox has been called with an invalid Control Type.")
        End If
    End Sub

    ''' <summary>
    ''' Turns a boot-voltage code into text for the given VID table. Code 0 yields "0" in every
    ''' table, and each table otherwise applies its own step and offset.
    ''' </summary>
    Private Function GetVboot(ByVal loopVboot As RegisterClass, ByVal vidTableValue As Integer) As String
        Dim VBootCode As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, loopVboot)
        Select Case vidTableValue
            Case 1 '5mV mode
                If VBootCode = 0 Then
                    Return "0"
                Else
                    ' Offset by one code: code 11 gives 0.25 + 10 × 0.005 = "0.300", the same
                    ' voltage RefreshForm's 5 mV formula gives for code 11.
                    Return Format((0.25 + ((VBootCode - 1) * 5 / 1000)), "0.000")
                End If
            Case 2 '6.25mV mode
                If VBootCode = 0 Then
                    Return "0"
                Else
                    ' Code 160 gives 160 × 0.00625 = "1.000".
                    Return Format((VBootCode * 6.25 / 1000), "0.000")
                End If
            Case Else
                'Case 0 '10mV mode
                If VBootCode = 0 Then
                    Return "0"
                Else
                    ' Two decimals only; code 61 gives 0.61 + 0.19 = "0.80".
                    Return Format(((VBootCode * 10 / 1000) + 190 / 1000), "0.00")
                End If
        End Select
    End Function


    Private Sub btnHelp_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
    End Sub

#End Region


End Class
