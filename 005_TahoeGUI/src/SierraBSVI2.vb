' Edits the SVI2-related SierraB register fields of the device chosen in the main window, using
' ControlDictionary to map each named control to a RegisterClass. Load fills the Vboot lists and
' builds the dictionary. RefreshForm then walks the control tree and copies register values into
' the controls, while UpdateRegisters walks the same tree, stores control values with
' UpdateRegisterValue, collects the registers it touched, and writes then reads them back through
' WriteRegisterList and ReadRegisterList. A polling timer re-reads the global device and group
' selection and enables, disables or flags controls; only ErrorProvider1 messages block writing,
' while WarningProvider messages are advisory. Change handlers add an asterisk to the write
' button, refreshes remove it, and a user close hides the form instead of closing it.
Imports TahoeGUI.SierraBRegisterModule.SierraB
Imports TahoeGUI.UtilityModule
Public Class SierraBSVI2

#Region "Form Variables and Constants"
    ''' <summary>
    ''' Keyed by control Name. Every CheckBox, NumericUpDown, ComboBox and TextBox that RefreshForm
    ''' or UpdateRegisters reaches must have an entry, or Item throws KeyNotFoundException. It is
    ''' filled once at load, because Add throws on a repeated name.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' Stays False until Load has finished its first RefreshForm, so guarded change handlers ignore
    ''' values set programmatically during loading, and the visibility handler skips any show that
    ''' happens before Load completes.
    ''' </summary>
    Private FormLoaded As Boolean = False
    ''' <summary>
    ''' Declared WithEvents so RegisterUpdate_Event receives the main form's PropertyChanged events.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    ''' <summary>
    ''' Copies of the global selection, refreshed in RefreshForm and on every timer tick; a device
    ''' index of -1 means nothing is selected.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0
#End Region

#Region "Form and Control Setup"
    ''' <summary>
    ''' Refreshes only for the "SierraB" property name, which is also the name btnWrite_Click
    ''' announces after a write.
    ''' </summary>
    Private Sub RegisterUpdate_Event(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "SierraB" Then
            RefreshForm()
        End If
    End Sub

    Private Sub SierraBSVI2_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Re-reads registers each time the form becomes visible again, since the global selection
        ' may have changed while it was hidden.
        If Me.Visible = True And FormLoaded Then
            RefreshForm()
        End If
    End Sub
#End Region

#Region "Form and Control Cleanup"
    Private Sub SierraBSVI2_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Gives every error icon on the form 25 pixels of padding and middle-right alignment,
        ' recursively; the write button's separate provider gets 5 pixels below.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)
        ' Builds 217 entries where index i shows 1.55 - 0.00625*i volts: index 0 is 1.550V, index
        ' 40 is 1.300V and index 216 is 0.200V. The list index is used directly as the raw
        ' LPx_VBOOT value, which is why raw values above 216 are flagged as invalid elsewhere.
        For voltage = 0 To 216
            cboLoopAVboot.Items.Add(Format((1.55 - 0.00625 * voltage), "0.000V"))
            cboLoopBVboot.Items.Add(Format((1.55 - 0.00625 * voltage), "0.000V"))
        Next voltage

        ' The dictionary must exist before RefreshForm looks up controls. The timer starts
        ' afterwards, and FormLoaded is set last so the guarded handlers fired by this first
        ' refresh do nothing.
        BuildControlDictionary()
        RefreshForm()

        tmrErrorProvider.Start()
        FormLoaded = True
    End Sub

    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        ' A user close (title-bar X, Alt+F4 and similar reasons) is cancelled and the form is
        ' hidden instead. Only Windows shutdown, Application.Exit and the owner closing are
        ' allowed through, and Hide still runs before those closes proceed.
        If e.CloseReason <> CloseReason.WindowsShutDown And
           e.CloseReason <> CloseReason.ApplicationExitCall And
           e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub
#End Region

