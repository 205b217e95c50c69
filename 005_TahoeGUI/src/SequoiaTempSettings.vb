' Edits the temperature settings of the device selected in the main window: register values are
' read into the window's controls, the user edits them, and they are written back to the board.
' ControlDictionary links control names to registers for the plain numeric and combo controls,
' while the sensing-method and shutdown-response combos are turned into register bit pairs by
' name. RefreshForm and UpdateRegisters walk the control tree the same way: the first fills
' controls through GetRegisterValue, the second stages values with UpdateRegisterValue and
' collects the registers for WriteRegisterList and a read-back. A timer keeps re-running
' validation and enables or disables controls from the selection, the error icons and the link
' state. The window is hidden instead of closed, and edits are ignored until the Shown handler has
' built the dictionary and set FormLoaded.
Imports TahoeGUI.SequoiaRegisterModule
Imports TahoeGUI.SequoiaHelpDocumentsModule

Public Class SequoiaTempSettings
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            ' Adds a style bit to the window's creation parameters so the form and its children
            ' paint as one composited surface, which cuts flicker when the timer toggles many
            ' controls at once.
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000   ''Turn on WS_EX_COMPOSITED
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        ' A user close (title bar X, Alt+F4) is cancelled so the same instance, with its
        ' dictionary and FormLoaded state, is reused the next time it is shown; only shutdown,
        ' Application.Exit or the owner closing let it really close.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If

        MyBase.OnFormClosing(e)
        ' Hide runs in every case, even when the close goes ahead.
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Keyed by control Name; filled once by BuildControlDictionary, and RefreshForm and
    ''' UpdateRegisters use it to find the register behind a control.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass) 'links controls to bits

    ''' <summary>
    ''' Created on first use by the ThermalNTC button and then reused.
    ''' </summary>
    Private frmThermalNTC As ThermalNTC


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        ' Registers are staged and written first; the main form is then told that "Sequoia"
        ' changed, and RegisterUpdate_Event below refreshes on a PropertyChanged of that name.
        UpdateRegisters()
        frmMain.NotifyPropertyChanged("Sequoia")
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' RefreshForm resets the button caption itself; setting it again here also covers the
        ' no-device case, where RefreshForm changes nothing.
        RefreshForm()
        ' Clears any USB or I2C failure message left on the write button by UpdateRegisters.
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"

    End Sub


    ''' <summary>
    ''' Bound to the main form when this form is built, so its PropertyChanged events reach the
    ''' handler below.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) _
    Handles RegisterUpdate.PropertyChanged

        ' Only the "Sequoia" property triggers a reload; other property names are ignored.
        If e.PropertyName = "Sequoia" Then RefreshForm()

    End Sub

    Private Sub SequoiaTempSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged

        ' Visible becomes True before Shown fires, so the first display is skipped here and
        ' handled by the Shown handler once the dictionary exists; later re-shows reload the
        ' current device.
        If Me.Visible And FormLoaded Then RefreshForm()

    End Sub

    ''' <summary>
    ''' Kept False until the first Shown pass ends, so value changes made while the controls are
    ''' first filled do not mark the write button as dirty or raise combo errors.
    ''' </summary>
    Private FormLoaded As Boolean = False

    ''' <summary>
    ''' Handles Shown, not Load, so this runs once per form instance, the first time it appears.
    ''' </summary>
    Private Sub SequoiaTempSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        ' Both providers walk the same control tree, so error and warning icons get the same
        ' spacing and alignment.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)

        ' Must run before RefreshForm, which looks up registers in the dictionary; a second call
        ' would throw on duplicate keys.
        BuildControlDictionary()
        RefreshForm()
        ' Validation only starts once the controls hold device values.
        tmrErrorProvider.Start()

        FormLoaded = True

    End Sub

    Private SelectedDeviceIndex As Integer = 0

    Private SelectedGroupIndex As Integer = 0

    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        Dim DeviceVrHot_Loop_A As Integer
        Dim DeviceVrHot_Loop_B As Integer

        ' The timer is stopped for the whole pass and started again at the end, so the next
        ' interval counts from when this pass finishes.
        tmrErrorProvider.Stop()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If SelectedDeviceIndex <> -1 Then
            If GlobalVariables.Use8BitAddress Then
                ' In 8-bit mode the 7-bit address is shifted left by doubling: 0x2C shows as
                ' "0x58". PadLeft keeps two digits, so address 5 shows as "05".
                Me.Text = "Temp Settings - 0x" + Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Temp Settings - 0x" + Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If

            'check that TSEN2 is set for Sense method
            DeviceVrHot_Loop_A = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ISYS_SRC_SEL)
            DeviceVrHot_Loop_B = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TS_VAUX_SRC_SEL)


            ' Runs only when a TSEN2 method other than index 0 is chosen. The error goes on the
            ' combo's container, the same place cbo_SelectedIndexChanged puts its errors.
            If cboTsen2Method.SelectedIndex <> 0 And cboTsen2Method.SelectedIndex <> -1 Then
                ' A conflict is flagged when ISYS_SRC_SEL reads 1 or TS_VAUX_SRC_SEL reads 3.
                If DeviceVrHot_Loop_A = 1 Or DeviceVrHot_Loop_B = 3 Then
                    SetError(cboTsen2Method.Parent, "TSEN2 is set for other Function, please double check which funtion will be used.")
                Else
                    SetError(cboTsen2Method.Parent, "")
                End If
            End If


        End If

        ' These are warnings, not errors, so they never disable the write button. Equal values
        ' also warn: VR_HOT 110 and shutdown 110 gives the message.
        If nudLoopAVRHOT.Value >= nudLoopAOtpShutdown.Value Then
            SetWarning(nudLoopAOtpShutdown, "External OTP Shutdown should be higher than Loop A VR_HOT")
        Else
            SetWarning(nudLoopAOtpShutdown, "")
        End If

        If nudLoopBVRHOT.Value >= nudLoopBOtpShutdown.Value Then
            SetWarning(nudLoopBOtpShutdown, "External OTP Shutdown should be higher than Loop B VR_HOT")
        Else
            SetWarning(nudLoopBOtpShutdown, "")
        End If

        ' The checks run in a fixed order, and the first match wins: no device, then red-X errors,
        ' then a lost link in online mode, then the normal state. Only top-level controls are
        ' toggled; children follow their container's Enabled state.
        If SelectedDeviceIndex = -1 Then
            For Each item As Control In Me.Controls
                item.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() Then
            For Each item As Control In Me.Controls
                item.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)
        ElseIf GlobalVariables.OnLineMode = True And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
            For Each item As Control In Me.Controls
                item.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            For Each item As Control In Me.Controls
                ' Loop A and the two other group boxes are always enabled. Loop B is enabled only
                ' when LP1_NPH_MAX is nonzero, which matches RefreshForm. A group box not listed
                ' keeps its current state.
                If item.GetType() = GetType(GroupBox) Then
                    Select Case item.Name
                        Case grpLoopA.Name, GroupBox1.Name, GroupBox2.Name
                            item.Enabled = True
                        Case grpLoopB.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX) <> 0 Then
                                item.Enabled = True
                            Else
                                item.Enabled = False
                            End If
                    End Select
                Else
                    item.Enabled = True
                End If

            Next
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If

        tmrErrorProvider.Start()

    End Sub


    ''' <summary>
    ''' True when any control reached by the walk has text on ErrorProvider1. WarningProvider text
    ''' is never looked at, so warnings alone do not block a write.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim foundError As Boolean = False
        Dim tabError As Boolean = False
        For Each item As Object In Me.Controls
            CheckErrors(item, foundError, tabError)
        Next

        Return foundError
    End Function

    ''' <summary>
    ''' Walks tab pages and group boxes. Any other control, including a Panel, is treated as a
    ''' single control and its own error is checked without visiting its children. Each tab page's
    ''' Tag is set to 1 if something on it has an error and 0 if not.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim itemType As Type = controlItem.GetType

        If itemType = GetType(TabControl) Then
            Dim tabItem As TabControl = CType(controlItem, TabControl)
            For Each tabPage As TabPage In tabItem.TabPages
                ' A fresh flag per page keeps one page's error from marking the pages after it.
                Dim pageError As Boolean = False
                tabPage.Tag = 0
                For Each item As Control In tabPage.Controls
                    CheckErrors(item, formError, pageError)
                Next
                If pageError Then
                    tabPage.Tag = 1
                    tabError = True
                End If
            Next

        ElseIf itemType = GetType(GroupBox) Then
            Dim gbItem As GroupBox = CType(controlItem, GroupBox)
            For Each item As Control In gbItem.Controls
                CheckErrors(item, formError, tabError)
            Next

        Else
            If ErrorProvider1.GetError(controlItem).Length > 0 Then
                tabError = True
                formError = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Recurses through every level, so controls nested in group boxes or panels also get 5 px
    ''' padding and right-middle alignment.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each control As Control In controls
            Provider.SetIconPadding(control, 5)
            Provider.SetIconAlignment(control, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, control.Controls)
        Next
    End Sub


    ''' <summary>
    ''' Collects every non-empty error string from the provider, parent before children and
    ''' depth-first, into the list the caller passes in.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        Dim s As String

        For Each control As Control In controls
            s = provider.GetError(control)
            If s.Length > 0 Then errors.Add(s)

            ErrorProviderErrorsList(provider, control.Controls, errors)
        Next
    End Sub


    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ' The null check lets callers pass cbo.Parent directly. An empty string clears the icon.
        If Not sender Is Nothing Then ErrorProvider1.SetError(sender, errorString)
    End Sub

    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        ' Uses the separate warning provider, whose text CheckErrors ignores.
        If Not sender Is Nothing Then WarningProvider.SetError(sender, warningString)
    End Sub


    Private Sub BuildControlDictionary()

        ' Only these eight controls go through the generic dictionary path. The TSEN method and
        ' shutdown-response combos are handled by name in RefreshForm and UpdateRegisters.
        ControlDictionary.Add(cboLoopATempSource.Name, Sequoia.LP0_TEMP_SRC)
        ControlDictionary.Add(nudTsen1Offset.Name, Sequoia.ATSEN_TEMP_TRIM)
        ControlDictionary.Add(nudLoopAOtpShutdown.Name, Sequoia.LP0_TEMP_SHUT_THR)
        ControlDictionary.Add(nudLoopAVRHOT.Name, Sequoia.LP0_TMAX)

        ControlDictionary.Add(cboLoopBTempSource.Name, Sequoia.LP1_TEMP_SRC)
        ControlDictionary.Add(nudTsen2Offset.Name, Sequoia.BTSEN_TEMP_TRIM)
        ControlDictionary.Add(nudLoopBOtpShutdown.Name, Sequoia.LP1_TEMP_SHUT_THR)
        ControlDictionary.Add(nudLoopBVRHOT.Name, Sequoia.LP1_TMAX)

    End Sub

    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoopATempSource.SelectedIndexChanged, _
        cboLoopBTempSource.SelectedIndexChanged, cboShutdownResponse.SelectedIndexChanged, cboTsen1Method.SelectedIndexChanged, _
        cboTsen2Method.SelectedIndexChanged

        ' Combo values set while filling the form before FormLoaded is True do not count as user
        ' edits.
        If FormLoaded Then
            Dim errMsg As String = ""
            Dim cbo As ComboBox = CType(sender, ComboBox)

            ' SelectedIndex -1 means the combo is blank, either because the register value had no
            ' matching item or because RefreshForm cleared it.
            If cbo.SelectedIndex = -1 Then
                errMsg = "Select a valid item"
            Else
                errMsg = ""
            End If

            SetError(cbo.Parent, errMsg)
            ' The asterisk marks unsaved edits; RefreshForm and the Refresh button restore the
            ' plain caption.
            btnWrite.Text = "Write to device*"

        End If
    End Sub

    Private Sub nud_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    nudLoopAOtpShutdown.ValueChanged, nudLoopBOtpShutdown.ValueChanged, _
    nudLoopAVRHOT.ValueChanged, nudLoopBVRHOT.ValueChanged, nudTsen1Offset.ValueChanged, nudTsen2Offset.ValueChanged

        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nud_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopAOtpShutdown.Leave, nudLoopBOtpShutdown.Leave, _
        nudLoopAVRHOT.Leave, nudLoopBVRHOT.Leave, nudTsen1Offset.Leave, nudTsen2Offset.Leave

        Dim nud As NumericUpDown = CType(sender, NumericUpDown)
        ' Controls(1) is the text part of the NumericUpDown. If the user emptied it, the text is
        ' rebuilt from the unchanged Value with DecimalPlaces digits: with 2 decimal places the
        ' format is "0.00", so 1.5 shows as "1.50".
        If nud.Controls(1).Text = "" Then nud.Controls(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"c))

    End Sub

    Private Sub RefreshForm()

        ' Takes the current selection from GlobalVariables so the later per-control reads and the
        ' timer use the same device.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        Try

            If SelectedDeviceIndex <> -1 Then

                Dim ValueB As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX)

                Dim Svi2Enable As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SVI2_ENABLE_CFG)

                Dim TStartupCtl As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_SPARE_CFG5)
                Dim binar As String
                binar = Int2Bin(TStartupCtl, 16)


                If GlobalVariables.Use8BitAddress Then
                    Me.Text = "Temperature Setings - 0x" + Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
                Else
                    Me.Text = "Temperature Settings - 0x" + Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
                End If

                ' Loop B is usable only when LP1_NPH_MAX is nonzero, the same rule the timer
                ' applies on every tick.
                If ValueB = 0 Then
                    grpLoopB.Enabled = False
                Else
                    grpLoopB.Enabled = True
                End If


                For Each item As Control In Me.Controls
                    RefreshForm(item)
                Next

                ' Filling the controls fires their change handlers, which set the asterisk, so the
                ' plain caption is restored only after every control has been loaded.
                btnWrite.Text = "Write to device"
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Recurses through tab pages, group boxes and panels, then loads each leaf control by type.
    ''' The combo decoding here is the exact reverse of what UpdateRegisters writes.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)

        Dim reg As RegisterClass
        Dim cbo As ComboBox
        Dim nud As NumericUpDown

        Dim Hshutdownresponse As Integer

        Dim Tsen1ThermTrimMask46To32 As Integer
        Dim Tsen1ThermTrimMask48To47 As Integer
        Dim Tsen2ThermTrimMask46To32 As Integer
        Dim Tsen2ThermTrimMask48To47 As Integer

        Dim itemType As Type = controlItem.GetType


        If itemType = GetType(TabControl) Then

            Dim tabItem As TabControl = CType(controlItem, TabControl)
            For Each tabPage As TabPage In tabItem.TabPages

                For Each item As Control In tabPage.Controls
                    RefreshForm(item)
                Next

            Next

        ElseIf itemType = GetType(GroupBox) Then

            Dim gbItem As GroupBox = CType(controlItem, GroupBox)
            For Each item As Control In gbItem.Controls
                RefreshForm(item)
            Next

        ElseIf itemType = GetType(Panel) Then

            Dim pnlItem As Panel = CType(controlItem, Panel)
            For Each item As Control In pnlItem.Controls
                RefreshForm(item)
            Next

            '*** boolean controls are not available in this form ***
        ElseIf itemType = GetType(CheckBox) Then
            If ControlDictionary.ContainsKey(controlItem.Name) Then

                reg = ControlDictionary(controlItem.Name)
                CType(controlItem, CheckBox).Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))

            End If

        ElseIf itemType = GetType(NumericUpDown) Then

            If ControlDictionary.ContainsKey(controlItem.Name) Then

                reg = ControlDictionary(controlItem.Name)

                nud = CType(controlItem, NumericUpDown)

                ' Range and step come from the register definition and are set before the value,
                ' because a NumericUpDown rejects a Value outside its current Minimum and Maximum.
                nud.Minimum = reg.Min
                nud.Maximum = reg.Max
                nud.Increment = reg.Delta

                If reg.Signed = True Then
                    ' Shown value = raw × Delta + Offset; for example raw 10 with Delta 0.5 and
                    ' Offset 0 shows 5.0. Signed registers go through UInt2Int with the field
                    ' length first, the counterpart of the 2^Length wrap used when writing.
                    SetValue(nud, (UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), reg.Length) * reg.Delta) + reg.Offset)
                Else
                    SetValue(nud, (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta) + reg.Offset)
                End If

            End If


        ElseIf itemType = GetType(ComboBox) Then

            Select Case controlItem.Name
                Case cboTsen1Method.Name
                    Tsen1ThermTrimMask46To32 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ATSEN_MEAS_EN)
                    Tsen1ThermTrimMask48To47 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ATSEN_TEMP_SOURCE_TYPE)
                    ' The method index comes from the (MEAS_EN, SOURCE_TYPE) pair: (0,0) gives 0,
                    ' (1,0) gives 1, (1,1) gives 2. Any other pair blanks the combo and flags it.
                    If Tsen1ThermTrimMask46To32 = 0 And Tsen1ThermTrimMask48To47 = 0 Then
                        cboTsen1Method.SelectedIndex = 0
                    ElseIf Tsen1ThermTrimMask46To32 = 1 And Tsen1ThermTrimMask48To47 = 0 Then
                        cboTsen1Method.SelectedIndex = 1
                    ElseIf Tsen1ThermTrimMask46To32 = 1 And Tsen1ThermTrimMask48To47 = 1 Then
                        cboTsen1Method.SelectedIndex = 2
                    Else
                        cboTsen1Method.SelectedIndex = -1
                        SetError(cboTsen1Method.Parent, "Select a valid item")

                    End If
                Case cboTsen2Method.Name
                    Tsen2ThermTrimMask46To32 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.BTSEN_MEAS_EN)
                    Tsen2ThermTrimMask48To47 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.BTSEN_TEMP_SOURCE_TYPE)
                    ' TSEN2 maps differently from TSEN1 at index 0: the pair (0,1) gives 0, while
                    ' (1,0) and (1,1) give 1 and 2, as UpdateRegisters writes them.
                    If Tsen2ThermTrimMask46To32 = 0 And Tsen2ThermTrimMask48To47 = 1 Then
                        cboTsen2Method.SelectedIndex = 0
                    ElseIf Tsen2ThermTrimMask46To32 = 1 And Tsen2ThermTrimMask48To47 = 0 Then
                        cboTsen2Method.SelectedIndex = 1
                    ElseIf Tsen2ThermTrimMask46To32 = 1 And Tsen2ThermTrimMask48To47 = 1 Then
                        cboTsen2Method.SelectedIndex = 2
                    Else
                        cboTsen2Method.SelectedIndex = -1
                        SetError(cboTsen2Method.Parent, "Select a valid item")
                    End If
                Case cboShutdownResponse.Name
                    ' Integer division binds tighter than Mod, so this takes bit 1 of the mask: 6
                    ' (binary 110) gives 6\2 = 3, and 3 Mod 2 = 1.
                    Dim shutdownresponse As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SHUTDOWN_MASK_15_0) \ 2 Mod 2
                    Hshutdownresponse = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.HICCUP_SHUTDOWN_MASK_15_0) \ 2 Mod 2
                    ' Shutdown bit 1 clear gives index 0 whatever the hiccup bit is. Otherwise the
                    ' hiccup bit picks index 1 (set) or index 2 (clear).
                    If shutdownresponse = 0 Then
                        cboShutdownResponse.SelectedIndex = 0
                    ElseIf Hshutdownresponse = 1 Then
                        cboShutdownResponse.SelectedIndex = 1
                    Else
                        cboShutdownResponse.SelectedIndex = 2
                    End If
                Case Else
                    reg = ControlDictionary(controlItem.Name)
                    cbo = CType(controlItem, ComboBox)
                    Try
                        ' The raw register value is used as the item index, so the item order must
                        ' match the register encoding. A value past the last item throws and ends
                        ' up in the blank-and-flag branch below.
                        cbo.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                    Catch ex As Exception
                        cbo.SelectedIndex = -1
                        SetError(cbo.Parent, "Select a valid item")
                    End Try
            End Select


        ElseIf itemType = GetType(TextBox) Then

            If ControlDictionary.ContainsKey(controlItem.Name) Then

                reg = ControlDictionary(controlItem.Name)
                ' Text boxes show the raw register value in hexadecimal, without any scaling.
                CType(controlItem, TextBox).Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))

            End If

        End If

    End Sub


    ''' <summary>
    ''' Stages every mapped control's value, then works out the two DRFAULT_EN bits, writes the
    ''' whole register list and reads the same list back only if the write succeeded. The result
    ''' code decides the message on the write button.
    ''' </summary>
    Private Sub UpdateRegisters()
        Dim errorCode As Integer = 0
        Dim RegisterList As New List(Of RegisterClass)

        For Each item As Control In Me.Controls
            UpdateRegisters(item, RegisterList)
        Next

        ' LP0_DRFAULT_EN is 1 when loop A's source index is 0 with TSEN1 method 2, or source index
        ' 1 with TSEN2 method 2; in every other case it is 0. These bits follow the combos and
        ' have no control of their own.
        If cboTsen1Method.SelectedIndex = 2 And cboLoopATempSource.SelectedIndex = 0 Then
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_DRFAULT_EN, 1)
        ElseIf cboTsen2Method.SelectedIndex = 2 And cboLoopATempSource.SelectedIndex = 1 Then
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_DRFAULT_EN, 1)
        Else
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_DRFAULT_EN, 0)
        End If
        RegisterList.Add(Sequoia.LP0_DRFAULT_EN)

        ' Same rule for loop B. For example, TSEN2 method 2 with loop B source 1 sets
        ' LP1_DRFAULT_EN to 1, even if loop A's bit ends up 0.
        If cboTsen1Method.SelectedIndex = 2 And cboLoopBTempSource.SelectedIndex = 0 Then
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_DRFAULT_EN, 1)
        ElseIf cboTsen2Method.SelectedIndex = 2 And cboLoopBTempSource.SelectedIndex = 1 Then
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_DRFAULT_EN, 1)
        Else
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_DRFAULT_EN, 0)

        End If
        RegisterList.Add(Sequoia.LP1_DRFAULT_EN)


        ' Write to register
        errorCode = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegisterList)

        ' Read from register
        If errorCode = 0 Then errorCode = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegisterList)

        ' 0 is success, -1 gets the USB-cable message, and any other code is reported as an I2C
        ' bus interruption.
        If errorCode = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf errorCode = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, _
            "There was an interruption on the I2C bus during communication. " + _
            "Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the RefreshForm walk. Each mapped control stages its value with UpdateRegisterValue
    ''' and appends its register(s) to commandList, and only those registers are written.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))

        Dim reg As RegisterClass
        Dim chk As CheckBox
        Dim nud As NumericUpDown
        Dim Shutdown_mask_15_0 As Integer
        Dim Hiccup_shutdown_mask_15_0 As Integer


        Dim itemType As Type = controlItem.GetType


        If itemType = GetType(TabControl) Then

            Dim tabItem As TabControl = CType(controlItem, TabControl)
            For Each tabPage As TabPage In tabItem.TabPages
                For Each item As Control In tabPage.Controls
                    UpdateRegisters(item, commandList)
                Next

            Next

        ElseIf itemType = GetType(GroupBox) Then

            Dim gbItem As GroupBox = CType(controlItem, GroupBox)
            For Each item As Control In gbItem.Controls
                UpdateRegisters(item, commandList)
            Next

        ElseIf itemType = GetType(Panel) Then

            Dim pnlItem As Panel = CType(controlItem, Panel)
            For Each item As Control In pnlItem.Controls
                UpdateRegisters(item, commandList)
            Next

        ElseIf itemType = GetType(CheckBox) Then

            If ControlDictionary.ContainsKey(controlItem.Name) Then

                reg = ControlDictionary(controlItem.Name)
                commandList.Add(reg)

                chk = CType(controlItem, CheckBox)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Bln2Int(chk.Checked))

            End If

        ElseIf itemType = GetType(NumericUpDown) Then

            If ControlDictionary.ContainsKey(controlItem.Name) Then

                reg = ControlDictionary(controlItem.Name)
                commandList.Add(reg)

                Dim rawValue As Integer

                nud = CType(controlItem, NumericUpDown)

                ' The conversion reverses RefreshForm: raw = (value − Offset) / Delta, rounded
                ' when stored as Integer. For example, 2.5 with Delta 0.5 and Offset 0 stores 5.
                If reg.Signed = True Then  'convert to two's compliment
                    If nud.Value > 0 Then
                        rawValue = (Convert.ToSingle(nud.Value) - reg.Offset) / reg.Delta
                    Else
                        ' A negative entry gets 2^Length added: -5 with Delta 1, Offset 0 and an
                        ' 8-bit field stores 251.
                        rawValue = (Math.Round(CType((Convert.ToSingle(nud.Value) - reg.Offset) / reg.Delta, Single)) + (2 ^ reg.Length))
                    End If
                Else
                    rawValue = (Convert.ToSingle(nud.Value) - reg.Offset) / reg.Delta
                End If

                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, rawValue)

            End If

        ElseIf itemType = GetType(ComboBox) Then

            ' Both masks are read so that only bit 1 changes; every other bit is written back as
            ' it was.
            Shutdown_mask_15_0 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SHUTDOWN_MASK_15_0)
            Hiccup_shutdown_mask_15_0 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.HICCUP_SHUTDOWN_MASK_15_0)

            Select Case controlItem.Name
                Case cboShutdownResponse.Name
                    ' Index 0 clears shutdown bit 1 and leaves the hiccup mask alone. Index 1 sets
                    ' bit 1 in both masks. Index 2 sets the shutdown bit and clears the hiccup
                    ' bit, which is the encoding RefreshForm decodes.
                    If cboShutdownResponse.SelectedIndex = 0 Then
                        Shutdown_mask_15_0 = Shutdown_mask_15_0 And Not 2
                    ElseIf cboShutdownResponse.SelectedIndex = 1 Then
                        Shutdown_mask_15_0 = Shutdown_mask_15_0 Or 2
                        Hiccup_shutdown_mask_15_0 = Hiccup_shutdown_mask_15_0 Or 2
                    Else
                        Shutdown_mask_15_0 = Shutdown_mask_15_0 Or 2
                        Hiccup_shutdown_mask_15_0 = Hiccup_shutdown_mask_15_0 And Not 2
                    End If
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SHUTDOWN_MASK_15_0, Shutdown_mask_15_0)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.HICCUP_SHUTDOWN_MASK_15_0, Hiccup_shutdown_mask_15_0)

                    commandList.Add(Sequoia.SHUTDOWN_MASK_15_0)
                    commandList.Add(Sequoia.HICCUP_SHUTDOWN_MASK_15_0)
                Case cboTsen1Method.Name
                    ' Writes the (MEAS_EN, SOURCE_TYPE) pair that RefreshForm maps back to this
                    ' index: 0 gives (0,0), 1 gives (1,0), and any other index gives (1,1).
                    Select Case cboTsen1Method.SelectedIndex
                        Case 0
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ATSEN_MEAS_EN, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ATSEN_TEMP_SOURCE_TYPE, 0)
                        Case 1
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ATSEN_MEAS_EN, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ATSEN_TEMP_SOURCE_TYPE, 0)
                        Case Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ATSEN_MEAS_EN, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ATSEN_TEMP_SOURCE_TYPE, 1)
                    End Select
                    commandList.Add(Sequoia.ATSEN_MEAS_EN)
                    commandList.Add(Sequoia.ATSEN_TEMP_SOURCE_TYPE)
                Case cboTsen2Method.Name
                    ' TSEN2 index 0 writes SOURCE_TYPE 1, not 0. This matches the (0,1) pair
                    ' RefreshForm expects for TSEN2 index 0.
                    Select Case cboTsen2Method.SelectedIndex
                        Case 0
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.BTSEN_MEAS_EN, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.BTSEN_TEMP_SOURCE_TYPE, 1)
                        Case 1
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.BTSEN_MEAS_EN, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.BTSEN_TEMP_SOURCE_TYPE, 0)
                        Case Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.BTSEN_MEAS_EN, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.BTSEN_TEMP_SOURCE_TYPE, 1)
                    End Select
                    commandList.Add(Sequoia.BTSEN_MEAS_EN)
                    commandList.Add(Sequoia.BTSEN_TEMP_SOURCE_TYPE)
                Case Else
                    If ControlDictionary.ContainsKey(controlItem.Name) Then
                        reg = ControlDictionary(controlItem.Name)
                        commandList.Add(reg)

                        Dim cbo As ComboBox = CType(controlItem, ComboBox)
                        ' The selected index is written as the raw register value, the inverse of
                        ' the generic read in RefreshForm.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, cbo.SelectedIndex)
                    End If
            End Select
        ElseIf itemType = GetType(TextBox) Then

        End If

    End Sub


    Private Sub btnCurrentSenseDesignTool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThermalNTC.Click

        ' Only one ThermalNTC window is kept; later clicks show it again or bring it to the front
        ' instead of opening another.
        If frmThermalNTC Is Nothing Then
            frmThermalNTC = New ThermalNTC
        End If

        If frmThermalNTC.Visible Then
            frmThermalNTC.BringToFront()
        Else
            frmThermalNTC.Show()
        End If

    End Sub


    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Opens the help document for the temperature-settings topic.
        HelpDocuments.LaunchHelpFile(SequoiaHelpDocuments.TemperatureSettings)

    End Sub

End Class
