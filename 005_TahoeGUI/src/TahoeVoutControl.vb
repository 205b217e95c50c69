Imports System.ComponentModel

Public Class TahoeVoutControl
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    Private FormLoaded As Boolean = False
    Public WithEvents RegisterUpdate As MainForm = frmMain

    Private original_lp0_manual_vid_type As Integer
    Private original_lp0_ouvp_fixed_thr As Integer
    Private original_lp1_manual_vid_type As Integer
    Private original_lp1_ouvp_fixed_thr As Integer

    ''' <summary>
    ''' Changes to "Tahoe" on the main form rebuild this form.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As System.Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged

        'This function allows this form to update itself based on something on the main form
        If e.PropertyName = "Tahoe" Then RefreshForm()

    End Sub

    Private Sub TahoeOnOffSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'This determines if the form is visible and reloads everything on the form
        If (Me.Visible And FormLoaded) Then RefreshForm()
    End Sub

    Private Sub TahoeVoutControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Set the padding for each field in the form and put an error symbol to the left of items
        'with errors.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        ' Both providers have the form as ContainerControl, so this walks the same controls as the
        ' line above.
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)

        ' errWriteButton is not covered by setIconPadding, so its padding is set here.
        errWriteButton.SetIconPadding(btnWrite, 5)

        'This form takes each control on the form and places it in a dictionary that pairs the control name with
        'a TahoeRegister from above.
        BuildControlDictionary()

        'Update all items based on current information stored on the device
        RefreshForm()

        'Start the timer to monitor errors
        tmrErrorProvider.Start()

        ' Registers to be restored on close, taken again each time the form is shown
        original_lp0_manual_vid_type = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_MANUAL_VID_TYPE)
        original_lp0_ouvp_fixed_thr = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_OUVP_FIXED_THR)
        original_lp1_manual_vid_type = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_MANUAL_VID_TYPE)
        original_lp1_ouvp_fixed_thr = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_OUVP_FIXED_THR)

        FormLoaded = True
    End Sub

    Private Sub TahoeVoutControl_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible AndAlso SelectedDeviceIndex <> -1 Then
            original_lp0_manual_vid_type = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_MANUAL_VID_TYPE)
            original_lp0_ouvp_fixed_thr = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_OUVP_FIXED_THR)
            original_lp1_manual_vid_type = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_MANUAL_VID_TYPE)
            original_lp1_ouvp_fixed_thr = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_OUVP_FIXED_THR)
        End If
    End Sub

    ''' <summary>
    ''' &amp;H2000000 is WS_EX_COMPOSITED. It paints the window and its children with double
    ''' buffering, which cuts flicker when the timer toggles controls.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim param As CreateParams = MyBase.CreateParams
            param.ExStyle = param.ExStyle Or &H2000000
            Return param
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        'This code is executed when the form is closed.  Rather than unload the form when the red X is clicked
        'we hide the form and cancel the event.  Other types of close events will unload the form

        If (e.CloseReason <> CloseReason.WindowsShutDown) AndAlso (e.CloseReason <> CloseReason.ApplicationExitCall) AndAlso (e.CloseReason <> CloseReason.FormOwnerClosing) Then

            'This will cancel most unloading.  With this set, the only way to unload this form is with the
            'ExitApplication button at the bottom of the main window
            e.Cancel = True
        End If

        Dim TargetRegisters As New List(Of RegisterClass)

        ' The restore runs for every close reason, including shutdown and application exit. The
        ' I2C VID targets are zeroed in the same write as the restored mode and threshold
        ' registers. The list is then read back so later reads match the chip.
        If (SelectedDeviceIndex <> -1) Then
            ' Revert all the stuff briefly tweaked.
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_VID_SETTING_I2C, 0)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_VID_SETTING_I2C, 0)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_MANUAL_VID_TYPE, original_lp0_manual_vid_type)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_OUVP_FIXED_THR, original_lp0_ouvp_fixed_thr)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_MANUAL_VID_TYPE, original_lp1_manual_vid_type)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_OUVP_FIXED_THR, original_lp1_ouvp_fixed_thr)
            TargetRegisters.Add(TahoeRegisterModule.Tahoe.LP0_VID_SETTING_I2C)
            TargetRegisters.Add(TahoeRegisterModule.Tahoe.LP1_VID_SETTING_I2C)
            TargetRegisters.Add(TahoeRegisterModule.Tahoe.LP0_MANUAL_VID_TYPE)
            TargetRegisters.Add(TahoeRegisterModule.Tahoe.LP0_OUVP_FIXED_THR)
            TargetRegisters.Add(TahoeRegisterModule.Tahoe.LP1_MANUAL_VID_TYPE)
            TargetRegisters.Add(TahoeRegisterModule.Tahoe.LP1_OUVP_FIXED_THR)
            WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, TargetRegisters)
            ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, TargetRegisters)
            ' Handlers of FormClosing are only raised when a device is selected.
            MyBase.OnFormClosing(e)

            'Hide the window
            Me.Hide()


        Else

            ' With no device selected, nothing is restored. For a user close the form stays
            ' visible because Cancel is already set.
            MsgBox("Please select the target device in the Main Window.")

        End If

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        'Write the new value to the EEPROM using the I2C function call.

        'Write registers to the device
        UpdateRegisters()
        'Update main window
        frmMain.NotifyPropertyChanged("Tahoe")

    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Re-read the calculated VID setting register and update the GUI
        ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_VID_SETTING)
        ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_VID_SETTING)
        RefreshForm()
        ' A refresh clears any earlier write error and the unsaved-change asterisk.
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick

        Dim ActiveControl As Control

        ' Stopping first and restarting at the end means ticks never overlap. The next check comes
        ' 500 ms after this one finishes, not after it started.
        tmrErrorProvider.Stop()

        'Make sure the device and register are still valid

        SelectedDeviceIndex = SelectedDeviceIndex
        SelectedGroupIndex = SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then

            If Use8BitAddress Then
                ' In 8-bit display mode the 7-bit address is shown shifted left by one, so 0x30 is
                ' shown as 0x60. PadLeft keeps at least two hex digits.
                Me.Text = "Vout Control - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Vout Control - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")

            End If

        End If

        'Check to see if the device is selected
        If SelectedDeviceIndex = -1 Then

            ' Disabled controls are skipped by RefreshForm and UpdateRegisters, so with no device
            ' nothing on the form is read or written.
            For Each ActiveControl In Me.Controls

                ActiveControl.Enabled = False

            Next

            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")

        Else

            'Check to see if there are any errors in this window
            If CheckErrors() Then

                For Each ActiveControl In Me.Controls

                    ActiveControl.Enabled = True

                Next

                ' Every control is enabled first, so Write must be disabled after the loop or the
                ' loop would turn it back on.
                btnWrite.Enabled = False
                SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")

                btnRefresh.Enabled = True
                SetWarning(btnRefresh, Nothing)

            ElseIf OnLineMode And (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0) Then

                For Each ActiveControl In Me.Controls

                    ActiveControl.Enabled = True

                Next

                ' Same order as above: the enable loop runs first, then Write and Read are turned
                ' off.
                btnWrite.Enabled = False
                SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
                btnRefresh.Enabled = False
                SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

            Else

                For Each ActiveControl In Me.Controls

                    ActiveControl.Enabled = True

                Next

                SetWarning(btnWrite, Nothing)
                SetWarning(btnRefresh, Nothing)

            End If

        End If

        tmrErrorProvider.Start()

    End Sub

    Private Function CheckErrors() As Boolean

        'Returns true if there are still errors in the form that prevent
        'anything from being written to the device

        Dim FormError As Boolean = False
        Dim TabError As Boolean = False

        ' Only ErrorProvider1 messages count. Warnings such as "Select a valid item" never disable
        ' Write.
        For Each ControlItem In Me.Controls

            CheckErrors(ControlItem, FormError, TabError)

        Next

        Return FormError

    End Function


    ''' <summary>
    ''' tabError is ByRef so a child tab page can flag its parent. A page's Tag is reset to 0 on
    ''' each pass and set to 1 when any control on it has an error.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)

        'First see that the desired item can return an error message

        Dim NewTabControl As TabControl
        Dim NewTabPage As TabPage
        Dim ActiveControl As Control
        Dim ControlType As Type = controlItem.GetType
        Dim TabHasError As Boolean

        If (ControlType Is GetType(TabControl)) Then

            'If the device is a tab control, look at each tab page that has errors

            NewTabControl = controlItem

            For Each NewTabPage In NewTabControl.TabPages

                TabHasError = False
                NewTabPage.Tag = 0

                For Each ActiveControl In NewTabPage.Controls

                    CheckErrors(ActiveControl, formError, TabHasError)

                Next

                If TabHasError Then
                    NewTabPage.Tag = 1
                    tabError = True
                End If

            Next

        ElseIf (ControlType Is GetType(GroupBox)) Then

            'If this is a group box, check all the controls for errors

            Dim Box As GroupBox = controlItem

            For Each ActiveControl In Box.Controls

                CheckErrors(ActiveControl, formError, tabError)

            Next

        Else

            'Find all the error messages and check the length
            Dim Message As String = ErrorProvider1.GetError(controlItem)
            ' GetError returns an empty string when no error is set, hence the length test.
            If Message.Length > 0 Then

                tabError = True
                formError = True

            End If

        End If

    End Sub


