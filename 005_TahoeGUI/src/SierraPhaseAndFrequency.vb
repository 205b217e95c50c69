' Edits the loop mode, operation mode, phase counts, switching frequencies and power-state phase
' limits of the selected device. It copies stored register values into WinForms controls and
' copies them back again. RefreshForm reads values with GetRegisterValue, builds item lists that
' depend on the part number, then walks the control tree and resolves each leaf control to its
' register through ControlDictionary. The change handlers check each entry, post messages on
' ErrorProvider1 and add an asterisk to the write button text. btnWrite_Click goes on only when
' both loops read at or below 0.1 V; UpdateRegisters then walks the same tree, stages each value
' with UpdateRegisterValue, gathers the registers it touched, writes them and reads them back. A
' self-restarting timer tracks the selected device and enables or blocks the buttons, and
' formLoaded keeps the guarded handlers quiet until Load has finished.
Imports System.ComponentModel

Public Class SierraPhaseAndFrequency

    ''' <summary>
    ''' Created on the first pinout click and reused after that, so repeated clicks bring back the
    ''' same window instead of opening new ones.
    ''' </summary>
    Dim frmPinoutDiagram As SierraPinoutDiagram

    ''' <summary>
    ''' Switching-frequency tables indexed by 8 minus the phase count. Load fills it so that index 0
    ''' is dictPhase8Fsw and index 7 is dictPhase1Fsw; for example, 3 phases reads SierraFswList(5),
    ''' which is dictPhase3Fsw. Each dictionary maps a register code (key) to the value listed in
    ''' the frequency combos.
    ''' </summary>
    Dim SierraFswList As New List(Of Dictionary(Of Integer, Integer))

    ''' <summary>
    ''' Copied from GlobalVariables by RefreshForm and by the timer. Every register call in this
    ''' form passes these two indexes, and a device index of -1 means that no device is selected.
    ''' </summary>
    Dim SelectedDeviceIndex As Integer = 0
    Dim SelectedGroupIndex As Integer = 0

    ''' <summary>
    ''' Maps a control's Name to the register it edits. Both tree walkers look up every check box,
    ''' every numeric box and every combo they do not handle by name, so a control of those kinds
    ''' without an entry raises KeyNotFoundException.
    ''' </summary>
    Dim ControlDictionary As New Dictionary(Of String, RegisterClass)

    ''' <summary>
    ''' Set only at the end of Load. Handlers that test it therefore skip checks and leave the
    ''' button text alone while the first RefreshForm fills the controls.
    ''' </summary>
    Dim formLoaded As Boolean = False

    ''' <summary>
    ''' Binds to the main form's PropertyChanged event. btnWrite_Click raises "Sierra" on that same
    ''' form, so after a write this form reloads itself through RegisterUpdate_Event, along with any
    ''' other listener.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Only the "Sierra" notification reloads this window; other property names pass through
        ' untouched.
        If e.PropertyName = "Sierra" Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' Reloads each time the hidden form is shown again. The formLoaded test stops a refresh before
    ''' Load has built the frequency tables and the control dictionary.
    ''' </summary>
    Private Sub SierraPhaseAndFrequency_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True And formLoaded Then
            RefreshForm()
        End If
    End Sub


    ''' <summary>
    ''' The order is important here: icon layout comes first, then the frequency tables and the
    ''' dictionary that RefreshForm depends on, then the first refresh, the timer, and formLoaded
    ''' last.
    ''' </summary>
    Private Sub SierraPhaseFrequency_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)

        ' Added from 8 phases down to 1, so that SierraFswList(8 - phases) selects the table for
        ' that phase count.
        SierraFswList.Add(dictPhase8Fsw)
        SierraFswList.Add(dictPhase7Fsw)
        SierraFswList.Add(dictPhase6Fsw)
        SierraFswList.Add(dictPhase5Fsw)
        SierraFswList.Add(dictPhase4Fsw)
        SierraFswList.Add(dictPhase3Fsw)
        SierraFswList.Add(dictPhase2Fsw)
        SierraFswList.Add(dictPhase1Fsw)

        ErrorProvider1.SetIconPadding(cboLoopAFsw, 30)
        ErrorProvider1.SetIconPadding(cboLoopBFsw, 30)
        ErrorProvider1.SetIconPadding(cboLoopBNphMax, 10)

        ' Must run before RefreshForm, because its per-control pass finds each register by control
        ' name, and Dictionary.Add would throw if this ran twice.
        BuildControlDictionary()

        'This is last thing to do, so controls are ready to have the registers applied.
        RefreshForm()

        ' Each tick stops the timer and starts it again at its end, so this single Start keeps the
        ' status polling going for the life of the form.
        tmrErrorProvider.Start()

        formLoaded = True

    End Sub

    'Prevents parent form from being visible when this form does not
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    'Check reason for closing event
    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        ' Closes from any other source, such as the user's close button, are cancelled, so the
        ' instance and its control state survive. Windows shutdown, an application exit call and
        ' the owner closing are let through.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso _
                e.CloseReason <> CloseReason.ApplicationExitCall AndAlso _
                e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        ' Runs in every case, so a cancelled close still takes the window off screen.
        Me.Hide()
    End Sub
    
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        ' Only the two slow output-voltage registers are read before the voltage check.
        Dim reglist As New List(Of RegisterClass)
        reglist.Clear()
        reglist.Add(Sierra.LP0_VOUT_SLOW)
        reglist.Add(Sierra.LP1_VOUT_SLOW)

        ' Read first so GetRegisterValue below reflects the device and not the last refresh. A device
        ' that is not ready is written in the cache only, so only its failed read stops the write.
        If ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, reglist) <> 0 And (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk) Then
            MsgBox("Unable to read the output voltages from the device." + vbNewLine + "Please check communication and try again.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' These are raw codes, taken from the stored values that the read above has just renewed.
        Dim Loop0Vout As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_VOUT_SLOW)
        Dim Loop1Vout As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_VOUT_SLOW)

        ' Volts are the raw code times the register's Delta. For example, a code of 10 with a
        ' Delta of 0.005 gives 0.05 V and lets the write proceed, while a code of 40 gives 0.2 V
        ' and blocks it.
        Dim volt0 As Single = Loop0Vout * Sierra.LP0_VOUT_SLOW.Delta
        Dim volt1 As Single = Loop1Vout * Sierra.LP1_VOUT_SLOW.Delta

        ' Both loops must be at or below 0.1 V. If either is above, nothing is staged or written
        ' and the message below shows both voltages. On success the main form is notified, which
        ' refreshes this form, and its mode menu is updated.
        If volt0 <= 0.1 And volt1 <= 0.1 Then
            Me.UpdateRegisters()
            frmMain.NotifyPropertyChanged("Sierra")
            frmMain.SetModeMenu()

        Else
            MsgBox("Power stage is regulating at:" + vbNewLine + _
                   "Loop 0 Voltage = " + Format(volt0, "0.00 V") + vbNewLine + _
                   "Loop 1 Voltage = " + Format(volt1, "0.00 V") + vbNewLine + vbNewLine + "Please disable power stage before committing changes to hardware.", MsgBoxStyle.Critical)
        End If

    End Sub

    ''' <summary>
    ''' Reloads every control from the stored register values, which discards any edits made since
    ''' the last write or refresh.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()

        'write button error processing
        errWriteButton.SetError(btnWrite, "")
        ' RefreshForm(Control) already resets this text; the line clears the asterisk again after
        ' the write-error icon is cleared.
        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' Polls the selection and the communication state, and sets which controls are enabled.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick

        ' Stopped while it runs and started again at the end, so a slow tick never overlaps the
        ' next one.
        tmrErrorProvider.Stop()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ' set window title based on 7-bit or 8-bit address convention
        If SelectedDeviceIndex <> -1 Then
            ' The 8-bit form doubles the stored address, and PadLeft keeps two hex digits. For
            ' example, address 0x40 shows as 0x80 in 8-bit form and 0x40 in 7-bit form, and
            ' address 5 shows as 0x05.
            If Use8BitAddress Then
                Me.Text = "Phase and Frequency - 0x" + Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Phase and Frequency - 0x" + Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        ' With no device selected, every top-level control is disabled. Otherwise, a message on
        ' any ErrorProvider1 control takes priority over the communication state, and i2cOK is
        ' consulted only when the form has no such message.
        If SelectedDeviceIndex = -1 Then
            'There is no Sierra Device
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        Else
            ' The code below will now disable the write/refresh buttons if <> 1-byte register fields are invalid
            If CheckErrors() Then

                'This is an error, not something the user can remedy by reading registers, just by fixing the error.
                For Each ctrl As Control In Me.Controls
                    ctrl.Enabled = True
                Next

                ' Write stays blocked until every flagged entry is corrected, but Refresh stays
                ' available.
                btnWrite.Enabled = False
                SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")

                btnRefresh.Enabled = True
                SetWarning(btnRefresh, Nothing)

                'Loss of communication with board - disable refresh and writes.
            ElseIf OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then 'red

                For Each ctrl As Control In Me.Controls
                    ctrl.Enabled = True
                Next

                ' Reached only in online mode when the device's i2cOK is 0; then both buttons are
                ' blocked. In offline mode the green branch is taken whatever i2cOK holds.
                btnWrite.Enabled = False
                SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

                btnRefresh.Enabled = False
                SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

            Else 'green

                ' No errors and the link is up: all top-level controls are enabled again.
                For Each ctrl As Control In Me.Controls
                    ctrl.Enabled = True
                Next

                SetWarning(btnWrite, Nothing)

                SetWarning(btnRefresh, Nothing)

            End If
        End If

        tmrErrorProvider.Start()

    End Sub

    ''' <summary>
    ''' Walks every top-level control. The tabError argument is only scratch here; the per-page
    ''' results end up in each TabPage.Tag.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim formError As Boolean = False
        Dim tabError As Boolean = False

        For Each obj As Control In Me.Controls
            CheckErrors(obj, formError, tabError)
        Next

        'Return true if form has error.
        Return formError
    End Function

    ''' <summary>
    ''' Types are compared exactly, so subclasses of these containers are treated as leaves and only
    ''' their own ErrorProvider1 message is checked. The ByRef flags can only ever be set to True,
    ''' never cleared, during the walk.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim nextType As Type = controlItem.GetType()
        If nextType = GetType(TabControl) Then
            Dim nextTabControl As TabControl = controlItem
            For Each nextTabPage As TabPage In nextTabControl.TabPages
                Dim thisTabError As Boolean = False
                ' Each page starts at 0 and is set to 1 only if a control on that page has a
                ' message. A separate flag per page keeps one bad page from marking the others.
                nextTabPage.Tag = 0
                For Each nextTabControlItem As Control In nextTabPage.Controls
                    CheckErrors(nextTabControlItem, formError, thisTabError)
                Next
                If thisTabError Then
                    nextTabPage.Tag = 1
                    tabError = True
                End If
            Next
        ElseIf nextType = GetType(GroupBox) Then
            Dim nextGroupBox As GroupBox = controlItem
            For Each nextGroupBoxItem As Control In nextGroupBox.Controls
                CheckErrors(nextGroupBoxItem, formError, tabError)
            Next
        ElseIf nextType = GetType(Panel) Then
            Dim nextPanel As Panel = controlItem
            ' Hidden panels are skipped, so the power-state entries that POL/Telecom hides cannot
            ' block the write. Disabled group boxes are still checked.
            If nextPanel.Visible Then
                For Each nextPanelItem As Control In nextPanel.Controls
                    CheckErrors(nextPanelItem, formError, tabError)
                Next
            End If
        Else 'all other fields
            ' Any non-empty message counts. Messages on errWriteButton are not seen here, because
            ' only ErrorProvider1 is queried.
            Dim nextString As String = ErrorProvider1.GetError(controlItem)
            If nextString.Length > 0 Then
                tabError = True
                formError = True
            End If
        End If
    End Sub

    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each childControl As Control In controls
            Provider.SetIconPadding(childControl, 5)
            Provider.SetIconAlignment(childControl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, childControl.Controls)
        Next
        'We need to set the padding further for the combo so the icon does not block the dropdown
        Provider.SetIconPadding(cboLoopAFsw, 25)
        ' This runs after the loop at every level of the recursion, so these two combos end at 25
        ' until Load raises them to 30.
        Provider.SetIconPadding(cboLoopBFsw, 25)
    End Sub

    ''' <summary>
    ''' Depth-first: a parent's message is added before its children's. Empty messages are skipped,
    ''' and the list is appended to, never cleared.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, _
        ByVal errors As List(Of String))

        Dim error_string As String

        For Each childControl As Control In controls
            error_string = provider.GetError(childControl)
            If error_string.Length > 0 Then
                errors.Add(error_string)
            End If
            ErrorProviderErrorsList(provider, childControl.Controls, errors)
        Next
    End Sub

    ''' <summary>
    ''' Thin wrappers over ErrorProvider1; passing an empty string to SetError removes the icon.
    ''' </summary>
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub

    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
    End Sub

    Private Sub BuildControlDictionary()

        ' Loop mode, operation mode, both frequency combos and the loop B phase combo have no
        ' entries, because both walkers handle them by name. nudLoopANphMax maps to LP0_NPH_MAX,
        ' but UpdateRegisters writes it as a plain count.
        ControlDictionary.Add(nudLoopANphMax.Name, Sierra.LP0_NPH_MAX)
        ControlDictionary.Add(nudLoopAPS0State.Name, Sierra.LP0_NPH_PS0_MAX)
        ControlDictionary.Add(nudLoopAPS1State.Name, Sierra.LP0_NPH_PS1_MAX)
        ControlDictionary.Add(nudLoopAPS2State.Name, Sierra.LP0_NPH_PS2_MAX)
        ControlDictionary.Add(nudLoopAPS3State.Name, Sierra.LP0_NPH_PS3_MAX)

        ControlDictionary.Add(nudLoopAMaxDutyCycle.Name, Sierra.LP0_DUTY_LIMIT)

        ControlDictionary.Add(nudLoopBPS0State.Name, Sierra.LP1_NPH_PS0_MAX)
        ControlDictionary.Add(nudLoopBPS1State.Name, Sierra.LP1_NPH_PS1_MAX)
        ControlDictionary.Add(nudLoopBPS2State.Name, Sierra.LP1_NPH_PS2_MAX)
        ControlDictionary.Add(nudLoopBPS3State.Name, Sierra.LP1_NPH_PS3_MAX)

        ControlDictionary.Add(nudLoopBMaxDutyCycle.Name, Sierra.LP1_DUTY_LIMIT)

        ControlDictionary.Add(chkLoopBENTracingMode.Name, Sierra.LP1_TRACKING_MODE_ENABLE)

        ControlDictionary.Add(chkAutoPhaseDetect.Name, Sierra.AUTO_PH_DETECT_EN)

        ControlDictionary.Add(chkLoopAUseDoubler.Name, Sierra.LP0_DOUBLER_MODE_N_CFG)
        ControlDictionary.Add(chkLoopBUseDoubler.Name, Sierra.LP1_DOUBLER_MODE_N_CFG)

    End Sub

    Private Sub btnPinoutDiagram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPinoutDiagram.Click
        ' Created lazily and kept, so the window survives being closed and shown again.
        If frmPinoutDiagram Is Nothing Then
            frmPinoutDiagram = New SierraPinoutDiagram
        End If

        If frmPinoutDiagram.Visible Then
            frmPinoutDiagram.BringToFront()
        Else
            frmPinoutDiagram.Show()
        End If

        ' The picture is chosen again on every click, so it follows device changes; a part number
        ' with no case clears it.
        Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber
            Case "XDPE12254A"
                frmPinoutDiagram.PictureBox1.Image = My.Resources.XDPE12254A

            Case "XDPE12250A"
                frmPinoutDiagram.PictureBox1.Image = My.Resources.XDPE12250A

            Case "XDPE12283A"
                frmPinoutDiagram.PictureBox1.Image = My.Resources.XDPE12283A

            Case "XDPE12284A"
                frmPinoutDiagram.PictureBox1.Image = My.Resources.XDPE12284A

            Case "XDPE12286A"
                frmPinoutDiagram.PictureBox1.Image = My.Resources.XDPE12286A

            Case Else
                frmPinoutDiagram.PictureBox1.Image = Nothing

        End Select
    End Sub

    ''' <summary>
    ''' Each mode text reads "A + B": A caps loop A's phase count, and the loop B list gets
    ''' "Disabled" followed by "1" through "B". Because of this layout, cboLoopBNphMax.SelectedIndex
    ''' equals the loop B phase count everywhere in this form. For example, "5 + 3" sets the maximum
    ''' to 5 and offers Disabled, 1, 2 and 3, and choosing "2" gives index 2.
    ''' </summary>
    Private Sub cboLoopMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopMode.SelectedIndexChanged
        Dim errString As String = ""
        ' The list is rebuilt from scratch, and every case leaves "Disabled" selected, so a mode
        ' change always restarts loop B at zero phases.
        cboLoopBNphMax.Items.Clear()

        Select Case cboLoopMode.SelectedItem.ToString
            Case "8 + 0"
                ' If the current value is above the new Maximum, NumericUpDown pulls it down,
                ' which raises ValueChanged.
                nudLoopANphMax.Maximum = 8
                cboLoopBNphMax.Items.Add("Disabled")
                cboLoopBNphMax.Text = "Disabled"
                cboLoopBNphMax.SelectedIndex = 0
                ' Modes with zero loop B phases disable the whole loop B group.
                grpLoopB.Enabled = False

            Case "7 + 1"
                nudLoopANphMax.Maximum = 7
                cboLoopBNphMax.Items.Add("Disabled")
                cboLoopBNphMax.Items.Add("1")
                cboLoopBNphMax.Text = "Disabled"
                cboLoopBNphMax.SelectedIndex = 0
                grpLoopB.Enabled = True

            Case "6 + 2"
                nudLoopANphMax.Maximum = 6
                cboLoopBNphMax.Items.Add("Disabled")
                cboLoopBNphMax.Items.Add("1")
                cboLoopBNphMax.Items.Add("2")
                cboLoopBNphMax.Text = "Disabled"
                cboLoopBNphMax.SelectedIndex = 0
                grpLoopB.Enabled = True

            Case "5 + 3"
                nudLoopANphMax.Maximum = 5
                cboLoopBNphMax.Items.Add("Disabled")
                cboLoopBNphMax.Items.Add("1")
                cboLoopBNphMax.Items.Add("2")
                cboLoopBNphMax.Items.Add("3")
                cboLoopBNphMax.Text = "Disabled"
                cboLoopBNphMax.SelectedIndex = 0
                grpLoopB.Enabled = True

            Case "4 + 4"
                nudLoopANphMax.Maximum = 4
                cboLoopBNphMax.Items.Add("Disabled")
                cboLoopBNphMax.Items.Add("1")
                cboLoopBNphMax.Items.Add("2")
                cboLoopBNphMax.Items.Add("3")
                cboLoopBNphMax.Items.Add("4")
                cboLoopBNphMax.Text = "Disabled"
                cboLoopBNphMax.SelectedIndex = 0
                grpLoopB.Enabled = True

            Case "5 + 0"
                nudLoopANphMax.Maximum = 5
                cboLoopBNphMax.Items.Add("Disabled")
                cboLoopBNphMax.Text = "Disabled"
                cboLoopBNphMax.SelectedIndex = 0
                grpLoopB.Enabled = False

            Case "4 + 1"
                nudLoopANphMax.Maximum = 4
                cboLoopBNphMax.Items.Add("Disabled")
                cboLoopBNphMax.Items.Add("1")
                cboLoopBNphMax.Text = "Disabled"
                cboLoopBNphMax.SelectedIndex = 0
                grpLoopB.Enabled = True

            Case "3 + 2"
                nudLoopANphMax.Maximum = 3
                cboLoopBNphMax.Items.Add("Disabled")
                cboLoopBNphMax.Items.Add("1")
                cboLoopBNphMax.Items.Add("2")
                cboLoopBNphMax.Text = "Disabled"
                cboLoopBNphMax.SelectedIndex = 0
                grpLoopB.Enabled = True

            Case "3 + 1"
                nudLoopANphMax.Maximum = 3
                cboLoopBNphMax.Items.Add("Disabled")
                cboLoopBNphMax.Items.Add("1")

                cboLoopBNphMax.Text = "Disabled"
                cboLoopBNphMax.SelectedIndex = 0
                grpLoopB.Enabled = True

            ' Unrecognised text falls back to 8 phases with loop B off, clears any pinout picture,
            ' and leaves a message on the mode combo.
            Case Else
                nudLoopANphMax.Maximum = 8
                cboLoopBNphMax.Items.Add("Disabled")
                cboLoopBNphMax.Text = "Disabled"
                cboLoopBNphMax.SelectedIndex = 0
                If frmPinoutDiagram IsNot Nothing Then frmPinoutDiagram.PictureBox1.Image = Nothing
                errString = "select a loop mode"
                grpLoopB.Enabled = False

        End Select

        ' errString is non-empty only from the fallback case, so a valid mode clears any earlier
        ' message.
        SetError(cboLoopMode, errString)

        ' Called directly, because when the Maximum did not clamp the value no ValueChanged event
        ' fires, and the phase check and loop A frequency list still need to reflect the new mode.
        nudLoopANphMax_ValueChanged(nudLoopANphMax, Nothing)

        ' Every edit handler adds this asterisk, and a refresh removes it.
        btnWrite.Text = "Write to device*"

    End Sub
    
    Private Sub cboOperationMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOperationMode.SelectedIndexChanged

        If cboOperationMode.SelectedIndex <> -1 Then
            SetError(cboOperationMode, "")
            ' POL/Telecom hides both power-state panels. CheckErrors then ignores them, and
            ' UpdateRegisters fills them from the loop phase counts before writing. With nothing
            ' selected, visibility is left unchanged.
            If cboOperationMode.SelectedItem.ToString = "POL/Telecom" Then
                pnlLoopAPsState.Visible = False
                pnlLoopBPsState.Visible = False
            Else
                pnlLoopAPsState.Visible = True
                pnlLoopBPsState.Visible = True
            End If
        End If
        btnWrite.Text = "Write to device*"
    End Sub



    ''' <summary>
    ''' Besides the control's own event, cboLoopMode_SelectedIndexChanged calls this with Nothing as
    ''' the event arguments. It does nothing before Load finishes or while no loop mode is selected.
    ''' </summary>
    Private Sub nudLoopANphMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopANphMax.ValueChanged

        Dim errString As String = ""
        Dim sourceContrl As NumericUpDown = sender

        If formLoaded Then
            If cboLoopMode.SelectedIndex <> -1 Then
                ' The frequency code comes from the stored LP0_OSRATE, not from the combo's
                ' current pick, so changing the phase count selects the stored frequency again or
                ' leaves nothing selected.
                Dim loop0MaxPhases As Integer = nudLoopANphMax.Value
                Dim Loop0Fsw As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_OSRATE)

                'Verify valid input
                If nudLoopANphMax.Value > 0 And nudLoopANphMax.Value < 9 Then

                    'load Fsw list
                    cboLoopAFsw.Items.Clear()
                    ' The phase range of 1 to 8 checked above keeps the table index, 8 minus the
                    ' phase count, within 0 to 7.
                    For Each x As Integer In SierraFswList(8 - loop0MaxPhases).Values
                        cboLoopAFsw.Items.Add(x)
                    Next

                    Dim index As Integer
                    Try
                        ' The combo items are the dictionary values in enumeration order, and
                        ' Keys.ToArray uses the same order, so a key's position is its item's
                        ' index. For example, if the stored code is the third key, the third
                        ' frequency is selected.
                        index = Array.IndexOf(SierraFswList(8 - loop0MaxPhases).Keys.ToArray(), Loop0Fsw)
                        If index = -1 Then
                            cboLoopAFsw.Text = ""
                            errString = "Select a switching frequency"
                        Else
                            errString = ""
                        End If

                    Catch ex As Exception
                        index = -1
                        errString = "Select a switching frequency"
                    End Try
                    ' Setting SelectedIndex raises cboLoopFsw_SelectedIndexChanged, which posts
                    ' its own message; the SetError calls below run after it and decide what
                    ' message remains.
                    cboLoopAFsw.SelectedIndex = index

                Else
                    errString = "Valid phase numbers are 1 - 8"
                End If

                ' The loop A frequency combo is disabled when LP0_FORCE_DUTY_EN is 1, and a
                ' disabled combo carries no message.
                If cboLoopAFsw.Enabled Then
                    SetError(cboLoopAFsw, errString)
                Else
                    SetError(cboLoopAFsw, "")
                End If

                btnWrite.Text = "Write to device*"

                ' Cleared so the mode check below is not affected by the frequency result.
                errString = ""

                ' The number before "+" caps loop A. For example, mode "4 + 1" with 5 phases gives
                ' "valid number of phases <= 4". Modes with the same first number share a case,
                ' and an unmatched mode adds no message.
                Select Case cboLoopMode.SelectedItem.ToString
                    Case "8 + 0"
                        If nudLoopANphMax.Value <= 8 Then
                        Else
                            errString = "valid number of phases <= 8"
                        End If
                    Case "7 + 1"
                        If nudLoopANphMax.Value <= 7 Then
                        Else
                            errString = "valid number of phases <= 7"
                        End If
                    Case "6 + 2"
                        If nudLoopANphMax.Value <= 6 Then
                        Else
                            errString = "valid number of phases <= 6"
                        End If
                    Case "5 + 3"
                        If nudLoopANphMax.Value <= 5 Then
                        Else
                            errString = "valid number of phases <= 5"
                        End If
                    Case "4 + 4", "4 + 1"
                        If nudLoopANphMax.Value <= 4 Then
                        Else
                            errString = "valid number of phases <= 4"
                        End If
                    Case "3 + 2", "3 + 1"
                        If nudLoopANphMax.Value <= 3 Then
                        Else
                            errString = "valid number of phases <= 3"
                        End If

                    Case Else
                        errString = ""

                End Select

                SetError(nudLoopANphMax, errString)
                ' The power-state chain depends on loop A's phase count, so it is checked again
                ' whenever that count changes.
                CheckLoopAPsSettings()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Each power-state limit must be non-zero and no larger than the level above it: PS0 against
    ''' the loop's phase count, then PS1 against PS0, and so on. For example, with 6 phases, PS0 of
    ''' 4 and PS1 of 5, PS1 is flagged with "&lt;= 4". Each level is compared only with its
    ''' neighbour, not with the phase count.
    ''' </summary>
    Private Sub CheckLoopAPsSettings()
        If nudLoopAPS0State.Value = 0 Or nudLoopAPS0State.Value > nudLoopANphMax.Value Then
            SetError(nudLoopAPS0State, "Valid PS0 is >= 1 or <= " + nudLoopANphMax.Value.ToString)
        Else
            SetError(nudLoopAPS0State, "")
        End If

        If nudLoopAPS1State.Value = 0 Or nudLoopAPS1State.Value > nudLoopAPS0State.Value Then
            SetError(nudLoopAPS1State, "Valid PS1 >= 1 or <= " + nudLoopAPS0State.Value.ToString)
        Else
            SetError(nudLoopAPS1State, "")
        End If

        If nudLoopAPS2State.Value = 0 Or nudLoopAPS2State.Value > nudLoopAPS1State.Value Then
            SetError(nudLoopAPS2State, "Valid PS2 >= 1 or <= " + nudLoopAPS1State.Value.ToString)
        Else
            SetError(nudLoopAPS2State, "")
        End If

        If nudLoopAPS3State.Value = 0 Or nudLoopAPS3State.Value > nudLoopAPS2State.Value Then
            SetError(nudLoopAPS3State, "Valid PS3 >= 1 or <= " + nudLoopAPS2State.Value.ToString)
        Else
            SetError(nudLoopAPS3State, "")
        End If
    End Sub

    Private Sub cboLoopBNphMax_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBNphMax.SelectedIndexChanged
        Dim errString As String = ""

        ' Holds the stored LP1_NPH_MAX value.
        Dim LoopBTotalPh As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX)

        ' The selected index is the loop B phase count, and index 0 is "Disabled".
        If cboLoopBNphMax.SelectedIndex > 0 Then
            cboLoopBFsw.Items.Clear()
            Dim maxPhase As Integer = cboLoopBNphMax.SelectedIndex
            Dim Loop1Fsw As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_OSRATE)
            Dim index As Integer = -1

            ' Loop B has frequency lists only for 1 to 4 phases. This uses the same key-position
            ' lookup as loop A, starting from the stored LP1_OSRATE.
            If maxPhase >= 1 And maxPhase <= 4 Then
                pnlLoopBPsState.Enabled = True
                'load Fsw list
                For Each x As Integer In SierraFswList(8 - maxPhase).Values
                    cboLoopBFsw.Items.Add(x)
                Next
                Try

                    index = Array.IndexOf(SierraFswList(8 - maxPhase).Keys.ToArray(), Loop1Fsw)
                    If index = -1 Then
                        cboLoopBFsw.Text = ""
                        errString = "Select a switching frequency"
                    Else
                        errString = ""
                    End If

                Catch ex As Exception
                    index = -1
                    errString = "Select a switching frequency"
                End Try

                cboLoopBFsw.SelectedIndex = index
                    
            End If

            ' The frequency message is shown only while the loop B group is enabled.
            If cboLoopBNphMax.SelectedIndex > 0 And grpLoopB.Enabled Then
                SetError(cboLoopBFsw, errString)
            Else
                SetError(cboLoopBFsw, "")
            End If

        Else
            ' Disabled or no selection: the power-state panel is switched off and all loop B
            ' power-state and frequency messages are cleared.
            pnlLoopBPsState.Enabled = False
            SetError(nudLoopBPS0State, "")
            SetError(nudLoopBPS1State, "")
            SetError(nudLoopBPS2State, "")
            SetError(nudLoopBPS3State, "")
            SetError(cboLoopBFsw, "")
        End If

        ' Final pass. No selection asks for a phase setting; "Disabled" switches off the frequency
        ' panel; a count of 1 or more enables the loop B frequency, duty and tracking controls and
        ' checks the power-state chain.
        If cboLoopBNphMax.SelectedIndex = -1 Then
            errString = "Select a phase setting"
            SetError(cboLoopBNphMax, errString)
        ElseIf cboLoopBNphMax.SelectedIndex = 0 Then
            pnlLoopBPsState.Enabled = False
            pnlLoopBFsw.Enabled = False
            errString = ""
            SetError(cboLoopBNphMax, errString)
        Else
            pnlLoopBFsw.Enabled = True
            cboLoopBFsw.Enabled = True
            nudLoopBMaxDutyCycle.Enabled = True
            chkLoopBENTracingMode.Enabled = True
            CheckLoopBPsSettings()
            If cboLoopBNphMax.SelectedIndex = 0 Then
                SetError(cboLoopBFsw, "")
            End If
        End If

        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' Shared by both frequency combos. An empty selection blanks the text and asks for a
    ''' frequency; any selection clears the message.
    ''' </summary>
    Private Sub cboLoopFsw_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBFsw.SelectedIndexChanged, cboLoopAFsw.SelectedIndexChanged
        Dim errString As String = ""
        Dim sourceCtrl As ComboBox = sender
        Dim sName As String = sourceCtrl.Name
        If sourceCtrl.SelectedIndex = -1 Then
            errString = "Select a switching frequency"
            sourceCtrl.Text = ""
        Else
            errString = ""
        End If
        SetError(sourceCtrl, errString)
        btnWrite.Text = "Write to device*"

    End Sub

    ''' <summary>
    ''' Shared by the duty-limit boxes and the check boxes. It only marks the write button, and only
    ''' after Load.
    ''' </summary>
    Private Sub nudLoopAMaxDutyCycle_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBMaxDutyCycle.ValueChanged, nudLoopAMaxDutyCycle.ValueChanged, chkLoopBENTracingMode.CheckedChanged, chkLoopBUseDoubler.CheckedChanged, chkLoopAUseDoubler.CheckedChanged, chkAutoPhaseDetect.CheckedChanged
        If formLoaded Then
            btnWrite.Text = "Write to device*"
        End If


    End Sub

    Private Sub nud_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAMaxDutyCycle.Leave, nudLoopANphMax.Leave, nudLoopBMaxDutyCycle.Leave
        Dim local As NumericUpDown = sender
        ' The child control at index 1 holds the typed text. If the user leaves it empty, it is
        ' filled again from Value using DecimalPlaces digits. For example, with 2 places the
        ' format is "0.00" and a Value of 1.5 shows as "1.50".
        If local.Controls.Item(1).Text = "" Then
            local.Controls.Item(1).Text = Format(local.Value, "0.".PadRight(2 + local.DecimalPlaces, "0"))
        End If
    End Sub

    ''' <summary>
    ''' Same chain as loop A, except that PS0 is bounded by the loop B combo index. An index of 0 or
    ''' -1 clears all four messages instead of checking.
    ''' </summary>
    Private Sub CheckLoopBPsSettings()
        Dim NphMax As Integer = cboLoopBNphMax.SelectedIndex

        If NphMax > 0 Then
            If nudLoopBPS0State.Value = 0 Or nudLoopBPS0State.Value > NphMax Then
                SetError(nudLoopBPS0State, "Valid PS0  >= 1 or <= " + cboLoopBNphMax.SelectedIndex.ToString)
            Else
                SetError(nudLoopBPS0State, "")
            End If

            If nudLoopBPS1State.Value = 0 Or nudLoopBPS1State.Value > nudLoopBPS0State.Value Then
                SetError(nudLoopBPS1State, "Valid PS1 >= 1 or <= " + nudLoopBPS0State.Value.ToString)
            Else
                SetError(nudLoopBPS1State, "")
            End If

            If nudLoopBPS2State.Value = 0 Or nudLoopBPS2State.Value > nudLoopBPS1State.Value Then
                SetError(nudLoopBPS2State, "Valid PS2 >= 1 or <= " + nudLoopBPS1State.Value.ToString)

            Else
                SetError(nudLoopBPS2State, "")
            End If
            If nudLoopBPS3State.Value = 0 Or nudLoopBPS3State.Value > nudLoopBPS2State.Value Then
                SetError(nudLoopBPS3State, "Valid PS3 >= 1 or <= " + nudLoopBPS2State.Value.ToString)
            Else
                SetError(nudLoopBPS3State, "")
            End If
        Else
            SetError(nudLoopBPS0State, "")
            SetError(nudLoopBPS1State, "")
            SetError(nudLoopBPS2State, "")
            SetError(nudLoopBPS3State, "")

        End If
    End Sub

    ''' <summary>
    ''' Any single level change checks the whole chain again, because each level bounds the next
    ''' one.
    ''' </summary>
    Private Sub nudLoopAPowerState_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAPS0State.ValueChanged, nudLoopAPS1State.ValueChanged, nudLoopAPS2State.ValueChanged, nudLoopAPS3State.ValueChanged
        If formLoaded Then
            CheckLoopAPsSettings()
            btnWrite.Text = "Write to device*"
        End If

    End Sub

    Private Sub nudLoopBPowerState_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBPS0State.ValueChanged, nudLoopBPS1State.ValueChanged, nudLoopBPS2State.ValueChanged, nudLoopBPS3State.ValueChanged
        ' Skipped while loop B is "Disabled", where RefreshForm sets all four values to 0. An
        ' index of -1 still passes, and CheckLoopBPsSettings then clears the messages.
        If formLoaded And cboLoopBNphMax.SelectedIndex <> 0 Then
            CheckLoopBPsSettings()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the whole window from stored register values. It sets the title, the part-specific
    ''' loop mode and operation mode lists, and loop A's phase count, then walks every control
    ''' through RefreshForm(Control), and finally applies the loop B disabled or enabled state.
    ''' </summary>
    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        'Get Power Levels
        Dim Nph_Adj As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.BOND_OPTION_TRIM) Mod 2
        ' The LOOP_MODE code chooses which loop mode item is selected below; the two phase maxima
        ' come from their own registers.
        Dim loopMode As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LOOP_MODE)
        Dim loop0MaxPhases As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_NPH_MAX)
        Dim loop1MaxPhases As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX)

        'Set Window TItle based 7-bit or 8-bit address convention
        If Use8BitAddress Then
            Me.Text = "Phase and Frequency - 0x" + Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
        Else
            Me.Text = "Phase and Frequency - 0x" + Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        End If


        ' A non-zero Integer counts as True here, and the part cases below overwrite this setting
        ' for every code they handle.
        If loop1MaxPhases Then
            grpLoopB.Enabled = True
        Else
            grpLoopB.Enabled = False
        End If

        ' Clearing both combos resets their selection to -1 before the part-specific lists are
        ' built.
        cboLoopMode.Items.Clear()
        cboLoopBNphMax.Items.Clear()

        'Add Loop Mode Options
        Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber

            ' Part-number cases turn LOOP_MODE codes into mode items, the reverse of
            ' UpdateRegisters. This first part offers only "4 + 1" and accepts only code 4.
            Case "XDPE12254A"
                cboLoopMode.Items.Add("4 + 1")
                If loopMode = 4 Then
                    nudLoopANphMax.Maximum = 4
                    cboLoopBNphMax.Items.Add("Disabled")
                    cboLoopBNphMax.Items.Add("1")
                    ' Setting SelectedIndex raises cboLoopMode_SelectedIndexChanged. That handler
                    ' rebuilds the loop B list with the same items and selects "Disabled", so the
                    ' stored loop B count is applied later by SetValue.
                    cboLoopMode.SelectedIndex = 0
                    grpLoopA.Enabled = True
                    grpLoopB.Enabled = True
                Else
                    nudLoopANphMax.Maximum = 1
                    SetError(cboLoopMode, "Select a valid item")
                    cboLoopBNphMax.Items.Add("Disabled")
                    cboLoopBNphMax.SelectedIndex = 0
                    cboLoopMode.SelectedIndex = -1
                    grpLoopA.Enabled = False
                    grpLoopB.Enabled = False
                End If

            ' Three-mode part: code 6 is "5 + 0", code 7 is "4 + 1" and code 3 is "3 + 2".
            Case "XDPE12250A"
                cboLoopMode.Items.Add("5 + 0")
                cboLoopMode.Items.Add("4 + 1")
                cboLoopMode.Items.Add("3 + 2")
                Select Case loopMode
                    Case 6
                        nudLoopANphMax.Maximum = 5
                        cboLoopBNphMax.Items.Add("Disabled")
                        cboLoopMode.SelectedIndex = 0
                        grpLoopA.Enabled = True
                        grpLoopB.Enabled = False

                    Case 7
                        nudLoopANphMax.Maximum = 4
                        cboLoopBNphMax.Items.Add("Disabled")
                        cboLoopBNphMax.Items.Add("1")
                        cboLoopMode.SelectedIndex = 1
                        grpLoopA.Enabled = True
                        grpLoopB.Enabled = True

                    Case 3
                        nudLoopANphMax.Maximum = 3
                        cboLoopBNphMax.Items.Add("Disabled")
                        cboLoopBNphMax.Items.Add("1")
                        cboLoopBNphMax.Items.Add("2")
                        cboLoopMode.SelectedIndex = 2
                        grpLoopA.Enabled = True
                        grpLoopB.Enabled = True

                    ' An unknown code leaves no mode selected, caps loop A at 1 and disables both
                    ' loop groups until the user picks a mode.
                    Case Else
                        cboLoopMode.SelectedIndex = -1
                        SetError(cboLoopMode, "Select a valid item")
                        cboLoopBNphMax.Items.Add("Disabled")
                        cboLoopBNphMax.SelectedIndex = 0
                        nudLoopANphMax.Maximum = 1
                        grpLoopA.Enabled = False
                        grpLoopB.Enabled = False

                End Select

            ' Every other part: code 1 is "8 + 0", 4 is "7 + 1", 0 is "6 + 2", 5 is "5 + 3" and 2
            ' is "4 + 4"; any other code falls through to the unselected state.
            Case Else
                cboLoopMode.Items.Add("8 + 0")
                cboLoopMode.Items.Add("7 + 1")
                cboLoopMode.Items.Add("6 + 2")
                cboLoopMode.Items.Add("5 + 3")
                cboLoopMode.Items.Add("4 + 4")
                Select Case loopMode
                    Case 1
                        nudLoopANphMax.Maximum = 8
                        cboLoopBNphMax.Items.Add("Disabled")
                        cboLoopMode.SelectedIndex = 0
                        grpLoopA.Enabled = True
                        grpLoopB.Enabled = False
                    Case 4
                        nudLoopANphMax.Maximum = 7
                        cboLoopBNphMax.Items.Add("Disabled")
                        cboLoopBNphMax.Items.Add("1")
                        cboLoopMode.SelectedIndex = 1
                        grpLoopA.Enabled = True
                        grpLoopB.Enabled = True
                    Case 0
                        nudLoopANphMax.Maximum = 6
                        cboLoopBNphMax.Items.Add("Disabled")
                        cboLoopBNphMax.Items.Add("1")
                        cboLoopBNphMax.Items.Add("2")
                        cboLoopMode.SelectedIndex = 2
                        grpLoopA.Enabled = True
                        grpLoopB.Enabled = True

                    Case 5
                        nudLoopANphMax.Maximum = 5
                        cboLoopBNphMax.Items.Add("Disabled")
                        cboLoopBNphMax.Items.Add("1")
                        cboLoopBNphMax.Items.Add("2")
                        cboLoopBNphMax.Items.Add("3")
                        cboLoopMode.SelectedIndex = 3
                        grpLoopA.Enabled = True
                        grpLoopB.Enabled = True
                    Case 2
                        nudLoopANphMax.Maximum = 4
                        cboLoopBNphMax.Items.Add("Disabled")
                        cboLoopBNphMax.Items.Add("1")
                        cboLoopBNphMax.Items.Add("2")
                        cboLoopBNphMax.Items.Add("3")
                        cboLoopBNphMax.Items.Add("4")
                        cboLoopMode.SelectedIndex = 4
                        grpLoopA.Enabled = True
                        grpLoopB.Enabled = True

                    Case Else
                        cboLoopMode.SelectedIndex = -1
                        SetError(cboLoopMode, "Select a valid item")
                        cboLoopBNphMax.Items.Add("Disabled")
                        cboLoopBNphMax.SelectedIndex = 0
                        nudLoopANphMax.Maximum = 1
                        grpLoopA.Enabled = False
                        grpLoopB.Enabled = False

                End Select

        End Select

        ' set combo text for operation mode
        Dim intelModeEn As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.SVI2_ENABLE_CFG)
        Dim pwmVidModeEn As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PWM_VID_EN)
        Dim spareCfg5Upper2Bits As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_SPARE_CFG5), 16)
        ' Only the first two characters of the 16-character string are compared; UpdateRegisters
        ' keeps the remaining 14.
        spareCfg5Upper2Bits = spareCfg5Upper2Bits.Substring(0, 2)
        cboOperationMode.Items.Clear()
        ' The operation mode comes from SVI2_ENABLE_CFG, PWM_VID_EN and the first two characters
        ' of the 16-character binary string of LP0_SPARE_CFG5. 0/0/"00" is Intel, 1/0/"00" is LANLETRA
        ' SVI2, 1/1/"00" is PWM-VID and 0/0/"01" is POL/Telecom. Any other mix leaves no selection
        ' and an error. UpdateRegisters writes the same combinations.
        Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber
            ' The first part case offers four operation modes, the second case three, and every
            ' other part two. A register combination not offered for the part leaves no selection.
            Case "XDPE12286A"
                cboOperationMode.Items.Add("Intel")
                cboOperationMode.Items.Add("LANLETRA SVI2")
                cboOperationMode.Items.Add("PWM-VID")
                cboOperationMode.Items.Add("POL/Telecom")
                If intelModeEn = 0 And pwmVidModeEn = 0 And spareCfg5Upper2Bits = "00" Then
                    cboOperationMode.SelectedIndex = 0
                ElseIf intelModeEn = 1 And pwmVidModeEn = 0 And spareCfg5Upper2Bits = "00" Then
                    cboOperationMode.SelectedIndex = 1
                ElseIf intelModeEn = 1 And pwmVidModeEn = 1 And spareCfg5Upper2Bits = "00" Then
                    cboOperationMode.SelectedIndex = 2
                ElseIf intelModeEn = 0 And pwmVidModeEn = 0 And spareCfg5Upper2Bits = "01" Then
                    cboOperationMode.SelectedIndex = 3
                Else
                    cboOperationMode.SelectedIndex = -1
                    SetError(cboOperationMode, "Select an operation mode")
                End If

            Case "XDPE12283A"
                cboOperationMode.Items.Add("LANLETRA SVI2")
                cboOperationMode.Items.Add("PWM-VID")
                cboOperationMode.Items.Add("POL/Telecom")
                If intelModeEn = 1 And pwmVidModeEn = 0 And spareCfg5Upper2Bits = "00" Then
                    cboOperationMode.SelectedIndex = 0
                ElseIf intelModeEn = 1 And pwmVidModeEn = 1 And spareCfg5Upper2Bits = "00" Then
                    cboOperationMode.SelectedIndex = 1
                ElseIf intelModeEn = 0 And pwmVidModeEn = 0 And spareCfg5Upper2Bits = "01" Then
                    cboOperationMode.SelectedIndex = 2
                Else
                    cboOperationMode.SelectedIndex = -1
                    SetError(cboOperationMode, "Select an operation mode")
                End If

            Case Else
                cboOperationMode.Items.Add("Intel")
                cboOperationMode.Items.Add("POL/Telecom")
                If intelModeEn = 0 And pwmVidModeEn = 0 And spareCfg5Upper2Bits = "00" Then
                    cboOperationMode.SelectedIndex = 0
                ElseIf intelModeEn = 0 And pwmVidModeEn = 0 And spareCfg5Upper2Bits = "01" Then
                    cboOperationMode.SelectedIndex = 1
                Else
                    cboOperationMode.SelectedIndex = -1
                    SetError(cboOperationMode, "Select an operation mode")
                End If

        End Select

        ' The panel visibility is also applied directly here, alongside the selection made above.
        If cboOperationMode.SelectedIndex <> -1 Then
            If cboOperationMode.SelectedItem.ToString = "POL/Telecom" Then
                pnlLoopAPsState.Visible = False
                pnlLoopBPsState.Visible = False
            Else
                pnlLoopAPsState.Visible = True
                pnlLoopBPsState.Visible = True
            End If
        End If


        'Update Maximum Values for Phase control
        If loop0MaxPhases > nudLoopANphMax.Maximum Then 'error state
            ' The stored count is clamped into the loop A range. For example, 8 under "6 + 2"
            ' (Maximum 6) shows as 6, and 0 shows as 1, the lowest count the phase check accepts.
            loop0MaxPhases = nudLoopANphMax.Maximum
        ElseIf loop0MaxPhases = 0 Then
            loop0MaxPhases = 1
        End If
        'Update Loop 0 Controls
        SetValue(nudLoopANphMax, loop0MaxPhases)


        'Update Loop 1 Controls
        Dim errString As String = SetValue(cboLoopBNphMax, loop1MaxPhases)
        ' The string that SetValue returns is shown as the loop B combo's message; an empty one
        ' clears it.
        SetError(cboLoopBNphMax, errString)


        ' Runs after the loop mode and loop B count are set, because the loop B cases in
        ' RefreshForm(Control) read cboLoopBNphMax.SelectedIndex.
        For Each CHILD As Control In Me.Controls
            RefreshForm(CHILD)
        Next

        ' Disabled loop B: the frequency, duty and tracking controls are switched off and the four
        ' power-state values are set to 0, which nudLoopBPowerState_ValueChanged ignores in this
        ' state.
        If cboLoopBNphMax.SelectedIndex = 0 Then
            pnlLoopBPsState.Enabled = False
            cboLoopBFsw.Enabled = False
            nudLoopBMaxDutyCycle.Enabled = False
            chkLoopBENTracingMode.Enabled = False
            SetValue(nudLoopBPS0State, 0)
            SetValue(nudLoopBPS1State, 0)
            SetValue(nudLoopBPS2State, 0)
            SetValue(nudLoopBPS3State, 0)
            ' Stages the same constant that UpdateRegisters writes to this register when loop B is
            ' disabled.
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_XV_VADDR_BASE, &HE)
        Else
            pnlLoopBPsState.Enabled = True
            cboLoopBFsw.Enabled = True
            nudLoopBMaxDutyCycle.Enabled = True
            chkLoopBENTracingMode.Enabled = True
            ' When LP1_FORCE_DUTY_EN is 1, the loop B frequency combo stays locked; loop A gets
            ' the same treatment at the end of RefreshForm(Control).
            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_FORCE_DUTY_EN) = 1 Then
                cboLoopBFsw.Enabled = False
            Else
                cboLoopBFsw.Enabled = True
            End If

        End If

     
    End Sub

    ''' <summary>
    ''' Containers are walked recursively, panels included whatever their visibility, unlike
    ''' CheckErrors; each leaf control is filled from its register. The Try covers one control at a
    ''' time, so a failure shows its message box and the caller goes on to the next sibling.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        Dim parentTabControl As TabControl
        Dim parentTabPage As TabPage
        Dim parentGroupBox As GroupBox
        Dim parentPanel As Panel
        Dim chkCtrl As CheckBox
        Dim nudCtrl As NumericUpDown
        Dim cboCtrl As ComboBox
        Dim tbCtrl As TextBox
        Dim r As RegisterClass
        Dim Loop0MaxPhases As Integer
        Dim Loop1MaxPhases As Integer
        Dim Nph_Adj As Integer
        Dim NphLoopMode As Integer
        Loop0MaxPhases = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX)
        Loop1MaxPhases = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX)
        Nph_Adj = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.BOND_OPTION_TRIM) Mod 2
        NphLoopMode = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LOOP_MODE)
        Try

            Dim nextType As Type = controlItem.GetType()
            If nextType = GetType(TabControl) Then
                parentTabControl = controlItem
                For Each childTabPage As TabPage In parentTabControl.TabPages
                    For Each childControl As Control In childTabPage.Controls
                        RefreshForm(childControl)
                    Next
                Next

            ElseIf nextType = GetType(GroupBox) Then
                parentGroupBox = controlItem
                For Each childControl As Control In parentGroupBox.Controls
                    RefreshForm(childControl)
                Next

            ElseIf nextType = GetType(Panel) Then
                parentPanel = controlItem
                For Each childControl As Control In parentPanel.Controls
                    RefreshForm(childControl)
                Next

            ElseIf nextType = GetType(CheckBox) Then
                r = ControlDictionary(controlItem.Name)
                chkCtrl = controlItem
                Select Case controlItem.Name
                    Case chkLoopAUseDoubler.Name, chkLoopBUseDoubler.Name
                        ' The doubler boxes are inverted: they are checked when the register reads
                        ' 0, and UpdateRegisters writes the inverse back.
                        chkCtrl.Checked = Not Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, r))
                    Case Else
                        chkCtrl.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, r))
                End Select


            ElseIf nextType = GetType(NumericUpDown) Then
                r = ControlDictionary(controlItem.Name)
                nudCtrl = controlItem
                ' Range and step come from the register description. The displayed value is raw ×
                ' Delta + Offset; for example, raw 40 with Delta 0.5 and Offset 10 shows as 30.
                nudCtrl.Minimum = r.Min
                nudCtrl.Increment = r.Delta
                ' nudLoopANphMax gets its Maximum from the loop mode and its value from the clamp
                ' in RefreshForm, so both are left alone here.
                If controlItem.Name <> nudLoopANphMax.Name Then 'Prevents the Max being set below the control value and changing settings
                    Try
                        nudCtrl.Maximum = r.Max
                        SetValue(nudCtrl, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, r) * r.Delta + r.Offset)
                    Catch ex As Exception
                        ' If setting Maximum or the value throws, the box shows its Maximum and a
                        ' message saying the register exceeds it.
                        SetValue(nudCtrl, nudCtrl.Maximum)
                        SetError(nudCtrl, "register value exceeds the maximum")
                    End Try
                End If

            ElseIf nextType = GetType(ComboBox) Then
                Select Case controlItem.Name
                    ' Both are filled in RefreshForm, so nothing is done for them here.
                    Case cboLoopMode.Name
                        'Nop

                    Case cboOperationMode.Name
                        'Nop, handled by cboOperationMode.SelectedIndexChanged

                    Case cboLoopAFsw.Name
                        ' Loop A lists frequencies for 1 to 8 phases, from the stored LP0_NPH_MAX.
                        cboLoopAFsw.Items.Clear()
                        Loop0MaxPhases = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_NPH_MAX)
                        Dim Loop0Fsw As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_OSRATE)
                        Dim index As Integer = -1

                        If Loop0MaxPhases >= 1 And Loop0MaxPhases <= 8 Then

                            'load Fsw list
                            For Each x As Integer In SierraFswList(8 - Loop0MaxPhases).Values
                                Me.cboLoopAFsw.Items.Add(x)
                            Next
                            Try

                                ' Item(code) throws KeyNotFoundException for a code not in the
                                ' table, which leaves the combo unselected. FindString selects the
                                ' first item whose text starts with the looked-up value.
                                Dim Freq As Integer = SierraFswList(8 - Loop0MaxPhases).Item(Loop0Fsw)
                                index = cboLoopAFsw.FindString(Freq)

                            Catch ex As Exception
                                index = -1

                            End Try

                        End If

                        cboLoopAFsw.SelectedIndex = index
                        ' A missing frequency is flagged only while the combo is enabled.
                        If cboLoopAFsw.SelectedIndex = -1 Then
                            If cboLoopAFsw.Enabled Then
                                SetError(cboLoopAFsw, "Select a switching frequency")
                            Else
                                SetError(cboLoopAFsw, "")
                            End If

                        End If

                    Case cboLoopBFsw.Name

                        ' Loop B lists frequencies only for 1 to 4 phases, from the stored
                        ' LP1_NPH_MAX.
                        cboLoopBFsw.Items.Clear()
                        Loop1MaxPhases = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX)
                        Dim Loop1Fsw As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_OSRATE)
                        Dim index As Integer = -1

                        If Loop1MaxPhases >= 1 And Loop1MaxPhases <= 4 Then

                            'load Fsw list
                            For Each x As Integer In SierraFswList(8 - Loop1MaxPhases).Values
                                cboLoopBFsw.Items.Add(x)
                            Next
                            Try

                                Dim Freq As Integer = SierraFswList(8 - Loop1MaxPhases).Item(Loop1Fsw)
                                index = cboLoopBFsw.FindString(Freq)

                            Catch ex As Exception
                                index = -1
                            End Try

                        End If

                        cboLoopBFsw.SelectedIndex = index

                    Case cboLoopBNphMax.Name

                        ' This case also fills cboLoopBFsw from LP1_OSRATE, like the cboLoopBFsw
                        ' case does. Whichever of the two is visited later in control order sets
                        ' the final list and selection.
                        Dim errString As String = ""
                        If cboLoopBNphMax.SelectedIndex > 0 Then
                            cboLoopBFsw.Items.Clear()
                            Dim maxPhase As Integer = cboLoopBNphMax.SelectedIndex
                            Dim Loop1Fsw As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_OSRATE)
                            Dim index As Integer = -1
                            If maxPhase >= 1 And maxPhase <= 4 Then
                                'load Fsw list
                                For Each x As Integer In SierraFswList(8 - maxPhase).Values
                                    cboLoopBFsw.Items.Add(x)
                                Next

                                ' Uses the key-position lookup, so an unknown code gives -1 and a
                                ' message, but only while loop B's group is enabled.
                                index = Array.IndexOf(SierraFswList(8 - maxPhase).Keys.ToArray(), Loop1Fsw)
                                If index = -1 Then
                                    errString = "Select a switching frequency"
                                Else
                                    errString = ""
                                End If

                                cboLoopBFsw.SelectedIndex = index

                                If cboLoopBNphMax.SelectedIndex > 0 And grpLoopB.Enabled Then
                                    SetError(cboLoopBFsw, errString)
                                Else
                                    SetError(cboLoopBFsw, "")
                                End If

                            End If
                        End If

                        If cboLoopBNphMax.SelectedIndex = -1 Then
                            errString = "Select a phase setting"
                            SetError(cboLoopBNphMax, errString)
                        ElseIf cboLoopBNphMax.SelectedIndex = 0 Then
                            pnlLoopBPsState.Enabled = False
                            pnlLoopBFsw.Enabled = False
                            errString = ""
                            SetError(cboLoopBNphMax, errString)
                        Else
                            ' In POL/Telecom mode the loop B power-state panel is also disabled,
                            ' on top of being hidden.
                            If Me.cboOperationMode.SelectedIndex <> -1 Then
                                If cboOperationMode.SelectedItem.ToString = "POL/Telecom" Then
                                    pnlLoopBPsState.Enabled = False
                                Else
                                    pnlLoopBPsState.Enabled = True
                                End If
                            End If

                            pnlLoopBFsw.Enabled = True
                            cboLoopBFsw.Enabled = True
                            nudLoopBMaxDutyCycle.Enabled = True
                            chkLoopBENTracingMode.Enabled = True
                            CheckLoopBPsSettings()
                        End If

                    Case Else
                        r = ControlDictionary(controlItem.Name)
                        cboCtrl = controlItem
                        Try
                            ' The raw register value is used directly as the item index. A value
                            ' outside the list throws, and the combo is then left unselected with
                            ' a message.
                            cboCtrl.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, r)
                        Catch ex As Exception
                            cboCtrl.SelectedIndex = -1
                            SetError(cboCtrl, "Select a valid item")

                        End Try

                End Select

            ElseIf nextType = GetType(TextBox) Then
                'There are no phase/frequency textboxes

            End If

        Catch ex As Exception
            ' Shows the full exception text for the control that failed.
            MsgBox(ex.ToString)

        End Try

        ' Runs at the end of every call, so loop A's frequency combo is disabled whenever
        ' LP0_FORCE_DUTY_EN is 1.
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_FORCE_DUTY_EN) = 1 Then
            cboLoopAFsw.Enabled = False
        Else
            cboLoopAFsw.Enabled = True
        End If

        ' Reset on every call, which also clears any asterisks that handlers added while the
        ' controls were being filled.
        btnWrite.Text = "Write to device"

    End Sub

    ''' <summary>
    ''' Stages every control's value, writes the gathered register list, and reports the outcome on
    ''' errWriteButton.
    ''' </summary>
    Private Sub UpdateRegisters()
        Dim writeReturn As Integer
        Dim commandList As New List(Of RegisterClass)


        'Handle POL/Telecom Operation
        If cboOperationMode.SelectedItem.ToString = "POL/Telecom" Then
            ' In POL/Telecom mode, every power-state limit is set to its loop's phase count before
            ' the walk. The walk's power-state boxes and Action_7_12/Action_7_13 then stage the
            ' same numbers, whatever order they run in.
            nudLoopAPS0State.Value = nudLoopANphMax.Value
            nudLoopAPS1State.Value = nudLoopANphMax.Value
            nudLoopAPS2State.Value = nudLoopANphMax.Value
            nudLoopAPS3State.Value = nudLoopANphMax.Value

            nudLoopBPS0State.Value = cboLoopBNphMax.SelectedIndex
            nudLoopBPS1State.Value = cboLoopBNphMax.SelectedIndex
            nudLoopBPS2State.Value = cboLoopBNphMax.SelectedIndex
            nudLoopBPS3State.Value = cboLoopBNphMax.SelectedIndex
        End If


        ' Each leaf control stages its value and appends its register to commandList; the same
        ' register can appear more than once.
        For Each CHILD As Control In Me.Controls
            UpdateRegisters(CHILD, commandList)
        Next

        'Send Change via WriteRegister cmnd
        writeReturn = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        ' A result of 0 means success, and the same list is then read back so the stored values
        ' match the device. A result of -1 maps to the cable message, and any other non-zero
        ' result maps to the bus message.
        If writeReturn = 0 Then
            writeReturn = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        End If
        If writeReturn = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf writeReturn = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")

        End If
     
    End Sub

    ''' <summary>
    ''' Containers are walked recursively, with hidden panels included. Buttons are skipped, and
    ''' types not listed here add nothing.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim parentTabControl As TabControl
        Dim parentTabPage As TabPage
        Dim parentGroupBox As GroupBox
        Dim parentPanel As Panel
        Dim chkCtrl As CheckBox
        Dim nudCtrl As NumericUpDown
        Dim cboCtrl As ComboBox
        Dim tbCtrl As TextBox
        Dim r As RegisterClass
        Dim valueInt As Integer
        Dim valueBlank As String ' variable to receive error from SetValue function call
        Dim startLocation As Integer
        Dim length As Integer

        Dim nextType As Type = controlItem.GetType()
        If nextType = GetType(TabControl) Then
            parentTabControl = controlItem
            For Each childTabPage As TabPage In parentTabControl.TabPages
                For Each childControl As Control In childTabPage.Controls
                    UpdateRegisters(childControl, commandList)
                Next
            Next

        ElseIf nextType = GetType(GroupBox) Then
            parentGroupBox = controlItem
            For Each childControl As Control In parentGroupBox.Controls
                UpdateRegisters(childControl, commandList)
            Next

        ElseIf nextType = GetType(Panel) Then
            parentPanel = controlItem
            For Each childControl As Control In parentPanel.Controls
                UpdateRegisters(childControl, commandList)
            Next

        ElseIf nextType = GetType(Button) Then
            'nop

        ElseIf nextType = GetType(CheckBox) Then

            r = ControlDictionary(controlItem.Name)

            ' Listed before staging, because the list drives both the write and the read-back.
            commandList.Add(r) 'save to latter update UI

            chkCtrl = controlItem
            Select Case controlItem.Name
                Case chkLoopAUseDoubler.Name, chkLoopBUseDoubler.Name
                    ' The reverse of the inverted refresh: a checked doubler box writes 0.
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, r, Bln2Int(Not chkCtrl.Checked))
                Case Else
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, r, Bln2Int(chkCtrl.Checked))
            End Select

        ElseIf nextType = GetType(NumericUpDown) Then

            r = ControlDictionary(controlItem.Name)

            nudCtrl = controlItem

            ' The loop A phase count is written as a plain count, without Delta or Offset. Next
            ' come the loop A OCP totals and the POL/Telecom power-state copies, both of which
            ' scale with this count.
            If controlItem.Name = nudLoopANphMax.Name Then

                commandList.Add(r) 'save to latter update UI
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, r, nudCtrl.Value)

                Action_7_6(commandList)
                Action_7_13(commandList)

            Else
                commandList.Add(r) 'save to latter update UI
                ' The reverse of refresh: (30 - 10) / 0.5 gives 40. Assigning the result to
                ' Integer rounds to the nearest value, with halves going to the even neighbour, so
                ' 40.5 becomes 40.
                valueInt = (nudCtrl.Value - r.Offset) / r.Delta
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, r, valueInt)

            End If

        ElseIf nextType = GetType(ComboBox) Then

            Select Case controlItem.Name
                Case cboLoopMode.Name
                    Dim spareCfg5Lower14bits As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_SPARE_CFG5), 16)
                    spareCfg5Lower14bits = spareCfg5Lower14bits.Substring(2)
                    ' The mode text maps to the LOOP_MODE codes that RefreshForm reads back. "4 +
                    ' 1" depends on the part: 4 for the single-mode part and 7 otherwise. "3 + 1"
                    ' also writes 7.
                    Select Case cboLoopMode.SelectedItem.ToString
                        Case "8 + 0"
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LOOP_MODE, 1)
                        Case "7 + 1"
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LOOP_MODE, 4)
                        Case "6 + 2"
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LOOP_MODE, 0)
                        Case "5 + 3"
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LOOP_MODE, 5)
                        Case "4 + 4"
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LOOP_MODE, 2)
                        Case "5 + 0"
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LOOP_MODE, 6)
                        Case "4 + 1"
                            If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12254A" Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LOOP_MODE, 4)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LOOP_MODE, 7)
                            End If
                        Case "3 + 2"
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LOOP_MODE, 3)
                        Case "3 + 1"
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LOOP_MODE, 7)

                    End Select
                    ' Listed even when the text matches no case, in which case the stored value
                    ' goes out unchanged.
                    commandList.Add(Sierra.LOOP_MODE)

                Case cboOperationMode.Name
                    ' The first two characters are removed and the remaining 14 are kept, so each
                    ' mode below changes only those two. For example, with "1000000000000101" the
                    ' kept part is "00000000000101", and POL/Telecom writes "01" followed by it.
                    Dim spareCfg5Lower14bits As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_SPARE_CFG5), 16)
                    spareCfg5Lower14bits = spareCfg5Lower14bits.Substring(2)
                    ' Every mode except the 0/0/"00" one sets these five registers to 255.
                    If cboOperationMode.SelectedItem.ToString <> "Intel" Then
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PIN_MAX, 255)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_VOUT_MAX_INT, 255)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_VOUT_MAX_OTP, 255)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_VOUT_MAX_INT, 255)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_VOUT_MAX_OTP, 255)
                        commandList.Add(Sierra.PIN_MAX)
                        commandList.Add(Sierra.LP0_VOUT_MAX_INT)
                        commandList.Add(Sierra.LP0_VOUT_MAX_OTP)
                        commandList.Add(Sierra.LP1_VOUT_MAX_INT)
                        commandList.Add(Sierra.LP1_VOUT_MAX_OTP)
                    End If

                    Select Case cboOperationMode.SelectedItem.ToString
                        Case "Intel"
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.SVI2_ENABLE_CFG, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PWM_VID_EN, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_SPARE_CFG5, Bin2Int("00" + spareCfg5Lower14bits))
                        Case "LANLETRA SVI2"
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.SVI2_ENABLE_CFG, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PWM_VID_EN, 0)
                            ' setup values appropriate for LANLETRA SVI2 mode:
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_SPARE_CFG5, Bin2Int("00" + spareCfg5Lower14bits))
                            ' The 1/0 mode also sets both loops' VID_TABLE to 2 and VOUT_MODE to
                            ' 16.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_VID_TABLE, 2)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_VID_TABLE, 2)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_VOUT_MODE, 16)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_VOUT_MODE, 16)
                            ' add all changed registers to the command list
                            commandList.Add(Sierra.LP0_VID_TABLE)
                            commandList.Add(Sierra.LP1_VID_TABLE)
                            commandList.Add(Sierra.LP0_VOUT_MODE)
                            commandList.Add(Sierra.LP1_VOUT_MODE)
                        Case "PWM-VID"
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.SVI2_ENABLE_CFG, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PWM_VID_EN, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_SPARE_CFG5, Bin2Int("00" + spareCfg5Lower14bits))
                        Case "POL/Telecom"
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.SVI2_ENABLE_CFG, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PWM_VID_EN, 0)
                            ' POL/Telecom gets the "01" prefix and sets both loops' XV_VADDR_BASE
                            ' to the same constant used when loop B is disabled.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_SPARE_CFG5, Bin2Int("01" + spareCfg5Lower14bits))
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_XV_VADDR_BASE, &HE)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_XV_VADDR_BASE, &HE)
                            commandList.Add(Sierra.LP0_XV_VADDR_BASE)
                            commandList.Add(Sierra.LP1_XV_VADDR_BASE)
                    End Select
                    ' The three registers that RefreshForm decodes into the operation mode are
                    ' always listed.
                    commandList.Add(Sierra.SVI2_ENABLE_CFG)
                    commandList.Add(Sierra.PWM_VID_EN)
                    commandList.Add(Sierra.LP0_SPARE_CFG5)
                Case cboLoopAFsw.Name
                    Dim Loop0MaxPhases As Integer = nudLoopANphMax.Value
                    ' Reverse lookup: finds the register code whose value matches the combo text.
                    ' With no match, ElementAtOrDefault returns Integer's default of 0.
                    Dim key = SierraFswList(8 - Loop0MaxPhases).Where(Function(kvp) kvp.Value = cboLoopAFsw.Text).Select(Function(kvp) kvp.Key).ElementAtOrDefault(0)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_OSRATE, key)
                    commandList.Add(Sierra.LP0_OSRATE)
                Case cboLoopBFsw.Name
                    Dim Loop1MaxPhases As Integer = cboLoopBNphMax.SelectedIndex
                    ' Skipped while loop B is "Disabled", so LP1_OSRATE keeps its stored value.
                    If Loop1MaxPhases > 0 Then
                        Dim key = SierraFswList(8 - Loop1MaxPhases).Where(Function(kvp) kvp.Value = cboLoopBFsw.Text).Select(Function(kvp) kvp.Key).ElementAtOrDefault(0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_OSRATE, key)
                        commandList.Add(Sierra.LP1_OSRATE)
                    End If

                Case cboLoopBNphMax.Name
                    ' The index is the phase count, so "Disabled" writes 0.
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX, cboLoopBNphMax.SelectedIndex)
                    commandList.Add(Sierra.LP1_NPH_MAX)

                    ' Disabled loop B also zeroes its four power-state limits and stages the
                    ' XV_VADDR_BASE constant.
                    If Me.cboLoopBNphMax.SelectedIndex = 0 Then

                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_PS0_MAX, 0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_PS1_MAX, 0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_PS2_MAX, 0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_PS3_MAX, 0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_XV_VADDR_BASE, &HE)
                        commandList.Add(Sierra.LP1_NPH_PS0_MAX)
                        commandList.Add(Sierra.LP1_NPH_PS1_MAX)
                        commandList.Add(Sierra.LP1_NPH_PS2_MAX)
                        commandList.Add(Sierra.LP1_NPH_PS3_MAX)
                        commandList.Add(Sierra.LP1_XV_VADDR_BASE)

                    End If

                    ' Loop B OCP totals are recomputed from the new count, so a disabled loop gets
                    ' totals of 0. In POL/Telecom mode, Action_7_12 then copies the count into the
                    ' power-state limits.
                    Equation_7_4(commandList)
                    Equation_7_5(commandList)
                    Equation_7_6(commandList)
                    Action_7_12(commandList)


                Case Else '7-Bit combo buttons
                    r = ControlDictionary(controlItem.Name)
                    commandList.Add(r)
                    cboCtrl = controlItem
                    ' The selected index is stored as the raw value, the reverse of the refresh
                    ' path; no selection stages -1.
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, r, cboCtrl.SelectedIndex)

            End Select ' cboBox names

        ElseIf nextType = GetType(TextBox) Then
            'There are no phase & frequency textboxes

        End If

    End Sub

    Private Sub Equation_7_1(ByRef commandList As List(Of RegisterClass))
        'Add per phase auto fields to updateRegisterValue so Iph constants are correct for next line of code.
        Dim value As Integer = CInt(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_OCP_IPH_FSW_PS0_AUTO) * Sierra.LP0_OCP_IPH_FSW_PS0_AUTO.Delta) * nudLoopANphMax.Value
        ' The total is CInt(per-phase raw × Delta) × phase count; for example, raw 40 × 0.5 = 20,
        ' and 20 × 6 phases = 120. The product goes to UpdateRegisterValue as it is and is added
        ' to the command list.
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_OCP_ITOT_FSW_PS0, value)
        commandList.Add(Sierra.LP0_OCP_ITOT_FSW_PS0)
    End Sub

    Private Sub Equation_7_2(ByRef commandList As List(Of RegisterClass))
        'Add per phase auto fields to updateRegisterValue so Iph constants are correct for next line of code.
        Dim iphFSwScaledValue As Integer = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_OCP_IPH_FSW_PS0_AUTO) * Sierra.LP0_OCP_IPH_FSW_PS0_AUTO.Delta)
        Dim iph_Avg_Delta_ScaledValue As Integer = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_OCP_IPH_AVG_DELTA_PS0_AUTO) * Sierra.LP0_OCP_IPH_AVG_DELTA_PS0_AUTO.Delta)

        ' The per-phase value minus the average delta, times the phase count. For example, with
        ' scaled values 20 and 2 and 6 phases, (20 - 2) × 6 = 108. Each scaled value is rounded to
        ' Integer first.
        Dim value As Integer = (iphFSwScaledValue - iph_Avg_Delta_ScaledValue) * nudLoopANphMax.Value
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_OCP_ITOT_AVG_PS0, value)
        commandList.Add(Sierra.LP0_OCP_ITOT_AVG_PS0)
    End Sub


    Private Sub Equation_7_3(ByRef commandList As List(Of RegisterClass))
        'Add per phase auto fields to updateRegisterValue so Iph constants are correct for next line of code.
        Dim iphFSwScaledValue As Integer = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_OCP_IPH_FSW_PS0_AUTO) * Sierra.LP0_OCP_IPH_FSW_PS0_AUTO.Delta)
        Dim iphWarnDeltaScaledValue As Integer = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_OCP_IPH_WARN_DELTA_PS0_AUTO) * Sierra.LP0_OCP_IPH_WARN_DELTA_PS0_AUTO.Delta)
        ' Same pattern as the average total, using the warning delta. For example, (20 - 5) × 6
        ' gives 90 for LP0_OCP_ITOT_WARN_PS0.
        Dim value As Integer = (iphFSwScaledValue - iphWarnDeltaScaledValue) * nudLoopANphMax.Value
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_OCP_ITOT_WARN_PS0, value)
        commandList.Add(Sierra.LP0_OCP_ITOT_WARN_PS0)
    End Sub

    Private Sub Equation_7_4(ByRef commandList As List(Of RegisterClass))

        ' The loop B version of the loop A total, using the combo index as the phase count, so
        ' "Disabled" gives 0.
        Dim value As Integer = CInt(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_OCP_IPH_FSW_PS0_AUTO) * Sierra.LP1_OCP_IPH_FSW_PS0_AUTO.Delta) * cboLoopBNphMax.SelectedIndex
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_OCP_ITOT_FSW_PS0, value)
        commandList.Add(Sierra.LP1_OCP_ITOT_FSW_PS0)

    End Sub

    ''' <summary>
    ''' Loop B average total: (scaled per-phase value - scaled average delta) × loop B count.
    ''' </summary>
    Private Sub Equation_7_5(ByRef commandList As List(Of RegisterClass))

        Dim iphFSwScaledValue As Integer = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_OCP_IPH_FSW_PS0_AUTO) * Sierra.LP1_OCP_IPH_FSW_PS0_AUTO.Delta)
        Dim iph_Avg_Delta_ScaledValue As Integer = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_OCP_IPH_AVG_DELTA_PS0_AUTO) * Sierra.LP1_OCP_IPH_AVG_DELTA_PS0_AUTO.Delta)

        Dim value As Integer = (iphFSwScaledValue - iph_Avg_Delta_ScaledValue) * cboLoopBNphMax.SelectedIndex
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_OCP_ITOT_AVG_PS0, value)
        commandList.Add(Sierra.LP1_OCP_ITOT_AVG_PS0)

    End Sub


    ''' <summary>
    ''' Loop B warning total: (scaled per-phase value - scaled warning delta) × loop B count.
    ''' </summary>
    Private Sub Equation_7_6(ByRef commandList As List(Of RegisterClass))
        Dim iphFSwScaledValue As Integer = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_OCP_IPH_FSW_PS0_AUTO) * Sierra.LP1_OCP_IPH_FSW_PS0_AUTO.Delta)
        Dim iphWarnDeltaScaledValue As Integer = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_OCP_IPH_WARN_DELTA_PS0_AUTO) * Sierra.LP1_OCP_IPH_WARN_DELTA_PS0_AUTO.Delta)
        Dim value As Integer = (iphFSwScaledValue - iphWarnDeltaScaledValue) * cboLoopBNphMax.SelectedIndex
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_OCP_ITOT_WARN_PS0, value)
        commandList.Add(Sierra.LP1_OCP_ITOT_WARN_PS0)
    End Sub

    ''' <summary>
    ''' Guards the loop A totals. For counts 8, 7, 6 and 5, the unscaled per-phase raw value must be
    ''' below a limit that rises as the count falls; counts of 4 or fewer are not checked. For
    ''' example, 7 phases with raw &amp;H95 fails the &amp;H93 limit and shows the message.
    ''' </summary>
    Private Sub Action_7_6(ByRef commandList As List(Of RegisterClass))
        Dim iphFSw As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_OCP_IPH_FSW_PS0_AUTO)

        ' On failure, none of the three totals is staged or listed, so they keep their stored
        ' values, although the phase count itself is still written.
        If nudLoopANphMax.Value = 8 Then
            If iphFSw < &H80 Then
                Equation_7_1(commandList)
                Equation_7_2(commandList)
                Equation_7_3(commandList)
            Else
                MsgBox("Please check your OCP setting")
                Exit Sub
            End If

        ElseIf nudLoopANphMax.Value = 7 Then

            If iphFSw < &H93 Then
                Equation_7_1(commandList)
                Equation_7_2(commandList)
                Equation_7_3(commandList)
            Else
                MsgBox("Please check your OCP setting")
                Exit Sub

            End If

        ElseIf nudLoopANphMax.Value = 6 Then

            If iphFSw < &HAB Then
                Equation_7_1(commandList)
                Equation_7_2(commandList)
                Equation_7_3(commandList)
            Else
                MsgBox("Please check your OCP setting")
                Exit Sub

            End If

        ElseIf nudLoopANphMax.Value = 5 Then

            If iphFSw < &HCD Then
                Equation_7_1(commandList)
                Equation_7_2(commandList)
                Equation_7_3(commandList)
            Else
                MsgBox("Please check your OCP setting")
                Exit Sub

            End If
        Else

            Equation_7_1(commandList)
            Equation_7_2(commandList)
            Equation_7_3(commandList)
        End If

    End Sub

    ''' <summary>
    ''' POL/Telecom only: sets all four loop B power-state limits to the loop B count and stages the
    ''' XV_VADDR_BASE constant, listing all five registers.
    ''' </summary>
    Private Sub Action_7_12(ByRef commandList As List(Of RegisterClass))

        If Me.cboOperationMode.SelectedItem.ToString = "POL/Telecom" Then
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_PS0_MAX, cboLoopBNphMax.SelectedIndex)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_PS1_MAX, cboLoopBNphMax.SelectedIndex)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_PS2_MAX, cboLoopBNphMax.SelectedIndex)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_PS3_MAX, cboLoopBNphMax.SelectedIndex)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_XV_VADDR_BASE, &HE)
            commandList.Add(Sierra.LP1_NPH_PS0_MAX)
            commandList.Add(Sierra.LP1_NPH_PS1_MAX)
            commandList.Add(Sierra.LP1_NPH_PS2_MAX)
            commandList.Add(Sierra.LP1_NPH_PS3_MAX)
            commandList.Add(Sierra.LP1_XV_VADDR_BASE)
        End If

    End Sub

    ''' <summary>
    ''' POL/Telecom only: sets loop A's four power-state limits to its phase count and stages
    ''' LP0_XV_VADDR_BASE, listing all five registers.
    ''' </summary>
    Private Sub Action_7_13(ByRef commandList As List(Of RegisterClass))

        If Me.cboOperationMode.SelectedItem.ToString = "POL/Telecom" Then
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_NPH_PS0_MAX, CInt(nudLoopANphMax.Value))
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_NPH_PS1_MAX, CInt(nudLoopANphMax.Value))
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_NPH_PS2_MAX, CInt(nudLoopANphMax.Value))
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_NPH_PS3_MAX, CInt(nudLoopANphMax.Value))
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_XV_VADDR_BASE, &HE)
            commandList.Add(Sierra.LP0_NPH_PS0_MAX)
            commandList.Add(Sierra.LP0_NPH_PS1_MAX)
            commandList.Add(Sierra.LP0_NPH_PS2_MAX)
            commandList.Add(Sierra.LP0_NPH_PS3_MAX)
            commandList.Add(Sierra.LP0_XV_VADDR_BASE)
        End If

    End Sub

    ''' <summary>
    ''' Opens this window's help topic through LaunchHelpFile.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click

        LaunchHelpFile(SierraHelpDocuments.PhaseAndFrequency)


    End Sub
End Class
