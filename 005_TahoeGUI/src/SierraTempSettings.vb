''' <summary>
''' Shows and edits one device's temperature register fields in a window that is hidden rather than
''' destroyed between uses. ControlDictionary ties controls to register descriptors by control name.
''' RefreshForm walks the control tree and turns stored register values into control values.
''' UpdateRegisters walks the same tree the other way: it stores the converted values, collects each
''' touched descriptor, then writes and reads them back. A self-rearming timer keeps the title, the
''' threshold warnings and the enabled state of the controls current, and both refresh paths copy
''' the selected group and device indices from GlobalVariables first.
''' </summary>
Public Class SierraTempSettings

    'ENABLE DOUBLE BUFFERING TO AVOID FLICKERING
    Protected Overrides ReadOnly Property CreateParams() As Windows.Forms.CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' &H2000000 is the Win32 composited extended window style, which makes Windows paint
            ' the form and all its children in one buffered pass.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

#Region "VARIABLES"
    ''' <summary>
    ''' Keyed by control Name. Each CheckBox, NumericUpDown and TextBox reached by the tree walks
    ''' needs an entry here, and so does each ComboBox except the three handled by name. A missing
    ''' key makes Dictionary.Item throw during refresh or write.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' Stays False until the first Shown handler has run, so change handlers and VisibleChanged
    ''' ignore the events raised while controls are first filled.
    ''' </summary>
    Private FormLoaded As Boolean = False
    ''' <summary>
    ''' Bound to frmMain so that its PropertyChanged events reach RegisterUpdate_Event. This form
    ''' raises the same event after a write, so it also refreshes itself from the read-back values.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    ''' <summary>
    ''' Both indices are re-read from GlobalVariables on every refresh and timer tick, and every
    ''' register access uses them. A value of -1 for the device means nothing is selected.
    ''' </summary>
    Dim SelectedDeviceIndex As Integer = 0
    Dim SelectedGroupIndex As Integer = 0
    ''' <summary>
    ''' Created on first use and kept, so repeated clicks reuse one window.
    ''' </summary>
    Private frmThermalNTC As ThermalNTC

#End Region

    ''' <summary>
    ''' Only the "Sierra" property name triggers a reload; other notifications from the main form
    ''' are ignored.
    ''' </summary>
    Private Sub RegisterUpdate_Event(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "Sierra" Then RefreshForm()
    End Sub

    ''' <summary>
    ''' Reloads each time the hidden window is shown again, because the Shown event that does the
    ''' first load fires only once.
    ''' </summary>
    Private Sub SierraTempSettings_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible And FormLoaded Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' Icon padding must be set before any error appears. The dictionary must exist before
    ''' RefreshForm looks controls up in it. The timer and FormLoaded come last, so validation and
    ''' change tracking only start once the controls hold device values.
    ''' </summary>
    Private Sub SierraTempSettings_Load(sender As Object, e As System.EventArgs) Handles MyBase.Shown

        ' Both providers are padded over the same control tree taken from ErrorProvider1's
        ' container.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)

        'SET UP CONTROL DICTIONARY
        BuildControlDictionary()

        'REFRESH GUI : WRITE ALL VALUES INTO CONTROLS
        RefreshForm()
        tmrErrorProvider.Start()
        FormLoaded = True
    End Sub

    ''' <summary>
    ''' Any close the user starts is cancelled and turned into a hide, so the instance and its
    ''' dictionary survive. Only system shutdown, application exit and owner closing let the close
    ''' go ahead.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' UpdateRegisters reports its own result on btnWrite. The notification then makes every
    ''' listener, this form included, reload the values read back from the device.
    ''' </summary>
    Private Sub btnWrite_Click(sender As Object, e As System.EventArgs) Handles btnWrite.Click
        'WRITE ALL VALUES OUT TO CONTROLS
        UpdateRegisters()
        Call frmMain.NotifyPropertyChanged("Sierra")
    End Sub

    ''' <summary>
    ''' Discards unsaved edits by reloading, then clears the write error icon and the trailing
    ''' asterisk that marks pending changes.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As Object, e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' The timer is stopped on entry and restarted at the end, so a slow pass never overlaps the
    ''' next tick.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(sender As Object, e As System.EventArgs) Handles tmrErrorProvider.Tick
        tmrErrorProvider.Stop()

        'ALWAYS CHECK SELECTED GROUP AND DEVICE INDEX
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If SelectedDeviceIndex = -1 Then
        Else
            'SHOW I2C ADDRESS IN FORM TITLE
            If Use8BitAddress Then
                ' The 8-bit form shows the 7-bit address shifted left by one. For example, address
                ' &H40 shows as 0x80, and address 5 in 7-bit form pads to 0x05.
                Me.Text = "Temp Settings - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Temp Settings - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        'CHECK FOR OTP SHUTDOWN VALUE TO BE HIGHER THAN VR_HOT VALUE
        If nudLoopAVRHOT.Value >= nudLoopAOtpShutdown.Value Then
            ' These checks use WarningProvider, not ErrorProvider1, so an inverted threshold pair
            ' only warns. CheckErrors reads ErrorProvider1 alone, so it does not block writing.
            SetWarning(nudLoopAOtpShutdown, "External OTP Shutdown should be higher than Loop A VR_HOT")
        Else
            SetWarning(nudLoopAOtpShutdown, "")
        End If

        If nudLoopBVRHOT.Value >= nudLoopBOtpShutdown.Value Then
            SetWarning(nudLoopBOtpShutdown, "External OTP Shutdown should be higher than Loop B VR_HOT")
        Else
            SetWarning(nudLoopBOtpShutdown, "")
        End If

        ' CHECK FOR ERRORS IN FORM
        If SelectedDeviceIndex = -1 Then
            'MAKE ENTIRE FORM INACTIVE & SHOW NOTICE THAT NO VALID DEVICE CHOSEN
            For Each ctl As Control In Me.Controls
                ' Only top-level controls are toggled. Children such as the numeric boxes inside
                ' group boxes follow their container's Enabled state.
                ctl.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() Then
            'ENABLE ENTIRE FORM
            For Each ctl As Control In Me.Controls
                ctl.Enabled = True
            Next

            'BUT DON'T ALLOW WRITING WHILE AN ERROR EXISTS ON THIS FORM
            btnWrite.Enabled = False
            ' A red-X error comes from ErrorProvider1, for example an invalid combo selection. It
            ' leaves the form editable but blocks writing until the error is cleared.
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")

            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)
        ElseIf GlobalVariables.OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
            'ENABLE ENTIRE FORM
            For Each ctl As Control In Me.Controls
                ' In online mode an i2cOK of 0 blocks both writing and refreshing, while offline
                ' mode skips this check entirely.
                ctl.Enabled = True
            Next

            'BUT DON'T ALLOW ANY WRITING WHEN USB COMMUNICATION ERROR OCCURS
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            ' Normal state: every top-level control is enabled except grpLoopB. That group stays
            ' enabled only while the LP1_NPH_MAX register value is nonzero, which matches the rule
            ' RefreshForm applies.
            For Each ctlItem As Control In Me.Controls
                Select Case ctlItem.GetType
                    Case GetType(GroupBox)
                        Select Case ctlItem.Name
                        'ENABLE LOOP B ONLY IF IT IS AVAILABLE
                            Case grpLoopA.Name
                                ctlItem.Enabled = True
                            Case grpLoopB.Name
                                If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX) <> 0 Then
                                    ctlItem.Enabled = True
                                Else
                                    ctlItem.Enabled = False
                                End If
                        End Select
                    Case Else
                        ctlItem.Enabled = True
                End Select
            Next
            'DISABLE USB COMMUNICATION ERROR SHOW
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If

        ' Rearms the timer for the next validation pass.
        tmrErrorProvider.Start()

    End Sub

    ''' <summary>
    ''' Returns True when any leaf control anywhere in the tree carries an ErrorProvider1 message.
    ''' The tab-level flag is collected but not returned.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim FormError As Boolean = False
        Dim TabError As Boolean = False

        For Each ctl As Control In Me.Controls
            CheckErrors(ctl, FormError, TabError)
        Next

        Return FormError
    End Function

    ''' <summary>
    ''' Recurses into tab pages and group boxes; any other control is treated as a leaf. The flags
    ''' are ByRef and are only ever set to True, so one error anywhere sticks for the whole walk.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Select Case controlItem.GetType
            Case GetType(TabControl)
                Dim ctlTabControl As TabControl = controlItem
                For Each tp As TabPage In ctlTabControl.TabPages
                    Dim ctlTabPageError As Boolean = False
                    ' Each tab page gets a fresh local flag. Tag ends as 1 when one of its
                    ' descendants has an error and as 0 otherwise.
                    tp.Tag = 0
                    For Each ctlItem As Control In tp.Controls
                        CheckErrors(ctlItem, formError, ctlTabPageError)
                    Next
                    If ctlTabPageError Then
                        tp.Tag = 1
                        tabError = True
                    End If
                Next
            Case GetType(GroupBox)
                Dim ctlGroupBox As GroupBox = controlItem
                For Each ctlItem As Control In ctlGroupBox.Controls
                    CheckErrors(ctlItem, formError, tabError)
                Next
            Case Else
                ' Only ErrorProvider1 is consulted, so WarningProvider messages never count as
                ' errors.
                If ErrorProvider1.GetError(controlItem).Length > 0 Then
                    tabError = True
                    formError = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Recurses through every descendant, so controls nested in group boxes and tab pages get a
    ''' 25-pixel pad and a middle-right icon too.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        'CREATE PAD IN WHICH ICON APPEARS IN CONTROLS
        For Each myControl As Control In controls
            Provider.SetIconPadding(myControl, 25)
            Provider.SetIconAlignment(myControl, ErrorIconAlignment.MiddleRight)

            'ALSO DO THIS FOR ALL CHILD (grandchild, etc.) CONTROLS
            setIconPadding(Provider, myControl.Controls)
        Next
    End Sub

    'APPEND POSSIBLY MULTIPLE ERROR STRINGS CONTAINED IN CONTROLS INTO ERRORSLIST
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As Generic.List(Of String))
        ' Goes through every control appearing in controls and
        ' sees if they have registered an error in this error
        ' provider.  If so, appends these errors to errors

        Dim CurrentError As String

        For Each myControl As Control In controls
            CurrentError = provider.GetError(myControl)
            If CurrentError.Length > 0 Then
                errors.Add(CurrentError)
            End If
            ' Depth-first: a parent's message is appended before those of its children.
            ErrorProviderErrorsList(provider, myControl.Controls, errors)
        Next
    End Sub

    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub

    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        'SET WARNING PROVIDER
        WarningProvider.SetError(sender, warningString)
    End Sub

    ''' <summary>
    ''' Called once from the Shown handler. Dictionary.Add throws on a duplicate control name, so
    ''' each name may appear only once.
    ''' </summary>
    Private Sub BuildControlDictionary()

        '**** GROUPBOX - LOOP A ****
        ControlDictionary.Add(cboLoopATempSource.Name, Sierra.LP0_TEMP_SRC)
        ControlDictionary.Add(nudTsen1Offset.Name, Sierra.ATSEN_TEMP_TRIM)
        ControlDictionary.Add(nudLoopAOtpShutdown.Name, Sierra.LP0_TEMP_SHUT_THR)
        ControlDictionary.Add(nudLoopAVRHOT.Name, Sierra.LP0_TMAX)

        '**** GROUPBOX - LOOP B ****
        ControlDictionary.Add(cboLoopBTempSource.Name, Sierra.LP1_TEMP_SRC)
        ControlDictionary.Add(nudTsen2Offset.Name, Sierra.BTSEN_TEMP_TRIM)
        ControlDictionary.Add(nudLoopBOtpShutdown.Name, Sierra.LP1_TEMP_SHUT_THR)
        ControlDictionary.Add(nudLoopBVRHOT.Name, Sierra.LP1_TMAX)


    End Sub

    ''' <summary>
    ''' An index of -1 puts a red-X error on the combo, which makes CheckErrors block writing. Any
    ''' valid choice clears it. The asterisk marks unsaved edits.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboShutdownResponse.SelectedIndexChanged, cboLoopATempSource.SelectedIndexChanged, cboTsen1Method.SelectedIndexChanged, cboLoopBTempSource.SelectedIndexChanged, cboTsen2Method.SelectedIndexChanged
        If FormLoaded Then
            Dim tmpError As String = ""
            Dim tmpCombo As ComboBox = sender
            If tmpCombo.SelectedIndex = -1 Then
                tmpError = "Select a valid item"
            Else
                tmpError = ""
            End If
            SetError(tmpCombo, tmpError)
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Marks unsaved edits once loading is finished. btnRefresh and RefreshForm reset the text.
    ''' </summary>
    Private Sub nud_ValueChanged(sender As Object, e As System.EventArgs) Handles nudLoopAOtpShutdown.ValueChanged, nudLoopAVRHOT.ValueChanged, nudLoopBVRHOT.ValueChanged, nudLoopBOtpShutdown.ValueChanged, nudTsen1Offset.ValueChanged, nudTsen2Offset.ValueChanged
        If FormLoaded Then
            Me.btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nud_Leave(sender As Object, e As System.EventArgs) Handles nudLoopAOtpShutdown.Leave, nudLoopAVRHOT.Leave, nudLoopBVRHOT.Leave, nudLoopBOtpShutdown.Leave, nudTsen1Offset.Leave, nudTsen2Offset.Leave
        Dim tmpNud As NumericUpDown = sender
        ' Item(1) is the NumericUpDown's inner edit box. If the user blanks it and leaves, the
        ' current Value is written back as text. With 2 decimal places, "0." pads to "0.00", so
        ' 3.5 shows as 3.50.
        If tmpNud.Controls.Item(1).Text = "" Then
            tmpNud.Controls.Item(1).Text = Format(tmpNud.Value, "0.".PadRight(tmpNud.DecimalPlaces + 2, Chr(48)))
        End If
    End Sub

    ''' <summary>
    ''' Loads every mapped control from the stored register values of the selected device, and sets
    ''' group and field availability before filling values.
    ''' </summary>
    Private Sub RefreshForm()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        ' A zero here means the device has no second loop, so the Loop B group is disabled.
        Dim tmpLoopB As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX)
        'SHOW DEVICE ADDRESS IN WINDOW TITLE
        If Use8BitAddress Then
            Me.Text = "Temperature Settings - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
        Else
            Me.Text = "Temperature Settings - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        End If

        ' CHECK IF LOOP B IS AVAILABLE
        If tmpLoopB = 0 Then
            grpLoopB.Enabled = False
        Else
            grpLoopB.Enabled = True
        End If

        'ENABLE VR_HOT NUD ONLY IF PART NUMBER IS NOT XDPE10250 OR XDPE10280
        If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE10250" Or Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE10280" Then
            ' For the two listed part numbers, both VR_HOT boxes are disabled. Their values are
            ' still loaded and still written back by UpdateRegisters.
            nudLoopAVRHOT.Enabled = False
            nudLoopBVRHOT.Enabled = False
        Else
            nudLoopAVRHOT.Enabled = True
            nudLoopBVRHOT.Enabled = True
        End If

        For Each ctl As Control In Me.Controls
            RefreshForm(ctl)
        Next
        ' Setting values above fires the change handlers, which add the asterisk. Resetting the
        ' text after the loop leaves the form marked as unchanged.
        btnWrite.Text = "Write to device"

    End Sub

    ''' <summary>
    ''' Recurses through tab pages and group boxes, then fills each leaf control by its type. Types
    ''' not listed here are left untouched.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        Dim tmpRC As RegisterClass

        Select Case controlItem.GetType
            Case GetType(TabControl)
                Dim ctlTabControl As TabControl = controlItem
                For Each tp As TabPage In ctlTabControl.TabPages
                    For Each ctlItem As Control In tp.Controls
                        RefreshForm(ctlItem)
                    Next
                Next
            Case GetType(GroupBox)
                Dim ctlGroupBox As GroupBox = controlItem
                For Each ctlItem As Control In ctlGroupBox.Controls
                    RefreshForm(ctlItem)
                Next
            Case GetType(CheckBox)
                tmpRC = ControlDictionary.Item(controlItem.Name)
                DirectCast(controlItem, CheckBox).Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpRC))
            Case GetType(NumericUpDown)
                tmpRC = ControlDictionary.Item(controlItem.Name)
                Dim tmpNud As NumericUpDown = controlItem
                ' Limits and step are set before the value, so SetValue works against the range of
                ' this register.
                tmpNud.Minimum = tmpRC.Min
                tmpNud.Maximum = tmpRC.Max
                tmpNud.Increment = tmpRC.Delta
                'ADD STEP CODE TO ACCOUNT FOR SIGN
                If tmpRC.Signed Then
                    ' Displayed value = raw × Delta + Offset. Signed fields first pass the raw
                    ' value and its Length through UInt2Int. For example, raw 100 with Delta 0.5
                    ' and Offset 0 shows 50.
                    SetValue(tmpNud, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpRC), tmpRC.Length) * tmpRC.Delta + tmpRC.Offset)
                Else
                    SetValue(tmpNud, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpRC) * tmpRC.Delta + tmpRC.Offset)
                End If
            Case GetType(ComboBox)
                Select Case controlItem.Name
                    Case cboTsen1Method.Name
                        ' The method combo is built from two registers: enable 0 gives index 0
                        ' (Disabled); enable 1 with type 0 gives 1 (NTC); enable 1 with type 1
                        ' gives 2 (integrated sensing).
                        Dim temp_meas_en As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.ATSEN_MEAS_EN)
                        Dim temp_source_type As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.ATSEN_TEMP_SOURCE_TYPE)
                        If temp_meas_en = 0 Then ' Disabled
                            cboTsen1Method.SelectedIndex = 0
                        ElseIf (temp_meas_en = 1 And temp_source_type = 0) Then 'NTC
                            cboTsen1Method.SelectedIndex = 1
                        ElseIf (temp_meas_en = 1 And temp_source_type = 1) Then 'Integrated Tsense
                            cboTsen1Method.SelectedIndex = 2
                        Else
                            ' Any other combination leaves the combo blank.
                            cboTsen1Method.SelectedIndex = -1
                        End If
                    Case cboTsen2Method.Name
                        Dim temp_meas_en As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.BTSEN_MEAS_EN)
                        Dim temp_source_type As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.BTSEN_TEMP_SOURCE_TYPE)
                        If temp_meas_en = 0 Then ' Disabled
                            cboTsen2Method.SelectedIndex = 0
                        ElseIf (temp_meas_en = 1 And temp_source_type = 0) Then 'NTC
                            cboTsen2Method.SelectedIndex = 1
                        ElseIf (temp_meas_en = 1 And temp_source_type = 1) Then 'Integrated Tsense
                            cboTsen2Method.SelectedIndex = 2
                        Else
                            cboTsen2Method.SelectedIndex = -1
                        End If
                    Case cboShutdownResponse.Name
                        Dim shutdown_mask_0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.SHUTDOWN_MASK_15_0)
                        ' (x \ 2) Mod 2 extracts bit 1. For example, a mask of 6 gives 6 \ 2 = 3
                        ' and 3 Mod 2 = 1.
                        Dim shutdown_mask_0_bit_1 As Integer = (shutdown_mask_0 \ 2) Mod 2
                        Dim hiccup_shutdown_mask_0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.HICCUP_SHUTDOWN_MASK_15_0)
                        Dim hiccup_shutdown_mask_0_bit_1 As Integer = (hiccup_shutdown_mask_0 \ 2) Mod 2

                        ' Bit 1 clear in the shutdown mask gives index 0 (Ignore). Bit 1 set gives
                        ' index 1 (Hiccup) when the hiccup mask bit is set, and index 2 (Latch)
                        ' otherwise.
                        If shutdown_mask_0_bit_1 = 0 Then
                            cboShutdownResponse.SelectedIndex = 0
                        ElseIf hiccup_shutdown_mask_0_bit_1 = 1 Then
                            cboShutdownResponse.SelectedIndex = 1
                        Else
                            cboShutdownResponse.SelectedIndex = 2
                        End If
                    Case Else
                        tmpRC = ControlDictionary.Item(controlItem.Name)
                        Dim tmpCombo As ComboBox = controlItem
                        Try
                            ' The raw register value is used directly as the list position, so a
                            ' value past the last item throws.
                            tmpCombo.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpRC)
                        Catch ex As Exception
                            ' The invalid stored value is reported with an ErrorProvider1 error,
                            ' which disables writing until the user picks an item.
                            tmpCombo.SelectedIndex = -1
                            SetError(tmpCombo, "Select a valid item")
                        End Try
                End Select
            Case GetType(TextBox)
                tmpRC = ControlDictionary.Item(controlItem.Name)
                Dim tmpText As TextBox = controlItem
                ' Text boxes show the raw register value in hexadecimal.
                tmpText.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpRC))
        End Select
    End Sub

    ''' <summary>
    ''' Converts every mapped control into register values, adds the derived fault-enable fields,
    ''' then writes the collected list and reads it back. The outcome is shown on btnWrite's own
    ''' error provider.
    ''' </summary>
    Private Sub UpdateRegisters()
        Dim readKO As Integer
        Dim commandList As New List(Of RegisterClass)


        For Each ctl As Control In Me.Controls
            UpdateRegisters(ctl, commandList)
        Next

        ' LP0_DRFAULT_EN becomes 1 when Loop A's temperature source points at a sensor set to
        ' integrated sensing (index 2): source 0 with sensor 1, or source 1 with sensor 2.
        ' Otherwise it becomes 0.
        If cboTsen1Method.SelectedIndex = 2 And cboLoopATempSource.SelectedIndex = 0 Then
            ' One sensor is selected to meet the temp threshold
            ' The other manufacturer MAX will not contribute to any fault flag 
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_DRFAULT_EN, 1)
        ElseIf cboTsen2Method.SelectedIndex = 2 And cboLoopATempSource.SelectedIndex = 1 Then
            ' One sensor is selected to meet the temp threshold
            ' The other manufacturer MAX will not contribute to any fault flag 
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_DRFAULT_EN, 1)
        Else
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_DRFAULT_EN, 0)
        End If
        ' Derived fields are not tied to any control, so they must be added to the list by hand or
        ' they would never reach the device.
        commandList.Add(Sierra.LP0_DRFAULT_EN)

        ' Same rule for Loop B, using its own source selection.
        If cboTsen1Method.SelectedIndex = 2 And cboLoopBTempSource.SelectedIndex = 0 Then
            ' One sensor is selected to meet the temp threshold
            ' The other manufacturer MAX will not contribute to any fault flag 
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_DRFAULT_EN, 1)
        ElseIf cboTsen2Method.SelectedIndex = 2 And cboLoopBTempSource.SelectedIndex = 1 Then
            ' One sensor is selected to meet the temp threshold
            ' The other manufacturer MAX will not contribute to any fault flag 
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_DRFAULT_EN, 1)
        Else
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_DRFAULT_EN, 0)
        End If
        commandList.Add(Sierra.LP1_DRFAULT_EN)
        ' The read-back only runs after a successful write. A result of 0 means success, -1 is
        ' reported as a USB problem, and any other value as an I2C bus interruption.
        readKO = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        If readKO = 0 Then
            readKO = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        End If
        If readKO = 0 Then
            'OK
            errWriteButton.SetError(btnWrite, "")
        ElseIf readKO = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

    End Sub

    ''' <summary>
    ''' Mirrors RefreshForm's traversal. Each leaf stores its converted value through
    ''' UpdateRegisterValue and adds its descriptor to the commandList shared across the recursion.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim tmpRC As RegisterClass


        Select Case controlItem.GetType
            Case GetType(TabControl)
                Dim ctlTabControl As TabControl = controlItem
                For Each tp As TabPage In ctlTabControl.TabPages
                    For Each ctlItem As Control In tp.Controls
                        UpdateRegisters(ctlItem, commandList)
                    Next
                Next
            Case GetType(GroupBox)
                Dim ctlGroupBox As GroupBox = controlItem
                For Each ctlItem As Control In ctlGroupBox.Controls
                    UpdateRegisters(ctlItem, commandList)
                Next
            Case GetType(CheckBox)
                tmpRC = ControlDictionary.Item(controlItem.Name)
                ' The descriptor is listed before the value is stored; both happen in this case,
                ' so the order does not affect the write.
                commandList.Add(tmpRC)
                Dim ctl As CheckBox = controlItem
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpRC, Bln2Int(ctl.Checked))
            Case GetType(NumericUpDown)
                tmpRC = ControlDictionary.Item(controlItem.Name)
                commandList.Add(tmpRC)
                Dim ctl As NumericUpDown = controlItem
                Dim tmpVal As Integer
                'ADD STEP CODE TO ACCOUNT FOR SIGN
                If tmpRC.Signed Then
                    If ctl.Value > 0 Then
                        ' Raw = (Value − Offset) / Delta. For example, 50 with Delta 0.5 and
                        ' Offset 0 gives raw 100.
                        tmpVal = (Convert.ToSingle(ctl.Value) - tmpRC.Offset) / tmpRC.Delta
                    Else
                        ' For signed fields, non-positive values are rounded and wrapped by adding
                        ' 2^Length. For example, with Length 8, Delta 1 and Offset 0, a value of
                        ' -3 is stored as 253.
                        tmpVal = Math.Round((Convert.ToSingle(ctl.Value) - tmpRC.Offset) / tmpRC.Delta) + (2 ^ tmpRC.Length)
                    End If
                Else
                    tmpVal = (Convert.ToSingle(ctl.Value) - tmpRC.Offset) / tmpRC.Delta
                End If
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpRC, tmpVal)
            Case GetType(ComboBox)
                ' Both mask registers are read fresh for every combo box, so shutdown response
                ' changes touch only bit 1 and keep the other bits as stored.
                Dim tmp_temp_shutdown_0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.SHUTDOWN_MASK_15_0)
                Dim tmp_temp_hiccup_shutdown_0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.HICCUP_SHUTDOWN_MASK_15_0)
                Select Case controlItem.Name
                    Case cboShutdownResponse.Name
                        If cboShutdownResponse.SelectedIndex = 0 Then ' Ignore
                            ' Ignore clears bit 1 in the shutdown mask and leaves the hiccup mask
                            ' as it was.
                            tmp_temp_shutdown_0 = tmp_temp_shutdown_0 And Not &H2
                        ElseIf cboShutdownResponse.SelectedIndex = 1 Then 'Hiccup
                            ' Hiccup sets bit 1 in both masks. Latch sets it in the shutdown mask
                            ' and clears it in the hiccup mask, the inverse of the decoding in
                            ' RefreshForm.
                            tmp_temp_shutdown_0 = tmp_temp_shutdown_0 Or &H2
                            tmp_temp_hiccup_shutdown_0 = tmp_temp_hiccup_shutdown_0 Or &H2
                        Else 'Latch
                            tmp_temp_shutdown_0 = tmp_temp_shutdown_0 Or &H2
                            tmp_temp_hiccup_shutdown_0 = tmp_temp_hiccup_shutdown_0 And Not &H2
                        End If
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.SHUTDOWN_MASK_15_0, tmp_temp_shutdown_0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.HICCUP_SHUTDOWN_MASK_15_0, tmp_temp_hiccup_shutdown_0)
                        commandList.Add(Sierra.SHUTDOWN_MASK_15_0)
                        commandList.Add(Sierra.HICCUP_SHUTDOWN_MASK_15_0)
                    Case cboTsen1Method.Name
                        ' Index 0 writes only the enable bit, so the stored source type is kept.
                        ' Any index other than 0 or 1, including -1, falls to the
                        ' integrated-sensing branch.
                        Dim sensor_method As Integer = cboTsen1Method.SelectedIndex
                        Select Case sensor_method
                            Case 0 'Disabled
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.ATSEN_MEAS_EN, 0)
                            Case 1 'Select NTC
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.ATSEN_MEAS_EN, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.ATSEN_TEMP_SOURCE_TYPE, 0)
                            Case Else ' Select Integrated Tsense
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.ATSEN_MEAS_EN, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.ATSEN_TEMP_SOURCE_TYPE, 1)
                        End Select
                        ' Both fields are always listed, so the source type is rewritten even when
                        ' only the enable bit changed.
                        commandList.Add(Sierra.ATSEN_MEAS_EN)
                        commandList.Add(Sierra.ATSEN_TEMP_SOURCE_TYPE)
                    Case cboTsen2Method.Name
                        Dim sensor_method As Integer = cboTsen2Method.SelectedIndex
                        Select Case sensor_method
                            Case 0 'Disabled
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.BTSEN_MEAS_EN, 0)
                            Case 1 'Select NTC
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.BTSEN_MEAS_EN, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.BTSEN_TEMP_SOURCE_TYPE, 0)
                            Case Else ' Select Integrated Tsense
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.BTSEN_MEAS_EN, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.BTSEN_TEMP_SOURCE_TYPE, 1)
                        End Select
                        commandList.Add(Sierra.BTSEN_MEAS_EN)
                        commandList.Add(Sierra.BTSEN_TEMP_SOURCE_TYPE)
                    Case Else
                        ' Other combo boxes store their selected index as the raw register value,
                        ' the reverse of RefreshForm's direct index mapping.
                        tmpRC = ControlDictionary.Item(controlItem.Name)
                        commandList.Add(tmpRC)
                        Dim ctl As ComboBox = controlItem
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpRC, ctl.SelectedIndex)
                End Select
            ' Text boxes are display-only here: nothing is stored or added to the list.
            Case GetType(TextBox)

        End Select
    End Sub

    Private Sub btnCurrentSenseDesignTool_Click(sender As Object, e As System.EventArgs) Handles btnThermalNTC.Click
        If frmThermalNTC Is Nothing Then
            frmThermalNTC = New ThermalNTC()
        End If

        ' A window that is already showing is brought forward instead of being shown a second
        ' time.
        If frmThermalNTC.Visible Then
            frmThermalNTC.BringToFront()
            Return
        End If

        frmThermalNTC.Show()
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As System.EventArgs) Handles btnHelp.Click
        ' Opens the help document for this window.
        LaunchHelpFile(SierraHelpDocuments.TemperatureSettings)
    End Sub
End Class
