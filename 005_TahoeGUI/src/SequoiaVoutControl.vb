''' <summary>
''' Lets the user pick output-voltage targets for two regulator loops (loop A on the LP0 registers
''' and loop B on the LP1 registers) and write them to the selected device over I2C, putting the
''' earlier manual-VID settings back when the window closes. Load fills the controls through
''' RefreshForm, saves four original register values and starts a timer whose tick enables controls
''' and sets warnings from device selection, field errors and link status. Writing walks the control
''' tree in UpdateRegisters, turns each enabled control into a queued register update, then writes
''' and reads back the whole list. PopulateVoutComboBox rebuilds both voltage combo boxes, listing
''' only voltages at or above the set point the CPU last programmed, with a step size and range
''' chosen by the VID table register. The FormLoaded flag keeps change handlers quiet while the
''' first fill runs.
''' </summary>
Public Class SequoiaVoutControl

    ''' <summary>
    ''' Maps a control's Name to the register it edits. The refresh and update walks look up each
    ''' CheckBox, NumericUpDown, TextBox and non-voltage ComboBox here by Name, and the Dictionary
    ''' indexer throws when the name has no entry.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass) 'I2C Register File
    ''' <summary>
    ''' Stays False until Load has finished its first RefreshForm. Combo change events fired by that
    ''' fill therefore set no warnings and don't mark the write button, and PopulateVoutComboBox
    ''' selects the CPU set point instead of a user choice.
    ''' </summary>
    Private FormLoaded As Boolean = False
    ''' <summary>
    ''' Lets this window handle PropertyChanged raised by the main form, through
    ''' RegisterUpdate_Event.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    ''' <summary>
    ''' Hold the manual VID type and OUVP fixed threshold values for both loops as they were when
    ''' the window was last shown. UpdateRegisters forces all four to 0, and OnFormClosing writes
    ''' these saved values back.
    ''' </summary>
    Private original_lp0_manual_vid_type As Integer
    Private original_lp0_ouvp_fixed_thr As Integer
    Private original_lp1_manual_vid_type As Integer
    Private original_lp1_ouvp_fixed_thr As Integer
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    ''' <summary>
    ''' Runs on each PropertyChanged the main form raises, whatever the property, so the fields
    ''' follow register changes made elsewhere in the program.
    ''' </summary>
    Private Sub RegisterUpdate_Event() Handles RegisterUpdate.PropertyChanged
        RefreshForm()
    End Sub
    ''' <summary>
    ''' Refreshes only when the window has become visible and Load has already completed; a hide, or
    ''' a visibility change before load, does nothing.
    ''' </summary>
    Private Sub SequoiaOnOffSettings_VisibleChanged(sender As System.Object, e As System.EventArgs)
        If Me.Visible And FormLoaded Then
            Me.RefreshForm()
        End If
    End Sub
    ''' <summary>
    ''' Order matters here. Icon placement is set before any warning can appear, RefreshForm fills
    ''' the controls while FormLoaded is still False, and the originals are captured before
    ''' FormLoaded turns True.
    ''' </summary>
    Private Sub SequoiaVoutControl_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        setIconPadding(Me.ErrorProvider1, Me.ErrorProvider1.ContainerControl.Controls)
        setIconPadding(Me.WarningProvider, Me.ErrorProvider1.ContainerControl.Controls)
        Me.errWriteButton.SetIconPadding(Me.btnWrite, 5)

        BuildControlDictionary()
        RefreshForm()

        ' The tick restarts the timer itself, so starting it once here keeps the enable and
        ' warning state updated for the life of the window.
        tmrErrorProvider.Start()

        'Get originals
        original_lp0_manual_vid_type = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_MANUAL_VID_TYPE)
        original_lp0_ouvp_fixed_thr = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_OUVP_FIXED_THR)
        original_lp1_manual_vid_type = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_MANUAL_VID_TYPE)
        original_lp1_ouvp_fixed_thr = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_OUVP_FIXED_THR)

        FormLoaded = True

    End Sub
    ''' <summary>
    ''' Captures the four originals again each time the window is shown with a device selected. A
    ''' later close then restores the values that were in effect when this showing began, not those
    ''' from first load.
    ''' </summary>
    Private Sub SequoiaVoutControl_VisibleChanged(sender As System.Object, e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible AndAlso SelectedDeviceIndex <> -1 Then
            original_lp0_manual_vid_type = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_MANUAL_VID_TYPE)
            original_lp0_ouvp_fixed_thr = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_OUVP_FIXED_THR)
            original_lp1_manual_vid_type = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_MANUAL_VID_TYPE)
            original_lp1_ouvp_fixed_thr = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_OUVP_FIXED_THR)
        End If
    End Sub
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' WS_EX_COMPOSITED makes Windows paint the window and all its child controls
            ' double-buffered, which cuts flicker when the timer toggles many controls at once.
            cp.ExStyle = cp.ExStyle Or 33554432 'WS_EX_COMPOSITED Flag
            Return cp
        End Get
    End Property
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)

        ' A user close is cancelled, and the form is hidden further down instead of disposed.
        ' Because of this, Load runs only once per instance, so the originals are saved again
        ' each time the form is shown.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso _
        e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> _
        CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If

        Dim CommandList As New List(Of RegisterClass)
        If SelectedDeviceIndex <> -1 Then
            ' Zeroing both loops' I2C VID settings and restoring the saved type and threshold
            ' values undoes what UpdateRegisters wrote. The six registers are then written and
            ' read back as one list, so the stored values match the device.
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VID_SETTING_I2C, 0)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VID_SETTING_I2C, 0)

            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_MANUAL_VID_TYPE, original_lp0_manual_vid_type)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_OUVP_FIXED_THR, original_lp0_ouvp_fixed_thr)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_MANUAL_VID_TYPE, original_lp1_manual_vid_type)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_OUVP_FIXED_THR, original_lp1_ouvp_fixed_thr)

            CommandList.Add(Sequoia.LP0_VID_SETTING_I2C)
            CommandList.Add(Sequoia.LP1_VID_SETTING_I2C)
            CommandList.Add(Sequoia.LP0_MANUAL_VID_TYPE)
            CommandList.Add(Sequoia.LP0_OUVP_FIXED_THR)
            CommandList.Add(Sequoia.LP1_MANUAL_VID_TYPE)
            CommandList.Add(Sequoia.LP1_OUVP_FIXED_THR)

            WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, CommandList)
            ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, CommandList)

            ' The base handler runs only on this branch. With no device selected, the message box
            ' appears and nothing is written, and for a user close the cancel set above keeps the
            ' window open.
            MyBase.OnFormClosing(e)
            Me.Hide()
        Else
            MsgBox("Please select the target device in the Main Window.")
        End If
    End Sub
    'Close Form
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    'Write to Device
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        ' UpdateRegisters does the write and sets the result icon. NotifyPropertyChanged on the
        ' main form is called afterward, even when no device is selected or the write failed.
        UpdateRegisters()
        frmMain.NotifyPropertyChanged(Nothing)
    End Sub
    'Read from Device
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Only the two VID setting registers programmed by the CPU are read again from the device.
        ' RefreshForm then rebuilds every enabled control, and the voltage combos use these fresh
        ' set points as their lower bound.
        ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VID_SETTING)
        ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VID_SETTING)
        RefreshForm()

        ' Clears the last write-result icon and the trailing asterisk, since the fields now show
        ' device values.
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ChannelIndex As Integer
        Dim DeviceIndex As Integer

        ' The timer is stopped for the length of the tick and started again at the end, so the
        ' interval counts from the end of this tick's checks.
        tmrErrorProvider.Stop()
        ChannelIndex = SelectedDeviceIndex
        DeviceIndex = SelectedGroupIndex
        If SelectedDeviceIndex <> -1 Then
            ' With 8-bit addressing the stored address is doubled before display. For example,
            ' address 0x30 shows as 0x60, and PadLeft turns a one-digit result such as 5 into 05.
            If Use8BitAddress Then
                Me.Text = "Vout Control - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Vout Control - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        ' The branches are tested in priority order: no device, then field errors, then a lost
        ' link in online mode, then the normal state, and only the first match applies. Disabling
        ' every top-level control here also makes RefreshForm and UpdateRegisters skip them,
        ' because both walk only enabled controls.
        If SelectedDeviceIndex = -1 Then 'Triggers when no device is selected
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = False    'If no device is selected, then disable the controls
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() Then     'Triggers if there are errors on the screen
            'Reenable Controls
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = True
            Next
            'Disable Write
            btnWrite.Enabled = False
            ' Write stays disabled until every red-X error clears, while Refresh stays usable so
            ' device values can replace the bad entries.
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            'Enable Refresh Routine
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

        tmrErrorProvider.Start()
    End Sub
    ''' <summary>
    ''' Walks every top-level control and returns True when any control reached by the recursive
    ''' overload has text in ErrorProvider1. Warnings held by WarningProvider don't count.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        'Returns True if there is an error in the window
        Dim returnValue As Boolean = False
        Dim TabError As Boolean = False

        For Each ctrl In Me.Controls
            CheckErrors(ctrl, returnValue, TabError)
        Next
        Return returnValue
    End Function

    ''' <summary>
    ''' Recurses into TabControl pages and GroupBox contents; any other control type is tested only
    ''' for its own ErrorProvider1 text. Each tab page's Tag is reset to 0 and set to 1 when
    ''' something on that page has an error, so the page flags reflect the latest pass, and the
    ''' result is also passed up through tabError.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim ctrl As Control
        Select Case controlItem.GetType
            Case GetType(TabControl)
                Dim targetTab As TabControl = CType(controlItem, TabControl)
                For Each tab As TabPage In targetTab.TabPages
                    Dim showTabError As Boolean = False
                    tab.Tag = 0
                    For Each ctrl In tab.Controls
                        CheckErrors(ctrl, formError, showTabError)
                    Next
                    If showTabError Then
                        tab.Tag = 1
                        tabError = True
                    End If
                Next
            Case GetType(GroupBox)
                Dim targetGroup As GroupBox = CType(controlItem, GroupBox)
                For Each ctrl In targetGroup.Controls
                    CheckErrors(ctrl, formError, tabError)
                Next
            Case Else
                If ErrorProvider1.GetError(controlItem).Length > 0 Then
                    tabError = True
                    formError = True
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Applies 5-pixel padding and middle-right icon alignment to every control in the collection
    ''' and, recursively, to all of its descendants, so icons sit beside a control however deeply it
    ''' is nested.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As System.Windows.Forms.Control.ControlCollection)
        'Sets the icon on the right side of the control since this is the default location for ALL other forms.
        For Each ctrl As Control In controls
            Provider.SetIconPadding(ctrl, 5)
            Provider.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctrl.Controls)
        Next
    End Sub
    ''' <summary>
    ''' Clears error and warning text on the control and, when clearChildren is True, on all its
    ''' descendants depth-first. Application.DoEvents after each control lets the icons repaint as
    ''' they are cleared.
    ''' </summary>
    Private Sub ClearMessages(ByRef targetControl As Control, Optional ByVal clearChildren As Boolean = False)
        SetError(targetControl, "")
        SetWarning(targetControl, "")
        Application.DoEvents()
        If clearChildren AndAlso targetControl.HasChildren Then
            For Each ctrl As Control In targetControl.Controls
                ClearMessages(ctrl, clearChildren)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Appends, depth-first, each non-empty error text the provider holds for any control in the
    ''' tree, so the list follows the controls' order in their collections. Controls with an empty
    ''' string have no error and are skipped.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As System.Windows.Forms.Control.ControlCollection, ByVal errors As List(Of String))
        For Each ctrl As Control In controls
            Dim strError As String = provider.GetError(ctrl)
            If strError.Length > 0 Then
                errors.Add(strError)
            End If
            ErrorProviderErrorsList(provider, ctrl.Controls, errors)
        Next
    End Sub
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub
    ''' <summary>
    ''' Warnings go through a second provider, so they can be shown and cleared without touching the
    ''' red-X errors that CheckErrors counts.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(sender, warningString)
    End Sub
    Private Sub BuildControlDictionary()
    End Sub

    ''' <summary>
    ''' Handles only the two voltage combos. After load, an enabled combo with no selection gets a
    ''' warning. Any change, including a cleared selection, adds an asterisk to the write button to
    ''' mark unwritten edits, and RefreshForm removes it again.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBVout.SelectedIndexChanged, cboLoopAVout.SelectedIndexChanged
        Dim cboBox As ComboBox
        Dim strError As String = ""
        If FormLoaded Then
            cboBox = CType(sender, ComboBox)
            If (cboBox.SelectedIndex = -1) And cboBox.Enabled Then
                strError = "Select a valid item" 'Set error for combo boxes with default    
            Else
                strError = "" 'Clear Error
            End If
            SetWarning(cboBox, strError)
            btnWrite.Text = "Write to device*"
        End If
    End Sub


#Region "Form Functions"
    'Fills the form with values based on the voltage ID code in the board device
    Private Sub RefreshForm()
        Dim refreshIndex As Integer

        refreshIndex = SelectedDeviceIndex

        ' Only enabled top-level controls are refreshed, so when the timer has disabled everything
        ' for lack of a device, no registers are read.
        For Each ctrl As Control In Me.Controls
            If ctrl.Enabled Then
                RefreshForm(ctrl)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Fills one control from the register values, recursing into TabControl pages, GroupBoxes and
    ''' Panels and skipping disabled children.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        Dim RegisterCalibrator As RegisterClass
        Dim cboBox As ComboBox
        Dim numBox As NumericUpDown
        Dim txtBox As TextBox
        Dim strName As String

        Select Case controlItem.GetType
            Case GetType(TabControl)
                Dim targetTab As TabControl = CType(controlItem, TabControl)
                For Each tab As TabPage In targetTab.TabPages
                    For Each ctrl As Control In tab.Controls
                        If ctrl.Enabled Then
                            RefreshForm(ctrl)
                        End If
                    Next
                Next
            Case GetType(GroupBox), GetType(Panel)
                Dim targetGroup As Control = controlItem
                For Each ctrl As Control In targetGroup.Controls
                    If ctrl.Enabled Then
                        RefreshForm(ctrl)
                    End If
                Next
            Case GetType(CheckBox)
                Dim targetCheckBox As CheckBox = CType(controlItem, CheckBox)
                strName = controlItem.Name
                RegisterCalibrator = ControlDictionary(controlItem.Name)
                targetCheckBox.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterCalibrator))

            Case GetType(ComboBox)
                strName = controlItem.Name
                Select Case strName
                    Case cboLoopAVout.Name
                        Dim targetComboBox As ComboBox = CType(controlItem, ComboBox)
                        ' Converts the loop A VID setting to volts using the table's step. For
                        ' example, a setting of 100 with table value 0 (10 mV step) gives 1.000 V,
                        ' which becomes the lowest voltage offered.
                        Dim VIDStep As Single = GetVIDStep(Sequoia.LP0_VID_TABLE)
                        Dim VoutTarget As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VID_SETTING) * VIDStep / 1000
                        PopulateVoutComboBox(targetComboBox, VoutTarget, Sequoia.LP0_VID_TABLE)
                    Case cboLoopBVout.Name
                        Dim targetComboBox As ComboBox = CType(controlItem, ComboBox)
                        Dim VIDStep As Single = GetVIDStep(Sequoia.LP1_VID_TABLE)
                        Dim VoutTarget As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VID_SETTING) * VIDStep / 1000
                        PopulateVoutComboBox(targetComboBox, VoutTarget, Sequoia.LP1_VID_TABLE)
                    Case Else
                        RegisterCalibrator = ControlDictionary(controlItem.Name)
                        cboBox = CType(controlItem, ComboBox) 'General form binding uses the cbo Obj in the ControlDictionary
                        Try
                            ' The register value is used directly as the item index. An
                            ' out-of-range value makes the assignment throw, and the Catch clears
                            ' the box and flags it with an error, which CheckErrors then treats as
                            ' blocking Write.
                            cboBox.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterCalibrator)
                        Catch ex As Exception
                            cboBox.SelectedIndex = -1
                            cboBox.Text = ""
                            SetError(cboBox, "Please select a valid value")

                        End Try
                End Select
            Case GetType(NumericUpDown)
                RegisterCalibrator = ControlDictionary(controlItem.Name)
                numBox = CType(controlItem, NumericUpDown)
                strName = controlItem.Name
                ' Min, Max and Delta come from the register definition and are applied before the
                ' value is set, so the control's range and step match the register.
                numBox.Minimum = RegisterCalibrator.Min
                numBox.Maximum = RegisterCalibrator.Max
                numBox.Increment = RegisterCalibrator.Delta
                If RegisterCalibrator.Signed Then
                    ' The displayed value is raw times Delta plus Offset; for example, raw 4 with
                    ' Delta 0.5 and Offset 1 gives 3. Signed registers first pass the raw bits and
                    ' bit Length through UInt2Int, the counterpart of the Int2UInt call in
                    ' UpdateRegisters.
                    SetValue(numBox, (UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterCalibrator), RegisterCalibrator.Length) * RegisterCalibrator.Delta) + RegisterCalibrator.Offset)
                Else
                    Dim Reading As Single = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterCalibrator) * RegisterCalibrator.Delta) + RegisterCalibrator.Offset
                    ' The string SetValue returns becomes the control's warning text.
                    SetWarning(numBox, SetValue(numBox, Reading))
                End If
            Case GetType(TextBox)
                RegisterCalibrator = ControlDictionary(controlItem.Name)
                txtBox = CType(controlItem, TextBox)
                strName = controlItem.Name
                ' Shows raw times Delta in hexadecimal; for example, raw 10 with Delta 1 shows A.
                ' UpdateRegisters skips TextBoxes, so these are display only.
                txtBox.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterCalibrator) * RegisterCalibrator.Delta)
        End Select

        ' Filling a voltage combo fires cbo_SelectedIndexChanged, which after load adds an
        ' asterisk. Resetting the text after each control means a refresh leaves the button
        ' unmarked.
        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' Builds one command list and sends it in a single write. The four type and threshold
    ''' registers are forced to 0 and queued first, then each enabled control adds its register
    ''' through the recursive overload, and the list is read back only when the write returned 0.
    ''' </summary>
    Private Sub UpdateRegisters()
        Dim returnValue As Integer
        Dim CommandList As New List(Of RegisterClass)

        If SelectedDeviceIndex = -1 Then
            MsgBox("Please select a device in the main window before attempting to set the voltage.")
            Exit Sub
        End If

        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_MANUAL_VID_TYPE, 0)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_OUVP_FIXED_THR, 0)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_MANUAL_VID_TYPE, 0)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_OUVP_FIXED_THR, 0)

        CommandList.Add(Sequoia.LP0_MANUAL_VID_TYPE)
        CommandList.Add(Sequoia.LP0_OUVP_FIXED_THR)
        CommandList.Add(Sequoia.LP1_MANUAL_VID_TYPE)
        CommandList.Add(Sequoia.LP1_OUVP_FIXED_THR)

        For Each ctrl As Control In Me.Controls
            If ctrl.Enabled Then
                UpdateRegisters(ctrl, CommandList)
            End If
        Next

        returnValue = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, CommandList)  'Write the List

        If returnValue = 0 Then
            returnValue = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, CommandList)
        End If

        ' A return of 0 clears the icon, -1 is reported as a USB connection problem, and any other
        ' value, from the write or the read-back, is reported as an I2C bus interruption.
        If returnValue = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf returnValue = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub

    ''' <summary>
    ''' Turns each enabled input control into a stored register value and adds that register to
    ''' commandList. Labels, Buttons, PictureBoxes and TextBoxes add nothing, and control types with
    ''' no case here are ignored too.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim RegisterCalibrator As RegisterClass
        Dim cboBox As ComboBox
        Dim checkBox As CheckBox
        Dim numBox As NumericUpDown
        Dim numValue As Integer
        Dim strName As String
        Select Case controlItem.GetType
            Case GetType(TabControl)
                Dim targetTab As TabControl = CType(controlItem, TabControl)
                For Each tab As TabPage In targetTab.TabPages
                    For Each ctrl As Control In tab.Controls
                        If ctrl.Enabled Then
                            UpdateRegisters(ctrl, commandList)
                        End If
                    Next
                Next
            Case GetType(System.Windows.Forms.GroupBox), GetType(Panel)
                Dim targetGroup As Control = controlItem
                For Each ctrl As Control In targetGroup.Controls
                    If ctrl.Enabled Then
                        UpdateRegisters(ctrl, commandList)
                    End If
                Next
            Case GetType(System.Windows.Forms.Label), GetType(System.Windows.Forms.Button), GetType(System.Windows.Forms.PictureBox), GetType(System.Windows.Forms.TextBox)
                'Do nothing
            Case GetType(System.Windows.Forms.CheckBox)
                strName = controlItem.Name
                RegisterCalibrator = ControlDictionary(controlItem.Name)
                commandList.Add(RegisterCalibrator)
                checkBox = CType(controlItem, CheckBox)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterCalibrator, Bln2Int((checkBox.Checked)))
            Case GetType(NumericUpDown)
                strName = controlItem.Name
                RegisterCalibrator = ControlDictionary(controlItem.Name)
                commandList.Add(RegisterCalibrator)
                numBox = CType(controlItem, NumericUpDown)
                ' Reverses the refresh formula: raw = (value - Offset) / Delta, rounded by CInt to
                ' the nearest integer with ties to even. For example, 3 with Offset 1 and Delta
                ' 0.5 gives 4.
                numValue = CInt((Convert.ToSingle(numBox.Value) - RegisterCalibrator.Offset) / RegisterCalibrator.Delta)
                If numValue < 0 Then
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterCalibrator, Int2UInt(numValue, RegisterCalibrator.Length)) 'Convert to 2's Complement if < 0
                Else
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterCalibrator, numValue)
                End If
            Case GetType(ComboBox)
                Try
                    strName = controlItem.Name
                    Select Case strName
                        Case cboLoopAVout.Name
                            ' A combo with no selection makes SelectedItem.ToString throw, and the
                            ' empty Catch at the end of this case skips the combo, so no VID
                            ' register is queued for it.
                            Dim outputVoltage As Single = CSng(cboLoopAVout.SelectedItem.ToString)

                            ' Device modes other than "LANLETRA" and "Intel" queue nothing for loop A.
                            ' Loop B has no mode switch and always uses the 1.55 V formula.
                            Select Case GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).DeviceMode
                                Case "LANLETRA"
                                    Dim VIDStep As Single = GetVIDStep(Sequoia.LP0_VID_TABLE)
                                    'The Set Point for POR is 1.55V
                                    '1.55v = VIDSetting * VIDStep + delta
                                    'VIDSetting = (1.55v-Delta)/VIDStep

                                    UsbCommandModule.ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VID_SETTING)
                                    ' The set point is read again from the device just before the
                                    ' comparison, so a target the CPU raised since the last
                                    ' refresh rejects lower choices.
                                    Dim CPU_VoutSetPoint As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VID_SETTING) * VIDStep / 1000 'Convert to volts
                                    ' A rejected choice clears the selection, rebuilds the list
                                    ' from the new set point and leaves a warning. Nothing is
                                    ' queued, so this write doesn't change the loop's VID
                                    ' register.
                                    If outputVoltage < CPU_VoutSetPoint Then
                                        'Write Error Message
                                        cboLoopAVout.SelectedIndex = -1
                                        PopulateVoutComboBox(cboLoopAVout, CPU_VoutSetPoint, Sequoia.LP0_VID_TABLE)
                                        SetWarning(cboLoopAVout, "")
                                        SetWarning(cboLoopAVout, "The VID target has been changed by the CPU and the selected voltage is no longer valid. Please select a new value.")
                                    Else
                                        Dim i2cValue As Integer
                                        ' Counts down from 1.55 V in VID steps; for example, 1.200
                                        ' V with a 10 mV step gives 35.
                                        i2cValue = CInt((1.55 - outputVoltage) * 1000 / VIDStep)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VID_SETTING_I2C, i2cValue)
                                        commandList.Add(Sequoia.LP0_VID_SETTING_I2C)
                                    End If
                                Case "Intel"
                                    Dim VIDStep As Single = GetVIDStep(Sequoia.LP0_VID_TABLE)
                                    ' VIDStart is the voltage in millivolts that maps to code 0 in
                                    ' this encoding, and only this mode uses it.
                                    Dim VIDStart As Integer = GetVIDStart(Sequoia.LP0_VID_TABLE)

                                    UsbCommandModule.ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VID_SETTING)
                                    Dim CPU_VoutSetPoint As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VID_SETTING) * VIDStep / 1000 'Convert to volts
                                    If outputVoltage < CPU_VoutSetPoint Then
                                        'Write Error Message
                                        cboLoopAVout.SelectedIndex = -1
                                        PopulateVoutComboBox(cboLoopAVout, CPU_VoutSetPoint, Sequoia.LP0_VID_TABLE)
                                        SetWarning(cboLoopAVout, "")
                                        SetWarning(cboLoopAVout, "The VID target has been changed by the CPU and the selected voltage is no longer valid. Please select a new value.")
                                    Else
                                        Dim i2cValue As Integer = 0
                                        ' 0 V is stored as code 0 directly, because the formula
                                        ' would give a negative code.
                                        If outputVoltage = 0 Then
                                            i2cValue = 0
                                        Else
                                            ' For example, table value 0 (start 500 mV, 10 mV
                                            ' step) with 1.000 V gives 50, and table value 1 (250
                                            ' mV, 5 mV step) gives 150.
                                            i2cValue = CInt((outputVoltage * 1000 - VIDStart) / VIDStep)
                                        End If
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VID_SETTING_I2C, i2cValue)
                                        commandList.Add(Sequoia.LP0_VID_SETTING_I2C)
                                    End If
                            End Select
                        Case cboLoopBVout.Name
                            Dim outputVoltage As Single = CSng(cboLoopBVout.SelectedItem.ToString)
                            Dim VIDStep As Single = GetVIDStep(Sequoia.LP1_VID_TABLE)

                            'Make sure new Vout setting is >= the VID setting from the CPU
                            UsbCommandModule.ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VID_SETTING)
                            Dim CPU_VoutSetPoint As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VID_SETTING) * VIDStep / 1000 'Convert to volts
                            If outputVoltage < CPU_VoutSetPoint Then
                                'Write Error Message
                                cboLoopBVout.SelectedIndex = -1
                                PopulateVoutComboBox(cboLoopBVout, CPU_VoutSetPoint, Sequoia.LP1_VID_TABLE)
                                SetWarning(cboLoopBVout, "")
                                SetWarning(cboLoopBVout, "The VID target has been changed by the CPU and the selected voltage is no longer valid. Please select a new value.")
                            Else
                                'Set the internal VID value
                                Dim i2cValue As Integer
                                ' This is the same count-down-from-1.55 V encoding as loop A in
                                ' LANLETRA mode. For example, 1.000 V with a 5 mV step gives 110.
                                i2cValue = CInt(((1.55 - outputVoltage) * 1000) / GetVIDStep(Sequoia.LP1_VID_TABLE))
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VID_SETTING_I2C, i2cValue)
                                commandList.Add(Sequoia.LP1_VID_SETTING_I2C)

                            End If

                        Case Else
                            RegisterCalibrator = ControlDictionary(controlItem.Name) 'General form binding uses the cbo Obj in the ControlDictionary
                            commandList.Add(RegisterCalibrator)
                            cboBox = CType(controlItem, ComboBox)
                            ' Other combos store their selected index as the register value, the
                            ' reverse of RefreshForm's index assignment.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterCalibrator, cboBox.SelectedIndex)
                    End Select
                Catch ex As Exception
                End Try

        End Select
    End Sub

#End Region

    ''' <summary>
    ''' Populates the Vout ComboBoxes with values that are greater than the current Vout value read from the CPU and updates the Error Provider object based on the result.
    ''' </summary>
    ''' <param name="cbo">ComboBox Pointer (Reference)</param>
    ''' <param name="minimumVout">Minimum allowed Vout Setting based on CPU Value</param>

    Private Sub PopulateVoutComboBox(ByRef cbo As ComboBox, ByVal minimumVout As Single, ByVal vidTableRegister As RegisterClass)
        Dim userSelectedValue As Single = -1
        Dim updateUserSelection As Boolean = True
        Dim VIDSize As Integer = 0

        'Get the old VID value
        If Not FormLoaded Then
            ' Before load, the target is the CPU set point itself, so the first fill selects the
            ' current voltage. After load, a selected item is kept if it survives the rebuild, and
            ' an empty selection stays empty with no warning.
            userSelectedValue = minimumVout
        ElseIf cbo.SelectedItem = Nothing Or cbo.SelectedIndex = -1 Then
            updateUserSelection = False
        Else
            userSelectedValue = CSng(cbo.SelectedItem.ToString)
        End If


        cbo.Items.Clear()


        VIDSize = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, vidTableRegister) 'Get the new size of the table
        Dim VIDStep As Single = GetVIDStep(vidTableRegister)
        Dim maximumVout As Single = 0
        Select Case VIDSize
            Case 0
                maximumVout = 2.2
            Case 1
                maximumVout = 1.52
            Case 2
                maximumVout = 1.55
            Case 3
                maximumVout = 2.2
        End Select


        ' For example, table value 1 with a set point of 0.800 V gives codes 160 to 304, which
        ' lists 145 items from 0.800 to 1.520.
        Dim minSetting As Integer = CInt(minimumVout * 1000 / VIDStep)
        Dim maxSetting As Integer = CInt(maximumVout * 1000 / VIDStep)

        For i As Integer = minSetting To maxSetting
            cbo.Items.Add(Format(i * VIDStep / 1000, "0.000")) 'Update the VID ComboBox with new values
        Next


        ' FindStringExact matches the value formatted like the items. For example, 1.1 becomes
        ' "1.100" and finds only that item.
        Dim foundIndex As Integer = cbo.FindStringExact(Format(userSelectedValue, "0.000")) 'Check if the user value from the CPU is inside the range of the new table
        ' A previous choice that falls outside the new range is dropped and warned about; the list
        ' is never extended to keep it.
        If (foundIndex <> -1) And updateUserSelection Then
            cbo.SelectedIndex = foundIndex
            SetWarning(cbo, "") 'Remove warning if found
        ElseIf (updateUserSelection) And (foundIndex = -1) Then
            cbo.SelectedIndex = -1
            SetWarning(cbo, "Please select a valid voltage.")
        Else
            cbo.SelectedIndex = -1
        End If


    End Sub
    ''' <summary>
    ''' Returns the VID step in millivolts for the table value: 10 for 0 or 3, 5 for 1, 6.25 for 2,
    ''' and 0 for any other value. Each call reads the table register value again, so the step
    ''' matches the current table.
    ''' </summary>
    Private Function GetVIDStep(ByVal vidTableRegister As RegisterClass) As Single
        Dim returnValue As Single
        Dim vidTableValue As Integer
        vidTableValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, vidTableRegister)
        Select Case vidTableValue
            Case 0, 3
                returnValue = 10
            Case 1
                returnValue = 5
            Case 2
                returnValue = 6.25
        End Select
        Return returnValue
    End Function
    ''' <summary>
    ''' Returns the start voltage in millivolts for the table value: 500 for 0, 250 for 1, 0 for 2,
    ''' 200 for 3, and 0 otherwise. Only the second device-mode case of loop A uses it.
    ''' </summary>
    Private Function GetVIDStart(ByVal vidTableRegister As RegisterClass) As Single
        Dim returnValue As Single
        Dim vidTableValue As Integer
        vidTableValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, vidTableRegister)
        Select Case vidTableValue
            Case 0
                returnValue = 500
            Case 1
                returnValue = 250
            Case 2
                returnValue = 0
            Case 3
                returnValue = 200
        End Select
        Return returnValue
    End Function

    'Launches the help document
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(SequoiaHelpDocumentsModule.SequoiaHelpDocuments.VoutControl)
    End Sub
End Class
