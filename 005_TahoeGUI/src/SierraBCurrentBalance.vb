' Shows and edits the current-balance settings of two control loops (A and B) for the device
' selected in the main window, tying each input control by its Name to a register descriptor. Data
' goes from the register store into the controls in RefreshForm, and back through UpdateRegisters,
' which writes the collected list to the device, reads it back and raises the main form's
' "SierraB" notification so that listeners, this form included, reload. BuildControlDictionary
' must run before any refresh or write, and FormLoaded keeps several change handlers quiet until
' Load has finished. A timer re-reads the selection, sets the title, enables or disables controls
' and flags tabs whose controls carry errors. Read-only boxes (phase 1 offset, switching
' frequencies, zero and bandwidth) are recomputed from register and control values when their
' inputs change.
Imports System.ComponentModel

Public Class SierraBCurrentBalance
    ''' <summary>
    ''' Maps a control's Name to its register descriptor; filled once in Load. The refresh and write
    ''' passes look up every CheckBox, NumericUpDown and ComboBox found on the tabs, so a new
    ''' control of those types needs an entry here or its Item lookup throws.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' Set True only as the last step of Load, so refreshes and change handlers that check it do
    ''' not run while the first load is still filling the controls.
    ''' </summary>
    Private FormLoaded As Boolean = False
    ''' <summary>
    ''' Holding the main form WithEvents routes its PropertyChanged events to RegisterUpdate_Event;
    ''' btnWrite_Click raises that same notification on the main form.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    ''' <summary>
    ''' Copied from GlobalVariables at the start of each refresh and each timer tick; -1 means no
    ''' device is selected, and that is checked before the indexes are used to reach
    ''' Board.Group(...).Device(...).
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0
    '///////////////////////////////////////////////////////////////////////////
    ' ReadRegisters and Write2Registers events are handled here
    '/////////////////////////////////////////////////////////////////////////// 
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' "SierraB" is the name btnWrite_Click raises, so a write from this window, or anything
        ' else raising the same name, reloads the form from the register store.
        If e.PropertyName = "SierraB" Then RefreshForm()
    End Sub
    Private Sub SierraBCurrentBalance_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        'Raise when form is set visible
        If Me.Visible And FormLoaded Then RefreshForm()
    End Sub
    ''' <summary>
    ''' The order matters: the dictionary must exist before RefreshForm looks controls up, and
    ''' FormLoaded is set last so handlers fired by the first refresh stay quiet.
    ''' </summary>
    Private Sub SierraBCurrentBalance_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set the padding for the icon alignment
        ' set the padding of the error provider icon
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)

        'set the padding of the warning provider icon
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        ' errWriteButton is a third provider used only for the result of a write, so its icon on
        ' btnWrite is separate from the timer's warning on the same button.
        errWriteButton.SetIconPadding(btnWrite, 5)

        'Build Control Dictionary
        BuildControlDictionary()

        ' Refresh Form
        RefreshForm()
        ' Set the DrawMode of the Tab Control to OwnerDrawFixed 
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed

        'start the error timer
        tmrErrorProvider.Start()
        FormLoaded = True
    End Sub
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' ORs an extended window style bit into the parameters the base form supplies; it
            ' takes effect when the window handle is created.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property
    ' Hide instead of Close
    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        ' A close by the user is cancelled so the instance and its state stay alive for the next
        ' Show; Windows shutdown, Application.Exit and the owner closing let the close go ahead.
        ' Hide runs in every case.
        If ((e.CloseReason <> CloseReason.WindowsShutDown) AndAlso (e.CloseReason <> CloseReason.ApplicationExitCall) AndAlso (e.CloseReason <> CloseReason.FormOwnerClosing)) Then

            e.Cancel = True

        End If
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub
    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub
    Private Sub btnWrite_Click(sender As System.Object, e As System.EventArgs) Handles btnWrite.Click
        ' The write runs first, then the notification makes RegisterUpdate_Event reload the form
        ' with the values read back after the write.
        UpdateRegisters()
        frmMain.NotifyPropertyChanged("SierraB")
    End Sub
    Private Sub btnRefresh_Click(sender As System.Object, e As System.EventArgs) Handles btnRefresh.Click
        ' Discards unsaved edits by reloading from the register store, clears the last write error
        ' and drops the asterisk that marks pending changes.
        RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        ' Set here as well because RefreshForm changes nothing when no device is selected.
        btnWrite.Text = "Write to device"
    End Sub
    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem
        ' Change the background color of the tab using the lightblue color
        Dim currentTab As TabControl = DirectCast(sender, TabControl)
        Dim g As Graphics = e.Graphics
        Dim fnt As Font = currentTab.Font
        'Default color back to black
        Dim myBrush As New SolidBrush(Color.Black)
        ' GetTabRect gives the caption area; the text is centred in it below.
        Dim r As RectangleF = CType(currentTab.GetTabRect(e.Index), RectangleF)
        'raise the selected tab
        If currentTab.SelectedIndex = e.Index Then
            ' A new Font is made in both branches, so disposing fnt at the end never disposes the
            ' TabControl's own Font.
            fnt = New Font(fnt, FontStyle.Bold)
            myBrush.Dispose()
            myBrush = New SolidBrush(Color.Blue)
        Else
            fnt = New Font(fnt, FontStyle.Regular)
        End If
        'set the color of the errored tab
        If currentTab.TabPages(e.Index).Tag > 0 Then
            myBrush.Dispose()
            myBrush = New SolidBrush(Color.Red)
        End If

        Dim sf As New StringFormat()
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        g.DrawString(currentTab.TabPages(e.Index).Text, fnt, myBrush, r, sf)
        sf.Dispose()
        myBrush.Dispose()
        fnt.Dispose()
    End Sub
    Private Sub tmrErrorProvider_Tick(sender As System.Object, e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' Stopped during the pass and restarted at its end, so the next interval is counted from
        ' the end of this work.
        tmrErrorProvider.Stop()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        ' The title shows the device address in hex; with Use8BitAddress the 7-bit address is
        ' doubled, so an address of &H30 shows "0x60", while the 7-bit view shows "0x30". PadLeft
        ' turns a one-digit result such as 5 into "05".
        If SelectedDeviceIndex <> -1 Then
            If GlobalVariables.Use8BitAddress = True Then
                Me.Text = "Current Balance - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Current Balance - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        'if a device is not selected the entire form is disabled
        If SelectedDeviceIndex = -1 Then
            ' With no device every top-level control is disabled and both buttons carry a warning
            ' explaining why.
            For Each item As Control In Me.Controls
                item.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        Else
            'a form specific error exists
            If CheckErrors() Then
                For Each item As Control In Me.Controls
                    item.Enabled = True
                Next

                'disable the write button since there is a control error
                btnWrite.Enabled = False
                SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")

                'enable the read button since a communication error does not exist
                btnRefresh.Enabled = True
                SetWarning(btnRefresh, Nothing)
                'Not offline and a communication error occurs
            ElseIf OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
                For Each item As Control In Me.Controls
                    item.Enabled = True
                Next

                'disable the write button since there is a communication error
                btnWrite.Enabled = False
                SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

                'disable the read button since a communication error occurs
                btnRefresh.Enabled = False
                SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            Else
                ' No problem found: everything is enabled and passing Nothing clears both warning
                ' icons.
                For Each item As Control In Me.Controls
                    item.Enabled = True
                Next
                SetWarning(btnWrite, Nothing)
                SetWarning(btnRefresh, Nothing)
            End If
        End If
        ' Forces the tab captions to repaint so Tag changes from CheckErrors show at once.
        tbcTopLevel.Refresh()
        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' Returns True when any control on any top-level tab, at any nesting depth, has an
    ''' ErrorProvider1 message, and marks each such top-level page with Tag = 1.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim tabItem As TabPage
        Dim tabError As Boolean = False
        Dim formError As Boolean = False

        For Each tabItem In tbcTopLevel.TabPages
            ' Reset before scanning, so a page whose errors have been cleared loses its red
            ' caption on the next tick.
            tabItem.Tag = 0
            For Each item As Control In tabItem.Controls
                CheckErrors(item, formError, tabError)
                If tabError Then tabItem.Tag = 1
                ' Cleared after each top-level control so one error does not mark the page again
                ' for the following controls; the Tag already set stays.
                tabError = False
            Next
        Next

        Return formError
    End Function

    ''' <summary>
    ''' Walks nested TabControls and GroupBoxes; any other control is a leaf whose ErrorProvider1
    ''' message sets both flags. The flags are only ever set to True here, never cleared.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Select Case controlItem.GetType
            'recursively check inside the controls if the control is a tab control
            Case GetType(TabControl)
                Dim tmpItem As TabControl = DirectCast(controlItem, TabControl)
                Dim tpError As Boolean
                'mark the tabpages as red if they have an error
                Dim tabItem As TabPage
                For Each tabItem In tmpItem.TabPages
                    ' Each nested page gets its own flag and Tag, and an error inside it also
                    ' marks the enclosing page through tabError.
                    tpError = False
                    tabItem.Tag = 0
                    For Each item As Control In tabItem.Controls
                        CheckErrors(item, formError, tpError)
                    Next
                    If tpError Then
                        tabItem.Tag = 1
                        tabError = True
                    End If

                Next
                'recursively check inside the controls if the control is a group box
            Case GetType(GroupBox)
                Dim tmpItem As GroupBox = DirectCast(controlItem, GroupBox)
                For Each item As Control In tmpItem.Controls
                    CheckErrors(item, formError, tabError)
                Next
            Case Else
                'if the control is on a page and has an error set, set both the tab and form errors flags
                If ErrorProvider1.GetError(controlItem).Length > 0 Then
                    tabError = True
                    formError = True
                End If
        End Select
    End Sub

    ' sets the padding of the error provider icon recursively
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        Dim panel As Control
        For Each panel In controls
            Provider.SetIconPadding(panel, 5)
            Provider.SetIconAlignment(panel, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, panel.Controls)
        Next
    End Sub
    ' Iterates recursively through each control and builds a list of errors
    ' present in an ErrorProvider to determine if a form has invalid or erroneous
    ' entries
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, _
        ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))

        Dim err As String
        For Each control As Control In controls

            err = provider.GetError(control)
            If err.Length > 0 Then errors.Add(err)
            ErrorProviderErrorsList(provider, control.Controls, errors)

        Next
    End Sub

    ''' <summary>
    ''' ErrorProvider returns an empty string, not Nothing, for a control with no error, which is
    ''' what the Length checks in this form rely on.
    ''' </summary>
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(CType(sender, Control))
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ' Passing "" removes the error icon from the control.
        ErrorProvider1.SetError(CType(sender, Control), errorString)
    End Sub
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        ' A separate provider keeps warnings out of CheckErrors, so a warning never disables
        ' writing; Nothing clears it.
        WarningProvider.SetError(CType(sender, Control), warningString)
    End Sub
    ''' <summary>
    ''' Loop A has offset registers for phases 2 to 8 and Loop B for phases 2 to 4; phase 1 has no
    ''' register because it is a derived text box. Called only from Load, since Dictionary.Add
    ''' throws on a key that is already present.
    ''' </summary>
    Private Sub BuildControlDictionary()
        ControlDictionary.Add(cboLoopABlackTime.Name, SierraB.LP0_FSW_HOP_BLANK)
        ControlDictionary.Add(cboLoopADetectionDuration.Name, SierraB.LP0_IBAL_NFSW_CYCLE_DETECT)
        ControlDictionary.Add(nudLoopAThreshold.Name, SierraB.LP0_IPH_IMBALANCE_THR)
        ControlDictionary.Add(nudLoopAIsenGainAdjust.Name, SierraB.LP0_APC_DELTA_FSW1)
        ControlDictionary.Add(nudLoopANewFsw.Name, SierraB.LP0_IBAL_OSRATE_DELTA)
        ControlDictionary.Add(nudLoopAOffsetPh8.Name, SierraB.LP0_IBAL_OFFSET_PCT_PH8)
        ControlDictionary.Add(nudLoopAOffsetPh7.Name, SierraB.LP0_IBAL_OFFSET_PCT_PH7)
        ControlDictionary.Add(nudLoopAOffsetPh6.Name, SierraB.LP0_IBAL_OFFSET_PCT_PH6)
        ControlDictionary.Add(nudLoopAOffsetPh5.Name, SierraB.LP0_IBAL_OFFSET_PCT_PH5)
        ControlDictionary.Add(nudLoopAOffsetPh4.Name, SierraB.LP0_IBAL_OFFSET_PCT_PH4)
        ControlDictionary.Add(nudLoopAOffsetPh3.Name, SierraB.LP0_IBAL_OFFSET_PCT_PH3)
        ControlDictionary.Add(nudLoopAOffsetPh2.Name, SierraB.LP0_IBAL_OFFSET_PCT_PH2)
        ControlDictionary.Add(nudLoopAKi.Name, SierraB.LP0_IBAL_KI_INDEX)
        ControlDictionary.Add(nudLoopAKp.Name, SierraB.LP0_IBAL_KP)

        ControlDictionary.Add(cboLoopBBlackTime.Name, SierraB.LP1_FSW_HOP_BLANK)
        ControlDictionary.Add(cboLoopBDetectionDuration.Name, SierraB.LP1_IBAL_NFSW_CYCLE_DETECT)
        ControlDictionary.Add(nudLoopBThreshold.Name, SierraB.LP1_IPH_IMBALANCE_THR)
        ControlDictionary.Add(nudLoopBIsenGainAdjust.Name, SierraB.LP1_APC_DELTA_FSW1)
        ControlDictionary.Add(nudLoopBNewFsw.Name, SierraB.LP1_IBAL_OSRATE_DELTA)
        ControlDictionary.Add(nudLoopBOffsetPh4.Name, SierraB.LP1_IBAL_OFFSET_PCT_PH4)
        ControlDictionary.Add(nudLoopBOffsetPh3.Name, SierraB.LP1_IBAL_OFFSET_PCT_PH3)
        ControlDictionary.Add(nudLoopBOffsetPh2.Name, SierraB.LP1_IBAL_OFFSET_PCT_PH2)
        ControlDictionary.Add(nudLoopBKi.Name, SierraB.LP1_IBAL_KI_INDEX)
        ControlDictionary.Add(nudLoopBKp.Name, SierraB.LP1_IBAL_KP)
    End Sub

    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoopABlackTime.SelectedIndexChanged, cboLoopADetectionDuration.SelectedIndexChanged, cboLoopBBlackTime.SelectedIndexChanged, cboLoopBDetectionDuration.SelectedIndexChanged
        If FormLoaded Then
            Dim errString As String = ""

            With CType(sender, ComboBox)
                'check to see if a valid option is selected
                If .SelectedIndex = -1 Then
                    errString = "Select a valid item"
                Else
                    errString = ""
                End If

                SetError(CType(sender, ComboBox), errString)
            End With
            ' The asterisk marks the form as holding edits that have not been written.
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    Private Sub nudLoopAOffsetPh_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopAOffsetPh8.ValueChanged, nudLoopAOffsetPh7.ValueChanged, nudLoopAOffsetPh6.ValueChanged, nudLoopAOffsetPh5.ValueChanged, nudLoopAOffsetPh4.ValueChanged, nudLoopAOffsetPh3.ValueChanged, nudLoopAOffsetPh2.ValueChanged
        If FormLoaded Then
            ' Phase 1 takes the negative of the other offsets so that all of them sum to zero:
            ' offsets 2, 1 and -1 on phases 2 to 4 give "-2". Hidden phases were set to 0 by
            ' RefreshForm and add nothing.
            txtLoopAOffsetPh1.Text = (0 - (nudLoopAOffsetPh2.Value + nudLoopAOffsetPh3.Value + nudLoopAOffsetPh4.Value + nudLoopAOffsetPh5.Value + nudLoopAOffsetPh6.Value + nudLoopAOffsetPh7.Value + nudLoopAOffsetPh8.Value)).ToString
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    Private Sub nudLoopANewFsw_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopANewFsw.ValueChanged
        ' Both values come from the register store, not from controls, so they reflect what was
        ' last read or written.
        Dim Osrate = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_OSRATE)
        Dim NphMax = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_NPH_MAX)
        ' Zero in either register would make the division below meaningless, so nothing is
        ' recomputed then; the inner check also skips a zero difference.
        If FormLoaded And Osrate <> 0 And NphMax <> 0 Then
            ' also division in the byte needs to be reversed
            If Osrate <> nudLoopANewFsw.Value Then txtLoopANewFswActual.Text = Math.Round(50000 / (CType(NphMax, Decimal) * (CType(Osrate, Decimal) - nudLoopANewFsw.Value)))
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    Private Sub nudloopbOffsetPh_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopBOffsetPh4.ValueChanged, nudLoopBOffsetPh3.ValueChanged, nudLoopBOffsetPh2.ValueChanged
        If FormLoaded Then
            ' Same zero-sum rule as Loop A, over Loop B's three editable phases.
            txtLoopBOffsetPh1.Text = (0 - (nudLoopBOffsetPh2.Value + nudLoopBOffsetPh3.Value + nudLoopBOffsetPh4.Value)).ToString
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    Private Sub nudloopBNewFsw_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopBNewFsw.ValueChanged
        Dim Osrate = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_OSRATE)
        Dim NphMax = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_MAX)
        ' Same guards and formula as Loop A, using Loop B's registers.
        If FormLoaded And Osrate <> 0 And NphMax <> 0 Then
            ' also division in the byte needs to be reversed
            If Osrate <> nudLoopBNewFsw.Value Then txtLoopBNewFswActual.Text = Math.Round(50000 / (CType(NphMax, Decimal) * (CType(Osrate, Decimal) - nudLoopBNewFsw.Value)))
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    Private Sub nudLoopAThreshold_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopAIsenGainAdjust.ValueChanged, nudLoopAThreshold.ValueChanged, nudLoopAIsenGainAdjust.ValueChanged, nudLoopAThreshold.ValueChanged
        If FormLoaded Then
            ' Only marks pending edits; these values feed no derived box.
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    ''' <summary>
    ''' Any of these controls, Loop B's included, recomputes Loop A's zero and bandwidth. There is
    ''' no FormLoaded check here, so it also runs when refreshes set values.
    ''' </summary>
    Private Sub nudLoopA_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopAKi.ValueChanged, nudLoopAKp.ValueChanged, nudLoopBKi.ValueChanged, nudLoopBKp.ValueChanged, nudLoopAThreshold.ValueChanged, nudLoopANewFsw.ValueChanged, nudLoopAIsenGainAdjust.ValueChanged, nudLoopAOffsetPh8.ValueChanged, nudLoopAOffsetPh7.ValueChanged, nudLoopAOffsetPh6.ValueChanged, nudLoopAOffsetPh5.ValueChanged, nudLoopAOffsetPh4.ValueChanged, nudLoopAOffsetPh3.ValueChanged, nudLoopAOffsetPh2.ValueChanged, nudLoopBThreshold.ValueChanged, nudLoopBNewFsw.ValueChanged, nudLoopBIsenGainAdjust.ValueChanged, nudLoopBOffsetPh4.ValueChanged, nudLoopBOffsetPh3.ValueChanged, nudLoopBOffsetPh2.ValueChanged
        'make sure that z1 is recalculated
        UpdateLoopAZ1()
        UpdateLoopABW()
        btnWrite.Text = "Write to device*"
    End Sub
    ''' <summary>
    ''' The zero depends on Ki, Kp and the switching frequency that SierraBFsw returns for this
    ''' loop's NPH_MAX and OSRATE registers; the result is converted to Integer.
    ''' </summary>
    Private Sub UpdateLoopAZ1()
        Dim Fsw As Integer = SierraBFsw(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_NPH_MAX), GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_OSRATE))
        Dim valpHalf As Integer = Convert.ToInt32(nudLoopAKp.Value) ' Gets the value in p/2 (where p = nudKp.Value)
        ' Example: Ki 1000, Fsw 500 and Kp 8192 give 1000 / 262143 × 500 / (2π × 0.49997 × 16),
        ' about 0.038, shown as "0.038".
        Dim valz As Single = (Convert.ToInt32(nudLoopAKi.Value) / 262143 * Fsw / (2 * Math.PI * (valpHalf / 16385) * 16)) ' refer to SBD3300 for the equation
        txtLoopAZ1.Text = Format$(valz, "0.000")
    End Sub
    ''' <summary>
    ''' Bandwidth depends only on Kp and the loop's L_DIV_TCLK register; Ki is read but takes no
    ''' part in the result.
    ''' </summary>
    Private Sub UpdateLoopABW()
        'Kp, Ki, L, and fsw are all scaled by either 1000 or 1000000
        'they all divide by 1000 or 1000000 in the bandwidth calculation
        'So the scaling is irrelevant for bandwidth calculation.
        Dim valL As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_L_DIV_TCLK) * 3.3 'in nH
        Dim valpHalf As Integer = Convert.ToInt32(nudLoopAKp.Value) ' Gets the value in p/2 (where p = nudKp.Value)
        Dim valiHalf As Integer = Convert.ToInt32(nudLoopAKi.Value) ' Doesn't get used
        ' A zero register would divide by zero; the fallback 3.3 equals the value a register
        ' reading of 1 produces.
        If valL = 0 Then
            valL = 3.3F
        End If
        ' Example: L register 10 gives valL 33, and Kp 8192 gives 0.49997 × 12 / (2π × 33) ×
        ' 1000000, roughly 28936.
        Dim BW As Single = ((valpHalf / 16385) * 12 / (2 * Math.PI * valL)) * 1000000
        txtLoopABW.Text = Format$(BW, "0.000")
    End Sub
    Private Sub nudLoopB_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopBKi.ValueChanged, nudLoopBKp.ValueChanged
        ' Loop B's Ki and Kp are also handled by nudLoopA_ValueChanged, so a change there updates
        ' both loops' derived boxes.
        UpdateLoopBZ1()
        UpdateLoopBBW()
        btnWrite.Text = "Write to device*"
    End Sub
    ''' <summary>
    ''' Same formula as UpdateLoopAZ1, fed by Loop B's registers and controls.
    ''' </summary>
    Private Sub UpdateLoopBZ1()
        Dim Fsw As Integer = SierraBFsw(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_MAX), GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_OSRATE))
        Dim valpHalf As Integer = Convert.ToInt32(nudLoopBKp.Value) ' Gets the value in p/2 (where p = nudKp.Value)
        Dim valz As Single = (Convert.ToInt32(nudLoopBKi.Value) / 262143 * Fsw / (2 * Math.PI * (valpHalf / 16385) * 16)) ' refer to SBD3300 for the equation
        txtLoopBZ1.Text = Format$(valz, "0.000")
    End Sub
    ''' <summary>
    ''' Same formula as UpdateLoopABW, fed by LP1_L_DIV_TCLK and Loop B's Kp.
    ''' </summary>
    Private Sub UpdateLoopBBW()
        'Kp, Ki, L, and fsw are all scaled by either 1000 or 1000000
        'they all divide by 1000 or 1000000 in the bandwidth calculation
        'So the scaling is irrelevant for bandwidth calculation.
        Dim valL As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_L_DIV_TCLK) * 3.3 'in nH
        Dim valpHalf As Integer = Convert.ToInt32(nudLoopBKp.Value) ' Gets the value in p/2 (where p = nudKp.Value)
        Dim valiHalf As Integer = Convert.ToInt32(nudLoopBKi.Value) ' Doesn't get used
        If valL = 0 Then
            valL = 3.3F
        End If
        Dim BW As Single = ((valpHalf / 16385) * 12 / (2 * Math.PI * valL)) * 1000000
        txtLoopBBW.Text = Format$(BW, "0.000")
    End Sub
    Private Sub nud_Leave(sender As System.Object, e As System.EventArgs) Handles nudLoopAKi.Leave, nudLoopAKp.Leave, nudLoopBKi.Leave, nudLoopBKp.Leave, nudLoopAThreshold.Leave, nudLoopANewFsw.Leave, nudLoopAIsenGainAdjust.Leave, nudLoopAOffsetPh8.Leave, nudLoopAOffsetPh7.Leave, nudLoopAOffsetPh6.Leave, nudLoopAOffsetPh5.Leave, nudLoopAOffsetPh4.Leave, nudLoopAOffsetPh3.Leave, nudLoopAOffsetPh2.Leave, nudLoopBThreshold.Leave, nudLoopBNewFsw.Leave, nudLoopBIsenGainAdjust.Leave, nudLoopBOffsetPh4.Leave, nudLoopBOffsetPh3.Leave, nudLoopBOffsetPh2.Leave
        Dim tmp As NumericUpDown = CType(sender, NumericUpDown)
        ' Controls(1) of a NumericUpDown is its text box. When the user empties it and leaves,
        ' Value keeps the previous number, so the text is rebuilt from Value. With DecimalPlaces =
        ' 4 the pattern is "0.0000", and with 0 it is "0.".
        If tmp.Controls(1).Text = "" Then
            tmp.Controls(1).Text = Format$(tmp.Value, "0.".PadRight(tmp.DecimalPlaces + 2, "0"c))
        End If
    End Sub
    ''' <summary>
    ''' Fills the title and the controls from the register store, shows or hides Loop B and the
    ''' phase rows that match each loop's NPH_MAX, and then recomputes every derived box.
    ''' </summary>
    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        Try
            If SelectedDeviceIndex <> -1 Then
                ' Read once and reused below for tab visibility, base frequencies and phase rows.
                Dim NphmaxA As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_NPH_MAX)
                Dim NphmaxB As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_MAX)
                If GlobalVariables.Use8BitAddress = True Then
                    Me.Text = "Current Balance - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
                Else
                    Me.Text = "Current Balance - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
                End If

                ' A removed page is no longer in TabPages, so the refresh, CheckErrors and
                ' UpdateRegisters all skip it and Loop B's registers are not written. The Count
                ' checks make repeat calls harmless, and Insert at index 1 puts Loop B back after
                ' Loop A.
                If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_MAX) < 2 Then
                    If tbcTopLevel.TabPages.Count = 2 Then tbcTopLevel.TabPages.Remove(tabLoopB)
                Else
                    If tbcTopLevel.TabPages.Count = 1 Then tbcTopLevel.TabPages.Insert(1, tabLoopB)
                End If

                ' Controls are loaded before the derived values, because zero, bandwidth and the
                ' actual frequency read the freshly loaded Kp, Ki and NewFsw controls.
                For Each tabItem As TabPage In tbcTopLevel.TabPages
                    For Each item As Control In tabItem.Controls
                        RefreshForm(item)
                    Next
                Next
                UpdateLoopAZ1()
                UpdateLoopABW()
                UpdateLoopBZ1()
                UpdateLoopBBW()
                Dim OsrateA As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_OSRATE)
                If OsrateA <> 0 And NphmaxA <> 0 Then
                    ' Example: NPH_MAX 4 and OSRATE 25 give 50000 / 100 = 500.
                    txtLoopABaseFsw.Text = Math.Round(50000.0# / (NphmaxA * OsrateA))
                    If OsrateA <> nudLoopANewFsw.Value Then txtLoopANewFswActual.Text = Math.Round(50000 / (CType(NphmaxA, Decimal) * (CType(OsrateA, Decimal) - nudLoopANewFsw.Value)))
                End If

                Dim OsrateB As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_OSRATE)
                If OsrateB <> 0 And NphmaxB <> 0 Then
                    txtLoopBBaseFsw.Text = Math.Round(50000.0# / (NphmaxB * OsrateB))
                    If OsrateB <> nudLoopBNewFsw.Value Then txtLoopBNewFswActual.Text = Math.Round(50000 / (CType(NphmaxB, Decimal) * (CType(OsrateB, Decimal) - nudLoopBNewFsw.Value)))
                End If
                'Offset Current for Thermal Balancing
                'Loop A
                If NphmaxA < 2 Then
                    nudLoopAOffsetPh2.Visible = False
                    lblLoopAPh2.Visible = False
                    lblLoopAPercent2.Visible = False
                    ' Zeroing a hidden phase keeps it out of the phase 1 sum, and UpdateRegisters
                    ' writes that 0 to its register.
                    nudLoopAOffsetPh2.Value = 0
                Else
                    nudLoopAOffsetPh2.Visible = True
                    lblLoopAPh2.Visible = True
                    lblLoopAPercent2.Visible = True
                End If
                If NphmaxA < 3 Then
                    nudLoopAOffsetPh3.Visible = False
                    lblLoopAPh3.Visible = False
                    lblLoopAPercent3.Visible = False
                    nudLoopAOffsetPh3.Value = 0
                Else
                    nudLoopAOffsetPh3.Visible = True
                    lblLoopAPh3.Visible = True
                    lblLoopAPercent3.Visible = True
                End If
                If NphmaxA < 4 Then
                    nudLoopAOffsetPh4.Visible = False
                    lblLoopAPh4.Visible = False
                    lblLoopAPercent4.Visible = False
                    nudLoopAOffsetPh4.Value = 0
                Else
                    nudLoopAOffsetPh4.Visible = True
                    lblLoopAPh4.Visible = True
                    lblLoopAPercent4.Visible = True
                End If
                If NphmaxA < 5 Then
                    nudLoopAOffsetPh5.Visible = False
                    lblLoopAPh5.Visible = False
                    lblLoopAPercent5.Visible = False
                    nudLoopAOffsetPh5.Value = 0
                Else
                    nudLoopAOffsetPh5.Visible = True
                    lblLoopAPh5.Visible = True
                    lblLoopAPercent5.Visible = True
                End If
                If NphmaxA < 6 Then
                    nudLoopAOffsetPh6.Visible = False
                    lblLoopAPh6.Visible = False
                    lblLoopAPercent6.Visible = False
                    nudLoopAOffsetPh6.Value = 0
                Else
                    nudLoopAOffsetPh6.Visible = True
                    lblLoopAPh6.Visible = True
                    lblLoopAPercent6.Visible = True
                End If
                If NphmaxA < 7 Then
                    nudLoopAOffsetPh7.Visible = False
                    lblLoopAPh7.Visible = False
                    lblLoopAPercent7.Visible = False
                    nudLoopAOffsetPh7.Value = 0
                Else
                    nudLoopAOffsetPh7.Visible = True
                    lblLoopAPh7.Visible = True
                    lblLoopAPercent7.Visible = True
                End If
                If NphmaxA < 8 Then
                    nudLoopAOffsetPh8.Visible = False
                    lblLoopAPh8.Visible = False
                    lblLoopAPercent8.Visible = False
                    nudLoopAOffsetPh8.Value = 0
                Else
                    nudLoopAOffsetPh8.Visible = True
                    lblLoopAPh8.Visible = True
                    lblLoopAPercent8.Visible = True
                End If
                'Offset Current for Thermal Balancing
                'Loop B
                If NphmaxB < 2 Then
                    nudLoopBOffsetPh2.Visible = False
                    lblLoopBPh2.Visible = False
                    lblLoopBPercent2.Visible = False
                    nudLoopBOffsetPh2.Value = 0
                Else
                    nudLoopBOffsetPh2.Visible = True
                    lblLoopBPh2.Visible = True
                    lblLoopBPercent2.Visible = True
                End If
                If NphmaxB < 3 Then
                    nudLoopBOffsetPh3.Visible = False
                    lblLoopBPh3.Visible = False
                    lblLoopBPercent3.Visible = False
                    nudLoopBOffsetPh3.Value = 0
                Else
                    nudLoopBOffsetPh3.Visible = True
                    lblLoopBPh3.Visible = True
                    lblLoopBPercent3.Visible = True
                End If
                If NphmaxB < 4 Then
                    nudLoopBOffsetPh4.Visible = False
                    lblLoopBPh4.Visible = False
                    lblLoopBPercent4.Visible = False
                    nudLoopBOffsetPh4.Value = 0
                Else
                    nudLoopBOffsetPh4.Visible = True
                    lblLoopBPh4.Visible = True
                    lblLoopBPercent4.Visible = True
                End If
                ' Recomputed here because the offset handlers stay silent while FormLoaded is
                ' False during the first load.
                txtLoopAOffsetPh1.Text = (0 - (nudLoopAOffsetPh2.Value + nudLoopAOffsetPh3.Value + nudLoopAOffsetPh4.Value + nudLoopAOffsetPh5.Value + nudLoopAOffsetPh6.Value + nudLoopAOffsetPh7.Value + nudLoopAOffsetPh8.Value)).ToString
                txtLoopBOffsetPh1.Text = (0 - (nudLoopBOffsetPh2.Value + nudLoopBOffsetPh3.Value + nudLoopBOffsetPh4.Value)).ToString
            End If
        Catch ex As Exception
            'don't handle any errors here as they are handled by the tmrErrorProvider_Tick event 
        End Try
    End Sub
    ''' <summary>
    ''' Loads one control, recursing into nested TabControls and GroupBoxes; a leaf control's
    ''' register descriptor is found by its Name.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)

        'read the value of the current dictionary item from the registers in PICO-GUI if the device is connected and is a valid choice
        Dim d As RegisterClass
        Dim cboTmp As ComboBox
        Dim nudTmp As NumericUpDown

        ' The four loop registers are read on every call, for each control, because the NewFsw
        ' cases need them.
        Dim Osrate As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_OSRATE)
        Dim NphmaxA As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_NPH_MAX)
        Dim OsrateB As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_OSRATE)
        Dim NphmaxB As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_MAX)
        'find the correct datatype to update
        Select Case controlItem.GetType
            Case GetType(TabControl)
                Dim tmpItem As TabControl = DirectCast(controlItem, TabControl)
                Dim tabItem As TabPage
                For Each tabItem In tmpItem.TabPages
                    For Each item As Control In tabItem.Controls
                        RefreshForm(item)
                    Next
                Next

            Case GetType(GroupBox)
                Dim tmpItem As GroupBox = DirectCast(controlItem, GroupBox)
                For Each item As Control In tmpItem.Controls
                    RefreshForm(item)
                Next

            Case GetType(CheckBox)
                'use Int2Bln to translate between the integer in the register to a boolean
                d = ControlDictionary.Item(controlItem.Name)
                ' The register's integer is mapped to the check state through Int2Bln.
                DirectCast(controlItem, CheckBox).Checked = UtilityModule.Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, d))

            Case GetType(NumericUpDown)
                d = ControlDictionary.Item(controlItem.Name)
                nudTmp = DirectCast(controlItem, NumericUpDown)

                ' Limits and step come from the descriptor and are set before the value, so
                ' SetValue works within this register's range.
                nudTmp.Minimum = d.Min
                nudTmp.Maximum = d.Max
                nudTmp.Increment = d.Delta
                Try
                    Select Case controlItem.Name
                        Case nudLoopANewFsw.Name
                            Dim val As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, d)
                            ' The register stores the frequency step in a 4-bit sign form: 0 to 7
                            ' stay as they are, and 8 to 15 become 0 to -7, so register 10 shows
                            ' as -2. UpdateRegisters reverses this.
                            If val >= 8 Then val = 8 - val
                            ' Fixed limits that match the -7 to 7 range the decoding above can
                            ' produce.
                            nudTmp.Minimum = -7
                            nudTmp.Maximum = 7
                            nudTmp.Increment = 1
                            UtilityModule.SetValue(nudTmp, val)
                            If Osrate <> 0 And NphmaxA <> 0 Then
                                ' Updated here as well, because the control value has just
                                ' changed.
                                If Osrate <> nudLoopANewFsw.Value Then txtLoopANewFswActual.Text = Math.Round(50000 / (CType(NphmaxA, Decimal) * (CType(Osrate, Decimal) - nudLoopANewFsw.Value)))
                            End If
                        Case nudLoopBNewFsw.Name
                            Dim val As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, d)
                            If val >= 8 Then val = 8 - val
                            nudTmp.Minimum = -7
                            nudTmp.Maximum = 7
                            nudTmp.Increment = 1
                            UtilityModule.SetValue(nudTmp, val)
                            If OsrateB <> 0 And NphmaxB <> 0 Then
                                If OsrateB <> nudLoopBNewFsw.Value Then txtLoopBNewFswActual.Text = Math.Round(50000 / (CType(NphmaxB, Decimal) * (CType(OsrateB, Decimal) - nudLoopBNewFsw.Value)))
                            End If
                        Case Else
                            ' Signed registers are decoded through UInt2Int using the register
                            ' length, and then scaled; unsigned values are scaled directly.
                            If d.Signed Then
                                UtilityModule.SetValue(nudTmp, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, d), d.Length) * d.Delta + d.Offset)
                            Else
                                ' Shown value = raw × Delta + Offset; for example, raw 24 with
                                ' Delta 0.5 and Offset -10 shows 2.
                                UtilityModule.SetValue(nudTmp, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, d) * d.Delta + d.Offset)
                            End If
                    End Select

                Catch ex As Exception
                    ' Any exception while loading this control ends up here, including one raised
                    ' by SetValue.
                    MsgBox("Please go to Phase and Frequency design tool to set Fsw")
                End Try

            Case GetType(ComboBox)
                'set the value of the combobox
                d = ControlDictionary.Item(controlItem.Name)
                cboTmp = DirectCast(controlItem, ComboBox)
                Dim errString As String = ""
                Dim cboReg As Integer
                cboReg = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, d)
                Try
                    Select Case controlItem.Name
                        Case cboLoopABlackTime.Name, cboLoopBBlackTime.Name
                            ' Black-time registers count from 1: raw 3 selects index 2, and raw 0
                            ' has no item, so the box is left empty with an error.
                            If cboReg = 0 Then
                                cboTmp.SelectedIndex = -1
                                errString = "Select a valid item"
                            Else
                                cboTmp.SelectedIndex = cboReg - 1
                                errString = ""
                            End If
                        Case Else
                            ' The other boxes use the raw value directly as the item index.
                            cboTmp.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, d)
                    End Select
                Catch ex As Exception
                    'catch cases for when SDCLK/VCO = 0
                    cboTmp.SelectedIndex = -1
                    errString = "Select a valid item"
                End Try
                ' Called on every path, so a valid reload also removes an earlier error icon.
                SetError(cboTmp, errString)
            ' Text boxes have no dictionary entry; their text is derived elsewhere in this form.
            Case GetType(TextBox)
                Select Case controlItem.Name
                    Case txtLoopAOffsetPh1.Name, txtLoopBOffsetPh1.Name, txtLoopABaseFsw.Name, txtLoopBBaseFsw.Name, txtLoopANewFswActual.Name, txtLoopBNewFswActual.Name, txtLoopAZ1.Name, txtLoopABW.Name, txtLoopBZ1.Name, txtLoopBBW.Name
                        'don't refresh these controls as they are read only
                    Case Else
                        'do nothing for the other cases
                End Select
        End Select
        ' Loading values fires change handlers that add the asterisk; resetting it here keeps
        ' values read from the device from showing as pending edits.
        btnWrite.Text = "Write to device"
    End Sub
    ''' <summary>
    ''' Copies every control on the visible tabs into the register store, writes the collected
    ''' registers, and reads them back when the write succeeded.
    ''' </summary>
    Private Sub UpdateRegisters()
        Dim commandList As New List(Of RegisterClass)
        Dim tabItem As TabPage
        Dim errCode As Integer
        'create a list of all the registers in all the controls on all the tabs
        For Each tabItem In tbcTopLevel.TabPages
            For Each item As Control In tabItem.Controls
                UpdateRegisters(item, commandList)
            Next
        Next

        'send the list of commands to the USB board
        'check for write error, then abort if error occurs
        errCode = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        'check for read only error, then continue with the read portion if error occurs
        'Read errors get thrown away
        If errCode = 0 Then errCode = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        ' Success clears any earlier write error icon; on failure the message stays on btnWrite
        ' until the next successful write or a refresh.
        If errCode = 0 Then
            'clear the errWriteButton control 
            errWriteButton.SetError(btnWrite, "")
        Else
            If errCode = -1 Then
                'display that an error happened 
                errWriteButton.SetError(btnWrite, "Check USB cable connections.")
            Else
                errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mirrors RefreshForm(Control): recurses into containers, converts each leaf control back to a
    ''' raw value, stores it and adds its descriptor to commandList.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim d As RegisterClass
        Dim cboTmp As ComboBox
        Dim nudTmp As NumericUpDown
        Dim chkTmp As CheckBox
        Dim newVal As Integer
        'find datatype to update the registers with
        Select Case controlItem.GetType
            Case GetType(TabControl)
                Dim tmpItem As TabControl = DirectCast(controlItem, TabControl)
                Dim tabItem As TabPage
                For Each tabItem In tmpItem.TabPages
                    For Each item As Control In tabItem.Controls
                        UpdateRegisters(item, commandList)
                    Next
                Next
            Case GetType(GroupBox)
                Dim tmpItem As GroupBox = DirectCast(controlItem, GroupBox)
                For Each item As Control In tmpItem.Controls
                    UpdateRegisters(item, commandList)
                Next
            Case GetType(CheckBox)
                Select Case controlItem.Name
                    ' Place checkbox case statements here
                    Case Else
                        d = ControlDictionary.Item(controlItem.Name)
                        commandList.Add(d)
                        chkTmp = DirectCast(controlItem, CheckBox)
                        ' Bln2Int turns the check state back into the register's integer.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, d, UtilityModule.Bln2Int(chkTmp.Checked))
                End Select
            Case GetType(NumericUpDown)
                d = ControlDictionary.Item(controlItem.Name)
                commandList.Add(d)
                nudTmp = DirectCast(controlItem, NumericUpDown)
                Select Case controlItem.Name
                    Case nudLoopANewFsw.Name, nudLoopBNewFsw.Name
                        ' Inverse of the decoding in RefreshForm: -3 is stored as 11 and 5 is
                        ' stored as 5, so values from -7 to 7 fit in 0 to 15.
                        If nudTmp.Value < 0 Then
                            newVal = 8 - nudTmp.Value
                        Else
                            newVal = nudTmp.Value
                        End If
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, d, newVal)
                    Case Else
                        'set the value of the numeric up down control and add the item to the list
                        newVal = (CType(nudTmp.Value, Single) - d.Offset) / d.Delta

                        'the incoming value needs to be a usint auto-clipped to handle
                        'negative numbers.
                        'Together with the TypeRega function,
                        'this implementation will avoid incorrect writes to registers
                        If newVal < 0 Then
                            ' Negative raw values go through Int2UInt with the register length
                            ' before they are stored.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, d, UtilityModule.Int2UInt(newVal, d.Length))
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, d, newVal)
                        End If
                End Select

            Case GetType(ComboBox)
                'set the combobox register value for each combobox
                d = ControlDictionary.Item(controlItem.Name)
                cboTmp = DirectCast(controlItem, ComboBox)

                Select Case controlItem.Name
                    Case cboLoopABlackTime.Name, cboLoopBBlackTime.Name
                        ' Reverses the +1 offset used when loading, so index 2 is stored as 3.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, d, cboTmp.SelectedIndex + 1)
                    Case Else
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, d, cboTmp.SelectedIndex)
                End Select

                ' The combo's descriptor is added after its value is stored; the list is not sent
                ' until the whole walk has finished.
                commandList.Add(d)
        End Select
    End Sub
    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        ' Opens the help document for this window through LaunchHelpFile.
        LaunchHelpFile(SierraBHelpDocuments.CurrentBalance)
    End Sub


End Class
