''' <summary>
''' Form for one device's fan settings. It binds three controls to register objects, fills them from
''' the board's register values, writes edited values back, and keeps its title and controls in step
''' with the device chosen in the main window. BuildControlDictionary must run before any refresh or
''' write, because those walks look every value-bearing control up by name. A repeating timer checks
''' device selection, validation errors and link state, then enables or disables the controls. A
''' "Tahoe" property-change notice from the main form, which this form also raises after writing,
''' makes every listening form reload from the board.
''' </summary>
Public Class TahoeNorrano

    ''' <summary>
    ''' Maps a control's Name to its register object. The recursive refresh and update walks index
    ''' it directly, so a checkbox, numeric, combo or text control whose name is missing here throws
    ''' KeyNotFoundException.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)

    Private ErrorDetected As Boolean = False

    ''' <summary>
    ''' Copied from GlobalVariables on each refresh and timer tick. UpdateRegisters reads these
    ''' copies without refreshing them, so a write targets the device captured at the last refresh
    ''' or tick; -1 means no device is selected.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0

    ''' <summary>
    ''' The main form's PropertyChanged event is the shared signal used to reload register views
    ''' across windows.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

    Private Sub RegisterUpdate_Event(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Other property names are ignored, so only register-related notices cause a reload from
        ' the board.
        If (e.PropertyName = "Tahoe") Then
            RefreshForm()
        End If
    End Sub

    Private Sub Tahoe_Power_State_Transition_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' scale the padding of the error icons according to the dpi of the screen
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        ' The write button has its own provider, so communication results stay separate from the
        ' per-control validation errors that CheckErrors scans.
        errWriteButton.SetIconPadding(btnWrite, 5)

        'Populate control dictionary with controls in this window
        BuildControlDictionary()

        RefreshForm()
        ' Started last so the first tick sees a form already filled and sized.
        tmrErrorProvider.Start()
    End Sub

    Private Sub TahoeSVID_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        ' A hidden form may hold stale values after writes from elsewhere, so it reloads each time
        ' it is shown.
        If (Me.Visible) Then
            RefreshForm()
        End If
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            ' WS_EX_COMPOSITED paints the window and its children off-screen together, which
            ' reduces flicker when many controls are enabled or disabled at once.
            cp.ExStyle = cp.ExStyle Or 33554432 'WS_EX_COMPOSITED 
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(e As System.Windows.Forms.FormClosingEventArgs)
        ' Override method to handle close button to hide form and not allow it to be closed
        If (e.CloseReason <> CloseReason.WindowsShutDown) AndAlso (e.CloseReason <> CloseReason.ApplicationExitCall) AndAlso (e.CloseReason <> CloseReason.FormOwnerClosing) Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)

        ' Runs for every close reason, so the window disappears even when the close goes ahead.
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub
    Private Sub btnWrite_Click(sender As System.Object, e As System.EventArgs) Handles btnWrite.Click
        UpdateRegisters()
        ' Raising "Tahoe" sends RegisterUpdate_Event back to this form as well. It reloads the
        ' controls from the read-back values and clears the "*" mark from the button text.
        frmMain.NotifyPropertyChanged("Tahoe")
    End Sub

    Private Sub btnRefresh_Click(sender As System.Object, e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        ' Clears any earlier communication error and the pending-changes mark, since the controls
        ' now match the board again.
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' The timer is stopped while the handler runs and restarted at the end, so a slow pass
        ' cannot overlap the next tick.
        tmrErrorProvider.Stop()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex

        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then
            ' In 8-bit mode the 7-bit I2C address is shifted left by one. For example, 0x2A shows
            ' as 0x54, and PadLeft turns a single digit such as 5 into "05".
            If Use8BitAddress Then
                Me.Text = "Norrano - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Norrano - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        ' The branches are checked in order. No device disables everything; validation errors
        ' block only Write; a lost link in online mode blocks Write and Refresh; otherwise
        ' everything is enabled.
        If SelectedDeviceIndex = -1 Then
            For Each c As Control In Me.Controls
                c.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() Then
            For Each c As Control In Me.Controls
                c.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, vbNullString)
        ElseIf OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
            For Each c As Control In Me.Controls
                c.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            For Each c As Control In Me.Controls
                c.Enabled = True
            Next
            SetWarning(btnWrite, vbNullString)
            SetWarning(btnRefresh, vbNullString)
        End If
        tmrErrorProvider.Start()
    End Sub

    Private Function CheckErrors() As Boolean
        Dim formError As Boolean
        Dim tabError As Boolean

        formError = False
        tabError = False

        ' Only formError decides the result. The tab flag just marks pages through their Tag.
        For Each c As Control In Me.Controls
            CheckErrors(c, formError, tabError)
        Next

        If formError Then
            CheckErrors = True
        Else
            CheckErrors = False
        End If
    End Function
    ''' <summary>
    ''' Walks tab pages and group boxes recursively. A leaf control counts as an error when
    ''' ErrorProvider1 has a non-empty message on it.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim ThisType As Type = controlItem.GetType()
        Dim CurrentTab As TabControl
        Dim groupbox As GroupBox

        If ThisType Is GetType(TabControl) Then
            CurrentTab = controlItem
            For Each p As TabPage In CurrentTab.TabPages
                ' Each page gets its own flag, so Tag ends as 1 only on pages that hold an error
                ' and is reset to 0 otherwise. The outer tabError is set if any page has one.
                Dim tabTabError As Boolean = False
                p.Tag = 0
                For Each tabItem As Control In p.Controls
                    CheckErrors(tabItem, formError, tabTabError)
                Next
                If tabTabError Then
                    p.Tag = 1
                    tabError = True
                End If
            Next
        ElseIf ThisType Is GetType(GroupBox) Then
            groupbox = controlItem
            For Each c As Control In groupbox.Controls
                CheckErrors(c, formError, tabError)
            Next
        ElseIf Not ErrorProvider1.GetError(controlItem).Length = 0 Then
            tabError = True
            formError = True
        End If
    End Sub

    Private Sub cbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo30Percent.SelectedIndexChanged, cboFanFrequency.SelectedIndexChanged
        Dim cboErrString As String = ""
        Dim cbo As ComboBox = sender

        ' Validation messages are cleared before this combo is checked again.
        ClearMessages(Me, True)

        ' SelectedIndex is -1 when nothing is chosen, either by the user or after RefreshForm
        ' could not map a register value to an item.
        If cbo.SelectedIndex = -1 Then
            cboErrString = "Select a valid item"
        Else
            cboErrString = ""
        End If

        SetError(cbo, cboErrString)

        cboErrString = ""

        ' The trailing "*" marks unwritten edits. RefreshForm and the Refresh button restore the
        ' plain text.
        btnWrite.Text = "Write to device" & "" & "*"
    End Sub

    Private Sub nud_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudMaxCurrent.ValueChanged
        btnWrite.Text = "Write to device" & "" & "*"
    End Sub
    Private Sub nud_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudMaxCurrent.Leave
        Dim nud As NumericUpDown = sender

        ' Format the displayed value to the correct number of decimal places.
        If nud.Controls.Item(1).Text = vbNullString Then
            nud.Controls.Item(1).Text = Format((nud.Value), "0.".PadRight(nud.DecimalPlaces + 2, "0"c))
        End If
    End Sub

#Region "Error Provider Handling"
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As System.Windows.Forms.Control.ControlCollection)
        ' Sets the error icon padding to make sure it's not on top of the control
        ' Also sets the alignment of the icon to middle right
        For Each c As System.Windows.Forms.Control In controls
            ' 25 pixels pushes the icon clear of the control's right edge, and the call recurses
            ' so nested children get the same placement.
            Provider.SetIconPadding(c, 25)
            Provider.SetIconAlignment(c, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, c.Controls)
        Next
    End Sub

    Private Sub ClearMessages(ByRef targetControl As Control, Optional ByVal clearChildren As Boolean = False)
        SetError(targetControl, "")
        SetWarning(targetControl, "")
        ' DoEvents lets the cleared icons repaint before further handlers run.
        System.Windows.Forms.Application.DoEvents()

        If clearChildren Then
            If targetControl.HasChildren Then
                For Each c As Control In targetControl.Controls
                    ClearMessages(targetControl)
                Next
            End If

        End If
    End Sub

    ''' <summary>
    ''' Depth-first, appending each non-empty message to the caller's list, so the list must be
    ''' created by the caller and is never cleared here.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As System.Windows.Forms.Control.ControlCollection, ByVal errors As List(Of String))
        ' Returns a list of error messages currently set to this errorprovider
        ' Typically used to determine whether to enable/disable the Close button
        For Each c As System.Windows.Forms.Control In controls
            Dim err As String = provider.GetError(c)
            If err.Length > 0 Then
                errors.Add(err)
            End If
            ErrorProviderErrorsList(provider, c.Controls, errors)
        Next
    End Sub

    Private Function GetError(ByVal sender As Object) As String
        GetError = ErrorProvider1.GetError(sender)
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub

    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
    End Sub
