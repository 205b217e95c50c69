''' <summary>
''' A settings window that shows and edits the gamer-pin enable, offset and VID fields of two loops
''' (A and B) for the device selected in the main form. Each editable control is tied by its Name to
''' a RegisterClass descriptor in ControlDictionary. RefreshForm walks the control tree and copies
''' register values into controls, and UpdateRegisters walks it the other way, writes the collected
''' registers and reads them back. A timer re-checks selection, validation errors and link state on
''' every tick and enables controls and sets warnings to match. A write raises the main form's
''' "Sequoia" notification, which in turn refreshes this window.
''' </summary>
Public Class SequoiaBriveria

    ''' <summary>
    ''' Keyed by control Name, so every CheckBox, NumericUpDown and ComboBox reached by the tree
    ''' walks needs an entry here, or the lookup throws KeyNotFoundException.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' Set only at the end of Load, so VisibleChanged cannot refresh before the dictionary exists.
    ''' </summary>
    Private FormLoaded As Boolean = False

    ''' <summary>
    ''' Declared WithEvents on the main form so that its PropertyChanged can drive refreshes of this
    ''' window.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Only the "Sequoia" notification matters here. btnWrite raises it too, so this window
        ' also redraws from the register array after its own write.
        If e.PropertyName = "Sequoia" Then
            RefreshForm()
        End If
    End Sub

    Private Sub Sequoia_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible And FormLoaded = True Then
            RefreshForm()
        End If
    End Sub

    Private Sub SequoiaBriveria_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Applies 25-pixel right-aligned error icons to every control, recursing into containers.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)

        ' The dictionary must be built before RefreshForm looks controls up, and the timer starts
        ' only after the form holds device values.
        BuildControlDictionary()
        RefreshForm()
        tmrErrorProvider.Start()
        FormLoaded = True
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            ' Adds the Win32 WS_EX_COMPOSITED extended style, so the window and its children paint
            ' double-buffered, which reduces flicker when the timer toggles Enabled on controls.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' A user close is cancelled, so the instance survives to be shown again. Shutdown,
        ' Application.Exit and owner closing are allowed through.
        If (e.CloseReason <> CloseReason.WindowsShutDown) AndAlso (e.CloseReason <> CloseReason.ApplicationExitCall) AndAlso (e.CloseReason <> CloseReason.FormOwnerClosing) Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        ' Runs whether or not the close was cancelled.
        Hide()

    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Hide()
    End Sub
    Private Sub btnWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        UpdateRegisters()
        'call an update event in the main form
        frmMain.NotifyPropertyChanged("Sequoia")
    End Sub
    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        ' Discards the last write error and the unsaved-changes asterisk, because the controls now
        ' match the register array again.
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

