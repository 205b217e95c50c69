''' <summary>
''' A settings-and-telemetry window for one device on the board, chosen through
''' GlobalVariables.SelectedGroupIndex and SelectedDeviceIndex. It maps filter and selection
''' controls to registers through ControlDictionary. RefreshForm walks the tab pages recursively and
''' loads each control from the stored register values. UpdateRegisters walks the same tree to store
''' control values, then writes and reads back the queued registers. Two timers run at once.
''' tmrErrorProvider re-checks the selected device, link state and error icons, enabling or
''' disabling controls to match. timerTelemetry repaints the live values, min/max readings and fault
''' lists from the device object while the window is visible.
''' </summary>
Public Class SierraBTelemetry

    ''' <summary>
    ''' Maps a control's Name to the register it edits. RefreshForm(control) and
    ''' UpdateRegisters(control) index it by control name, so any CheckBox, NumericUpDown or
    ''' ComboBox they reach without an entry here throws KeyNotFoundException.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' Stays False until the end of the Load handler. Value-change and visibility handlers check
    ''' it, so the first RefreshForm, which sets control values itself, does not recompute
    ''' bandwidths or refresh a second time.
    ''' </summary>
    Private FormLoaded As Boolean = False
    ''' <summary>
    ''' Bound to the main form so its PropertyChanged events reach RegisterUpdate_Event;
    ''' btnWrite_Click raises the same event through frmMain.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    ''' <summary>
    ''' Local copies of the global group and device selection. RefreshForm and tmrErrorProvider_Tick
    ''' reload them, and all register reads and writes in this class use them. timerTelemetry_Tick
    ''' may step the device copy back by one without touching the global value.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0

    Private btnInputReset As Button
    Private btnLoopAReset As Button
    Private btnLoopBReset As Button
    Private dicSierraBFaults As Dictionary(Of Integer, String)

    ''' <summary>
    ''' Any "SierraB" property change on the main form reloads every control, including the change
    ''' this form raises after its own write.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "SierraB" Then

            Call RefreshForm()

        End If
    End Sub

    ''' <summary>
    ''' Reloads the controls each time the window is shown again after loading. The FormLoaded test
    ''' keeps this handler out of the first Load, which calls RefreshForm itself.
    ''' </summary>
    Private Sub SierraBOnOffSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible And FormLoaded = True Then 'this is required so this does not run on start up twice
            Call RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' Order matters here. The dictionary must be filled before RefreshForm looks controls up by
    ''' name. The list views need their columns and rows before the telemetry timer starts writing
    ''' into fixed row indexes. FormLoaded goes True only at the end.
    ''' </summary>
    Private Sub SierraBTelemetry_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Both providers are padded over ErrorProvider1's container's controls, so error and
        ' warning icons sit at the same offset to the right of every control.
        Call setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        Call setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)
        Call BuildControlDictionary()
        Call RefreshForm()
        ' Owner drawing routes tab header painting through TabControl_DrawItem, which colours tabs
        ' that hold errors.
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed
        tmrErrorProvider.Start()
        Call GenerateBasicTelemetryList()
        CheckDeviceStatus = True
        timerTelemetry.Enabled = True
        timerTelemetry.Start()
        FormLoaded = True
    End Sub

    ''' <summary>
    ''' Adds one extended window style bit to the parameters used when the window handle is created;
    ''' the other parameters come unchanged from the base form.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

#Region "Form Level Control"
    ''' <summary>
    ''' Stores and sends the queued register values, then tells the main form the SierraB registers
    ''' changed. That same notification comes back to RegisterUpdate_Event and reloads this form
    ''' from the new values.
    ''' </summary>
    Private Sub btnWrite_Click(sender As Object, e As EventArgs) Handles btnWrite.Click
        Call UpdateRegisters()
        frmMain.NotifyPropertyChanged("SierraB")

    End Sub

    ''' <summary>
    ''' Reloads the controls from the stored registers and clears the write error icon. The button
    ''' text loses its trailing asterisk, which marks unsent edits.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        Call RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"

    End Sub


    ''' <summary>
    ''' Paints one tab header. The selected tab is bold blue and the others regular black. Any tab
    ''' whose Tag is above 0, as set by CheckErrors, is drawn red, even when it is selected.
    ''' </summary>
    Private Sub TabControl_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem
        Dim g As Graphics
        Dim tc As TabControl
        Dim tp As TabPage
        Dim currentFont As Font
        Dim currentBrush As SolidBrush
        Dim tr As RectangleF
        Dim sf As StringFormat
        tc = sender
        g = e.Graphics
        currentFont = tc.Font
        currentBrush = New SolidBrush(Color.Black)
        tr = tc.GetTabRect(e.Index)
        If tc.SelectedIndex = e.Index Then
            ' A new Font is built in both branches, so the Dispose at the end releases only this
            ' copy and never the TabControl's own font.
            currentFont = New Font(currentFont, FontStyle.Bold)
            currentBrush.Color = Color.Blue
        Else
            currentFont = New Font(currentFont, FontStyle.Regular)
        End If

        ' Tag holds 1 when CheckErrors found an error icon on any control in that page, and 0
        ' otherwise.
        If tc.TabPages(e.Index).Tag > 0 Then
            currentBrush.Color = Color.Red
        End If

        sf = New StringFormat
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        g.DrawString(tc.TabPages(e.Index).Text, currentFont, currentBrush, tr, sf)
        sf.Dispose()
        currentBrush.Dispose()
        currentFont.Dispose()

    End Sub

    'ERROR HANDLING
    Private Sub tmrErrorProvider_Tick(sender As Object, e As EventArgs) Handles tmrErrorProvider.Tick
        ' The timer is stopped while this handler runs and restarted at the end, so a slow pass
        ' cannot overlap the next tick.
        tmrErrorProvider.Stop()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ' The title shows the device address in hex. In 8-bit mode the stored address is doubled
        ' first, so 0x40 shows as 0x80. PadLeft keeps at least two digits, so 0x5 shows as 0x05.
        If SelectedDeviceIndex <> -1 Then
            If Use8BitAddress = True Then
                Me.Text = "Telemetry - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Telemetry - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If

        End If

        ' With no device selected every top-level control is disabled, and both buttons carry a
        ' warning telling the user to pick a device.
        If SelectedDeviceIndex = -1 Then
            For Each Thing As Control In Me.Controls
                Thing.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        Else
            ' A validation error takes priority over the link state. Everything stays enabled
            ' except Write, so the user can correct the marked items or refresh over them.
            If CheckErrors() Then
                For Each thing As Control In Me.Controls
                    thing.Enabled = True
                Next
                btnWrite.Enabled = False
                SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")

                btnRefresh.Enabled = True
                SetWarning(btnRefresh, Nothing)

            ElseIf OnLineMode = True And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
                For Each thing As Control In Me.Controls
                    thing.Enabled = True
                Next

                ' In online mode a device whose i2cOK is 0 blocks both Write and Refresh, since
                ' neither can reach the board. Offline mode skips this branch.
                btnWrite.Enabled = False
                SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

                btnRefresh.Enabled = False
                SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            Else
                For Each thing As Control In Me.Controls
                    thing.Enabled = True
                Next

                ' Passing Nothing clears any earlier warning icon on both buttons.
                SetWarning(btnWrite, Nothing)

                SetWarning(btnRefresh, Nothing)
            End If
        End If

        ' Forces the tab headers to repaint so DrawItem picks up the Tag values CheckErrors just
        ' set.
        tbcTopLevel.Refresh()
        tmrErrorProvider.Start()

    End Sub

    ''' <summary>
    ''' Returns True when any control on any tab page has an ErrorProvider1 message; warnings are
    ''' not counted. As a side effect it sets each page's Tag to 1 or 0 for TabControl_DrawItem.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim tpData As TabPage
        Dim FormError As Boolean = False
        Dim TabError As Boolean = False

        For Each tpData In tbcTopLevel.TabPages
            tpData.Tag = 0
            ' TabError is reset after each control, but a page's Tag is only ever raised from 0 to
            ' 1 inside the loop. One flagged control is enough to keep the page marked.
            For Each ctlData As Control In tpData.Controls
                CheckErrors(ctlData, FormError, TabError)
                If TabError Then tpData.Tag = 1
                TabError = False
            Next
        Next

        Return FormError
    End Function

    ''' <summary>
    ''' Recursive worker for CheckErrors. Nested TabControls get their own page Tags and pass an
    ''' error up through tabError. GroupBoxes are searched through. Any other control counts as an
    ''' error only if ErrorProvider1 holds a non-empty message for it. formError is only ever set,
    ''' never cleared.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim thisType As Type = controlItem.GetType
        Dim tc As TabControl
        Dim tp As TabPage
        Dim Err As Boolean
        Dim gb As GroupBox

        If thisType = GetType(TabControl) Then
            tc = controlItem
            For Each tp In tc.TabPages
                Err = False
                For Each thing As Control In tp.Controls
                    CheckErrors(thing, formError, Err)
                Next thing


                If Err Then
                    tp.Tag = 1
                    tabError = True
                Else
                    tp.Tag = 0
                End If
            Next tp
        ElseIf thisType = GetType(GroupBox) Then
            gb = controlItem
            For Each thing As Control In gb.Controls
                CheckErrors(thing, formError, tabError)
            Next thing
        ElseIf ErrorProvider1.GetError(controlItem).Length > 0 Then
            tabError = True
            formError = True
        End If

    End Sub

    ''' <summary>
    ''' Recurses through every nested control collection, so controls inside group boxes and tab
    ''' pages also get a 25-pixel, middle-right icon position.
    ''' </summary>
    Private Sub setIconPadding(Provider As System.Windows.Forms.ErrorProvider, controls As System.Windows.Forms.Control.ControlCollection)
        For Each ctl As Control In controls
            Provider.SetIconPadding(ctl, 25)
            Provider.SetIconAlignment(ctl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctl.Controls)
        Next
    End Sub

    ''' <summary>
    ''' Clears both the error and warning icon on the control. When clearChildren is True it also
    ''' clears its direct children, but each child is called with False, so grandchildren are left
    ''' untouched.
    ''' </summary>
    Private Sub ClearMessages(ByRef targetControl As Windows.Forms.Control, Optional ByVal clearChildren As Boolean = False)
        SetError(targetControl, "")
        SetWarning(targetControl, "")
        ' Lets pending window messages run so the removed icons repaint before the method
        ' continues.
        Application.DoEvents()

        ' Only go into the childControls collection if the control has children.
        If clearChildren = True Then
            If targetControl.HasChildren Then
                ' Go through all controls contained in the parent (targetControl).
                For Each childControl As Control In targetControl.Controls
                    ' Recursive call to ClearMessages again.
                    ClearMessages(childControl, False)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Walks the collection depth-first and appends every non-empty message the given provider
    ''' holds for a control or any of its descendants. The caller owns the list and gets the
    ''' messages appended in visit order.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As System.Windows.Forms.ErrorProvider,
    ByVal controls As System.Windows.Forms.Control.ControlCollection, ByVal errors As List(Of String))
        Dim currentError As String
        For Each ctl As Control In controls
            currentError = provider.GetError(ctl)
            If currentError.Length > 0 Then
                errors.Add(currentError)
            End If
            ErrorProviderErrorsList(provider, ctl.Controls, errors)
        Next
    End Sub

    ''' <summary>
    ''' Returns the ErrorProvider1 message for the control, which is empty when none is set.
    ''' </summary>
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub
    ''' <summary>
    ''' Warnings use a second provider so they keep their own icon and padding apart from errors. An
    ''' empty or Nothing message removes the icon.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(sender, warningString) ' its actually setting the error message... -> changes iconpadding
    End Sub

