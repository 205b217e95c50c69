''' <summary>
''' Shows and edits the temperature settings of two loops on the selected device, moving values
''' between form controls and cached register objects in both directions. RefreshForm reads register
''' values with GetRegisterValue and walks the control tree to set each control. UpdateRegisters
''' walks the same tree, stores control values with UpdateRegisterValue, collects the touched
''' registers, writes them with WriteRegisterList and reads them back with ReadRegisterList. Most
''' controls map one-to-one through ControlDictionary, but the shutdown response box and both
''' temperature source boxes are translated to and from several registers and bits by hand. A
''' repeating timer updates the title, checks the fields and enables or disables controls from the
''' selection, bus state and error icons, and a write comes back through the main form's "Tahoe"
''' notification as a refresh.
''' </summary>
Public Class TahoeTempSettings
    ''' <summary>
    ''' Maps a control's Name to the register it edits. RefreshForm and UpdateRegisters index this
    ''' dictionary by name, so any CheckBox, NumericUpDown or indexed ComboBox without an entry
    ''' makes the lookup throw KeyNotFoundException, and RefreshForm does the same for a TextBox.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' Stays False until the first Shown handling finishes, so the change handlers leave the Write
    ''' button text alone while the first refresh fills the controls, and VisibleChanged does not
    ''' refresh before the dictionary is filled.
    ''' </summary>
    Private FormLoaded As Boolean = False
    ''' <summary>
    ''' Receives the main form's PropertyChanged events; the "Tahoe" notification raised after any
    ''' write, including this form's own, makes this form re-read its controls.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    ''' <summary>
    ''' Local copies of the global selection, taken again at the start of RefreshForm and of each
    ''' timer tick; a device index of -1 means no device is selected.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0
    ''' <summary>
    ''' Created on the first click of the thermal button and reused on later clicks.
    ''' </summary>
    Private frmThermalNTC As ThermalNTC
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Only the "Tahoe" property name triggers a refresh; other notifications from the main
        ' form are ignored.
        If e.PropertyName = "Tahoe" Then

            RefreshForm()
        End If
    End Sub

    Private Sub TahoeTempSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Refreshes on re-show so that values changed elsewhere while hidden appear. The
        ' FormLoaded test skips any visibility change that comes before Shown, when
        ' ControlDictionary is still empty and the lookups would fail.
        If (Me.Visible = True And FormLoaded = True) Then
            RefreshForm()
        End If
    End Sub
    ''' <summary>
    ''' Handles Shown rather than Load; Shown is raised once per form instance, and that matters
    ''' because BuildControlDictionary uses Dictionary.Add, which throws on a key that is already
    ''' present.
    ''' </summary>
    Private Sub TahoeTempSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Both providers get the same padding and alignment, applied recursively to every control
        ' under ErrorProvider1's container.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        ' The bus result uses its own provider on btnWrite, kept apart from ErrorProvider1 so that
        ' a failed write never counts as a field error in CheckErrors.
        errWriteButton.SetIconPadding(btnWrite, 5)

        ' Order matters: the dictionary must exist before RefreshForm looks controls up, and the
        ' timer starts only after the first fill so its range checks see device values.
        BuildControlDictionary()
        RefreshForm()
        tmrErrorProvider.Start()
        ' Set last so that the value changes made by the first refresh do not mark the form as
        ' having pending edits.
        FormLoaded = True
    End Sub

    'This is is to prevent the flicker when using tab 
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' WS_EX_COMPOSITED paints the window and all its descendants bottom to top with double
            ' buffering.
            cp.ExStyle = cp.ExStyle Or &H2000000 'WS_EX_COMPOSITED
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(e As System.Windows.Forms.FormClosingEventArgs)
        ' Closes started by the user are cancelled, so the instance, its dictionary and any
        ' entered values survive for the next Show; only Windows shutdown, Application.Exit and
        ' the owner closing let the form really close.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        ' Hide runs in every case, including when the close goes ahead.
        Me.Hide()
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        ' Registers are written and read back first. The notification then reaches
        ' RegisterUpdate_Event on every listening form, this one included, which refreshes the
        ' controls from the read-back values and resets the button text.
        UpdateRegisters()
        frmMain.NotifyPropertyChanged("Tahoe")
    End Sub
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Reloads the controls, then clears the bus result left on btnWrite by the last write and
        ' drops the pending-change asterisk.
        RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' This event is required to handle errors that occur through the bus
        tmrErrorProvider.Stop()
        ' Stopping the timer at entry and restarting it at the end keeps a slow tick from
        ' overlapping the next one.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If SelectedDeviceIndex <> -1 Then
            If Use8BitAddress Then
                ' With Use8BitAddress the stored address is shown shifted left by one, so 0x40
                ' shows as 0x80 and 0x05 as 0x0A; PadLeft keeps at least two hex digits.
                Me.Text = "Temp Settings - " & "0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
            Else
                Me.Text = "Temp Settings - " & "0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
            End If
        End If
        'checks if VR_HOT value is higher than OTP
        If nudLoopAVRHOT.Value >= nudLoopAOtpShutdown.Value Then
            ' Equal values also warn. Warnings go to WarningProvider, which CheckErrors does not
            ' read, so they never block the Write button.
            SetWarning(nudLoopAOtpShutdown, "External OTP Shutdown should be higher than Loop A VR_HOT")
        Else
            SetWarning(nudLoopAOtpShutdown, "")
        End If

        If nudLoopBVRHOT.Value >= nudLoopBOtpShutdown.Value Then
            SetWarning(nudLoopBOtpShutdown, "External OTP Shutdown should be higher than Loop B VR_HOT")
        Else
            SetWarning(nudLoopBOtpShutdown, "")
        End If

        ' With no device selected, every control directly on the form is disabled until a later
        ' tick sees a selection.
        If SelectedDeviceIndex = -1 Then

            For Each ctrl As Control In Me.Controls

                ctrl.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        Else
            ' Three states are tested in priority order: field errors, then lost communication in
            ' online mode, then normal. Field errors block Write but keep Refresh usable so that
            ' device values can be reloaded over the bad entries.
            If CheckErrors() = True Then
                For Each ctrl As Control In Me.Controls
                    ctrl.Enabled = True
                Next
                btnWrite.Enabled = False

                SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
                btnRefresh.Enabled = True
                SetWarning(btnRefresh, Nothing)

            ElseIf OnLineMode = True And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
                ' An i2cOK of 0 while OnLineMode is set blocks both Write and Refresh, because
                ' either would need the bus.
                For Each ctrl As Control In Me.Controls
                    ctrl.Enabled = True
                Next
                btnWrite.Enabled = False
                SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
                btnRefresh.Enabled = False
                SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            Else
                ' In the normal state grpLoopA is always enabled, and grpLoopB only while
                ' LP1_NPH_MAX is nonzero, the same test RefreshForm uses. A group box with any
                ' other name keeps its state. Only controls directly on the form are touched, so
                ' nested controls keep whatever Enabled state RefreshForm gave them.
                For Each ctrl As Control In Me.Controls
                    If ctrl.GetType = GetType(GroupBox) Then
                        Select Case ctrl.Name
                            Case grpLoopA.Name
                                ctrl.Enabled = True
                            Case grpLoopB.Name
                                If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX) <> 0 Then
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
        End If


        tmrErrorProvider.Start()

    End Sub
    ''' <summary>
    ''' Returns True when any control reached holds an ErrorProvider1 message; WarningProvider text
    ''' is never consulted.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim FormError As Boolean = False
        Dim TabError As Boolean = False
        For Each CtrItem As Control In Me.Controls
            CheckErrors(CtrItem, FormError, TabError)
        Next
        Return FormError
    End Function
    ''' <summary>
    ''' Recurses only into TabControl pages and GroupBox children. A control inside any other
    ''' container, such as a Panel, is not visited; the container itself is checked as a single
    ''' control.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Select Case controlItem.GetType

            Case GetType(TabControl)
                Dim tControl As TabControl = DirectCast(controlItem, TabControl)
                For Each tdefinedpage As TabPage In tControl.TabPages
                    Dim localError As Boolean = False
                    ' Each page's Tag is reset to 0 and becomes 1 when any control on it has an
                    ' error, and tabError is then raised for the caller.
                    tdefinedpage.Tag = 0
                    For Each ctrl As Control In tdefinedpage.Controls
                        CheckErrors(ctrl, formError, localError)
                    Next
                    If localError = True Then
                        tdefinedpage.Tag = 1
                        tabError = True
                    End If
                Next
            Case GetType(GroupBox)
                Dim tControl As GroupBox = DirectCast(controlItem, GroupBox)
                For Each ctrl As Control In tControl.Controls
                    CheckErrors(ctrl, formError, tabError)
                Next
            Case Else
                ' GetError gives an empty string for a control with no error, so a nonzero length
                ' means a message is set.
                Dim S As String = ErrorProvider1.GetError(controlItem)
                If S.Length > 0 Then
                    tabError = True
                    formError = True
                End If
        End Select

    End Sub
    ''' <summary>
    ''' Applies a 25-pixel padding and right-middle alignment to each control and, through the
    ''' recursion, to all its descendants.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each ctrl As Control In controls
            Provider.SetIconPadding(ctrl, 25)
            Provider.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctrl.Controls)
        Next
    End Sub
    ''' <summary>
    ''' Appends every non-empty message from the provider onto the caller's list, walking depth
    ''' first with each parent before its children.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        Dim errorMsg As String
        For Each ctrl As Control In controls
            errorMsg = provider.GetError(ctrl)
            If errorMsg.Length > 0 Then
                errors.Add(errorMsg)
            End If
            ErrorProviderErrorsList(provider, ctrl.Controls, errors)
        Next
    End Sub
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function
    ''' <summary>
    ''' Messages set here are read by CheckErrors and block the Write button; an empty string
    ''' removes the icon.
    ''' </summary>
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub
    ''' <summary>
    ''' Warnings only show an icon and never block writing; Nothing or an empty string clears it.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(sender, warningString)
    End Sub
    ''' <summary>
    ''' Names the control-to-register pairs used by the generic branches. cboShutdownResponse has no
    ''' entry, so it must stay in the by-name branches of RefreshForm and UpdateRegisters.
    ''' </summary>
    Private Sub BuildControlDictionary()
        ControlDictionary.Add(cboLoopATempSource.Name, Tahoe.LP0_TEMP_SRC)
        ControlDictionary.Add(nudLoopATempOffset.Name, Tahoe.ATSEN_TEMP_TRIM)
        ControlDictionary.Add(nudLoopAOtpShutdown.Name, Tahoe.LP0_TEMP_SHUT_THR)
        ControlDictionary.Add(nudLoopAVRHOT.Name, Tahoe.LP0_TMAX)

        ControlDictionary.Add(cboLoopBTempSource.Name, Tahoe.LP1_TEMP_SRC)
        ControlDictionary.Add(nudLoopBTempOffset.Name, Tahoe.BTSEN_TEMP_TRIM)
        ControlDictionary.Add(nudLoopBOtpShutdown.Name, Tahoe.LP1_TEMP_SHUT_THR)
        ControlDictionary.Add(nudLoopBVRHOT.Name, Tahoe.LP1_TMAX)
    End Sub
    Private Sub cbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopATempSource.SelectedIndexChanged, cboLoopBTempSource.SelectedIndexChanged, cboShutdownResponse.SelectedIndexChanged
        ' After load, a selection of -1 sets a blocking error, any other selection clears it, and
        ' every change adds the pending-change asterisk. RefreshForm also changes SelectedIndex
        ' after load, so this runs then too, and RefreshForm's last step restores the plain text.
        If FormLoaded Then
            Dim msg As String = ""

            Dim cbox As ComboBox = DirectCast(sender, ComboBox)
            If cbox.SelectedIndex = -1 Then
                msg = "Select a valid item"
            Else
                msg = ""
            End If
            SetError(cbox, msg)
            btnWrite.Text = "Write to device*"

        End If
    End Sub
    Private Sub nud_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        nudLoopAVRHOT.ValueChanged, nudLoopAOtpShutdown.ValueChanged, nudLoopATempOffset.ValueChanged, _
        nudLoopBVRHOT.ValueChanged, nudLoopBOtpShutdown.ValueChanged, nudLoopBTempOffset.ValueChanged

        If FormLoaded Then
            btnWrite.Text = "Write to device*"

        End If
    End Sub
    Private Sub nud_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopAVRHOT.Leave, _
        nudLoopAOtpShutdown.Leave, nudLoopATempOffset.Leave, nudLoopBVRHOT.Leave, nudLoopBOtpShutdown.Leave, _
        nudLoopBTempOffset.Leave
        Dim nud As NumericUpDown = DirectCast(sender, NumericUpDown)
        ' The child control at index 1 holds the typed text. If the user left it blank, the
        ' current Value is written back formatted to DecimalPlaces: with 2 places the pattern is
        ' "0.00", so 3.5 shows as "3.50".
        If nud.Controls.Item(1).Text = "" Then
            nud.Controls.Item(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"c))
        End If
    End Sub
    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        ' With no device there is nothing to read, and the controls keep their previous values.
        If SelectedDeviceIndex = -1 Then Exit Sub
        ' Display I2C address that is being addressed in form title  
        Dim iLoop2_Enable As Int32 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX)

        If Use8BitAddress Then
            ' The timer rewrites the title with its own wording on its next tick, so this text is
            ' shown only briefly.
            Me.Text = "Temperature Setings" & " - " & "0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
        Else
            Me.Text = "Temperature Settings" & " - " & "0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
        End If
        ' turn off Loop B group if in 1 phase mode
        If iLoop2_Enable = 0 Then
            grpLoopB.Enabled = False
        Else
            grpLoopB.Enabled = True
        End If

        ' turn off VR_HOT in loop A and B for XDPE10250,XDPE10280, XDPE10250B,XDPE10280B
        If (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE10250" Or Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE10280" Or Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE10250B" Or Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE10280B") Then
            nudLoopAVRHOT.Enabled = False
            nudLoopBVRHOT.Enabled = False
        Else
            nudLoopAVRHOT.Enabled = True
            nudLoopBVRHOT.Enabled = True
        End If


        ' Cycle through all tabs and controls
        For Each con As Control In Me.Controls
            RefreshForm(con)
        Next
        ' Resets the text after the asterisks raised by the change handlers during the refresh.
        btnWrite.Text = "Write to device"
    End Sub
    Private Sub RefreshForm(ByRef controlItem As Control)
        ' Uses the same recursion as CheckErrors and UpdateRegisters: pages of a TabControl and
        ' children of a GroupBox are visited, and each other control is filled from its register.
        Select Case controlItem.GetType

            Case GetType(TabControl)
                Dim tControl As TabControl = DirectCast(controlItem, TabControl)
                For Each tdefinedpage As TabPage In tControl.TabPages
                    For Each TabCtrl As Control In tdefinedpage.Controls
                        RefreshForm(TabCtrl)

                    Next
                Next
            Case GetType(GroupBox)
                Dim tControl As GroupBox = DirectCast(controlItem, GroupBox)
                For Each ctrl As Control In tControl.Controls
                    RefreshForm(ctrl)
                Next
            Case GetType(CheckBox)
                Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                ' The raw register value is turned into the check state with Int2Bln.
                Dim checked As Boolean = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))
                DirectCast(controlItem, CheckBox).Checked = checked

            Case GetType(NumericUpDown)
                Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                Dim nud As NumericUpDown = DirectCast(controlItem, NumericUpDown)
                ' The range and step come from the register, so the box accepts only values
                ' between reg.Min and reg.Max in multiples of reg.Delta.
                nud.Minimum = reg.Min
                nud.Maximum = reg.Max
                nud.Increment = reg.Delta
                If reg.Signed Then
                    ' The shown value is raw × Delta + Offset; for example a raw value of 50 with
                    ' Delta 0.5 and Offset -10 shows as 15. For a signed register the raw value is
                    ' first passed with reg.Length through UInt2Int, then scaled the same way.
                    SetValue(nud, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), reg.Length) * reg.Delta + reg.Offset)
                Else
                    SetValue(nud, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta + reg.Offset)
                End If
            Case GetType(ComboBox)

                If controlItem.Name = cboShutdownResponse.Name Then

                    Dim SHUTDOWN_MASK_15_0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.SHUTDOWN_MASK_15_0)
                    ' Integer division binds tighter than Mod, so this takes bit 1: a value of 6
                    ' gives 6 \ 2 = 3, and 3 Mod 2 = 1. Bit 1 clear in the shutdown mask selects
                    ' index 0, set in both masks selects 1, and set only in the shutdown mask
                    ' selects 2.
                    Dim SHUTDOWN_MASK_15_0_enable As Integer = SHUTDOWN_MASK_15_0 \ 2 Mod 2
                    Dim HICCUP_SHUTDOWN_MASK_15_0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.HICCUP_SHUTDOWN_MASK_15_0)
                    Dim HICCUP_SHUTDOWN_MASK_15_0_enable As Integer = HICCUP_SHUTDOWN_MASK_15_0 \ 2 Mod 2
                    If SHUTDOWN_MASK_15_0_enable = 0 Then
                        cboShutdownResponse.SelectedIndex = 0
                    ElseIf HICCUP_SHUTDOWN_MASK_15_0_enable = 1 Then
                        cboShutdownResponse.SelectedIndex = 1
                    Else
                        cboShutdownResponse.SelectedIndex = 2
                    End If

                ElseIf controlItem.Name = cboLoopATempSource.Name Then
                    ' ---- Loop A Temp Source ----
                    Dim LP0_TEMP_SRC As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_TEMP_SRC)
                    Dim ATSEN_MEAS_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.ATSEN_MEAS_EN)
                    Dim ATSEN_TEMP_SOURCE_TYPE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.ATSEN_TEMP_SOURCE_TYPE)

                    ' Loop A's index comes from three registers: source 0 with measurement on
                    ' selects 0 for type 0 and 1 for type 1, source 0 with measurement off selects
                    ' 2, and anything else, such as LP0_TEMP_SRC of 1, selects nothing, which
                    ' after load sets an error through the change handler.
                    If LP0_TEMP_SRC = 0 And ATSEN_MEAS_EN = 1 And ATSEN_TEMP_SOURCE_TYPE = 0 Then
                        cboLoopATempSource.SelectedIndex = 0
                    ElseIf LP0_TEMP_SRC = 0 And ATSEN_MEAS_EN = 1 And ATSEN_TEMP_SOURCE_TYPE = 1 Then
                        cboLoopATempSource.SelectedIndex = 1
                    ElseIf LP0_TEMP_SRC = 0 And ATSEN_MEAS_EN = 0 Then
                        cboLoopATempSource.SelectedIndex = 2
                    Else
                        cboLoopATempSource.SelectedIndex = -1

                    End If

                ElseIf controlItem.Name = cboLoopBTempSource.Name Then
                    ' ---- Loop B Temp Source ----
                    Dim VAUX_MEAS_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.VAUX_MEAS_EN)
                    Dim VAUX_SRC_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.VAUX_SRC_SEL)
                    Dim LP1_TEMP_SRC As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_TEMP_SRC)
                    Dim BTSEN_MEAS_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.BTSEN_MEAS_EN)
                    Dim BTSEN_TEMP_SOURCE_TYPE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.BTSEN_TEMP_SOURCE_TYPE)

                    'populate option available
                    'A1
                    cboLoopBTempSource.Items.Clear()
                    ' The item list depends on VAUX: with VAUX_MEAS_EN 1 and VAUX_SRC_SEL 0 only
                    ' two options are offered, otherwise four. UpdateRegisters decodes
                    ' SelectedIndex against the same VAUX test, so the item order here and its
                    ' branches must stay matched.
                    If VAUX_MEAS_EN = 1 And VAUX_SRC_SEL = 0 Then 'A1
                        cboLoopBTempSource.Items.Add("Follow Loop A") 'A1
                        cboLoopBTempSource.Items.Add("Disabled")    'A1

                        If LP1_TEMP_SRC = 0 And BTSEN_MEAS_EN = 0 Then
                            cboLoopBTempSource.SelectedIndex = 0
                            cboLoopBTempSource.Text = "Follow Loop A"
                        ElseIf LP1_TEMP_SRC = 1 And BTSEN_MEAS_EN = 0 Then
                            cboLoopBTempSource.SelectedIndex = 1
                            cboLoopBTempSource.Text = "Disabled"
                        Else
                            ' A register combination with no matching option shows no selection
                            ' and sets an error explicitly, so the error holds even when
                            ' SelectedIndex was already -1 and no change event fires.
                            cboLoopBTempSource.SelectedIndex = -1
                            cboLoopBTempSource.Text = ""
                            SetError(cboLoopBTempSource, "select a vaild item")
                        End If
                    Else
                        cboLoopBTempSource.Items.Add("BTSEN with NTC")
                        cboLoopBTempSource.Items.Add("BTSEN with Integrated Tsense")
                        cboLoopBTempSource.Items.Add("Disabled")
                        cboLoopBTempSource.Items.Add("Follow Loop A")

                        If LP1_TEMP_SRC = 1 And BTSEN_MEAS_EN = 1 And BTSEN_TEMP_SOURCE_TYPE = 0 Then
                            cboLoopBTempSource.SelectedIndex = 0
                            cboLoopBTempSource.Text = "BTSEN with NTC"
                        ElseIf LP1_TEMP_SRC = 1 And BTSEN_MEAS_EN = 1 And BTSEN_TEMP_SOURCE_TYPE = 1 Then
                            cboLoopBTempSource.SelectedIndex = 1
                            cboLoopBTempSource.Text = "BTSEN with Integrated Tsense"
                        ElseIf LP1_TEMP_SRC = 1 And BTSEN_MEAS_EN = 0 Then
                            cboLoopBTempSource.SelectedIndex = 2
                            cboLoopBTempSource.Text = "Disabled"
                        ElseIf LP1_TEMP_SRC = 0 And BTSEN_MEAS_EN = 0 Then
                            cboLoopBTempSource.SelectedIndex = 3
                            cboLoopBTempSource.Text = "Follow Loop A"
                        Else
                            cboLoopBTempSource.SelectedIndex = -1
                            cboLoopBTempSource.Text = ""
                            SetError(cboLoopBTempSource, "select a vaild item")
                        End If

                    End If
                Else
                    ' INDEXED COMBO BOXES
                    Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                    Dim cbo As ComboBox = DirectCast(controlItem, ComboBox)
                    Try
                        ' The register value is used directly as the item index. A value past the
                        ' last item, for example 5 with three items, throws
                        ' ArgumentOutOfRangeException, which is caught to show no selection and an
                        ' error.
                        cbo.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                    Catch ex As Exception
                        cbo.SelectedIndex = -1
                        SetError(cbo, "Select a valid item")
                    End Try
                End If
            Case GetType(TextBox)
                Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                Dim txt As TextBox = DirectCast(controlItem, TextBox)
                ' Shown as hex without padding; UpdateRegisters ignores text boxes, so they only
                ' display values.
                txt.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))
        End Select
    End Sub

    Private Sub UpdateRegisters()
        ' The purpose of this subroutine is to update all register values to
        ' represent the GUI control values.  These values are then written to
        ' the firmware and the PMBus device (if conected)
        Dim RegisterList As New List(Of RegisterClass)
        ' RegisterList collects the registers in the order the control tree is walked.
        For Each con As Control In Me.Controls
            UpdateRegisters(con, RegisterList)
        Next
        ' Send command array to firmware then relay to slave
        Dim Success As Integer = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegisterList)
        ' The read-back runs only after a write that returned 0, so that the cached values then
        ' hold what the device reports.
        If Success = 0 Then
            Success = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegisterList)
        End If

        ' A result of 0 clears the icon, -1 points to the USB cable, and any other value reports a
        ' bus interruption. The message stays on btnWrite until Refresh or the next write.
        If Success = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf Success = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        ' This routine can be called recursively (from UpdateRegisters) for controls that are 
        ' part of collections such as tabs or group boxes to find the enabled controls.
        ' on the selected tab or group hwr od vr box.  If a control is enabled, then the
        ' corresponding register value and associated command are updated
        Dim reg As RegisterClass
        ' Each control stores its new value in the register cache with UpdateRegisterValue and
        ' appends its registers to commandList. Nothing reaches the device until the caller sends
        ' the list.
        Select Case controlItem.GetType

            Case GetType(TabControl)
                Dim tControl As TabControl = DirectCast(controlItem, TabControl)
                For Each tabCtrl As TabPage In tControl.TabPages
                    For Each ctrl As Control In tabCtrl.Controls
                        UpdateRegisters(ctrl, commandList)
                    Next
                Next

            Case GetType(GroupBox)
                Dim tControl As GroupBox = DirectCast(controlItem, GroupBox)
                For Each ctrl As Control In tControl.Controls
                    UpdateRegisters(ctrl, commandList)
                Next

            Case GetType(CheckBox)
                reg = ControlDictionary(controlItem.Name)
                commandList.Add(reg)
                Dim checkbox As CheckBox = DirectCast(controlItem, CheckBox)
                ' The check state is stored as a raw value with Bln2Int.
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Bln2Int(checkbox.Checked))
            Case GetType(NumericUpDown)
                Dim integerValue As Int32
                reg = ControlDictionary(controlItem.Name)
                commandList.Add(reg)
                Dim nud As NumericUpDown = DirectCast(controlItem, NumericUpDown)
                If reg.Signed Then
                    ' A value of zero takes this branch, not the second one.
                    If nud.Value >= 0 Then   'positive value
                        ' (Value - Offset) / Delta is a Single, and assigning it to Int32 rounds
                        ' to the nearest integer, ties to even; 15 with Offset -10 and Delta 0.5
                        ' gives 50, the inverse of the read example.
                        integerValue = (Convert.ToSingle(nud.Value) - reg.Offset) / reg.Delta
                    Else 'negative value
                        ' A negative count is rounded and then has 2^Length added, which gives the
                        ' Length-bit two's complement code: with Length 8, Delta 1 and Offset 0, a
                        ' value of -3 becomes -3 + 256 = 253.
                        integerValue = (System.Math.Round((System.Convert.ToSingle(nud.Value) - reg.Offset) / reg.Delta)) _
                            + 2 ^ reg.Length
                    End If
                Else
                    integerValue = (Convert.ToSingle(nud.Value) - reg.Offset) / reg.Delta
                End If
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, integerValue)
            Case GetType(ComboBox)
                ' Both mask registers are read for every ComboBox, so the shutdown branch can
                ' change bit 1 alone and keep all other bits as cached.
                Dim SHUTDOWN_MASK_15_0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.SHUTDOWN_MASK_15_0)
                Dim HICCUP_SHUTDOWN_MASK_15_0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.HICCUP_SHUTDOWN_MASK_15_0)

                If controlItem.Name = cboShutdownResponse.Name Then

                    Select Case cboShutdownResponse.SelectedIndex
                        Case 0
                            ' And &HFFFFFFFD clears only bit 1 (0x0007 becomes 0x0005), and Or 2
                            ' sets it. Index 0 clears the shutdown bit and leaves the hiccup mask
                            ' as it was, index 1 sets both, and any other index, -1 included, sets
                            ' the shutdown bit and clears the hiccup bit. This is the inverse of
                            ' the read mapping.
                            SHUTDOWN_MASK_15_0 = SHUTDOWN_MASK_15_0 And &HFFFFFFFD
                        Case 1
                            SHUTDOWN_MASK_15_0 = SHUTDOWN_MASK_15_0 Or 2
                            HICCUP_SHUTDOWN_MASK_15_0 = HICCUP_SHUTDOWN_MASK_15_0 Or 2
                        Case Else
                            SHUTDOWN_MASK_15_0 = SHUTDOWN_MASK_15_0 Or 2
                            HICCUP_SHUTDOWN_MASK_15_0 = HICCUP_SHUTDOWN_MASK_15_0 And &HFFFFFFFD

                    End Select
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.SHUTDOWN_MASK_15_0, SHUTDOWN_MASK_15_0)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.HICCUP_SHUTDOWN_MASK_15_0, HICCUP_SHUTDOWN_MASK_15_0)
                    commandList.Add(Tahoe.SHUTDOWN_MASK_15_0)
                    commandList.Add(Tahoe.HICCUP_SHUTDOWN_MASK_15_0)

                ElseIf controlItem.Name = cboLoopATempSource.Name Then
                    ' ---- Loop A Temp Source ----
                    If cboLoopATempSource.SelectedIndex = 0 Then
                        ' Indexes 0 and 1 turn measurement on with type 0 or 1, and LP0_DRFAULT_EN
                        ' follows the type. Any other index, -1 included, writes all four
                        ' registers as zero, which reads back as index 2.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_TEMP_SRC, 0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.ATSEN_MEAS_EN, 1)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.ATSEN_TEMP_SOURCE_TYPE, 0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_DRFAULT_EN, 0)
                    ElseIf cboLoopATempSource.SelectedIndex = 1 Then
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_TEMP_SRC, 0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.ATSEN_MEAS_EN, 1)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.ATSEN_TEMP_SOURCE_TYPE, 1)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_DRFAULT_EN, 1)
                    Else
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_TEMP_SRC, 0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.ATSEN_MEAS_EN, 0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.ATSEN_TEMP_SOURCE_TYPE, 0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_DRFAULT_EN, 0)
                    End If
                    commandList.Add(Tahoe.LP0_TEMP_SRC)
                    commandList.Add(Tahoe.ATSEN_MEAS_EN)
                    commandList.Add(Tahoe.ATSEN_TEMP_SOURCE_TYPE)
                    commandList.Add(Tahoe.LP0_DRFAULT_EN)
                ElseIf controlItem.Name = cboLoopBTempSource.Name Then
                    ' ---- Loop B Temp Source ----
                    Dim VAUX_MEAS_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.VAUX_MEAS_EN)
                    ' The VAUX state is read again so that SelectedIndex is decoded against the
                    ' same item list RefreshForm built. In the two-item mode, index 0 writes
                    ' Follow Loop A and any other index writes Disabled.
                    Dim VAUX_SRC_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.VAUX_SRC_SEL)
                    If VAUX_MEAS_EN = 1 And VAUX_SRC_SEL = 0 Then ' A1
                        If cboLoopBTempSource.SelectedIndex = 0 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_TEMP_SRC, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.BTSEN_MEAS_EN, 0)
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_TEMP_SRC, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.BTSEN_MEAS_EN, 0)

                        End If
                    Else
                        ' In the four-item mode, 0 writes BTSEN with NTC, 1 BTSEN with Integrated
                        ' Tsense and 2 Disabled. Any other index, 3 and -1 included, writes Follow
                        ' Loop A. BTSEN_TEMP_SOURCE_TYPE is left unchanged for index 2 and above.
                        If cboLoopBTempSource.SelectedIndex = 0 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_TEMP_SRC, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.BTSEN_MEAS_EN, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.BTSEN_TEMP_SOURCE_TYPE, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_DRFAULT_EN, 0)
                        ElseIf cboLoopBTempSource.SelectedIndex = 1 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_TEMP_SRC, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.BTSEN_MEAS_EN, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.BTSEN_TEMP_SOURCE_TYPE, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_DRFAULT_EN, 1)
                        ElseIf cboLoopBTempSource.SelectedIndex = 2 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_TEMP_SRC, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.BTSEN_MEAS_EN, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_DRFAULT_EN, 0)
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_TEMP_SRC, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.BTSEN_MEAS_EN, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_DRFAULT_EN, 0)
                        End If

                    End If

                    ' All four registers are always sent; any not updated above go out with their
                    ' current cached values.
                    commandList.Add(Tahoe.LP1_TEMP_SRC)
                    commandList.Add(Tahoe.BTSEN_MEAS_EN)
                    commandList.Add(Tahoe.BTSEN_TEMP_SOURCE_TYPE)
                    commandList.Add(Tahoe.LP1_DRFAULT_EN)


                Else
                    ' An indexed ComboBox stores its SelectedIndex directly as the raw register
                    ' value.
                    reg = ControlDictionary(controlItem.Name)
                    commandList.Add(reg)
                    Dim cbox As ComboBox = DirectCast(controlItem, ComboBox)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, cbox.SelectedIndex)
                End If
            Case GetType(TextBox)
                ' ignore
        End Select
    End Sub
    Private Sub btnCurrentSenseDesignTool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThermalNTC.Click
        ' One ThermalNTC instance per instance of this form, created on first use. Later clicks
        ' show it again or bring it to the front if it is already visible.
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
        ' Opens the help entry for the temperature settings topic.
        HelpDocuments.LaunchHelpFile(TahoeHelpDocuments.TemperatureSettings)
    End Sub
End Class
