' Shows and edits the gamer settings of two loops, A and B, for the device picked in the main
' window, and writes them back to that device. On Load, each input control's Name is mapped to a
' register in ControlDictionary. RefreshForm and UpdateRegisters then walk the control tree and
' use that map to copy register values into the controls and back out. A timer re-checks the
' selection, validation errors and link state on each tick, and enables controls and sets warnings
' to match. The form hides rather than closes, and it reloads when the main form announces a
' "Sierra" property change or when it becomes visible again.
Imports System.Text.RegularExpressions

Public Class SierraBriveria

#Region "Variables"
    ''' <summary>
    ''' Keys are control Names, not control references. Every CheckBox, NumericUpDown, ComboBox or
    ''' TextBox reached by the tree walks must have an entry, or the Item lookup throws.
    ''' </summary>
    Private ControlDictionary As Dictionary(Of String, RegisterClass) = New Dictionary(Of String, RegisterClass)
    Private FormLoaded As Boolean = False
    ''' <summary>
    ''' Bound to frmMain when the form is built, so its PropertyChanged events reach
    ''' RegisterUpdate_Event.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    ''' <summary>
    ''' Copies of the GlobalVariables selection, refreshed by the timer tick and RefreshForm;
    ''' UpdateRegisters writes to whatever they last held.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0
#End Region