#Region "Error Functions"

    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)

        Dim c As Control
        For Each c In controls

            Provider.SetIconPadding(c, 5)
            Provider.SetIconAlignment(c, ErrorIconAlignment.MiddleRight)

            setIconPadding(Provider, c.Controls)

        Next

    End Sub

    Private Sub ClearMessages(ByRef targetControl As Control, Optional ByVal clearChildren As Boolean = False)

        'Clear any error and warning messages from the device

        SetError(targetControl, "")
        SetWarning(targetControl, "")
        ' DoEvents lets the cleared icons repaint before continuing, but it can also run other
        ' queued events here.
        Application.DoEvents()

        If clearChildren AndAlso targetControl.HasChildren Then

            Dim C As Control

            For Each C In targetControl.Controls
                ClearMessages(C, clearChildren)
            Next

        End If

    End Sub

    ''' <summary>
    ''' Walks every nested control and appends each non-empty message. The list passed in is not
    ''' cleared first.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList( _
            ByVal provider As ErrorProvider, _
            ByVal controls As Control.ControlCollection, _
            ByVal errors As List(Of String))

        Dim message As String
        Dim c As Control

        For Each c In controls

            message = provider.GetError(c)

            If message.Length > 0 Then

                errors.Add(message)

            End If

            ErrorProviderErrorsList(provider, c.Controls, errors)

        Next

    End Sub

    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub

    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(sender, warningString)
    End Sub

#End Region

#Region "Update Form Settings"

    Private Sub BuildControlDictionary()

        'This dictionary allows the program to dynamically associate GUI
        'controls on the form with EEPROM registers in the aardvark

    End Sub

    ''' <summary>
    ''' FormLoaded keeps the fills done during Load from marking Write with an asterisk.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                            Handles cboLoopAVout.SelectedIndexChanged, cboLoopBVout.SelectedIndexChanged
        Dim tempMessage As String = ""

        If FormLoaded Then

            Dim CBO As ComboBox = sender

            'check to see if the value is selected
            If (CBO.SelectedIndex = -1) And CBO.Enabled Then

                'The value is not selected.  Show an error message
                tempMessage = "Select a valid item"

            Else : tempMessage = ""

            End If

            ' An empty string clears the warning, so a disabled or selected combo shows none.
            SetWarning(sender, tempMessage)
            btnWrite.Text = "Write to device*"

        End If

    End Sub

    Private Sub RefreshForm()


        Dim ActiveControl As Control

        'Make sure the device and register are still valid

        SelectedDeviceIndex = SelectedDeviceIndex

        ' Only enabled controls are refreshed, matching the rule in UpdateRegisters.
        For Each ActiveControl In Me.Controls

            If ActiveControl.Enabled Then RefreshForm(ActiveControl)

        Next

    End Sub

    Private Sub RefreshForm(ByRef controlItem As Control)

        'This function updates elements of the control based on the value in the corresponding register
        ' TahoeRegisterModule.Tahoe control

        Dim ControlType As Type

        Dim TC As TabControl
        Dim TP As TabPage
        Dim ActiveControl As Control

        Dim tmpReg As RegisterClass

        Dim CBO As ComboBox
        Dim nud As NumericUpDown
        Dim TB As TextBox
        Dim tempStep As Single

        'Update a tab control by updating each page
        ControlType = controlItem.GetType

        If ControlType Is GetType(TabControl) Then

            TC = controlItem

            For Each TP In TC.TabPages

                For Each ActiveControl In TP.Controls

                    If (ActiveControl.Enabled) Then RefreshForm(ActiveControl)

                Next

            Next

            'Update a groupbox by updating each control it contains
        ElseIf ControlType Is GetType(GroupBox) Then

            Dim Group As GroupBox = controlItem

            For Each ActiveControl In Group.Controls

                If (ActiveControl.Enabled) Then RefreshForm(ActiveControl)

            Next

            'Update CheckBoxes
        ElseIf ControlType Is GetType(CheckBox) Then

            Dim controlString As String = controlItem.Name
            tmpReg = ControlDictionary.Item(controlItem.Name)
            DirectCast(controlItem, CheckBox).Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpReg))

            'Update combobox items
        ElseIf ControlType Is GetType(ComboBox) Then

            Dim controlString As String = controlItem.Name

            If controlString = cboLoopAVout.Name Then

                CBO = controlItem
                tempStep = GetVIDStep(Tahoe.LP0_VID_TABLE)
                ' The current VID setting, converted to volts, becomes the lowest choice offered.
                ' For example, a setting of 80 with a 6.25 mV step gives 0.5 V.
                Dim VoltageChange As Single = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_VID_SETTING) * tempStep) / 1000
                PopulateVoutComboBox(CBO, VoltageChange, Tahoe.LP0_VID_TABLE)

            ElseIf controlString = cboLoopBVout.Name Then

                CBO = controlItem
                tempStep = GetVIDStep(Tahoe.LP1_VID_TABLE)
                Dim VoltageChange As Single = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_VID_SETTING) * tempStep) / 1000
                PopulateVoutComboBox(CBO, VoltageChange, Tahoe.LP1_VID_TABLE)

            Else

                tmpReg = ControlDictionary.Item(controlItem.Name)
                CBO = controlItem

                Try
                    CBO.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpReg)

                Catch ex As Exception
                    'If the register value is out of bounds (something was entered by hand) then deselect the value and show an error message
                    CBO.SelectedIndex = -1
                    CBO.Text = ""
                    SetError(CBO, "Please select a valid value")
                End Try

            End If

            'Update NumericUpDowns
        ElseIf ControlType Is GetType(NumericUpDown) Then

            tmpReg = ControlDictionary.Item(controlItem.Name)

            nud = controlItem
            Dim controlString As String = controlItem.Name

            nud.Minimum = tmpReg.Min
            nud.Maximum = tmpReg.Max
            nud.Increment = tmpReg.Delta

            If tmpReg.Signed Then

                'Make sure that the increment is the entire step size
                SetValue(nud, (UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpReg), tmpReg.Length) * tmpReg.Delta) + tmpReg.Offset)

            Else

                Dim Temp As Single = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpReg) * tmpReg.Delta) + tmpReg.Offset
                SetWarning(nud, SetValue(nud, Temp))

            End If

            'All other items - update the textbox with the value.
        ElseIf ControlType Is GetType(TextBox) Then

            tmpReg = ControlDictionary.Item(controlItem.Name)

            TB = controlItem
            Dim controlString As String = controlItem.Name

            TB.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpReg) * tmpReg.Delta)

        End If

        ' Filling a combo raises SelectedIndexChanged, which adds the asterisk. Resetting the text
        ' here after each refresh stops a plain refresh from looking like an unsaved change.
        btnWrite.Text = "Write to device"

    End Sub

    Private Sub UpdateRegisters()

        'Write updated registers in the CommandList to the device
        'This function is generally called by the write buttons in each
        'page of tabbed pages.

        'The CommandList collection is used because some actions will need
        'to act on multiple unrelated registers. For example, writing to
        'Port A in an MCP23017 will also write to Port B because the ports
        'are joined in the device's register addrss space. By building a
        'collection of unrelated commands, then rewriting everything in
        'that collection, we are guaranteed to write everything correctly.

        Dim CommandList As New List(Of RegisterClass)
        Dim ErrorReturn As Integer

        If SelectedDeviceIndex = -1 Then

            MsgBox("Please select a device in the main window before attempting to set the voltage.")
            Exit Sub

        ElseIf cboLoopAVout.SelectedIndex = -1 Or cboLoopBVout.SelectedIndex = -1 Then

            ' A voltage list left with no selection has no target to send, so nothing is written.
            errWriteButton.SetError(btnWrite, "Select a valid voltage before writing to the device.")

        Else

            'To properly account for the settings when going into manual mode, set the VID 
            'control mode to 1 and the OUVP fixed threshold mode to 0.  Also change the value 
            'in the "manual" register to make sure that the output is at the right value.

            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_MANUAL_VID_TYPE, 0)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_OUVP_FIXED_THR, 0)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_MANUAL_VID_TYPE, 0)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_OUVP_FIXED_THR, 0)


            CommandList.Add(Tahoe.LP0_MANUAL_VID_TYPE)
            CommandList.Add(Tahoe.LP0_OUVP_FIXED_THR)
            CommandList.Add(Tahoe.LP1_MANUAL_VID_TYPE)
            CommandList.Add(Tahoe.LP1_OUVP_FIXED_THR)

            'Add all the commands from the main page to the list.
            For Each ActiveControl As Control In Me.Controls

                ' Only enabled controls add registers, so anything disabled by the timer is left
                ' unwritten.
                If ActiveControl.Enabled Then UpdateRegisters(ActiveControl, CommandList)

            Next

            'Write to all devices
            ErrorReturn = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, CommandList)

            ' The write is only read back when it returned 0. After a failed write the list keeps
            ' what was staged.
            If ErrorReturn = 0 Then

                'Read everything on the device.
                ErrorReturn = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, CommandList)

            End If

            ' Return codes: 0 means success, -1 means USB trouble, and any other value means an
            ' I2C bus interruption.
            If ErrorReturn = 0 Then

                errWriteButton.SetError(btnWrite, "")

            ElseIf ErrorReturn = -1 Then

                errWriteButton.SetError(btnWrite, "Check USB cable connections.")

            Else

                errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")

            End If

        End If

    End Sub

    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))

        'This function is called by UpdateRegisters.  It takes the active control
        'that is passed to it and determines the control type. Based on that type
        'update the appropriate value in the commandList array

        'For recursive calls to handle a tab control
        Dim controlType As Type = controlItem.GetType
        Dim tp As TabPage
        Dim ActiveControl As Control

        'Declare items for each command type here
        Dim tmpReg As RegisterClass

        Dim CBO As ComboBox

        If (controlType Is GetType(TabControl)) Then

            'Add each tab page in a commmand
            Dim TC As TabControl = controlItem

            For Each tp In TC.TabPages

                For Each ActiveControl In tp.Controls

                    If (ActiveControl.Enabled) Then UpdateRegisters(ActiveControl, commandList)

                Next

            Next

        ElseIf (controlType Is GetType(GroupBox)) Then

            'Add each control in the group. Don't add the groupbox itself
            Dim GB As GroupBox = controlItem

            For Each ActiveControl In GB.Controls

                If (ActiveControl.Enabled) Then UpdateRegisters(ActiveControl, commandList)

            Next

        ElseIf (controlType Is GetType(Label)) OrElse (controlType Is GetType(Button)) OrElse (controlType Is GetType(PictureBox)) OrElse (controlType Is GetType(TextBox)) Then

            'Don't do anything because lables and buttons do not have information that should be changed on the device.
            'Buttons that act on a register (write all, read all, restore defaults) will be implemented as
            'seperate subroutines

        ElseIf (controlType Is GetType(CheckBox)) Then

            Dim controlString As String = controlItem.Name

            tmpReg = ControlDictionary.Item(controlItem.Name)
            commandList.Add(tmpReg)
            Dim cbx As CheckBox = controlItem

            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpReg, Bln2Int(cbx.Checked))

        ElseIf (controlType Is GetType(NumericUpDown)) Then
            'Do something for numericupdown fields

            Dim controlString As String = controlItem.Name
            tmpReg = ControlDictionary.Item(controlItem.Name)
            commandList.Add(tmpReg)

            Dim tempValue As Integer = (Convert.ToSingle(DirectCast(controlItem, NumericUpDown).Value) - tmpReg.Offset) / tmpReg.Delta

            If (tempValue < 0) Then

                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpReg, Int2UInt(tempValue, tmpReg.Length))

            Else

                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpReg, tempValue)

            End If

        ElseIf (controlType Is GetType(ComboBox)) Then


            'Update all comboboxes
            Try
                Dim controlString As String = controlItem.Name

                'Do something for Combobox fields
                If (controlString = cboLoopAVout.Name) Then

                    'Find the correct voltage ID and send that to the device

                    Dim DestinationVoltage As Single = cboLoopAVout.SelectedItem.ToString

                    Dim DeviceModeLA As String = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).DeviceMode
                    ' Only "LANLETRA" and "Intel" are handled. Any other DeviceMode adds nothing for
                    ' loop A, while loop B below has no mode check at all.
                    Select Case DeviceModeLA
                        Case "LANLETRA"

                            Dim tempStep As Single = GetVIDStep(Tahoe.LP0_VID_TABLE)

                            ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_VID_SETTING)
                            ' The read just above makes this floor follow what the CPU commands
                            ' now, not the value seen at the last refresh. A rejected target exits
                            ' before adding LP0_VID_SETTING_I2C, but the four mode registers set
                            ' by the caller are still written.
                            Dim MinimumVoltage As Single = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_VID_SETTING) * tempStep) / 1000

                            'This value cannot be below the current output voltage
                            If DestinationVoltage < MinimumVoltage Then

                                'Deselect this incorrect value and populate the combo box
                                cboLoopAVout.SelectedIndex = -1
                                PopulateVoutComboBox(cboLoopAVout, MinimumVoltage, Tahoe.LP0_VID_TABLE)

                                SetWarning(cboLoopAVout, "")
                                SetWarning(cboLoopAVout, "The VID target has been changed by the CPU and the selected voltage is no longer valid. Please select a new value.")

                                Exit Sub

                            End If

                            ' Loop A in LANLETRA mode counts IDs down from 1.55 V, so a higher voltage
                            ' gives a lower ID and 1.55 V gives 0. With a 10 mV step, choosing
                            ' 1.000 V gives (0.55 * 1000) / 10 = 55. The Integer conversion rounds
                            ' to the nearest whole number rather than truncating.
                            Dim DestinationVoltageID As Integer = ((1.55 - DestinationVoltage) * 1000) / tempStep
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_VID_SETTING_I2C, DestinationVoltageID)
                            commandList.Add(Tahoe.LP0_VID_SETTING_I2C)

                        Case "Intel"

                            Dim tempStep As Single = GetVIDStep(Tahoe.LP0_VID_TABLE)
                            Dim Offset As Integer = GetVIDStart(Tahoe.LP0_VID_TABLE)

                            ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_VID_SETTING)
                            Dim MinimumVoltage As Single = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_VID_SETTING) * tempStep) / 1000

                            'This value cannot be below the current output voltage
                            If DestinationVoltage < MinimumVoltage Then

                                'Deselect this incorrect value and populate the combo box
                                cboLoopAVout.SelectedIndex = -1
                                PopulateVoutComboBox(cboLoopAVout, MinimumVoltage, Tahoe.LP0_VID_TABLE)

                                SetWarning(cboLoopAVout, "")
                                SetWarning(cboLoopAVout, "The VID target has been changed by the CPU and the selected voltage is no longer valid. Please select a new value.")

                            Else

                                Dim DestinationVoltageID As Integer = 0

                                If DestinationVoltage = 0 Then

                                    DestinationVoltageID = 0

                                Else

                                    DestinationVoltageID = (DestinationVoltage * 1000 - Offset) / tempStep

                                End If

                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_VID_SETTING_I2C, DestinationVoltageID)
                                commandList.Add(Tahoe.LP0_VID_SETTING_I2C)

                            End If

                    End Select

                ElseIf (controlString = cboLoopBVout.Name) Then

                    'Find the correct voltage ID and send that to the device

                    Dim DestinationVoltage As Single = cboLoopBVout.SelectedItem.ToString
                    Dim tempStep As Single = GetVIDStep(Tahoe.LP1_VID_TABLE)

                    ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_VID_SETTING)
                    Dim MinimumVoltage As Single = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_VID_SETTING) * tempStep) / 1000

                    'This value cannot be below the current output voltage
                    If DestinationVoltage < MinimumVoltage Then

                        'Deselect this incorrect value and populate the combo box
                        cboLoopBVout.SelectedIndex = -1
                        PopulateVoutComboBox(cboLoopBVout, MinimumVoltage, Tahoe.LP1_VID_TABLE)

                        SetWarning(cboLoopBVout, "")
                        SetWarning(cboLoopBVout, "The VID target has been changed by the CPU and the selected voltage is no longer valid. Please select a new value.")

                    Else

                        ' Loop B uses the same descending mapping from 1.55 V as LANLETRA loop A. With
                        ' 6.25 mV steps the list shows rounded text, so 1.006 V gives 544 / 6.25 =
                        ' 87.04, which rounds back to ID 87.
                        Dim DestinationVoltageID As Integer = ((1.55 - DestinationVoltage) * 1000) / GetVIDStep(Tahoe.LP1_VID_TABLE)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_VID_SETTING_I2C, DestinationVoltageID)
                        commandList.Add(Tahoe.LP1_VID_SETTING_I2C)

                    End If

                Else

                    tmpReg = ControlDictionary.Item(controlItem.Name)
                    commandList.Add(tmpReg)
                    CBO = controlItem

                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpReg, CBO.SelectedIndex)


                End If

            Catch ex As Exception
                'Do nothing with the exception
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the list from minimumVout up to the table's top voltage. It keeps the previous
    ''' choice when it is still in range, and warns when a prior choice has dropped out.
    ''' </summary>
    Private Sub PopulateVoutComboBox(ByRef cbo As ComboBox, ByVal minimumVout As Single, vidTableRegister As RegisterClass)
        'This utility populates the output voltage comboboxes and makes sure that the voltage setting never goes below the
        'minimum setting.  This is done to prevent catastrophic voltage drops when the ASIC wants a higher VID than the GUI
        'is putting out.  It also saves the currently-selected voltage and keeps the value selected if possible

        Dim CurrentSelectedVoltage As Single = -1
        Dim StillValid As Boolean = True

        'Save the SelectBox value and try to see if it stays selected.
        If (FormLoaded = False) Then

            ' On the first fill, before the form is marked loaded, the floor itself is
            ' preselected. So the list opens at the CPU-commanded voltage.
            CurrentSelectedVoltage = minimumVout

        ElseIf (cbo.SelectedItem = Nothing) Or (cbo.SelectedIndex = -1) Then

            ' With nothing selected, StillValid is False and the last branch below deselects
            ' without raising a warning.
            StillValid = False

        Else

            CurrentSelectedVoltage = cbo.SelectedItem.ToString
        End If

        ' Clearing the items also clears the selection, which is why the selected voltage is saved
        ' above first.
        cbo.Items.Clear()

        'Determine which VID type is being used
        Dim vidTableValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, vidTableRegister)
        Dim vidStep As Single = GetVIDStep(vidTableRegister)
        Dim vidOffset As Single = 0

        ' A table value outside 0 to 3 leaves vidOffset at 0, so the list tops out at 0 V.
        Select Case vidTableValue
            Case 0
                vidOffset = 2.2
            Case 1
                vidOffset = 1.52
            Case 2
                vidOffset = 1.55
            Case 3
                vidOffset = 2.2
        End Select

        ' Worked example: with a 5 mV step and table value 1, MaximumVid = 1.52 * 1000 / 5 = 304.
        ' A 0.8 V floor gives MinimumVid 160, so the list runs 0.800 to 1.520 in 145 entries. If
        ' the floor is above the top, the loop runs zero times and the list is empty.
        Dim MinimumVid As Integer = minimumVout * 1000 / vidStep
        Dim MaximumVid As Integer = vidOffset * 1000 / vidStep

        For newVid As Integer = MinimumVid To MaximumVid

            ' Items are text with three decimals, so 6.25 mV steps are rounded for display.
            ' Callers parse this text back into a Single.
            cbo.Items.Add(Format(newVid * vidStep / 1000, "0.000"))

        Next

        ' FindStringExact matches the value formatted like the items. A Single like 0.8 becomes
        ' "0.800" and finds only that item. Both sides use the current culture's decimal
        ' separator.
        Dim newIndex As Integer = cbo.FindStringExact(Format(CurrentSelectedVoltage, "0.000"))

        If (newIndex <> -1) And StillValid Then

            'This value is still a valid selection and can be selected.  Select it
            'and remove any error message.

            cbo.SelectedIndex = newIndex
            SetWarning(cbo, "")

        ElseIf (StillValid And (newIndex = -1)) Then

            'The value is invalid and needed to be deselected.  Show an error message
            cbo.SelectedIndex = -1
            SetWarning(cbo, "Please select a valid voltage.")

        Else

            cbo.SelectedIndex = -1

        End If

    End Sub

    ''' <summary>
    ''' The step is in millivolts per VID code, since callers divide VID * step by 1000 to get
    ''' volts. No Case matches outside 0 to 3, so the function returns 0 there.
    ''' </summary>
    Private Function GetVIDStep(ByVal vidTableRegister As RegisterClass) As Single
        'This function returns the VID step size based on the VID type being used.

        'Determine which VID type is being used

        Dim VidTypeSelect = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, vidTableRegister)

        Select Case VidTypeSelect
            Case 0, 3
                Return 10

            Case 1
                Return 5

            Case 2
                Return 6.25

        End Select

    End Function


    ''' <summary>
    ''' Like GetVIDStep, this returns 0 when the table value is outside 0 to 3.
    ''' </summary>
    Private Function GetVIDStart(ByVal vidTableRegister As RegisterClass) As Single
        'This function returns the starting voltage based on the value in the calculation lookup table (CFG_VID_TABLE)

        'Determine which VID type is being used
        Select Case GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, vidTableRegister)
            Case 0
                Return 500

            Case 1
                Return 250

            Case 2
                Return 0

            Case 3
                Return 200

        End Select

    End Function

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(TahoeHelpDocuments.VoutControl)
    End Sub
#End Region

End Class
