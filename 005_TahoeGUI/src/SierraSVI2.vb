Public Class SierraSVI2
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    Private FormLoaded As Boolean = False
    ''' <summary>
    ''' Bound to the main form so that "Sierra" property changes from any window refresh this one.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0

    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "Sierra" Then
            RefreshForm()
        End If
    End Sub

    Private Sub SierraSVI2_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If (Me.Visible And FormLoaded) Then
            RefreshForm()
        End If
    End Sub

    Private Sub SierraSVI2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Set the 'padding' (extra space reserved for the error icon).
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        'Call its method SetIconPadding.
        errWriteButton.SetIconPadding(btnWrite, 5)

        'Build list of all registers for this window
        BuildControlDictionary()
        RefreshForm()

        'start the error list checking timer
        tmrErrorProvider.Start()
        ' Set last, so change events fired by the first RefreshForm do not mark the form dirty,
        ' and VisibleChanged does not refresh a second time during load.
        FormLoaded = True
    End Sub

    'Draw the form and its controls double-buffered (WS_EX_COMPOSITED)
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        'Cancel the close and just hide
        'if closing because user clicked 'X',
        'not if closing because ComPort_Disconnected Or App closing
        If (e.CloseReason <> CloseReason.WindowsShutDown _
            AndAlso e.CloseReason <> CloseReason.ApplicationExitCall _
            AndAlso e.CloseReason <> CloseReason.FormOwnerClosing) Then
            ' Cancelling keeps this instance alive for reuse. Shutdown, application exit and owner
            ' closing still close it.
            e.Cancel = True
        End If
        ' Then let the OnFormClosing Method work as you normally would:
        MyBase.OnFormClosing(e)
        ' Hide runs in every case, including when the close goes ahead.
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        UpdateRegisters()
        ' This form also handles "Sierra" notifications, so it refreshes itself from the stored
        ' values after a write.
        frmMain.NotifyPropertyChanged("Sierra")
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        'if the write button was in the warn state, reset it
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' The timer is stopped for the whole tick and restarted at the end, so the next check
        ' comes 500 ms after this one finishes.
        tmrErrorProvider.Stop()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        'Set window title with I2C address
        If (SelectedDeviceIndex <> -1) Then
            If Use8BitAddress = True Then
                ' The 8-bit form is the 7-bit address doubled, so 0x30 shows as "0x60". PadLeft
                ' keeps at least two hex digits, so 0x5 shows as "05".
                Me.Text = "LANLETRA SVI2 - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0") ' 8-bit I2C address
            Else
                Me.Text = "LANLETRA SVI2 - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")      ' 7-bit I2C address
            End If
        End If
        'If no device is selected, disable everything, select a device in the main window
        If SelectedDeviceIndex = -1 Then
            ' Every top-level control is disabled, including Close and Help.
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() Then 'See if there are any errors on the form
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = True
            Next
            ' Refresh stays enabled so the user can reload the device values over the bad entries.
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)
        ElseIf OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = False Then
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            ' With communication lost in online mode, both device actions are blocked.
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            For Each ctrl As Control In Me.Controls
                ' This is an exact type match, so a control derived from GroupBox falls to the
                ' Else branch.
                If ctrl.GetType() = GetType(GroupBox) Then
                    Select Case CType(ctrl, GroupBox).Name

                        'LoopA Group
                        Case grpLoopA.Name
                            ctrl.Enabled = True
                        'LoopB Group
                        Case grpLoopB.Name
                            ' Loop B is usable only when LP1_NPH_MAX is non-zero. The same rule is
                            ' applied in RefreshForm.
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX) <> 0 Then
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

    Private Function CheckErrors() As Boolean
        Dim formError As Boolean = False        'Flag to indicate active error on form
        Dim errorFound As Boolean = False       'Flag to indicate error found in tab
        'Check each tab page
        For Each ctrl As Control In Me.Controls
            CheckErrors(ctrl, formError, errorFound)
        Next
        'Return result
        Return formError
    End Function

    ''' <summary>
    ''' Recursive search. formError is set by any control showing an ErrorProvider1 message.
    ''' tabError reports the error to the enclosing tab, and that tab's Tag becomes 1.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Select Case controlItem.GetType
            Case GetType(TabControl)
                For Each tpg As TabPage In CType(controlItem, TabControl).TabPages
                    Dim errorFound As Boolean = False       'Flag to indicate error found on tab
                    tpg.Tag = 0                             'Reset tab flag
                    'Search for error
                    For Each ctrl As Control In tpg.Controls
                        CheckErrors(ctrl, formError, errorFound)
                    Next
                    'Set indicators depending on whether an error was found on this tab
                    If errorFound Then
                        tpg.Tag = 1
                        tabError = True
                    End If
                Next
            Case GetType(GroupBox)
                For Each ctrl As Control In CType(controlItem, GroupBox).Controls
                    CheckErrors(ctrl, formError, tabError)
                Next
            Case Else
                ' Only ErrorProvider1 counts as a form error. The errWriteButton warning does not
                ' disable writing.
                If ErrorProvider1.GetError(controlItem).Length > 0 Then
                    tabError = True
                    formError = True
                End If
        End Select
    End Sub

    'Set padding to show error symbol on form
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        'Recursively search the controls for valid 'containers',
        'calling SetIconPadding( 25 ) for each one encountered.
        For Each ctrl As Control In controls
            ' Applied to every control at any depth, leaving room for the icon at the right of
            ' each control.
            Provider.SetIconPadding(ctrl, 25)
            Provider.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctrl.Controls)
        Next
    End Sub

    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        Dim errText As String
        'Recursively search the controls for errors,
        For Each ctrl As Control In controls
            errText = provider.GetError(ctrl)
            'Determine if error icon is set
            If errText.Length > 0 Then
                'Add control to error list
                errors.Add(errText)
            End If
            'Recursively search child controls.
            ErrorProviderErrorsList(provider, ctrl.Controls, errors)
        Next
    End Sub
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    'generic method to set error icon on form
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub

    'Placeholder. 
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)

    End Sub

    'Create a mapping between control to the related register structure 
    'that allows values to be auto-populated in the form
    Private Sub BuildControlDictionary()
        ' Keys are control names. The refresh and update walks look up every CheckBox,
        ' NumericUpDown, ComboBox and TextBox by name, so adding one of these controls without an
        ' entry here throws KeyNotFoundException. Add also throws if a name is added twice, so
        ' this must run only once per instance.
        ControlDictionary.Add(cboHeaderSetting.Name, Sierra.SVI2_SWAP_LP0_LP1_ADDR)
        ControlDictionary.Add(chkEnableLanletraOCP.Name, Sierra.LANLETRA_OCP_EN)
        ControlDictionary.Add(nudLoopAVotfcDelay.Name, Sierra.LP0_SVI2_DVID_DELAY)
        ControlDictionary.Add(nudLoopADefaultOffset.Name, Sierra.LP0_SVI2_OFFSET_OTP)
        ControlDictionary.Add(nudLoopAIccMax.Name, Sierra.LP0_ICC_MAX)
        ControlDictionary.Add(nudLoopBVotfcDelay.Name, Sierra.LP1_SVI2_DVID_DELAY)
        ControlDictionary.Add(nudLoopBDefaultOffset.Name, Sierra.LP1_SVI2_OFFSET_OTP)
        ControlDictionary.Add(nudLoopBIccMax.Name, Sierra.LP1_ICC_MAX)
    End Sub

    'Event if a user selects an item in the boxes.
    'Auto-checks if the selection is valid (other than no-selection
    Private Sub cbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHeaderSetting.SelectedIndexChanged
        'Only run this code after the window has loaded
        If FormLoaded Then
            Dim errText As String = ""
            Dim combo As ComboBox = CType(sender, ComboBox)
            'Check if user has selected an item
            If combo.SelectedIndex = -1 Then
                errText = "Select a valid item"
            Else
                errText = ""
            End If
            SetError(combo, errText)
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Leaving either Icc Max box also marks the form dirty, even when the value did not change.
    ''' </summary>
    Private Sub nud_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAVotfcDelay.ValueChanged, nudLoopADefaultOffset.ValueChanged, nudLoopBVotfcDelay.ValueChanged, _
    nudLoopBDefaultOffset.ValueChanged, nudLoopAIccMax.ValueChanged, nudLoopBIccMax.ValueChanged, nudLoopAIccMax.Leave, nudLoopBIccMax.Leave
        'Only run this code after the window has loaded
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    'when leaving the box, pad extra zeros so the values match up
    Private Sub nud_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAVotfcDelay.Leave, nudLoopADefaultOffset.Leave, nudLoopBVotfcDelay.Leave, _
    nudLoopBDefaultOffset.Leave, nudLoopAIccMax.Leave, nudLoopBIccMax.Leave
        Dim nud As NumericUpDown = CType(sender, NumericUpDown)
        'if the text was cleared, show the current value again
        If nud.Controls(1).Text = "" Then
            ' Controls(1) is the edit box inside the NumericUpDown. The format has as many zeros
            ' as DecimalPlaces, so with 2 places it is "0.00" and 3.5 shows as "3.50".
            nud.Controls(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"))
        End If
    End Sub

    Private Sub chk_CheckChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableLanletraOCP.CheckedChanged
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        'With no device selected, the error timer shows the disabled state
        If SelectedDeviceIndex = -1 Then
            Exit Sub
        End If

        'Set window title with I2C address
        If Use8BitAddress = True Then
            Me.Text = "LANLETRA SVI2 - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0") ' 8-bit I2C address
        Else
            Me.Text = "LANLETRA SVI2 - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")      ' 7-bit I2C address
        End If
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX) = 0 Then
            grpLoopB.Enabled = False
        Else
            grpLoopB.Enabled = True
        End If
        ' Checks registers dictionary and dropdown boxes in each tab
        For Each ctrl As Control In Me.Controls
            RefreshForm(ctrl)
        Next
    End Sub
    Private Sub RefreshForm(ByRef controlItem As Control)
        Select Case controlItem.GetType
            Case GetType(TabControl)
                For Each tpg As TabPage In CType(controlItem, TabControl).TabPages
                    For Each ctrl As Control In tpg.Controls
                        RefreshForm(ctrl)
                    Next
                Next
            Case GetType(GroupBox)
                For Each ctrl As Control In CType(controlItem, GroupBox).Controls
                    RefreshForm(ctrl)
                Next
            Case GetType(CheckBox)
                Dim register As RegisterClass = ControlDictionary.Item(controlItem.Name)
                CType(controlItem, CheckBox).Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register))
            Case GetType(NumericUpDown)
                Dim register As RegisterClass = ControlDictionary.Item(controlItem.Name)
                Dim nud As NumericUpDown = CType(controlItem, NumericUpDown)
                'Set the display range and increment of the slider
                nud.Minimum = register.Min
                nud.Maximum = register.Max
                nud.Increment = register.Delta
                'set offset value for formula for Loop A default offset and Loop B default offset
                If (controlItem.Name = nudLoopADefaultOffset.Name) Or (controlItem.Name = nudLoopBDefaultOffset.Name) Then
                    'PROTEUS BUG: get number of bits for register with negative value
                    SetValue(nud, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register), register.Length) * register.Delta + register.Offset)
                Else
                    'All other register (including Loop A VOTFC delay and Loop B VOTFC delay register) not have negative value
                    SetValue(nud, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register) * register.Delta + register.Offset)
                End If
            Case GetType(ComboBox)
                Dim combo As ComboBox = CType(controlItem, ComboBox)
                Dim register As RegisterClass = ControlDictionary.Item(controlItem.Name)
                Try
                    ' The raw register value is used directly as the item index, so the order of
                    ' the Items list must match the register encoding. An out-of-range value
                    ' throws, and the Catch clears the selection.
                    combo.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register)
                Catch ex As Exception
                    ' Clearing the selection raises SelectedIndexChanged, which after load sets
                    ' the same error.
                    combo.SelectedIndex = -1 'nothing
                    SetError(combo, "Select a valid item")
                End Try
            Case GetType(TextBox)
                Dim register As RegisterClass = ControlDictionary.Item(controlItem.Name)
                Dim textBox As TextBox = CType(controlItem, TextBox)
                textBox.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register))
            Case Else
        End Select
        ' This runs after the value setters, so it overrides the "*" that their change events add
        ' during a refresh.
        btnWrite.Text = "Write to device"
    End Sub

    Private Sub UpdateRegisters()
        Dim commandList As New List(Of RegisterClass)
        Dim result As Integer
        'Write each tab page register
        For Each ctrl As Control In Me.Controls
            UpdateRegisters(ctrl, commandList)
        Next
        ' The same registers are written and then read back. The read-back only runs if the write
        ' returned 0.
        result = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        If result = 0 Then
            result = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        End If
        ' A result of 0 clears the button warning, -1 points to the USB link, and any other
        ' nonzero code is reported as an I2C bus interruption.
        If result = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf result = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub

    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Select Case controlItem.GetType
            Case GetType(TabControl)
                For Each tpg As TabPage In CType(controlItem, TabControl).TabPages
                    For Each ctrl As Control In tpg.Controls
                        UpdateRegisters(ctrl, commandList)
                    Next
                Next
            Case GetType(GroupBox)
                For Each ctrl As Control In CType(controlItem, GroupBox).Controls
                    UpdateRegisters(ctrl, commandList)
                Next
            Case GetType(CheckBox)
                Dim register As RegisterClass = ControlDictionary.Item(controlItem.Name)
                commandList.Add(register)
                Dim chkBox As CheckBox = CType(controlItem, CheckBox)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, Bln2Int(chkBox.Checked))
            Case GetType(NumericUpDown)
                Dim register As RegisterClass = ControlDictionary.Item(controlItem.Name)
                commandList.Add(register)
                Dim Value As Integer
                ' Reverses the scaling used on refresh: raw = (shown value - Offset) / Delta. For
                ' example, with Delta 0.25 and Offset 0, a shown 1.50 gives 6. CInt rounds to the
                ' nearest integer, and exact halves go to the even integer.
                Value = CInt((Convert.ToSingle(CType(controlItem, NumericUpDown).Value) - register.Offset) / register.Delta)
                ' Negative raw counts are passed through Int2UInt with the register's bit length
                ' before storing. Zero and positive counts are stored unchanged.
                If Value < 0 Then
                    'PROTEUS BUG: get number of bits for register with negative value
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, Int2UInt(Value, register.Length))
                Else
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, Value)
                End If
            Case GetType(ComboBox)
                Dim combo As ComboBox = CType(controlItem, ComboBox)
                Dim register As RegisterClass = ControlDictionary.Item(controlItem.Name)
                ' The write stores the index directly. -1 cannot reach the device because the
                ' error it raises disables the Write button.
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, combo.SelectedIndex)
                commandList.Add(register)
            Case GetType(TextBox)
                'Do nothing
        End Select
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Call HelpDocuments.LaunchHelpFile(SierraHelpDocumentsModule.SierraHelpDocuments.SVI2)
    End Sub
End Class