#End Region

#Region "Control Event Handling"
    ''' <summary>
    ''' Recomputes the derived text beside whichever filter control changed and marks the write
    ''' button as having unsent edits. All nine register values are read before the FormLoaded
    ''' check, so that check only stops the recalculation, not the reads.
    ''' </summary>
    Private Sub nud_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopASlowFilter.ValueChanged,
                                                                            nudLoopBSlowFilter.ValueChanged,
                                                                            nudLoopASvidIoutFilter.ValueChanged,
                                                                            nudLoopBSvidIoutFilter.ValueChanged,
                                                                            nudInputFilter.ValueChanged
        Dim fsample As Single
        Dim BW As Single
        Dim val As Integer

        Dim NPH_MAX_LP0, NPH_MAX_LP1, OSRATE_LP0, OSRATE_LP1, SLOW_INDEX_LP0, SLOW_INDEX_LP1, FAST_NUM_AVG_LP0, FAST_NUM_AVG_LP1, FAST_NUM_AVG As Integer

        SLOW_INDEX_LP0 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_KFP_SLOW_INDEX)
        SLOW_INDEX_LP1 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_KFP_SLOW_INDEX)
        FAST_NUM_AVG_LP0 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_FAST_NUM_AVG)
        FAST_NUM_AVG_LP1 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_FAST_NUM_AVG)
        FAST_NUM_AVG = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.FAST_NUM_AVG)

        NPH_MAX_LP0 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NPH_MAX)
        NPH_MAX_LP1 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_MAX)
        OSRATE_LP0 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_OSRATE)
        OSRATE_LP1 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_OSRATE)

        Dim nud As NumericUpDown = sender

        ' During Load the initial RefreshForm sets these values and fires this handler; exiting
        ' here leaves the derived fields to RefreshForm.
        If FormLoaded = False Then Exit Sub

        Select Case nud.Name
            Case nudLoopASlowFilter.Name
                ' The sample rate is 50000 divided by the loop's phase count times its
                ' oversampling rate. For example, 4 phases and a rate of 5 give 50000 / 20 = 2500.
                fsample = 50000 / (NPH_MAX_LP0 * OSRATE_LP0)
                ' The value is split into a 3-bit exponent (value \ 4 And 7) and a 2-bit mantissa
                ' (value And 3). With exponent 0, value 2 gives BW = 2/1024. Value 13 has exponent
                ' 3 and mantissa 1, giving BW = (4+1) × 2^2 / 1024 = 20/1024, about 0.0195.
                If (CLng(nudLoopASlowFilter.Value) \ 4 And 7) = 0 Then
                    BW = (CLng(nudLoopASlowFilter.Value) And 3) / 1024
                Else
                    val = CInt(CLng(nudLoopASlowFilter.Value) \ 4 And 7)
                    BW = (4 + CSng(nudLoopASlowFilter.Value Mod 4)) * 2 ^ (val - 1) / 1024
                End If
                ' Converts BW into a cutoff. It takes the arccos of (4(1−BW) − (1−BW)² − 1) /
                ' (2(1−BW)), then scales by fsample / 6.28318 (about 2π) and shows four decimals.
                ' BW = 0 gives arccos(1) = 0.
                txtLoopASlowFilterBW.Text = Format(fsample / 6.28318 *
                                                    Math.Acos((4 * (1 - BW) - (1 - BW) ^ 2 - 1) / (2 * (1 - BW))), "0.0000")
            Case nudLoopBSlowFilter.Name
                fsample = 50000 / (NPH_MAX_LP1 * OSRATE_LP1)
                If (CLng(nudLoopBSlowFilter.Value) \ 4 And 7) = 0 Then
                    BW = (CLng(nudLoopBSlowFilter.Value) And 3) / 1024
                Else
                    val = CInt(CLng(nudLoopBSlowFilter.Value) \ 4 And 7)
                    BW = (4 + CSng(nudLoopBSlowFilter.Value Mod 4)) * 2 ^ (val - 1) / 1024
                End If
                txtLoopBSlowFilterBW.Text = Format(fsample / 6.28318 *
                                                    Math.Acos((4 * (1 - BW) - (1 - BW) ^ 2 - 1) / (2 * (1 - BW))), "0.0000")
            Case nudLoopASvidIoutFilter.Name
                fsample = 50000 / (NPH_MAX_LP0 * OSRATE_LP0)
                ' The block length is 8 × 2^value samples divided by fsample. For value 3 at
                ' fsample 2500 that is 64 / 2500 = 0.0256.
                txtLoopAIoutBlockSize.Text = Format(8 * (2 ^ CDbl(nudLoopASvidIoutFilter.Value)) / fsample, "0.0000")
            Case nudLoopBSvidIoutFilter.Name
                fsample = 50000 / (NPH_MAX_LP1 * OSRATE_LP1)
                txtLoopBIoutBlockSize.Text = Format(8 * (2 ^ CDbl(nudLoopBSvidIoutFilter.Value)) / fsample, "0.0000")
            Case nudInputFilter.Name
                ' The input block uses a fixed divisor of 250 rather than a register-based rate.
                ' Value 2 gives 32 / 250 = 0.128, shown here with three decimals.
                txtInputBlockSize.Text = Format(8 * (2 ^ CDbl(nudInputFilter.Value)) / 250, "0.000")
        End Select

        ' The trailing asterisk marks edits not yet written. RefreshForm(control) sets the text
        ' back to the plain label.
        btnWrite.Text = "Write to device*"

    End Sub

    ''' <summary>
    ''' When focus leaves a filter box whose typed text was cleared, the text is put back from Value
    ''' so the box does not stay blank.
    ''' </summary>
    Private Sub nud_Leave(sender As Object, e As EventArgs) Handles nudLoopASlowFilter.Leave,
                                                                    nudLoopBSlowFilter.Leave,
                                                                    nudLoopASvidIoutFilter.Leave,
                                                                    nudLoopBSvidIoutFilter.Leave,
                                                                    nudInputFilter.Leave
        Dim nud As NumericUpDown = sender

        If nud.Controls.Item(1).Text = "" Then
            ' The format string has DecimalPlaces zeros after the point. With 2 decimal places it
            ' becomes "0.00", so a Value of 3 shows as 3.00.
            nud.Controls.Item(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"))
        End If

    End Sub

#End Region

#Region "Form Update"
    ''' <summary>
    ''' Links each editable control to its register. Dictionary.Add throws on a repeated key, so
    ''' this must run only once; Load is its only caller.
    ''' </summary>
    Private Sub BuildControlDictionary()
        ControlDictionary.Add(nudLoopASlowFilter.Name, SierraBRegisterModule.SierraB.LP0_KFP_SLOW_INDEX)
        ControlDictionary.Add(nudLoopASvidIoutFilter.Name, SierraBRegisterModule.SierraB.LP0_FAST_NUM_AVG)
        ControlDictionary.Add(nudLoopBSlowFilter.Name, SierraBRegisterModule.SierraB.LP1_KFP_SLOW_INDEX)
        ControlDictionary.Add(nudLoopBSvidIoutFilter.Name, SierraBRegisterModule.SierraB.LP1_FAST_NUM_AVG)

        ControlDictionary.Add(nudInputFilter.Name, SierraBRegisterModule.SierraB.FAST_NUM_AVG)

        ControlDictionary.Add(cboInputSelection.Name, SierraBRegisterModule.SierraB.LPD_HILO_MARK_SEL)
        ControlDictionary.Add(cboLoopASignalSelection.Name, SierraBRegisterModule.SierraB.LP0_HILO_MARK_SEL)
        ControlDictionary.Add(cboLoopAPhaseSelection.Name, SierraBRegisterModule.SierraB.LP0_IPH_PHASE_SEL)
        ControlDictionary.Add(cboLoopBSignalSelection.Name, SierraBRegisterModule.SierraB.LP1_HILO_MARK_SEL)
        ControlDictionary.Add(cboLoopBPhaseSelection.Name, SierraBRegisterModule.SierraB.LP1_IPH_PHASE_SEL)

    End Sub

    ''' <summary>
    ''' Any index change, including the ones RefreshForm makes when loading, marks the write button
    ''' as dirty. RefreshForm(control) restores the plain text when it finishes.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles cboInputSelection.SelectedIndexChanged, cboLoopASignalSelection.SelectedIndexChanged,
                   cboLoopAPhaseSelection.SelectedIndexChanged, cboLoopBSignalSelection.SelectedIndexChanged, cboLoopBPhaseSelection.SelectedIndexChanged

        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' Reloads the title and every enabled control from the stored register values for the current
    ''' selection. Nothing happens when no device is selected.
    ''' </summary>
    Private Sub RefreshForm()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ' Any exception, such as a control missing from ControlDictionary or a bad index, ends the
        ' reload at that point. Controls not yet reached keep their old values, and no message is
        ' shown.
        Try
            If SelectedDeviceIndex <> -1 Then

                If Use8BitAddress = True Then
                    Me.Text = "Telemetry - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
                Else
                    Me.Text = "Telemetry - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
                End If

                ' A Loop B phase count of 0 disables the four Loop B group boxes. The enabled
                ' checks below then skip them, so their controls are not loaded.
                If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_MAX) = 0 Then
                    grpLoopBFaults.Enabled = False
                    grpLoopBIoutFilter.Enabled = False
                    grpLoopBSlowFilter.Enabled = False
                    grpLoopBEnvelop.Enabled = False
                Else
                    grpLoopBFaults.Enabled = True
                    grpLoopBIoutFilter.Enabled = True
                    grpLoopBSlowFilter.Enabled = True
                    grpLoopBEnvelop.Enabled = True
                End If

                For Each tp As TabPage In tbcTopLevel.TabPages
                    For Each thing As Control In tp.Controls
                        If thing.Enabled Then
                            RefreshForm(thing)
                        End If
                    Next
                Next
            End If
        Catch ex As Exception
            ' Eat it.
        End Try
    End Sub

    ''' <summary>
    ''' Recursive loader. TabControls and GroupBoxes pass their enabled children on. CheckBoxes,
    ''' NumericUpDowns and ComboBoxes take their register value through ControlDictionary. Each call
    ''' rereads the nine filter registers, even for controls that do not use them.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        Dim NPH_MAX_LP0, NPH_MAX_LP1, OSRATE_LP0, OSRATE_LP1, SLOW_INDEX_LP0, SLOW_INDEX_LP1, FAST_NUM_AVG_LP0, FAST_NUM_AVG_LP1, FAST_NUM_AVG As Integer
        Dim fsample As Single
        Dim BW As Single
        Dim val As Integer

        SLOW_INDEX_LP0 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_KFP_SLOW_INDEX)
        SLOW_INDEX_LP1 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_KFP_SLOW_INDEX)
        FAST_NUM_AVG_LP0 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_FAST_NUM_AVG)
        FAST_NUM_AVG_LP1 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_FAST_NUM_AVG)
        FAST_NUM_AVG = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.FAST_NUM_AVG)

        NPH_MAX_LP0 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NPH_MAX)
        NPH_MAX_LP1 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_MAX)
        OSRATE_LP0 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_OSRATE)
        OSRATE_LP1 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_OSRATE)

        Dim thisType As Type = controlItem.GetType

        If thisType = GetType(TabControl) Then
            Dim tc As TabControl
            tc = controlItem

            For Each tp As TabPage In tc.TabPages
                For Each thing As Control In tp.Controls
                    If thing.Enabled Then
                        RefreshForm(thing)
                    End If
                Next
            Next
        ElseIf thisType = GetType(GroupBox) Then
            Dim gb As GroupBox
            gb = controlItem
            For Each thing As Control In gb.Controls
                If thing.Enabled Then
                    RefreshForm(thing)
                End If
            Next

        ElseIf thisType = GetType(CheckBox) Then
            Dim regData As RegisterClass
            regData = ControlDictionary(controlItem.Name)

            ' Int2Bln turns the stored register value into the box's checked state.
            CType(controlItem, CheckBox).Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regData))

        ElseIf thisType = GetType(NumericUpDown) Then
            Dim regData As RegisterClass
            regData = ControlDictionary(controlItem.Name)
            Dim nud As NumericUpDown
            nud = controlItem
            ' The string SetValue returns is shown as the control's warning, and an empty result
            ' clears the icon.
            SetWarning(nud, SetValue(nud, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regData)))

            ' The named filter controls also get their derived text rebuilt with the same formulas
            ' as nud_ValueChanged. The input block size here is shown with four decimals.
            Select Case controlItem.Name
                Case nudLoopASlowFilter.Name
                    fsample = 50000 / (NPH_MAX_LP0 * OSRATE_LP0)
                    If (CLng(nudLoopASlowFilter.Value) \ 4 And 7) = 0 Then
                        BW = (CLng(nudLoopASlowFilter.Value) And 3) / 1024
                    Else
                        val = CInt(CLng(nudLoopASlowFilter.Value) \ 4 And 7)
                        BW = (4 + CSng(nudLoopASlowFilter.Value Mod 4)) * 2 ^ (val - 1) / 1024
                    End If
                    txtLoopASlowFilterBW.Text = Format(fsample / 6.28318 *
                                                    Math.Acos((4 * (1 - BW) - (1 - BW) ^ 2 - 1) / (2 * (1 - BW))), "0.0000")
                Case nudLoopBSlowFilter.Name
                    fsample = 50000 / (NPH_MAX_LP1 * OSRATE_LP1)
                    If (CLng(nudLoopBSlowFilter.Value) \ 4 And 7) = 0 Then
                        BW = (CLng(nudLoopBSlowFilter.Value) And 3) / 1024
                    Else
                        val = CInt(CLng(nudLoopBSlowFilter.Value) \ 4 And 7)
                        BW = (4 + CSng(nudLoopBSlowFilter.Value Mod 4)) * 2 ^ (val - 1) / 1024
                    End If
                    txtLoopBSlowFilterBW.Text = Format(fsample / 6.28318 *
                                                        Math.Acos((4 * (1 - BW) - (1 - BW) ^ 2 - 1) / (2 * (1 - BW))), "0.0000")
                Case nudLoopASvidIoutFilter.Name
                    fsample = 50000 / (NPH_MAX_LP0 * OSRATE_LP0)
                    txtLoopAIoutBlockSize.Text = Format(8 * (2 ^ CDbl(nudLoopASvidIoutFilter.Value)) / fsample, "0.0000")
                Case nudLoopBSvidIoutFilter.Name
                    fsample = 50000 / (NPH_MAX_LP1 * OSRATE_LP1)
                    txtLoopBIoutBlockSize.Text = Format(8 * (2 ^ CDbl(nudLoopBSvidIoutFilter.Value)) / fsample, "0.0000")
                Case nudInputFilter.Name
                    txtInputBlockSize.Text = Format(8 * (2 ^ CDbl(nudInputFilter.Value)) / 250, "0.0000")
                ' Any other NumericUpDown shows the register scaled as value × Delta + Offset.
                ' Signed registers pass through UInt2Int with the register Length first.
                Case Else
                    If regData.Signed Then
                        SetValue(nud, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regData), regData.Length) * regData.Delta + regData.Offset)
                    Else
                        SetValue(nud, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regData) * regData.Delta + regData.Offset)
                    End If
            End Select

        ElseIf thisType = GetType(ComboBox) Then

            Dim regData As RegisterClass
            regData = ControlDictionary(controlItem.Name)
            Dim cbo As ComboBox
            cbo = controlItem
            Dim regValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regData)
            Select Case cbo.Name
                Case cboLoopASignalSelection.Name, cboLoopBSignalSelection.Name
                    ' Signal selectors accept register values 1 to 4 and phase selectors 1 to 8,
                    ' used directly as the list index. Anything else, such as 0 or 9, selects
                    ' index 0.
                    If regValue >= 1 And regValue <= 4 Then
                        cbo.SelectedIndex = regValue
                    Else : cbo.SelectedIndex = 0
                    End If
                Case cboLoopAPhaseSelection.Name, cboLoopBPhaseSelection.Name
                    If regValue >= 1 And regValue <= 8 Then
                        cbo.SelectedIndex = regValue
                    Else : cbo.SelectedIndex = 0
                    End If
                Case Else
                    Try
                        ' An out-of-range index throws. The box is then left blank with an error
                        ' icon, and CheckErrors picks that up to disable Write and mark the tab
                        ' red.
                        cbo.SelectedIndex = regValue
                        SetError(cbo, "")
                    Catch ex As Exception
                        cbo.SelectedIndex = -1
                        SetError(cbo, "Select a valid item")
                    End Try
            End Select

        ElseIf thisType = GetType(TextBox) Then
        End If

        ' Loading leaves the control matching the registers, so the unsent-edit asterisk is
        ' removed.
        btnWrite.Text = "Write to device"

    End Sub