#Region "Notify Property Changed"
    ''' <summary>
    ''' Reacts only to the "Sierra" property name, which btnWrite_Click also passes to the main
    ''' form, so any announcement of that name reloads this form.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "Sierra" Then
            RefreshForm()
        End If
    End Sub
    Private Sub Sierra_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' FormLoaded keeps this from running before Load has filled ControlDictionary, which the
        ' refresh needs for its lookups.
        If Me.Visible And FormLoaded Then
            RefreshForm()
        Else : End If
    End Sub

#End Region

#Region "Public Functions"

#End Region

#Region "Form Events"
    Private Sub SierraBriveria_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Padding is applied to every nested control, so error icons sit 25 pixels to the right of
        ' each field instead of on top of it.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)

        ' The dictionary must exist before RefreshForm, because RefreshForm looks up every input
        ' control by name.
        BuildControlDictionary()
        RefreshForm()
        tmrErrorProvider.Start()
        FormLoaded = True

    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' ORs one extended window style bit onto the base parameters, so the styles already
            ' set are kept.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' A user close is cancelled unless Windows is shutting down, the application is exiting,
        ' or the owner form is closing. The form is then hidden, so one instance and its
        ' dictionary are reused.
        If e.CloseReason <> System.Windows.Forms.CloseReason.WindowsShutDown AndAlso e.CloseReason <> System.Windows.Forms.CloseReason.ApplicationExitCall AndAlso e.CloseReason <> System.Windows.Forms.CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        ' Values are written first, and only then is the change announced, so listeners see the
        ' new register contents.
        UpdateRegisters()
        frmMain.NotifyPropertyChanged("Sierra")

    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        ' A manual refresh drops any earlier write failure shown on the Write button and clears
        ' the unsaved-edit asterisk.
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write"

    End Sub

#End Region

#Region "Error/Warning Providers"
    Private Sub tmrErrorProvider_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' Stopped while the check runs and restarted at the end, so the next interval counts from
        ' when this check finished.
        tmrErrorProvider.Stop()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then
            If Use8BitAddress Then
                ' In 8-bit mode the stored address is doubled before display, e.g. 0x30 shows as
                ' "0x60". PadLeft turns a single digit such as 5 into "05".
                Me.Text = "Briveria - 0x" + Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else : Me.Text = "Briveria - 0x" + Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        Else
            'Go on
        End If

        ' The branches run in priority order: no device selected, then validation errors, then a
        ' lost link in online mode, then normal operation.
        If SelectedDeviceIndex = -1 Then
            'Select Valid Device
            For Each Control As Control In Me.Controls
                ' Every top-level control is disabled, Close and Help included, until a device is
                ' chosen.
                Control.Enabled = False
            Next

            'Controls
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")

        ElseIf CheckErrors() Then 'Fix Warnings
            For Each Control As Control In Me.Controls
                ' Fields stay editable so the flagged values can be corrected, but Write stays off
                ' until CheckErrors finds no error text.
                Control.Enabled = True
            Next

            'Controls
            btnWrite.Enabled = False  'set to false for errors
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)

        ElseIf OnLineMode = True And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then ' No Errors or Warnings but can't comm
            'No errors - can't communicate
            For Each Control As Control In Me.Controls
                Control.Enabled = True
            Next

            'Controls
            btnWrite.Enabled = False  'set to false for errors
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            ' With no link, Refresh is blocked as well, since it would read from the device.
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

        Else
            For Each Control As Control In Me.Controls
                ' An exact type match, so a class derived from GroupBox goes to the Else branch
                ' and is simply enabled.
                If Control.GetType = GetType(GroupBox) Then
                    Select Case Control.Name
                        Case grpLoopA.Name
                            Control.Enabled = True

                        Case grpLoopB.Name
                            ' Loop B is usable only while the LP1_NPH_MAX register is nonzero.
                            ' RefreshForm applies the same rule.
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX) <> 0 Then
                                Control.Enabled = True
                            Else
                                Control.Enabled = False
                            End If

                    End Select
                Else
                    Control.Enabled = True
                End If
            Next

            'No Warnings and No errors
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If
        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' The function name is used as the result variable and passed ByRef. It stays False unless
    ''' some control reached by the walk carries ErrorProvider1 text.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        CheckErrors = False
        Dim TabError As Boolean = False
        For Each CurrentControlItem As Control In Me.Controls
            CheckErrors(CurrentControlItem, CheckErrors, TabError)
        Next
    End Function

    ''' <summary>
    ''' Only TabControl and GroupBox are descended into; error text on children of any other
    ''' container is not seen.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim ControlType As Type = controlItem.GetType
        If ControlType = GetType(TabControl) Then
            Dim TabControlItem As TabControl = CType(controlItem, TabControl)
            For Each CurrentTabPage As TabPage In TabControlItem.TabPages
                Dim CurrentTabError As Boolean = False
                ' Each tab page's Tag is reset to 0 and set to 1 when anything on that page has an
                ' error. This page flag is kept apart from the caller's tabError.
                CurrentTabPage.Tag = 0
                For Each HHH As Control In CurrentTabPage.Controls
                    CheckErrors(HHH, formError, CurrentTabError)
                Next HHH
                If CurrentTabError = True Then
                    CurrentTabPage.Tag = 1
                    tabError = True
                End If
            Next CurrentTabPage
        ElseIf ControlType = GetType(GroupBox) Then
            Dim CurrentBox As GroupBox = CType(controlItem, GroupBox)
            For Each HHH As Control In CurrentBox.Controls
                CheckErrors(HHH, formError, tabError)
            Next

        ElseIf ErrorProvider1.GetError(controlItem).Length > 0 Then
            tabError = True
            formError = True
        Else
        End If

    End Sub

    ''' <summary>
    ''' Recurses through every descendant, not just direct children, so nested fields get the same
    ''' icon placement.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As System.Windows.Forms.ErrorProvider, ByVal controls As System.Windows.Forms.Control.ControlCollection)
        For Each cntrl As Control In controls
            Provider.SetIconPadding(cntrl, 25)
            Provider.SetIconAlignment(cntrl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, cntrl.Controls)
        Next
    End Sub

    ''' <summary>
    ''' Collects each non-empty error string depth-first, parents before their children, into the
    ''' caller's list.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, _
    ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        For Each cntrl As Control In controls
            Dim errorStr As String = provider.GetError(cntrl)
            If errorStr.Length > 0 Then errors.Add(errorStr)
            ErrorProviderErrorsList(provider, cntrl.Controls, errors)
        Next
    End Sub

    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(CType(sender, Control))
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(CType(sender, Control), errorString)
    End Sub

    ''' <summary>
    ''' Warnings use WarningProvider, separate from ErrorProvider1. CheckErrors reads only
    ''' ErrorProvider1, so warnings never block writing.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(CType(sender, Control), warningString)
    End Sub


#End Region

#Region "Gear Functions"
    ''' <summary>
    ''' Runs once from Load; Dictionary.Add throws on a duplicate key, so a second call would fail.
    ''' The LP0 registers feed the Loop A controls and the LP1 registers feed Loop B.
    ''' </summary>
    Private Sub BuildControlDictionary()
        'Populate ControlDictionary
        ControlDictionary.Add(cboLoopBPowerStateType.Name, Sierra.LP1_GAMER_PS_EN)
        ControlDictionary.Add(chkLoopBEnableGamerPin.Name, Sierra.LP1_GAMER_PIN_EN)
        ControlDictionary.Add(nudLoopBGamerOffset.Name, Sierra.LP1_GAMER_OFFSET)
        ControlDictionary.Add(nudLoopBGamerVID.Name, Sierra.LP1_GAMER_VID)
        ControlDictionary.Add(cboLoopAPowerStateType.Name, Sierra.LP0_GAMER_PS_EN)
        ControlDictionary.Add(chkLoopAEnableGamerPin.Name, Sierra.LP0_GAMER_PIN_EN)
        ControlDictionary.Add(nudLoopAGamerOffset.Name, Sierra.LP0_GAMER_OFFSET)
        ControlDictionary.Add(nudLoopAGamerVID.Name, Sierra.LP0_GAMER_VID)


    End Sub
