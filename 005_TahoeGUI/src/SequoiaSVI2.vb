''' <summary>
''' A Windows form that shows and edits one device's SVI2 register fields for two loops, A and B.
''' RefreshForm walks the control tree and fills each control from the cached register that
''' ControlDictionary maps to its Name. UpdateRegisters walks the same tree, stores each control's
''' value back into the cache, and collects the touched registers into a list. That list is written
''' to the device and then read back. A timer re-checks on each tick the selected device, whether
''' any control carries an ErrorProvider1 error, and I2C status, and enables or disables controls to
''' match. FormLoaded keeps the change handlers quiet while Load fills the controls, and the form
''' hides rather than closes so the same instance is reused.
''' </summary>
Public Class SequoiaSVI2
    ''' <summary>
    ''' Maps a control's Name to the register it edits. RefreshForm and UpdateRegisters look up
    ''' every CheckBox, NumericUpDown, ComboBox and TextBox they reach in this dictionary, so such a
    ''' control without an entry raises KeyNotFoundException during the walk.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' Set only at the end of Load. Until then, the change handlers skip their work, so the values
    ''' written by the first RefreshForm neither add the asterisk to the Write button nor set
    ''' errors.
    ''' </summary>
    Private FormLoaded As Boolean = False

    ''' <summary>
    ''' Subscribes to the main form's PropertyChanged notifications so this window can reload when
    ''' register data for this device changes elsewhere.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Only the "Sequoia" name triggers a reload. btnWrite_Click asks frmMain to announce this
        ' same name after a write, so the form redisplays the values that were read back.
        If e.PropertyName = "Sequoia" Then RefreshForm()
    End Sub

    Private Sub SequoiaSVI2_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' FormLoaded blocks a refresh before Load has filled ControlDictionary, which RefreshForm
        ' depends on. Becoming visible again then reloads the controls from the current cache.
        If Me.Visible And FormLoaded = True Then
            RefreshForm()
        End If
    End Sub

    Private Sub SequoiaSVI2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Spread out to fit the warning icon
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)

        'Aligning the Errorprovider Icon with the Write button
        errWriteButton.SetIconPadding(btnWrite, 5)

        ' Builds 217 entries from 1.550V down to 0.200V in 6.25 mV steps, for example index 4
        ' gives 1.55 - 0.025 = 1.525V. Each list index equals the raw Vboot register code, so the
        ' rest of the form reads and writes SelectedIndex directly as the value.
        For counter As Integer = 0 To 216
            cboLoopAVboot.Items.Add(Format(1.55 - (counter * 0.00625), "0.000V"))
            cboLoopBVboot.Items.Add(Format(1.55 - (counter * 0.00625), "0.000V"))
        Next

        ' The order matters. The dictionary must exist before RefreshForm looks registers up, and
        ' FormLoaded is set last so the change events raised while filling controls are ignored.
        BuildControlDictionary()
        RefreshForm()
        tmrErrorProvider.Start()
        FormLoaded = True
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            ' Adds WS_EX_COMPOSITED so Windows paints the form and all its children
            ' double-buffered, which cuts flicker when many controls are enabled, disabled or
            ' refilled at once.
            Dim cParams As System.Windows.Forms.CreateParams = MyBase.CreateParams
            cParams.ExStyle = cParams.ExStyle Or &H2000000 'WS_EX_COMPOSITED
            Return cParams
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(e As System.Windows.Forms.FormClosingEventArgs)

        ' A close from the user or a plain Close call is cancelled. Windows shutdown,
        ' Application.Exit and the owner closing still let the form close.
        If e.CloseReason <> CloseReason.WindowsShutDown And _
           e.CloseReason <> CloseReason.ApplicationExitCall And _
           e.CloseReason <> CloseReason.FormOwnerClosing Then

            e.Cancel = True
        End If

        MyBase.OnFormClosing(e)
        ' Runs in every case, so a cancelled close leaves the instance alive but hidden, ready to
        ' be shown again.
        Me.Hide()

    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        ' Pushes the control values to the device first. The notification then makes every
        ' listener, this form included, reload from the read-back cache.
        UpdateRegisters()
        Call frmMain.NotifyPropertyChanged("Sequoia")
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        ' Clears the result icon left by the last write and removes the asterisk that marks
        ' unsaved edits.
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' Form-level copies of the global selection indexes, refreshed by the timer and by
    ''' RefreshForm. Every GetRegisterValue and UpdateRegisterValue call in this form uses them.
    ''' </summary>
    Dim SelectedDeviceIndex As Integer = Nothing
    Dim SelectedGroupIndex As Integer = Nothing
    Private Sub tmrErrorProvider_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' The timer is stopped while the tick runs and restarted at the end, so a slow tick cannot
        ' overlap the next one.
        tmrErrorProvider.Stop()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        'Updates the form properties to include the device name
        If SelectedDeviceIndex <> -1 Then
            If Use8BitAddress Then
                ' In 8-bit mode the 7-bit address is doubled, so 0x30 shows as 0x60. PadLeft keeps
                ' two digits, so address 5 shows as 05.
                Me.Text = "LANLETRA SVI2 - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "LANLETRA SVI2 - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        'If the device is no longer valid, then grey out all controls and set warning to the Write button
        If SelectedDeviceIndex = -1 Then
            ' Disabling a top-level GroupBox also disables everything inside it, so this greys the
            ' whole form, Close button included.
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() Then
            'If there is an Error in the form, disable the Write button but allow the refresh button to be pressed
            'This will stop the user from writing values while keeping the display up to date.
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = True
            Next

            ' The branches are checked in priority order: no device, then form errors, then lost
            ' I2C in online mode, then normal. Only the first match applies on each tick.
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            ' Only ErrorProvider1 errors reach this branch. WarningProvider icons never block
            ' writing.
            SetWarning(btnRefresh, Nothing)
        ElseIf OnLineMode = True And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
            'If there is not an Error, then check for I2C comm errors on the board

            'If communication was lost, disable the Write and Read buttons and show a warning
            For Each ctrl As Control In Me.Controls
                ' Inputs stay editable, but both buttons are disabled because any read or write
                ' would fail while i2cOK is 0.
                ctrl.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            'If there is no Error found and the device is still valid, then enable all controls
            For Each ctrl As Control In Me.Controls
                ' Loop A's box is always enabled. Loop B's box is enabled only when LP1_NPH_MAX is
                ' nonzero, the same test RefreshForm uses. Any other GroupBox is left in its
                ' current state.
                If ctrl.GetType() Is GetType(GroupBox) Then
                    Select Case ctrl.Name
                        Case grpLoopA.Name
                            ctrl.Enabled = True
                        Case grpLoopB.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX) Then
                                ctrl.Enabled = True
                            Else
                                ctrl.Enabled = False
                            End If
                    End Select
                Else
                    ctrl.Enabled = True

                End If
            Next
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If
        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' Returns True when any control reached through tab pages and group boxes has a non-empty
    ''' ErrorProvider1 message. The per-tab result is only recorded in each TabPage's Tag.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        'This function determines if an error exists for easier disabling of the form
        Dim formError As Boolean = False
        Dim tabError As Boolean = False

        For Each item As Control In Me.Controls
            CheckErrors(item, formError, tabError)
        Next

        Return formError
    End Function
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim theType As System.Type = controlItem.GetType()
        ' Only TabControl and GroupBox are treated as containers. Any other control is tested for
        ' its own ErrorProvider1 message.
        Dim pageError As Boolean = Nothing

        If theType Is GetType(TabControl) Then
            Dim tabitem As TabControl = CType(controlItem, TabControl)
            For Each page As TabPage In tabitem.TabPages
                pageError = False
                ' Tag is reset to 0 on each pass and set to 1 when an error sits anywhere on the
                ' page, so a page flag clears as soon as its errors are fixed.
                page.Tag = 0
                For Each item As Control In page.Controls
                    ' pageError is passed as the tabError argument, so the nested call marks this
                    ' page. formError is shared by reference across the whole walk.
                    CheckErrors(item, formError, pageError)
                Next
                If pageError = True Then
                    page.Tag = 1
                    tabError = True
                End If
            Next
        ElseIf theType Is GetType(GroupBox) Then
            Dim GB As GroupBox = CType(controlItem, GroupBox)
            For Each item As Control In GB.Controls
                CheckErrors(item, formError, tabError)
            Next
        ElseIf ErrorProvider1.GetError(controlItem).Length > 0 Then
            tabError = True
            formError = True
        End If

    End Sub

    ''' <summary>
    ''' Recursive, so controls at every depth get the same padding and right-middle alignment.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        'Spread out to fit the warning icon
        For Each ctr As Control In controls
            Provider.SetIconPadding(ctr, 25)
            Provider.SetIconAlignment(ctr, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctr.Controls)
        Next
    End Sub

    ''' <summary>
    ''' Depth-first collection of every non-empty ErrorProvider message under the given collection,
    ''' appended to the caller's list.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        Dim thisError As String
        For Each ctr As Control In controls
            thisError = provider.GetError(ctr)
            'Add it to the list of ErrorProvider Error message.
            If thisError.Length > 0 Then
                errors.Add(thisError)
            End If
            ErrorProviderErrorsList(provider, ctr.Controls, errors)
        Next ctr
    End Sub

    'Releated to showing the warning/error icon
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ' Both setters ignore a Nothing sender. Passing an empty string clears the icon.
        If Not sender Is Nothing Then ErrorProvider1.SetError(sender, errorString)
    End Sub

    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        ' Uses the separate WarningProvider, whose messages are shown but never counted by
        ' CheckErrors.
        If Not sender Is Nothing Then WarningProvider.SetError(sender, warningString)
    End Sub

    Private Sub BuildControlDictionary()
        ' Called once from Load. Dictionary.Add throws on a duplicate key, so a second call would
        ' fail.
        ControlDictionary.Add(cboHeaderSetting.Name, Sequoia.SVI2_SWAP_LP0_LP1_ADDR)
        ControlDictionary.Add(chkEnableLanletraOCP.Name, Sequoia.LANLETRA_OCP_EN)
        ControlDictionary.Add(cboVoutMarginDown.Name, Sequoia.SVI2_VID_DOWN_DECAY_EN)

        ' Loop A maps to LP0_* registers and Loop B to LP1_*. The two blocks must stay parallel
        ' for the Select Case branches that name both loops.
        ControlDictionary.Add(nudLoopAVotfcDelay.Name, Sequoia.LP0_SVI2_DVID_DELAY)
        ControlDictionary.Add(nudLoopADefaultOffset.Name, Sequoia.LP0_SVI2_OFFSET_OTP)
        ControlDictionary.Add(nudLoopAIccMax.Name, Sequoia.LP0_ICC_MAX)
        ControlDictionary.Add(cboLoopAVbootSelection.Name, Sequoia.LP0_SVI2_VBOOT_ONLY)
        ControlDictionary.Add(cboLoopAVboot.Name, Sequoia.LP0_VBOOT)
        ControlDictionary.Add(nudLoopASlewRate.Name, Sequoia.LP0_DVID_SR_FAST)

        ControlDictionary.Add(nudLoopBVotfcDelay.Name, Sequoia.LP1_SVI2_DVID_DELAY)
        ControlDictionary.Add(nudLoopBDefaultOffset.Name, Sequoia.LP1_SVI2_OFFSET_OTP)
        ControlDictionary.Add(nudLoopBIccMax.Name, Sequoia.LP1_ICC_MAX)
        ControlDictionary.Add(cboLoopBVbootSelection.Name, Sequoia.LP1_SVI2_VBOOT_ONLY)
        ControlDictionary.Add(cboLoopBVboot.Name, Sequoia.LP1_VBOOT)
        ControlDictionary.Add(nudLoopBSlewRate.Name, Sequoia.LP1_DVID_SR_FAST)

    End Sub
    Private Sub cboVout_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ErrMsg As String = ""
        ' Same check as cbo_SelectedIndexChanged, except that a disabled box never gets the
        ' message, and it uses the warning provider.
        If FormLoaded Then
            Dim cbo As ComboBox = CType(sender, ComboBox)
            If cbo.SelectedIndex = -1 And cbo.Enabled = True Then
                ErrMsg = "Select a valid item"
            Else
                ErrMsg = ""
            End If
            SetWarning(cbo, ErrMsg)
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboHeaderSetting.SelectedIndexChanged, cboLoopAVboot.SelectedIndexChanged, cboLoopBVboot.SelectedIndexChanged, cboVoutMarginDown.SelectedIndexChanged
        If FormLoaded Then
            Dim ErrMsg As String = ""
            Dim cbo As ComboBox = CType(sender, ComboBox)
            ' An empty selection gets an ErrorProvider1 error. On the next tick CheckErrors sees
            ' it and disables Write until a valid item is chosen.
            If cbo.SelectedIndex = -1 Then
                ErrMsg = "Select a valid item"
            Else
                ErrMsg = ""
            End If
            SetError(cbo, ErrMsg)
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub cboVbootSelection_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoopAVbootSelection.SelectedIndexChanged, cboLoopBVbootSelection.SelectedIndexChanged
        If FormLoaded Then
            Dim ErrMsg As String = ""
            Dim cbo As ComboBox = CType(sender, ComboBox)
            If cbo.SelectedIndex = -1 Then
                ErrMsg = "Select a valid item"
            Else
                ErrMsg = ""
            End If

            ' The Vboot boxes are reloaded from the cached register values, not their current
            ' selection. Switching a selection back from index 0 therefore restores the stored
            ' Vboot and drops any unsaved Vboot edit. Both loops are updated whichever box raised
            ' the event.
            Dim tempVboot As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VBOOT)
            ' Index 0 is "SVI2 pin". The Vboot box is disabled, but UpdateRegisters still writes
            ' its index when it has one.
            If cboLoopAVbootSelection.SelectedIndex = 0 Then
                cboLoopAVboot.Enabled = False
                SetError(cboLoopAVboot, "")
            Else
                cboLoopAVboot.Enabled = True
                ' Codes 0 to 216 match the 217 list entries built in Load. A larger code leaves no
                ' selection and an error, which blocks writing.
                If tempVboot <= 216 Then
                    cboLoopAVboot.SelectedIndex = tempVboot
                Else
                    cboLoopAVboot.SelectedIndex = -1
                    SetError(cboLoopAVboot, "Select a valid item")
                End If
            End If

            tempVboot = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VBOOT)
            If cboLoopBVbootSelection.SelectedIndex = 0 Then
                cboLoopBVboot.Enabled = False
                ' Clearing the error matters here, because a disabled box with a leftover error
                ' would keep Write disabled through CheckErrors.
                SetError(cboLoopBVboot, "")
            Else
                cboLoopBVboot.Enabled = True
                If tempVboot <= 216 Then
                    cboLoopBVboot.SelectedIndex = tempVboot
                Else
                    cboLoopBVboot.SelectedIndex = -1
                    SetError(cboLoopBVboot, "Select a valid item")
                End If
            End If


            SetError(cbo, ErrMsg)
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Marks the form as modified only. nudLoopAIccMax and nudLoopBIccMax also route their Leave
    ''' event here.
    ''' </summary>
    Private Sub nud_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopAVotfcDelay.ValueChanged, nudLoopADefaultOffset.ValueChanged, nudLoopAIccMax.Leave, nudLoopAIccMax.ValueChanged, _
        nudLoopBVotfcDelay.ValueChanged, nudLoopBDefaultOffset.ValueChanged, nudLoopBIccMax.Leave, nudLoopBIccMax.ValueChanged, _
        nudLoopBSlewRate.ValueChanged, nudLoopASlewRate.ValueChanged
        'Update the Write button text to include an astrisk whenever something is modified
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If

    End Sub

    Private Sub nud_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopAVotfcDelay.Leave, nudLoopADefaultOffset.Leave, nudLoopAIccMax.Leave, _
        nudLoopBVotfcDelay.Leave, nudLoopBDefaultOffset.Leave, nudLoopBIccMax.Leave, _
        nudLoopBSlewRate.Leave, nudLoopASlewRate.Leave
        ' Controls(1) of a NumericUpDown is its text-entry part. If the user emptied it, the
        ' current Value is written back as text, so the box never stays blank.
        Dim nud As NumericUpDown = CType(sender, NumericUpDown)
        If nud.Controls(1).Text = "" Then
            ' With DecimalPlaces = 2, "0." is padded to "0.00", so a Value of 1.5 is shown as
            ' 1.50.
            nud.Controls(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"))
        End If
    End Sub

    Private Sub chk_CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEnableLanletraOCP.CheckedChanged
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub RefreshForm()
        Dim NewVbootSwiValue As Integer
        Dim NewVbootRegValue As Integer

        ''Determines if the a device has been selected, then updates the form
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        'Updates the form properties to include the device name
        If SelectedDeviceIndex <> -1 Then
            If Use8BitAddress Then
                Me.Text = "LANLETRA SVI2 - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "LANLETRA SVI2 - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
            ' Loop B's box is enabled only when the LP1_NPH_MAX field is nonzero.
            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX) = 0 Then
                grpLoopB.Enabled = False
            Else
                grpLoopB.Enabled = True
            End If

            For Each ctrl As Control In Me.Controls
                ' Setting control values here raises the change handlers. When FormLoaded is True,
                ' they add the asterisk, which is why the Write text is reset at the end.
                RefreshForm(ctrl)
            Next

            ' The Vboot selection and Vboot boxes are skipped in the recursive walk and set here,
            ' after the walk. Setting SelectedIndex fires cboVbootSelection_SelectedIndexChanged
            ' once Load is done, which repeats the same Vboot logic.
            cboLoopAVbootSelection.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_SVI2_VBOOT_ONLY)
            NewVbootSwiValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VBOOT)
            If cboLoopAVbootSelection.SelectedIndex = 0 Then
                cboLoopAVboot.Enabled = False
            Else
                cboLoopAVboot.Enabled = True
                ' Vboot codes above 216 have no list entry, so the box is left empty with an error
                ' instead of throwing.
                If NewVbootSwiValue <= 216 Then
                    cboLoopAVboot.SelectedIndex = NewVbootSwiValue
                Else
                    cboLoopAVboot.SelectedIndex = -1
                    SetError(cboLoopAVboot, "Select a valid item")
                End If
            End If

            cboLoopBVbootSelection.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_SVI2_VBOOT_ONLY)
            NewVbootRegValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VBOOT)
            If cboLoopBVbootSelection.SelectedIndex = 0 Then
                cboLoopBVboot.Enabled = False
            Else
                cboLoopBVboot.Enabled = True
                If NewVbootRegValue <= 216 Then
                    cboLoopBVboot.SelectedIndex = NewVbootRegValue
                Else
                    cboLoopBVboot.SelectedIndex = -1
                    SetError(cboLoopBVboot, "Select a valid item")
                End If
            End If

            ' Removes the asterisk added by change events during this refresh, since the controls
            ' now match the cache.
            btnWrite.Text = "Write to device"
        End If
    End Sub

    ''' <summary>
    ''' Recursive fill of one control from its mapped register. Containers are walked, and each leaf
    ''' type converts the raw register value into what the control shows.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        ''Updates each control on the form.  If anything is a checkbox, textbox or combobox, then update the control accordingly.

        Dim aRegister As RegisterClass
        Dim theComboBox As ComboBox
        Dim theNUD As NumericUpDown

        Dim theType As System.Type = controlItem.GetType()

        If theType Is GetType(TabControl) Then
            Dim tabitem As TabControl = CType(controlItem, TabControl)
            For Each page As TabPage In tabitem.TabPages
                For Each item As Control In page.Controls
                    RefreshForm(item)
                Next
            Next
        ElseIf theType Is GetType(GroupBox) Then
            Dim GB As GroupBox = CType(controlItem, GroupBox)
            For Each item As Control In GB.Controls
                RefreshForm(item)
            Next
        ElseIf theType Is GetType(CheckBox) Then
            Dim theCheckBox As CheckBox = CType(controlItem, CheckBox)
            ' A nonzero register value checks the box.
            aRegister = ControlDictionary(controlItem.Name)
            theCheckBox.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, aRegister))
        ElseIf theType Is GetType(NumericUpDown) Then
            aRegister = ControlDictionary(controlItem.Name)
            theNUD = CType(controlItem, NumericUpDown)

            Select Case controlItem.Name
                Case nudLoopAIccMax.Name
                    'Scale feature
                    Dim tempScale As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ICC_MAX_SCALE) Mod 3

                    ' The scale field is taken Mod 3, giving a multiplier of 1, 2 or 4. For
                    ' example, raw 200 with scale 2 shows 800 and steps by 4.
                    Dim multiplierScaleValue As Integer = 2 ^ tempScale
                    theNUD.Increment = multiplierScaleValue
                    nudLoopAIccMax.Value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, aRegister) * multiplierScaleValue
                Case nudLoopBIccMax.Name
                    'Scale feature
                    Dim tempScale As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ICC_MAX_SCALE) Mod 3
                    Dim multiplierScaleValue As Integer = 2 ^ tempScale
                    theNUD.Increment = multiplierScaleValue
                    nudLoopBIccMax.Value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, aRegister) * multiplierScaleValue

                Case nudLoopASlewRate.Name, nudLoopBSlewRate.Name
                    Dim Warning As String
                    ' SetValue returns a message string, shown as a warning when the stored rate
                    ' does not fit the control.
                    Warning = SetValue(theNUD, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, aRegister))
                    SetWarning(theNUD, Warning)

                Case Else
                    ' Limits and step come from the register's own Min, Max and Delta. The shown
                    ' value is raw * Delta + Offset.
                    theNUD.Minimum = aRegister.Min
                    theNUD.Maximum = aRegister.Max

                    theNUD.Increment = aRegister.Delta
                    If controlItem.Name = nudLoopADefaultOffset.Name Or controlItem.Name = nudLoopBDefaultOffset.Name Then
                        ' The offset fields are read through UInt2Int with the field Length, the
                        ' counterpart of the Int2UInt path used when a negative value is stored.
                        SetValue(theNUD, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, aRegister), aRegister.Length) * aRegister.Delta + aRegister.Offset)
                    Else
                        SetValue(theNUD, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, aRegister) * aRegister.Delta + aRegister.Offset)
                    End If
            End Select
        ElseIf theType Is GetType(ComboBox) Then
            theComboBox = CType(controlItem, ComboBox)

            Select Case controlItem.Name
                Case cboLoopAVbootSelection.Name, cboLoopBVbootSelection.Name
                    'Skip these control if they are not used here
                Case cboLoopAVboot.Name, cboLoopBVboot.Name
                    'Skip these control if they are not used here
                Case Else
                    aRegister = ControlDictionary(controlItem.Name)
                    Try
                        ' The raw value is used directly as the list index. A value outside the
                        ' list throws ArgumentOutOfRangeException, which is caught and turned into
                        ' an empty selection with an error.
                        theComboBox.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, aRegister)
                    Catch ex As Exception
                        theComboBox.SelectedIndex = -1
                        SetError(theComboBox, "Select a valid item")
                    End Try
            End Select
        ElseIf theType Is GetType(TextBox) Then
            Dim theTextBox As TextBox = CType(controlItem, TextBox)
            aRegister = ControlDictionary(controlItem.Name)
            ' TextBoxes show the raw register value in hexadecimal.
            theTextBox.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, aRegister))
        End If

        ' Runs for every control visited, including each recursion level, so the Write text ends
        ' without an asterisk.
        btnWrite.Text = "Write to device"
    End Sub

    Private Sub UpdateRegisters()
        ''This routine is called when the 'Update Registers' button is clicked
        ''It updates all of the registers then sends those registers to the device

        Dim ReturnValue As Integer
        ' Collects every register touched in the walk, so one write and one read-back cover the
        ' same set. A register can appear more than once.
        Dim commandList As New List(Of RegisterClass)
        For Each item As Control In Me.Controls
            ' The walk does not check Enabled, so fields inside a disabled Loop B box are still
            ' stored and written.
            UpdateRegisters(item, commandList)
        Next

        ReturnValue = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        ' The read-back only runs after a successful write. It refreshes the cache from the device
        ' with the same register list.
        If ReturnValue = 0 Then ReturnValue = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)

        ' 0 clears the icon, -1 is reported as a USB problem, and any other code as an I2C
        ' interruption. The icon goes on btnWrite through errWriteButton, not ErrorProvider1.
        If ReturnValue = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf ReturnValue = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

    End Sub

    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim theType As System.Type = controlItem.GetType()
        Dim aRegister As RegisterClass
        Dim itemValue As Integer

        If theType Is GetType(TabControl) Then
            Dim tabitem As TabControl = CType(controlItem, TabControl)
            For Each page As TabPage In tabitem.TabPages
                For Each item As Control In page.Controls
                    UpdateRegisters(item, commandList)
                Next
            Next
        ElseIf theType Is GetType(GroupBox) Then
            Dim GB As GroupBox = CType(controlItem, GroupBox)
            For Each item As Control In GB.Controls
                UpdateRegisters(item, commandList)
            Next
        ElseIf theType Is GetType(CheckBox) Then
            aRegister = ControlDictionary(controlItem.Name)
            commandList.Add(aRegister)
            Dim theCheckBox As CheckBox = CType(controlItem, CheckBox)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, aRegister, Bln2Int(theCheckBox.Checked))
        ElseIf theType Is GetType(NumericUpDown) Then : aRegister = ControlDictionary(controlItem.Name)

            ' The NumericUpDown branch looks up aRegister before this Select Case, so every
            ' NumericUpDown must have a dictionary entry even when its branch uses fixed
            ' registers.
            Dim theNUD As NumericUpDown = CType(controlItem, NumericUpDown)
            Dim IdealValue As Integer

            Select Case controlItem.Name
                Case nudLoopAIccMax.Name
                    'Scale calculation
                    Dim tempScale As Integer
                    ' Picks the smallest scale whose 8-bit field can hold the value. For example,
                    ' 600 is over 510, so scale 2 is used and 600 / 4 = 150 is stored.
                    If nudLoopAIccMax.Value <= 255 Then
                        tempScale = 0
                    ElseIf nudLoopAIccMax.Value <= 510 Then
                        tempScale = 1
                    ElseIf nudLoopAIccMax.Value <= 1020 Then
                        tempScale = 2
                    Else
                        tempScale = 0
                    End If

                    ' Assigning to Integer rounds, with halves going to the even number, so 301 at
                    ' scale 1 stores 150.
                    IdealValue = (nudLoopAIccMax.Value / (2 ^ tempScale))
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ICC_MAX, IdealValue)
                    commandList.Add(Sequoia.LP0_ICC_MAX)

                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ICC_MAX_SCALE, tempScale)
                    commandList.Add(Sequoia.LP0_ICC_MAX_SCALE)


                Case nudLoopBIccMax.Name
                    'Scale calculation
                    Dim tempScale As Integer
                    If nudLoopBIccMax.Value <= 255 Then
                        tempScale = 0
                    ElseIf nudLoopBIccMax.Value <= 510 Then
                        tempScale = 1
                    ElseIf nudLoopBIccMax.Value <= 1020 Then
                        tempScale = 2
                    Else
                        tempScale = 0
                    End If

                    ' Same scaling as Loop A, for example 400 gives scale 1 and stores 200.
                    IdealValue = (nudLoopBIccMax.Value / (2 ^ tempScale))
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ICC_MAX, IdealValue)
                    commandList.Add(Sequoia.LP1_ICC_MAX)

                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ICC_MAX_SCALE, tempScale)
                    commandList.Add(Sequoia.LP1_ICC_MAX_SCALE)

                Case nudLoopASlewRate.Name
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, aRegister, theNUD.Value)
                    commandList.Add(aRegister)

                    ' The same slew-rate value is stored in both the normal and the OVRCLK field,
                    ' and both are queued for writing.
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_DVID_SR_FAST_OVRCLK, nudLoopASlewRate.Value)
                    commandList.Add(Sequoia.LP0_DVID_SR_FAST_OVRCLK)

                Case nudLoopBSlewRate.Name
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, aRegister, theNUD.Value)
                    commandList.Add(aRegister)

                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_DVID_SR_FAST_OVRCLK, nudLoopBSlewRate.Value)
                    commandList.Add(Sequoia.LP1_DVID_SR_FAST_OVRCLK)

                Case Else
                    ' Reverses the display formula. With Offset 0 and Delta 0.5, a value of 3.5
                    ' stores 7. Negative results are encoded with the field Length first.
                    IdealValue = (theNUD.Value - aRegister.Offset) / aRegister.Delta
                    If IdealValue < 0 Then
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, aRegister, Int2UInt(IdealValue, aRegister.Length))
                    Else
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, aRegister, IdealValue)
                    End If
                    commandList.Add(aRegister)
            End Select
        ElseIf theType Is GetType(ComboBox) Then : Dim theComboBox As ComboBox = CType(controlItem, ComboBox)
            Select Case controlItem.Name
                Case cboLoopAVboot.Name, cboLoopBVboot.Name
                    ' A Vboot box with no index keeps the cached register value.
                    If theComboBox.SelectedIndex <> -1 Then
                        aRegister = ControlDictionary(controlItem.Name)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, aRegister, theComboBox.SelectedIndex)
                        commandList.Add(aRegister)
                    End If
                Case Else
                    aRegister = ControlDictionary(controlItem.Name)
                    ' The index is stored as the raw value, the reverse of RefreshForm. An empty
                    ' box stores -1 here.
                    itemValue = theComboBox.SelectedIndex
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, aRegister, itemValue)
                    commandList.Add(aRegister)
            End Select
        ElseIf theType Is GetType(TextBox) Then
        End If
    End Sub

    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        LaunchHelpFile(SequoiaHelpDocuments.SVI2)
    End Sub

    ''' <summary>
    ''' Rebuilds a voltage list for VID table 2 or 3 and selects the cached register value through
    ''' SetValue. The returned message, or the table error, becomes the box's ErrorProvider1 error.
    ''' </summary>
    Private Sub PopulateVoutComboBox(ByRef controlItem As Control, ByVal vidTableValue As Integer)
        If controlItem.GetType() = GetType(ComboBox) Then
            Dim cbo As ComboBox = CType(controlItem, ComboBox)
            Dim aRegister As RegisterClass = ControlDictionary(cbo.Name)
            Dim itemValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, aRegister)

            cbo.Items.Clear()

            Select Case vidTableValue
                Case 2
                    For v As Integer = 0 To 255
                        ' Table 2 lists 256 entries from 0.000 upward in 6.25 mV steps, so index
                        ' 160 reads 1.000.
                        cbo.Items.Add(Format(v * 0.00625, "0.000"))
                    Next
                    If cbo.Enabled Then
                        SetError(cbo, SetValue(cbo, itemValue))
                    Else
                        SetError(cbo, "")
                    End If
                Case 3
                    ' Table 3 starts at 0.00 and then jumps to 0.20 at index 1, rising 10 mV per
                    ' index to 2.74 at index 255.
                    cbo.Items.Add("0.00")
                    For v As Integer = 1 To 255
                        cbo.Items.Add(Format(v * 0.01 + 0.19, "0.00"))
                    Next
                    If cbo.Enabled Then
                        SetError(cbo, SetValue(cbo, itemValue))
                    Else
                        SetError(cbo, "")
                    End If
                Case Else
                    If cbo.Enabled Then
                        SetError(cbo, "VID Table is set to an incorrect value.")
                    Else
                        SetError(cbo, "")
                    End If
            End Select
        Else
            ' Only a ComboBox can be filled. Any other control just gets a message box.
            MsgBox("PopulateVoutComboBox has been called with an invalid Control Type.")
        End If
    End Sub
    Private Sub PopulateVoutComboBox(ByRef cbo As ComboBox, ByVal minimumVout As Single, ByVal vidTableRegister As RegisterClass)
        ' Holds the previous selection as a number even though its name says string. Before Load
        ' it is seeded with minimumVout.
        Dim selectedVoltageString As Single = -1          'This is the items currently selected (if it is set)
        Dim useSelectedVoltageString As Boolean = True
        Dim selectedItemIndex As Integer

        'Store the previous selected item String value (if it exists)
        If Not FormLoaded Then
            selectedVoltageString = minimumVout
        ElseIf cbo.SelectedItem = Nothing Or cbo.SelectedIndex = -1 Then
            useSelectedVoltageString = False
        Else
            selectedVoltageString = cbo.SelectedItem.ToString
        End If

        'Clear out the items
        cbo.Items.Clear()

        ' VIDStep is in millivolts and the limits are in volts, hence the factor of 1000.
        Dim vidTableValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, vidTableRegister)
        Dim VIDStep As Single = GetVIDStep(vidTableRegister)

        'Maximum voltage of the VID table
        Dim voutMaximum As Single = 0
        Select Case vidTableValue
            Case 0
                voutMaximum = 2.2
            Case 1
                voutMaximum = 1.52
            Case 2
                voutMaximum = 1.55
            Case 3
                voutMaximum = 2.2
        End Select

        'Repopulate the items from the minimum voltage up to the maximum voltage
        Dim startVID As Integer = CInt(minimumVout * 1000 / VIDStep)
        ' For example, with table 2 (6.25 mV) from 0.5 V to 1.55 V, the codes run from 80 to 248
        ' and the list reads 0.500 to 1.550.
        Dim endVID As Integer = CInt(voutMaximum * 1000 / VIDStep)
        For VID As Integer = startVID To endVID
            cbo.Items.Add(Format(VID * VIDStep / 1000, "0.000"))
        Next

        'Find the index of the previously selected item
        selectedItemIndex = cbo.FindString(selectedVoltageString.ToString)

        ' A previous value still in the new range is reselected. One that fell outside gets a
        ' warning. A box that had no selection stays empty with no warning.
        If selectedItemIndex <> -1 And useSelectedVoltageString = True Then
            cbo.SelectedIndex = selectedItemIndex
            SetWarning(cbo, "")
        ElseIf useSelectedVoltageString And selectedItemIndex = -1 Then
            cbo.SelectedIndex = -1
            SetWarning(cbo, "Please select a valid voltage.")
        Else
            cbo.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Returns the VID step in millivolts: 10 for tables 0 and 3, 5 for table 1, 6.25 for table 2,
    ''' and 0 for any other code.
    ''' </summary>
    Private Function GetVIDStep(ByVal vidTableRegister As RegisterClass) As Single
        Dim vidTableValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, vidTableRegister)
        ' This function returns the step size of the VID table
        Dim VIDStep As Single
        Select Case vidTableValue
            Case 0, 3
                VIDStep = 10
            Case 1
                VIDStep = 5
            Case 2
                VIDStep = 6.25
        End Select
        Return VIDStep
    End Function

    ''' <summary>
    ''' Returns the VID table's starting voltage in millivolts: 500, 250, 0 or 200 for tables 0 to
    ''' 3, and 0 otherwise. The local variable keeps the name VIDStep.
    ''' </summary>
    Private Function GetVIDStart(ByVal vidTableRegister As RegisterClass) As Single
        Dim vidTableValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, vidTableRegister)
        ' This function returns the start of the VID table
        Dim VIDStep As Single

        Select Case vidTableValue
            Case 0
                VIDStep = 500
            Case 1
                VIDStep = 250
            Case 2
                VIDStep = 0
            Case 3
                VIDStep = 200
        End Select
        Return VIDStep
    End Function


    Private Sub btnHelp_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Opens the SVI2 help document through the shared LaunchHelpFile helper.
        LaunchHelpFile(SequoiaHelpDocuments.SVI2)
    End Sub
End Class