#Region "Form and Control Updates"
    Private Sub btnWrite_Click(sender As Object, e As EventArgs) Handles btnWrite.Click
        ' Stores control values and writes then reads back the registers before announcing
        ' "SierraB", the same name RegisterUpdate_Event refreshes on.
        UpdateRegisters()

        frmMain.NotifyPropertyChanged("SierraB")
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        ' Reloads controls from the stored register values, discarding unsaved edits, then clears
        ' any communication error and the asterisk on the write button.
        RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    Private Sub tmrErrorProvider_Tick(sender As Object, e As EventArgs) Handles tmrErrorProvider.Tick
        ' Stopped for the duration of the handler and restarted at the end, so the interval is
        ' counted from the end of each pass rather than its start.
        tmrErrorProvider.Stop()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        ' Uses the same title formatting as RefreshForm. With Use8BitAddress the address is
        ' doubled, so 0x30 shows as 0x60, and PadLeft turns a single hex digit such as 5 into 05.
        If SelectedDeviceIndex <> -1 Then
            If Use8BitAddress Then
                Me.Text = "LANLETRA SVI2 - 0x" + Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "LANLETRA SVI2 - 0x" + Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        ' The four branches are checked in priority order: no device, then validation errors, then
        ' lost communication in online mode, then the normal state.
        If SelectedDeviceIndex = -1 Then
            '*****************************************************
            ' Disable all controls if no device is selected
            '*****************************************************
            For Each ctl As Control In Me.Controls
                ' Disables every top-level control, including the buttons; controls inside a
                ' disabled group box are shown disabled through their parent.
                ctl.Enabled = False
            Next ctl

            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")

        ElseIf CheckErrors() Then
            '*****************************************************
            ' Disable the write button in the event of an error
            '*****************************************************
            For Each ctl As Control In Me.Controls
                ctl.Enabled = True
            Next ctl

            ' Only ErrorProvider1 messages count as errors in CheckErrors, so a WarningProvider
            ' message never reaches this branch.
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)

        ElseIf OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
            '*****************************************************
            ' Disable the write button in the event of a comm error
            '*****************************************************
            For Each ctl As Control In Me.Controls
                ctl.Enabled = True
            Next ctl

            ' Reached only in online mode when i2cOK of the selected device is 0. Both buttons are
            ' disabled, while the editing controls stay enabled.
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            For Each ctl As Control In Me.Controls
                ' Matches exact types only. Group boxes other than grpLoopA and grpLoopB keep
                ' their current state, and Loop B is enabled only while LP1_NPH_MAX is non-zero,
                ' the same rule RefreshForm uses.
                If ctl.GetType = GetType(GroupBox) Then
                    Select Case ctl.Name
                        Case grpLoopA.Name
                            ctl.Enabled = True
                        Case grpLoopB.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_MAX) <> 0 Then
                                ctl.Enabled = True
                            Else
                                ctl.Enabled = False
                            End If
                    End Select
                Else
                    ctl.Enabled = True
                End If
            Next ctl

            '*****************************************************
            ' Enable the write button if there are no errors
            '*****************************************************
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If
        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' Returns True when any leaf control under the form carries an ErrorProvider1 message. The
    ''' tab-level flag is computed as a side effect and discarded here.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim formError As Boolean = False
        Dim tabError As Boolean = False

        For Each controlItem As Control In Me.Controls()
            CheckErrors(controlItem, formError, tabError)
        Next controlItem
        Return formError
    End Function

    ''' <summary>
    ''' Recurses through TabControl pages and GroupBox children, matching exact types only. Each tab
    ''' page gets Tag 1 when any control inside it has an error and 0 otherwise, and the result
    ''' propagates into tabError. formError is only ever set, never cleared, so a single bad control
    ''' makes the whole result True.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)

        '**********************************************************
        ' This code is responsible for displaying the red exclamation
        ' points on the Tab headers for user's easy identification.
        '**********************************************************

        Select Case controlItem.GetType
            Case GetType(TabControl)
                Dim TabControlItem As TabControl = CType(controlItem, TabControl)

                For Each tabpageitem As TabPage In TabControlItem.TabPages
                    ' Each page gets its own flag so one page's error does not mark its sibling
                    ' pages, while the shared formError still accumulates.
                    Dim error_test As Boolean = False
                    tabpageitem.Tag = 0
                    For Each ControlItemChild As Control In tabpageitem.Controls
                        CheckErrors(ControlItemChild, formError, error_test)

                    Next ControlItemChild
                    If error_test Then
                        tabpageitem.Tag = 1
                        tabError = True
                    End If

                Next tabpageitem

            Case GetType(GroupBox)
                Dim groupBoxItem As GroupBox = CType(controlItem, GroupBox)

                For Each controlItemChild As Control In groupBoxItem.Controls
                    CheckErrors(controlItemChild, formError, tabError)
                Next controlItemChild

            Case Else
                ' Any control that is not a TabControl or GroupBox, including other containers, is
                ' treated as a leaf, so its children are not inspected.
                If ErrorProvider1.GetError(controlItem).Length > 0 Then
                    tabError = True
                    formError = True
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Applies the padding and alignment to every control at every depth by recursing into each
    ''' control's own Controls collection.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each ctl As Control In controls
            Provider.SetIconPadding(ctl, 25)
            Provider.SetIconAlignment(ctl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctl.Controls)
        Next
    End Sub

    ''' <summary>
    ''' Collects every non-empty message from provider into errors depth-first, each parent before
    ''' its children; the caller supplies the list.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        Dim error_msg As String
        For Each ctl As Control In controls
            error_msg = provider.GetError(ctl)
            If error_msg.Length > 0 Then
                errors.Add(error_msg)
            End If
            ErrorProviderErrorsList(provider, ctl.Controls, errors)
        Next
    End Sub

    Private Function GetError(ByVal sender As Object) As String
        GetError = ErrorProvider1.GetError(sender)
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub

    ''' <summary>
    ''' Warnings go to a separate provider, so they show an icon without counting in the timer's
    ''' CheckErrors test.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(sender, warningString)
    End Sub

#End Region

#Region "Access to TAHOE SPD Registers"
    ''' <summary>
    ''' Loop A controls map to LP0 registers and Loop B controls to LP1. The Icc max and slew rate
    ''' entries name only the primary register; their scale and OVRCLK companions are handled by
    ''' name in RefreshForm and UpdateRegisters.
    ''' </summary>
    Private Sub BuildControlDictionary()

        ControlDictionary.Add(cboHeaderSetting.Name, SierraB.SVI2_SWAP_LP0_LP1_ADDR)
        ControlDictionary.Add(chkEnableLanletraOCP.Name, SierraB.LANLETRA_OCP_EN)
        ControlDictionary.Add(cboVoutMarginDown.Name, SierraB.SVI2_VID_DOWN_DECAY_EN)

        ControlDictionary.Add(nudLoopAVotfcDelay.Name, SierraB.LP0_SVI2_DVID_DELAY)
        ControlDictionary.Add(nudLoopADefaultOffset.Name, SierraB.LP0_SVI2_OFFSET_OTP)
        ControlDictionary.Add(nudLoopAIccMax.Name, SierraB.LP0_ICC_MAX)
        ControlDictionary.Add(cboLoopAVbootSelection.Name, SierraB.LP0_SVI2_VBOOT_ONLY)
        ControlDictionary.Add(cboLoopAVboot.Name, SierraB.LP0_VBOOT)
        ControlDictionary.Add(nudLoopASlewRate.Name, SierraB.LP0_DVID_SR_FAST)

        ControlDictionary.Add(nudLoopBVotfcDelay.Name, SierraB.LP1_SVI2_DVID_DELAY)
        ControlDictionary.Add(nudLoopBDefaultOffset.Name, SierraB.LP1_SVI2_OFFSET_OTP)
        ControlDictionary.Add(nudLoopBIccMax.Name, SierraB.LP1_ICC_MAX)
        ControlDictionary.Add(cboLoopBVbootSelection.Name, SierraB.LP1_SVI2_VBOOT_ONLY)
        ControlDictionary.Add(cboLoopBVboot.Name, SierraB.LP1_VBOOT)
        ControlDictionary.Add(nudLoopBSlewRate.Name, SierraB.LP1_DVID_SR_FAST)

    End Sub

    ''' <summary>
    ''' Reports an empty selection on an enabled combo as a warning, so it shows without disabling
    ''' the write button, and marks the form as changed.
    ''' </summary>
    Private Sub cboVout_SelectedIndexChanged(sender As Object, e As EventArgs)

        Dim strMessage As String = ""

        If (FormLoaded = True) Then
            Dim cboControlItem As ComboBox = CType(sender, ComboBox)
            If cboControlItem.SelectedIndex = -1 And cboControlItem.Enabled = True Then
                strMessage = "Select a valid item"
            Else
                strMessage = ""
            End If
            SetWarning(cboControlItem, strMessage)
            btnWrite.Text = "Write to device*"
        End If

    End Sub

    Private Sub cbo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboHeaderSetting.SelectedIndexChanged, _
                                                                                   cboLoopAVboot.SelectedIndexChanged, _
                                                                                   cboLoopBVboot.SelectedIndexChanged, _
                                                                                   cboVoutMarginDown.SelectedIndexChanged
        ' After load, every selection change sets or clears the combo's error and adds the
        ' asterisk to the write button.
        If FormLoaded = True Then
            Dim cboControlItem As ComboBox = CType(sender, ComboBox)
            Dim Message As String = ""
            ' A cleared selection (-1) becomes a blocking error through ErrorProvider1, and
            ' UpdateRegisters also skips writing a combo with no selection.
            If cboControlItem.SelectedIndex = -1 Then
                Message = "Select a valid item"
            Else
                Message = ""
            End If

            SetError(cboControlItem, Message)
            btnWrite.Text = "Write to device*"

        End If
    End Sub

    Private Sub cboVbootSelection_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoopAVbootSelection.SelectedIndexChanged,
                                                                                                 cboLoopBVbootSelection.SelectedIndexChanged
        If FormLoaded = True Then
            Dim cboControlItem As ComboBox = CType(sender, ComboBox)
            Dim Message As String = ""
            If cboControlItem.SelectedIndex = -1 Then
                Message = "Select a valid item"
            Else
                Message = ""
            End If

            ' Both loops are re-evaluated whichever selector changed. Index 0 disables that loop's
            ' Vboot combo and clears its error. Any other index enables it and resets it to the
            ' register's stored raw value, so raw 40 selects index 40 (1.300V), while a raw value
            ' above 216 has no list entry and is shown as an error.
            Dim vbootRegister As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VBOOT)
            If cboLoopAVbootSelection.SelectedIndex = 0 Then
                cboLoopAVboot.Enabled = False
                SetError(cboLoopAVboot, "")
            Else
                cboLoopAVboot.Enabled = True
                If vbootRegister <= 216 Then
                    cboLoopAVboot.SelectedIndex = vbootRegister
                Else
                    cboLoopAVboot.SelectedIndex = -1
                    SetError(cboLoopAVboot, "Select a valid item")
                End If
            End If

            vbootRegister = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VBOOT)
            If cboLoopBVbootSelection.SelectedIndex = 0 Then
                cboLoopBVboot.Enabled = False
                SetError(cboLoopBVboot, "")
            Else
                cboLoopBVboot.Enabled = True
                If vbootRegister <= 216 Then
                    cboLoopBVboot.SelectedIndex = vbootRegister
                Else
                    cboLoopBVboot.SelectedIndex = -1
                    SetError(cboLoopBVboot, "Select a valid item")
                End If
            End If

            ' The sender's own error is set last, after both Vboot combos have been reset.
            SetError(cboControlItem, Message)
            btnWrite.Text = "Write to device*"

        End If
    End Sub

    ''' <summary>
    ''' Also handles Leave for the Icc max boxes, so leaving one of them adds the asterisk even when
    ''' its value is unchanged.
    ''' </summary>
    Private Sub nud_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopAVotfcDelay.ValueChanged,
                                                                           nudLoopADefaultOffset.ValueChanged,
                                                                           nudLoopAIccMax.Leave,
                                                                           nudLoopAIccMax.ValueChanged,
                                                                           nudLoopASlewRate.ValueChanged,
                                                                           nudLoopBVotfcDelay.ValueChanged,
                                                                           nudLoopBDefaultOffset.ValueChanged,
                                                                           nudLoopBIccMax.Leave,
                                                                           nudLoopBIccMax.ValueChanged,
                                                                           nudLoopBSlewRate.ValueChanged
        If FormLoaded = True Then
            btnWrite.Text = "Write to device*"
        End If

    End Sub

    Private Sub nud_Leave(sender As Object, e As EventArgs) Handles nudLoopAVotfcDelay.Leave,
                                                                   nudLoopADefaultOffset.Leave,
                                                                   nudLoopAIccMax.Leave,
                                                                   nudLoopASlewRate.Leave,
                                                                   nudLoopBVotfcDelay.Leave,
                                                                   nudLoopBDefaultOffset.Leave,
                                                                   nudLoopBIccMax.Leave,
                                                                   nudLoopBSlewRate.Leave

        ' Controls(1) is treated as the box's text entry part. If the user cleared it, the current
        ' Value is written back with the configured decimals: DecimalPlaces 2 builds the pattern
        ' "0.00" and shows 12.5 as "12.50".
        Dim nudControlItem As NumericUpDown = CType(sender, NumericUpDown)
        If nudControlItem.Controls(1).Text = "" Then
            nudControlItem.Controls(1).Text = Format(nudControlItem.Value, "0.".PadRight(nudControlItem.DecimalPlaces + 2, "0"))
        End If
    End Sub

    Private Sub chk_CheckChanged(sender As Object, e As EventArgs) Handles chkEnableLanletraOCP.CheckedChanged

        ' Has no FormLoaded guard, so a programmatic check during a refresh also adds the
        ' asterisk, which RefreshForm removes again when it finishes.
        btnWrite.Text = "Write to device*"

    End Sub

    ''' <summary>
    ''' Syncs the selection, title and Loop B enable state, then walks the control tree to copy
    ''' register values in. The Vboot selectors and combos are set afterwards because
    ''' RefreshForm(Control) skips them. Any exception, such as a missing dictionary entry or an
    ''' out-of-range SelectedIndex, is swallowed and leaves the remaining controls unrefreshed.
    ''' </summary>
    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        Try
            If SelectedDeviceIndex <> -1 Then
                If Use8BitAddress Then
                    Me.Text = "LANLETRA SVI2 - 0x" + Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
                Else
                    Me.Text = "LANLETRA SVI2 - 0x" + Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
                End If


                ' An LP1_NPH_MAX of 0 disables the whole Loop B group; the timer applies the same
                ' rule on each tick.
                If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_MAX) = 0 Then
                    grpLoopB.Enabled = False
                Else
                    grpLoopB.Enabled = True
                End If

                For Each ctl As Control In Me.Controls
                    RefreshForm(ctl)

                Next ctl

                Dim vbootRegister As Integer

                ' The raw register value is used directly as the selector index. Once FormLoaded
                ' is True, a changed index also fires cboVbootSelection_SelectedIndexChanged,
                ' which repeats the Vboot handling below.
                cboLoopAVbootSelection.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_SVI2_VBOOT_ONLY)

                vbootRegister = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VBOOT)
                ' Index 0 disables the Vboot combo without touching its selection. Otherwise a raw
                ' value from 0 to 216 selects the matching entry, and anything larger clears the
                ' selection and sets a blocking error.
                If cboLoopAVbootSelection.SelectedIndex = 0 Then
                    cboLoopAVboot.Enabled = False
                Else
                    cboLoopAVboot.Enabled = True
                    If vbootRegister <= 216 Then
                        cboLoopAVboot.SelectedIndex = vbootRegister
                    Else
                        cboLoopAVboot.SelectedIndex = -1
                        SetError(cboLoopAVboot, "Select a valid item")
                    End If
                End If

                cboLoopBVbootSelection.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_SVI2_VBOOT_ONLY)
                vbootRegister = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VBOOT)
                If cboLoopBVbootSelection.SelectedIndex = 0 Then
                    cboLoopBVboot.Enabled = False
                Else
                    cboLoopBVboot.Enabled = True
                    If vbootRegister <= 216 Then
                        cboLoopBVboot.SelectedIndex = vbootRegister
                    Else
                        cboLoopBVboot.SelectedIndex = -1
                        SetError(cboLoopBVboot, "Select a valid item")
                    End If
                End If

                ' Removes the asterisk that change handlers added while values were being set
                ' programmatically.
                btnWrite.Text = "Write to device"
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Dispatches on exact control type: containers recurse, and each leaf looks up its register by
    ''' Name and converts the raw value for display. The write-button text is reset at the end of
    ''' every call, including each recursive one.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)

        Dim controlRegister As RegisterClass
        Dim cboControlItem As ComboBox
        Dim nudControlItem As NumericUpDown

        Select Case controlItem.GetType
            Case GetType(TabControl)
                Dim TabControlItem As TabControl = CType(controlItem, TabControl)

                For Each tabpageitem As TabPage In TabControlItem.TabPages
                    For Each ControlItemChild As Control In tabpageitem.Controls
                        RefreshForm(ControlItemChild)

                    Next ControlItemChild
                Next tabpageitem

            Case GetType(GroupBox)
                Dim groupBoxItem As GroupBox = CType(controlItem, GroupBox)

                For Each controlItemChild As Control In groupBoxItem.Controls
                    RefreshForm(controlItemChild)
                Next controlItemChild

            Case GetType(CheckBox)
                controlRegister = ControlDictionary.Item(controlItem.Name)
                Dim chkControlItem As CheckBox = CType(controlItem, CheckBox)

                ' Int2Bln turns the raw field into the checked state; UpdateRegisters uses Bln2Int
                ' for the reverse.
                chkControlItem.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlRegister))

            Case GetType(NumericUpDown)
                controlRegister = ControlDictionary.Item(controlItem.Name)
                nudControlItem = CType(controlItem, NumericUpDown)

                Select Case controlItem.Name
                    Case nudLoopAIccMax.Name
                        '**************************************
                        ' Icc Max register is adjusted by the Icc Max Scale register. We need to read from both
                        ' registers to populate the Loop A Icc Max control.
                        '**************************************
                        Dim iccMaxScale_ As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ICC_MAX_SCALE) Mod 3
                        ' Only the scale value modulo 3 is used, giving a step of 1, 2 or 4. For
                        ' example, scale 2 with raw 100 shows 400 in steps of 4. Minimum and
                        ' Maximum are not set in this branch.
                        nudControlItem.Increment = 2 ^ iccMaxScale_
                        nudLoopAIccMax.Value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlRegister) * 2 ^ iccMaxScale_

                    Case nudLoopBIccMax.Name
                        '**************************************
                        ' Icc Max register is adjusted by the Icc Max Scale register. We need to read from both
                        ' registers to populate the Loop B Icc Max control.
                        '**************************************
                        Dim iccMaxScale_ As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ICC_MAX_SCALE) Mod 3
                        nudControlItem.Increment = 2 ^ iccMaxScale_
                        nudLoopBIccMax.Value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlRegister) * 2 ^ iccMaxScale_

                    Case nudLoopASlewRate.Name, nudLoopBSlewRate.Name
                        ' SetValue receives the raw value unscaled, and its returned message
                        ' becomes a non-blocking warning; UpdateRegisters writes the Value back
                        ' unscaled as well.
                        Dim warning As String = SetValue(nudControlItem, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlRegister))
                        SetWarning(nudControlItem, warning)

                    Case Else
                        ' Range and step come from the register definition, and the display value
                        ' is raw*Delta+Offset: with Delta 5 and Offset 0, raw 3 shows as 15.
                        nudControlItem.Minimum = controlRegister.Min
                        nudControlItem.Maximum = controlRegister.Max
                        nudControlItem.Increment = controlRegister.Delta

                        ' For the offset fields, UInt2Int reinterprets the raw value using the
                        ' field Length before scaling, and UpdateRegisters applies Int2UInt when
                        ' the computed raw value is negative.
                        If controlItem.Name = nudLoopADefaultOffset.Name Or
                            controlItem.Name = nudLoopBDefaultOffset.Name Then
                            '**************************************
                            ' Sign+Mag numbers convert to Decimal type weird
                            '**************************************
                            SetValue(nudControlItem, (UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlRegister), controlRegister.Length) * controlRegister.Delta) + controlRegister.Offset)
                        Else
                            SetValue(nudControlItem, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlRegister) * controlRegister.Delta + controlRegister.Offset)
                        End If

                End Select

            Case GetType(ComboBox)
                cboControlItem = CType(controlItem, ComboBox)

                Select Case controlItem.Name
                    Case cboLoopAVbootSelection.Name, cboLoopBVbootSelection.Name,
                         cboLoopAVboot.Name, cboLoopBVboot.Name
                        '**************************************
                        ' The VBOOT combo boxes are handled separately in
                        ' RefreshForm and the cboVbootSelection_SelectedIndexChanged handler.
                        '**************************************
                    Case Else
                        controlRegister = ControlDictionary.Item(controlItem.Name)
                        ' A raw value with no matching list entry makes the SelectedIndex
                        ' assignment throw. It is caught here so the rest of the tree still
                        ' refreshes, and the combo is cleared and flagged with a blocking error.
                        Try
                            cboControlItem.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlRegister)
                        Catch ex As Exception
                            cboControlItem.SelectedIndex = -1
                            SetError(cboControlItem, "Select a valid item")
                        End Try
                End Select

            Case GetType(TextBox)
                controlRegister = ControlDictionary.Item(controlItem.Name)
                Dim txtControlItem As TextBox = CType(controlItem, TextBox)
                '***************************************************
                ' VID Table Start/End register popuplation goes here
                '***************************************************
                txtControlItem.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlRegister))
        End Select

        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' Collects every register touched by the tree walk, writes them as one list, and reads the
    ''' same list back only if the write returned 0. A status of -1 is reported as a USB problem,
    ''' any other non-zero status as an I2C bus interruption, and success clears the button's error.
    ''' </summary>
    Private Sub UpdateRegisters()

        Dim commandList As New List(Of RegisterClass)
        ' One-element array, index 0 only, holding the latest status code.
        Dim errorArray(0) As Integer

        For Each ctl As Control In Me.Controls
            UpdateRegisters(ctl, commandList)

        Next ctl

        errorArray(0) = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)

        If errorArray(0) = 0 Then
            errorArray(0) = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)

        End If

        If errorArray(0) = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf errorArray(0) = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. " +
                                              "Please make sure that the I2C communication has " +
                                              "no interruption, then click the Refresh button to update the GUI.")
        End If

    End Sub

    ''' <summary>
    ''' Mirrors RefreshForm(Control): each leaf stores its value with UpdateRegisterValue and
    ''' appends its register to commandList in tree order. The special numeric boxes append two
    ''' registers each and return early, skipping the generic path.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))

        Dim controlRegister As RegisterClass
        Dim cboControlItem As ComboBox
        Dim chkControlItem As CheckBox
        Dim nudControlItem As NumericUpDown
        Dim registerValue As Integer

        Select Case controlItem.GetType
            Case GetType(TabControl)
                Dim TabControlItem As TabControl = CType(controlItem, TabControl)

                For Each tabpageitem As TabPage In TabControlItem.TabPages
                    For Each ControlItemChild As Control In tabpageitem.Controls
                        UpdateRegisters(ControlItemChild, commandList)

                    Next ControlItemChild
                Next tabpageitem

            Case GetType(GroupBox)
                Dim groupBoxItem As GroupBox = CType(controlItem, GroupBox)

                For Each controlItemChild As Control In groupBoxItem.Controls
                    UpdateRegisters(controlItemChild, commandList)
                Next controlItemChild

            ' The hidden LANLETRA OCP checkbox is still among the form controls, so LANLETRA_OCP_EN is read
            ' and written on every refresh and write.
            Case GetType(CheckBox)
                controlRegister = ControlDictionary.Item(controlItem.Name)
                commandList.Add(controlRegister)
                chkControlItem = CType(controlItem, CheckBox)

                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlRegister, Bln2Int(chkControlItem.Checked))

            Case GetType(NumericUpDown)
                '************************************
                ' We need to write 2 separate registers for Iccmax
                '************************************
                controlRegister = ControlDictionary.Item(controlItem.Name)
                nudControlItem = CType(controlItem, NumericUpDown)

                Select Case controlItem.Name
                    Case nudLoopAIccMax.Name
                        Dim iccMaxScale_ As Integer
                        ' Picks the smallest scale whose range holds the value: up to 255 uses
                        ' scale 0, up to 510 scale 1, and up to 1020 scale 2. For example, 300
                        ' gives scale 1 and raw 150, and 600 gives scale 2 and raw 150. CInt
                        ' rounds halves to even, so 301 at scale 1 stores 150.
                        If nudLoopAIccMax.Value <= (2 ^ 8 - 1) Then
                            iccMaxScale_ = 0
                        ElseIf nudLoopAIccMax.Value <= (2 ^ 9 - 2) Then
                            iccMaxScale_ = 1
                        ElseIf nudLoopAIccMax.Value <= (2 ^ 10 - 4) Then
                            iccMaxScale_ = 2
                        Else
                            iccMaxScale_ = 0
                        End If
                        registerValue = CInt(Convert.ToDouble(nudLoopAIccMax.Value) / 2 ^ iccMaxScale_)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ICC_MAX, registerValue)
                        commandList.Add(SierraB.LP0_ICC_MAX)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ICC_MAX_SCALE, iccMaxScale_)
                        commandList.Add(SierraB.LP0_ICC_MAX_SCALE)
                        Exit Sub

                    Case nudLoopBIccMax.Name
                        Dim iccMaxScale_ As Integer
                        If nudLoopBIccMax.Value <= (2 ^ 8 - 1) Then
                            iccMaxScale_ = 0
                        ElseIf nudLoopBIccMax.Value <= (2 ^ 9 - 2) Then
                            iccMaxScale_ = 1
                        ElseIf nudLoopBIccMax.Value <= (2 ^ 10 - 4) Then
                            iccMaxScale_ = 2
                        Else
                            iccMaxScale_ = 0
                        End If
                        registerValue = CInt(Convert.ToDouble(nudLoopBIccMax.Value) / 2 ^ iccMaxScale_)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ICC_MAX, registerValue)
                        commandList.Add(SierraB.LP1_ICC_MAX)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ICC_MAX_SCALE, iccMaxScale_)
                        commandList.Add(SierraB.LP1_ICC_MAX_SCALE)
                        Exit Sub

                    Case nudLoopASlewRate.Name
                        ' Writes the same unscaled Value to both the DVID_SR_FAST field and its
                        ' OVRCLK companion, and adds both to the list.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlRegister, Convert.ToInt32(nudControlItem.Value))
                        commandList.Add(controlRegister)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_DVID_SR_FAST_OVRCLK, Convert.ToInt32(nudLoopASlewRate.Value))
                        commandList.Add(SierraB.LP0_DVID_SR_FAST_OVRCLK)
                        Exit Sub

                    Case nudLoopBSlewRate.Name
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlRegister, Convert.ToInt32(nudControlItem.Value))
                        commandList.Add(controlRegister)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_DVID_SR_FAST_OVRCLK, Convert.ToInt32(nudLoopBSlewRate.Value))
                        commandList.Add(SierraB.LP1_DVID_SR_FAST_OVRCLK)
                        Exit Sub
                End Select

                ' Inverts the refresh formula as raw = (Value - Offset) / Delta, rounding the
                ' Single result when it is assigned to Integer. For example, Value 15 with Offset
                ' 0 and Delta 5 stores 3.
                controlRegister = ControlDictionary.Item(controlItem.Name)
                commandList.Add(controlRegister)
                nudControlItem = CType(controlItem, NumericUpDown)

                registerValue = (Convert.ToSingle(nudControlItem.Value) - controlRegister.Offset) / controlRegister.Delta
                ' A negative raw value, as the signed offset fields can produce, is encoded by
                ' Int2UInt using the field Length before it is stored.
                If registerValue < 0 Then
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlRegister, Int2UInt(registerValue, controlRegister.Length))
                Else
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlRegister, registerValue)
                End If

            Case GetType(ComboBox)
                cboControlItem = CType(controlItem, ComboBox)

                '****************************************
                ' All TAHOE ComboBoxes map to index values.
                '****************************************
                controlRegister = ControlDictionary.Item(controlItem.Name)

                ' Every combo with a selection writes its SelectedIndex as the raw register value.
                ' This includes Vboot while it is disabled. A combo with no selection writes nothing.
                If cboControlItem.SelectedIndex <> -1 Then
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlRegister, cboControlItem.SelectedIndex)
                    commandList.Add(controlRegister)
                End If

            Case GetType(TextBox)
                '***************************************************
                ' We don't write to any TextBox controls.
                '***************************************************
        End Select

    End Sub

#End Region

#Region "Helper/Odds/Ends"


    Private Sub btnHelp_Click(sender As Object, e As EventArgs)
        HelpDocuments.LaunchHelpFile(SierraBHelpDocuments.SVI2)
    End Sub

    ''' <summary>
    ''' Refills the combo with one voltage list per VID table value and reselects the stored raw
    ''' value through SetValue. The returned message becomes a blocking error while the combo is
    ''' enabled, and a disabled combo has its error cleared.
    ''' </summary>
    Private Sub PopulateVoutComboBox(ByRef controlItem As Control, vidTableValue As Integer)
        If controlItem.GetType <> GetType(ComboBox) Then
            MsgBox("PopulateVoutComboBox has been called with an invalid Control Type.")
            Exit Sub
        End If

        Dim cbo As ComboBox = CType(controlItem, ComboBox)
        Dim cboRegister As RegisterClass = ControlDictionary(cbo.Name)
        Dim cboValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cboRegister)

        cbo.Items.Clear()

        Select vidTableValue
            Case 2
                ' Table 2 gives 256 entries of i*0.00625, from 0.000 to 1.594, so the index equals
                ' the raw value.
                For voltage = 0 To 255
                    cbo.Items.Add(Format(voltage * 0.00625, "0.000"))
                Next voltage
                If cbo.Enabled Then
                    SetError(cbo, SetValue(cbo, cboValue))
                Else
                    SetError(cbo, "")
                End If

            Case 3
                ' Table 3 gives 0.00 at index 0, then 0.19 + 0.01*i for indexes 1 to 255, running
                ' from 0.20 up to 2.74.
                cbo.Items.Add("0.00")
                For voltage = 1 To 255
                    cbo.Items.Add(Format(voltage * 0.01 + 0.19, "0.00"))
                Next voltage
                If cbo.Enabled Then
                    SetError(cbo, SetValue(cbo, cboValue))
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
    End Sub

    ''' <summary>
    ''' Rebuilds the list from minimumVout up to the table's maximum in GetVIDStep steps and keeps
    ''' the previous selection when it still exists. Before load, the minimum is preselected; with
    ''' no previous selection the combo stays empty and gets no warning.
    ''' </summary>
    Private Sub PopulateVoutComboBox(ByRef cbo As ComboBox, minimumVout As Single, vidTableRegister As RegisterClass)
        Dim selectedValue As Single = -1
        Dim validValue As Boolean = True
        If FormLoaded = False Then
            selectedValue = minimumVout
        ElseIf cbo.SelectedItem = Nothing Or cbo.SelectedIndex = -1 Then
            validValue = False
        Else
            selectedValue = CType(cbo.SelectedItem.ToString, Single)
        End If


        cbo.Items.Clear()
        Dim vidTableValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, vidTableRegister)
        Dim vidStep As Single = GetVIDStep(vidTableRegister)
        Dim vidMax As Single = 0
        Select Case vidTableValue
            Case 0
                vidMax = 2.2
            Case 1
                vidMax = 1.52
            Case 2
                vidMax = 1.55
            Case 3
                vidMax = 2.2
        End Select
        ' Counts are in steps of the millivolt size: minimumVout 0.5 with table 2 (6.25, maximum
        ' 1.55) gives counts 80 to 248, which is 169 entries from 0.500 to 1.550.
        Dim startCount As Integer = minimumVout * 1000 / vidStep
        Dim EndCount As Integer = vidMax * 1000 / vidStep

        For i = startCount To EndCount
            cbo.Items.Add(Format(i * vidStep / 1000, "0.000"))
        Next i
        ' FindString matches the item text by prefix, so a value of 0.5, rendered as "0.5",
        ' selects the first item that starts with it, "0.500".
        Dim foundIndex As Integer = cbo.FindString(selectedValue.ToString)
        If foundIndex <> -1 And validValue Then
            cbo.SelectedIndex = foundIndex
            SetWarning(cbo, "")
        ElseIf validValue And foundIndex = -1 Then
            cbo.SelectedIndex = -1
            SetWarning(cbo, "Please select a valid voltage.")
        Else
            cbo.SelectedIndex = -1
        End If

    End Sub

    ''' <summary>
    ''' Step sizes for VID tables 0 to 3 are 10, 5, 6.25 and 10, and PopulateVoutComboBox divides
    ''' them by 1000 to get volts; any other table value returns the default 0.
    ''' </summary>
    Private Function GetVIDStep(vidTableRegister As RegisterClass) As Single
        Dim vidTable As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, vidTableRegister)
        Select Case vidTable
            Case 0
                Return 10
            Case 1
                Return 5
            Case 2
                Return 6.25
            Case 3
                Return 10
        End Select

    End Function

    ''' <summary>
    ''' Reads the VID table field the same way as GetVIDStep and maps tables 0 to 3 to 500, 250, 0
    ''' and 200; any other table value returns the default 0.
    ''' </summary>
    Private Function GetVIDStart(vidTableRegister As RegisterClass) As Single
        Dim vidTable As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, vidTableRegister)
        Select Case vidTable
            Case 0
                Return 500
            Case 1
                Return 250
            Case 2
                Return 0
            Case 3
                Return 200
        End Select

    End Function

#End Region

    ''' <summary>
    ''' Wired to btnHelp.Click; opens the SVI2 entry of SierraBHelpDocuments through HelpDocuments.
    ''' </summary>
    Private Sub btnHelp_Click_1(sender As Object, e As EventArgs) Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(SierraBHelpDocuments.SVI2)
    End Sub
End Class
