''' <summary>
''' Windows Forms editor that shows one selected device's PWM and VID register values as controls,
''' lets the user change them, and writes them back. Load builds a name-to-register map; RefreshForm
''' copies register values into the controls, and UpdateRegisters walks the same control tree to
''' copy them back and send them as one batch. Voltage boxes are converted between register codes
''' and volts using the scale of the table picked in cboVidTable. A timer re-reads the globally
''' selected group and device, updates the title and enables or disables controls from the error
''' icons and link state. The main form's "Tahoe" property notification triggers a refresh, and a
''' write raises that same notification.
''' </summary>
Public Class TahoePWM

    ''' <summary>
    ''' Maps a control's Name to the register it edits; every CheckBox, NumericUpDown, TextBox and
    ''' ComboBox other than cboVidTable that the refresh and update walks reach must have an entry
    ''' here, or the lookup throws.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' Set only at the end of Load; value-change handlers and VisibleChanged check it so the first
    ''' refresh neither marks edits nor runs before the map exists.
    ''' </summary>
    Private FormLoaded As Boolean = False

    ''' <summary>
    ''' Default MainForm instance held WithEvents so its PropertyChanged can be handled below;
    ''' btnWrite_Click raises it through the same instance.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

    ''' <summary>
    ''' Local copies of the global selection, refreshed on each timer tick and each RefreshForm; -1
    ''' means no device is chosen and guards every Device(...) lookup.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0

    ''' <summary>
    ''' Every PropertyChanged from the main form arrives here, including the one this form raises
    ''' after a write, so a write is followed by a reload from the register model.
    ''' </summary>
    Private Sub RegisterUpdate_Event(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        '// test for each property you want to handle
        If (e.PropertyName = "Tahoe") Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' Re-reads the registers each time the hidden form is shown again; without the FormLoaded test
    ''' this could run before Load has filled ControlDictionary.
    ''' </summary>
    Private Sub TahoeSVI2_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible And FormLoaded Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' Order matters: the map must exist before RefreshForm looks controls up, and FormLoaded is
    ''' set last so values loaded here do not add the unsaved-changes star.
    ''' </summary>
    Private Sub TahoePWM_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Walks the whole control tree so every icon sits 5 pixels right of its control.
        setIconPadding(Me.ErrorProvider1, Me.ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)

        BuildControlDictionary()
        RefreshForm()

        tmrErrorProvider.Start()

        FormLoaded = True

    End Sub

    ''' <summary>
    ''' Adds the extended window style &amp;H2000000 (composited), which has the window and its
    ''' children painted double-buffered.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        'Avoid flickering
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' Only application exit, owner closing or shutdown may really close the form; any other close,
    ''' such as the title-bar X, is cancelled, and the form is hidden so the same instance and its
    ''' map are reused.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)

        If (e.CloseReason <> System.Windows.Forms.CloseReason.ApplicationExitCall) AndAlso
            (e.CloseReason <> System.Windows.Forms.CloseReason.FormOwnerClosing) AndAlso
            (e.CloseReason <> System.Windows.Forms.CloseReason.WindowsShutDown) Then

            e.Cancel = True
        End If

        ' The base call comes after Cancel is set so FormClosing subscribers see the final
        ' decision.
        MyBase.OnFormClosing(e)

        Me.Hide()

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Register values are first copied from the controls and sent, then the notification makes
    ''' this and any other listening window reload from the updated model.
    ''' </summary>
    Private Sub btnWrite_Click(sender As Object, e As EventArgs) Handles btnWrite.Click

        UpdateRegisters()
        frmMain.NotifyPropertyChanged("Tahoe")

    End Sub

    ''' <summary>
    ''' Reloading throws away unsaved edits, so the last write error and the star on the button are
    ''' cleared too.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click

        RefreshForm()

        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"

    End Sub

    ''' <summary>
    ''' The timer is stopped while the handler runs and restarted at the end, so a slow tick cannot
    ''' overlap the next one.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(sender As Object, e As EventArgs) Handles tmrErrorProvider.Tick

        'Disable the form if the board has no devices on it
        tmrErrorProvider.Stop()

        'if the user selects a different device from the main window, update the device information at the top of the window
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ' In 8-bit mode the 7-bit address is shown shifted left by one: i2cAddress 0x2A gives
        ' "0x54", and 0x05 gives "0A" padded to "0x0A".
        If SelectedDeviceIndex <> -1 Then
            If GlobalVariables.Use8BitAddress = True Then
                Me.Text = "PWM" & " "c & "-" & " "c & "0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "PWM" & " "c & "-" & " "c & "0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        ' Four exclusive states are checked in order: no device, field errors, lost link in online
        ' mode, and normal editing.
        If SelectedDeviceIndex = -1 Then

            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")

        ElseIf CheckErrors() = True Then

            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = True
            Next

            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)

        ElseIf GlobalVariables.OnLineMode And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then

            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = True
            Next

            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else

            'Enable or Disable Vboot selection
            For Each ctrl As Control In Me.Controls
                Dim controlItem As Control = ctrl
                Dim ctlType As Type = controlItem.GetType()

                ' The loop B Vboot box is editable only while LP1_NPH_MAX is nonzero, and this is
                ' checked again on every tick.
                If controlItem.Name = Me.nudLoopBVboot.Name Then
                    If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_NPH_MAX) <> 0 Then
                        controlItem.Enabled = True
                    Else
                        controlItem.Enabled = False
                    End If
                Else
                    controlItem.Enabled = True
                End If
            Next

            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If

        tmrErrorProvider.Start()

    End Sub

    ''' <summary>
    ''' Returns True if any control anywhere in the tree has a non-empty ErrorProvider1 message;
    ''' tick handling uses it to block writes.
    ''' </summary>
    Private Function CheckErrors() As Boolean

        Dim formError As Boolean = False
        Dim tabError As Boolean = False

        For Each ctrl As Control In Me.Controls
            CheckErrors(ctrl, formError, tabError)
        Next

        Return formError

    End Function

    ''' <summary>
    ''' Exact type comparison is used, so only TabControl and GroupBox containers are searched;
    ''' other containers, Panel included, are treated as leaves and only their own error text is
    ''' checked.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)

        Dim ctlType As Type = controlItem.GetType

        If ctlType = GetType(TabControl) Then

            Dim tab As TabControl = controlItem
            For Each page As TabPage In tab.TabPages

                ' Each tab page gets its own flag so a page can be marked in its Tag (1 = has an
                ' error, 0 = clean) independently of its neighbours, while formError still builds
                ' up across the whole form.
                Dim controlError As Boolean = False

                'Delete the tag on each tab page
                page.Tag = 0

                'Loop through each tab and check for errors
                For Each ctrl As Control In page.Controls
                    CheckErrors(ctrl, formError, controlError)
                Next

                ' A page error is also passed up through tabError so a TabControl nested in a
                ' GroupBox or page marks its parent too.
                If controlError Then
                    page.Tag = 1
                    tabError = True
                End If

            Next

        ElseIf ctlType = GetType(GroupBox) Then

            Dim tab As GroupBox = controlItem
            For Each childControl As Control In tab.Controls
                CheckErrors(childControl, formError, tabError)
            Next

        Else
            ' Leaf check: any non-empty error string counts, whichever handler set it.
            If ErrorProvider1.GetError(controlItem).Length > 0 Then
                tabError = True
                formError = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Recursive depth-first walk over every descendant, giving each one the same 5-pixel padding
    ''' and middle-right icon position.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As System.Windows.Forms.ErrorProvider, ByVal controlList As System.Windows.Forms.Control.ControlCollection)
        'This function recursively sets the icon padding for each control on the form
        'Use:  Provider.SetIconPadding(Me.NumericUpDown, 5)

        For Each ctrl As Control In controlList

            Provider.SetIconPadding(ctrl, 5)

            Provider.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)

            'This section will get into a loop if a control contains itself....
            setIconPadding(Provider, ctrl.Controls)

        Next

    End Sub

    ''' <summary>
    ''' Clears the error and warning on a control and, when asked, on its direct children only,
    ''' since the recursive call passes False.
    ''' </summary>
    Private Sub ClearMessages(ByRef targetControl As Control, Optional ByVal clearChildren As Boolean = False)

        SetError(targetControl, "")
        SetWarning(targetControl, "")

        ' Pumps pending window messages so the removed icons repaint at once; any queued event
        ' handlers can also run at this point.
        Application.DoEvents()

        ' also clear messages on any children of the voltage rail
        If clearChildren AndAlso targetControl.HasChildren Then

            Dim ctrl As Control

            For Each ctrl In targetControl.Controls

                ClearMessages(ctrl, False)

            Next ctrl

        End If

    End Sub

    ''' <summary>
    ''' Appends every non-empty error under controlList, depth first, to the caller's list; it keeps
    ''' no state of its own.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controlList As System.Windows.Forms.Control.ControlCollection, ByVal errors As List(Of String))
        ' returns the errors on all controls in the form

        Dim errorText As String

        For Each currentControl As Control In controlList
            errorText = provider.GetError(currentControl)
            If errorText.Length > 0 Then
                errors.Add(errorText)
            End If
            'This section will get into a loop if a control contains itself....
            ErrorProviderErrorsList(provider, currentControl.Controls, errors)
        Next

    End Sub

    Private Function GetError(ByVal sender As Object) As String

        Return ErrorProvider1.GetError(sender)

    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)

        ErrorProvider1.SetError(sender, errorString)

    End Sub

    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)

    End Sub

    ''' <summary>
    ''' Eight controls are mapped here; Dictionary.Add throws on a repeated name, so this runs once,
    ''' from Load.
    ''' </summary>
    Private Sub BuildControlDictionary()

        ControlDictionary.Add(Me.cboVbootSelection.Name, TahoeRegisterModule.Tahoe.PWM_VID_VBOOT_VID_SEL)
        ControlDictionary.Add(Me.cboVidControlType.Name, TahoeRegisterModule.Tahoe.PWM_VID_CTRL_TYPE)
        ControlDictionary.Add(Me.nudLoopBVboot.Name, TahoeRegisterModule.Tahoe.LP1_VBOOT)
        ControlDictionary.Add(Me.nudLoopAVboot.Name, TahoeRegisterModule.Tahoe.LP0_VBOOT)
        ControlDictionary.Add(Me.nudVoutDC0.Name, TahoeRegisterModule.Tahoe.VOUT_VID_VMIN)
        ControlDictionary.Add(Me.nudVoutDC100.Name, TahoeRegisterModule.Tahoe.PWM_VID_SLOPE)
        ControlDictionary.Add(Me.chkEnablePWM.Name, TahoeRegisterModule.Tahoe.PWM_VID_EN)
        ControlDictionary.Add(Me.cboDynamicVoltageControl.Name, TahoeRegisterModule.Tahoe.PWM_VID_MODE)

    End Sub

    ''' <summary>
    ''' Picking another table does not change the stored register codes; it re-reads them and shows
    ''' them in volts on the new scale, then sets the star so the new table can be written.
    ''' </summary>
    Private Sub cboVidTable_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboVidTable.SelectedIndexChanged

        Dim LoopAVboot As Integer
        Dim LoopBVboot As Integer
        Dim VoutDC0 As Integer
        Dim VoutDC100 As Integer
        Dim SelectedIndex As Integer

        LoopAVboot = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_VBOOT)
        LoopBVboot = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_VBOOT)
        VoutDC0 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.VOUT_VID_VMIN)
        VoutDC100 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.PWM_VID_SLOPE)

        SelectedIndex = cboVidTable.SelectedIndex

        Select Case SelectedIndex

            Case 0

                ' Limits are set before values so SetValue sees the new range; table 0 uses 5 mV
                ' steps from 0.25 to 1.52.
                nudLoopAVboot.Minimum = 0.25
                nudLoopAVboot.Maximum = 1.52
                nudLoopAVboot.Increment = 0.005

                nudLoopBVboot.Minimum = 0.25
                nudLoopBVboot.Maximum = 1.52
                nudLoopBVboot.Increment = 0.005

                nudVoutDC0.Minimum = 0.25
                nudVoutDC0.Maximum = 1.52
                nudVoutDC0.Increment = 0.005

                nudVoutDC100.Minimum = 0.25
                nudVoutDC100.Maximum = 1.52
                nudVoutDC100.Increment = 0.005

                ' Table 0 maps code to volts as 0.005*code + 0.245, e.g. code 100 gives 0.745 V;
                ' the slope box is shown as VoutDC0 plus 0.005 per slope code.
                SetWarning(nudLoopAVboot, SetValue(nudLoopAVboot, 0.005 * LoopAVboot + 0.245))
                SetWarning(nudLoopBVboot, SetValue(nudLoopBVboot, 0.005 * LoopBVboot + 0.245))
                SetWarning(nudVoutDC0, SetValue(nudVoutDC0, 0.005 * VoutDC0 + 0.245))
                SetWarning(nudVoutDC100, SetValue(nudVoutDC100, nudVoutDC0.Value + 0.005 * VoutDC100))

            Case 1

                ' Table 1 uses 6.25 mV steps from 0.25 to 1.55.
                nudLoopAVboot.Minimum = 0.25
                nudLoopAVboot.Maximum = 1.55
                nudLoopAVboot.Increment = 0.00625

                nudLoopBVboot.Minimum = 0.25
                nudLoopBVboot.Maximum = 1.55
                nudLoopBVboot.Increment = 0.00625

                nudVoutDC0.Minimum = 0.25
                nudVoutDC0.Maximum = 1.55
                nudVoutDC0.Increment = 0.00625

                nudVoutDC100.Minimum = 0.25
                nudVoutDC100.Maximum = 1.55
                nudVoutDC100.Increment = 0.00625

                ' Table 1 has no offset: code 80 gives 0.00625*80 = 0.5 V.
                SetWarning(nudLoopAVboot, SetValue(nudLoopAVboot, 0.00625 * LoopAVboot))
                SetWarning(nudLoopBVboot, SetValue(nudLoopBVboot, 0.00625 * LoopBVboot))
                SetWarning(nudVoutDC0, SetValue(nudVoutDC0, 0.00625 * VoutDC0))
                SetWarning(nudVoutDC100, SetValue(nudVoutDC100, nudVoutDC0.Value + 0.00625 * VoutDC100))

            Case 2

                ' Table 2 uses 10 mV steps from 0.25 to 2.74.
                nudLoopAVboot.Minimum = 0.25
                nudLoopAVboot.Maximum = 2.74
                nudLoopAVboot.Increment = 0.01

                nudLoopBVboot.Minimum = 0.25
                nudLoopBVboot.Maximum = 2.74
                nudLoopBVboot.Increment = 0.01

                nudVoutDC0.Minimum = 0.25
                nudVoutDC0.Maximum = 2.74
                nudVoutDC0.Increment = 0.01

                nudVoutDC100.Minimum = 0.25
                nudVoutDC100.Maximum = 2.74
                nudVoutDC100.Increment = 0.01

                ' Table 2 maps code to volts as 0.01*code + 0.19, e.g. code 50 gives 0.69 V.
                SetWarning(nudLoopAVboot, SetValue(nudLoopAVboot, 0.01 * LoopAVboot + 0.19))
                SetWarning(nudLoopBVboot, SetValue(nudLoopBVboot, 0.01 * LoopBVboot + 0.19))
                SetWarning(nudVoutDC0, SetValue(nudVoutDC0, 0.01 * VoutDC0 + 0.19))
                SetWarning(nudVoutDC100, SetValue(nudVoutDC100, nudVoutDC0.Value + 0.01 * VoutDC100))

        End Select


        ' A table is now selected, so the "Select a valid item" error that RefreshForm sets for an
        ' unknown table code is cleared.
        SetError(cboVidTable, "")
        btnWrite.Text = "Write to device*"


    End Sub

    ''' <summary>
    ''' Shared by the three combo boxes that map to registers: an empty selection (-1) gets an error
    ''' icon, which CheckErrors turns into a disabled Write button.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboDynamicVoltageControl.SelectedIndexChanged, cboVbootSelection.SelectedIndexChanged, cboVidControlType.SelectedIndexChanged

        Dim ComboBox As ComboBox = sender

        Dim errorMsg As String = ""

        If ComboBox.SelectedIndex = -1 Then
            errorMsg = "Select a valid item"
        Else
            errorMsg = ""
        End If

        SetError(ComboBox, errorMsg)

        errorMsg = ""

        btnWrite.Text = "Write to device*"

    End Sub

    ''' <summary>
    ''' The bounds of the 100% output box follow the 0% output box: its minimum is VoutDC0 and its
    ''' maximum is VoutDC0 plus the span for the current table.
    ''' </summary>
    Private Sub nudVoutDC_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) _
      Handles nudVoutDC0.ValueChanged, nudVoutDC100.ValueChanged, nudLoopAVboot.ValueChanged, nudLoopBVboot.ValueChanged

        Dim NumericUpDown As NumericUpDown = sender

        If FormLoaded Then

            If NumericUpDown.Name = Me.nudVoutDC0.Name Then

                ' Keeps the 100% value from falling below the 0% value, so the slope code computed
                ' on write, (VoutDC100 - VoutDC0)/step, cannot go negative.
                nudVoutDC100.Minimum = nudVoutDC0.Value

                'Need to calculate maximum value based on selected VID table (and VID step if in digital mode)
                Select Case cboVidTable.SelectedIndex
                    ' Table 0 example: VoutDC0 = 0.8 limits VoutDC100 to 0.8 through 5.915; the
                    ' 5.115 span is what slope code 1023 gives at 0.005 per code.
                    Case 0
                        nudVoutDC100.Maximum = nudVoutDC0.Value + 5.115
                    Case 1
                        nudVoutDC100.Maximum = nudVoutDC0.Value + 6.393750000000001
                    Case 2
                        nudVoutDC100.Maximum = nudVoutDC0.Value + 10.23
                    ' With no table selected the 100% box keeps its previous maximum.
                    Case Else

                End Select

            Else

            End If

            btnWrite.Text = "Write to device*"
        End If

    End Sub

    ''' <summary>
    ''' Refills the visible text when the user leaves a box empty, so what is shown matches the
    ''' value that will be written.
    ''' </summary>
    Private Sub nud_Leave(ByVal sender As Object, ByVal e As EventArgs) _
      Handles nudVoutDC0.Leave, nudVoutDC100.Leave, _
      nudLoopAVboot.Leave, nudLoopBVboot.Leave

        'The function adds necessary padding after the decimal point to account for the decimal places in the nud

        Dim NumericUpDown As NumericUpDown

        NumericUpDown = sender

        ' Controls(1) of a NumericUpDown is its inner edit box; Value keeps its last valid number
        ' even when that text is blank.
        If NumericUpDown.Controls(1).Text = "" Then
            'Modify the text here
            NumericUpDown.Controls(1).Text = Format(NumericUpDown.Value, "0.".PadRight(NumericUpDown.DecimalPlaces + 2, "0"))
            'End of modification
        End If

    End Sub

    ''' <summary>
    ''' Any edit to the enable box marks the form as holding unsaved changes.
    ''' </summary>
    Private Sub chk_CheckChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkEnablePWM.CheckedChanged

        btnWrite.Text = "Write to device*"

    End Sub

    ''' <summary>
    ''' Loads everything from the in-memory register model: title, loop B availability, table
    ''' choice, the four voltage boxes, then every mapped control through the recursive overload.
    ''' </summary>
    Private Sub RefreshForm()
        'Form initialization and updates

        'if the user selects a different device from the main window, update the device info at the top of the window
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ' Device(-1) would throw, so nothing is refreshed until a device is selected.
        If SelectedDeviceIndex = -1 Then
            Exit Sub
        End If

        'if the user selects a different device from the main window, update the device info at the top of the window
        If GlobalVariables.Use8BitAddress = True Then
            Me.Text = "nVidia" & " "c & "PWM" & " "c & "-" & " "c & "0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
        Else
            Me.Text = "nVidia" & " "c & "PWM" & " "c & "-" & " "c & "0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        End If

        ' LP1_NPH_MAX of zero disables the loop B Vboot box; the timer tick applies the same rule
        ' again.
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_NPH_MAX) = 0 Then
            nudLoopBVboot.Enabled = False
        Else
            nudLoopBVboot.Enabled = True
        End If

        Dim VidTable As Integer
        Dim LoopAVboot As Integer
        Dim LoopBVboot As Integer
        Dim VoutDC0 As Integer
        Dim VoutDC100 As Integer

        ' Register codes 1 to 3 select list entries 0 to 2, the inverse of the SelectedIndex + 1
        ' written by UpdateRegisters; any other code leaves the table unselected with an error,
        ' and the voltage boxes then keep their previous ranges.
        VidTable = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_VID_TABLE)
        Select Case VidTable
            Case 1
                ' Setting SelectedIndex can itself raise cboVidTable_SelectedIndexChanged; the
                ' conversion below repeats that work and also narrows the 100% box to VoutDC0.
                cboVidTable.SelectedIndex = 0
            Case 2
                cboVidTable.SelectedIndex = 1
            Case 3
                cboVidTable.SelectedIndex = 2
            Case Else
                cboVidTable.SelectedIndex = -1
                SetError(cboVidTable, "Select a valid item")
        End Select

        LoopAVboot = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_VBOOT)
        LoopBVboot = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_VBOOT)
        VoutDC0 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.VOUT_VID_VMIN)
        VoutDC100 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.PWM_VID_SLOPE)

        Select Case cboVidTable.SelectedIndex

            Case 0

                nudLoopAVboot.Minimum = 0.25
                nudLoopAVboot.Maximum = 1.52
                nudLoopAVboot.Increment = 0.005

                nudLoopBVboot.Minimum = 0.25
                nudLoopBVboot.Maximum = 1.52
                nudLoopBVboot.Increment = 0.005

                nudVoutDC0.Minimum = 0.25
                nudVoutDC0.Maximum = 1.52
                nudVoutDC0.Increment = 0.005

                nudVoutDC100.Minimum = 0.25
                nudVoutDC100.Maximum = 1.52
                nudVoutDC100.Increment = 0.005

                SetWarning(nudLoopAVboot, SetValue(nudLoopAVboot, 0.005 * LoopAVboot + 0.245))
                SetWarning(nudLoopBVboot, SetValue(nudLoopBVboot, 0.005 * LoopBVboot + 0.245))
                SetWarning(nudVoutDC0, SetValue(nudVoutDC0, 0.005 * VoutDC0 + 0.245))

                ' The 100% box range is set only after VoutDC0 holds its new value, because both
                ' bounds depend on it.
                nudVoutDC100.Minimum = nudVoutDC0.Value
                nudVoutDC100.Maximum = nudVoutDC0.Value + 5.115

                SetWarning(nudVoutDC100, SetValue(nudVoutDC100, nudVoutDC0.Value + 0.005 * VoutDC100))

            Case 1

                nudLoopAVboot.Minimum = 0.25
                nudLoopAVboot.Maximum = 1.55
                nudLoopAVboot.Increment = 0.00625

                nudLoopBVboot.Minimum = 0.25
                nudLoopBVboot.Maximum = 1.55
                nudLoopBVboot.Increment = 0.00625

                nudVoutDC0.Minimum = 0.25
                nudVoutDC0.Maximum = 1.55
                nudVoutDC0.Increment = 0.00625

                nudVoutDC100.Minimum = 0.25
                nudVoutDC100.Maximum = 1.55
                nudVoutDC100.Increment = 0.00625

                SetWarning(nudLoopAVboot, SetValue(nudLoopAVboot, 0.00625 * LoopAVboot))
                SetWarning(nudLoopBVboot, SetValue(nudLoopBVboot, 0.00625 * LoopBVboot))
                SetWarning(nudVoutDC0, SetValue(nudVoutDC0, 0.00625 * VoutDC0))

                nudVoutDC100.Minimum = nudVoutDC0.Value
                nudVoutDC100.Maximum = nudVoutDC0.Value + 6.393750000000001

                SetWarning(nudVoutDC100, SetValue(nudVoutDC100, nudVoutDC0.Value + 0.00625 * VoutDC100))

            Case 2

                nudLoopAVboot.Minimum = 0.25
                nudLoopAVboot.Maximum = 2.74
                nudLoopAVboot.Increment = 0.01

                nudLoopBVboot.Minimum = 0.25
                nudLoopBVboot.Maximum = 2.74
                nudLoopBVboot.Increment = 0.01

                nudVoutDC0.Minimum = 0.25
                nudVoutDC0.Maximum = 2.74
                nudVoutDC0.Increment = 0.01

                nudVoutDC100.Minimum = 0.25
                nudVoutDC100.Maximum = 2.74
                nudVoutDC100.Increment = 0.01

                SetWarning(nudLoopAVboot, SetValue(nudLoopAVboot, 0.01 * LoopAVboot + 0.19))
                SetWarning(nudLoopBVboot, SetValue(nudLoopBVboot, 0.01 * LoopBVboot + 0.19))
                SetWarning(nudVoutDC0, SetValue(nudVoutDC0, 0.01 * VoutDC0 + 0.19))

                nudVoutDC100.Minimum = nudVoutDC0.Value
                nudVoutDC100.Maximum = nudVoutDC0.Value + 10.23

                SetWarning(nudVoutDC100, SetValue(nudVoutDC100, nudVoutDC0.Value + 0.01 * VoutDC100))

        End Select

        ' Only top-level controls are listed here; the overload descends into tab pages, group
        ' boxes and panels.
        For Each ctrl As Control In Me.Controls
            RefreshForm(ctrl)
        Next

    End Sub

    ''' <summary>
    ''' Recursive loader: containers pass each child on, and each mapped leaf takes its register
    ''' value from the model at SelectedGroupIndex and SelectedDeviceIndex.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        'Synchronizes the form with the registers in the chip.

        Dim RegisterItem As RegisterClass

        Dim ctlType As Type = controlItem.GetType()
        If ctlType = GetType(TabControl) Then

            Dim tab As TabControl = controlItem
            For Each page As TabPage In tab.TabPages
                For Each ctrl As Control In page.Controls
                    RefreshForm(ctrl)
                Next
            Next

        ElseIf ctlType = GetType(GroupBox) Then

            Dim tab As GroupBox = controlItem
            For Each childControl As Control In tab.Controls
                RefreshForm(childControl)
            Next

        ElseIf ctlType = GetType(Panel) Then

            Dim tab As Panel = controlItem
            For Each childControl As Control In tab.Controls
                RefreshForm(childControl)
            Next

        ElseIf ctlType = GetType(CheckBox) Then

            ' Nonzero register values show as checked, through Int2Bln.
            RegisterItem = ControlDictionary(controlItem.Name)

            Dim CheckBox = CType(controlItem, CheckBox)
            CheckBox.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterItem))

        ElseIf ctlType = GetType(NumericUpDown) Then

            RegisterItem = ControlDictionary(controlItem.Name)

            Dim nudVariable As NumericUpDown = controlItem
            Select Case controlItem.Name

                ' The four voltage boxes need table-scaled conversion, done in the parent
                ' RefreshForm, so they are skipped here.
                Case nudLoopAVboot.Name, nudLoopBVboot.Name, nudVoutDC0.Name, nudVoutDC100.Name
                    'These values are set by the cboVidTable Changed event

                Case Else
                    ' Other numeric boxes take their range and step from the register definition
                    ' and show the raw register value.
                    nudVariable.Minimum = RegisterItem.Min
                    nudVariable.Maximum = RegisterItem.Max
                    nudVariable.Increment = RegisterItem.Delta
                    'If the Nud value stored in the register is not within the limits of the nudbox
                    'the value is not set
                    SetValue(nudVariable, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterItem))

            End Select

        ElseIf ctlType = GetType(ComboBox) Then

            ' The VID table list is skipped because the parent RefreshForm has already set it from
            ' LP0_VID_TABLE.
            If controlItem.Name = cboVidTable.Name Then

            Else
                RegisterItem = ControlDictionary(controlItem.Name)
                Dim cboControl As ComboBox = controlItem
                Try
                    ' The register value is used directly as the list index; a value outside the
                    ' list throws, and the handler clears the selection and flags the box instead.
                    cboControl.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterItem)
                Catch ex As Exception
                    cboControl.SelectedIndex = -1
                    SetError(cboControl, "Select a valid item")
                End Try
            End If

        ElseIf ctlType = GetType(TextBox) Then

            RegisterItem = ControlDictionary(controlItem.Name)

            Dim txtItem As TextBox = controlItem
            ' Text boxes show the register value in hexadecimal and are never written back.
            txtItem.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterItem))

        End If

        ' Runs after every control, so any star that change handlers added while values were
        ' loaded is cleared.
        btnWrite.Text = "Write to device"

    End Sub

    ''' <summary>
    ''' Copies every mapped control into the register model, gathering the registers touched, then
    ''' sends the whole list and, only if that works, reads it back so the model holds the device's
    ''' actual values.
    ''' </summary>
    Private Sub UpdateRegisters()

        Dim CommandList As New List(Of RegisterClass)
        Dim TempVidTable As Integer

        For Each ctrl As Control In Me.Controls
            UpdateRegisters(ctrl, CommandList)
        Next

        ' The returned code decides the message: 0 is success, -1 is reported as a USB connection
        ' problem, and any other value as an I2C interruption.
        TempVidTable = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, CommandList)

        If TempVidTable = 0 Then
            TempVidTable = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, CommandList)
        End If

        If TempVidTable = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf TempVidTable = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

    End Sub

    ''' <summary>
    ''' Recursive writer that follows the same container rules as RefreshForm(Control); each leaf
    ''' adds its register to commandList and stores the new value in the model, and nothing is sent
    ''' until the parent call.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        'Synchronizes the registers in the chip with the form.

        Dim RegisterItem As RegisterClass

        Dim ctlType As Type = controlItem.GetType()
        If ctlType = GetType(TabControl) Then

            Dim tab As TabControl = controlItem
            For Each page As TabPage In tab.TabPages
                For Each ctrl As Control In page.Controls
                    UpdateRegisters(ctrl, commandList)
                Next
            Next

        ElseIf ctlType = GetType(GroupBox) Then

            Dim tab As GroupBox = controlItem
            For Each childControl As Control In tab.Controls
                UpdateRegisters(childControl, commandList)
            Next

        ElseIf ctlType = GetType(Panel) Then

            Dim tab As Panel = controlItem
            For Each childControl As Control In tab.Controls
                UpdateRegisters(childControl, commandList)
            Next

        ElseIf ctlType = GetType(CheckBox) Then

            RegisterItem = ControlDictionary(controlItem.Name)

            commandList.Add(RegisterItem)

            Dim CheckBox = CType(controlItem, CheckBox)
            ' Checked is stored as an integer through Bln2Int, the inverse of the Int2Bln used on
            ' load.
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterItem, Bln2Int(CheckBox.Checked))

        ElseIf ctlType = GetType(NumericUpDown) Then

            RegisterItem = ControlDictionary(controlItem.Name)

            commandList.Add(RegisterItem)

            Dim nudItem = CType(controlItem, NumericUpDown)
            Dim TempValue As Integer

            ' Voltage boxes are turned back into codes using the current table; assigning the
            ' Decimal result to Integer rounds to the nearest whole code.
            Select Case controlItem.Name

                Case nudLoopAVboot.Name, nudLoopBVboot.Name, nudVoutDC0.Name

                    'Compute the corresponding register value

                    Select Case cboVidTable.SelectedIndex

                        Case 0

                            ' Inverse of the table 0 display formula: 0.745 V gives (0.745 -
                            ' 0.245)/0.005 = 100.
                            TempValue = (nudItem.Value - 0.245) / 0.005

                        Case 1

                            ' Table 1: 0.5 V gives 0.5/0.00625 = 80.
                            TempValue = nudItem.Value / 0.00625

                        Case 2

                            ' Table 2: 0.69 V gives (0.69 - 0.19)/0.01 = 50.
                            TempValue = (nudItem.Value - 0.19) / 0.01

                    End Select

                ' The slope code is the difference between the two outputs in table steps: with
                ' table 0, VoutDC0 = 0.745 and VoutDC100 = 1.245 give (1.245 - 0.745)/0.005 = 100.
                Case nudVoutDC100.Name

                    Select Case cboVidTable.SelectedIndex

                        Case 0

                            TempValue = (nudItem.Value - nudVoutDC0.Value) / 0.005

                        Case 1

                            TempValue = (nudItem.Value - nudVoutDC0.Value) / 0.00625

                        Case 2

                            TempValue = (nudItem.Value - nudVoutDC0.Value) / 0.01

                    End Select

                ' Numeric boxes outside the voltage group hold raw register values and are stored
                ' as they are.
                Case Else

                    ' With no table selected, none of the inner cases match and TempValue stays at
                    ' 0 for the voltage boxes.
                    TempValue = nudItem.Value

            End Select

            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterItem, TempValue)

        ElseIf ctlType = GetType(ComboBox) Then

            ' A single table choice is written to both loops, as SelectedIndex + 1, to match the
            ' 1-to-3 codes RefreshForm reads.
            If controlItem.Name = cboVidTable.Name Then

                commandList.Add(TahoeRegisterModule.Tahoe.LP0_VID_TABLE)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_VID_TABLE, cboVidTable.SelectedIndex + 1)

                commandList.Add(TahoeRegisterModule.Tahoe.LP1_VID_TABLE)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_VID_TABLE, cboVidTable.SelectedIndex + 1)

            Else
                RegisterItem = ControlDictionary(controlItem.Name)

                commandList.Add(RegisterItem)

                Dim cboItem = CType(controlItem, ComboBox)
                ' The list position itself is the register value, the inverse of the load path; an
                ' empty selection would store -1, but CheckErrors keeps Write disabled while that
                ' box shows its error.
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterItem, cboItem.SelectedIndex)
            End If

        ElseIf ctlType = GetType(TextBox) Then
            'Typically popups

        End If

    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        ' Opens the help entry for this window.
        HelpDocuments.LaunchHelpFile(TahoeHelpDocuments.PWM)
    End Sub
End Class