#End Region

    Private Sub BuildControlDictionary()
        ' This routine builds a dictionary by using the name of the GUI control as the key,
        ' and the Tahoe register object (defined in the TahoeRegisters class in TahoeRegisterModule.vb),
        ' as the value. Since dictionaries are stored in hash tables, searching for a key is very fast.
        ControlDictionary.Add(cboFanFrequency.Name, Tahoe.GIG_PWM_FAN_SEL)
        ControlDictionary.Add(cbo30Percent.Name, Tahoe.GIG_PWM_FAN_SS_EN)
        ControlDictionary.Add(nudMaxCurrent.Name, Tahoe.GIG_PWM_FAN_IMAX)
    End Sub

    Private Sub RefreshForm()
        ' This wrapper allows the same RefreshGroup function to be used even if the reg_group consists
        ' of Tabs
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex

        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        ' With no device selected the controls keep their last values; the timer handles disabling
        ' them.
        If SelectedDeviceIndex = -1 Then
            Exit Sub
        End If

        If Use8BitAddress Then
            Me.Text = "Norrano - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
        Else
            Me.Text = "Norrano - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        End If

        For Each c As Control In Me.Controls
            RefreshForm(c)
        Next
    End Sub

    ''' <summary>
    ''' Each leaf type gets its own conversion from the raw register value. Tab pages and group
    ''' boxes are only containers, and control types not listed here, such as buttons and labels,
    ''' are skipped.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        ' Recursive function which traverses through each control, nested, and refreshes the GUI with the current values from the board.

        Dim ThisType As Type = controlItem.GetType()
        Dim thisReg As RegisterClass
        Dim thisCBO As ComboBox
        Dim thisNUD As NumericUpDown
        Dim CurrentTab As TabControl
        Dim groupbox As GroupBox

        If ThisType Is GetType(TabControl) Then
            CurrentTab = controlItem
            For Each p As TabPage In CurrentTab.TabPages
                For Each c As Control In p.Controls
                    RefreshForm(c)
                Next
            Next
        ElseIf ThisType Is GetType(GroupBox) Then
            groupbox = controlItem
            For Each c As Control In groupbox.Controls
                RefreshForm(c)
            Next
        ElseIf ThisType Is GetType(CheckBox) Then
            Dim ControlName As String = controlItem.Name
            thisReg = ControlDictionary(controlItem.Name)
            ' Int2Bln turns the raw field value into the check state; UpdateRegisters reverses it
            ' with Bln2Int.
            CType(controlItem, CheckBox).Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisReg))
        ElseIf ThisType Is GetType(NumericUpDown) Then
            ' Handle Numeric UpDown Case -> Covers all numeric up down cases on GUI
            thisReg = ControlDictionary(controlItem.Name)
            thisNUD = controlItem
            ' reset values so that we don't get an error attempting to set value below the current minimum.
            thisNUD.Minimum = thisReg.Min
            thisNUD.Maximum = thisReg.Max
            thisNUD.Increment = thisReg.Delta
            If thisReg.Signed Then
                ' The displayed value is raw times Delta plus Offset. For example, raw 10 with
                ' Delta 0.5 and Offset 1 shows 6. Signed fields are first converted through
                ' UInt2Int over the register's bit Length.
                SetValue(thisNUD, ((UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisReg), thisReg.Length) * thisReg.Delta) + thisReg.Offset))
            Else
                SetValue(thisNUD, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisReg) * thisReg.Delta + thisReg.Offset)
            End If
        ElseIf ThisType Is GetType(ComboBox) Then
            thisReg = ControlDictionary(controlItem.Name)
            thisCBO = controlItem
            Try
                ' The raw value is used directly as the item index. A value outside the list
                ' throws, and the catch leaves the combo empty and flags it, which in turn blocks
                ' Write through CheckErrors.
                thisCBO.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisReg)
            Catch ex As Exception
                thisCBO.SelectedIndex = -1
                SetError(thisCBO, "Select a valid item")
            End Try
        ElseIf ThisType Is GetType(TextBox) Then
            thisReg = ControlDictionary(controlItem.Name)
            ' Shown as hexadecimal without a prefix or padding.
            CType(controlItem, TextBox).Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisReg))
        End If
        ' Runs after every control visited, so programmatic changes made during the refresh do not
        ' leave the pending "*" mark.
        btnWrite.Text = "Write to device"

    End Sub

    Private Sub UpdateRegisters()
        ' This routine buffers all the GUI values into the register class

        Dim cmdList As New List(Of RegisterClass)

        ' We can either invoke a recursive function to handle the update.
        ' If so, we should also pass a reference to a StringBuilder object to gather the
        ' error information, and to be displayed at the very end, so that user does not get
        ' multiple error message boxes for a single write to device instruction.
        For Each c As Control In Me.Controls
            UpdateRegisters(c, cmdList)
        Next

        ' Registers are first buffered by the recursive walk and then sent as one list. The
        ' read-back runs only after a successful write, so the buffers end up holding what the
        ' device actually reports.
        Dim result As Integer = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, cmdList)
        If result = 0 Then
            result = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, cmdList)
        End If


        If result = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf result = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

    End Sub

    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim thisReg As RegisterClass
        Dim ThisType As Type = controlItem.GetType()
        Dim thisCheckBox As CheckBox
        Dim thisNUD As NumericUpDown
        Dim thisCBO As ComboBox
        Dim CurrentTab As TabControl
        Dim groupbox As GroupBox

        If ThisType Is GetType(TabControl) Then
            CurrentTab = controlItem
            For Each p As TabPage In CurrentTab.TabPages
                For Each c As Control In p.Controls
                    UpdateRegisters(c, commandList)
                Next
            Next
        ElseIf ThisType Is GetType(GroupBox) Then
            groupbox = controlItem
            For Each c As Control In groupbox.Controls
                UpdateRegisters(c, commandList)
            Next
        ElseIf ThisType Is GetType(CheckBox) Then
            Dim ControlName As String = controlItem.Name
            thisReg = ControlDictionary(controlItem.Name)
            ' Every handled leaf control adds its register, so the list holds one entry per bound
            ' control in walk order.
            commandList.Add(thisReg)
            thisCheckBox = controlItem
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisReg, Bln2Int(thisCheckBox.Checked))
        ElseIf ThisType Is GetType(NumericUpDown) Then
            ' Handle Numeric UpDown Case -> Covers mostly read only Numeric Updowns on GUI
            thisReg = ControlDictionary(controlItem.Name)
            commandList.Add(thisReg)
            thisNUD = controlItem

            ' This reverses the display formula: (6 - 1) / 0.5 = 10. CType to Integer rounds to
            ' the nearest whole number, with halves going to the even value, so a displayed value
            ' off the Delta grid snaps to the nearest step.
            Dim tempbyte As Integer = CType(((CType(thisNUD.Value, Single) - thisReg.Offset) / thisReg.Delta), Integer)

            ' Negative raw values are turned into their unsigned form within the register's bit
            ' Length before they are stored.
            If (tempbyte < 0) Then
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisReg, Int2UInt(tempbyte, thisReg.Length))
            Else
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisReg, tempbyte)
            End If

        ElseIf ThisType Is GetType(ComboBox) Then
            thisReg = ControlDictionary(controlItem.Name)
            commandList.Add(thisReg)
            thisCBO = controlItem
            ' The item index is written as the raw value, the same mapping RefreshForm uses when
            ' reading.
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisReg, thisCBO.SelectedIndex)
        ElseIf ThisType Is GetType(TextBox) Then
        End If
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        LaunchHelpFile(TahoeHelpDocuments.Norrano)
    End Sub

End Class
