' Lets the user view and edit the on/off register settings of the device selected in the main
' window, with one tab per loop. A dictionary built at load links each editable control's name to
' its register. RefreshForm walks the tab pages recursively and copies register-map values into
' the controls. UpdateRegisters walks them the same way to copy control values back, then writes
' the collected registers to the device and reads them back. Change handlers recompute derived
' read-only text boxes through the Action_ routines, while a timer re-reads the selection,
' validates every control and enables or disables the form; a "Tahoe" PropertyChanged event from
' the main form triggers a full reload.
Imports System.ComponentModel

Public Class TahoeOnOffSettings
    '==FORM CONTROL & ERROR MANAGEMENT=======================================================================
    Private ControlDictionary As New Dictionary(Of String, RegisterClass) 'Holds a reference from control to its register
    ''' <summary>
    ''' Stays False through Load, so handlers fired by programmatic control changes during the first
    ''' refresh exit early. It also keeps VisibleChanged from refreshing before Load has built the
    ''' control dictionary.
    ''' </summary>
    Dim FormLoaded As Boolean = False
    ''' <summary>
    ''' Bound WithEvents to the main form so its PropertyChanged event reaches RegisterUpdate_Event;
    ''' this form raises that same event itself after a write.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    ''' <summary>
    ''' Cached copies of the global group and device selection, renewed by RefreshForm and by every
    ''' timer tick. A device index of -1 means nothing is selected, and every register read and
    ''' write in this form uses these two values.
    ''' </summary>
    Dim SelectedDeviceIndex As Integer = 0
    Dim SelectedGroupIndex As Integer = 0
    Dim lstTabAPages As New List(Of TabPage)
    Dim lstTabBPages As New List(Of TabPage)
    '=========================================================================================================
    '==EVENT HANDLERS & GUI MANAGEMENT=======================================================================
    'Listen to the update event
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        'Ignore if this isn't a tahoe update event
        If e.PropertyName = "Tahoe" Then
            ' Reloads every control from the register map, which also discards unsaved edits and
            ' resets the Write button caption.
            RefreshForm()
        End If
    End Sub
    Private Sub TahoeOnOffSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Closing only hides this form, so showing it again must reload it; the FormLoaded test
        ' leaves the first showing to Load.
        If Me.Visible And FormLoaded Then RefreshForm()
    End Sub
    Private Sub TahoeOnOffSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set up the error provider
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        ' The Write button has its own provider for communication results, kept apart from
        ' ErrorProvider1 so CheckErrors never counts them as validation errors.
        errWriteButton.SetIconPadding(btnWrite, 5)
        ' Owner drawing hands the tab captions to TabControl_DrawItem, which colours tabs that
        ' contain errors.
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed
        ' The dictionary must exist before RefreshForm, whose lookups by control name would
        ' otherwise fail. Dictionary.Add throws on a repeated key, so this runs only once, from
        ' Load.
        BuildControlDictionary()
        'Set up GUI
        RefreshForm()
        'Start the error-checking loop
        tmrErrorProvider.Start()
        'Ensure that updating events are only triggered from here on
        FormLoaded = True
    End Sub
    ''' <summary>
    ''' Adds the WS_EX_COMPOSITED extended style so Windows paints the form and all its child
    ''' controls double-buffered, which reduces flicker when the timer toggles controls and repaints
    ''' the tab strip on every tick.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000 ' Turn on WS_EX_COMPOSITED
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' Any close reason other than Windows shutdown, Application.Exit or the owner closing is
    ''' cancelled, so the form keeps its state and event wiring for the next showing. Hide is called
    ''' in every case.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then e.Cancel = True
        MyBase.OnFormClosing(e)
        Hide()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub
    'Re-map register values
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        ' Control values go into the register map and to the device first. The notification then
        ' makes every listener reload from the read-back values, including this form through
        ' RegisterUpdate_Event, and that reload also removes the asterisk from the Write caption.
        UpdateRegisters()
        frmMain.NotifyPropertyChanged("Tahoe")
    End Sub
    'Reload GUI
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Reloads the controls from the register map, discarding unsaved edits, and clears any
        ' communication error left on the Write button by the last write.
        RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub
    'Custom drawing for tab control to display red error flags
    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem
        ' Draws each caption centered in its tab rectangle: the selected tab in bold blue and the
        ' others in regular black. Any tab whose Tag CheckErrors set to 1 is drawn in red, which
        ' overrides the selection colour.
        Dim tbcTemp As TabControl = CType(sender, TabControl)
        Dim G As Graphics = e.Graphics
        Dim tabFont As Font = tbcTemp.Font
        Dim tabFontBrush As SolidBrush = New SolidBrush(Color.Black)
        Dim CurrentTab As RectangleF = tbcTemp.GetTabRect(e.Index)

        If tbcTemp.SelectedIndex = e.Index Then
            ' The new Font replaces the reference to the control's own font, so disposing tabFont
            ' at the end frees only this copy and never the TabControl's font.
            tabFont = New Font(tabFont, FontStyle.Bold)
            tabFontBrush.Color = Color.Blue
        Else
            tabFont = New Font(tabFont, FontStyle.Regular)
        End If

        ' Tag is set to 1 by CheckErrors only when a control on that page carries an
        ' ErrorProvider1 message.
        If tbcTemp.TabPages.Item(e.Index).Tag > 0 Then
            tabFontBrush.Color = Color.Red
        End If

        Dim StrFormat As StringFormat = New StringFormat
        StrFormat.Alignment = StringAlignment.Center
        StrFormat.LineAlignment = StringAlignment.Center
        G.DrawString(tbcTemp.TabPages.Item(e.Index).Text, tabFont, tabFontBrush, CurrentTab, StrFormat)
        StrFormat.Dispose()
        tabFontBrush.Dispose()
        tabFont.Dispose()
    End Sub
    ''' <summary>
    ''' The periodic validation loop started in Load. The timer is stopped during the pass and
    ''' restarted at the end, so the next tick is timed from the end of this pass instead of
    ''' overlapping it.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        'Pause timer
        tmrErrorProvider.Stop()
        'Re-initialize itinerary variables
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        'Change the window title to show the current i2c address
        If SelectedDeviceIndex <> -1 Then
            ' With Use8BitAddress the stored address is doubled, i.e. shifted left one bit, before
            ' formatting: an address of &H30 shows as 0x60, otherwise as 0x30. PadLeft keeps at
            ' least two hex digits, so &H5 shows as 0x05.
            If Use8BitAddress Then
                Me.Text = "On/Off Settings - 0x" + Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "On/Off Settings - 0x" + Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If
        'Check for warnings
        CheckWarnings()
        ' Four exclusive states decide what is usable. No device disables every top-level control.
        ' Validation errors leave editing on but block Write. Lost communication in online mode
        ' blocks both Write and Refresh. Otherwise everything is enabled and both button warnings
        ' are cleared.
        If SelectedDeviceIndex = -1 Then
            For Each control As Control In Controls
                control.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() Then 'then check for errors (do not combine because the error-checking procedure needs to be called)
            ' The loop re-enables the buttons along with everything else, so btnWrite is disabled
            ' again right after it.
            For Each control As Control In Controls
                control.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)
        ElseIf OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
            For Each control As Control In Controls
                control.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            For Each control As Control In Controls
                control.Enabled = True
            Next
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If
        ' Forces the tab strip to repaint so TabControl_DrawItem uses the Tag values CheckErrors
        ' just set.
        tbcTopLevel.Refresh()
        'Resume timer
        tmrErrorProvider.Start()
    End Sub
    ''' <summary>
    ''' Returns True when any control on any top-level tab has a non-empty ErrorProvider1 message.
    ''' As a side effect it sets each top-level tab's Tag to 1 if the tab holds such a control and
    ''' to 0 otherwise. Messages on WarningProvider never count.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        'This function iterates through every single control and checks whether there are any errors.
        'Start by setting the default return value
        Dim formError As Boolean = False
        Dim tabError As Boolean = False
        Dim controlItem As Control

        For Each tab As TabPage In tbcTopLevel.TabPages
            ' Tag is reset first so a tab loses its red flag once its errors are gone. tabError is
            ' cleared after every child, so the flag from one child cannot carry over to the next
            ' tab.
            tab.Tag = 0
            For Each item As Object In tab.Controls
                controlItem = DirectCast(item, Control)
                CheckErrors(controlItem, formError, tabError)
                item = controlItem
                If tabError Then
                    tab.Tag = 1
                End If
                tabError = False
            Next
        Next

        Return formError
    End Function
    'Tab errors are detected if something fails in a nested way.
    'For example, if a checkbox fails within a group box within a tab, the group box sets tabError=TRUE which in turn sets
    'the tab to be red. When the group box finishes checking its members, it passes the error back to the tab below (if the
    'group box itself has no error). When the tab finishes checking its members, it passes the error back up to the form
    'level (which becomes CheckErrors).
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        ' Descends only when the type is exactly TabControl or GroupBox, because GetType is
        ' compared for equality. Controls of derived types or other containers, such as a Panel,
        ' are checked as leaves, and their children are not visited.
        Dim currentType As Type = controlItem.GetType
        If currentType = GetType(TabControl) Then 'if this is a tab control
            ' Each nested page gets its own flag and Tag, so a nested page turns red only for its
            ' own controls, while any flagged page also flags the enclosing tab through tabError.
            Dim tabCtrl As TabControl = DirectCast(controlItem, TabControl)
            For Each tabItem As TabPage In tabCtrl.TabPages 'iterate through each tab
                Dim tabPageError = False
                tabItem.Tag = 0
                For Each tabControlItem As Control In tabItem.Controls
                    CheckErrors(tabControlItem, formError, tabPageError)
                Next
                If tabPageError Then
                    tabItem.Tag = 1
                    tabError = True
                End If
            Next
        ElseIf currentType = GetType(GroupBox) Then
            ' A group box has no flag of its own, so its children report straight into the
            ' enclosing tab's flag.
            Dim groupItem As GroupBox = DirectCast(controlItem, GroupBox)
            For Each groupControlItem As Control In groupItem.Controls
                CheckErrors(groupControlItem, formError, tabError)
            Next
        Else
            ' A leaf fails when ErrorProvider1 holds a non-empty message for it; an empty string
            ' means the error was cleared.
            Dim err As String = ErrorProvider1.GetError(controlItem)
            If err.Length > 0 Then
                tabError = True
                formError = True
            End If
        End If
    End Sub
    Private Sub CheckWarnings()
    End Sub
    'Utility functions to add padding to error symbols and to retrieve errors
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        ' Recurses depth first into each control's children, so controls inside group boxes and
        ' tab pages get the same 5-pixel middle-right icon placement.
        For Each ctrl As Control In controls
            Provider.SetIconPadding(ctrl, 5)
            Provider.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctrl.Controls)
        Next
    End Sub
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        ' Appends every non-empty message the provider holds for the given controls and all their
        ' descendants to the caller's list, depth first.
        For Each ctrl As Control In controls
            Dim e As String = provider.GetError(ctrl)
            If e.Length > 0 Then
                errors.Add(e)
            End If
            ErrorProviderErrorsList(provider, ctrl.Controls, errors)
        Next
    End Sub
    ''' <summary>
    ''' Errors go to ErrorProvider1, which CheckErrors inspects and which blocks writing. Warnings
    ''' go to the separate WarningProvider and only show an icon.
    ''' </summary>
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        ' Passing Nothing or an empty string removes the warning icon.
        WarningProvider.SetError(sender, warningString)
    End Sub
    '==========================================================================================================
    '==CONTROL MAPPING AND EVENT HANDLERS=======================================================================
    Private Sub BuildControlDictionary()
        'Register First-Level Controls
        ControlDictionary.Add(cboVRShutdownOnFault.Name, Tahoe.MODE_SHUTDOWN_FAULT)
        ' Keys are control names, so lookups use control.Name or the literal name. Any radio
        ' button, check box, numeric box or combo box that RefreshForm or UpdateRegisters reaches
        ' must be registered here, or the dictionary indexer throws KeyNotFoundException.
        ControlDictionary.Add(nudConfigDelay.Name, Tahoe.CONFIG_DELAY)
        ' The rate option combo and the rate index box share LP0_SS_RATE. The combo writes 0 when
        ' its index is 0 and otherwise leaves the register to the numeric box. Loop B pairs the
        ' same way on LP1_SS_RATE.
        ControlDictionary.Add(cboLoopARateOption.Name, Tahoe.LP0_SS_RATE)

        'Register Tahoe Second-Level Controls-Loop A
        ControlDictionary.Add(radLoopAHiZShutdown.Name, Tahoe.LP0_HIZ_SHUTDOWN_EN)
        ' Both radio buttons of a pair map to the same bit. The HiZ button shows the bit and the
        ' programmed button shows its complement, so with one of them checked both write the same
        ' value.
        ControlDictionary.Add(radLoopAProgrammedShutdown.Name, Tahoe.LP0_HIZ_SHUTDOWN_EN)
        ControlDictionary.Add(chkLoopAOutenActiveHi.Name, Tahoe.LP0_VR_EN_FLIP)
        ControlDictionary.Add(nudLoopATurnOnDelay.Name, Tahoe.LP0_TON_DELAY)
        ControlDictionary.Add(nudLoopAStartUpShutdownRateIndex.Name, Tahoe.LP0_SS_RATE)
        ControlDictionary.Add(nudLoopATurnOffDelay.Name, Tahoe.LP0_TOFF_DELAY)
        ControlDictionary.Add(cboLoopAStartupRate.Name, Tahoe.LP0_SS_SR_SLOW_SEL)
        ControlDictionary.Add(cboLoopAVRReadyAssertAt.Name, Tahoe.VR_RDY_MODE_SEL)
        ControlDictionary.Add(cboLoopAVRReadyAssertFor.Name, Tahoe.VR_RDY_OUT_SEL)

        'Register Tahoe Second-Level Controls-Loop B
        ControlDictionary.Add(cboLoopBRateOption.Name, Tahoe.LP1_SS_RATE)
        ControlDictionary.Add(radLoopBHiZShutdown.Name, Tahoe.LP1_HIZ_SHUTDOWN_EN)
        ControlDictionary.Add(radLoopBProgrammedShutdown.Name, Tahoe.LP1_HIZ_SHUTDOWN_EN)
        ControlDictionary.Add(chkLoopBOutenActiveHi.Name, Tahoe.LP1_VR_EN_FLIP)
        ControlDictionary.Add(nudLoopBTurnOnDelay.Name, Tahoe.LP1_TON_DELAY)
        ControlDictionary.Add(nudLoopBTurnOffDelay.Name, Tahoe.LP1_TOFF_DELAY)
        ControlDictionary.Add(nudLoopBStartUpShutdownRateIndex.Name, Tahoe.LP1_SS_RATE)
        ControlDictionary.Add(cboLoopBStartupRate.Name, Tahoe.LP1_SS_SR_SLOW_SEL)
    End Sub

    ''' <summary>
    ''' Shared by every combo box. It recomputes the warnings or derived values tied to the combo
    ''' that changed, flags an empty selection as an error and marks the Write button to show
    ''' unsaved changes.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoopAStartupRate.SelectedIndexChanged, cboVRShutdownOnFault.SelectedIndexChanged, _
    cboLoopBStartupRate.SelectedIndexChanged, cboLoopAVRReadyAssertAt.SelectedIndexChanged, cboLoopAVRReadyAssertFor.SelectedIndexChanged, _
    cboLoopARateOption.SelectedIndexChanged, cboLoopBRateOption.SelectedIndexChanged
        Dim ErrorString As String = ""
        Dim loopProtId_A As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_PROT_ID)
        Dim loopProtId_B As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_PROT_ID)
        Dim gp0_pad_sel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.GP0_PAD_SEL)
        Dim gp1_pad_sel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.GP1_PAD_SEL)
        Dim pin_alert_pad_sel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.PIN_ALERT_PAD_SEL)

        'Verify configuration data is complete
        If Not FormLoaded Then Exit Sub
        Dim cbo As ComboBox = DirectCast(sender, ComboBox)

        Select Case cbo.Name
            ' Warns when either loop's PROT_ID is 5 and index 0 is chosen, or when either is 4 or
            ' 7 and index 1 is chosen. For example, LP0_PROT_ID 7 with index 1 warns, and
            ' switching to index 0 clears the warning.
            Case cboLoopAVRReadyAssertAt.Name
                'VR_READY assert at is not allowed is both Loop A and Loop B are configured with a single RAMP.
                If ((loopProtId_A = 5 Or loopProtId_B = 5) And cbo.SelectedIndex = 0) Then '(AMVP8)
                    SetWarning(cbo, "You should select ""Beginning of Soft Start"" for IMVP8 application")
                ElseIf ((loopProtId_A = 4 Or loopProtId_A = 7 Or loopProtId_B = 4 Or loopProtId_B = 7) And cbo.SelectedIndex = 1) Then '(VR11,VR12)
                    SetWarning(cbo, "You should select ""After Soft Start""  for VR13 application")
                Else
                    SetWarning(cbo, "")
                End If
            Case cboLoopAVRReadyAssertFor.Name
                ' Warns when index 1 is chosen while GP0_PAD_SEL is 5, GP1_PAD_SEL is 3 or
                ' PIN_ALERT_PAD_SEL is 3; any other combination clears the warning.
                If ((gp0_pad_sel = 5 Or gp1_pad_sel = 3 Or pin_alert_pad_sel = 3) And cbo.SelectedIndex = 1) Then '(AMVP8)
                    SetWarning(cbo, "There is another VR_READY pin for non-Loop A. Please double check which pin will be used for non-Loop A VR_READY")
                Else
                    SetWarning(cbo, "")
                End If
            Case cboLoopAStartupRate.Name
                ' A new startup rate divisor recomputes the shown startup and shutdown rates. A
                ' new rate option shows or hides the index controls and can force the index to 0.
                Action_1_1()
            Case cboLoopBStartupRate.Name
                Action_2_1()
            Case cboLoopARateOption.Name
                Action_1_6()
            Case cboLoopBRateOption.Name
                Action_2_6()
        End Select

        ' SelectedIndex -1 means nothing is selected. The error makes CheckErrors disable Write
        ' until a valid item is picked.
        If cbo.SelectedIndex = -1 Then ErrorString = "Select a valid item" Else ErrorString = ""
        SetError(cbo, ErrorString)
        ' The asterisk marks unsaved edits. Programmatic changes during a refresh also pass
        ' through here, which is why RefreshForm restores the plain caption as its last step.
        btnWrite.Text = "Write to device*"
    End Sub
    Private Sub nud_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopAStartUpShutdownRateIndex.ValueChanged, _
    nudLoopATurnOnDelay.ValueChanged, nudLoopATurnOffDelay.ValueChanged, nudLoopBStartUpShutdownRateIndex.ValueChanged, _
    nudLoopBTurnOffDelay.ValueChanged, nudLoopBTurnOnDelay.ValueChanged, nudConfigDelay.ValueChanged
        'Verify configuration data is complete
        If Not FormLoaded Then Exit Sub

        ' Each delay or rate index box recomputes its derived text box. nudConfigDelay has no
        ' derived value and only marks the Write button.
        Dim nud As NumericUpDown = DirectCast(sender, NumericUpDown)
        Select Case nud.Name
            Case nudLoopAStartUpShutdownRateIndex.Name
                Action_1_1()
            Case nudLoopATurnOnDelay.Name
                Action_1_3()
            Case nudLoopATurnOffDelay.Name
                Action_1_4()
            Case nudLoopBStartUpShutdownRateIndex.Name
                Action_2_1()
            Case nudLoopBTurnOnDelay.Name
                Action_2_3()
            Case nudLoopBTurnOffDelay.Name
                Action_2_4()
        End Select
        btnWrite.Text = "Write to device*"
    End Sub
    Private Sub nud_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopAStartUpShutdownRateIndex.Leave, _
    nudLoopATurnOnDelay.Leave, nudLoopATurnOffDelay.Leave, nudLoopBStartUpShutdownRateIndex.Leave, _
    nudLoopBTurnOffDelay.Leave, nudLoopBTurnOnDelay.Leave, nudConfigDelay.Leave
        ' If the user blanks a numeric box's text and leaves it, Value keeps its last value while
        ' the text stays empty; this puts the text back from Value.
        Dim nud As NumericUpDown = DirectCast(sender, NumericUpDown)
        ' Index 1 of a NumericUpDown's child controls is its inner edit box. The pattern has
        ' DecimalPlaces zeros after the point: with DecimalPlaces 2 it is "0.00", and a Value of
        ' 1.5 shows as "1.50".
        If nud.Controls.Item(1).Text = "" Then
            nud.Controls.Item(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"))
        End If
    End Sub
    Private Sub chkLoopAOutenActiveHi_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLoopAOutenActiveHi.CheckedChanged, chkLoopBOutenActiveHi.CheckedChanged
        ' Check boxes and radio buttons only mark unsaved changes; their states are read when
        ' Write is pressed.
        btnWrite.Text = "Write to device*"
    End Sub
    Private Sub rad_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radLoopAHiZShutdown.CheckedChanged, _
    radLoopAProgrammedShutdown.CheckedChanged, radLoopBHiZShutdown.CheckedChanged, radLoopBProgrammedShutdown.CheckedChanged
        btnWrite.Text = "Write to device*"
    End Sub
    '==========================================================================================================
    '==FORM UPDATE & TRANSLATION==============================================================================
    '-----------------------------------
    '  Read Register Map and Refreshes GUI Values
    '  v1.0    11/15/12
    '-----------------------------------
    Private Sub RefreshForm()
        'FUNCTION INFORMATION
        '   When this function is called, it reads the register map from the registerMap global variable
        '   and updated the GUI settings. Note: If both the Tahoe GUI and the Command GUI are open, it
        '   is possible to get an instant update on most changes. It is also possible to control the board
        '   using UsbCommandModule Commands and see these changes represented in the GUI.

        'Reinitialize itinerary variables
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        ' Without a selected device there are no registers to read, so the controls keep whatever
        ' they last showed.
        If SelectedDeviceIndex = -1 Then Exit Sub

        'Read the register value of current IMVP8 Gen2 and VR config settings 
        Dim loopSs_sr_rateA As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_SS_RATE)
        ' These decide the rate option combos below: a raw SS_RATE of 0 selects index 0, and any
        ' other value selects index 1.
        Dim loopSs_sr_rateB As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_SS_RATE)

        'Modify window title
        If Use8BitAddress Then
            Me.Text = "On/Off Settings - 0x" + Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
        Else
            Me.Text = "On/Off Settings - 0x" + Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        End If

        'Enable the Loop B tab if it is available
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX) = 0 Then
            ' The Loop B tab is shown only when LP1_NPH_MAX is non-zero. The page-count checks
            ' keep the page from being removed or inserted twice. While the page is removed, its
            ' controls are neither refreshed nor written, since both walks go over TabPages only.
            If tbcTopLevel.TabPages.Count = 2 Then
                tbcTopLevel.TabPages.Remove(tabLoopB)
            End If
        Else
            If tbcTopLevel.TabPages.Count = 1 Then
                tbcTopLevel.TabPages.Insert(1, tabLoopB)
            End If
        End If

        'Configure both rate option drop boxes
        If loopSs_sr_rateA = 0 Then
            cboLoopARateOption.SelectedIndex = 0
        Else
            cboLoopARateOption.SelectedIndex = 1
        End If
        ' Called explicitly because during Load FormLoaded is still False, so the combo's change
        ' handler returns early. For index 0 it also fills the rate text boxes from the register
        ' map.
        Action_1_6()

        If loopSs_sr_rateB = 0 Then
            cboLoopBRateOption.SelectedIndex = 0
        Else
            cboLoopBRateOption.SelectedIndex = 1
        End If
        Action_2_6()

        'Show Config Delay
        Dim tempRegister As RegisterClass
        tempRegister = ControlDictionary("cboVRShutdownOnFault") 'VR shutdown on fault
        With cboVRShutdownOnFault
            Try
                ' An assigned SelectedIndex outside the item range throws
                ' ArgumentOutOfRangeException. The catch turns that into an empty selection with
                ' an error.
                .SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempRegister)
            Catch ex As Exception
                .SelectedIndex = -1
                SetError(cboVRShutdownOnFault, "Select a valid item")
            End Try
        End With

        tempRegister = ControlDictionary("nudConfigDelay") 'config delay
        With nudConfigDelay
            ' Range and step come from the register description. The shown value is raw * Delta +
            ' Offset, so raw 4 with Delta 0.5 and Offset 1 shows 3.
            .Minimum = tempRegister.Min
            .Maximum = tempRegister.Max
            .Increment = tempRegister.Delta
            .DecimalPlaces = NumberOfDecimalPlaces(tempRegister.Delta)
            SetValue(nudConfigDelay, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempRegister) * tempRegister.Delta + tempRegister.Offset)
        End With

        'Read Register values for Loop A & B Turn-on and Shutdown Rate Settings
        Action_1_2()
        ' Fills the read-only "Using" text boxes for both loops from the register map.
        Action_2_2()

        'Set the control to default and empty if we can't yield a valid answer
        Try
            ' The startup rate combos are set here because the recursive walk skips them. Setting
            ' them before the walk means their divisor is known when the rate index boxes compute
            ' their text.
            cboLoopAStartupRate.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_SS_SR_SLOW_SEL)
        Catch ex As Exception
            cboLoopAStartupRate.SelectedIndex = -1
            SetError(cboLoopAStartupRate, "Select a valid item")
        End Try

        Try
            cboLoopBStartupRate.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_SS_SR_SLOW_SEL)
        Catch ex As Exception
            cboLoopBStartupRate.SelectedIndex = -1
            SetError(cboLoopBStartupRate, "Select a valid item")
        End Try


        'Read other Tab Controls
        For Each tab As TabPage In tbcTopLevel.TabPages
            ' Recursive pass over every control on the top-level tabs currently present.
            For Each item As Control In tab.Controls
                RefreshForm(item)
            Next
        Next

        'GUI update completed
        btnWrite.Text = "Write to device"
    End Sub
    '--------------------------------------------------------------------------------
    '   Update individual control element based on register map mapping
    '--------------------------------------------------------------------------------
    Private Sub RefreshForm(ByRef controlItem As Control)
        ' Each call has its own Try that swallows any exception. A control whose lookup or
        ' assignment fails keeps its old value, and the walk continues with its siblings.
        Dim currentType As Type = controlItem.GetType
        Try
            If currentType Is GetType(TabControl) Then 'Recursive loop to iterate through all tabs/groupboxes/controls
                Dim tabCtrl As TabControl = DirectCast(controlItem, TabControl)
                For Each tab As TabPage In tabCtrl.TabPages
                    For Each item As Control In tab.Controls
                        RefreshForm(item)
                    Next
                Next
            ElseIf currentType Is GetType(GroupBox) Then 'Recursive loop to iterate through all tabs/groupboxes/controls
                Dim Groupitem As GroupBox = DirectCast(controlItem, GroupBox)
                For Each item As Control In Groupitem.Controls
                    RefreshForm(item)
                Next
            Else ' If not of a recursive type, apply target settings based on control type
                Dim targetRegister As RegisterClass
                Dim ctrlItem As RadioButton
                If currentType Is GetType(RadioButton) Then
                    ' The HiZ button is checked when Int2Bln of the register gives True, and the
                    ' programmed button when it gives False, so exactly one of the pair ends up
                    ' checked.
                    targetRegister = ControlDictionary(controlItem.Name)
                    ctrlItem = CType(controlItem, RadioButton)
                    If controlItem.Name = radLoopAHiZShutdown.Name Or controlItem.Name = radLoopBHiZShutdown.Name Then
                        ctrlItem.Checked = UtilityModule.Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetRegister))
                    Else
                        ctrlItem.Checked = Not UtilityModule.Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetRegister))
                    End If
                ElseIf currentType Is GetType(CheckBox) Then
                    targetRegister = ControlDictionary(controlItem.Name)
                    Dim ctrlcheck As CheckBox = DirectCast(controlItem, CheckBox)
                    ' Check boxes show the negation of Int2Bln of the register, matching
                    ' UpdateRegisters, which writes Not Checked.
                    ctrlcheck.Checked = Not UtilityModule.Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetRegister))
                ElseIf currentType Is GetType(NumericUpDown) Then
                    targetRegister = ControlDictionary(controlItem.Name)
                    Dim ctrlNud As NumericUpDown = DirectCast(controlItem, NumericUpDown)
                    ' Every numeric box first gets the raw integer range 0 to 2^Length - 1, e.g. 0
                    ' to 31 for a 5-bit register, so the raw value can be placed before the
                    ' per-name cases adjust it.
                    ctrlNud.Minimum = 0
                    ctrlNud.Maximum = (2 ^ targetRegister.Length) - 1
                    ctrlNud.Increment = 1
                    ctrlNud.DecimalPlaces = 0
                    SetValue(ctrlNud, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetRegister))
                    Select Case controlItem.Name
                        Case nudLoopAStartUpShutdownRateIndex.Name
                            ' With rate option index 1, raising Minimum to 1 also lifts a raw 0 to
                            ' 1.
                            If cboLoopARateOption.SelectedIndex = 1 Then nudLoopAStartUpShutdownRateIndex.Minimum = 1
                            Action_1_1()
                        Case nudLoopATurnOnDelay.Name
                            Dim x As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetRegister)
                            ' A raw turn-on delay of 0 is shown as 1 with a warning on the derived
                            ' text box, and Minimum becomes 1 so 0 cannot be picked here. The
                            ' register itself changes only when Write is pressed.
                            If x = 0 Then
                                x = 1
                                SetWarning(txtLoopATurnOnDelay, "This register was set to 0 outside this design tool. Please press the Write button to update the register.")
                            Else
                                SetWarning(txtLoopATurnOnDelay, "")
                            End If
                            ctrlNud.Minimum = 1
                            SetValue(ctrlNud, x)
                            Action_1_3()
                        Case nudLoopATurnOffDelay.Name
                            Dim x As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetRegister)
                            SetValue(ctrlNud, x)
                            Action_1_4()
                        Case nudLoopBStartUpShutdownRateIndex.Name
                            If cboLoopBRateOption.SelectedIndex = 1 Then nudLoopBStartUpShutdownRateIndex.Minimum = 1
                            Action_2_1()
                        Case nudLoopBTurnOnDelay.Name
                            Dim y As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetRegister)
                            If y = 0 Then
                                y = 1
                                SetWarning(txtLoopBTurnOnDelay, "This register was set to 0 outside this design tool. Please press the Write button to update the register.")
                            Else
                                SetWarning(txtLoopBTurnOnDelay, "")
                            End If
                            ctrlNud.Minimum = 1
                            SetValue(ctrlNud, y)
                            Action_2_3()
                        Case nudLoopBTurnOffDelay.Name
                            Dim y As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetRegister)
                            SetValue(ctrlNud, y)
                            Action_2_4()
                        Case Else
                            ' The remaining numeric boxes are scaled from their register as raw *
                            ' Delta + Offset. For signed registers, the raw value first goes
                            ' through UInt2Int with the register's bit length.
                            targetRegister = ControlDictionary(controlItem.Name)
                            ctrlNud = DirectCast(controlItem, NumericUpDown)
                            ctrlNud.Minimum = targetRegister.Min
                            ctrlNud.Maximum = targetRegister.Max
                            ctrlNud.Increment = targetRegister.Delta
                            ctrlNud.DecimalPlaces = NumberOfDecimalPlaces(targetRegister.Delta)
                            If targetRegister.Signed Then
                                SetValue(ctrlNud, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetRegister), targetRegister.Length) * targetRegister.Delta + targetRegister.Offset)
                            Else
                                SetValue(ctrlNud, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetRegister) * targetRegister.Delta + targetRegister.Offset)
                            End If
                    End Select
                ElseIf currentType Is GetType(ComboBox) Then
                    ' The five registers used by the warning rules are read for every combo box,
                    ' so a refresh applies the same checks that cbo_SelectedIndexChanged applies
                    ' after a user change.
                    Dim loopProtId_A As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_PROT_ID)
                    Dim loopProtId_B As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_PROT_ID)
                    Dim gp0_pad_sel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.GP0_PAD_SEL)
                    Dim gp1_pad_sel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.GP1_PAD_SEL)
                    Dim pin_alert_pad_sel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.PIN_ALERT_PAD_SEL)

                    Dim ctrlcbo As ComboBox
                    Select Case controlItem.Name
                        Case cboLoopAVRReadyAssertAt.Name
                            ctrlcbo = DirectCast(controlItem, ComboBox)
                            targetRegister = ControlDictionary(controlItem.Name)
                            ctrlcbo.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetRegister)

                            'VR_READY assert at is not allowed is both Loop A and Loop B are configured with a single RAMP.
                            If ((loopProtId_A = 5 Or loopProtId_B = 5) And ctrlcbo.SelectedIndex = 0) Then '(AMVP8)
                                SetWarning(ctrlcbo, "You should select ""Beginning of Soft Start"" for IMVP8 application")
                            ElseIf ((loopProtId_A = 4 Or loopProtId_A = 7 Or loopProtId_B = 4 Or loopProtId_B = 7) And ctrlcbo.SelectedIndex = 1) Then '(VR11,VR12)
                                SetWarning(ctrlcbo, "You should select ""After Soft Start""  for VR13 application")
                            Else
                                SetWarning(ctrlcbo, "")
                            End If
                        Case cboLoopAVRReadyAssertFor.Name
                            ctrlcbo = DirectCast(controlItem, ComboBox)
                            targetRegister = ControlDictionary(controlItem.Name)
                            ctrlcbo.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetRegister)
                            If ((gp0_pad_sel = 5 Or gp1_pad_sel = 3 Or pin_alert_pad_sel = 3) And ctrlcbo.SelectedIndex = 1) Then '(AMVP8)
                                SetWarning(ctrlcbo, "There is another VR_READY pin for non-Loop A. Please double check which pin will be used for non-Loop A VR_READY")
                            Else
                                SetWarning(ctrlcbo, "")
                            End If
                        ' RefreshForm sets these four directly, before this walk starts.
                        Case cboLoopAStartupRate.Name, cboLoopBStartupRate.Name, cboLoopARateOption.Name, cboLoopBRateOption.Name
                            'Do nothing - these are processed separately
                        Case Else
                            Try
                                ctrlcbo = DirectCast(controlItem, ComboBox)
                                targetRegister = ControlDictionary(controlItem.Name)
                                ' A register value outside the item range makes the assignment
                                ' throw. The catch empties the selection and flags an error.
                                ctrlcbo.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetRegister)
                            Catch ex As Exception
                                ctrlcbo.SelectedIndex = -1
                                SetError(ctrlcbo, "Select a valid item")
                            End Try
                    End Select
                ElseIf currentType Is GetType(TextBox) Then
                    'Do nothing
                End If
            End If
        Catch ex As Exception
            'Do nothing
        End Try
    End Sub
    '--------------------------------------------------------------------------------
    '   Update Register Map
    '--------------------------------------------------------------------------------
    Private Sub UpdateRegisters()
        'Build an itinerary of all registers to update
        Dim commandList As New List(Of RegisterClass)
        ' Each touched register is set in the register map and collected in commandList. The whole
        ' list is written in one call and read back only if the write returns 0.
        Dim rc As RegisterClass
        Dim intValue As Integer

        'Update
        rc = ControlDictionary("cboVRShutdownOnFault") 'VR Shutdown on Fault
        commandList.Add(rc)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, cboVRShutdownOnFault.SelectedIndex)

        rc = ControlDictionary("nudConfigDelay") 'Config Delay
        commandList.Add(rc)
        ' Converts back to raw as (Value - Offset) / Delta, rounded to the nearest integer (halves
        ' to even) when stored in the Integer. For example, Value 3 with Offset 1 and Delta 0.5
        ' gives raw 4.
        intValue = (Convert.ToSingle(nudConfigDelay.Value) - rc.Offset) / rc.Delta
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, intValue)

        'Add additional updates from internal controls
        For Each tab As TabPage In tbcTopLevel.TabPages
            For Each item As Control In tab.Controls
                ' Collects the tab controls after the two first-level registers above, so those
                ' come first in commandList.
                UpdateRegisters(item, commandList)
            Next
        Next

        'Then run the update procedure. This generic procedure should work just fine for every single window
        Dim errCode As Integer
        errCode = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        If errCode = 0 Then 'Since most of our registers are independent, we are okay with ignoring warnings.
            errCode = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        End If
        'Display Errors
        If errCode = 0 Then
            ' A code of 0 clears the icon, -1 shows the USB message, and any other code shows the
            ' I2C message. A message stays until Refresh or a later successful write clears it.
            errWriteButton.SetError(btnWrite, "")
        ElseIf errCode = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub
    '--------------------------------------------------------------------------------
    '  Recursive function to update each control's set value
    '--------------------------------------------------------------------------------
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        ' Mirrors RefreshForm(Control) with the same exact-type descent. For each editable leaf,
        ' the mapped register is added to commandList and set in the register map from the
        ' control, using the inverse of the conversion used to display it; text boxes are skipped.
        Dim rc As RegisterClass
        Dim intValue As Integer
        Dim currentType As Type = controlItem.GetType
        If currentType Is GetType(TabControl) Then 'Recursive loop to iterate through all tabs/groupboxes/controls
            Dim tabCtrl As TabControl = DirectCast(controlItem, TabControl)
            For Each tab As TabPage In tabCtrl.TabPages
                For Each item As Control In tab.Controls
                    UpdateRegisters(item, commandList)
                Next
            Next
        ElseIf currentType Is GetType(GroupBox) Then 'Recursive loop to iterate through all tabs/groupboxes/controls
            Dim Groupitem As GroupBox = DirectCast(controlItem, GroupBox)
            For Each item As Control In Groupitem.Controls
                UpdateRegisters(item, commandList)
            Next
        Else
            If currentType Is GetType(RadioButton) Then
                'Any changes to a radio button means updating a register value.
                'Therefore, add this register to the command list and manipulate its value
                rc = ControlDictionary(controlItem.Name)
                ' Both buttons of a pair reach here and add the same register twice. The HiZ
                ' button writes Checked and the other writes Not Checked, so with one checked both
                ' write the same bit.
                commandList.Add(rc)
                Dim ctrlItem As RadioButton
                ctrlItem = CType(controlItem, RadioButton)
                If controlItem.Name = radLoopAHiZShutdown.Name Or controlItem.Name = radLoopBHiZShutdown.Name Then
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, UtilityModule.Bln2Int(ctrlItem.Checked))
                Else
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, UtilityModule.Bln2Int(Not ctrlItem.Checked))
                End If
                Exit Sub
            ElseIf currentType Is GetType(CheckBox) Then
                'Any changes to a checkbox means updating a register value.
                'Therefore, add this register to the command list and manipulate its value
                rc = ControlDictionary(controlItem.Name)
                commandList.Add(rc)
                Dim ctrlItem As CheckBox = DirectCast(controlItem, CheckBox)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, UtilityModule.Bln2Int(Not ctrlItem.Checked))
                Exit Sub
            ElseIf currentType Is GetType(NumericUpDown) Then
                'Any changes to a num updown means updating a register value.
                'Therefore, add this register to the command list and manipulate its value
                rc = ControlDictionary(controlItem.Name)
                commandList.Add(rc)
                Dim ctrlItem As NumericUpDown = DirectCast(controlItem, NumericUpDown)
                Select Case controlItem.Name
                    Case nudLoopAStartUpShutdownRateIndex.Name, nudLoopATurnOnDelay.Name, nudLoopATurnOffDelay.Name, nudLoopBStartUpShutdownRateIndex.Name, nudLoopBTurnOnDelay.Name, nudLoopBTurnOffDelay.Name
                        ' These six boxes hold raw register values, so Value is written without
                        ' scaling.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, ctrlItem.Value)
                    Case Else
                        intValue = (Convert.ToSingle(ctrlItem.Value) - rc.Offset) / rc.Delta
                        ' For example, Offset 0 and Delta 1 with Value -3 give -3, which is passed
                        ' through Int2UInt with the register length before being stored.
                        If intValue < 0 Then 'if this is less than zero, convert it so that we avoid an OverflowException
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, Int2UInt(intValue, rc.Length))
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, intValue)
                        End If
                End Select
                Exit Sub
            ElseIf currentType Is GetType(ComboBox) Then

                'Any changes to a combobox means updating a register value.
                'Therefore, add this register to the command list and manipulate its value
                rc = ControlDictionary(controlItem.Name)
                ' rc is looked up before the name test, so every combo that reaches this branch
                ' must be in the dictionary.
                Dim ctrlItem As ComboBox = DirectCast(controlItem, ComboBox)
                Select Case controlItem.Name
                    Case cboLoopARateOption.Name
                        ' Index 0 writes 0 to the shared SS_RATE register. For index 1 nothing is
                        ' written here, and the register takes the rate index box's value instead,
                        ' whose Minimum Action_1_6 has raised to 1.
                        If cboLoopARateOption.SelectedIndex = 0 Then 'Follow SR slow setting
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, 0)
                            commandList.Add(rc)
                            Exit Sub
                        End If
                    Case cboLoopBRateOption.Name
                        If cboLoopBRateOption.SelectedIndex = 0 Then 'Follow SR slow setting
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, 0)
                            commandList.Add(rc)
                            Exit Sub
                        End If
                    Case Else
                        ' Other combos store SelectedIndex as the raw value. The timer disables
                        ' Write while any combo shows the "Select a valid item" error, which keeps
                        ' -1 from being written through the button.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, ctrlItem.SelectedIndex)
                        commandList.Add(rc)
                        Exit Sub
                End Select
            ElseIf currentType Is GetType(TextBox) Then
                'No registers need to be updated based on changes to this control
                Exit Sub
            End If
        End If
    End Sub
    '----------
    '  Action Function
    '     - This function seperates the warning conditions of each setting, and updates the efficacy of other related settings
    '----------
    Private Sub Action_1_1()
        ' Divides the raw rate index by 2 to the power of the startup rate combo index (0 to 6)
        ' and copies the three-decimal result to the shutdown rate. For example, index 12 with
        ' combo index 2 gives 12 / 4 = 3.000. A zero index leaves both boxes untouched, keeping
        ' the text Action_1_6 computed. A combo index outside 0 to 6 leaves the startup text
        ' unchanged but still copies it.
        Dim ss_sr_index As Integer = Convert.ToInt32(nudLoopAStartUpShutdownRateIndex.Value)
        If nudLoopAStartUpShutdownRateIndex.Value <> 0 Then
            Select Case cboLoopAStartupRate.SelectedIndex
                Case 0
                    txtLoopAStartUpRate.Text = Format(ss_sr_index, "0.000")
                Case 1
                    txtLoopAStartUpRate.Text = Format(ss_sr_index / 2, "0.000")
                Case 2
                    txtLoopAStartUpRate.Text = Format(ss_sr_index / 4, "0.000")
                Case 3
                    txtLoopAStartUpRate.Text = Format(ss_sr_index / 8, "0.000")
                Case 4
                    txtLoopAStartUpRate.Text = Format(ss_sr_index / 16, "0.000")
                Case 5
                    txtLoopAStartUpRate.Text = Format(ss_sr_index / 32, "0.000")
                Case 6
                    txtLoopAStartUpRate.Text = Format(ss_sr_index / 64, "0.000")
            End Select
            'All the time the expert mode is off
            txtLoopAShutdownRate.Text = txtLoopAStartUpRate.Text
        End If
    End Sub

    Private Sub Action_2_1()
        'A2
        Dim ss_sr_index As Integer = Convert.ToInt32(nudLoopBStartUpShutdownRateIndex.Value)
        If nudLoopBStartUpShutdownRateIndex.Value <> 0 Then
            Select Case cboLoopBStartupRate.SelectedIndex
                Case 0
                    txtLoopBStartUpRate.Text = Format(ss_sr_index, "0.000")
                Case 1
                    txtLoopBStartUpRate.Text = Format(ss_sr_index / 2, "0.000")
                Case 2
                    txtLoopBStartUpRate.Text = Format(ss_sr_index / 4, "0.000")
                Case 3
                    txtLoopBStartUpRate.Text = Format(ss_sr_index / 8, "0.000")
                Case 4
                    txtLoopBStartUpRate.Text = Format(ss_sr_index / 16, "0.000")
                Case 5
                    txtLoopBStartUpRate.Text = Format(ss_sr_index / 32, "0.000")
                Case 6
                    txtLoopBStartUpRate.Text = Format(ss_sr_index / 64, "0.000")
            End Select
            'All the time the expert mode is off
            txtLoopBShutdownRate.Text = txtLoopBStartUpRate.Text
        End If
    End Sub

    ''' <summary>
    ''' Fills the Loop A "Using" box from the register map, and the first match wins. LP0_VR_EN_SEL
    ''' 0 or 1 gives "AVR_EN"; otherwise the GP0, GP1, FAULT2 and FAULT1 pad selects are tested for
    ''' 1 in that order. For example, LP0_VR_EN_SEL 2 with GP0_PAD_SEL 0 and GP1_PAD_SEL 1 gives
    ''' "MP_BVREN". Because it reads registers, not controls, unsaved edits do not affect it.
    ''' </summary>
    Private Sub Action_1_2()
        'Loop A-Using
        Dim lp0_vr_en_sel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_VR_EN_SEL)
        Dim gp0_pad_sel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.GP0_PAD_SEL)
        Dim gp1_pad_sel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.GP1_PAD_SEL)
        Dim fault1_pad_sel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.FAULT1_PAD_SEL)
        Dim fault2_pad_sel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.FAULT2_PAD_SEL)
        If (lp0_vr_en_sel = 0 Or lp0_vr_en_sel = 1) Then
            txtLoopAUsing.Text = "AVR_EN"
        ElseIf (gp0_pad_sel = 1) Then
            txtLoopAUsing.Text = "MP_BVRRDY"
        ElseIf (gp1_pad_sel = 1) Then
            txtLoopAUsing.Text = "MP_BVREN"
        ElseIf (fault2_pad_sel = 1) Then
            txtLoopAUsing.Text = "MP_FAULT2"
        ElseIf (fault1_pad_sel = 1) Then
            txtLoopAUsing.Text = "MP_FAULT1"
        Else
            txtLoopAUsing.Text = "Not Used"
        End If
    End Sub

    ''' <summary>
    ''' Same priority order for Loop B, keyed on LP1_VR_EN_SEL; the pad-select registers tested are
    ''' the same ones Loop A uses.
    ''' </summary>
    Private Sub Action_2_2()
        'Loop B-Using
        Dim LP1_VR_EN_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_VR_EN_SEL)
        Dim gp0_pad_sel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.GP0_PAD_SEL)
        Dim gp1_pad_sel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.GP1_PAD_SEL)
        Dim fault1_pad_sel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.FAULT1_PAD_SEL)
        Dim fault2_pad_sel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.FAULT2_PAD_SEL)
        If (LP1_VR_EN_SEL = 0 Or LP1_VR_EN_SEL = 1) Then
            txtLoopBUsing.Text = "AVR_EN"
        ElseIf (gp0_pad_sel = 1) Then
            txtLoopBUsing.Text = "MP_BVRRDY"
        ElseIf (gp1_pad_sel = 1) Then
            txtLoopBUsing.Text = "MP_BVREN"
        ElseIf (fault2_pad_sel = 1) Then
            txtLoopBUsing.Text = "MP_FAULT2"
        ElseIf (fault1_pad_sel = 1) Then
            txtLoopBUsing.Text = "MP_FAULT1"
        Else
            txtLoopBUsing.Text = "Not Used"
        End If
    End Sub

    '----------
    '  Action Function
    '     - This section of code covers Parameter Upin and Upout
    '----------
    Private Sub Action_1_3()
        'A3
        'This is for Loop A TurnOnDelay-Time ms = 0.2*upin*(4+upout)*2^(upin-1)
        Dim upin As Integer = Convert.ToInt32(nudLoopATurnOnDelay.Value)
        ' Splits the raw code into its low two bits and the next three bits, then shows
        ' milliseconds to one decimal. Codes 0 to 3 give 0.2 times the code; larger codes give 0.2
        ' * (4 + low) * 2^(high - 1). For example, 13 has low 1 and high 3, giving 0.2 * 5 * 4 =
        ' 4.0; 4 gives 0.8; 2 gives 0.4.
        Dim lowerNum As Integer = upin And 3
        ' Integer division binds tighter than And, so this is (upin \ 4) And 7, which drops any
        ' bits above the fifth.
        Dim higherNum As Integer = upin \ 4 And 7

        If upin > 3 Then
            txtLoopATurnOnDelay.Text = Format((0.2 * (4 + lowerNum) * 2 ^ (higherNum - 1)), "0.0")
        Else
            txtLoopATurnOnDelay.Text = Format((0.2 * lowerNum), "0.0")
        End If
    End Sub

    Private Sub Action_2_3()
        'A4

        'This is for Loop B TurnOnDelay-Time ms = 0.2*upin*(4+upout)*2^(upin-1)
        Dim upin As Integer = Convert.ToInt32(nudLoopBTurnOnDelay.Value)
        ' Same decoding as Action_1_3, applied to the Loop B turn-on code.
        Dim lowerNum As Integer = upin And 3
        Dim higherNum As Integer = upin \ 4 And 7

        If upin > 3 Then
            txtLoopBTurnOnDelay.Text = Format((0.2 * (4 + lowerNum) * 2 ^ (higherNum - 1)), "0.0")
        Else
            txtLoopBTurnOnDelay.Text = Format((0.2 * lowerNum), "0.0")
        End If
    End Sub

    Private Sub Action_1_4()
        'This is for Loop A TurnOffDelay-Time ms = 0.2*upin*(4+upout)*2^(upin-1)
        Dim upin As Integer = Convert.ToInt32(nudLoopATurnOffDelay.Value)
        ' Same decoding as Action_1_3, applied to the Loop A turn-off code.
        Dim lowerNum As Integer = upin And 3
        Dim higherNum As Integer = upin \ 4 And 7

        If upin > 3 Then
            txtLoopATurnOffDelay.Text = Format((0.2 * (4 + lowerNum) * 2 ^ (higherNum - 1)), "0.0")
        Else
            txtLoopATurnOffDelay.Text = Format((0.2 * lowerNum), "0.0")
        End If
    End Sub

    Private Sub Action_2_4()
        'This is for Loop B TurnOffDelay-Time ms = 0.2*upin*(4+upout)*2^(upin-1)
        Dim upin As Integer = Convert.ToInt32(nudLoopBTurnOffDelay.Value)
        ' Same decoding as Action_1_3, applied to the Loop B turn-off code.
        Dim lowerNum As Integer = upin And 3
        Dim higherNum As Integer = upin \ 4 And 7

        If upin > 3 Then
            txtLoopBTurnOffDelay.Text = Format((0.2 * (4 + lowerNum) * 2 ^ (higherNum - 1)), "0.0")
        Else
            txtLoopBTurnOffDelay.Text = Format((0.2 * lowerNum), "0.0")
        End If
    End Sub
    ''' <summary>
    ''' For rate option index 0, Minimum is lowered before the index is forced to 0, because
    ''' assigning a Value below Minimum throws. The index and divisor controls are then hidden, and
    ''' LP0_DVID_SR_FAST is shown divided by 2, 4, 8 or 16 for LP0_SR_SLOW_SEL_OTP 0, 1, 2 or
    ''' anything else; e.g. 10 with selector 1 gives 2.500. Index 1 raises Minimum to 1, which lifts
    ''' a 0 index to 1, and shows the controls.
    ''' </summary>
    Private Sub Action_1_6()
        'This sub is to figure out the SS/SR rate relation between expert mode ON and OFF
        Dim loopDvid_sr_fastA As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_DVID_SR_FAST)
        Dim loopSr_slow_sel_otpA As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_SR_SLOW_SEL_OTP)

        If cboLoopARateOption.SelectedIndex = 0 Then
            nudLoopAStartUpShutdownRateIndex.Minimum = 0
            nudLoopAStartUpShutdownRateIndex.Value = 0
            lblLoopAStartUpShutdownRateIndex.Visible = False
            nudLoopAStartUpShutdownRateIndex.Visible = False
            lblLoopAStartupRateSelection.Visible = False
            cboLoopAStartupRate.Visible = False

            'Re-calculate the equivelent slew rate
            Select Case loopSr_slow_sel_otpA
                'Then determin which SR corresponding to register value
                Case 0
                    txtLoopAStartUpRate.Text = Format(loopDvid_sr_fastA / 2, "0.000")
                Case 1
                    txtLoopAStartUpRate.Text = Format(loopDvid_sr_fastA / 4, "0.000")
                Case 2
                    txtLoopAStartUpRate.Text = Format(loopDvid_sr_fastA / 8, "0.000")
                    'Default and 17 27 29 31
                Case Else
                    txtLoopAStartUpRate.Text = Format(loopDvid_sr_fastA / 16, "0.000")
            End Select
            txtLoopAShutdownRate.Text = txtLoopAStartUpRate.Text
        Else
            'Expert mode is ON
            nudLoopAStartUpShutdownRateIndex.Minimum = 1 'Minimum can't be 0 
            lblLoopAStartUpShutdownRateIndex.Visible = True
            nudLoopAStartUpShutdownRateIndex.Visible = True
            lblLoopAStartupRateSelection.Visible = True
            cboLoopAStartupRate.Visible = True
        End If
    End Sub
    Private Sub Action_2_6()
        'This job sub is to figure out the SS/SR rate relation between expert mode ON and OFF
        Dim loopDvid_sr_fastA As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_DVID_SR_FAST)
        Dim loopSr_slow_sel_otpA As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_SR_SLOW_SEL_OTP)

        If cboLoopBRateOption.SelectedIndex = 0 Then
            nudLoopBStartUpShutdownRateIndex.Minimum = 0
            nudLoopBStartUpShutdownRateIndex.Value = 0
            lblLoopBStartUpShutdownRateIndex.Visible = False
            nudLoopBStartUpShutdownRateIndex.Visible = False
            lblLoopBStartupRateSelection.Visible = False
            cboLoopBStartupRate.Visible = False

            'Re-calculate the equivelent slew rate
            Select Case loopSr_slow_sel_otpA
                'Then determin which SR corresponding to register value
                Case 0
                    txtLoopBStartUpRate.Text = Format(loopDvid_sr_fastA / 2, "0.000")
                Case 1
                    txtLoopBStartUpRate.Text = Format(loopDvid_sr_fastA / 4, "0.000")
                Case 2
                    txtLoopBStartUpRate.Text = Format(loopDvid_sr_fastA / 8, "0.000")
                    'Default and 17 27 29 31
                Case Else
                    txtLoopBStartUpRate.Text = Format(loopDvid_sr_fastA / 16, "0.000")
            End Select
            txtLoopBShutdownRate.Text = txtLoopBStartUpRate.Text
        Else
            'Expert mode is ON
            nudLoopBStartUpShutdownRateIndex.Minimum = 1 'Minimum can't be 0 
            lblLoopBStartUpShutdownRateIndex.Visible = True
            nudLoopBStartUpShutdownRateIndex.Visible = True
            lblLoopBStartupRateSelection.Visible = True
            cboLoopBStartupRate.Visible = True
        End If
    End Sub
    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Opens the help document entry for this window.
        Call HelpDocuments.LaunchHelpFile(TahoeHelpDocuments.OnOffSettings)
    End Sub
End Class
