' Provides the temperature settings window for a SierraB device: it reads the selected device's
' registers into the controls, writes edited values back, and keeps validation and enable states
' current. ControlDictionary links control names to register definitions and is built on first
' show; RefreshForm and UpdateRegisters both walk the control tree through tab pages and group
' boxes and act by control type. Combo boxes whose choice spans two registers are handled by name
' instead of through the dictionary. A self-restarting timer re-checks errors, warnings and device
' or link state on every tick, and closing is turned into hiding so the same instance and its
' values persist. A "SierraB" PropertyChanged notice from the main form, including the one raised
' after this form's own write, triggers a refresh.
Imports Microsoft.VisualBasic.CompilerServices

Public Class SierraBTempSettings

    ''' <summary>
    ''' Becomes True only at the end of the first Shown handler; until then VisibleChanged does not
    ''' refresh and the change handlers neither flag errors nor mark the write button.
    ''' </summary>
    Private FormLoaded As Boolean = False
    ''' <summary>
    ''' WithEvents on the main form instance is what routes its PropertyChanged events into
    ''' RegisterUpdate_Event.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    ''' <summary>
    ''' Copied from GlobalVariables on each refresh and timer tick; -1 means no device is selected,
    ''' and every register read or write in this form uses these cached values.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0
    ''' <summary>
    ''' Created on the first click of the thermal NTC button and reused on later clicks.
    ''' </summary>
    Private frmThermalNTC As ThermalNTC
    ''' <summary>
    ''' btnWrite_Click raises "SierraB" on the main form after writing, so this handler also reloads
    ''' the form from the register values read back after its own write.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        'Only refresh if this is a device specific change.   Using PropertyChanged event in case a function
        'other than updateregisters is called to update the register.
        If e.PropertyName = "SierraB" Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' Re-reads the registers each time the window is shown again, so values changed elsewhere
    ''' while it was hidden appear; the first showing is handled by the Shown handler instead.
    ''' </summary>
    Private Sub SierraBTempSettings_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible And FormLoaded Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' Runs on Shown rather than Load; the dictionary must exist before RefreshForm looks up
    ''' control names, and FormLoaded is set last so values loaded here do not mark changes.
    ''' </summary>
    Private Sub SierraBTempSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Both providers get padding and right-middle alignment on every control, nested ones
        ' included, so error and warning icons sit beside their controls.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        ' errWriteButton is a separate provider that carries only the outcome of the last write on
        ' the write button.
        errWriteButton.SetIconPadding(btnWrite, 5)

        ' Must come before RefreshForm, because Dictionary.Item throws for names that have no
        ' entry; Add would also throw if the same names were added twice.
        BuildControlDictionary()

        RefreshForm()

        ' Starts the periodic validation; each tick stops the timer and restarts it at its end.
        tmrErrorProvider.Start()
        FormLoaded = True

    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' ORs one extended window style flag into the parameters used when the window handle
            ' is created; every other parameter is inherited unchanged.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' A close by the user is cancelled, and only Windows shutdown, Application.Exit and the
        ' owner closing let the close proceed; Hide runs in every case.
        If e.CloseReason <> System.Windows.Forms.CloseReason.WindowsShutDown AndAlso _
           e.CloseReason <> System.Windows.Forms.CloseReason.ApplicationExitCall AndAlso _
           e.CloseReason <> System.Windows.Forms.CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Hiding keeps the instance, its dictionary and its control values for the next time it is
    ''' shown.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        ' Registers are written first and the notice is raised afterwards, so the refresh it
        ' triggers sees the values read back from the device.
        UpdateRegisters()
        frmMain.NotifyPropertyChanged("SierraB")

    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        ' Clears any message from the previous write and removes the pending-change asterisk.
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"

    End Sub

    ''' <summary>
    ''' The timer is stopped on entry and started again at the end, so the interval is measured from
    ''' the end of each pass and ticks never overlap.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick

        tmrErrorProvider.Stop()

        ' Re-read on every tick so a device change in the main window is picked up within one
        ' interval.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then
            'set the form title to include the device address
            If GlobalVariables.Use8BitAddress Then
                ' In 8-bit mode the stored address is doubled for display, e.g. 0x40 is shown as
                ' 0x80; PadLeft keeps at least two hex digits, e.g. 0x5 becomes 05.
                Me.Text = "Temp Settings - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Temp Settings - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If

            ' These two values show whether the TSEN2 pin is already used for another function;
            ' for example, method index 1 with ISYS_SRC_SEL = 1 marks an error, which CheckErrors
            ' then reports and which disables writing.
            Dim cboTsen1Index As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.ISYS_SRC_SEL)
            Dim cboTsen2Index As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.TS_VAUX_SRC_SEL)

            ' When the TSEN2 method index is 0 or -1 this block does not run, and any error
            ' already set on the combo is left as it is.
            If cboTsen2Method.SelectedIndex <> 0 And cboTsen2Method.SelectedIndex <> -1 Then
                If cboTsen1Index = 1 Or cboTsen2Index = 3 Then
                    SetError(cboTsen2Method, "TSEN2 is set for other Function, please double check which funtion will be used.")
                Else
                    SetError(cboTsen2Method, "")
                End If
            End If

        Else
            'Dont throw an error if no active device is selected.
        End If

        'if the value of OtpShutdown is less than the value of VR_HOT then throw a warning on OtpShutdown

        If nudLoopAVRHOT.Value >= nudLoopAOtpShutdown.Value Then
            ' These are warnings, not errors: CheckErrors reads only ErrorProvider1, so writing
            ' stays allowed. Equal values also warn, e.g. VR_HOT 100 and shutdown 100.
            SetWarning(nudLoopAOtpShutdown, "External OTP Shutdown should be higher than Loop A VR_HOT")
        Else
            SetWarning(nudLoopAOtpShutdown, "")
        End If
        If nudLoopBVRHOT.Value >= nudLoopBOtpShutdown.Value Then
            SetWarning(nudLoopBOtpShutdown, "External OTP Shutdown should be higher than Loop B VR_HOT")
        Else
            SetWarning(nudLoopBOtpShutdown, "")
        End If



        ' Four states are checked in priority order: no device, a flagged error, lost online
        ' communication, and normal operation.
        If SelectedDeviceIndex = -1 Then
            'no board selected in main screen
            'disable every control in this form
            For Each controlItem As Control In Me.Controls
                ' Disabling a top-level control also disables everything it contains.
                controlItem.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")

        ElseIf CheckErrors() Then
            ' Editing stays possible so the user can correct the flagged values; only writing is
            ' blocked.
            For Each controlItem As Control In Me.Controls
                controlItem.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")

            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)

        ElseIf OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then

            ' In online mode a device whose i2cOK is 0 blocks both writing and refreshing, while
            ' the values can still be edited.
            For Each controlItem As Control In Me.Controls
                controlItem.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

        Else
            'enable everything
            For Each controlItem As Control In Me.Controls
                ' The exact-type test matches GroupBox only; the Loop B group follows LP1_NPH_MAX
                ' the same way RefreshForm does, and a group box not named here keeps its current
                ' enabled state.
                If controlItem.GetType Is GetType(GroupBox) Then
                    Select Case (controlItem.Name)
                        Case grpLoopA.Name, GroupBox1.Name, GroupBox2.Name
                            controlItem.Enabled = True
                        Case grpLoopB.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_MAX) <> 0 Then
                                controlItem.Enabled = True
                            Else
                                controlItem.Enabled = False

                            End If
                    End Select

                Else
                    controlItem.Enabled = True

                End If
            Next
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)

        End If

        ' Restarting here is what keeps the tick recurring.
        tmrErrorProvider.Start()

    End Sub


    ''' <summary>
    ''' Returns True when any control, at any depth inside tab pages and group boxes, has a
    ''' non-empty ErrorProvider1 message; warnings are not counted.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim formError As Boolean = False
        Dim tabError As Boolean = False

        For Each controlItem As Control In Me.Controls
            CheckErrors(controlItem, formError, tabError)

        Next

        Return formError

    End Function
    ''' <summary>
    ''' Recurses into tab pages and group boxes only; any other container is checked as a single
    ''' control, and its children are not examined.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)

        Select Case controlItem.GetType
            Case GetType(TabControl)
                Dim tabC = CType(controlItem, TabControl)
                For Each tabItem As TabPage In tabC.TabPages
                    Dim tabPageError As Boolean = False
                    ' Each page's Tag is reset to 0 and then set to 1 if any control on it has an
                    ' error, so a page is unmarked as soon as its errors clear.
                    tabItem.Tag = 0
                    For Each tabControl As Control In tabItem.Controls
                        CheckErrors(tabControl, formError, tabPageError)
                    Next
                    If tabPageError Then
                        tabItem.Tag = 1
                        tabError = True
                    End If
                Next

            Case GetType(GroupBox)
                Dim groupC = CType(controlItem, GroupBox)
                For Each groupControl As Control In groupC.Controls
                    CheckErrors(groupControl, formError, tabError)
                Next

            Case Else

                If ErrorProvider1.GetError(controlItem).Length > 0 Then
                    tabError = True
                    formError = True
                End If
        End Select

    End Sub
    ''' <summary>
    ''' Recursive so that controls inside group boxes and tab pages also get the padding and
    ''' alignment.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)

        For Each controlItem As Control In controls
            Provider.SetIconPadding(controlItem, 5)
            Provider.SetIconAlignment(controlItem, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, controlItem.Controls)
        Next

    End Sub

    ''' <summary>
    ''' Adds every non-empty error message under the given collection to the list, searching
    ''' children depth-first.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))

        Dim s As String

        For Each controlItem As Control In controls
            s = provider.GetError(controlItem)
            If s.Length > 0 Then
                errors.Add(s)
            End If
            ErrorProviderErrorsList(provider, controlItem.Controls, errors)
        Next

    End Sub
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    ''' <summary>
    ''' An empty string or Nothing removes the icon and message from the control.
    ''' </summary>
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub
    ''' <summary>
    ''' Warnings use a separate provider so that they never count as errors in CheckErrors.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(sender, warningString)
    End Sub


    'dictionary used to relate the control name to a register definition
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)

    ''' <summary>
    ''' Every CheckBox, NumericUpDown, TextBox and ComboBox that is not handled by name must have an
    ''' entry here, or its lookup throws KeyNotFoundException.
    ''' </summary>
    Private Sub BuildControlDictionary()
        'this function builds the entries for the control name/register dictionary.
        ControlDictionary.Add(cboLoopATempSource.Name, SierraBRegisterModule.SierraB.LP0_TEMP_SRC)
        ControlDictionary.Add(nudTsen1Offset.Name, SierraBRegisterModule.SierraB.ATSEN_TEMP_TRIM)
        ControlDictionary.Add(nudLoopAOtpShutdown.Name, SierraBRegisterModule.SierraB.LP0_TEMP_SHUT_THR)
        ControlDictionary.Add(nudLoopAVRHOT.Name, SierraBRegisterModule.SierraB.LP0_TMAX)
        ControlDictionary.Add(cboLoopBTempSource.Name, SierraBRegisterModule.SierraB.LP1_TEMP_SRC)
        ControlDictionary.Add(nudTsen2Offset.Name, SierraBRegisterModule.SierraB.BTSEN_TEMP_TRIM)
        ControlDictionary.Add(nudLoopBOtpShutdown.Name, SierraBRegisterModule.SierraB.LP1_TEMP_SHUT_THR)
        ControlDictionary.Add(nudLoopBVRHOT.Name, SierraBRegisterModule.SierraB.LP1_TMAX)

    End Sub

    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTsen1Method.SelectedIndexChanged, cboShutdownResponse.SelectedIndexChanged, cboTsen2Method.SelectedIndexChanged, cboLoopATempSource.SelectedIndexChanged, cboLoopBTempSource.SelectedIndexChanged
        'Checks combobox selection and throws an error if Select a valid item is selected.; added for events that are not triggered by past if leave event
        Dim errorString As String = ""

        ' Before the first load completes, values set programmatically leave the error state and
        ' the write button label unchanged.
        If FormLoaded Then

            Dim c As ComboBox = sender

            If c.SelectedIndex = -1 Then
                errorString = "Select a valid item"
            Else
                errorString = ""
            End If

            'this should force an update of error state - even if error string equals existing error string
            SetError(c, errorString)
            ' The asterisk marks unsaved edits; RefreshForm and btnRefresh_Click remove it.
            btnWrite.Text = "Write to device*"

        End If
    End Sub

    ''' <summary>
    ''' Any value change after load marks unsaved edits; range checks are left to the control's own
    ''' Minimum and Maximum.
    ''' </summary>
    Private Sub nud_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopBVRHOT.ValueChanged, nudLoopAVRHOT.ValueChanged, nudLoopBOtpShutdown.ValueChanged, nudLoopAOtpShutdown.ValueChanged, nudTsen2Offset.ValueChanged, nudTsen1Offset.ValueChanged

        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    Private Sub nud_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopBVRHOT.Leave, nudLoopAVRHOT.Leave, nudLoopBOtpShutdown.Leave, nudLoopAOtpShutdown.Leave, nudTsen2Offset.Leave, nudTsen1Offset.Leave
        ' The child at index 1 holds the typed text; if the user cleared it, it is refilled from
        ' Value with DecimalPlaces digits, e.g. two places gives format "0.00" and 3.5 becomes
        ' "3.50".
        Dim n As NumericUpDown = sender

        If n.Controls.Item(1).Text = "" Then
            n.Controls.Item(1).Text = Format(n.Value, "0.".PadRight(n.DecimalPlaces + 2, "0"))
        End If
    End Sub

    ''' <summary>
    ''' Any exception here is swallowed, which stops the refresh partway, leaves the remaining
    ''' controls unchanged and leaves the write button label as it was.
    ''' </summary>
    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then
            Try
                ' LP1_NPH_MAX = 0 disables the whole Loop B group box, as the timer tick also
                ' does.
                Dim a As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_MAX)
                Dim b As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SVI2_ENABLE_CFG)
                Dim c As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_SPARE_CFG5), 16)
                'set the form title to include the device address
                If GlobalVariables.Use8BitAddress Then
                    Me.Text = "Temperature Setings - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
                Else
                    Me.Text = "Temperature Settings - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
                End If

                If a = 0 Then
                    grpLoopB.Enabled = False
                Else
                    grpLoopB.Enabled = True
                End If

                For Each controlItem As Control In Me.Controls
                    RefreshForm(controlItem)

                Next
                ' Setting the control values above fired the change handlers and added the
                ' asterisk; resetting the label afterwards shows that the form now matches the
                ' device.
                btnWrite.Text = "Write to device"
            Catch ex As Exception

            End Try
        Else
            'if no active device is selected then just leave the form empty
        End If

    End Sub

    ''' <summary>
    ''' Dispatches on the exact control type and recurses into tab pages and group boxes; labels and
    ''' buttons match no case and are skipped.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        'controlitem is a control on the form

        Select Case controlItem.GetType
            Case GetType(TabControl) 'if this is a tabcontrol
                Dim tabC = CType(controlItem, TabControl)
                For Each tabItem As TabPage In tabC.TabPages
                    For Each tabControl As Control In tabItem.Controls
                        RefreshForm(tabControl)
                    Next

                Next
            Case GetType(GroupBox) 'if this is a groupbox
                Dim groupC = CType(controlItem, GroupBox)

                For Each groupControl As Control In groupC.Controls
                    RefreshForm(groupControl)
                Next

            Case GetType(CheckBox)
                Dim RegisterDefinition As RegisterClass 'Object Register Definition
                RegisterDefinition = ControlDictionary.Item(controlItem.Name) 'get the definition of the control from our dictionary object
                Dim checkboxC = CType(controlItem, CheckBox)

                checkboxC.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterDefinition))

            Case GetType(NumericUpDown)

                Dim RegisterDefinition As RegisterClass 'Object Register Definition
                RegisterDefinition = ControlDictionary.Item(controlItem.Name) 'get the definition of the control from our dictionary object
                Dim numericUpDownC As NumericUpDown = CType(controlItem, NumericUpDown)
                ' Range and step are set before the value so that the loaded value falls inside
                ' the new limits.
                numericUpDownC.Minimum = RegisterDefinition.Min
                numericUpDownC.Maximum = RegisterDefinition.Max
                numericUpDownC.Increment = RegisterDefinition.Delta

                If RegisterDefinition.Signed = True Then
                    ' Displayed value = raw * Delta + Offset, with the raw value first converted
                    ' by UInt2Int with the register's Length when it is signed.
                    SetValue(numericUpDownC, (UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterDefinition), RegisterDefinition.Length) * RegisterDefinition.Delta) + RegisterDefinition.Offset)
                Else
                    ' Unsigned example: Delta 1, Offset -40 and raw 125 give 85.
                    SetValue(numericUpDownC, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterDefinition) * RegisterDefinition.Delta + RegisterDefinition.Offset)
                End If

            Case GetType(ComboBox)

                Select Case controlItem.Name
                    Case cboTsen1Method.Name
                        ' Mapping of (MEAS_EN, SOURCE_TYPE) to index: (0,0)→0, (1,0)→1, (1,1)→2;
                        ' any other pair, such as (0,1), clears the selection and flags an error.
                        Dim TsenEn As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.ATSEN_MEAS_EN)
                        Dim TsenSoruce As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.ATSEN_TEMP_SOURCE_TYPE)
                        If TsenEn = 0 And TsenSoruce = 0 Then
                            cboTsen1Method.SelectedIndex = 0
                        ElseIf TsenEn = 1 And TsenSoruce = 0 Then
                            cboTsen1Method.SelectedIndex = 1
                        ElseIf TsenEn = 1 And TsenSoruce = 1 Then
                            cboTsen1Method.SelectedIndex = 2
                        Else
                            cboTsen1Method.SelectedIndex = -1
                            SetError(cboTsen1Method, "Select a valid item")
                        End If
                    Case cboTsen2Method.Name
                        ' TSEN2 uses a different mapping: (0,1)→0, (1,0)→1, (1,1)→2; any other
                        ' pair clears the selection but sets no error here.
                        Dim TsenEn As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.BTSEN_MEAS_EN)
                        Dim TsenSoruce As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.BTSEN_TEMP_SOURCE_TYPE)
                        If TsenEn = 0 And TsenSoruce = 1 Then
                            cboTsen2Method.SelectedIndex = 0
                        ElseIf TsenEn = 1 And TsenSoruce = 0 Then
                            cboTsen2Method.SelectedIndex = 1
                        ElseIf TsenEn = 1 And TsenSoruce = 1 Then
                            cboTsen2Method.SelectedIndex = 2
                        Else
                            cboTsen2Method.SelectedIndex = -1
                        End If
                    Case cboShutdownResponse.Name
                        Dim newVale As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0)
                        Dim newHiccupValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0)
                        ' Integer division by 2 then Mod 2 extracts bit 1, e.g. 6 → 3 → 1; this is
                        ' the same bit that UpdateRegisters sets and clears with 1 << 1.
                        Dim newLatchvalue As Integer = newVale \ 2 Mod 2
                        Dim newHicvalue As Integer = newHiccupValue \ 2 Mod 2
                        ' A clear latch bit means Ignore whatever the hiccup bit holds; with the
                        ' latch bit set, the hiccup bit chooses Hiccup (1) or Latch (0).
                        If newLatchvalue = 0 Then 'Ignore 
                            cboShutdownResponse.SelectedIndex = 0
                        ElseIf newHicvalue = 1 Then 'Hiccup
                            cboShutdownResponse.SelectedIndex = 1
                        Else  'Latch
                            cboShutdownResponse.SelectedIndex = 2
                        End If
                    Case Else

                        Dim RegisterDefinition As RegisterClass 'Object Register Definition
                        RegisterDefinition = ControlDictionary.Item(controlItem.Name) 'get the definition of the control from our dictionary object
                        Dim comboBoxC As ComboBox = CType(controlItem, ComboBox)

                        ' The raw register value is used directly as the list index; a value
                        ' outside the item list throws ArgumentOutOfRangeException, which the
                        ' catch below handles.
                        Try
                            'set the selected value of the combobox to equal the value of the register
                            comboBoxC.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterDefinition)
                        Catch ex As Exception
                            'if there is an exception, that means the value of the register returned an invalid combobox entry for this combobox.
                            comboBoxC.SelectedIndex = -1
                            'register the invalid val in the combobox
                            SetError(comboBoxC, "Select a valid item")
                        End Try

                End Select

            ' TextBoxes are display-only: UpdateRegisters has an empty case for them, so anything
            ' typed there is never written back.
            Case GetType(TextBox)
                'textboxes assume hex values, use control name to find register definition
                Dim RegisterDefinition As RegisterClass 'Object Register Definition

                RegisterDefinition = ControlDictionary.Item(controlItem.Name) 'get the definition of the control from our dictionary object
                Dim txtBoxC = CType(controlItem, TextBox)
                txtBoxC.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterDefinition))

        End Select

    End Sub

    ''' <summary>
    ''' Values are staged with UpdateRegisterValue and their definitions collected in commandList;
    ''' the whole list is then written and, if the write succeeds, read back so that the form shows
    ''' what the device holds.
    ''' </summary>
    Private Sub UpdateRegisters()
        Dim commandList As New List(Of RegisterClass)
        Dim retval As Integer

        For Each controlItem As Control In Me.Controls

            UpdateRegisters(controlItem, commandList)

        Next

        'for TSEN1 & TSEN2
        If cboTsen1Method.SelectedIndex = 2 And cboLoopATempSource.SelectedIndex = 0 Then
            ' DRFAULT_EN for loop A is 1 when loop A's temperature source is a sensor set to
            ' method index 2: TSEN1 with source 0, or TSEN2 with source 1; for example, TSEN1 at
            ' index 1 with source 0 gives 0.
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_DRFAULT_EN, 1)
        ElseIf cboTsen2Method.SelectedIndex = 2 And cboLoopATempSource.SelectedIndex = 1 Then
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_DRFAULT_EN, 1)
        Else
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_DRFAULT_EN, 0)
        End If
        ' Added after the recursion so it is written together with, and after, the method
        ' registers it depends on.
        commandList.Add(SierraBRegisterModule.SierraB.LP0_DRFAULT_EN)


        ' Loop B uses the same rule with its own temperature source selection.
        If cboTsen1Method.SelectedIndex = 2 And cboLoopBTempSource.SelectedIndex = 0 Then
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_DRFAULT_EN, 1)
        ElseIf cboTsen2Method.SelectedIndex = 2 And cboLoopBTempSource.SelectedIndex = 1 Then
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_DRFAULT_EN, 1)
        Else
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_DRFAULT_EN, 0)
        End If
        commandList.Add(SierraBRegisterModule.SierraB.LP1_DRFAULT_EN)

        'write the register values to the device
        retval = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)

        'if the write worked then refresh from the device...this will update the cache
        If retval = 0 Then
            ' Reading back the same list means the form reflects the device's actual values, not
            ' only the staged ones.
            retval = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        End If

        'after attempting to write registers/read, update screen
        If retval = 0 Then
            'response OK
            errWriteButton.SetError(btnWrite, "")
        ElseIf retval = -1 Then
            'response was an i2c error indicating i2c nack or i2c not ok
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            'respose was not ok but not an i2c error - response in retval contains I2C status info
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub

    ''' <summary>
    ''' The inverse of RefreshForm(control), with the same type dispatch; each case stages a value
    ''' and adds its register definition to commandList.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))

        Dim regval As Integer, regval2 As Integer, regval3 As Integer

        Select Case controlItem.GetType
            Case GetType(TabControl)
                Dim tabC = CType(controlItem, TabControl)
                For Each tabItem As TabPage In tabC.TabPages
                    For Each tabControl As Control In tabItem.Controls
                        UpdateRegisters(tabControl, commandList)
                    Next
                Next


            Case GetType(GroupBox)
                Dim groupC = CType(controlItem, GroupBox)
                For Each groupControl As Control In groupC.Controls
                    UpdateRegisters(groupControl, commandList)
                Next
            Case GetType(CheckBox)
                Dim RegisterDefinition As RegisterClass 'Object Register Definition
                RegisterDefinition = ControlDictionary.Item(controlItem.Name) 'get the definition of the control from our dictionary object
                commandList.Add(RegisterDefinition)
                'GetRegister enabled the shadow bit for the register, so as long as the same register parameters are the a checkbox at the bit level, nothing more is required.

                Dim checkboxC = CType(controlItem, CheckBox)

                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterDefinition, Bln2Int(checkboxC.Checked))

            Case GetType(NumericUpDown)
                Dim RegisterDefinition As RegisterClass 'Object Register Definition
                RegisterDefinition = ControlDictionary.Item(controlItem.Name) 'get the definition of the control from our dictionary object
                commandList.Add(RegisterDefinition)
                Dim numericUpDownC As NumericUpDown = CType(controlItem, NumericUpDown)

                If RegisterDefinition.Signed Then
                    'convert the value to include the negative sign as required by twos complement
                    If numericUpDownC.Value > 0 Then
                        ' raw = (value - Offset) / Delta; assigning the Single result to an
                        ' Integer rounds to the nearest whole number, with halves going to the
                        ' even number.
                        regval = (CType(numericUpDownC.Value, Single) - RegisterDefinition.Offset) / RegisterDefinition.Delta
                    Else
                        ' Values that are not positive get 2^Length added to form the
                        ' two's-complement pattern, e.g. Length 8, Delta 1, Offset 0 and -3 give
                        ' -3 + 256 = 253.
                        regval = Math.Round((CType(numericUpDownC.Value, Single) - RegisterDefinition.Offset) / RegisterDefinition.Delta) + (2 ^ RegisterDefinition.Length)
                    End If
                Else
                    regval = (CType(numericUpDownC.Value, Single) - RegisterDefinition.Offset) / RegisterDefinition.Delta
                End If

                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterDefinition, regval)

            Case GetType(ComboBox)
                ' Both mask registers are read for every combo box, but they are used only in the
                ' shutdown case, where only bit 1 is changed and all other bits are kept.
                regval2 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0)
                regval3 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0)

                Select Case controlItem.Name
                    Case cboShutdownResponse.Name

                        ' Ignore clears the latch bit and leaves the hiccup bit as it was; e.g.
                        ' with regval2 = 4, Hiccup gives 6 and Ignore keeps 4.
                        If cboShutdownResponse.SelectedIndex = 0 Then 'Ignore
                            regval2 = regval2 And (Not (1 << 1))
                        ElseIf cboShutdownResponse.SelectedIndex = 1 Then 'Hiccup
                            regval2 = regval2 Or (1 << 1)
                            regval3 = regval3 Or (1 << 1)
                        Else 'Latch
                            regval2 = regval2 Or (1 << 1)
                            regval3 = regval3 And (Not (1 << 1))
                        End If
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0, regval2)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0, regval3)
                        commandList.Add(SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0)
                        commandList.Add(SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0)
                    Case cboTsen1Method.Name
                        ' Index 2 and also -1 fall into Case Else and write (1,1).
                        Select Case cboTsen1Method.SelectedIndex
                            Case 0
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.ATSEN_MEAS_EN, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.ATSEN_TEMP_SOURCE_TYPE, 0)
                            Case 1
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.ATSEN_MEAS_EN, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.ATSEN_TEMP_SOURCE_TYPE, 0)
                            Case Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.ATSEN_MEAS_EN, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.ATSEN_TEMP_SOURCE_TYPE, 1)
                        End Select
                        commandList.Add(SierraBRegisterModule.SierraB.ATSEN_MEAS_EN)
                        commandList.Add(SierraBRegisterModule.SierraB.ATSEN_TEMP_SOURCE_TYPE)
                    Case cboTsen2Method.Name
                        ' Index 0 writes (0,1), matching the mapping that RefreshForm reads back
                        ' for TSEN2.
                        Select Case cboTsen2Method.SelectedIndex
                            Case 0
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.BTSEN_MEAS_EN, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.BTSEN_TEMP_SOURCE_TYPE, 1)
                            Case 1
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.BTSEN_MEAS_EN, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.BTSEN_TEMP_SOURCE_TYPE, 0)
                            Case Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.BTSEN_MEAS_EN, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.BTSEN_TEMP_SOURCE_TYPE, 1)
                        End Select
                        commandList.Add(SierraBRegisterModule.SierraB.BTSEN_MEAS_EN)
                        commandList.Add(SierraBRegisterModule.SierraB.BTSEN_TEMP_SOURCE_TYPE)
                    Case Else
                        ' Generic combos write SelectedIndex as the raw value, the inverse of
                        ' RefreshForm, which sets SelectedIndex from the raw value.
                        Dim RegisterDefinition As RegisterClass 'Object Register Definition
                        RegisterDefinition = ControlDictionary.Item(controlItem.Name) 'get the definition of the control from our dictionary object
                        commandList.Add(RegisterDefinition)
                        Dim comboBoxC As ComboBox = CType(controlItem, ComboBox)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterDefinition, comboBoxC.SelectedIndex)
                End Select


            ' Nothing is written for text boxes.
            Case GetType(TextBox)

        End Select


    End Sub


    ''' <summary>
    ''' A single ThermalNTC instance is kept; a later click brings it to the front if it is visible
    ''' and shows it again otherwise.
    ''' </summary>
    Private Sub btnCurrentSenseDesignTool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThermalNTC.Click
        If frmThermalNTC Is Nothing Then
            frmThermalNTC = New ThermalNTC
        End If

        If frmThermalNTC.Visible Then
            frmThermalNTC.BringToFront()
        Else
            frmThermalNTC.Show()
        End If
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        ' Opens the help document for the SierraB temperature settings page.
        LaunchHelpFile(SierraBHelpDocuments.TemperatureSettings)
    End Sub

End Class