#End Region

#Region "Update Registers"
    ''' <summary>
    ''' Collects the register values from the filter tab only. It sends the queued registers, and
    ''' only if that write succeeds does it read the same list back. The result code decides the
    ''' message on the write button.
    ''' </summary>
    Private Sub UpdateRegisters()

        Dim NoErrorsFound As Integer
        Dim CommandList As New List(Of RegisterClass)
        For Each thing As Control In tabFilter.Controls
            UpdateRegisters(thing, CommandList)
        Next

        ' A result of 0 means success, -1 leads to the USB cable message, and any other value is
        ' reported as an I2C bus interruption.
        NoErrorsFound = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, CommandList)

        If NoErrorsFound = 0 Then
            NoErrorsFound = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, CommandList)
        End If

        If NoErrorsFound = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf NoErrorsFound = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

    End Sub

    ''' <summary>
    ''' Recursive counterpart of RefreshForm(control). It stores each control's value into its
    ''' register and queues NumericUpDown and ComboBox registers in commandList for the write.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim regData As RegisterClass
        Dim thisType As Type = controlItem.GetType

        If thisType = GetType(TabControl) Then
            Dim tc As TabControl
            tc = controlItem
            For Each tp As TabPage In tc.TabPages
                For Each thing As Control In tp.Controls
                    UpdateRegisters(thing, commandList)
                Next

            Next
        ElseIf thisType = GetType(GroupBox) Then
            Dim gb As GroupBox
            gb = controlItem
            For Each thing As Control In gb.Controls
                UpdateRegisters(thing, commandList)
            Next
        ElseIf thisType = GetType(CheckBox) Then
            Dim theName As String = controlItem.Name
            Dim theCB As CheckBox
            regData = ControlDictionary(controlItem.Name)
            theCB = controlItem
            ' Check boxes update the stored value but are not added to commandList, so
            ' UpdateRegisters does not send them in its write.
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regData, Bln2Int(theCB.Checked))
        ElseIf thisType = GetType(NumericUpDown) Then
            regData = ControlDictionary(controlItem.Name)
            commandList.Add(regData)
            Dim theNUD As NumericUpDown
            theNUD = controlItem
            ' The raw control value is stored through CInt, which rounds halves to even (2.5
            ' becomes 2). No Delta or Offset is reversed here.
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regData, CInt(theNUD.Value))
        ElseIf thisType = GetType(ComboBox) Then
            regData = ControlDictionary(controlItem.Name)
            commandList.Add(regData)
            Dim theCBO As ComboBox
            theCBO = controlItem
            ' The list index becomes the register value, so a blank selection stores -1.
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regData, theCBO.SelectedIndex)
        ElseIf thisType = GetType(TextBox) Then
        End If
    End Sub

