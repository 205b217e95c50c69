''' <summary>
''' Lets the user view and edit the PMBus settings of the selected Sequoia device: output voltage,
''' margins, operation mode, startup logic and enable polarity for loop A and, when present, loop B.
''' RefreshForm reads register values through UsbCommandModule and maps each ComboBox to a
''' selection, using ControlDictionary to find the register behind a control. On Write,
''' UpdateRegisters turns the selections back into register values, sends them as one list, reads
''' them back, and raises the "Sequoia" notification on the main form so both windows reload. A
''' timer re-checks the selected device, error icons and link state every tick, enabling or
''' disabling controls and colouring tabs that hold errors. FormLoaded gates that work until Load
''' has built the dictionary and filled the controls once.
''' </summary>
Public Class SequoiaPMBusConfiguration

    ' Dictionary which maps control name to register class. Use ControlDictionary.add(control.name, registerclass) to add an item.
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)

    ''' <summary>
    ''' Set only at the end of Load, so VisibleChanged and the ComboBox change handler do nothing
    ''' while the form is first filled.
    ''' </summary>
    Private FormLoaded As Boolean = False

    ''' <summary>
    ''' Holding the main form WithEvents lets this window react to its PropertyChanged
    ''' notifications, including the one this form raises after writing.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

    ''' <summary>
    ''' Copied from GlobalVariables on each refresh and timer tick; -1 means no device is selected,
    ''' and both indices address GlobalVariables.Board.Group(...).Device(...).
    ''' </summary>
    Dim SelectedDeviceIndex As Integer = 0
    Dim SelectedGroupIndex As Integer = 0

    Private lstTabAPages As New List(Of TabPage)
    Private lstTabBPages As New List(Of TabPage)

    ''' <summary>
    ''' Reloads only for the "Sequoia" property, so changes to other device windows do not trigger
    ''' register reads here.
    ''' </summary>
    Private Sub RegisterUpdate_Event(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "Sequoia" Then
            RefreshForm()
        End If
    End Sub
    ''' <summary>
    ''' The form is hidden rather than closed, so showing it again re-reads the registers; the
    ''' FormLoaded check keeps this from running before Load has built the dictionary.
    ''' </summary>
    Private Sub SequoiaOnOffSettings_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible And FormLoaded Then

            RefreshForm()

        End If
    End Sub
    ''' <summary>
    ''' The order matters: the dictionary must exist before RefreshForm looks up controls, and the
    ''' timer starts only after the first fill, so its error checks see populated controls.
    ''' </summary>
    Private Sub SequoiaOnOffSettings_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Both providers get the same padding and right-middle alignment on every nested control,
        ' so error and warning icons sit beside the group boxes they mark.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)
        ' Owner drawing hands tab headers to TabControl_DrawItem, which shows the selected tab in
        ' bold and tabs with errors in red.
        tbcPMBus.DrawMode = TabDrawMode.OwnerDrawFixed


        BuildControlDictionary()

        RefreshForm()

        tmrErrorProvider.Start()


        FormLoaded = True
    End Sub
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            'http://stackoverflow.com/questions/2612487/how-to-fix-the-flickering-in-user-controls          
            ' Activate double buffering at the form level. All child controls will be double buffered as well.
            ' See http://msdn.microsoft.com/en-us/library/system.windows.forms.control.doublebuffered(v=vs.110).aspx
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property
    ''' <summary>
    ''' Only shutdown, application exit and owner closing may close the form; a user close is
    ''' cancelled and the form hidden, so its state and dictionary survive for the next showing.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)

        If e.CloseReason <> CloseReason.WindowsShutDown _
            AndAlso e.CloseReason <> CloseReason.ApplicationExitCall _
            AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        ' Hidden after the base handler runs, so FormClosing listeners still see the event even
        ' when the close was cancelled.
        Me.Hide()
    End Sub
    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Writing first and notifying second means listeners, this form included through
    ''' RegisterUpdate, reload from the values just written and read back.
    ''' </summary>
    Private Sub btnWrite_Click(sender As System.Object, e As System.EventArgs) Handles btnWrite.Click

        UpdateRegisters()
        frmMain.NotifyPropertyChanged("Sequoia") ' This allows us to update any related entries on the main GUI

    End Sub
    ''' <summary>
    ''' Clears any earlier write failure icon and drops the "*" mark, since the controls now match
    ''' the device again.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As System.Object, e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub
    ''' <summary>
    ''' Draws each tab header by hand: bold blue for the selected tab and red for any tab whose Tag
    ''' is above 0, where Tag is the error flag set by CheckErrors.
    ''' </summary>
    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbcPMBus.DrawItem
        Dim tabControl As TabControl = DirectCast(sender, TabControl)
        Dim tabFont As Font = tabControl.Font
        Dim brush As New SolidBrush(Color.Black)
        Dim g As Graphics = e.Graphics

        Dim tabbounds As RectangleF = tabControl.GetTabRect(e.Index)

        ' change selected tab font
        If tabControl.SelectedIndex = e.Index Then

            tabFont = New Font(tabFont, FontStyle.Bold)
            brush.Dispose()
            brush = New SolidBrush(Color.Blue)
        Else
            tabFont = New Font(tabFont, FontStyle.Regular)
        End If


        ' change tab color if error exists
        If tabControl.TabPages(e.Index).Tag > 0 Then
            ' Red overrides the blue of the selected tab, so a selected tab with errors is also
            ' drawn red.
            brush.Dispose()
            brush = New SolidBrush(Color.Red)
        End If


        Dim strFormat As New StringFormat()
        strFormat.Alignment = StringAlignment.Center
        strFormat.LineAlignment = StringAlignment.Center

        g.DrawString(tabControl.TabPages(e.Index).Text, tabFont, brush, tabbounds, strFormat)

        ' Font, brush and format are created on every draw call, so each is released here to avoid
        ' leaking GDI objects.
        strFormat.Dispose()
        tabFont.Dispose()
        brush.Dispose()

    End Sub
    ''' <summary>
    ''' Runs all the periodic checks: it updates the title with the device address, decides which
    ''' controls are enabled, and sets warnings that explain why writing is blocked.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(sender As System.Object, e As System.EventArgs) Handles tmrErrorProvider.Tick
        'Stop the timer
        'This keeps us from entering the tick function again until Provider is done working
        tmrErrorProvider.Stop()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ' The 8-bit form doubles the stored address, for example 0x30 shows as 0x60; PadLeft keeps
        ' at least two hex digits, so address 5 shows as 0x05.
        If SelectedDeviceIndex <> -1 Then
            If GlobalVariables.Use8BitAddress = True Then
                Text = "PMBus Configuration - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Text = "PMBus Configuration - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        CheckWarnings()

        ' With no device there is nothing to read or write, so every top-level control, the tabs
        ' included, is disabled and both buttons carry the same hint.
        If SelectedDeviceIndex = -1 Then

            ' No device is selected
            ' Disable all Form controls
            For Each c As Control In Me.Controls

                c.Enabled = False

            Next

            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")

        Else

            ' Check for error and disable 'write to device' button
            If CheckErrors() Then

                ' Enable Form Controls
                For Each c As Control In Me.Controls
                    c.Enabled = True

                Next


                ' Form errors take priority over the link check: the user can still edit and
                ' refresh, but writing stays blocked until every red X is cleared.
                btnWrite.Enabled = False
                SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
                btnRefresh.Enabled = True
                SetWarning(btnRefresh, Nothing)

            ElseIf GlobalVariables.OnLineMode And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then

                ' Enable Form Controls
                For Each c As Control In Me.Controls
                    c.Enabled = True

                Next

                ' In online mode, a device whose i2cOK is 0 blocks both write and refresh, because
                ' either would need the bus; the controls stay editable.
                btnWrite.Enabled = False
                SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
                btnRefresh.Enabled = False
                SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

            Else

                ' Enable Form Controls
                For Each c As Control In Me.Controls
                    c.Enabled = True

                Next

                ' Enable and clear pop-up warning for 'write to device' button
                SetWarning(btnWrite, Nothing)
                SetWarning(btnRefresh, Nothing)

            End If
        End If

        ' Redraws TabPages (To delete # of faults)
        tbcPMBus.Refresh()

        ' Restarted only after all the work, so a slow tick can never overlap the next one.
        tmrErrorProvider.Start()
    End Sub
    ''' <summary>
    ''' Returns True if any control under any tab holds ErrorProvider1 text, and sets each tab's Tag
    ''' to 1 if it has an error or 0 if not, for the red drawing in TabControl_DrawItem.
    ''' </summary>
    Private Function CheckErrors() As Boolean

        Dim haserror As Boolean = False
        Dim tabError As Boolean = False

        For Each myTab As TabPage In tbcPMBus.TabPages
            myTab.Tag = 0 ' reset number of errors
            For Each c As Control In myTab.Controls
                CheckErrors(c, haserror, tabError)
                ' The flag is cleared after each control so that one error marks only its own tab,
                ' while haserror keeps building up across all tabs.
                If tabError Then myTab.Tag = 1
                tabError = False
            Next
        Next
        Return haserror

    End Function
    ''' <summary>
    ''' Walks nested TabControls and GroupBoxes; any other control counts as an error when
    ''' ErrorProvider1 has non-empty text for it, and this raises both the tab flag and the form
    ''' flag through ByRef.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)

        Dim controlType As Type = controlItem.GetType

        ' A nested TabControl gets its own per-page flags, and if any of its pages has an error
        ' the outer tab is marked too.
        If controlType = GetType(TabControl) Then

            For Each Tab As TabPage In DirectCast(controlItem, TabControl).TabPages

                Dim hasError As Boolean = False

                Tab.Tag = 0  'reset number of errors

                For Each item As Control In Tab.Controls
                    CheckErrors(item, formError, hasError)
                Next

                If hasError Then
                    Tab.Tag = 1 'set tab.tag > 0 because group has error: needs to be made red
                    tabError = True
                End If

            Next

        ElseIf controlType = GetType(GroupBox) Then

            For Each item As Control In DirectCast(controlItem, GroupBox).Controls
                CheckErrors(item, formError, tabError)
            Next

        ElseIf ErrorProvider1.GetError(controlItem).Length > 0 Then

            tabError = True
            formError = True

        End If

    End Sub
    Private Sub CheckWarnings()

    End Sub
    ''' <summary>
    ''' Recurses through every child collection, so controls inside group boxes and tab pages get
    ''' the same icon layout as top-level ones.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)

        For Each item As Control In controls

            Provider.SetIconPadding(item, 5)
            Provider.SetIconAlignment(item, ErrorIconAlignment.MiddleRight)

            setIconPadding(Provider, item.Controls)
        Next
    End Sub
    ''' <summary>
    ''' Collects the non-empty ErrorProvider text of every control in the tree, depth first, into
    ''' the list the caller passes in.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, _
                                            ByVal controls As Control.ControlCollection, _
                                            ByVal errors As List(Of String))
        Dim [error] As String
        For Each item As Control In controls
            [error] = provider.GetError(item)
            If [error].Length > 0 Then
                errors.Add([error])
            End If

            ErrorProviderErrorsList(provider, item.Controls, errors)
        Next
    End Sub
    Private Function GetError(ByVal sender As Object) As String

        Return ErrorProvider1.GetError(DirectCast(sender, Control))

    End Function
    ''' <summary>
    ''' Errors in this form are usually set on a ComboBox's Parent, so the icon marks the container
    ''' rather than the combo itself.
    ''' </summary>
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(DirectCast(sender, Control), errorString)
    End Sub
    ''' <summary>
    ''' Warnings go to a separate provider, so they never count toward CheckErrors, which reads only
    ''' ErrorProvider1.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(DirectCast(sender, Control), warningString)
    End Sub
    ''' <summary>
    ''' RefreshForm and UpdateRegisters both look up registers by control name here, so a ComboBox
    ''' that needs a register must be added.
    ''' </summary>
    Private Sub BuildControlDictionary()
        '
        ' Group Control Dictionary
        '
        ControlDictionary.Add(cboLoopAMarginHigh.Name, Sequoia.LP0_VOUT_MARGIN_HIGH)
        ControlDictionary.Add(cboLoopAMarginLow.Name, Sequoia.LP0_VOUT_MARGIN_LOW)
        ControlDictionary.Add(cboLoopAOperation.Name, Sequoia.LP0_OPERATION)
        ' Startup logic and enable polarity share one ON_OFF_CONFIG register; each reads and
        ' rewrites only its own bits, so the two settings do not overwrite each other.
        ControlDictionary.Add(cboLoopAStartupLogic.Name, Sequoia.LP0_ON_OFF_CONFIG)
        ControlDictionary.Add(cboLoopAVrenPolarity.Name, Sequoia.LP0_ON_OFF_CONFIG)
        ControlDictionary.Add(cboLoopAVoutCommand.Name, Sequoia.LP0_VOUT_COMMAND)

        ControlDictionary.Add(cboLoopBMarginHigh.Name, Sequoia.LP1_VOUT_MARGIN_HIGH)
        ControlDictionary.Add(cboLoopBMarginLow.Name, Sequoia.LP1_VOUT_MARGIN_LOW)
        ControlDictionary.Add(cboLoopBOperation.Name, Sequoia.LP1_OPERATION)
        ControlDictionary.Add(cboLoopBStartupLogic.Name, Sequoia.LP1_ON_OFF_CONFIG)
        ControlDictionary.Add(cboLoopBVrenPolarity.Name, Sequoia.LP1_ON_OFF_CONFIG)
        ControlDictionary.Add(cboLoopBVoutCommand.Name, Sequoia.LP1_VOUT_COMMAND)

    End Sub
    ''' <summary>
    ''' Marks the form as changed and flags a container with an empty selection; before Load has
    ''' finished it does nothing, so filling the combos in code raises no errors.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboLoopAMarginHigh.SelectedIndexChanged, _
                                                                                               cboLoopAMarginLow.SelectedIndexChanged, _
                                                                                               cboLoopAVoutCommand.SelectedIndexChanged, _
                                                                                               cboLoopAOperation.SelectedIndexChanged, _
                                                                                               cboLoopAStartupLogic.SelectedIndexChanged, _
                                                                                               cboLoopAVrenPolarity.SelectedIndexChanged, _
                                                                                               cboLoopBMarginHigh.SelectedIndexChanged, _
                                                                                               cboLoopBMarginLow.SelectedIndexChanged, _
                                                                                               cboLoopBVoutCommand.SelectedIndexChanged, _
                                                                                               cboLoopBOperation.SelectedIndexChanged, _
                                                                                               cboLoopBStartupLogic.SelectedIndexChanged, _
                                                                                               cboLoopBVrenPolarity.SelectedIndexChanged


        Dim controlItem As ComboBox = DirectCast(sender, ComboBox)
        Dim [error] As String = ""

        If FormLoaded Then
            If controlItem.SelectedIndex = -1 Then
                [error] = "Select a valid item"
            Else
                [error] = ""
            End If

            SetError(controlItem.Parent, [error])
            ' The "*" shows unwritten edits; RefreshForm and Refresh put the plain text back.
            btnWrite.Text = "Write to device*"
        End If


    End Sub
    ''' <summary>
    ''' Reloads every control from the cached register values of the selected device, and shows or
    ''' hides the loop B tab based on LP1_NPH_MAX.
    ''' </summary>
    Private Sub RefreshForm()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ' -1 means no device is selected in the main window; the timer disables the controls.
        If SelectedDeviceIndex = -1 Then Exit Sub

        If GlobalVariables.Use8BitAddress = True Then
            Text = "PMBus Configuration - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
        Else
            Text = "PMBus Configuration- 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        End If

        ' Remove Loop B Tab Page if Loop b does not exist
        If UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX) = 0 Then
            ' The page count checks keep removing and inserting idempotent: loop B is taken out
            ' only when it is present and put back at index 1 only when it is missing.
            If tbcPMBus.TabPages.Count = 2 Then tbcPMBus.TabPages.Remove(tabLoopB)
        Else
            If tbcPMBus.TabPages.Count = 1 Then tbcPMBus.TabPages.Insert(1, tabLoopB)
        End If

        ' Only the pages present are visited, so a hidden loop B is neither refreshed here nor
        ' written by UpdateRegisters.
        For Each pg As TabPage In tbcPMBus.TabPages
            For Each item As Control In pg.Controls
                RefreshForm(item)
            Next
        Next

        btnWrite.Text = "Write to device"

    End Sub
    ''' <summary>
    ''' Recurses through TabControl, GroupBox and Panel containers and sets each known ComboBox or
    ''' TextBox from its register; radio buttons, check boxes and numeric boxes are passed over.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)

        ' Any exception ends the refresh of this control's subtree without a message, and the
        ' caller moves on to the next control.
        Try

            Dim RegisterClass As RegisterClass
            Dim controlType As Type = controlItem.GetType
            Dim cb As ComboBox


            If controlType = GetType(TabControl) Then
                For Each Tab As TabPage In DirectCast(controlItem, TabControl).TabPages
                    For Each item As Control In Tab.Controls
                        RefreshForm(item)
                    Next
                Next
            ElseIf controlType = GetType(GroupBox) Then
                For Each item As Control In DirectCast(controlItem, GroupBox).Controls
                    RefreshForm(item)
                Next
            ElseIf controlType = GetType(Panel) Then
                For Each item As Control In DirectCast(controlItem, Panel).Controls
                    RefreshForm(item)
                Next
            ElseIf controlType = GetType(RadioButton) Then
            ElseIf controlType = GetType(CheckBox) Then
            ElseIf controlType = GetType(NumericUpDown) Then
            ElseIf controlType = GetType(ComboBox) Then


                ' The VID table values pick the voltage scale that PopulateVoutComboBox uses for
                ' each loop's voltage combos.
                Dim iLoopAVIDTableValue As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VID_TABLE)
                Dim iLoopBVIDTableValue As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VID_TABLE)



                Select Case controlItem.Name
                    Case cboLoopAMarginHigh.Name, cboLoopAMarginLow.Name, cboLoopAVoutCommand.Name

                        cb = DirectCast(controlItem, ComboBox)
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            RegisterClass = ControlDictionary.Item(controlItem.Name)
                            PopulateVoutComboBox(cb, iLoopAVIDTableValue)
                        End If


                    Case cboLoopBMarginHigh.Name, cboLoopBMarginLow.Name, cboLoopBVoutCommand.Name

                        cb = DirectCast(controlItem, ComboBox)
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            RegisterClass = ControlDictionary.Item(controlItem.Name)
                            PopulateVoutComboBox(cb, iLoopBVIDTableValue)
                        End If

                    Case cboLoopAOperation.Name, cboLoopBOperation.Name

                        cb = DirectCast(controlItem, ComboBox)
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            RegisterClass = ControlDictionary.Item(controlItem.Name)

                            ' Each raw OPERATION value maps to a fixed list position, and
                            ' UpdateRegisters uses the same order in reverse; for example 152
                            ' (0x98) selects index 4, and any other value leaves the combo empty
                            ' and flagged.
                            Select Case UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterClass)
                                Case 0 'Immediate Off
                                    cb.SelectedIndex = 0
                                Case 64 'Soft Off
                                    cb.SelectedIndex = 1
                                Case 128 'Output On
                                    cb.SelectedIndex = 2
                                Case 148 'Margin Low Ignore
                                    cb.SelectedIndex = 3
                                Case 152 'Margin Low
                                    cb.SelectedIndex = 4
                                Case 164 'Margin High Ignore
                                    cb.SelectedIndex = 5
                                Case 168 'Margin High
                                    cb.SelectedIndex = 6
                                Case Else
                                    cb.SelectedIndex = -1
                                    SetError(cb.Parent, "Select a valid item")
                            End Select
                        End If

                    Case cboLoopAStartupLogic.Name, cboLoopBStartupLogic.Name

                        cb = DirectCast(controlItem, ComboBox)
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            RegisterClass = ControlDictionary.Item(controlItem.Name)

                            ' Uses characters 3 to 5 of the 8-character binary string; for
                            ' example, for "00010111" the slice is "101", which selects index 1.
                            Select Case UtilityModule.Int2Bin(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterClass), 8).Substring(3, 3)
                                Case "000"
                                    cb.SelectedIndex = 0
                                Case "101"
                                    cb.SelectedIndex = 1
                                Case "110"
                                    cb.SelectedIndex = 2
                                Case "111"
                                    cb.SelectedIndex = 3
                                Case Else
                                    cb.SelectedIndex = -1
                                    SetError(cb.Parent, "Select a valid item")
                            End Select
                        End If

                    Case cboLoopAVrenPolarity.Name, cboLoopBVrenPolarity.Name

                        cb = DirectCast(controlItem, ComboBox)
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            RegisterClass = ControlDictionary.Item(controlItem.Name)
                            Dim s As String = UtilityModule.Int2Bin(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterClass), 8)
                            ' The single character at position 6 of the binary string, 0 or 1,
                            ' becomes the list index directly.
                            cb.SelectedIndex = UtilityModule.Bin2Int(s.Substring(6, 1), False)
                        End If

                    Case Else

                        Try
                            cb = DirectCast(controlItem, ComboBox)
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                RegisterClass = ControlDictionary.Item(controlItem.Name)
                                ' The raw register value is used directly as the list index; a
                                ' value past the end of the list throws, and the Catch then clears
                                ' the selection and flags the container.
                                cb.SelectedIndex = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterClass)
                            End If
                        Catch ex As Exception
                            cb.SelectedIndex = -1
                            SetError(cb.Parent, "Select a valid item")
                        End Try

                End Select


            ElseIf controlType = GetType(TextBox) Then

                Select Case controlItem.Name
                    Case txtLoopAVoutMode.Name
                        Dim LoopAValue As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VOUT_MODE)
                        ' Shows the mode register plus 32 in hex; for example, a stored 0 shows
                        ' "20" and a stored 5 shows "25".
                        txtLoopAVoutMode.Text = Hex(32 + LoopAValue)
                    Case txtLoopBVoutMode.Name
                        Dim LoopBValue As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VOUT_MODE)
                        txtLoopBVoutMode.Text = Hex(32 + LoopBValue)
                End Select

            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Converts every visible ComboBox into a register value, collects the registers touched,
    ''' writes them as one batch and reads them back if the write succeeds.
    ''' </summary>
    Private Sub UpdateRegisters()

        Dim value As Integer
        Dim RegisterCommandList As New List(Of RegisterClass)

        For Each tbp As TabPage In tbcPMBus.TabPages
            For Each item As Control In tbp.Controls
                UpdateRegisters(item, RegisterCommandList)
            Next
        Next

        ' A result of 0 means success; the read-back runs only then, and its result replaces
        ' value, so a failed read is reported like a failed write.
        value = UsbCommandModule.WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegisterCommandList)

        If value = 0 Then
            value = UsbCommandModule.ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegisterCommandList)
        End If

        ' -1 is reported as a USB problem; any other non-zero code is reported as an I2C
        ' interruption.
        If value = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf value = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has " + _
                                    "no interruption, then click the Refresh button to update the GUI.")
        End If

    End Sub
    ''' <summary>
    ''' Recurses like RefreshForm(Control) but in reverse: each known ComboBox stores its selection
    ''' in the register cache and adds the register to commandList for writing.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))

        Dim RegisterClass As RegisterClass
        Dim controlType As Type = controlItem.GetType


        If controlType = GetType(TabControl) Then
            For Each Tab As TabPage In DirectCast(controlItem, TabControl).TabPages
                For Each item As Control In Tab.Controls
                    UpdateRegisters(item, commandList)
                Next
            Next
        ElseIf controlType = GetType(GroupBox) Then
            For Each item As Control In DirectCast(controlItem, GroupBox).Controls
                UpdateRegisters(item, commandList)
            Next
        ElseIf controlType = GetType(Panel) Then
            For Each item As Control In DirectCast(controlItem, Panel).Controls
                UpdateRegisters(item, commandList)
            Next
        ElseIf controlType = GetType(RadioButton) Then
        ElseIf controlType = GetType(CheckBox) Then
        ElseIf controlType = GetType(NumericUpDown) Then
        ElseIf controlType = GetType(ComboBox) Then


            ' Indexing without ContainsKey means every ComboBox reached here must have a
            ' dictionary entry.
            RegisterClass = ControlDictionary(controlItem.Name)

            Dim cb As ComboBox = DirectCast(controlItem, ComboBox)

            Select Case controlItem.Name
                Case cboLoopAMarginHigh.Name, cboLoopAMarginLow.Name, cboLoopAVoutCommand.Name, _
                     cboLoopBMarginHigh.Name, cboLoopBMarginLow.Name, cboLoopBVoutCommand.Name


                    If ControlDictionary.ContainsKey(controlItem.Name) Then
                        RegisterClass = ControlDictionary.Item(controlItem.Name)

                        cb = DirectCast(controlItem, ComboBox)

                        ' The voltage list index is the register code itself, because
                        ' PopulateVoutComboBox adds exactly one entry per code from 0 to 255.
                        Dim val As Integer = cb.SelectedIndex

                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterClass, val)
                        commandList.Add(RegisterClass)
                        Exit Sub
                    End If

                Case cboLoopAOperation.Name, cboLoopBOperation.Name

                    ' Same order as the OPERATION mapping in RefreshForm; for example index 2
                    ' writes 0x80 (128).
                    Dim a() As Integer = {&H0, &H40, &H80, &H94, &H98, &HA4, &HA8}

                    cb = DirectCast(controlItem, ComboBox)
                    If ControlDictionary.ContainsKey(controlItem.Name) Then
                        RegisterClass = ControlDictionary.Item(controlItem.Name)
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterClass, a(cb.SelectedIndex))
                        commandList.Add(RegisterClass)
                        Exit Sub
                    End If


                Case cboLoopAStartupLogic.Name, cboLoopBStartupLogic.Name

                    Dim a() As String = {"000", "101", "110", "111"}
                    cb = DirectCast(controlItem, ComboBox)
                    If ControlDictionary.ContainsKey(controlItem.Name) Then
                        RegisterClass = ControlDictionary.Item(controlItem.Name)
                        ' Keeps characters 0 to 2 and 6 to 7 of the current value and puts the
                        ' chosen three-character pattern in positions 3 to 5.
                        Dim u As String = UtilityModule.Int2Bin(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterClass), 8)
                        u = u.Substring(0, 3) + a(cb.SelectedIndex) + u.Substring(6)
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterClass, UtilityModule.Bin2Int(u, False))
                        commandList.Add(RegisterClass)
                        Exit Sub
                    End If

                Case cboLoopAVrenPolarity.Name, cboLoopBVrenPolarity.Name

                    cb = DirectCast(controlItem, ComboBox)

                    If ControlDictionary.ContainsKey(controlItem.Name) Then
                        RegisterClass = ControlDictionary.Item(controlItem.Name)
                        ' Only character 6 is replaced with the selected 0 or 1; the rest of the
                        ' shared register is kept.
                        Dim u As String = UtilityModule.Int2Bin(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterClass), 8)
                        Dim n As String = UtilityModule.Int2Bin(cb.SelectedIndex, 1)
                        u = u.Substring(0, 6) + n + u.Substring(7)
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterClass, UtilityModule.Bin2Int(u, False))
                        commandList.Add(RegisterClass)
                        Exit Sub
                    End If
                Case Else

                    Try
                        cb = DirectCast(controlItem, ComboBox)
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            RegisterClass = ControlDictionary.Item(controlItem.Name)
                            ' Reloads the combo from the register instead of writing, so names
                            ' that reach here add nothing to the write list.
                            cb.SelectedIndex = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterClass)
                        End If
                    Catch ex As Exception
                        cb.SelectedIndex = -1
                        SetError(cb.Parent, "Select a valid item")
                    End Try

            End Select
        ElseIf controlType = GetType(TextBox) Then


        End If
    End Sub
    Private Sub btnHelp_Click(sender As System.Object, e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Fills a voltage ComboBox with 256 entries, one per register code, using the scale given by
    ''' the loop's VID table, then selects the current value and puts the result of
    ''' UtilityModule.SetValue on the parent as error text.
    ''' </summary>
    Private Sub PopulateVoutComboBox(ByRef controlItem As Control, vidTableValue As Integer)

        If controlItem.GetType = GetType(ComboBox) Then

            Dim cb As ComboBox = DirectCast(controlItem, ComboBox)

            Dim RegisterClass As RegisterClass = ControlDictionary.Item(cb.Name)
            Dim value As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterClass)

            ' Clearing first means each refresh rebuilds the list for the current VID table, so no
            ' entries from an earlier table remain.
            cb.Items.Clear()


            Select Case vidTableValue
                Case 0 '0.50v - 3.04v

                    cb.Items.Add("0.00")
                    For i = 1 To 255
                        ' Index 0 is the "0.00" entry; codes 1 to 255 give i*0.01 + 0.49, so code
                        ' 1 is 0.50 and code 255 is 3.04.
                        cb.Items.Add(Format(i * 0.01 + 0.49, "0.00"))
                    Next i
                    If cb.Enabled Then
                        SetError(cb.Parent, UtilityModule.SetValue(cb, value))
                    Else
                        SetError(cb.Parent, "")
                    End If

                Case 1 '0.250v - 1.520v
                    cb.Items.Add("0.00")
                    For i = 1 To 255
                        ' Finer 5 mV steps: code 1 is 0.250, code 255 is 1.520, with code 0 again
                        ' shown as "0.00".
                        cb.Items.Add(Format(0.245 + 0.005 * i, "0.000"))
                    Next i
                    If cb.Enabled Then
                        SetError(cb.Parent, UtilityModule.SetValue(cb, value))
                    Else
                        SetError(cb.Parent, "")
                    End If

                Case 2 '0v - 1.59375v

                    For i = 0 To 255
                        ' Linear from code 0, in 6.25 mV steps: code 255 is 1.59375, shown as
                        ' "1.594" with three decimals.
                        cb.Items.Add(Format(i * 0.00625, "0.000"))
                    Next i
                    If cb.Enabled Then
                        SetError(cb.Parent, UtilityModule.SetValue(cb, value))
                    Else
                        SetError(cb.Parent, "")
                    End If

                Case 3

                    cb.Items.Add("0.00")
                    For i = 1 To 255
                        ' Code 1 is 0.20 and code 255 is 2.74, in 10 mV steps.
                        cb.Items.Add(Format(i * 0.01 + 0.19, "0.00"))
                    Next i
                    If cb.Enabled Then
                        SetError(cb.Parent, UtilityModule.SetValue(cb, value))
                    Else
                        SetError(cb.Parent, "")
                    End If
                ' Any other VID table value leaves the list empty and flags only enabled combos,
                ' so a disabled form shows no error.
                Case Else
                    If cb.Enabled Then
                        SetError(cb.Parent, "VID Table is set to an incorrect value.")
                    Else
                        SetError(cb.Parent, "")
                    End If
            End Select


        Else

            ' Reached only if something other than a ComboBox is passed; the list is then left
            ' unchanged.
            MsgBox("PopulateVoutComboBox has been called with an invalid Control Type.")

        End If
    End Sub

    Private Sub btnHelp_Click_1(sender As Object, e As EventArgs) Handles btnHelp.Click

    End Sub
End Class