#End Region

#Region "GUI Change Events"
    Private Sub cbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBPowerStateType.SelectedIndexChanged, cboLoopAPowerStateType.SelectedIndexChanged
        Dim message As String = ""

        Dim cboTemp As System.Windows.Forms.ComboBox
        cboTemp = sender
        ' Index -1 means nothing is selected. The error it sets is what CheckErrors later finds to
        ' keep Write disabled.
        If cboTemp.SelectedIndex = -1 Then
            message = "Select a valid item."
        Else
            message = ""
        End If

        SetError(cboTemp, message)
        message = ""
        ' The asterisk marks unsaved edits. RefreshForm and btnRefresh_Click reset it to "Write".
        btnWrite.Text = "Write*"
    End Sub

    Private Sub nud_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBGamerVID.ValueChanged, nudLoopBGamerOffset.ValueChanged, nudLoopAGamerVID.ValueChanged, nudLoopAGamerOffset.ValueChanged
        btnWrite.Text = "Write*"
    End Sub

    Private Sub nud_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBGamerVID.Leave, nudLoopBGamerOffset.Leave, nudLoopAGamerVID.Leave, nudLoopAGamerOffset.Leave
        Dim nud As NumericUpDown = CType(sender, NumericUpDown)
        ' If the user empties the edit text, it is restored from Value on leaving. With
        ' DecimalPlaces = 2 the pattern is "0.00", so a Value of 1.5 shows "1.50".
        If nud.Controls(1).Text = "" Then
            nud.Controls(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"))
        End If
    End Sub

    Private Sub chk_CheckChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoopBEnableGamerPin.CheckedChanged, chkLoopAEnableGamerPin.CheckedChanged
        btnWrite.Text = "Write*"
    End Sub

#End Region

#Region "GUI Updates"
    ''' <summary>
    ''' Assumes a valid selected group. Returns at once while no device is selected (-1), and the
    ''' timer tick shows the warning.
    ''' </summary>
    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        ' Exits here because the register reads below index Device with the selected device index.
        If SelectedDeviceIndex = -1 Then Exit Sub

        If Use8BitAddress Then
            Me.Text = "BRIVERIA - 0x" + Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
        Else
            Me.Text = "BRIVERIA - 0x" + Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        End If

        'Refresh Buttons:
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX) = 0 Then
            grpLoopB.Enabled = False
        Else : grpLoopB.Enabled = True
        End If

        ' Each top-level control is handed to the recursive overload, which fills the leaves from
        ' register values.
        For Each currentControlItem As Control In Me.Controls
            RefreshForm(currentControlItem)
        Next

    End Sub

    Private Sub RefreshForm(ByRef controlItem As Control)
        Dim currentRegister As RegisterClass
        Dim ControlType As Type = controlItem.GetType
        If ControlType = GetType(TabControl) Then 'Go one level deeper
            Dim TabControlItem As TabControl = CType(controlItem, TabControl)
            For Each CurrentTabPage As TabPage In TabControlItem.TabPages
                For Each CurrentControlItem As Control In CurrentTabPage.Controls
                    RefreshForm(CurrentControlItem)
                Next
            Next
        ElseIf ControlType = GetType(GroupBox) Then 'Go one level deeper
            Dim CurrentBox As GroupBox = CType(controlItem, GroupBox)
            For Each CurrentControlItem As Control In CurrentBox.Controls
                RefreshForm(CurrentControlItem)
            Next

            ' Update Checkboxes
        ElseIf ControlType = GetType(CheckBox) Then
            ' Int2Bln turns the raw register value into the checked state.
            currentRegister = ControlDictionary.Item(controlItem.Name)

            Dim CheckBoxTemp As CheckBox
            CheckBoxTemp = controlItem
            CheckBoxTemp.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister))

            ' Update Numeric Up Downs
        ElseIf ControlType = GetType(NumericUpDown) Then
            currentRegister = ControlDictionary.Item(controlItem.Name)

            Dim NumericUpDownTemp As NumericUpDown
            NumericUpDownTemp = controlItem
            ' Range and step come from the register, so the box only offers values the register
            ' can hold.
            NumericUpDownTemp.Minimum = currentRegister.Min
            NumericUpDownTemp.Maximum = currentRegister.Max
            NumericUpDownTemp.Increment = currentRegister.Delta

            If currentRegister.Signed Then
                ' Displayed value = raw * Delta + Offset. For example, raw 10 with Delta 0.5 and
                ' Offset 0 shows 5.0. Signed registers go through UInt2Int with the register's
                ' Length first, so the raw bits are read as a signed number.
                SetValue(NumericUpDownTemp, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister), currentRegister.Length) * currentRegister.Delta + currentRegister.Offset)
            Else : SetValue(NumericUpDownTemp, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister) * currentRegister.Delta + currentRegister.Offset)
            End If

            ' Update Combo Boxes
        ElseIf ControlType = GetType(ComboBox) Then
            currentRegister = ControlDictionary.Item(controlItem.Name)

            Dim comboBox As ComboBox
            comboBox = controlItem
            Try
                ' The raw value is used directly as the list index. An index outside the item list
                ' throws, and the catch leaves the box empty and flagged.
                comboBox.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister)
            Catch ex As Exception
                comboBox.SelectedIndex = -1
                SetError(comboBox, "Select a valid item")
            End Try

            ' Update other widgets
        ElseIf ControlType = GetType(TextBox) Then
            currentRegister = ControlDictionary.Item(controlItem.Name)
            Dim TextBoxTemp As TextBox
            TextBoxTemp = controlItem
            TextBoxTemp.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister))

        End If

        ' Setting control values fires the change handlers, which add "Write*". Resetting the text
        ' after each control keeps a plain reload from showing unsaved edits.
        btnWrite.Text = "Write"

    End Sub