#Region "Control Checks"

    ''' <summary>
    ''' Cached copies of the global selection. UpdateRegisters uses them directly, so a write
    ''' targets the device last seen by a tick or a refresh.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0

#Region "ErrorProvider"
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick

        ' Stopped during the body and restarted at the end, so each interval is counted from the
        ' end of the previous pass.
        tmrErrorProvider.Stop()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then
            If Use8BitAddress = True Then
                ' In 8-bit mode the 7-bit address is doubled, so 0x30 shows as 0x60. PadLeft keeps
                ' two digits, so 0x5 shows as "05".
                Me.Text = "Briveria - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Briveria - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        ' Branches are ranked: no device, then form errors, then lost communication (online mode
        ' only), then normal.
        If SelectedDeviceIndex = -1 Then
            'No device selected
            For Each ctl As Control In Me.Controls
                ' Only top-level controls are touched; a disabled container also disables its
                ' children.
                ctl.Enabled = False
            Next

            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")

        ElseIf CheckErrors() = True Then
            'Device select and error in form
            For Each ctl As Control In Me.Controls
                ctl.Enabled = True
            Next
            ' With errors, Write is blocked but Refresh stays usable, so the user can reload
            ' device values over the bad input.
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)


        ElseIf OnLineMode = True And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = False Then
            'Device select, communication lost
            For Each ctl As Control In Me.Controls
                ctl.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

        Else
            'Device select, no error in form

            For Each ctl As Control In Me.Controls
                ' Among group boxes, only grpLoopA and grpLoopB are handled; any other group box
                ' keeps its current Enabled state. Loop B is enabled only while LP1_NPH_MAX reads
                ' nonzero.
                If ctl.GetType() = GetType(GroupBox) Then
                    Select ctl.Name
                        Case grpLoopA.Name
                            ctl.Enabled = True
                        Case grpLoopB.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX) Then
                                ctl.Enabled = True
                            Else
                                ctl.Enabled = False
                            End If


                    End Select
                Else
                    ctl.Enabled = True
                End If
            Next

            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)

        End If
        tmrErrorProvider.Start()

    End Sub

    ''' <summary>
    ''' True if any nested control carries an ErrorProvider1 message. The per-tab flag is computed
    ''' but not returned.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim formError As Boolean = False
        Dim tabError As Boolean = False

        For Each ctl As Object In Me.Controls
            CheckErrors(ctl, formError, tabError)
        Next

        Return formError

    End Function

    ''' <summary>
    ''' Recurses only into TabControl and GroupBox. Each tab page's Tag is reset to 0 and set to 1
    ''' if something on it has an error, and pageError bubbles up through tabError.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim controlType As Type = controlItem.GetType()

        If controlType = GetType(TabControl) Then

            For Each tp As TabPage In DirectCast(controlItem, TabControl).TabPages
                Dim pageError As Boolean = False
                tp.Tag = 0
                For Each ctl As Control In tp.Controls
                    CheckErrors(ctl, formError, pageError)
                Next
                If pageError Then
                    tp.Tag = 1
                    tabError = True
                End If
            Next

        ElseIf controlType = GetType(GroupBox) Then

            For Each ctl As Control In DirectCast(controlItem, GroupBox).Controls
                CheckErrors(ctl, formError, tabError)
            Next

        ElseIf ErrorProvider1.GetError(controlItem).Length > 0 Then
            tabError = True
            formError = True
        End If

    End Sub

    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)

        For Each cont As Control In controls

            Provider.SetIconPadding(cont, 25)
            Provider.SetIconAlignment(cont, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, cont.Controls)

        Next

    End Sub

    ''' <summary>
    ''' Gathers every non-empty ErrorProvider message, recursing through each control's Controls
    ''' collection, into the caller's list.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))

        Dim err As String

        For Each cont As Control In controls

            err = provider.GetError(cont)

            If err.Length > 0 Then
                errors.Add(err)
            End If

            ErrorProviderErrorsList(provider, cont.Controls, errors)

        Next

    End Sub

    Private Function GetError(ByVal sender As Object) As String
        GetError = ErrorProvider1.GetError(sender)
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub

    ''' <summary>
    ''' WarningProvider is separate from ErrorProvider1, so warnings never count in CheckErrors;
    ''' passing Nothing clears the warning.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(sender, warningString)

    End Sub
#End Region
#End Region

#Region "Navigation"
    ''' <summary>
    ''' Dictionary.Add throws on a duplicate key, so this must run once per instance; Load is its
    ''' only caller here.
    ''' </summary>
    Private Sub BuildControlDictionary()

        'Add each control/register pair to the ControlDictionary (called at form load)

        ControlDictionary.Add(chkLoopBEnableGamerPin.Name, Sequoia.LP1_GAMER_PIN_EN)
        ControlDictionary.Add(nudLoopBGamerOffset.Name, Sequoia.LP1_GAMER_OFFSET)
        ControlDictionary.Add(nudLoopBGamerVID.Name, Sequoia.LP1_GAMER_VID)

        ControlDictionary.Add(chkLoopAEnableGamerPin.Name, Sequoia.LP0_GAMER_PIN_EN)
        ControlDictionary.Add(nudLoopAGamerOffset.Name, Sequoia.LP0_GAMER_OFFSET)
        ControlDictionary.Add(nudLoopAGamerVID.Name, Sequoia.LP0_GAMER_VID)

    End Sub

#End Region

#Region "Control Change Events"

    ''' <summary>
    ''' Flags a ComboBox with no selection. The next timer tick then sees the error through
    ''' CheckErrors and disables Write.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim errMsgString As String = ""
        Dim ctl As ComboBox

        ctl = sender

        If ctl.SelectedIndex = -1 Then
            errMsgString = "Select a valid item."
        Else
            errMsgString = ""
        End If

        SetError(ctl, errMsgString)
        errMsgString = ""

        ' The trailing asterisk marks unsaved edits; RefreshForm and btnRefresh restore the plain
        ' text.
        btnWrite.Text = "Write to device*"

    End Sub

    Private Sub nud_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopAGamerOffset.ValueChanged, nudLoopAGamerVID.ValueChanged, nudLoopBGamerOffset.ValueChanged, nudLoopBGamerVID.ValueChanged
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub nud_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopAGamerOffset.Leave, nudLoopAGamerVID.Leave, nudLoopBGamerOffset.Leave, nudLoopBGamerVID.Leave
        Dim ctl As NumericUpDown = sender

        ' Controls(1) is the NumericUpDown's inner edit box. If the user left it blank, the
        ' current Value is shown again with DecimalPlaces digits: for 2 places the format is
        ' "0.00", so 1.5 shows as "1.50".
        If ctl.Controls(1).Text = "" Then
            ctl.Controls(1).Text = Format(ctl.Value, "0.".PadRight(ctl.DecimalPlaces + 2, "0"))
        End If
    End Sub

    Private Sub chk_CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLoopAEnableGamerPin.CheckedChanged, chkLoopBEnableGamerPin.CheckedChanged
        btnWrite.Text = "Write to device*"

    End Sub

