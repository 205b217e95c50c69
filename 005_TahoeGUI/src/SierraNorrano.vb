''' <summary>
''' Window that mirrors three device register fields into two combo boxes and one numeric spinner,
''' and writes edits back to the device selected in the main form. On load it builds a
''' name-to-register map. RefreshForm then walks the control tree and reads each register into its
''' control, and UpdateRegisters walks the same tree to push control values into the registers,
''' write them and read them back. Before each pass, the selected group and device indices are
''' copied from GlobalVariables into fields. A repeating timer re-checks the selection,
''' ErrorProvider1 errors and link state to enable or disable the Write and Refresh buttons, and a
''' "Sierra" property change from the main form triggers a refresh.
''' </summary>
Public Class SierraNorrano
    ''' <summary>
    ''' Keyed by control Name; every CheckBox, NumericUpDown, ComboBox or TextBox reached by the
    ''' refresh or update walks must have an entry here, or Item throws KeyNotFoundException.
    ''' </summary>
    Dim ControlDictionary As New Dictionary(Of String, RegisterClass)

    Dim ErrorDetected As Boolean = False
    ''' <summary>
    ''' Cached copies of the global selection, refreshed by the timer and RefreshForm; -1 for the
    ''' device means nothing is selected, and the write path uses whatever values were last cached.
    ''' </summary>
    Dim SelectedDeviceIndex As Integer = 0
    Dim SelectedGroupIndex As Integer = 0

    ''' <summary>
    ''' Declared WithEvents on the main form instance so that its PropertyChanged event can be
    ''' handled below.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Only the "Sierra" name triggers a reload, which is the same name btnWrite_Click
        ' announces after a write.
        If e.PropertyName = "Sierra" Then
            Call RefreshForm()
        End If
    End Sub

    Private Sub Sierra_Power_State_Transition_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Padding must be applied before the timer starts showing icons; the recursion reaches
        ' controls nested in group boxes and tab pages.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)
        ' The map must exist before RefreshForm, because every leaf lookup goes through it; Load
        ' runs once, so the Add calls never see a duplicate key.
        Call BuildControlDictionary()
        Call RefreshForm()
        tmrErrorProvider.Start()
    End Sub
    Private Sub SierraSVID_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            ' Reloads on every show, because a hidden form may still hold values from another
            ' device or from before a write made elsewhere.
            RefreshForm()
        End If
    End Sub
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' ORs one extra extended window style bit into the parameters the base form would use.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property
    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        ' A close started by the user or by code is cancelled; Windows shutdown, application exit
        ' and owner closing go ahead. Hide runs in every case, so a cancelled close leaves the
        ' instance alive for reuse.
        If e.CloseReason <> CloseReason.WindowsShutDown And _
            e.CloseReason <> CloseReason.ApplicationExitCall And _
            e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub
    Private Sub btnWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        UpdateRegisters()
        ' Announces the change under the name that RegisterUpdate_Event listens for, so this form
        ' and any other listener can reload.
        frmMain.NotifyPropertyChanged("Sierra")
    End Sub
    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Call RefreshForm()
        ' Clears the result icon of the last write and the asterisk that marks unsaved edits,
        ' because the controls now show device values again.
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' The timer is stopped while this handler runs and restarted at its end, so the next
        ' interval counts from when the checks finish.
        tmrErrorProvider.Stop()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If SelectedDeviceIndex <> -1 Then
            If GlobalVariables.Use8BitAddress Then
                ' In 8-bit mode the 7-bit address is doubled, so 0x20 shows as "0x40". PadLeft
                ' keeps two digits, so address 5 shows as "0x05".
                Me.Text = "Norrano - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Norrano - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        ' The branches are checked in priority order: no device, then validation errors, then lost
        ' communication, then normal. Only the first match applies.
        If SelectedDeviceIndex = -1 Then
            For Each Control As Control In Me.Controls
                Control.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() Then
            For Each Control As Control In Me.Controls
                Control.Enabled = True
            Next
            ' All controls stay editable so the user can correct the marked items, but writing is
            ' blocked while any error icon is set.
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)
        ElseIf (GlobalVariables.OnLineMode And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0) Then
            For Each Control As Control In Me.Controls
                Control.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            For Each Control As Control In Me.Controls
                Control.Enabled = True
            Next
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If
        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' Walks all top-level controls and reports True if any control reachable through tab pages and
    ''' group boxes carries an ErrorProvider1 message.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim formError As Boolean = False
        Dim tabError As Boolean = False

        For Each Control As Control In Me.Controls
            Call CheckErrors(Control, formError, tabError)
        Next

        If Not formError Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Recurses through TabControl pages and GroupBox children; leaf controls count as errors when
    ''' ErrorProvider1 holds a non-empty message for them.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim controlType As Type = controlItem.GetType
        Dim tabControlItem As TabControl
        Dim tabPageItem As TabPage
        Dim anyTabError As Boolean

        If controlType Is GetType(TabControl) Then
            tabControlItem = controlItem
            For Each tabPageItem In tabControlItem.TabPages
                ' Each page gets its own flag, and its Tag is reset to 0 and then set to 1 only if
                ' one of its controls has an error. The caller's tabError is raised as well.
                anyTabError = False
                tabPageItem.Tag = 0
                For Each Control As Control In tabPageItem.Controls
                    Call CheckErrors(Control, formError, anyTabError)
                Next
                If anyTabError Then
                    tabPageItem.Tag = 1
                    tabError = True
                End If
            Next
        ElseIf controlType Is GetType(GroupBox) Then
            For Each Control As Control In DirectCast(controlItem, GroupBox).Controls
                Call CheckErrors(Control, formError, tabError)
            Next
        Else
            ' Type checks compare exact types, so a control derived from TabControl or GroupBox
            ' lands here and its children are not visited.
            If ErrorProvider1.GetError(controlItem).Length > 0 Then
                tabError = True
                formError = True
            End If
        End If

    End Sub
    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo30Percent.SelectedIndexChanged, cboFanFrequency.SelectedIndexChanged
        Dim cbo As ComboBox
        Dim errorString As String = ""

        cbo = DirectCast(sender, ComboBox)
        ' Messages are cleared first, so the only error left on this combo box is the one decided
        ' below.
        ClearMessages(Me, True)

        ' SelectedIndex is -1 when nothing is chosen, including when RefreshForm could not map a
        ' register value to an item; the resulting error is what the timer uses to block writing.
        If cbo.SelectedIndex = -1 Then
            errorString = "Select a valid item"
        Else
            errorString = ""
        End If
        SetError(cbo, errorString)
        errorString = ""
        ' The trailing asterisk marks edits that have not been written yet; RefreshForm and
        ' btnRefresh_Click remove it.
        btnWrite.Text = "Write to device*"
    End Sub
    Private Sub nud_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudMaxCurrent.ValueChanged
        btnWrite.Text = "Write to device*"
    End Sub
    Private Sub nud_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudMaxCurrent.Leave
        Dim nud As NumericUpDown = CType(sender, NumericUpDown)
        ' If the spinner's text part was left empty, it is refilled with the current Value. For
        ' example, DecimalPlaces = 2 pads "0." to "0.00", so 1.5 displays as "1.50".
        If nud.Controls.Item(1).Text = "" Then
            nud.Controls.Item(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"))
        End If
    End Sub
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each childCtl As Control In controls
            Provider.SetIconPadding(childCtl, 25)
            Provider.SetIconAlignment(childCtl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, childCtl.Controls)
        Next
    End Sub
    ''' <summary>
    ''' Clears both the error and the warning for the given control, then pumps pending window
    ''' messages before handling the children.
    ''' </summary>
    Private Sub ClearMessages(ByRef targetControl As Control, Optional ByVal clearChildren As Boolean = False)

        SetError(targetControl, "")
        SetWarning(targetControl, "")

        Application.DoEvents()
        If clearChildren AndAlso targetControl.HasChildren Then
            For Each childControl As Control In targetControl.Controls
                ClearMessages(targetControl)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Depth-first collection of every non-empty ErrorProvider message under the given controls,
    ''' appended to the caller's list in visit order.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        Dim error1 As String
        For Each childCTL As Control In controls
            error1 = provider.GetError(childCTL)
            If error1.Length > 0 Then
                errors.Add(error1)
            End If
            ErrorProviderErrorsList(provider, childCTL.Controls, errors)
        Next
    End Sub
    ''' <summary>
    ''' Thin wrappers that cast the sender to Control, so event handlers can pass their sender
    ''' straight through.
    ''' </summary>
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(CType(sender, Control))
    End Function
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(CType(sender, Control), errorString)
    End Sub
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
    End Sub
    Private Sub BuildControlDictionary()
        ControlDictionary.Add(cboFanFrequency.Name, SierraRegisterModule.Sierra.GIG_PWM_FAN_SEL)
        ControlDictionary.Add(cbo30Percent.Name, SierraRegisterModule.Sierra.GIG_PWM_FAN_SS_EN)
        ControlDictionary.Add(nudMaxCurrent.Name, SierraRegisterModule.Sierra.GIG_PWM_FAN_IMAX)
    End Sub
    ''' <summary>
    ''' Exits early when no device is selected and leaves the controls showing their previous
    ''' values. Otherwise it updates the title and reloads every mapped control.
    ''' </summary>
    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If SelectedDeviceIndex = -1 Then
            Exit Sub
        End If
        If GlobalVariables.Use8BitAddress Then
            Me.Text = "Norrano - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
        Else
            Me.Text = "Norrano - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        End If

        For Each Control As Control In Me.Controls
            RefreshForm(Control)
        Next
    End Sub
    ''' <summary>
    ''' Leaf conversion uses the register's Min, Max, Delta and Offset. For example, with Delta 0.5
    ''' and Offset 1, a raw value of 4 is shown as 4 * 0.5 + 1 = 3.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        Dim reg As RegisterClass
        Dim cboItem As ComboBox
        Dim nudItem As NumericUpDown

        Dim controlType As Type = controlItem.GetType

        If controlType Is GetType(TabControl) Then
            Dim tabControlItem As TabControl
            Dim tabPageItem As TabPage

            tabControlItem = controlItem

            For Each tabPageItem In tabControlItem.TabPages
                For Each Control As Control In tabPageItem.Controls
                    RefreshForm(Control)
                Next
            Next
        ElseIf controlType Is GetType(GroupBox) Then
            For Each childControl As Control In DirectCast(controlItem, GroupBox).Controls
                RefreshForm(childControl)
            Next
        ElseIf controlType Is GetType(CheckBox) Then

            Dim strErr As String = controlItem.Name
            reg = ControlDictionary.Item(controlItem.Name)
            DirectCast(controlItem, CheckBox).Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))
        ElseIf controlType Is GetType(NumericUpDown) Then
            reg = ControlDictionary.Item(controlItem.Name)
            nudItem = CType(controlItem, NumericUpDown)
            nudItem.Minimum = reg.Min
            nudItem.Maximum = reg.Max
            nudItem.Increment = reg.Delta
            If reg.Signed Then
                ' Signed fields pass the raw value and the register Length through UInt2Int before
                ' scaling; the write path mirrors this with Int2UInt for negative results.
                SetValue(nudItem, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), reg.Length) * reg.Delta + reg.Offset)
            Else
                SetValue(nudItem, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta + reg.Offset)
            End If
        ElseIf controlType Is GetType(ComboBox) Then
            reg = ControlDictionary.Item(controlItem.Name)
            cboItem = CType(controlItem, ComboBox)
            Try
                ' The raw register value is used directly as the item index. A value with no
                ' matching item throws, and the handler then clears the selection and sets the
                ' error that blocks writing.
                cboItem.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
            Catch ex As Exception
                cboItem.SelectedIndex = -1
                SetError(cboItem, "Select a valid item")
            End Try
        ElseIf controlType Is GetType(TextBox) Then
            reg = ControlDictionary.Item(controlItem.Name)
            DirectCast(controlItem, TextBox).Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))
        End If

        ' Setting SelectedIndex fires cbo_SelectedIndexChanged, which adds the asterisk, so it is
        ' cleared again here after each control is loaded.
        btnWrite.Text = "Write to device"

    End Sub
    Private Sub UpdateRegisters()
        ' When user clicks the Write Button, then this function will update
        ' the internal register classes (scripting variables) based on the selections
        ' in the GUI. The `ControlDictionary` shows the mapping between
        ' Controls in the GUI and the RegisterClass in the script.

        Dim commandList As New List(Of RegisterClass)
        Dim returnCode As Integer

        For Each Control As Control In Me.Controls
            UpdateRegisters(Control, commandList)
        Next

        ' commandList holds the registers in the order the control walk reached them, and the same
        ' list is written and then read back.
        returnCode = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)

        ' The read-back runs only after a successful write. Its return code replaces the write
        ' code, so a failed read-back is also reported on the Write button.
        If returnCode = 0 Then
            ' Success; Refresh Registers from device
            returnCode = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        End If

        ' 0 clears the icon, -1 points to the USB link, and any other code is reported as an I2C
        ' bus interruption.
        Select Case returnCode
            Case 0
                errWriteButton.SetError(btnWrite, "")
            Case -1
                errWriteButton.SetError(btnWrite, "Check USB cable connections.")
            Case Else
                errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End Select
    End Sub
    ''' <summary>
    ''' Mirrors RefreshForm: it walks the same tree, adds each mapped register to the list and
    ''' stores the control's value in that register's internal copy without writing to the device.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim reg As RegisterClass
        Dim newValue As Integer
        Dim checkBoxItem As CheckBox
        Dim cboItem As ComboBox

        Dim controlType As Type = controlItem.GetType

        If controlType Is GetType(TabControl) Then
            Dim tabControlItem As TabControl
            Dim tabPageItem As TabPage
            tabControlItem = controlItem
            For Each tabPageItem In tabControlItem.TabPages
                For Each Control As Control In tabPageItem.Controls
                    Call UpdateRegisters(Control, commandList)
                Next
            Next
        ElseIf controlType Is GetType(GroupBox) Then
            For Each childControl As Control In DirectCast(controlItem, GroupBox).Controls
                Call UpdateRegisters(childControl, commandList)
            Next

        ElseIf controlType Is GetType(CheckBox) Then
            Dim strErr As String = controlItem.Name
            reg = ControlDictionary.Item(controlItem.Name)
            commandList.Add(reg)
            checkBoxItem = DirectCast(controlItem, CheckBox)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Bln2Int(checkBoxItem.Checked))
        ElseIf controlType Is GetType(NumericUpDown) Then
            reg = ControlDictionary.Item(controlItem.Name)
            commandList.Add(reg)
            ' Inverts the display scaling. For example, with Offset 1 and Delta 0.5, a spinner
            ' value of 3 gives (3 - 1) / 0.5 = 4. Math.Round rounds halves to even, so 2.5 steps
            ' become 2.
            newValue = CType(Math.Round((Convert.ToSingle(DirectCast(controlItem, NumericUpDown).Value) - reg.Offset) / reg.Delta), Integer)
            If newValue < 0 Then
                ' Negative results go through Int2UInt with the register Length so they fit the
                ' field. Non-negative values are stored unchanged.
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Int2UInt(newValue, reg.Length))
            Else
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, newValue)
            End If
        ElseIf controlType Is GetType(ComboBox) Then
            reg = ControlDictionary.Item(controlItem.Name)
            commandList.Add(reg)
            cboItem = DirectCast(controlItem, ComboBox)
            ' The item index is stored as the register value, matching how RefreshForm maps the
            ' value back to SelectedIndex.
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, cboItem.SelectedIndex)

        ElseIf controlType Is GetType(TextBox) Then

        End If

    End Sub
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        LaunchHelpFile(SierraHelpDocuments.Norrano)

    End Sub
End Class