#End Region

#Region "Updates to the Device"

    Private Sub UpdateRegisters()
        Dim successfulExecution As Integer

        Dim commandList As New List(Of RegisterClass)
        For Each CurrentControlItem As Control In Me.Controls
            UpdateRegisters(CurrentControlItem, commandList)
        Next
        ' Writes every register gathered from the controls. It reads them back only if the write
        ' returned 0, so the stored copies match the device.
        successfulExecution = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        If successfulExecution = 0 Then
            successfulExecution = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        End If

        'Update GUI Controls if successful
        Select Case successfulExecution
            ' 0 is success, -1 means no USB link, and any other value is treated as a failure
            ' partway through the I2C transfer.
            Case 0 'Successful
                errWriteButton.SetError(btnWrite, "")
            Case -1 'unsuccessful
                errWriteButton.SetError(btnWrite, "Check USB cable connections.")
            Case Else 'unsuccessful (Address which failed)
                errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End Select
    End Sub

    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim ControlType As Type = controlItem.GetType
        Dim currentRegister As RegisterClass
        If ControlType = GetType(TabControl) Then 'Go one level deeper
            Dim TabControlItem As TabControl = CType(controlItem, TabControl)
            For Each CurrentTabPage As TabPage In TabControlItem.TabPages
                For Each CurrentControlItem As Control In CurrentTabPage.Controls
                    UpdateRegisters(CurrentControlItem, commandList)
                Next
            Next
        ElseIf ControlType = GetType(GroupBox) Then
            Dim CurrentBox As GroupBox = CType(controlItem, GroupBox)
            For Each CurrentControlItem As Control In CurrentBox.Controls
                UpdateRegisters(CurrentControlItem, commandList)
            Next

        ElseIf ControlType = GetType(CheckBox) Then
            currentRegister = ControlDictionary.Item(controlItem.Name)
            ' Each register is added to the list before its value is updated, so the list holds
            ' one entry per input control visited.
            commandList.Add(currentRegister)
            Dim CheckBoxTemp As CheckBox
            CheckBoxTemp = controlItem

            'Update Register
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister, Bln2Int(CheckBoxTemp.Checked))

        ElseIf ControlType = GetType(NumericUpDown) Then
            Dim fTemp As Integer ' Must Be integer so know when negative!
            currentRegister = ControlDictionary.Item(controlItem.Name)
            commandList.Add(currentRegister)

            ' The inverse of the refresh formula. Value 5.0 with Offset 0 and Delta 0.5 gives 10.
            ' Assigning to Integer rounds any fraction, so 2.4 becomes 2.
            fTemp = (CType((CType(controlItem, NumericUpDown).Value), Single) - currentRegister.Offset) / currentRegister.Delta
            If fTemp < 0 Then
                ' Negative results go through Int2UInt with the register's Length before they are
                ' stored.
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister, Int2UInt(fTemp, currentRegister.Length))
            Else : UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister, fTemp)
            End If

        ElseIf ControlType = GetType(ComboBox) Then
            currentRegister = ControlDictionary.Item(controlItem.Name)
            commandList.Add(currentRegister)
            Dim ComboBoxTemp As ComboBox
            ComboBoxTemp = controlItem

            ' The selected index is stored as the raw value, mirroring how RefreshForm turns the
            ' raw value back into an index.
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister, ComboBoxTemp.SelectedIndex)

        ElseIf ControlType = GetType(TextBox) Then
        End If
    End Sub


#End Region

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        ' Opens the help document for this form through the shared help launcher.
        LaunchHelpFile(SierraHelpDocuments.Briveria)
    End Sub
End Class