#End Region

#Region "Update Telemetry"

    ''' <summary>
    ''' The telemetry timer and CheckDeviceStatus follow visibility: both run only while the window
    ''' is shown.
    ''' </summary>
    Private Sub SierraBTelemetry_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            CheckDeviceStatus = True
            timerTelemetry.Enabled = True
            timerTelemetry.Start()
        Else
            CheckDeviceStatus = False
            timerTelemetry.Enabled = False
            timerTelemetry.Stop()
        End If
    End Sub

    ''' <summary>
    ''' Builds the fixed row layout that UpdateBasic and ClearTelemetry address by index. lvwCommon
    ''' rows 0 to 2 are Vin, Iin and Pin. lvwLoop rows 0 to 4 are Vout, Iout, Pout, Temp and Vaux,
    ''' with Loop A in sub-item 1 and Loop B in sub-item 2. Calling it again would add duplicate
    ''' columns and rows.
    ''' </summary>
    Private Sub GenerateBasicTelemetryList()
        Dim LoopIndex As Integer
        Dim itmData As ListViewItem

        lvwCommon.Columns.Add("", 76, HorizontalAlignment.Center)
        lvwCommon.Columns.Add("Value", 125, HorizontalAlignment.Center)

        lvwCommon.Items.Add("Vin").SubItems.Add("0 V")
        lvwCommon.Items.Add("Iin").SubItems.Add("0 A")
        lvwCommon.Items.Add("Pin").SubItems.Add("0 W")


        lvwLoop.Columns.Add("", 50, HorizontalAlignment.Center)
        lvwLoop.Columns.Add("Loop A", 90, HorizontalAlignment.Center)
        lvwLoop.Columns.Add("Loop B", 90, HorizontalAlignment.Center)


        itmData = lvwLoop.Items.Add("Vout")
        itmData.SubItems.Add("0 V")
        itmData.SubItems.Add("0 V")


        itmData = lvwLoop.Items.Add("Iout")
        itmData.SubItems.Add("0 A")
        itmData.SubItems.Add("0 A")

        itmData = lvwLoop.Items.Add("Pout")
        itmData.SubItems.Add("0 W")
        itmData.SubItems.Add("0 W")

        itmData = lvwLoop.Items.Add("Temp")
        itmData.SubItems.Add("25° C")
        itmData.SubItems.Add("25° C")

        itmData = lvwLoop.Items.Add("Vaux")
        itmData.SubItems.Add("0 V")
        itmData.SubItems.Add("0 V")

        ' Adds eight phase rows, Ø1 to Ø8, at lvwLoop indexes 5 to 12, filled by the per-phase
        ' current loops.
        For LoopIndex = 0 To 7
            itmData = lvwLoop.Items.Add("Ø" & (LoopIndex + 1).ToString)
            itmData.SubItems.Add("")
            itmData.SubItems.Add("")
        Next LoopIndex

    End Sub

    ''' <summary>
    ''' Closing by the user is turned into hiding, so the form and its state survive to be shown
    ''' again. Only Windows shutdown, an application exit call or the owner closing let the close
    ''' proceed.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            ' close the form without closing the project
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()

        ' Telemetry polling stops on every close attempt, whether or not the close was cancelled.
        CheckDeviceStatus = False
        timerTelemetry.Stop()
    End Sub
