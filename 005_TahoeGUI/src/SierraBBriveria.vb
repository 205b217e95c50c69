Public Class SierraBBriveria
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    Private FormLoaded As Boolean = False
    Public WithEvents RegisterUpdate As MainForm = frmMain

    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0

    '-----------------------------------------------------------------------------------
    'RegisterUpdate handles reverse update by fm_DataUpdate. When a register changes in fm_DataUpdate,
    'it messages to here and updates this window as an event handler.
    '-----------------------------------------------------------------------------------
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Only the "SierraB" notification triggers a reload. Other property names are ignored.
        Select Case e.PropertyName
            Case "SierraB"
                Call RefreshForm()
        End Select
    End Sub

    Private Sub SierraB_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        If Me.Visible And FormLoaded = True Then

            'Whenever toggling visibility the selected device may have changed
            'Therefore update the register values.
            Call RefreshForm()

        End If

    End Sub

    Private Sub SierraBBriveria_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' set the padding for the layout of icon
        setIconPadding(Me.ErrorProvider1, Me.ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)
        ' The dictionary must exist before the first RefreshForm, since every lookup uses it.
        Call BuildControlDictionary()

        ' clear the GUI and then load it with values.
        RefreshForm()

        tmrErrorProvider.Start()
        ' Set last, so VisibleChanged cannot refresh before the dictionary is built.
        FormLoaded = True
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' WS_EX_COMPOSITED : 
            ' Paints all descendants of a window in bottom-to-top painting order using double-buffering. 
            ' This cannot be used if the window has a class style of either CS_OWNDC or CS_CLASSDC. 
            ' This style is not supported in Windows 2000. 
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso _
            e.CloseReason <> CloseReason.ApplicationExitCall AndAlso _
            e.CloseReason <> CloseReason.FormOwnerClosing Then
            ' Closing from the user or code is cancelled and the form is hidden instead, so this
            ' instance and its handlers survive for reuse. Shutdown, application exit and owner
            ' closing still close it.
            e.Cancel = True
        End If
        ' The base call comes after Cancel is set, so FormClosing handlers see the final decision.
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click

        Me.Hide()

    End Sub

    Private Sub btnWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWrite.Click

        ' This notification also reaches RegisterUpdate_Event on this form, because RegisterUpdate
        ' is frmMain. The form therefore re-reads its controls after every write attempt,
        ' including a failed one.
        Call UpdateRegisters()

        'Inform all other registers in the program that they should reload
        frmMain.NotifyPropertyChanged("SierraB")

    End Sub

    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.Click

        Call RefreshForm()
        ' A manual read clears any earlier write error and the pending-edit asterisk.
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"

    End Sub

    '-----------------------------------------------------------------------------------
    'tmrErrorProvider_Tick handles the detection of errors in the form when
    'the tmrErrorProvider timer ticks. See FM_MAIN for a detailed explanation.
    '-----------------------------------------------------------------------------------
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick

        ' The timer is stopped for the whole check and restarted at the end, so the next tick
        ' comes 500 ms after this one finishes. An exception before the restart leaves the timer
        ' stopped.
        tmrErrorProvider.Stop()

        ' UpdateRegisters writes to these copies, so a write targets the device seen at the last
        ' tick or refresh.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        'Update the window title
        If SelectedDeviceIndex <> -1 Then
            If Use8BitAddress = True Then
                ' The 7-bit address is shown doubled in 8-bit mode: 0x28 displays as 0x50. PadLeft
                ' keeps at least two hex digits.
                Me.Text = "Briveria - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Briveria - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        'If there is no device selected (the top left device dropdown menu has no item selected), then
        'disable the top-level form components.
        'Don't mess with controls inside of tabs. If that drop down box is changed, the tab will be repopulated with values.
        If (SelectedDeviceIndex = -1) Then

            ' This includes btnClose and btnHelp. The window can still be hidden through the
            ' title-bar close box.
            For Each formControl As Control In Me.Controls
                formControl.Enabled = False
            Next

            Call SetWarning(btnWrite, "Select a valid device in the Main Window.")
            Call SetWarning(btnRefresh, "Select a valid device in the Main Window.")

            'If there are no errors in the form, then check the state of comm.
        ElseIf CheckErrors() = True Then

            ' Everything is enabled first, and the two buttons are then overridden below. Swapping
            ' the order would re-enable Write.
            For Each formControl As Control In Me.Controls
                formControl.Enabled = True
            Next

            btnWrite.Enabled = False
            Call SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            ' Read stays available so the user can reload device values over the flagged inputs.
            btnRefresh.Enabled = True
            Call SetWarning(btnRefresh, Nothing)

            'If the board is online, and the selected device is online (has had comm-ok)
        ElseIf (OnLineMode = True) And (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0) Then

            ' This branch runs only in online mode, where an i2cOK of 0 means the device lost
            ' communication. Offline mode skips it, and an input error takes priority over lost
            ' communication.
            For Each formControl As Control In Me.Controls
                formControl.Enabled = True
            Next

            btnWrite.Enabled = False
            Call SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            Call SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

        Else

            'Enable/Disable top-level, non-tab controls as needed
            For Each formControl As Control In Me.Controls
                ' The type test is an exact match, so a control derived from GroupBox would be
                ' treated as a plain control. The same holds in CheckErrors, RefreshForm and
                ' UpdateRegisters.
                If formControl.GetType Is GetType(GroupBox) Then
                    Select Case formControl.Name
                        Case grpLoopA.Name
                            'This group box always stays enabled.
                            formControl.Enabled = True
                        ' A nonzero LP1_NPH_MAX means the device has a second loop. This matches
                        ' the zero test in RefreshForm.
                        Case grpLoopB.Name
                            'If the device on the other side of the screen is a 2 loop device, then we enable this screen.
                            'If it is a single loop device, then grey it out.
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_MAX) Then
                                formControl.Enabled = True
                            Else
                                formControl.Enabled = False
                            End If
                    End Select
                Else
                    formControl.Enabled = True
                End If
            Next

            Call SetWarning(btnWrite, Nothing)
            Call SetWarning(btnRefresh, Nothing)

        End If

        'Start the timer
        tmrErrorProvider.Start()

    End Sub

    '-----------------------------------------------------------------------------------
    'CheckErrors() investigates the passed control collection for any error provider warnings,
    'and if it finds them, then disables the write button. The function also iterates recursively
    'through the control collection for any panels, group boxes, or tab controls found within
    '-----------------------------------------------------------------------------------
    Private Function CheckErrors() As Boolean

        Dim formError As Boolean = False

        Dim tabError As Boolean = False

        For Each controlItem As Control In Me.Controls
            CheckErrors(controlItem, formError, tabError)
        Next

        ' tabError is only used for tab marking. The result depends on formError alone.
        Return formError

    End Function

    '-----------------------------------------------------------------------------------
    'CheckErrors(ByVal controlItem As control, ByRef formError As Boolean) checks whether
    'the provided control is a group box, tab, or other container, and then recursively
    'calls itself so that the function can populate into any other containers.
    '-----------------------------------------------------------------------------------
    Private Sub CheckErrors(ByRef controlItem As System.Windows.Forms.Control, ByRef formError As Boolean, ByRef tabError As Boolean)

        Dim controlItemType = controlItem.GetType

        If controlItemType Is GetType(TabControl) Then

            'Iterate through tab collection and add errors for each tab item.
            Dim tabItems As TabControl = CType(controlItem, TabControl)
            For Each tabItem As TabPage In tabItems.TabPages

                Dim pageError As Boolean = False
                ' Each pass resets the page Tag to 0 and sets it to 1 if any control on that page
                ' has an error.
                tabItem.Tag = 0

                For Each tabPageItem As Control In tabItem.Controls
                    Call CheckErrors(tabPageItem, formError, pageError)
                Next

                'If an error is detected in the tab, then mark the tab
                If pageError = True Then
                    tabItem.Tag = 1
                    tabError = True
                End If

            Next
        ElseIf controlItemType Is GetType(GroupBox) Then
            Dim group As GroupBox = CType(controlItem, GroupBox)
            For Each item As Control In group.Controls
                Call CheckErrors(item, formError, tabError)
            Next
        Else
            ' Only ErrorProvider1 counts. Messages shown through WarningProvider or errWriteButton
            ' never block writing, so the timer's own warning on btnWrite cannot latch the error
            ' state.
            If ErrorProvider1.GetError(controlItem).Length > 0 Then

                'Disable the write button
                tabError = True
                formError = True

            End If

        End If

    End Sub

    '-----------------------------------------------------------------------------------
    'setIconPadding sets the padding for the icon so that it is spaced nicely
    '-----------------------------------------------------------------------------------
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)

        ' Padding and alignment apply to every control present at Load, recursively. Controls
        ' added later get neither.
        For Each ctrl As Control In controls
            Provider.SetIconPadding(ctrl, 25)
            Provider.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctrl.Controls)
        Next

    End Sub

    '-----------------------------------------------------------------------------------
    'Creates a List(Of String) of error provider strings from all the controls.
    '-----------------------------------------------------------------------------------
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As System.Windows.Forms.ErrorProvider, ByVal controls As System.Windows.Forms.Control.ControlCollection, ByVal errors As List(Of String))

        Dim err As String
        ' Depth-first over all descendants. The errors list must be supplied by the caller and is
        ' appended to.
        For Each ctrl As Control In controls
            err = provider.GetError(ctrl)
            If err.Length > 0 Then
                errors.Add(err)
            End If
            ErrorProviderErrorsList(provider, ctrl.Controls, errors)
        Next

    End Sub

    '-----------------------------------------------------------------------------------
    'The next two functions are just pass-throughs for calling the ErrorProvider. It
    'is not possible to reverse-engineer the formatting of the object.property pair,
    'and that information is often lost anyways, so it is better to pass the object to
    'the error provider as the function is called.
    '-----------------------------------------------------------------------------------
    Private Function GetError(ByVal sender As Object) As String

        ' This and SetError use ErrorProvider1, the provider that CheckErrors reads. SetWarning
        ' only displays messages.
        Return ErrorProvider1.GetError(sender)

    End Function
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)

        ErrorProvider1.SetError(sender, errorString)

    End Sub

    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)

        WarningProvider.SetError(sender, warningString)

    End Sub

    '-----------------------------------------------------------------------------------
    'BuildControlDictionary creates a dictionary of .net controls and their ID values
    'contained in Register_Modules.bas.
    'The ID value will be the register name as it appears in the I2C Register Map excel
    'workbook. This yields an easily readable assignment, with the name of the register
    'listed as an argument to the Add function. This procedure establishes the default
    'values for the control.
    '-----------------------------------------------------------------------------------
    Private Sub BuildControlDictionary()
        ' Keys are control Names, matched in RefreshForm and UpdateRegisters. Loop A maps to the
        ' LP0 registers and Loop B to LP1. Add throws on a duplicate key, so this runs only once,
        ' from Load.
        ControlDictionary.Add(Me.chkLoopBEnableGamerPin.Name, SierraBRegisterModule.SierraB.LP1_GAMER_PIN_EN)
        ControlDictionary.Add(Me.nudLoopBGamerOffset.Name, SierraBRegisterModule.SierraB.LP1_GAMER_OFFSET)
        ControlDictionary.Add(Me.nudLoopBGamerVID.Name, SierraBRegisterModule.SierraB.LP1_GAMER_VID)
        ControlDictionary.Add(Me.chkLoopAEnableGamerPin.Name, SierraBRegisterModule.SierraB.LP0_GAMER_PIN_EN)
        ControlDictionary.Add(Me.nudLoopAGamerOffset.Name, SierraBRegisterModule.SierraB.LP0_GAMER_OFFSET)
        ControlDictionary.Add(Me.nudLoopAGamerVID.Name, SierraBRegisterModule.SierraB.LP0_GAMER_VID)
    End Sub

    'The following three procedures just set appropriate error flags, and set
    'the default value to remind the user to press "Write to device"
    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim strOut As String = ""

        Dim cbo As ComboBox = CType(sender, ComboBox)
        If cbo.SelectedIndex = -1 Then
            strOut = "Select a valid item."
        Else
            strOut = ""
        End If

        Call SetError(cbo, strOut)
        strOut = ""
        btnWrite.Text = "Write to device*"

    End Sub
    Private Sub nud_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopBGamerVID.ValueChanged _
        , nudLoopBGamerOffset.ValueChanged, nudLoopAGamerVID.ValueChanged, nudLoopAGamerOffset.ValueChanged
        btnWrite.Text = "Write to device*"
    End Sub
    Private Sub nud_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopBGamerVID.Leave _
        , nudLoopBGamerOffset.Leave, nudLoopAGamerVID.Leave, nudLoopAGamerOffset.Leave
        Dim nud As NumericUpDown = CType(sender, NumericUpDown)
        'check that the userinput number has been assigned a value for decimal places
        If nud.Controls(1).Text = "" Then
            nud.Controls(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"))
        End If
    End Sub
    Private Sub chk_CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLoopBEnableGamerPin.CheckedChanged _
        , chkLoopAEnableGamerPin.CheckedChanged
        btnWrite.Text = "Write to device*"
    End Sub

    '-----------------------------------------------------------------------------------
    'RefreshForm is called as soon as a board is connected and when the user selects
    'a different device from the drop-down menu. It refreshes all of
    'the data on the form so that it matches the data contained on the optic board
    '-----------------------------------------------------------------------------------
    Private Sub RefreshForm()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ' Any exception ends the refresh silently, and controls not yet visited keep their
        ' previous values.
        Try

            'Exit if no devices are selected
            If SelectedDeviceIndex = -1 Then
                ' With no device selected, the controls keep whatever they last showed.
                Exit Sub
            Else
                'Set the appropriate window title
                If Use8BitAddress = True Then
                    Text = "BRIVERIA - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
                Else
                    Text = "BRIVERIA - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
                End If
            End If

            'Enable or disable the second loop group based on whether the connected device has 2 loops.
            '(or whether we are in offline mode and the emulated board has 2 loops.
            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_MAX) = 0 Then
                'Disable the gamer B box
                grpLoopB.Enabled = False
            Else
                'Enable the gamer B box
                grpLoopB.Enabled = True
            End If

            'Iterate through controls on the form.
            For Each formControl As Control In Me.Controls
                'format the right-hand-menu part of the screen
                RefreshForm(formControl)
            Next

        Catch ex As Exception

        End Try

    End Sub

    '-----------------------------------------------------------------------------------
    'RefreshForm( byref controlItem as mainTabControl) is called recursively (see method
    'below).
    '-----------------------------------------------------------------------------------
    Private Sub RefreshForm(ByRef controlItem As System.Windows.Forms.Control)

        Dim newRegisterClass As RegisterClass
        Dim controlItemType = controlItem.GetType

        If controlItemType Is GetType(TabControl) Then
            'Iterate through tab collection and populate the tabs.
            Dim tabItems As TabControl = CType(controlItem, TabControl)

            For Each tabItem As TabPage In tabItems.TabPages
                For Each tabPageItem As Control In tabItem.Controls
                    'recursive calls
                    RefreshForm(tabPageItem)
                Next
            Next

        ElseIf controlItemType Is GetType(GroupBox) Then
            'Iterate through tab collection and populate the tabs.
            Dim grpItem As GroupBox = CType(controlItem, GroupBox)
            For Each groupControlItem As Control In grpItem.Controls
                'recursive calls
                RefreshForm(groupControlItem)
            Next
        Else
            'RefreshForm can operate on CheckBoxes, NumericUpDowns, ComboBoxes, and TextBoxes. Run through
            'each of these cases and pull data from the board as appropriate. Once there is a data
            'value, populate the appropriate location on the user interface.
            If controlItemType Is GetType(CheckBox) Then
                'Lookup control in dictionary
                newRegisterClass = ControlDictionary.Item(controlItem.Name)
                Dim chkBox As CheckBox = CType(controlItem, CheckBox)
                chkBox.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, newRegisterClass))
            ElseIf controlItemType Is GetType(NumericUpDown) Then
                ' Every NumericUpDown reached here must have a key in ControlDictionary, or Item
                ' throws. In RefreshForm the outer Try swallows that exception; in UpdateRegisters
                ' it reaches the button click.
                newRegisterClass = ControlDictionary.Item(controlItem.Name)
                Dim nud As NumericUpDown = CType(controlItem, NumericUpDown)
                'set appropriate NUD component boundaries
                nud.Minimum = newRegisterClass.Min
                nud.Maximum = newRegisterClass.Max
                nud.Increment = newRegisterClass.Delta
                If newRegisterClass.Signed = True Then
                    'If the NUD value is negative
                    SetValue(nud, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, newRegisterClass), newRegisterClass.Length) * newRegisterClass.Delta + newRegisterClass.Offset)
                Else
                    ' Display value = raw * Delta + Offset, the inverse of the conversion in
                    ' UpdateRegisters. With Offset 0.5, Delta 0.25 and raw 2, the box shows 1.0.
                    SetValue(nud, (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, newRegisterClass) * newRegisterClass.Delta) + newRegisterClass.Offset)
                End If
            ElseIf controlItemType Is GetType(ComboBox) Then
                'Lookup control in dictionary
                newRegisterClass = ControlDictionary.Item(controlItem.Name)
                Dim cbo As ComboBox = CType(controlItem, ComboBox)
                'Populate the combobox with a try-catch in case value is out of bounds.
                Try
                    ' SelectedIndex throws for an index outside the item list. The catch leaves
                    ' the box empty and flags it through ErrorProvider1, which then blocks
                    ' writing.
                    cbo.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, newRegisterClass)
                Catch ex As Exception
                    'Set to no selected index
                    cbo.SelectedIndex = -1
                    Call SetError(cbo, "Select a valid item")
                End Try

            ElseIf controlItemType Is GetType(TextBox) Then
                'Lookup control in dictionary and return register class
                newRegisterClass = ControlDictionary.Item(controlItem.Name)
                Dim txt As TextBox = CType(controlItem, TextBox)
                ' TextBoxes are only displayed. UpdateRegisters skips them, so edits here are
                ' never written.
                txt.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, newRegisterClass))
            End If
        End If

        'If the form is refreshed, there has been no update. If I refresh right after an update, 
        'then I am in agreement with the hardware.
        btnWrite.Text = "Write to device"

    End Sub

    '-----------------------------------------------------------------------------------
    'UpdateRegisters( byref controlItem as mainTabControl) is called recursively (see method
    'below). It finds the control in the ControlDictionary and then populates it onto the
    'commandList register list.
    '-----------------------------------------------------------------------------------
    Private Sub UpdateRegisters()
        ' 0 means success and -1 means a USB failure. Any other value is treated as an I2C bus
        ' interruption.
        Dim errWriteResult As Integer

        'Create the command list
        Dim commandList As New List(Of RegisterClass)

        'Add all of the register classes of the tab to commandList, then update the register
        'values based on the control values.
        For Each TabControl As Control In Me.Controls
            ' Controls are collected regardless of Enabled, so the Loop B registers are listed and
            ' written even while grpLoopB is greyed out.
            UpdateRegisters(TabControl, commandList)
        Next

        'Move stuff in the list onto the board
        errWriteResult = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)

        ' read again if write was successful
        If errWriteResult = 0 Then
            'See if the register was updated
            errWriteResult = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        End If

        'Add a red X with a comment based on whether errWriteResult was successful
        If errWriteResult = 0 Then
            ' An empty string clears the icon. The list is re-read only after a successful write,
            ' so a failed read-back is reported the same way as a failed write.
            errWriteButton.SetError(btnWrite, "")
        ElseIf errWriteResult = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make" & _
                                     " sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

    End Sub

    '-----------------------------------------------------------------------------------
    'UpdateRegisters( byref controlItem as mainTabControl) is called recursively (see method
    'below).
    '-----------------------------------------------------------------------------------
    Private Sub UpdateRegisters(ByRef controlItem As System.Windows.Forms.Control, ByRef commandList As List(Of RegisterClass))

        Dim newRegisterClass As RegisterClass

        If controlItem.GetType() Is GetType(TabControl) Then
            'Iterate through tab collection and update the registers.
            Dim tabItems As TabControl = CType(controlItem, TabControl)

            For Each tabItem As TabPage In tabItems.TabPages
                For Each tabPageItem As Control In tabItem.Controls
                    'recursive calls
                    UpdateRegisters(tabPageItem, commandList)
                Next
            Next

        ElseIf controlItem.GetType Is GetType(GroupBox) Then
            Dim grpBox As GroupBox = CType(controlItem, GroupBox)
            'Iterate through tab collection and update the registers.
            For Each groupControlItem As Control In grpBox.Controls
                'recursive calls
                UpdateRegisters(groupControlItem, commandList)
            Next
        Else
            'UpdateRegisters can operate on CheckBoxes, NumericUpDowns, ComboBoxes, and TextBoxes. Run through
            'each of these cases and pull data from the board as appropriate.
            If controlItem.GetType Is GetType(CheckBox) Then
                'Lookup control in dictionary and populate dictionary into commandList tracking variable
                newRegisterClass = ControlDictionary.Item(controlItem.Name)
                commandList.Add(newRegisterClass)
                'Directly update the register value
                Dim chkBox As CheckBox = CType(controlItem, CheckBox)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, newRegisterClass, Bln2Int(chkBox.Checked))
            ElseIf controlItem.GetType Is GetType(NumericUpDown) Then
                'Lookup control in dictionary and populate dictionary into commandList tracking variable
                newRegisterClass = ControlDictionary.Item(controlItem.Name)
                commandList.Add(newRegisterClass)
                'Directly update the register value
                Dim nud As NumericUpDown = CType(controlItem, NumericUpDown)
                ' Reverses the read-side scaling: raw = (display - Offset) / Delta. For example,
                ' Offset 0.5, Delta 0.25 and display 1.0 give (1.0 - 0.5) / 0.25 = 2. The Decimal
                ' result is rounded into an Integer, so a display value between steps lands on the
                ' nearest raw step.
                Dim value As Integer = (nud.Value - newRegisterClass.Offset) / newRegisterClass.Delta
                'Convert 2-byte signed to 1-byte signed
                If value < 0 Then
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, newRegisterClass, _
                                        Int2UInt(value, newRegisterClass.Length))
                Else
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, newRegisterClass, value)
                End If
            ElseIf controlItem.GetType Is GetType(ComboBox) Then
                'Lookup control in dictionary and populate dictionary into commandList tracking variable
                newRegisterClass = ControlDictionary.Item(controlItem.Name)
                commandList.Add(newRegisterClass)
                'Directly update the register value
                Dim cbo As ComboBox = CType(controlItem, ComboBox)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, newRegisterClass, cbo.SelectedIndex)
            ElseIf controlItem.GetType Is GetType(TextBox) Then
            End If

        End If
    End Sub

#Region "Documentation/Help Menu"
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(SierraBHelpDocuments.Briveria)
    End Sub
#End Region
End Class
