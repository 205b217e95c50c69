' Engineering form for one Sierra B device, letting the user edit its register settings in combo
' boxes and numeric fields spread over nested tabs and group boxes. RefreshForm loads the controls
' and UpdateRegisters writes them back. Combo edits set per-control errors in ErrorProvider1, and
' a self-restarting timer walks the control tree for those errors, colours the affected tab
' headers and enables or disables Write and Refresh. The form is hidden rather than closed, so it
' is reused and refreshed whenever it becomes visible again.
Partial Public Class SierraBEngineering
    Inherits System.Windows.Forms.Form

    Private Sub RegisterUpdate_Event(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Reloads only for notifications named "SierraB", which is the same name btnWrite_Click
        ' raises after a write.
        If e.PropertyName = "SierraB" Then RefreshForm()
    End Sub

    '*-----------------------------*
    '*   Sierra B Power Stages     *
    '*-----------------------------*

#Region "Sierra B Power Stages"

    Private Sub SierraB_Power_State_Transition_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Both providers take their padding from ErrorProvider1's container, so error and warning
        ' icons sit at the same 25-pixel offset to the right of each control.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)
        ' The control dictionary is built before the first RefreshForm, and owner drawing is
        ' switched on before the timer starts, so the first tick already colours tab headers.
        BuildControlDictionary()
        RefreshForm()
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed
        tmrErrorProvider.Start()
    End Sub

    Private Sub SierraBSVID_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        ' The form is hidden rather than closed, so showing it again re-reads the values instead
        ' of keeping stale ones.
        If Me.Visible Then RefreshForm()
    End Sub

    '*---------------------------------------------*
    '*   Sierra B Interface Control               *
    '*---------------------------------------------*
#Region "Sierra B Interface Control"

    Protected Overrides ReadOnly Property CreateParams As System.Windows.Forms.CreateParams
        Get
            ' Adds the WS_EX_COMPOSITED extended style, so Windows paints the form and its
            ' children double-buffered, cutting flicker when the timer redraws tabs and toggles
            ' controls.
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(e As System.Windows.Forms.FormClosingEventArgs)
        ' A user close is cancelled and turned into a Hide, so the instance and its state survive.
        ' Shutdown, application exit and owner closing are let through.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(sender As System.Object, e As System.EventArgs) Handles btnWrite.Click
        ' Writes the edited values, then raises "SierraB" so every listener, this form's
        ' RegisterUpdate handler included, reloads from the register data.
        UpdateRegisters()
        frmMain.NotifyPropertyChanged("SierraB")
    End Sub

    Private Sub btnRefresh_Click(sender As System.Object, e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        ' A refresh discards pending edits, so the error on Write and the asterisk marking unsaved
        ' changes are both cleared.
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' Owner-draw handler for the top tabs. The selected tab is drawn in bold blue, others in
    ''' regular black, and any tab whose Tag is above 0 (set by CheckErrors) is drawn red,
    ''' overriding blue.
    ''' </summary>
    Private Sub TabControl_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem
        Dim tabControl As TabControl = DirectCast(sender, TabControl)
        Dim g As Graphics = e.Graphics
        Dim tabFont As Font = tabControl.Font
        Dim tabText As String = tabControl.TabPages(e.Index).Text
        Dim tabTextBrush As New SolidBrush(Color.Black)
        Dim tabBounds As RectangleF = CType(tabControl.GetTabRect(e.Index), RectangleF)
        Dim StringFlags As New StringFormat
        If tabControl.SelectedIndex = e.Index Then
            ' A new Font is made in both branches so the Dispose at the end never frees the
            ' TabControl's own font.
            tabFont = New Font(tabFont, FontStyle.Bold)
            tabTextBrush.Dispose()
            tabTextBrush = New SolidBrush(Color.Blue)
        Else
            tabFont = New Font(tabFont, FontStyle.Regular)
        End If
        If tabControl.TabPages(e.Index).Tag > 0 Then
            tabTextBrush.Dispose()
            tabTextBrush = New SolidBrush(Color.Red)
        End If
        StringFlags.Alignment = StringAlignment.Center
        StringFlags.LineAlignment = StringAlignment.Center
        g.DrawString(tabText, tabFont, tabTextBrush, tabBounds, StringFlags)
        tabFont.Dispose()
        tabTextBrush.Dispose()
        StringFlags.Dispose()
    End Sub

    Private Sub tmrErrorProvider_Tick(sender As System.Object, e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' The timer is stopped while the handler runs and restarted at the end, so a slow tick,
        ' such as one that pumps messages, cannot re-enter itself.
        tmrErrorProvider.Stop()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then           'Display selected device address in title bar
            ' The 8-bit form is the stored address shifted left one bit. For example, 0x40 (64)
            ' becomes 128 and shows as 0x80, while 0x05 pads to "05" either way.
            If Use8BitAddress Then
                Me.Text = "Engineering - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Engineering - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        ' Redraws the tabs with the Tag values left by the previous tick's CheckErrors, because
        ' CheckErrors runs after this, so a new error turns its tab red one tick later.
        tbcTopLevel.Refresh()

        ' Four states are checked in order: no device selected; form errors present; online but
        ' the device's i2cOK flag is 0; otherwise ready. Each branch first enables or disables
        ' every top-level control, then adjusts Write and Refresh.
        If SelectedDeviceIndex = -1 Then 'No device selected
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() Then 'Device selected and errors exist on form
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)
        ElseIf OnLineMode And (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0) Then 'Device selected, no errors on form, but Communication verification has failed in online mode
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else 'Device selected, no errors on form, OK to write
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = True
            Next
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If
        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' Returns True if any control anywhere has an ErrorProvider1 message, and sets each top-level
    ''' tab's Tag to 1 if any of its descendants has one, otherwise 0.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim TabPg As TabPage
        Dim FormError As Boolean = False
        Dim TabError As Boolean = False
        For Each TabPg In tbcTopLevel.TabPages
            TabPg.Tag = 0
            For Each ctrl In TabPg.Controls
                CheckErrors(ctrl, FormError, TabError)
                If TabError Then TabPg.Tag = 1
                ' TabError is reset after each control, but Tag stays 1 once set, so one flagged
                ' control marks the whole page.
                TabError = False
            Next
        Next
        Return FormError
    End Function

    ''' <summary>
    ''' Recursive worker. It matches on the exact runtime type, so only plain TabControl and
    ''' GroupBox are entered. Other containers and subclasses of those two are tested as single
    ''' controls and their children are not searched.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Select Case controlItem.GetType
            Case GetType(TabControl)
                Dim innerTabControl As TabControl = CType(controlItem, TabControl)
                For Each tab As TabPage In innerTabControl.TabPages
                    Dim TabHasError As Boolean = False
                    tab.Tag = 0
                    For Each ctrl As Control In tab.Controls
                        CheckErrors(ctrl, formError, TabHasError)
                    Next
                    ' A nested page with an error marks itself and also reports upward through
                    ' tabError, so its parent tab turns red too.
                    If TabHasError Then
                        tab.Tag = 1
                        tabError = True
                    End If
                Next
            Case GetType(GroupBox)
                Dim innerGroupBox As GroupBox = CType(controlItem, GroupBox)
                For Each ctrl As Control In innerGroupBox.Controls
                    CheckErrors(ctrl, formError, tabError)
                Next
            Case Else
                If ErrorProvider1.GetError(controlItem).Length > 0 Then
                    tabError = True
                    formError = True
                End If
        End Select
    End Sub

    '*-----------------------------*
    '*   Register Group Controls   *
    '*-----------------------------*

    Private Sub cbo_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboI2cWatchdog.SelectedIndexChanged, _
        cboI2cAddrBaseSelection.SelectedIndexChanged, cboI2cResync.SelectedIndexChanged, cboLoopAVstart.SelectedIndexChanged, _
        cboLoopAOuvpDisabled.SelectedIndexChanged, cboLoopAVoutLow.SelectedIndexChanged, cboLoopAPfmStartHigh.SelectedIndexChanged, _
        cboLoopAFaultInteg.SelectedIndexChanged, cboLoopAPhaseLocalDrop.SelectedIndexChanged, cboLoopAPhaseLocalAdd.SelectedIndexChanged, _
        cboLoopAPhaseGlobalDrop.SelectedIndexChanged, cboLoopAPhaseGlobalAdd.SelectedIndexChanged, cboLoopBPfmStartHigh.SelectedIndexChanged, _
        cboLoopBFaultInteg.SelectedIndexChanged, cboLoopBPhaseLocalDrop.SelectedIndexChanged, cboLoopBPhaseLocalAdd.SelectedIndexChanged, _
        cboLoopBPhaseGlobalDrop.SelectedIndexChanged, cboLoopBPhaseGlobalAdd.SelectedIndexChanged, cboLoopBVstart.SelectedIndexChanged, _
        cboLoopBOuvpDisabled.SelectedIndexChanged, cboLoopBVoutLow.SelectedIndexChanged, cboXaddr1.SelectedIndexChanged, _
        cboXaddr2.SelectedIndexChanged, cboI2cLogicLevel.SelectedIndexChanged, cboTsPulseMode.SelectedIndexChanged, _
        cboFaaultErrorRatio.SelectedIndexChanged, cboCatFault.SelectedIndexChanged, cboShutdownWait.SelectedIndexChanged, cboFaultLpfNumFsw.SelectedIndexChanged
        Dim ErrMsg As String = ""
        Dim CBO As ComboBox = DirectCast(sender, ComboBox)
        ' Clears the form's messages before setting this combo's error. An empty selection (-1)
        ' gets "Select a valid item", while any real selection clears the error.
        ClearMessages(CType(Me, Control), True)
        If CBO.SelectedIndex = -1 Then ErrMsg = "Select a valid item" Else ErrMsg = "" 'Set error message variable
        SetError(CBO, ErrMsg)                                           'Set error message for the control being tested
        ErrMsg = ""
        ' The trailing asterisk marks unsaved edits and is removed by Refresh.
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub nud_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudI2cAddrBase.ValueChanged, _
        nudPowerManagement.ValueChanged, nudPtatMinCode.ValueChanged, nudDataRdyWinStart.ValueChanged, nudSvidWdt.ValueChanged, nudLsfetBodyDiode.ValueChanged, _
        nudPtatPwlSlope.ValueChanged, nudPtat0cCode.ValueChanged, nudLoopAPhaseFault.ValueChanged, nudLoopAMaxDuty.ValueChanged, nudLoopAPfmTonScaleRatio.ValueChanged, _
        nudLoopAIbalFaultFilter.ValueChanged, nudLoopAIbalFaultThreshold.ValueChanged, nudLoopBPfmTonScaleRatio.ValueChanged, _
        nudLoopBIbalFaultFilter.ValueChanged, nudLoopBIbalFaultThreshold.ValueChanged, nudLoopBPhaseFault.ValueChanged, nudLoopBMaxDuty.ValueChanged
        ' Numeric fields only mark pending changes. Their range comes from the control itself, so
        ' no error is set here.
        btnWrite.Text = "Write to device*"
    End Sub

#End Region

    '*---------------------------------------------*
    '*   Error Control Procedures                 *
    '*---------------------------------------------*
#Region "ErrorControlProcedures"
    ''' <summary>
    ''' Applies the padding and right-middle alignment to every descendant depth-first, including
    ''' controls nested in tabs and group boxes.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each ctrl As Control In controls
            Provider.SetIconPadding(ctrl, 25)
            Provider.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctrl.Controls)
        Next
    End Sub
    Private Sub ClearMessages(ByRef targetControl As Control, Optional ByVal clearChildren As Boolean = False)
        SetError(targetControl, "")                         'Clear error message in Error Provider
        SetWarning(targetControl, "")                       'Clear warning message in Warning provider
        ' Pumps the message queue so the cleared icons repaint before the caller continues.
        Application.DoEvents()
        If clearChildren Then
            If targetControl.HasChildren Then
                For Each Control As Control In targetControl.Controls
                    ClearMessages(targetControl)
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Collects every non-empty error message from the provider into the caller's list, depth-first
    ''' over the whole control tree.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        Dim errorString As String
        For Each control As Control In controls
            errorString = provider.GetError(control)   'Get the error value for control
            If errorString.Length > 0 Then errors.Add(errorString)    'If there is an error then add it to the list
            ErrorProviderErrorsList(provider, control.Controls, errors) 'Do recursive search
        Next
    End Sub
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(CType(sender, Control))      'Get error message for sender
    End Function
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(CType(sender, Control), errorString) 'Set error message to sender control
    End Sub
    ''' <summary>
    ''' Warnings go through a second ErrorProvider so they show separately from errors. Passing
    ''' Nothing or "" removes the icon.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(CType(sender, Control), warningString) 'Set error message to sender control
    End Sub
#End Region

#End Region

End Class
