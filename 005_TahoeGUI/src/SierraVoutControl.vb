''' <summary>
''' Provides a window for picking output-voltage targets for two loops (LP0 and LP1) on the device
''' selected in the main window, and for sending them to that device. RefreshForm walks the enabled
''' controls and fills each one from the register values the program holds: the two Vout combo boxes
''' are built by PopulateVoutComboBox from each loop's VID table and VID setting. UpdateRegisters
''' walks the same controls to build one register list, which is written and then read back. A timer
''' pass enables or disables controls and shows warnings based on the device selection,
''' ErrorProvider1 errors and link state. When the window is closed by the user, OnFormClosing
''' writes back four registers captured when the window was last shown, then hides it instead of
''' disposing it.
''' </summary>
Public Class SierraVoutControl
    ''' <summary>
    ''' Maps a control's Name to the register it shows; RefreshForm and UpdateRegisters look
    ''' controls up here, except the two Vout combo boxes, which are handled by name.
    ''' </summary>
    Dim ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' Stays False until the end of Load, so cbo_SelectedIndexChanged ignores selection changes
    ''' made while the form is first filled, and PopulateVoutComboBox selects the minimum voltage
    ''' instead of keeping a prior selection.
    ''' </summary>
    Dim FormLoaded As Boolean = False

    ''' <summary>
    ''' Bound to frmMain so that when the main form raises PropertyChanged, this window rereads all
    ''' of its controls from the held register values.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    Private Sub RegisterUpdate_Event() Handles RegisterUpdate.PropertyChanged
        RefreshForm()
    End Sub

    Private Sub SierraOnOffSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'Used to refresh form data when form is made visible again
        If Me.Visible And FormLoaded Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' Register values captured at Load and each time the window is shown, and written back when
    ''' the window closes. Writes from this window set all four to 0.
    ''' </summary>
    Private original_lp0_manual_vid_type As Integer
    Private original_lp0_ouvp_fixed_thr As Integer
    Private original_lp1_manual_vid_type As Integer
    Private original_lp1_ouvp_fixed_thr As Integer
    ''' <summary>
    ''' The order matters: the dictionary is built before RefreshForm looks controls up in it, and
    ''' FormLoaded is set only after every step has finished.
    ''' </summary>
    Private Sub SierraVoutControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both providers are padded across the same set of controls, ErrorProvider1's container,
        ' so error and warning icons sit in the same place beside each control.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        ' errWriteButton is a third provider, used only for the Write button's communication
        ' result, so its message is kept apart from the field errors that CheckErrors counts.
        errWriteButton.SetIconPadding(btnWrite, 5)

        BuildControlDictionary()
        RefreshForm()
        ' tmrErrorProvider_Tick stops this timer while it runs and restarts it at the end of each
        ' pass.
        tmrErrorProvider.Start()

        ' GetRegisterValue returns the value the program holds for the register in the selected
        ' group and device. These four values are what OnFormClosing writes back.
        original_lp0_manual_vid_type = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_MANUAL_VID_TYPE)
        original_lp0_ouvp_fixed_thr = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_OUVP_FIXED_THR)

        original_lp1_manual_vid_type = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_MANUAL_VID_TYPE)
        original_lp1_ouvp_fixed_thr = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_OUVP_FIXED_THR)

        ' Set last, so that combo changes raised during the first RefreshForm do not add the "*"
        ' to the Write button or set warnings.
        FormLoaded = True
    End Sub

    ''' <summary>
    ''' VisibleChanged fires on both show and hide. Only a show with a device selected recaptures
    ''' the values, so closing restores the state from the latest show, not from the first load.
    ''' </summary>
    Private Sub SierraVoutControl_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible AndAlso GlobalVariables.SelectedDeviceIndex <> -1 Then
            original_lp0_manual_vid_type = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_MANUAL_VID_TYPE)
            original_lp0_ouvp_fixed_thr = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_OUVP_FIXED_THR)
            original_lp1_manual_vid_type = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_MANUAL_VID_TYPE)
            original_lp1_ouvp_fixed_thr = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_OUVP_FIXED_THR)
        End If
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' Adds the Win32 extended style WS_EX_COMPOSITED, which paints the window and its
            ' children together with double buffering. This reduces flicker when the timer and the
            ' refresh update many controls.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' Closing normally only hides the window, after putting the device registers back the way they
    ''' were when it was last shown. Shutdown, application exit and owner closing are not cancelled
    ''' here.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        'Cancel form closing, but hide the form to be shown later
        If (e.CloseReason <> CloseReason.WindowsShutDown) AndAlso _
                (e.CloseReason <> CloseReason.ApplicationExitCall) AndAlso _
                (e.CloseReason <> CloseReason.FormOwnerClosing) Then
            ' Cancelling keeps this form instance alive, so later shows reuse it. The three
            ' excluded reasons let the close go ahead as normal.
            e.Cancel = True
        End If

        ' Each register is given its value with UpdateRegisterValue and added to this list.
        ' WriteRegisterList and ReadRegisterList then take the list as one batch, in the order it
        ' was added.
        Dim originalCommand As New List(Of RegisterClass)

        ' With no device selected, only the message box appears. For a user close, Cancel is
        ' already True, so the window stays open and visible.
        If GlobalVariables.SelectedDeviceIndex <> -1 Then
            Dim retVal As Integer
            ' Both loops' I2C VID settings are set to 0 before the four captured registers get
            ' their saved values back, undoing what UpdateRegisters set.
            UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_VID_SETTING_I2C, 0)
            UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_VID_SETTING_I2C, 0)

            UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_MANUAL_VID_TYPE, original_lp0_manual_vid_type)
            UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_OUVP_FIXED_THR, original_lp0_ouvp_fixed_thr)
            UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_MANUAL_VID_TYPE, original_lp1_manual_vid_type)
            UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_OUVP_FIXED_THR, original_lp1_ouvp_fixed_thr)
            originalCommand.Add(SierraRegisterModule.Sierra.LP0_VID_SETTING_I2C)
            originalCommand.Add(SierraRegisterModule.Sierra.LP1_VID_SETTING_I2C)

            originalCommand.Add(SierraRegisterModule.Sierra.LP0_MANUAL_VID_TYPE)
            originalCommand.Add(SierraRegisterModule.Sierra.LP0_OUVP_FIXED_THR)
            originalCommand.Add(SierraRegisterModule.Sierra.LP1_MANUAL_VID_TYPE)
            originalCommand.Add(SierraRegisterModule.Sierra.LP1_OUVP_FIXED_THR)

            ' Unlike UpdateRegisters, the read-back runs whatever WriteRegisterList returned, and
            ' neither result is checked here.
            retVal = UsbCommandModule.WriteRegisterList(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, originalCommand)
            retVal = UsbCommandModule.ReadRegisterList(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, originalCommand)
            ' The base call raises the FormClosing event for any subscribers. Hide then removes
            ' the window, because the close itself was cancelled above.
            MyBase.OnFormClosing(e)
            Me.Hide()
        Else
            MsgBox("Please select the target device in the Main Window.")
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Goes through OnFormClosing with a user close reason, so the Close button also restores
        ' the registers and hides the window.
        Me.Close()
    End Sub
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        UpdateRegisters()
        ' Tells the main form that register values changed after the write.
        frmMain.NotifyPropertyChanged(Nothing)
    End Sub
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Dim retVal As Integer
        ' Reads LP0_VID_SETTING and LP1_VID_SETTING back before the refresh, because each loop's
        ' list starts from its value.
        retVal = UsbCommandModule.ReadRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_VID_SETTING)
        retVal = UsbCommandModule.ReadRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_VID_SETTING)
        ' The displayed values now come from the device again, so the write error and the "*"
        ' marker are cleared.
        RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' Each pass sets the title from the device's I2C address and then chooses one of four states
    ''' in priority order: no device, field errors, lost link (online mode only), or normal.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        tmrErrorProvider.Stop()

        GlobalVariables.SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        GlobalVariables.SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If GlobalVariables.SelectedDeviceIndex <> -1 Then
            ' In 8-bit mode the held address is doubled. For example, i2cAddress &H20 shows as
            ' "0x40", while 7-bit mode shows "0x20". PadLeft keeps two hex digits, so &H8 shows as
            ' "08".
            If (GlobalVariables.Use8BitAddress = True) Then
                Me.Text = "Vout Control - 0x" & Hex(GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
            Else
                Me.Text = "Vout Control - 0x" & Hex(GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
            End If
        End If

        If GlobalVariables.SelectedDeviceIndex = -1 Then
            ' Only top-level controls are disabled. WinForms shows the children of a disabled
            ' container as disabled too.
            For Each ctl As Control In Me.Controls
                ctl.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() Then
            For Each ctl As Control In Me.Controls
                ctl.Enabled = True
            Next
            ' This branch runs when CheckErrors finds ErrorProvider1 text on some control. Every
            ' control stays usable so the user can correct it, but Write stays blocked until no
            ' such text remains.
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")

            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)
        ElseIf GlobalVariables.OnLineMode And (GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).i2cOK = 0) Then
            For Each ctl As Control In Me.Controls
                ctl.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            For Each ctl As Control In Me.Controls
                ctl.Enabled = True
            Next

            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If

        ' Restarted only after the whole pass, so a slow pass cannot start a second one partway
        ' through.
        tmrErrorProvider.Start()
    End Sub
    ''' <summary>
    ''' The function's own return variable is passed ByRef into the overload, so any nested control
    ''' with an error can set the result to True.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        CheckErrors = False
        Dim showSummary As Boolean = False

        For Each ctl As Control In Me.Controls
            CheckErrors(ctl, CheckErrors, showSummary)
        Next
    End Function
    ''' <summary>
    ''' Goes into TabControl pages and GroupBoxes only. The type test is exact, so other containers
    ''' and subclasses of these two are checked as single controls, and their children are not
    ''' visited.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim searchType As Type = controlItem.GetType()

        If searchType Is GetType(TabControl) Then
            Dim tcItem As TabControl = CType(controlItem, TabControl)
            For Each tabItem As TabPage In tcItem.TabPages
                Dim tabClear As Boolean = False

                ' Each pass resets the page's Tag to 0 and sets it to 1 only if one of its
                ' controls has an error, so a page that has been corrected loses its mark.
                tabItem.Tag = 0
                For Each ctl As Control In tabItem.Controls
                    CheckErrors(ctl, formError, tabClear)
                Next
                If tabClear Then
                    tabItem.Tag = 1
                    tabError = True
                End If
            Next
        ElseIf searchType Is GetType(GroupBox) Then
            Dim gbItem As GroupBox = CType(controlItem, GroupBox)
            For Each ctl As Control In gbItem.Controls
                CheckErrors(ctl, formError, tabError)
            Next
        Else
            ' Only ErrorProvider1 text counts as an error. Messages set through SetWarning use
            ' WarningProvider and never block writing.
            If ErrorProvider1.GetError(controlItem).Length > 0 Then
                tabError = True
                formError = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike CheckErrors, this recurses into every child collection whatever the control type.
    ''' Each control gets a 5-pixel gap with the icon centred on its right.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        'Moves the error icon to the right side if the provider
        For Each ctl As Control In controls
            Provider.SetIconPadding(ctl, 5)
            Provider.SetIconAlignment(ctl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctl.Controls)
        Next
    End Sub
    Private Sub ClearMessages(ByRef targetControl As Control, Optional ByVal clearChildren As Boolean = False)
        SetError(targetControl, "")
        SetWarning(targetControl, "")
        ' Application.DoEvents processes pending window messages, so the cleared icons repaint. It
        ' can also run other queued handlers before the recursion continues.
        Application.DoEvents()

        ' Children are cleared only when the caller asks and the control has any; the recursion
        ' passes clearClaren on, so the whole subtree is cleared.
        If (clearChildren) AndAlso (targetControl.HasChildren) Then
            For Each ctl As Control In targetControl.Controls
                ClearMessages(ctl, clearChildren)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Adds every non-empty error string from the provider to the caller's list, depth first, with
    ''' each parent's text ahead of its children's.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, _
                                         ByVal controls As Control.ControlCollection, _
                                         ByVal errors As List(Of String))
        Dim error_string As String

        For Each ctl As Control In controls
            error_string = provider.GetError(ctl)
            If error_string.Length > 0 Then errors.Add(error_string)
            ErrorProviderErrorsList(provider, ctl.Controls, errors)
        Next ctl
    End Sub
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(CType(sender, Control))
    End Function
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(CType(sender, Control), errorString)
    End Sub
    ''' <summary>
    ''' Warnings go through a second ErrorProvider. This lets CheckErrors ignore them, and passing
    ''' Nothing or an empty string removes the icon.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(CType(sender, Control), warningString)
    End Sub
    Private Sub BuildControlDictionary()

    End Sub

    ''' <summary>
    ''' Shared by both Vout combo boxes. After Load, a change adds "*" to the Write button to show
    ''' unsent edits, and RefreshForm removes it again.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopAVout.SelectedIndexChanged, cboLoopBVout.SelectedIndexChanged
        Dim message As String = ""

        If FormLoaded Then
            Dim cbo As ComboBox
            cbo = CType(sender, ComboBox)

            ' An empty selection on an enabled combo gets this warning. PopulateVoutComboBox
            ' overwrites it with its own message right after it changes the selection.
            If (cbo.SelectedIndex = -1) And (cbo.Enabled = True) Then
                message = "Select a valid item"
            Else
                message = ""
            End If

            SetWarning(cbo, message)
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Disabled top-level controls are skipped. While the timer has disabled everything because no
    ''' device is selected, a refresh reads nothing.
    ''' </summary>
    Private Sub RefreshForm()
        GlobalVariables.SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        For Each ctl As Control In Me.Controls
            If ctl.Enabled Then
                RefreshForm(ctl)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Fills one control from its register according to its exact type. Containers recurse into
    ''' their enabled children, and control types not listed here are left unchanged.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As System.Windows.Forms.Control)
        Dim foundRegister As RegisterClass
        Dim searchType As Type = controlItem.GetType()

        If searchType Is GetType(TabControl) Then
            Dim tcItem As TabControl = CType(controlItem, TabControl)
            For Each tabItem As TabPage In tcItem.TabPages
                For Each ctl As Control In tabItem.Controls
                    If ctl.Enabled Then
                        RefreshForm(ctl)
                    End If
                Next
            Next
        ElseIf searchType Is GetType(GroupBox) Then
            Dim gbItem As GroupBox = CType(controlItem, GroupBox)
            For Each ctl As Control In gbItem.Controls
                If ctl.Enabled Then
                    RefreshForm(ctl)
                End If
            Next

        ElseIf searchType Is GetType(CheckBox) Then
            Dim tmpName As String = controlItem.Name
            ' A check box shows the register value as a Boolean through Int2Bln.
            foundRegister = ControlDictionary.Item(controlItem.Name)
            CType(controlItem, CheckBox).Checked = UtilityModule.Int2Bln(UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, foundRegister))
        ElseIf searchType Is GetType(ComboBox) Then
            Dim temp As String
            temp = controlItem.Name

            Select Case temp
                Case cboLoopAVout.Name
                    Dim targetCombo As ComboBox
                    targetCombo = CType(controlItem, ComboBox)

                    ' The loop's VID setting is taken as a count of steps in millivolts and
                    ' converted to volts. For example, a setting of 100 with a 10 mV step gives
                    ' 1.000 V, which becomes the lowest entry in the list.
                    Dim stepSize As Single = Me.GetVIDStep(SierraRegisterModule.Sierra.LP0_VID_TABLE)
                    Dim Vout As Single = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_VID_SETTING) * stepSize / 1000
                    PopulateVoutComboBox(targetCombo, Vout, SierraRegisterModule.Sierra.LP0_VID_TABLE)

                Case cboLoopBVout.Name
                    Dim targetCombo As ComboBox
                    targetCombo = CType(controlItem, ComboBox)

                    Dim stepSize As Single = Me.GetVIDStep(SierraRegisterModule.Sierra.LP1_VID_TABLE)
                    Dim Vout As Single = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_VID_SETTING) * stepSize / 1000
                    PopulateVoutComboBox(targetCombo, Vout, SierraRegisterModule.Sierra.LP1_VID_TABLE)

                Case Else
                    foundRegister = ControlDictionary.Item(controlItem.Name)

                    Dim cbItem As ComboBox = CType(controlItem, ComboBox)
                    Try
                        ' The register value is used directly as the item index. A value past the
                        ' last item throws, and the catch blanks the box and sets an
                        ' ErrorProvider1 error, which then blocks Write through CheckErrors.
                        cbItem.SelectedIndex = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, foundRegister)
                    Catch ex As Exception
                        cbItem.SelectedIndex = -1
                        cbItem.Text = ""
                        SetError(cbItem, "Please select a valid value")
                    End Try
            End Select

        ElseIf searchType Is GetType(NumericUpDown) Then
            Dim nudItem As NumericUpDown
            Dim temp_reg_val As Single
            Dim tmpName As String

            foundRegister = ControlDictionary.Item(controlItem.Name)
            nudItem = CType(controlItem, NumericUpDown)
            tmpName = controlItem.Name
            ' Limits and increment come from the register before the value is set. The shown value
            ' is raw × Delta + Offset; for example, raw 12 with Delta 0.5 and Offset 1 shows 7.
            nudItem.Minimum = foundRegister.Min
            nudItem.Maximum = foundRegister.Max
            nudItem.Increment = foundRegister.Delta
            ' Signed registers are first converted with UInt2Int, using the register's Length, so
            ' values read as large unsigned numbers show as negatives.
            If foundRegister.Signed Then
                UtilityModule.SetValue(nudItem, UtilityModule.UInt2Int((UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, foundRegister)), foundRegister.Length) * foundRegister.Delta + foundRegister.Offset)
            Else
                temp_reg_val = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, foundRegister) * foundRegister.Delta + foundRegister.Offset
                ' Whatever string SetValue returns becomes the box's warning text, and an empty
                ' result clears it.
                SetWarning(nudItem, UtilityModule.SetValue(nudItem, temp_reg_val))
            End If
        ElseIf searchType Is GetType(TextBox) Then
            foundRegister = ControlDictionary.Item(controlItem.Name)

            Dim tbItem As TextBox
            tbItem = CType(controlItem, TextBox)
            Dim tmpName As String = controlItem.Name
            ' The text box shows raw × Delta in hex. With a Delta of 1, a raw value of 26 shows as
            ' "1A".
            tbItem.Text = Hex(UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, foundRegister) * foundRegister.Delta)
        End If

        ' Runs at the end of every call, including nested ones, so the "*" that repopulating a
        ' Vout combo adds through cbo_SelectedIndexChanged is removed again.
        btnWrite.Text = "Write to device"
    End Sub
    ''' <summary>
    ''' Builds one register list and writes it in a single call. The four per-loop registers come
    ''' first with value 0, followed by whatever the enabled controls add, and the read-back runs
    ''' only if the write returned 0.
    ''' </summary>
    Private Sub UpdateRegisters()

        Dim retval As Integer
        Dim registerCommand As New List(Of RegisterClass)

        If GlobalVariables.SelectedDeviceIndex = -1 Then
            MsgBox("Please select a device in the main window before attempting to set the voltage.")
        Else
            UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_MANUAL_VID_TYPE, 0)
            UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_OUVP_FIXED_THR, 0)
            UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_MANUAL_VID_TYPE, 0)
            UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_OUVP_FIXED_THR, 0)
            ' These four lead the list, ahead of any VID settings added by the control walk.
            registerCommand.Add(SierraRegisterModule.Sierra.LP0_MANUAL_VID_TYPE)
            registerCommand.Add(SierraRegisterModule.Sierra.LP0_OUVP_FIXED_THR)
            registerCommand.Add(SierraRegisterModule.Sierra.LP1_MANUAL_VID_TYPE)
            registerCommand.Add(SierraRegisterModule.Sierra.LP1_OUVP_FIXED_THR)

            ' Only enabled controls add registers, so disabled fields are never written.
            For Each ctl As Control In Me.Controls
                If ctl.Enabled Then
                    UpdateRegisters(ctl, registerCommand)
                End If
            Next

            ' The list may hold only the four fixed registers, for example when neither Vout combo
            ' has a valid selection.
            retval = UsbCommandModule.WriteRegisterList(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, registerCommand)
            ' After a failed write, retval keeps the write's code. After a successful write, it
            ' holds the read's code, so the message below describes whichever step ran last.
            If retval = 0 Then
                'Write successful, read back to update GUI register values
                retval = UsbCommandModule.ReadRegisterList(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, registerCommand)
            End If
            If retval = 0 Then
                'Read successful
                errWriteButton.SetError(btnWrite, "")
            Else
                ' -1 is shown as no response at all. Any other non-zero code is shown as a broken
                ' I2C transfer.
                If retval = -1 Then
                    'No response from device
                    errWriteButton.SetError(btnWrite, "Check USB cable connections.")
                Else
                    'Partial or garbled response from device
                    errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mirrors RefreshForm(Control): each writable control adds its register to commandList and
    ''' gets its new value through UpdateRegisterValue. Labels, buttons, pictures and text boxes add
    ''' nothing.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim foundRegister As RegisterClass
        Dim searchType As Type = controlItem.GetType()

        If searchType Is GetType(TabControl) Then
            Dim tcItem As TabControl = CType(controlItem, TabControl)
            For Each tabItem As TabPage In tcItem.TabPages
                For Each ctl As Control In tabItem.Controls
                    If ctl.Enabled Then
                        UpdateRegisters(ctl, commandList)
                    End If
                Next
            Next

        ElseIf searchType Is GetType(GroupBox) Then
            Dim gbItem As GroupBox = CType(controlItem, GroupBox)
            For Each ctl As Control In gbItem.Controls
                If ctl.Enabled Then
                    UpdateRegisters(ctl, commandList)
                End If
            Next

        ElseIf searchType Is GetType(Label) _
            Or searchType Is GetType(Button) _
            Or searchType Is GetType(PictureBox) _
            Or searchType Is GetType(TextBox) Then
            'These control types do not contain writable data

        ElseIf searchType Is GetType(CheckBox) Then
            Dim temp As String
            temp = controlItem.Name

            foundRegister = ControlDictionary.Item(controlItem.Name)
            ' The register goes into the list before its value is set. Both happen before the
            ' single WriteRegisterList call in the caller.
            commandList.Add(foundRegister)

            Dim cbItem As CheckBox = CType(controlItem, CheckBox)
            UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, foundRegister, UtilityModule.Bln2Int(cbItem.Checked))
        ElseIf searchType Is GetType(NumericUpDown) Then
            Dim nudItem As NumericUpDown
            Dim temp As String
            Dim temp_reg_val As Integer
            temp = controlItem.Name

            foundRegister = ControlDictionary.Item(controlItem.Name)
            commandList.Add(foundRegister)

            nudItem = CType(controlItem, NumericUpDown)
            ' This reverses the display formula. Shown value 7 with Offset 1 and Delta 0.5 gives
            ' raw 12. Assigning to an Integer rounds to the nearest whole number.
            temp_reg_val = (Convert.ToSingle(nudItem.Value) - foundRegister.Offset) / foundRegister.Delta
            ' A negative raw value is converted with Int2UInt to an unsigned value of the
            ' register's Length before it is set.
            If (temp_reg_val < 0) Then
                UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, foundRegister, UtilityModule.Int2UInt(temp_reg_val, foundRegister.Length))
            Else
                UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, foundRegister, temp_reg_val)
            End If
        ElseIf searchType Is GetType(ComboBox) Then
            ' Any exception in this branch is caught and ignored. For example, a Vout combo with
            ' no selection makes SelectedItem.ToString throw, so that loop adds nothing to the
            ' write.
            Dim temp As String

            Try
                temp = controlItem.Name

                Select Case temp
                    Case cboLoopAVout.Name
                        Dim Vout As Single
                        Dim Vid_type As String
                        Dim SelectedVout As Single
                        Dim VIDStepSize As Single

                        ' The item text, such as "1.200", is converted back to a number for
                        ' comparison with the device's current setting.
                        Vout = cboLoopAVout.SelectedItem.ToString
                        ' The device mode decides how loop A's voltage is encoded. A mode other
                        ' than the two cases below adds nothing for loop A.
                        Vid_type = GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).DeviceMode
                        Select Case Vid_type
                            Case "LANLETRA"
                                VIDStepSize = Me.GetVIDStep(SierraRegisterModule.Sierra.LP0_VID_TABLE)

                                ' The setting is read again from the device first, so a change
                                ' made since the last refresh is caught before a voltage below it
                                ' is sent.
                                UsbCommandModule.ReadRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_VID_SETTING)
                                SelectedVout = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_VID_SETTING) * VIDStepSize / 1000
                                ' A chosen voltage below the current setting is not sent. Setting
                                ' the index to -1 first makes PopulateVoutComboBox rebuild the
                                ' list from the new minimum with nothing selected and no warning
                                ' of its own.
                                If Vout < SelectedVout Then
                                    'Vout target has changed to less than what's in the combo
                                    cboLoopAVout.SelectedIndex = -1

                                    Dim combobox As ComboBox
                                    combobox = cboLoopAVout
                                    PopulateVoutComboBox(combobox, SelectedVout, SierraRegisterModule.Sierra.LP0_VID_TABLE)
                                    cboLoopAVout = combobox
                                    SetWarning(cboLoopAVout, "")
                                    SetWarning(cboLoopAVout, "The VID target has been changed by the CPU and the selected voltage is no longer valid. Please select a new value.")

                                Else
                                    Dim VID_Target As Integer
                                    ' Counts steps down from 1.55 V. For example, 1.200 V with a
                                    ' 10 mV step gives (1.55 − 1.2) × 1000 / 10 = 35.
                                    VID_Target = (1.55 - Vout) * 1000 / VIDStepSize
                                    UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_VID_SETTING_I2C, VID_Target)
                                    commandList.Add(SierraRegisterModule.Sierra.LP0_VID_SETTING_I2C)
                                End If

                            Case "Intel"
                                Dim vidStart As Integer
                                VIDStepSize = Me.GetVIDStep(SierraRegisterModule.Sierra.LP0_VID_TABLE)
                                vidStart = Me.GetVIDStart(SierraRegisterModule.Sierra.LP0_VID_TABLE)

                                UsbCommandModule.ReadRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_VID_SETTING)
                                SelectedVout = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_VID_SETTING) * VIDStepSize / 1000
                                If Vout < SelectedVout Then                                'Vout target has changed to something lower than what's in the combo
                                    cboLoopAVout.SelectedIndex = -1

                                    Dim combobox As ComboBox
                                    combobox = cboLoopAVout
                                    PopulateVoutComboBox(combobox, SelectedVout, SierraRegisterModule.Sierra.LP0_VID_TABLE)
                                    cboLoopAVout = combobox
                                    SetWarning(cboLoopAVout, "")
                                    SetWarning(cboLoopAVout, "The VID target has been changed by the CPU and the selected voltage is no longer valid. Please select a new value.")

                                Else
                                    Dim VID_Target As Integer
                                    ' 0 V is sent as code 0. Otherwise the code counts steps up
                                    ' from the table's start. For example, 1.000 V with start 500
                                    ' and step 10 gives (1000 − 500) / 10 = 50.
                                    If Vout = 0 Then
                                        VID_Target = 0
                                    Else
                                        VID_Target = (Vout * 1000 - vidStart) / VIDStepSize
                                    End If
                                    UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_VID_SETTING_I2C, VID_Target)
                                    commandList.Add(SierraRegisterModule.Sierra.LP0_VID_SETTING_I2C)
                                End If
                        End Select
                    ' Loop B always uses the count-down-from-1.55 V encoding, whatever the device
                    ' mode.
                    Case cboLoopBVout.Name
                        Dim VID_Target As Integer
                        Dim Vout As Single
                        Dim SelectedVout As Single
                        Dim VIDStepSize As Single
                        ' Same pattern as loop A: the setting is read back, a voltage below it
                        ' rebuilds the list and warns, and otherwise the code is set and added to
                        ' the list.
                        Vout = cboLoopBVout.SelectedItem.ToString
                        VIDStepSize = Me.GetVIDStep(SierraRegisterModule.Sierra.LP1_VID_TABLE)

                        UsbCommandModule.ReadRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_VID_SETTING)
                        SelectedVout = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_VID_SETTING) * VIDStepSize / 1000
                        If Vout < SelectedVout Then
                            'Vout target has changed to less than what's in the combo
                            cboLoopBVout.SelectedIndex = -1

                            Dim combobox As ComboBox
                            combobox = cboLoopBVout
                            PopulateVoutComboBox(combobox, SelectedVout, SierraRegisterModule.Sierra.LP1_VID_TABLE)
                            cboLoopBVout = combobox
                            SetWarning(cboLoopBVout, "")
                            SetWarning(cboLoopBVout, "The VID target has been changed by the CPU and the selected voltage is no longer valid. Please select a new value.")
                        Else
                            VID_Target = (1.55 - Vout) * 1000 / Me.GetVIDStep(SierraRegisterModule.Sierra.LP1_VID_TABLE)
                            UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_VID_SETTING_I2C, VID_Target)
                            commandList.Add(SierraRegisterModule.Sierra.LP1_VID_SETTING_I2C)
                        End If
                    Case Else
                        ' Ordinary combo boxes send their selected index as the register value,
                        ' the reverse of how RefreshForm fills them.
                        foundRegister = ControlDictionary.Item(controlItem.Name)
                        commandList.Add(foundRegister)

                        Dim cbItem As ComboBox = CType(controlItem, ComboBox)
                        UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, foundRegister, cbItem.SelectedIndex)
                End Select
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the list from minimumVout up to the table's maximum in whole steps, then tries to
    ''' select the previous value again. Before Load, "previous" means the minimum, so the first
    ''' entry gets selected.
    ''' </summary>
    Private Sub PopulateVoutComboBox(ByRef cbo As ComboBox, ByVal minimumVout As Single, ByVal vidTableRegister As RegisterClass)
        Dim prevVoutSelected As Single = -1
        Dim addMissingValue As Boolean = True

        ' Before Load, the previous value is taken to be the minimum, so its formatted text
        ' matches entry 0.
        If FormLoaded = False Then
            prevVoutSelected = minimumVout
        Else
            ' After Load, an empty selection means there is nothing to restore, so the rebuilt box
            ' ends with nothing selected and no warning.
            If (cbo.SelectedItem = Nothing) Or (cbo.SelectedIndex = -1) Then
                addMissingValue = False
            Else
                prevVoutSelected = cbo.SelectedItem.ToString
            End If
        End If
        ' Clearing the items drops the selection, which is why the previous value was captured
        ' above.
        cbo.Items.Clear()

        Dim alphaSigma As Integer, stepSize As Single, maxValue As Single, maxStepValue As Integer, minStepValue As Integer, curStepValue As Integer
        alphaSigma = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, vidTableRegister)
        stepSize = GetVIDStep(vidTableRegister)
        ' The table value sets the top of the list: 0 and 3 go up to 2.2 V, 1 to 1.52 V, and 2 to
        ' 1.55 V.
        Select Case alphaSigma
            Case 0
                maxValue = 2.2
            Case 1
                maxValue = 1.52
            Case 2
                maxValue = 1.55
            Case 3
                maxValue = 2.2
        End Select

        ' Volts are turned into step counts, rounded to integers. A 1.0 V minimum with a 10 mV
        ' step gives 100, and a 2.2 V maximum gives 220, so the list holds 121 entries from
        ' "1.000" to "2.200".
        minStepValue = minimumVout * 1000 / stepSize
        maxStepValue = maxValue * 1000 / stepSize
        ' Both ends are included. A minimum above the maximum leaves the list empty.
        For curStepValue = minStepValue To maxStepValue
            cbo.Items.Add(Format(curStepValue * stepSize / 1000, "0.000"))
        Next

        ' FindStringExact matches the value formatted like the entries. A stored 1.2 becomes
        ' "1.200" and selects only that entry.
        Dim prevIndex As Integer = cbo.FindStringExact(Format(prevVoutSelected, "0.000"))
        ' The previous value is selected again only when it is still in the rebuilt list and a
        ' selection existed before.
        If (prevIndex <> -1) And addMissingValue Then
            cbo.SelectedIndex = prevIndex
            SetWarning(cbo, "")
        Else
            ' The earlier selection is no longer offered, for example because it now lies below
            ' the minimum, so the box is left empty and a warning is shown.
            If addMissingValue And (prevIndex = -1) Then
                cbo.SelectedIndex = -1
                SetWarning(cbo, "Please select a valid voltage.")
            Else
                ' Reached only when there was no selection before the rebuild, so the box is
                ' simply left empty.
                cbo.SelectedIndex = -1
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns the millivolts per VID step for a table value: 0 and 3 give 10, 1 gives 5, and 2
    ''' gives 6.25. Any other value leaves the result at 0.
    ''' </summary>
    Private Function GetVIDStep(ByVal vidTableRegister As RegisterClass) As Single
        Dim alphaSigma As Integer
        alphaSigma = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, vidTableRegister)
        Select Case alphaSigma
            Case 0, 3
                GetVIDStep = 10
            Case 1
                GetVIDStep = 5
            Case 2
                GetVIDStep = 6.25
        End Select
    End Function
    ''' <summary>
    ''' Returns the millivolt value of code 1 for a table value, used only by the Intel encoding: 0
    ''' gives 500, 1 gives 250, 2 gives 0 and 3 gives 200. Any other value gives 0.
    ''' </summary>
    Private Function GetVIDStart(ByVal vidTableRegister As RegisterClass) As Single
        Dim alphaSigma As Integer
        alphaSigma = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, vidTableRegister)
        Select Case alphaSigma
            Case 0
                GetVIDStart = 500
            Case 1
                GetVIDStart = 250
            Case 2
                GetVIDStart = 0
            Case 3
                GetVIDStart = 200
        End Select
    End Function

    ''' <summary>
    ''' Opens the Vout Control entry from the Sierra help documents.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(SierraHelpDocumentsModule.SierraHelpDocuments.VoutControl)
    End Sub
End Class
