' Shows and edits the per-loop settings of the device selected in the main window, with Loop A
' driven by LP0 registers and Loop B by LP1 registers. Each input control is mapped by its Name to
' a RegisterClass entry. RefreshForm walks the control tree and loads register values into the
' controls, and UpdateRegisters walks the same tree to stage control values, write them and read
' them back. A timer re-runs on every tick and decides which controls are enabled and which
' warnings show, based on the selection, validation errors and link status. The form is hidden
' rather than closed, and it reloads whenever it becomes visible again or the main form raises the
' "Tahoe" property change.
Option Explicit On

Public Class TahoeBriveria
#Region "Declarations"

    'Contains all Controls in this form
    Dim ControlDictionary As New Dictionary(Of String, RegisterClass)

    ''' <summary>
    ''' Keeps VisibleChanged from calling RefreshForm until Load has built ControlDictionary.
    ''' </summary>
    Private FormLoaded As Boolean = False             ' Have we loaded this form yet?

    ''' <summary>
    ''' WithEvents is what lets RegisterUpdate_Event subscribe to the main form's PropertyChanged.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

    ''' <summary>
    ''' These are cached copies of the GlobalVariables selection, re-read on each timer tick and in
    ''' RefreshForm. UpdateRegisters writes to whichever device was cached last.
    ''' </summary>
    Dim SelectedDeviceIndex As Integer = 0    ' Keep track of the selected device
    Dim SelectedGroupIndex As Integer = 0     ' Keep track of selected group

#End Region

#Region "Form Events"

    ''' <summary>
    ''' Changes to other property names are ignored. btnWrite_Click raises "Tahoe" on
    ''' MainModule.frmMain after a write, so this handler then reloads the controls from the
    ''' read-back values.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "Tahoe" Then
            RefreshForm()
        End If
    End Sub

    Private Sub TahoeTempSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True And FormLoaded = True Then
            RefreshForm()
        End If
    End Sub

    Private Sub TahoeBriveria_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'first set up the icon paddings so that other provider messages aren't overwritten
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)

        ' Only the Write button gets this smaller padding, because errWriteButton is a separate
        ' provider from ErrorProvider1 and WarningProvider.
        errWriteButton.SetIconPadding(btnWrite, 5)

        ' This must come before RefreshForm, which looks up every input control in
        ' ControlDictionary.
        BuildControlDictionary()

        ' Update form items with register data
        RefreshForm()

        ' The tick handler stops the timer while it runs and restarts it at the end, so passes
        ' never overlap.
        tmrErrorProvider.Start()
        ' This is set only after the first RefreshForm, so VisibleChanged cannot refresh before
        ' the dictionary exists.
        FormLoaded = True

    End Sub

    Protected Overrides ReadOnly Property CreateParams() As Windows.Forms.CreateParams
        Get
            Dim myCp As Windows.Forms.CreateParams = MyBase.CreateParams
            ' WS_EX_COMPOSITED paints the window and its children double-buffered, which limits
            ' flicker while the timer toggles Enabled on many controls.
            myCp.ExStyle = myCp.ExStyle Or &H2000000 ' &H2000000 = WS_EX_COMPOSITED
            Return myCp
        End Get
    End Property


    ''' <summary>
    ''' Only closes caused by Windows shutdown, an Application.Exit call or the owner form closing
    ''' go ahead. A user close is cancelled and the form is only hidden, so its controls and
    ''' ControlDictionary survive for the next Show.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' don't let the user close the window, just hide it
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If

        ' The base call raises the FormClosing event with Cancel already decided.
        MyBase.OnFormClosing(e)

        Me.Hide()
    End Sub

#End Region

#Region "Button Events"

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        ' Update the device registers
        UpdateRegisters()
        ' This notification loops back through RegisterUpdate_Event to RefreshForm, which shows
        ' the read-back values and resets the button text from "Write*".
        MainModule.frmMain.NotifyPropertyChanged("Tahoe")
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Undo any changes made to the form
        RefreshForm()
        ' Clears any failure message left by the last UpdateRegisters.
        errWriteButton.SetError(btnWrite, String.Empty)
        btnWrite.Text = "Write"
    End Sub

    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' Stopped for the whole pass so a slow pass cannot be re-entered.
        tmrErrorProvider.Stop()

        'Check for almost every type of error that would limit user input
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If SelectedDeviceIndex = -1 Then
            ' No device is selected, so the title keeps its current address.
        ElseIf GlobalVariables.Use8BitAddress Then
            ' The 8-bit form is the 7-bit address doubled. For example, i2cAddress 36 (0x24)
            ' becomes 72, shown as "0x48". PadLeft keeps at least two digits.
            Me.Text = "Briveria - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
        Else
            Me.Text = "Briveria - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
        End If
        ' Only top-level controls are toggled. Nested controls follow the Enabled state of their
        ' container.
        If SelectedDeviceIndex = -1 Then
            'This checks if there is no device selected
            For Each ctl As Control In Me.Controls
                ctl.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        Else
            ' Inputs stay enabled so the user can correct them, but Write stays blocked until
            ' every ErrorProvider1 error is gone.
            If CheckErrors() Then
                'This checks if there is an error with any user input
                For Each ctl As Control In Me.Controls
                    ctl.Enabled = True
                Next
                btnWrite.Enabled = False
                SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
                btnRefresh.Enabled = True
                SetWarning(btnRefresh, Nothing)
            Else
                ' Both buttons are blocked only while online. In offline mode a zero i2cOK does
                ' not stop editing.
                If OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
                    'This checks if communication has been lost to the board during a read or write
                    For Each ctl As Control In Me.Controls
                        ctl.Enabled = True
                    Next
                    btnWrite.Enabled = False
                    SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
                    btnRefresh.Enabled = False
                    SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
                Else
                    ' No User Input Errors, so enable all controls and clear any existing error messages
                    For Each ctl As Control In Me.Controls
                        ' Loop A is always enabled, and Loop B only when LP1_NPH_MAX is nonzero. A
                        ' group box whose name matches neither case keeps whatever Enabled state
                        ' an earlier pass left.
                        If ctl.GetType = GetType(GroupBox) Then
                            Select Case ctl.Name
                                Case grpLoopA.Name
                                    ctl.Enabled = True
                                Case grpLoopB.Name
                                    If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX) <> 0 Then
                                        ctl.Enabled = True
                                    Else
                                        ctl.Enabled = False
                                    End If
                            End Select
                        Else
                            ctl.Enabled = True
                        End If
                    Next
                    ' Passing Nothing clears the warning icon.
                    SetWarning(btnWrite, Nothing)
                    SetWarning(btnRefresh, Nothing)
                End If
            End If
        End If
        tmrErrorProvider.Start()
    End Sub

#End Region

#Region "Control Events"

    ''' <summary>
    ''' formError comes back true if any control reached by the walk has a non-empty ErrorProvider1
    ''' message. WarningProvider messages are not counted.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim formError As Boolean = False        'Assume there are no errors to start
        Dim tabError As Boolean = False

        For Each o As Object In Me.Controls
            CheckErrors(o, formError, tabError)
        Next

        CheckErrors = formError
    End Function

    ''' <summary>
    ''' Only TabControl and GroupBox are descended into, and any other control is treated as a leaf,
    ''' so children of other containers are never checked. A group inside a tab page passes the
    ''' page's flag through, so its errors mark that page too.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim controlType As Type = controlItem.GetType


        If controlType = GetType(TabControl) Then
            Dim t As TabControl = CType(controlItem, TabControl)

            'reset the previous errors
            For Each tp As TabPage In t.TabPages()
                Dim tpHasError As Boolean = False

                ' Each page's Tag is reset on every check and ends up holding 1 if any control on
                ' the page has an error, or 0 otherwise.
                tp.Tag = 0
                For Each cTab As Control In tp.Controls
                    CheckErrors(cTab, formError, tpHasError)
                Next


                If tpHasError Then
                    tp.Tag = 1
                    tabError = True
                End If
            Next
        ElseIf controlType = GetType(GroupBox) Then
            Dim g As GroupBox = CType(controlItem, GroupBox)

            For Each c As Control In g.Controls()
                CheckErrors(c, formError, tabError)
            Next
        ElseIf Me.ErrorProvider1.GetError(controlItem).Length > 0 Then
            tabError = True
            formError = True
        End If
    End Sub

    ''' <summary>
    ''' Recurses through the Controls collection of every descendant regardless of type, putting
    ''' each control's error icon 25 pixels out on its right side.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each c As Control In controls
            Provider.SetIconPadding(c, 25)
            Provider.SetIconAlignment(c, ErrorIconAlignment.MiddleRight)
            'check for child controls and set them as well
            setIconPadding(Provider, c.Controls)
        Next

    End Sub

    ''' <summary>
    ''' Appends every non-empty message to the caller's list depth-first, with each parent before
    ''' its children. The list is not cleared first.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        Dim tmpError As String
        For Each ctl As Control In controls
            tmpError = provider.GetError(ctl)
            If tmpError.Length > 0 Then
                errors.Add(tmpError)
            End If
            ErrorProviderErrorsList(provider, ctl.Controls, errors)
        Next
    End Sub

    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    ''' <summary>
    ''' This goes to ErrorProvider1, the provider that CheckErrors reads, so any message set here
    ''' blocks Write until it is cleared with an empty string.
    ''' </summary>
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub

    ''' <summary>
    ''' Warnings go to a separate provider so that the timer's own messages never count as input
    ''' errors in CheckErrors.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(sender, warningString)
    End Sub

    ''' <summary>
    ''' Loop B controls map to LP1 registers and Loop A controls map to LP0 registers. A new input
    ''' control needs a line here or the tree walks will throw.
    ''' </summary>
    Private Sub BuildControlDictionary()
        ControlDictionary.Add(cboLoopBPowerStateType.Name, Tahoe.LP1_GAMER_PS_EN)
        ControlDictionary.Add(chkLoopBEnableGamerPin.Name, Tahoe.LP1_GAMER_PIN_EN)
        ControlDictionary.Add(nudLoopBGamerOffset.Name, Tahoe.LP1_GAMER_OFFSET)
        ControlDictionary.Add(nudLoopBGamerVID.Name, Tahoe.LP1_GAMER_VID)


        ControlDictionary.Add(cboLoopAPowerStateType.Name, Tahoe.LP0_GAMER_PS_EN)
        ControlDictionary.Add(chkLoopAEnableGamerPin.Name, Tahoe.LP0_GAMER_PIN_EN)
        ControlDictionary.Add(nudLoopAGamerOffset.Name, Tahoe.LP0_GAMER_OFFSET)
        ControlDictionary.Add(nudLoopAGamerVID.Name, Tahoe.LP0_GAMER_VID)
    End Sub

    Private Sub cbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopAPowerStateType.SelectedIndexChanged, cboLoopBPowerStateType.SelectedIndexChanged
        Dim errString As String = ""
        Dim cbo As ComboBox = CType(sender, ComboBox)

        ' An empty selection is flagged, and any valid selection clears the flag through the empty
        ' string.
        If cbo.SelectedIndex = -1 Then errString = "Select a valid item."

        SetError(cbo, errString)
        errString = ""
        ' Marks unsaved changes. This also fires while RefreshForm loads values, and RefreshForm
        ' resets the text afterwards.
        btnWrite.Text = "Write*"
    End Sub

    Private Sub nud_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopAGamerOffset.ValueChanged, nudLoopAGamerVID.ValueChanged, nudLoopBGamerOffset.ValueChanged, nudLoopBGamerVID.ValueChanged
        btnWrite.Text = "Write*"
    End Sub

    Private Sub nud_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopAGamerOffset.Leave, nudLoopAGamerVID.Leave, nudLoopBGamerOffset.Leave, nudLoopBGamerVID.Leave
        'When the NUD loses focus, make sure the text is updated
        With CType(sender, NumericUpDown)
            ' If the user erased the text, it is refilled from the current Value. With
            ' DecimalPlaces 2, the format is "0.".PadRight(4, "0") = "0.00", so 1.5 shows as
            ' "1.50".
            If .Controls(1).Text = "" Then
                .Controls(1).Text = Format(.Value, "0.".PadRight(.DecimalPlaces + 2, "0"c))
            End If
        End With
    End Sub

    Private Sub chk_CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLoopAEnableGamerPin.CheckedChanged, chkLoopBEnableGamerPin.CheckedChanged
        btnWrite.Text = "Write*"
    End Sub

#End Region

#Region "Form Handlers"

    Private Sub RefreshForm()
        ' This procedure will update the form with values read from the
        ' device registers.

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        ' With no device selected there is nothing to read, so the controls keep their previous
        ' contents.
        If SelectedDeviceIndex = -1 Then Exit Sub
        If GlobalVariables.Use8BitAddress Then
            Me.Text = "BRIVERIA - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
        Else
            Me.Text = "BRIVERIA - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
        End If

        ' Mirrors the timer's Loop B rule so the group is correct right after a reload, before the
        ' next tick.
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX) = 0 Then
            grpLoopB.Enabled = False
        Else
            grpLoopB.Enabled = True
        End If

        For Each ctl As Control In Me.Controls
            RefreshForm(ctl)
        Next
    End Sub

    ''' <summary>
    ''' Same traversal rules as CheckErrors. Each input control's value is read from the register
    ''' named by its dictionary entry.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        Dim r As RegisterClass
        Dim cbo As ComboBox
        Dim nud As NumericUpDown

        Dim controlType As Type = controlItem.GetType
        If controlType = GetType(TabControl) Then
            Dim t As TabControl = CType(controlItem, TabControl)

            For Each tp As TabPage In t.TabPages()
                For Each ctl As Control In tp.Controls
                    RefreshForm(ctl)
                Next
            Next
        ElseIf controlType = GetType(GroupBox) Then
            Dim g As GroupBox = CType(controlItem, GroupBox)
            For Each ctl As Control In g.Controls
                RefreshForm(ctl)
            Next
        ElseIf controlType = GetType(CheckBox) Then
            r = ControlDictionary(controlItem.Name)
            CType(controlItem, CheckBox).Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, r))
        ElseIf controlType = GetType(NumericUpDown) Then
            r = ControlDictionary(controlItem.Name)
            nud = CType(controlItem, NumericUpDown)
            ' Limits and Increment are set before the value so that the new value falls inside the
            ' range. The displayed value is raw × Delta + Offset; for example, raw 4 with Delta 5
            ' and Offset 0 shows 20. Signed fields are first passed through UInt2Int with the
            ' field's bit Length.
            nud.Minimum = r.Min
            nud.Maximum = r.Max
            nud.Increment = r.Delta
            If r.Signed Then
                'if the BitPacked variable is an Int, we need to translate it than use it
                SetValue(nud, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, r), r.Length) * r.Delta + r.Offset)
            Else
                'if the BitPacked variable is not an Int, we can use it
                SetValue(nud, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, r) * r.Delta + r.Offset)
            End If
        ElseIf controlType = GetType(ComboBox) Then
            r = ControlDictionary(controlItem.Name)
            cbo = CType(controlItem, ComboBox)
            Try
                ' The raw value is used directly as the list index. If it is out of range, the
                ' setter throws ArgumentOutOfRangeException, and the catch clears the selection
                ' and raises an error that CheckErrors then finds.
                cbo.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, r)
            Catch ex As Exception
                cbo.SelectedIndex = -1
                SetError(cbo, "Select a valid item")
            End Try
        ElseIf controlType = GetType(TextBox) Then
            'Should only use this for 8-bit registers
            r = ControlDictionary(controlItem.Name)
            CType(controlItem, TextBox).Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, r))
        End If
        ' This runs at every level of the recursion. The last call undoes the "Write*" that change
        ' handlers set while values were loading.
        btnWrite.Text = "Write"
    End Sub

    ''' <summary>
    ''' Stages every mapped control's value into its register, writes the collected list, and reads
    ''' the list back only if the write returned 0. A result of -1 is reported as a USB connection
    ''' problem, and any other nonzero result as an I2C interruption.
    ''' </summary>
    Private Sub UpdateRegisters()
        Dim result As Integer
        Dim registerList As New List(Of RegisterClass)

        For Each ctl As Control In Me.Controls
            UpdateRegisters(ctl, registerList)
        Next

        result = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, registerList)

        'now read back the values that we just wrote
        If result = 0 Then
            result = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, registerList)
        End If

        If result = 0 Then
            'Show no error if successful
            errWriteButton.SetError(btnWrite, "")
        ElseIf result = -1 Then
            'this is a timeout so set the comport error
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            'there was an error
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub

    ''' <summary>
    ''' Collects each visited RegisterClass into commandList in tree order while staging its new
    ''' value.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim r As RegisterClass
        Dim chk As CheckBox
        Dim cbo As ComboBox

        Dim controlType As Type = controlItem.GetType


        If controlType = GetType(TabControl) Then
            Dim t As TabControl = CType(controlItem, TabControl)

            For Each tp As TabPage In t.TabPages()
                For Each ctl As Control In tp.Controls
                    UpdateRegisters(ctl, commandList)
                Next
            Next
        ElseIf controlType = GetType(GroupBox) Then
            Dim g As GroupBox = CType(controlItem, GroupBox)
            For Each ctl As Control In g.Controls
                UpdateRegisters(ctl, commandList)
            Next
        ElseIf controlType = GetType(CheckBox) Then
            'Checkbox has a boolean and is displayed as a checkbox
            r = ControlDictionary(controlItem.Name)
            commandList.Add(r)
            chk = CType(controlItem, CheckBox)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, r, Bln2Int(chk.Checked))
        ElseIf controlType = GetType(NumericUpDown) Then
            Dim bitPackedValue As Integer
            r = ControlDictionary(controlItem.Name)
            commandList.Add(r)
            ' This is the inverse of RefreshForm's display formula. The quotient is rounded to the
            ' nearest Integer on assignment, with ties going to even; for example, 20 with Offset
            ' 0 and Delta 5 gives 4.
            bitPackedValue = (Convert.ToSingle(CType(controlItem, NumericUpDown).Value) - r.Offset) / r.Delta
            If bitPackedValue < 0 Then
                ' Negative raw values are packed into the field's bit Length through Int2UInt
                ' before staging.
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, r, Int2UInt(bitPackedValue, r.Length))
            Else
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, r, bitPackedValue)
            End If
        ElseIf controlType = GetType(ComboBox) Then
            'ComboBox has an index and is displayed as text
            r = ControlDictionary(controlItem.Name)
            commandList.Add(r)
            cbo = CType(controlItem, ComboBox)
            ' The selected index is stored as the raw register value, matching how RefreshForm
            ' loads it.
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, r, cbo.SelectedIndex)
        ElseIf controlType = GetType(TextBox) Then
            'Shouldn't be using a textbox anymore
        End If
    End Sub
#End Region

#Region "Help"

    Private Sub btnHelp_Click(sender As System.Object, e As System.EventArgs) Handles btnHelp.Click
        ' Opens the Briveria entry of TahoeHelpDocuments through LaunchHelpFile.
        LaunchHelpFile(TahoeHelpDocuments.Briveria)
    End Sub
#End Region
End Class