#End Region

#Region "Device to GUI and back"


    ''' <summary>
    ''' Reads values through GetRegisterValue, which is shared with the timer and the write path.
    ''' Any exception ends the pass silently, leaving the remaining controls as they were.
    ''' </summary>
    Private Sub RefreshForm()

        'updates the GUI to reflect current device state
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        Try
            If SelectedDeviceIndex <> -1 Then

                If Use8BitAddress = True Then
                    Me.Text = "BRIVERIA - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
                Else
                    Me.Text = "BRIVERIA - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
                End If
                ' Same LP1_NPH_MAX rule the timer applies, set here so Loop B is right immediately
                ' after a refresh.
                If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX) Then
                    grpLoopB.Enabled = True
                Else
                    grpLoopB.Enabled = False
                End If

                For Each ctl As Control In Me.Controls
                    RefreshForm(ctl)
                Next

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Maps raw register values to controls by type, recursing through tabs and group boxes.
    ''' NumericUpDown shows raw × Delta + Offset: with Delta 0.005 and Offset 0, a raw value of 100
    ''' shows as 0.5. Signed fields are first converted with UInt2Int using the field's Length.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        Dim controlType As Type = controlItem.GetType()
        Dim ctlItem As RegisterClass

        If controlType = GetType(TabControl) Then

            For Each tp As TabPage In DirectCast(controlItem, TabControl).TabPages
                For Each ctl As Control In tp.Controls
                    RefreshForm(ctl)
                Next
            Next

        ElseIf controlType = GetType(GroupBox) Then

            For Each ctl As Control In DirectCast(controlItem, GroupBox).Controls
                RefreshForm(ctl)
            Next

        ElseIf controlType = GetType(CheckBox) Then
            ctlItem = ControlDictionary.Item(controlItem.Name)
            DirectCast(controlItem, CheckBox).Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ctlItem))

        ElseIf controlType = GetType(NumericUpDown) Then
            Dim nud As NumericUpDown
            ctlItem = ControlDictionary.Item(controlItem.Name)
            nud = DirectCast(controlItem, NumericUpDown)

            ' Range and step are set before the value, so the value is checked against this
            ' register's limits.
            nud.Minimum = ctlItem.Min
            nud.Maximum = ctlItem.Max
            nud.Increment = ctlItem.Delta

            If ctlItem.Signed Then
                SetValue(nud, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ctlItem), ctlItem.Length) * ctlItem.Delta + ctlItem.Offset)
            Else
                SetValue(nud, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ctlItem) * ctlItem.Delta + ctlItem.Offset)
            End If

        ElseIf controlType = GetType(ComboBox) Then

            Dim cbo As ComboBox
            ctlItem = ControlDictionary.Item(controlItem.Name)
            cbo = DirectCast(controlItem, ComboBox)

            Try
                ' The raw value is used directly as the item index. An out-of-range value throws,
                ' and the box is left empty and flagged instead.
                cbo.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ctlItem)
            Catch ex As Exception
                cbo.SelectedIndex = -1
                SetError(cbo, "Select a valid item")
            End Try

        ElseIf controlType = GetType(TextBox) Then

            Dim txt As TextBox
            ctlItem = ControlDictionary.Item(controlItem.Name)
            txt = DirectCast(controlItem, TextBox)

            ' Shown as hex only; UpdateRegisters has no TextBox branch, so text edits are never
            ' written.
            txt.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ctlItem))

        End If
        ' Runs on every recursive call, so the button loses its asterisk once any refresh
        ' completes.
        btnWrite.Text = "Write to device"
    End Sub



