Option Explicit On
Imports ChipDatabase
Imports ChipRegisters
Imports GraphLib.GraphControl
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.ComponentModel
Public Class SequoiaNorrano
    Inherits Form
    ''' <summary>
    ''' Maps a control Name to its register. Every CheckBox, NumericUpDown, ComboBox or TextBox
    ''' reached by refresh or write needs an entry, otherwise Item throws. Renaming a control breaks
    ''' the lookup.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    Dim ErrorDetected As Boolean = False
    Dim SelectedDeviceIndex As Integer = 0
    Dim SelectedGroupIndex As Integer = 0
    Public WithEvents RegisterUpdate As MainForm = frmMain
    Private Sub RegisterUpdate_Event(sender As Object, e As PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Only the "Sequoia" notification causes a refresh.
        If e.PropertyName = "Sequoia" Then
            RefreshForm()
        End If
    End Sub
    Private Sub Sequoia_Power_State_Transition_Load(sender As Object, e As EventArgs) Handles Me.Load
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)

        ' The dictionary must be built before the first refresh, because every lookup uses it. It
        ' is built only here: Add throws on a duplicate name, and the form is hidden rather than
        ' closed, so Load does not run again.
        BuildControlDictionary()
        RefreshForm()

        tmrErrorProvider.Start()
    End Sub

    Private Sub SequoiaSVID_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' The form is reused after hiding, so it re-reads the device each time it is shown.
        If Me.Visible Then RefreshForm()
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As  _
System.Windows.Forms.CreateParams
        Get
            'this is to prevent the flickering of forms 
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            ' WS_EX_COMPOSITED paints the form and its children double-buffered.
            cp.ExStyle = cp.ExStyle Or &H2000000  ' Turn on WS_EX_COMPOSITED
            Return cp
        End Get
    End Property
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' A user close is cancelled and the window is only hidden, so the instance and its
        ' dictionary live on. The form really closes only on Windows shutdown, an application exit
        ' call or when its owner closes.
        If e.CloseReason <> Windows.Forms.CloseReason.WindowsShutDown AndAlso e.CloseReason <> Windows.Forms.CloseReason.ApplicationExitCall AndAlso e.CloseReason <> Windows.Forms.CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(sender As Object, e As EventArgs) Handles btnWrite.Click
        UpdateRegisters()
        ' Raising "Sequoia" also reaches this form's own RegisterUpdate_Event, so the form is
        ' re-read from the device right after the write.
        frmMain.NotifyPropertyChanged("Sequoia")
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        RefreshForm()

        ' A refresh does not clear the write-result message by itself, so it is cleared here.
        errWriteButton.SetError(btnWrite, "") 'Clear any lingering error messages
        btnWrite.Text = "Write to device"
    End Sub

    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        'Stop the timer.  The timer is restarted at the end of this handler
        tmrErrorProvider.Stop()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If SelectedDeviceIndex <> -1 Then
            If Use8BitAddress Then
                ' The 8-bit form is the 7-bit address doubled. For example, 0x30 is shown as 0x60.
                ' PadLeft keeps two digits, so 5 shows as 05.
                Me.Text = "Norrano - 0x" & (Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"))
            Else
                Me.Text = "Norrano - 0x" & (Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"))
            End If
        End If

        ' The checks run in this order: no device, then field errors, then lost link. A field
        ' error therefore hides a lost connection until it is fixed.
        If SelectedDeviceIndex = -1 Then
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() Then
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)
        ElseIf OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = True
            Next
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If

        'Restart the timer
        tmrErrorProvider.Start()
    End Sub

    'Checks if an error is present somewhere on the form. Disables the write button if an error exists
    Private Function CheckErrors() As Boolean
        ' Tab-level results are collected but only the form-level result is returned.
        Dim ErrorOnForm As Boolean = False
        Dim ErrorOnTab As Boolean = False

        For Each itm In Me.Controls
            CheckErrors(itm, ErrorOnForm, ErrorOnTab)
        Next

        If ErrorOnForm Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Only TabControl and GroupBox are searched into. Controls inside any other container are not
    ''' checked.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        'Checks every control on the page. When a Tab_Page is encountered, its child controls are checked. This allows the error checking for a certain tab page.
        Select Case controlItem.GetType
            Case GetType(TabControl)
                With DirectCast(controlItem, TabControl)
                    For Each pg As TabPage In .TabPages
                        Dim thisTabError As Boolean = False
                        ' The tag is reset on each pass, so a page whose errors were fixed loses
                        ' its mark. 1 means the page holds an error.
                        pg.Tag = 0
                        For Each tabItem As Control In pg.Controls
                            CheckErrors(tabItem, formError, thisTabError)
                        Next
                        If thisTabError Then
                            pg.Tag = 1
                            tabError = True
                        End If
                    Next
                End With
            Case GetType(GroupBox)
                With DirectCast(controlItem, GroupBox)
                    For Each ctrl As Control In .Controls 'ctrl is the item on the current Tab_Page
                        CheckErrors(ctrl, formError, tabError)
                    Next
                End With
            Case Else
                ' Only ErrorProvider1 counts as a field error. The write-result message on
                ' errWriteButton does not block writing.
                If ErrorProvider1.GetError(controlItem).Length > 0 Then
                    tabError = True
                    formError = True
                End If
        End Select
    End Sub

    'ComboBox changed index
    Private Sub cbo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbo30Percent.SelectedIndexChanged, cboFanFrequency.SelectedIndexChanged
        ' Detect user input and handle validation and event firing manually
        Dim errMsg As String = ""

        Dim cbo As ComboBox
        cbo = sender
        ClearMessages(CType(Me, Control), True)
        ' A drop-down list cannot be cleared by the user, so -1 comes from a refresh that found an
        ' unlisted register value.
        If cbo.SelectedIndex = -1 Then
            errMsg = "Select a valid item"
        Else
            errMsg = ""
        End If

        SetError(cbo, errMsg)
        errMsg = ""

        'Changes the write button. This indicates that the data on the form hasn't been written to the device.
        btnWrite.Text = "Write to device*"
    End Sub

    'NumericUpDown changed value
    Private Sub nud_ValueChanged(sender As Object, e As EventArgs) Handles nudMaxCurrent.ValueChanged
        'Changes the write button. This indicates that the data on the form hasn't been written to the device.
        btnWrite.Text = "Write to device*"
    End Sub
    Private Sub nud_Leave(sender As Object, e As EventArgs) Handles nudMaxCurrent.Leave
        With CType(sender, NumericUpDown)
            ' Controls(1) is the text part of the NumericUpDown. If it is left empty, the current
            ' Value is written back into it, e.g. 3.5 with two decimals shows as 3.50.
            If .Controls(1).Text = "" Then
                .Controls(1).Text = Format(.Value, ("0.").PadRight(.DecimalPlaces + 2, "0"))
            End If
        End With
    End Sub

    'Build error provider icon padding
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        ' Applied to every control, including nested ones, so error icons sit 25 pixels to the
        ' right of the control.
        Dim padding As Integer = 25

        For Each ctrl As Control In controls
            Provider.SetIconPadding(ctrl, padding)
            Provider.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)

            setIconPadding(Provider, ctrl.Controls)

        Next
    End Sub
    Private Sub ClearMessages(ByRef targetControl As Control, Optional ByVal clearChildren As Boolean = False)
        SetError(targetControl, "") 'Clears any lingering errors
        SetWarning(targetControl, "")
        ' DoEvents processes pending messages here, so other handlers such as the timer tick can
        ' run in the middle of clearing.
        System.Windows.Forms.Application.DoEvents()
        If clearChildren AndAlso targetControl.HasChildren Then
            For Each child As Control In targetControl.Controls
                ClearMessages(targetControl)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Appends to the caller's list while walking all nested controls. Controls with no error are
    ''' skipped.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        'Lists all of the errors present from a specific ErrorProvider
        Dim error_String As String

        For Each ctrl As Control In controls
            error_String = provider.GetError(ctrl)
            If error_String.Length > 0 Then
                errors.Add(error_String)
            End If
            ErrorProviderErrorsList(provider, ctrl.Controls, errors)
        Next
    End Sub

    'Gets the error listed on the errorProvider
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function
    'Sets the error provider to display a message if an error exists.
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub
    'This warning is to rewarn the user of an error that has already been diplayed
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
    End Sub
    'Sets the values of the dictionary, ControlDictionary. Control_Dictionary holds each object's name along with its register.
    Private Sub BuildControlDictionary()
        ' Keys are the designer control names.
        ControlDictionary.Add(cboFanFrequency.Name, Sequoia.GIG_PWM_FAN_SEL)
        ControlDictionary.Add(cbo30Percent.Name, Sequoia.GIG_PWM_FAN_SS_EN)
        ControlDictionary.Add(nudMaxCurrent.Name, Sequoia.GIG_PWM_FAN_IMAX)
    End Sub
    'Refreshes the form with new register values
    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        Try
            ' With no device selected nothing is read, and the controls keep their last values.
            If SelectedDeviceIndex <> -1 Then
                If Use8BitAddress Then
                    Me.Text = "Norrano - 0x" & (Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"))
                Else
                    Me.Text = "Norrano - 0x" & (Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"))
                End If
                For Each ctrl As Control In Me.Controls
                    RefreshForm(ctrl)
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub RefreshForm(ByRef controlItem As Control)
        Dim nud As NumericUpDown
        Dim cbo As ComboBox
        Dim CurrentRegister As RegisterClass 'Used to choose between a CheckBox, ComboBox, Or NumericUpDown
        'Checks if the item being checked is a CheckBox, ComboBox, Or NumericUpDown. Only these three controls matter when refreshing the form. Otherwise, GroupBoxes and TabPages are checked
        Select Case controlItem.GetType
            Case GetType(TabControl)
                With DirectCast(controlItem, TabControl)
                    For Each pg As TabPage In .TabPages
                        For Each tabItem As Control In pg.Controls
                            RefreshForm(tabItem)
                        Next
                    Next
                End With
            Case GetType(GroupBox)
                With DirectCast(controlItem, GroupBox)
                    For Each ctrl As Control In .Controls 'ctrl is the item on the current TabPage
                        RefreshForm(ctrl)
                    Next
                End With
            Case GetType(CheckBox)
                Dim asdf As String = controlItem.Name
                CurrentRegister = ControlDictionary.Item(controlItem.Name)
                'Reads the value from the device
                DirectCast(controlItem, CheckBox).Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister))
            Case GetType(NumericUpDown)
                CurrentRegister = ControlDictionary.Item(controlItem.Name)
                nud = DirectCast(controlItem, NumericUpDown)
                'Sets the maximum, minimum, and increment values for later validating purposes
                nud.Minimum = CurrentRegister.Min
                nud.Maximum = CurrentRegister.Max
                nud.Increment = CurrentRegister.Delta
                If CurrentRegister.Signed Then
                    ' Displayed value = raw * Delta + Offset. For example, raw 10 with Delta 0.5
                    ' and Offset 0 shows 5. Signed fields are first converted with UInt2Int using
                    ' the register Length.
                    SetValue(nud, (UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister), CurrentRegister.Length) * CurrentRegister.Delta) + CurrentRegister.Offset)
                Else
                    SetValue(nud, (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister) * CurrentRegister.Delta) + CurrentRegister.Offset)
                End If
            Case GetType(ComboBox)
                CurrentRegister = ControlDictionary.Item(controlItem.Name)
                cbo = DirectCast(controlItem, ComboBox)
                'Sets the value of cbo
                Try
                    ' The combo index is the raw register value, so the item order in the designer
                    ' must match the register encoding. A value past the last item throws, which
                    ' is caught below and shows the error.
                    cbo.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister)
                Catch ex As Exception
                    cbo.SelectedIndex = -1 'Sets index to -1 when an exception occurs.
                    SetError(cbo, "Select a valid item")

                End Try
            Case GetType(TextBox)
                CurrentRegister = ControlDictionary.Item(controlItem.Name)
                'Reads the value from the device
                DirectCast(controlItem, TextBox).Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister))
        End Select
        ' This runs after every value assignment above, whose change handlers set the "*" on the
        ' write button, so it must stay last or a refresh would mark the form as unwritten.
        btnWrite.Text = "Write to device" 'Indicates the form has been updated with the register values.
    End Sub
    'Updates the register values in the sequoia
    Private Sub UpdateRegisters()
        ' Each register's new value is staged with UpdateRegisterValue first. The list then names
        ' the registers to send in one write.
        Dim SequoiaCommandColleciton As New List(Of RegisterClass)
        Dim data As Integer
        'Adds the register value to a list.
        For Each itm As Control In Me.Controls
            UpdateRegisters(itm, SequoiaCommandColleciton)
        Next
        'Sends the list to the interface to be sent to the device
        data = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, SequoiaCommandColleciton)


        ' Read-back only happens after a successful write. A result of 0 means success, -1 means
        ' the write failed, and any other value means the read-back failed.
        If data = 0 Then 'Checks if the write goes through 
            data = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, SequoiaCommandColleciton)
        End If
        If data = 0 Then 'If there is a successful write and read, then remove all errors andd warnings associated with the write button
            errWriteButton.SetError(btnWrite, "")
        ElseIf data = -1 Then 'Failed device write. 
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else 'Failed read back
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub
    'Gets the value of the textbox, checkbox, or combobox and adds that value to the list for updating
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim CurrentRegister As RegisterClass
        Dim codedValue As Integer
        Dim singleValue As Single
        Select Case controlItem.GetType
            Case GetType(TabControl)
                With DirectCast(controlItem, TabControl)
                    For Each pg As TabPage In .TabPages
                        For Each tabItem As Control In pg.Controls
                            UpdateRegisters(tabItem, commandList)
                        Next
                    Next
                End With
            Case GetType(GroupBox)
                With DirectCast(controlItem, GroupBox)
                    For Each ctrl As Control In .Controls 'ctrl is the item on the current TabPage
                        UpdateRegisters(ctrl, commandList)
                    Next
                End With
            Case Else
                If (controlItem.GetType = GetType(CheckBox)) Then

                    Dim asdf As String = controlItem.Name
                    CurrentRegister = ControlDictionary.Item(controlItem.Name)
                    commandList.Add(CurrentRegister)
                    Dim chk As CheckBox
                    chk = controlItem
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister, Bln2Int(chk.Checked))
                ElseIf controlItem.GetType = GetType(NumericUpDown) Then

                    CurrentRegister = ControlDictionary.Item(controlItem.Name)
                    commandList.Add(CurrentRegister)
                    singleValue = CType(controlItem, NumericUpDown).Value
                    ' This is the inverse of the refresh scaling: raw = (value - Offset) / Delta.
                    ' For example, 5 with Offset 0 and Delta 0.5 gives 10. Assigning to Integer
                    ' rounds any fraction.
                    codedValue = (singleValue - CurrentRegister.Offset) / CurrentRegister.Delta
                    ' A negative code is turned into a Length-bit unsigned field before it is
                    ' stored.
                    If codedValue < 0 Then 'Updates the register with the new value for a signed register. 
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister, Int2UInt(codedValue, CurrentRegister.Length))
                    Else
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister, codedValue)
                    End If

                ElseIf controlItem.GetType = GetType(ComboBox) Then
                    CurrentRegister = ControlDictionary.Item(controlItem.Name)
                    commandList.Add(CurrentRegister)
                    Dim cbo As ComboBox
                    cbo = controlItem

                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister, cbo.SelectedIndex)
                ElseIf controlItem.GetType = GetType(TextBox) Then

                End If
        End Select
    End Sub
    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(SequoiaHelpDocuments.Norrano)
    End Sub
End Class