#End Region

#Region "Close Form"

    ''' <summary>
    ''' Hiding raises VisibleChanged, which stops the telemetry timer.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

#End Region

#Region "Timer Events"
    ''' <summary>
    ''' Stops the timer while it works and restarts it afterwards, so ticks never overlap. Live
    ''' values are shown only when the group has devices, a device is selected and its i2cOK is 2;
    ''' otherwise the display is reset to placeholders.
    ''' </summary>
    Private Sub timerTelemetry_Tick(sender As Object, e As EventArgs) Handles timerTelemetry.Tick


        timerTelemetry.Stop()

        If (Board.Group.Count > 0) AndAlso (SelectedDeviceIndex <> -1 And Board.Group(SelectedGroupIndex).NumberOfDevices > 0) Then

            ' If the selection equals the device count, it points one past the last device, so the
            ' local copy steps back to the last one.
            If Board.Group(SelectedGroupIndex).NumberOfDevices = SelectedDeviceIndex Then
                SelectedDeviceIndex -= 1
            End If

            If (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2) And (TotalDevices > 0) Then

                UpdateBasic()
                UpdateMinMax()
                UpdateFaults()

            Else
                ClearTelemetry()
            End If
        End If

        timerTelemetry.Start()

    End Sub

    ''' <summary>
    ''' Copies the device object's live readings into the list views. Phase rows are blanked first,
    ''' so only the first NPH_MAX rows of each loop show a value. For example, with 6 Loop A phases,
    ''' rows Ø7 and Ø8 stay empty.
    ''' </summary>
    Private Sub UpdateBasic()
        Dim NPH_MAX_LP0, NPH_MAX_LP1 As Integer
        NPH_MAX_LP0 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NPH_MAX)
        NPH_MAX_LP1 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_MAX)

        'Loop items 5 to 12 is phase current
        For i As Integer = 0 To 7
            lvwLoop.Items(5 + i).SubItems(1).Text = ""
            lvwLoop.Items(5 + i).SubItems(2).Text = ""
        Next

        'common telemetry

        lvwCommon.Items(0).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Vin, "0.00") & " V"
        lvwCommon.Items(1).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Iin, "0.000") & " A"
        lvwCommon.Items(2).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Pin, "0.000") & " W"

        'loop A
        lvwLoop.Items(0).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAVout, "0.000") & " V"
        lvwLoop.Items(1).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAIout, "0.000") & " A"
        lvwLoop.Items(2).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAPout, "0.000") & " W"
        lvwLoop.Items(3).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopATemp, "0.0") & "° C"
        lvwLoop.Items(4).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAVaux, "0.000") & " V"
        For i As Integer = 0 To NPH_MAX_LP0 - 1
            lvwLoop.Items(5 + i).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAPhaseCurrent(i), "0.000") & " A"
        Next

        'loop B
        If NPH_MAX_LP1 = 0 Then
            ' With no Loop B phases, the Loop B column is blanked for rows 0 to 7. Rows 8 to 12
            ' were already cleared at the top of the method.
            lvwLoop.Items(0).SubItems(2).Text = ""
            lvwLoop.Items(1).SubItems(2).Text = ""
            lvwLoop.Items(2).SubItems(2).Text = ""
            lvwLoop.Items(3).SubItems(2).Text = ""
            For i As Integer = 0 To 3
                lvwLoop.Items(4 + i).SubItems(2).Text = ""
            Next

        Else
            lvwLoop.Items(0).SubItems(2).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBVout, "0.000") & " V"
            lvwLoop.Items(1).SubItems(2).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBIout, "0.000") & " A"
            lvwLoop.Items(2).SubItems(2).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBPout, "0.000") & " W"
            lvwLoop.Items(3).SubItems(2).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBTemp, "0.0") & "° C"
            lvwLoop.Items(4).SubItems(2).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBVaux, "0.000") & " V"
            For i As Integer = 0 To NPH_MAX_LP1 - 1
                lvwLoop.Items(5 + i).SubItems(2).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBPhaseCurrent(i), "0.000") & " A"
            Next
        End If


    End Sub

    ''' <summary>
    ''' Resets displayed values to zero placeholders, but only for the phase rows each loop's phase
    ''' count covers; rows beyond it keep their last text. The min/max boxes, unit labels and fault
    ''' lists are emptied.
    ''' </summary>
    Private Sub ClearTelemetry()
        Dim NPH_MAX_LP0, NPH_MAX_LP1 As Integer
        NPH_MAX_LP0 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NPH_MAX)
        NPH_MAX_LP1 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_MAX)

        'common telemetry
        lvwCommon.Items(0).SubItems(1).Text = "0.00 V"
        lvwCommon.Items(1).SubItems(1).Text = "0.000 A"
        lvwCommon.Items(2).SubItems(1).Text = "0.000 W"

        'loop A
        lvwLoop.Items(0).SubItems(1).Text = "0.000 V"
        lvwLoop.Items(1).SubItems(1).Text = "0.000 A"
        lvwLoop.Items(2).SubItems(1).Text = "0.000 W"
        lvwLoop.Items(3).SubItems(1).Text = "0.0 °C"
        lvwLoop.Items(4).SubItems(1).Text = "0.000 V"
        For i As Integer = 0 To NPH_MAX_LP0 - 1
            lvwLoop.Items(5 + i).SubItems(1).Text = "0.000 A"
        Next

        'loop B
        If NPH_MAX_LP1 = 0 Then
            lvwLoop.Items(0).SubItems(2).Text = ""
            lvwLoop.Items(1).SubItems(2).Text = ""
            lvwLoop.Items(2).SubItems(2).Text = ""
            lvwLoop.Items(3).SubItems(2).Text = ""
            For i As Integer = 0 To 3
                lvwLoop.Items(4 + i).SubItems(2).Text = ""
            Next

        Else
            lvwLoop.Items(0).SubItems(2).Text = "0.000 V"
            lvwLoop.Items(1).SubItems(2).Text = "0.000 A"
            lvwLoop.Items(2).SubItems(2).Text = "0.000 W"
            lvwLoop.Items(3).SubItems(2).Text = "0.0 °C"
            lvwLoop.Items(4).SubItems(2).Text = "0.000 V"
            For i As Integer = 0 To NPH_MAX_LP1 - 1
                lvwLoop.Items(5 + i).SubItems(2).Text = "0.000 A"
            Next
        End If

        'Input
        txtInputMax.Text = ""
        txtInputMin.Text = ""
        lblInputMaxUnit.Text = ""
        lblInputMinUnit.Text = ""

        'Loop A
        txtLoopAMax.Text = ""
        txtLoopAMin.Text = ""
        lblLoopAMaxUnit.Text = ""
        lblLoopAMinUnit.Text = ""

        'Loop B
        txtLoopBMax.Text = ""
        txtLoopBMin.Text = ""
        lblLoopBMaxUnit.Text = ""
        lblLoopBMinUnit.Text = ""

        lstLoopAFaults.Items.Clear()
        lstLoopBFaults.Items.Clear()

    End Sub

    ''' <summary>
    ''' Shows the stored min/max pair for the input, Loop A and Loop B according to each selector's
    ''' current index, not the register. Each value is Bin2Int's result times a fixed step. For
    ''' example, a result of 160 at 0.0625 shows 10.000 A. An unrecognised index blanks the pair.
    ''' </summary>
    Private Sub UpdateMinMax()
        Dim valmax As Single, valmin As Single

        'Input
        Select Case cboInputSelection.SelectedIndex
            Case 1
                valmax = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).InputMax) * 0.0625
                valmin = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).InputMin) * 0.0625

                txtInputMax.Text = Format(valmax, "0.000")
                txtInputMin.Text = Format(valmin, "0.000")
                lblInputMaxUnit.Text = "A"
                lblInputMinUnit.Text = "A"

            Case 2
                valmax = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).InputMax) * 0.03125
                valmin = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).InputMin) * 0.03125

                txtInputMax.Text = Format(valmax, "0.00")
                txtInputMin.Text = Format(valmin, "0.00")
                lblInputMaxUnit.Text = "W"
                lblInputMinUnit.Text = "W"
            Case 3
                valmax = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).InputMax) * 0.0625
                valmin = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).InputMin) * 0.0625

                txtInputMax.Text = Format(valmax, "0.00")
                txtInputMin.Text = Format(valmin, "0.00")
                lblInputMaxUnit.Text = "V"
                lblInputMinUnit.Text = "V"
            Case Else
                txtInputMax.Text = ""
                txtInputMin.Text = ""
                lblInputMaxUnit.Text = ""
                lblInputMinUnit.Text = ""
        End Select

        'Loop A
        Select Case cboLoopASignalSelection.SelectedIndex
            Case 1
                valmax = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMax) * 0.00015625
                valmin = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMin) * 0.00015625

                txtLoopAMax.Text = Format(valmax, "0.000")
                txtLoopAMin.Text = Format(valmin, "0.000")
                lblLoopAMaxUnit.Text = "V"
                lblLoopAMinUnit.Text = "V"

            Case 2
                ' The current selections pass True as Bin2Int's second argument; the voltage and
                ' power ones do not.
                valmax = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMax, True) * 0.0625
                valmin = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMin, True) * 0.0625

                txtLoopAMax.Text = Format(valmax, "0.000")
                txtLoopAMin.Text = Format(valmin, "0.000")
                lblLoopAMaxUnit.Text = "A"
                lblLoopAMinUnit.Text = "A"
            Case 3
                valmax = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMax, True) * 0.0625
                valmin = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMin, True) * 0.0625

                txtLoopAMax.Text = Format(valmax, "0.000")
                txtLoopAMin.Text = Format(valmin, "0.000")
                lblLoopAMaxUnit.Text = "A"
                lblLoopAMinUnit.Text = "A"
            Case 4
                valmax = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMax) * 0.0625
                valmin = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMin) * 0.0625

                txtLoopAMax.Text = Format(valmax, "0.00")
                txtLoopAMin.Text = Format(valmin, "0.00")
                lblLoopAMaxUnit.Text = "W"
                lblLoopAMinUnit.Text = "W"

            Case Else
                txtLoopAMax.Text = ""
                txtLoopAMin.Text = ""
                lblLoopAMaxUnit.Text = ""
                lblLoopAMinUnit.Text = ""
        End Select

        'Loop B
        Select Case cboLoopBSignalSelection.SelectedIndex
            Case 1
                ' For Loop B, only part of the stored string is converted: 12 characters from
                ' position 1 for voltage, and everything from position 4 for the other selections.
                valmax = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMax.Substring(1, 12)) * 0.00125
                valmin = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMin.Substring(1, 12)) * 0.00125

                txtLoopBMax.Text = Format(valmax, "0.000")
                txtLoopBMin.Text = Format(valmin, "0.000")
                lblLoopBMaxUnit.Text = "V"
                lblLoopBMinUnit.Text = "V"

            Case 2
                valmax = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMax.Substring(4), True) * 0.0625
                valmin = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMin.Substring(4), True) * 0.0625

                txtLoopBMax.Text = Format(valmax, "0.000")
                txtLoopBMin.Text = Format(valmin, "0.000")
                lblLoopBMaxUnit.Text = "A"
                lblLoopBMinUnit.Text = "A"

            Case 3
                valmax = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMax.Substring(4), True) * 0.0625
                valmin = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMin.Substring(4), True) * 0.0625

                txtLoopBMax.Text = Format(valmax, "0.000")
                txtLoopBMin.Text = Format(valmin, "0.000")
                lblLoopBMaxUnit.Text = "A"
                lblLoopBMinUnit.Text = "A"
            Case 4
                valmax = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMax.Substring(4)) * 0.0625
                valmin = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMin.Substring(4)) * 0.0625

                txtLoopBMax.Text = Format(valmax, "0.00")
                txtLoopBMin.Text = Format(valmin, "0.00")
                lblLoopBMaxUnit.Text = "W"
                lblLoopBMinUnit.Text = "W"
            Case Else
                txtLoopBMax.Text = ""
                txtLoopBMin.Text = ""
                lblLoopBMaxUnit.Text = ""
                lblLoopBMinUnit.Text = ""
        End Select

    End Sub

    ''' <summary>
    ''' Rebuilds both fault lists from the 96 fault flags per loop. One name table is chosen for
    ''' both loops. SierraBFaults1 is used when SVI2_ENABLE_CFG is 0 and LP0_SPARE_CFG5 starts with
    ''' "00" in its 16-wide binary form; otherwise SierraBFaults2 is used.
    ''' </summary>
    Private Sub UpdateFaults()
        Dim chrtest As String
        Dim SVI2EnCfg As Integer

        SVI2EnCfg = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SVI2_ENABLE_CFG)
        chrtest = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_SPARE_CFG5), 16)
        chrtest = chrtest.Substring(0, 2)

        lstLoopAFaults.Items.Clear()
        'display history faults in the same order as tc_register.def
        If SVI2EnCfg = 0 And chrtest = "00" Then
            For i As Integer = 0 To 95
                ' Only flags equal to 1 are listed, and table entries of "?" are skipped even when
                ' their flag is set.
                If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAFault(i) = 1 And SierraBFaults1(i) <> "?" Then
                    lstLoopAFaults.Items.Add(SierraBFaults1(i))
                End If
            Next
        Else
            For i As Integer = 0 To 95
                If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAFault(i) = 1 And SierraBFaults2(i) <> "?" Then
                    lstLoopAFaults.Items.Add(SierraBFaults2(i))
                End If
            Next
        End If
        lstLoopBFaults.Items.Clear()
        'display history faults in the same order as tc_register.def
        If SVI2EnCfg = 0 And chrtest = "00" Then
            For i As Integer = 0 To 95
                If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBFault(i) = 1 And SierraBFaults1(i) <> "?" Then
                    lstLoopBFaults.Items.Add(SierraBFaults1(i))
                End If
            Next
        Else
            For i As Integer = 0 To 95
                If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBFault(i) = 1 And SierraBFaults2(i) <> "?" Then
                    lstLoopBFaults.Items.Add(SierraBFaults2(i))
                End If
            Next
        End If

    End Sub
#End Region

#Region "Button Click"
    ''' <summary>
    ''' Each reset button sends its own send-byte register to clear the stored min/max for the
    ''' input, Loop A or Loop B.
    ''' </summary>
    Private Sub btnResetInput_Click(sender As Object, e As EventArgs) Handles btnResetInput.Click
        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP3_HILO_RD_CLR_SEND_BYTE)
    End Sub

    Private Sub btnResetLoopA_Click(sender As Object, e As EventArgs) Handles btnResetLoopA.Click
        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_HILO_RD_CLR_SEND_BYTE)
    End Sub

    Private Sub btnResetLoopB_Click(sender As Object, e As EventArgs) Handles btnResetLoopB.Click
        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_HILO_RD_CLR_SEND_BYTE)
    End Sub

    Private Sub btnClearFaults_Click(sender As Object, e As EventArgs) Handles btnClearFaults.Click
        ' Sends the clear-faults command. The fault lists refresh on the next telemetry tick.
        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CLR_FAULTS_SEND_BYTE)
    End Sub
#End Region

#Region "Combo Box Index Change"
    ''' <summary>
    ''' SelectionChangeCommitted fires only for user picks, not when RefreshForm sets SelectedIndex.
    ''' That means a selector is written straight to the device only when the user changes it,
    ''' without waiting for Write.
    ''' </summary>
    Private Sub cboInputSelection_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboInputSelection.SelectionChangeCommitted
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LPD_HILO_MARK_SEL, cboInputSelection.SelectedIndex)
        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LPD_HILO_MARK_SEL)
        SetError(cboInputSelection, "")
    End Sub

    Private Sub cboLoopASignalSelection_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoopASignalSelection.SelectionChangeCommitted
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_HILO_MARK_SEL, cboLoopASignalSelection.SelectedIndex)
        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_HILO_MARK_SEL)

        ' The phase selector is usable only while the signal selector shows the "Phase Current"
        ' item.
        If cboLoopASignalSelection.SelectedItem.ToString = "Phase Current" Then
            cboLoopAPhaseSelection.Enabled = True
        Else
            cboLoopAPhaseSelection.Enabled = False
        End If
    End Sub

    Private Sub cboLoopAPhaseSelection_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoopAPhaseSelection.SelectionChangeCommitted
        ' The new phase index is stored first, then the register is sent after a 20 ms pause that
        ' blocks the window.
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_IPH_PHASE_SEL, cboLoopAPhaseSelection.SelectedIndex)
        ' have to wait for 20ms before sending command because device is not reponding...
        System.Threading.Thread.Sleep(20)
        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_IPH_PHASE_SEL)
    End Sub

    Private Sub cboLoopBSignalSelection_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoopBSignalSelection.SelectionChangeCommitted
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_HILO_MARK_SEL, cboLoopBSignalSelection.SelectedIndex)
        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_HILO_MARK_SEL)

        If cboLoopBSignalSelection.SelectedItem.ToString = "Phase Current" Then
            cboLoopBPhaseSelection.Enabled = True
        Else
            cboLoopBPhaseSelection.Enabled = False
        End If
    End Sub

    Private Sub cboLoopBPhaseSelection_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoopBPhaseSelection.SelectionChangeCommitted
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_IPH_PHASE_SEL, cboLoopBPhaseSelection.SelectedIndex)
        ' have to wait for 20ms before sending command because device is not reponding...
        System.Threading.Thread.Sleep(20)
        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_IPH_PHASE_SEL)
    End Sub

#End Region

#Region "Help Button"

    Private Sub btnHelp_Click(sender As Object, e As EventArgs)
        LaunchHelpFile(SierraBHelpDocuments.Telemetry)
    End Sub

    ''' <summary>
    ''' Opens the telemetry help document when the help button is clicked.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        LaunchHelpFile(SierraBHelpDocuments.Telemetry)
    End Sub
#End Region


End Class