#End Region

#Region "Write to Device"
    ''' <summary>
    ''' Collects every mapped register, stores the control values into the register array, writes
    ''' the list, and reads it back only when the write returned 0. Status 0 clears the error, -1
    ''' points to USB, and any other value reports an I2C interruption.
    ''' </summary>
    Private Sub UpdateRegisters()

        Dim returnStatus As Integer

        'Builds a list of registers that the GUI would like to updated
        Dim commandList As List(Of RegisterClass) = New List(Of RegisterClass)
        'Call UpdateRegisterValue for each control on the form
        'which will update the register array and add the command
        'to the commandList collection.
        For Each ctl As Control In Me.Controls
            UpdateRegisters(ctl, commandList)
        Next

        'Output the commandList to USB
        returnStatus = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)


        If returnStatus = 0 Then
            'The write completed successfully

            returnStatus = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)

        End If

        If returnStatus = 0 Then
            'The read completed successfully
            errWriteButton.SetError(btnWrite, "")
        ElseIf returnStatus = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

    End Sub

    ''' <summary>
    ''' Every mapped control is visited, including those in a disabled Loop B group, so all six
    ''' fields are written on each click.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim controlType As Type = controlItem.GetType()

        Dim ctlItem As RegisterClass

        If controlType = GetType(TabControl) Then

            For Each tp As TabPage In DirectCast(controlItem, TabControl).TabPages
                For Each ctl As Control In tp.Controls
                    UpdateRegisters(ctl, commandList)
                Next
            Next

        ElseIf controlType = GetType(GroupBox) Then

            For Each ctl As Control In DirectCast(controlItem, GroupBox).Controls
                UpdateRegisters(ctl, commandList)
            Next

        Else

            If controlType = GetType(CheckBox) Then

                ctlItem = ControlDictionary(controlItem.Name)
                commandList.Add(ctlItem)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ctlItem, Bln2Int(DirectCast(controlItem, CheckBox).Checked))

            ElseIf controlType = GetType(NumericUpDown) Then

                ctlItem = ControlDictionary(controlItem.Name)
                commandList.Add(ctlItem)
                ' Inverse of the display mapping: raw = (Value − Offset) / Delta, rounded by CInt.
                ' With Value 0.5, Offset 0 and Delta 0.005, the raw value is 100. A negative
                ' result goes through Int2UInt with the field's Length.
                Dim intResult As Integer = CInt((Convert.ToSingle(DirectCast(controlItem, NumericUpDown).Value) - ctlItem.Offset) / ctlItem.Delta)

                If intResult < 0 Then
                    'This should only occur for signed registers.
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ctlItem, Int2UInt(intResult, ctlItem.Length))
                Else
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ctlItem, intResult)
                End If

            ElseIf controlType = GetType(ComboBox) Then

                ctlItem = ControlDictionary(controlItem.Name)
                commandList.Add(ctlItem)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ctlItem, DirectCast(controlItem, ComboBox).SelectedIndex)

            ElseIf controlType = GetType(TextBox) Then

            End If

        End If
    End Sub

#End Region

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Opens the Briveria entry of the Sequoia help documents.
        HelpDocuments.LaunchHelpFile(TahoeGUI.SequoiaHelpDocuments.Briveria)
    End Sub
End Class
