Option Explicit On

Imports TahoeGUI.UsbCommandModule
Imports TahoeGUI.MainModule
Imports System.ComponentModel
Imports TahoeGUI.UtilityModule
Imports TahoeGUI.SierraBRegisterModule
Imports TahoeGUI.GlobalVariables

''' <summary>
''' Window for setting both loop voltage targets. The user can only hide it, and closing restores
''' the registers changed by writing.
''' </summary>
Public Class SierraBVoutControl
    'This form cannot be closed. It can only be hidden.
    Private ControlDictionary As Dictionary(Of String, RegisterClass) = New Dictionary(Of String, RegisterClass)
    Private FormLoaded As Boolean = False

    Public WithEvents RegisterUpdate As MainForm = frmMain
    ''' <summary>
    ''' Any register change announced by the main form refreshes this window.
    ''' </summary>
    Private Sub RegisterUpdate_Event() Handles RegisterUpdate.PropertyChanged
        RefreshForm()
    End Sub


    Private Sub SierraBOnOffSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'RefreshForm getStates all of the values for all of the fields on the form
        'In AttachUIData, we check against Form.Visible. If Form.Visible is still False, then we get no values, 
        'even though we think we're reading a new value in.
        If Me.Visible And FormLoaded Then
            RefreshForm()
        End If
    End Sub


    Private original_lp0_manual_vid_type As Integer
    Private original_lp0_ouvp_fixed_thr As Integer
    Private original_lp1_manual_vid_type As Integer
    Private original_lp1_ouvp_fixed_thr As Integer


    Private Sub SierraBVoutControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Let the GUI controls know what they are attached to
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        ' Both providers have this form as container, so either collection is the same set of
        ' controls.
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)

        'Set the initial values of the form
        BuildControlDictionary()
        RefreshForm()

        'There's no events firing off when values change,
        'so I need a timer that will check for errors
        tmrErrorProvider.Start()
        ' Captured here, after RefreshForm, and again each time the form is shown, so a close
        ' restores the values of the device selected when it was last shown.
        original_lp0_manual_vid_type = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_MANUAL_VID_TYPE)
        original_lp0_ouvp_fixed_thr = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_OUVP_FIXED_THR)
        original_lp1_manual_vid_type = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_MANUAL_VID_TYPE)
        original_lp1_ouvp_fixed_thr = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_OUVP_FIXED_THR)
        ' Set last so combo box events raised while the lists are first filled do not mark the
        ' Write button. It also makes PopulateVoutComboBox preselect the current setting.
        FormLoaded = True

    End Sub

    Private Sub SierraBVoutControl_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible AndAlso SelectedDeviceIndex <> -1 Then
            original_lp0_manual_vid_type = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_MANUAL_VID_TYPE)
            original_lp0_ouvp_fixed_thr = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_OUVP_FIXED_THR)
            original_lp1_manual_vid_type = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_MANUAL_VID_TYPE)
            original_lp1_ouvp_fixed_thr = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_OUVP_FIXED_THR)
        End If
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            'This code controls whether the the forms flickers when it's refreshing
            'CTRL-CLICK Form.Createparams.
            Dim cp As CreateParams = MyBase.CreateParams
            ' WS_EX_COMPOSITED paints the form and all its children double-buffered, which stops
            ' flicker while the lists are rebuilt.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' A user close is cancelled and turned into a hide. With a device selected, every close,
    ''' cancelled or not, first zeroes both I2C VID settings and restores the four registers
    ''' captured when the form was last shown. It then writes them and reads them back. Without a
    ''' device nothing is restored, and for a user close the form stays open.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        'This will be overridden only if the applicaiton itself needs the window to close.
        If (e.CloseReason <> CloseReason.WindowsShutDown) AndAlso (e.CloseReason <> CloseReason.ApplicationExitCall) AndAlso (e.CloseReason <> CloseReason.FormOwnerClosing) Then
            e.Cancel = True
        End If
        Dim WriteList As New List(Of RegisterClass)
        If SelectedDeviceIndex <> -1 Then
            Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VID_SETTING_I2C, 0)
            Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VID_SETTING_I2C, 0)
            Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_MANUAL_VID_TYPE, original_lp0_manual_vid_type)
            Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_OUVP_FIXED_THR, original_lp0_ouvp_fixed_thr)
            Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_MANUAL_VID_TYPE, original_lp1_manual_vid_type)
            Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_OUVP_FIXED_THR, original_lp1_ouvp_fixed_thr)
            WriteList.Add(SierraB.LP0_VID_SETTING_I2C)
            WriteList.Add(SierraB.LP1_VID_SETTING_I2C)
            WriteList.Add(SierraB.LP0_MANUAL_VID_TYPE)
            WriteList.Add(SierraB.LP0_OUVP_FIXED_THR)
            WriteList.Add(SierraB.LP1_MANUAL_VID_TYPE)
            WriteList.Add(SierraB.LP1_OUVP_FIXED_THR)
            WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, WriteList)
            ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, WriteList)
            ' Raises FormClosing only after the hardware writes, and only when a device is
            ' selected.
            MyBase.OnFormClosing(e)
            Me.Hide()
        Else
            MsgBox("Please select the target device in the Main Window.")
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        'Write the current values of the controls into the gobal variable
        'and throw them out on the USB interface
        Call UpdateRegisters()
        ' Raising PropertyChanged on the main form also lands in RegisterUpdate_Event. So a write
        ' refreshes this window and rebuilds both lists from the new settings.
        frmMain.NotifyPropertyChanged(Nothing)
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VID_SETTING)
        ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VID_SETTING)
        Call RefreshForm()
        Call errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

#Region "Error Providing"
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        Dim ctrl As System.Windows.Forms.Control

        ' Stopped during the checks and restarted at the end, so the next check comes 500 ms after
        ' this one finishes.
        tmrErrorProvider.Stop()
        SelectedDeviceIndex = SelectedDeviceIndex
        SelectedGroupIndex = SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then
            If Use8BitAddress = True Then
                ' 8-bit notation shows the 7-bit address shifted left one bit, e.g. 0x30 shows as
                ' 0x60.
                Me.Text = "Vout Control" & " - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
            Else
                Me.Text = "Vout Control" & " - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
            End If
        End If


        ' Priority is: no device, then a field error, then lost communication, then normal. Each
        ' later branch re-enables everything first, because an earlier tick may have disabled it
        ' all.
        If SelectedDeviceIndex = -1 Then
            For Each ctrl In Me.Controls
                ctrl.Enabled = False
            Next

            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() = True Then
            For Each ctrl In Me.Controls
                ctrl.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)
        ElseIf OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
            For Each ctrl In Me.Controls
                ctrl.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            For Each ctrl In Me.Controls
                ctrl.Enabled = True
            Next
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)

        End If
        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' True when any control has ErrorProvider1 text, including those inside tab controls and group
    ''' boxes. WarningProvider messages such as "Select a valid item" do not block writing.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim FormError As Boolean = False
        Dim TabError As Boolean = False
        For Each item In Me.Controls
            CheckErrors(item, FormError, TabError)
        Next
        Return FormError
    End Function


    ''' <summary>
    ''' Type checks are exact, so subclasses of TabControl or GroupBox, and panels, are treated as
    ''' single controls. A tab page's Tag is set to 1 when any child has an error, else 0.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim itemType As Type = controlItem.GetType
        Dim ctrl As Control
        Dim tbError As Boolean

        If itemType Is GetType(TabControl) Then
            For Each tb As TabPage In CType(controlItem, TabControl).TabPages
                tbError = False
                tb.Tag = 0 : For Each ctrl In tb.Controls
                    CheckErrors(ctrl, formError, tbError)
                Next
                If tbError = True Then
                    tb.Tag = 1
                    tabError = True
                End If
            Next
        ElseIf itemType Is GetType(GroupBox) Then
            For Each ctrl In CType(controlItem, GroupBox).Controls
                CheckErrors(ctrl, formError, tabError)
            Next
        Else
            If ErrorProvider1.GetError(controlItem).Length > 0 Then
                tabError = True
                formError = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' Recurses through every nested control, placing icons 5 pixels to the right of each one.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As System.Windows.Forms.ErrorProvider, ByVal controls As System.Windows.Forms.Control.ControlCollection)
        Dim target As System.Windows.Forms.Control
        For Each target In controls
            Provider.SetIconPadding(target, 5)
            Provider.SetIconAlignment(target, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, target.Controls)
        Next
    End Sub

    ''' <summary>
    ''' DoEvents processes pending window messages after each control is cleared and before its
    ''' children are visited.
    ''' </summary>
    Private Sub ClearMessages(ByRef targetControl As Control, Optional ByVal clearChildren As Boolean = False)
        Dim ctrl As Control
        SetError(targetControl, "")
        SetWarning(targetControl, "")
        Application.DoEvents()
        If (clearChildren) AndAlso (targetControl.HasChildren) Then
            For Each ctrl In targetControl.Controls
                ClearMessages(ctrl, clearChildren)
            Next
        End If
    End Sub

    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As System.Windows.Forms.Control.ControlCollection, ByVal errors As List(Of String))
        Dim target As System.Windows.Forms.Control
        Dim msg As String
        For Each target In controls
            msg = provider.GetError(target)
            If msg.Length > 0 Then errors.Add(msg)
            ErrorProviderErrorsList(provider, target.Controls, errors)
        Next
    End Sub

    Private Shadows Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(CType(sender, System.Windows.Forms.Control))
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(CType(sender, System.Windows.Forms.Control), errorString)
    End Sub

    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(CType(sender, System.Windows.Forms.Control), warningString)
    End Sub

#End Region

    Private Sub BuildControlDictionary()
        'This is the data structure that holds registers.
        'Key = the name of the control
        'Value = the info needed to get and set the data in that control
        '        as well as the minimum and maximum values.

        'This function does nothing in this control.
    End Sub

#Region "GUI controls"
#Region "ComboBox points back to the Dictionary Entry"
    ''' <summary>
    ''' Fires for both user and programmatic changes once loading is done. The "*" on the Write
    ''' button marks values not yet written.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoopAVout.SelectedIndexChanged, cboLoopBVout.SelectedIndexChanged
        'This will be triggered by the user or the form itself
        Dim OurRegister As RegisterClass
        Dim Warning As String = ""
        Dim cbo As ComboBox

        If FormLoaded Then
            cbo = CType(sender, ComboBox)
            ' A disabled combo box with no selection gets no warning.
            If (cbo.SelectedIndex = -1) And (cbo.Enabled = True) Then
                Warning = "Select a valid item"
            Else
                Warning = ""
            End If
            SetWarning(cbo, Warning)
            btnWrite.Text = "Write to device*"
        End If
    End Sub
#End Region


#End Region

#Region "Refresh the controls from the global variables"
    ''' <summary>
    ''' Only enabled controls are refreshed. While no device is selected the timer has disabled
    ''' every control, so a refresh then changes nothing.
    ''' </summary>
    Private Sub RefreshForm()
        'Cycle through all of the tab pages in the SierraB Clock Gen menu
        'and set the values of the controls based on the global variables

        Dim TargetControl As Control
        SelectedDeviceIndex = SelectedDeviceIndex

        For Each TargetControl In Me.Controls
            If TargetControl.Enabled = True Then
                RefreshForm(TargetControl)
            End If
        Next
    End Sub

    'This is the more specific version of RefreshForm that allows you to select
    'controls that don't just belong to the window.  It also works recursively 
    'to catch all of the controls that are in a tab control or on a panel
    Private Sub RefreshForm(ByRef controlItem As Control)
        'In the 1-D Object, controlItem, find out what kind of control it is.
        'Most controls are recursive, that is they hold 
        'other user controls.  For example, a GroupBox holds many other textboxes.
        'Find out what type controlItem is and set appropriate variables
        'in that for loop.
        Dim itemType As Type = controlItem.GetType
        Dim targetRegister As RegisterClass
        Dim cbo As ComboBox
        Dim nud As NumericUpDown
        Dim txt As TextBox
        Dim txtControlName As String
        Dim ctrlName As String

        If itemType Is GetType(TabControl) Then
            'Because a tabcontrol has tabs, and each tab can hold itemControls, cycle
            'through all of the tabs, and all of their itemControls.
            For Each tp As TabPage In CType(controlItem, TabControl).TabPages
                For Each ctrl As Control In tp.Controls
                    If ctrl.Enabled = True Then
                        RefreshForm(ctrl)
                    End If
                Next
            Next
        ElseIf itemType Is GetType(GroupBox) Then
            For Each ctrl As Control In CType(controlItem, GroupBox).Controls
                If ctrl.Enabled = True Then
                    RefreshForm(ctrl)
                End If
            Next
        ElseIf itemType Is GetType(CheckBox) Then
            txtControlName = controlItem.Name
            ' Every control reaching a ControlDictionary lookup must have an entry under its Name;
            ' a missing key throws KeyNotFoundException.
            targetRegister = ControlDictionary(controlItem.Name)
            CType(controlItem, System.Windows.Forms.CheckBox).Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetRegister))
        ElseIf itemType Is GetType(System.Windows.Forms.ComboBox) Then
            ctrlName = controlItem.Name
            Select Case ctrlName
                Case cboLoopAVout.Name
                    cbo = CType(controlItem, ComboBox)
                    Dim vid_step As Single = GetVIDStep(SierraB.LP0_VID_TABLE)
                    Dim vout As Single
                    ' Shown voltage = code * step / 1000. Example: code 100 with step 10 gives
                    ' 1.000 V. This becomes the lowest entry offered, so nothing below the present
                    ' setting can be chosen.
                    vout = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VID_SETTING) * vid_step) / 1000
                    PopulateVoutComboBox(cbo, vout, SierraB.LP0_VID_TABLE)
                Case cboLoopBVout.Name
                    cbo = CType(controlItem, ComboBox)
                    Dim vid_step As Single = GetVIDStep(SierraB.LP1_VID_TABLE)
                    Dim vout As Single
                    vout = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VID_SETTING) * vid_step) / 1000
                    PopulateVoutComboBox(cbo, vout, SierraB.LP1_VID_TABLE)
                Case Else
                    targetRegister = ControlDictionary(controlItem.Name)
                    cbo = CType(controlItem, System.Windows.Forms.ComboBox)
                    Try
                        cbo.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetRegister)
                    Catch ex As Exception
                        cbo.SelectedIndex = -1
                        cbo.Text = ""
                        SetError(CType(cbo, System.Windows.Forms.Control), "Please select a valid value")
                    End Try
            End Select
        ElseIf itemType Is GetType(NumericUpDown) Then
            targetRegister = ControlDictionary(controlItem.Name)
            nud = CType(controlItem, NumericUpDown)
            ctrlName = controlItem.Name
            nud.Minimum = targetRegister.Min
            nud.Maximum = targetRegister.Max
            nud.Increment = targetRegister.Delta

            If targetRegister.Signed Then
                Call SetValue(nud, (UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetRegister), targetRegister.Length) * targetRegister.Delta) + targetRegister.Offset)
            Else
                Dim val_single As Single
                val_single = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetRegister) * targetRegister.Delta) + targetRegister.Offset
                SetWarning(nud, SetValue(nud, val_single))
            End If

        ElseIf itemType Is GetType(System.Windows.Forms.TextBox) Then
            targetRegister = ControlDictionary(controlItem.Name)
            txt = CType(controlItem, System.Windows.Forms.TextBox)
            txtControlName = controlItem.Name
            ' Shown in hex after scaling by Delta, with no Offset applied.
            txt.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetRegister) * targetRegister.Delta)
        End If

        ' Runs after each control is filled, so a refresh also clears the "*" that
        ' SelectedIndexChanged adds while the lists are rebuilt.
        btnWrite.Text = "Write to device"

    End Sub
#End Region

    ''' <summary>
    ''' Manual VID type and OUVP fixed threshold for both loops are cleared and put at the head of
    ''' the command list, ahead of any VID codes added below.
    ''' </summary>
    Private Sub UpdateRegisters()
        'Cycle through all of the tab pages in the SierraB Clock Gen menu
        'and take the values of the controls in the GUI and 
        'write them to the global variable aka "save"
        Dim CommandList As New List(Of RegisterClass)
        Dim CommErrors As Integer

        If SelectedDeviceIndex = -1 Then
            MsgBox("Please select a device in the main window before attempting to set the voltage.")
            Exit Sub
        End If

        Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_MANUAL_VID_TYPE, 0)
        Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_OUVP_FIXED_THR, 0)
        Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_MANUAL_VID_TYPE, 0)
        Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_OUVP_FIXED_THR, 0)
        CommandList.Add(SierraB.LP0_MANUAL_VID_TYPE)
        CommandList.Add(SierraB.LP0_OUVP_FIXED_THR)
        CommandList.Add(SierraB.LP1_MANUAL_VID_TYPE)
        CommandList.Add(SierraB.LP1_OUVP_FIXED_THR)


        For Each TargetControl As Control In Me.Controls
            If TargetControl.Enabled Then UpdateRegisters(TargetControl, CommandList)
        Next

        CommErrors = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, CommandList)

        ' The read-back runs only after a clean write. Its result replaces the write result, so a
        ' failed read-back is reported too.
        If CommErrors = 0 Then CommErrors = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, CommandList)

        ' 0 means success, -1 a USB fault, and any other value an I2C interruption.
        If CommErrors = 0 Then  'Check for errors writing to the USB
            errWriteButton.SetError(btnWrite, "")
        ElseIf CommErrors = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. " & _
                                      "Please make sure that the I2C communication has no interruption, " & _
                                      "then click the Refresh button to update the GUI.")

        End If
    End Sub

    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        'In the 1-D Object, controlItem, find out what kind of control it is.
        'Most controls are recursive, that is they hold 
        'other user controls.  For example, a GroupBox holds many other textboxes.
        Dim itemType As Type = controlItem.GetType
        Dim targetRegister As RegisterClass
        Dim value As Integer
        Dim cbo As ComboBox
        Dim ctrlName As String
        Dim BoxValue As Single
        Dim MaxVout As Single
        Dim minVid As Single
        Dim vout As Single
        Dim vid As Integer

        'Because a tabcontrol has tabs, and each tab can hold itemControls, cycle
        'through all of the tabs, and all of their itemControls.
        If itemType Is GetType(TabControl) Then
            For Each tp As TabPage In CType(controlItem, TabControl).TabPages
                For Each ctrl As Control In tp.Controls
                    If ctrl.Enabled = True Then
                        UpdateRegisters(ctrl, commandList)
                    End If
                Next
            Next
        ElseIf itemType Is GetType(GroupBox) Then
            For Each ctrl As Control In CType(controlItem, GroupBox).Controls
                If ctrl.Enabled = True Then
                    UpdateRegisters(ctrl, commandList)
                End If
            Next
        ElseIf itemType Is GetType(Label) OrElse _
               itemType Is GetType(Button) OrElse _
               itemType Is GetType(PictureBox) OrElse _
               itemType Is GetType(TextBox) Then
            'Labels, buttons, picture boxes and text boxes hold no register data, so do nothing
        ElseIf itemType Is GetType(CheckBox) Then
            Dim TargetCheckBox As CheckBox
            Dim txtControlName As String = controlItem.Name
            targetRegister = ControlDictionary(controlItem.Name)
            commandList.Add(targetRegister)
            TargetCheckBox = CType(controlItem, CheckBox)
            Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetRegister, Bln2Int(TargetCheckBox.Checked))
        ElseIf itemType Is GetType(NumericUpDown) Then
            Dim txtControlName As String = controlItem.Name
            targetRegister = ControlDictionary(controlItem.Name)
            commandList.Add(targetRegister)
            ' Reverses value = raw * Delta + Offset. A negative result is stored through Int2UInt
            ' at the register length.
            value = CType((((Convert.ToSingle(CType(controlItem, NumericUpDown).Value) - targetRegister.Offset) / targetRegister.Delta)), Integer)
            If value < 0 Then 'signed value is being set
                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetRegister, Int2UInt(value, targetRegister.Length))
            Else
                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetRegister, value)
            End If
        ElseIf itemType Is GetType(ComboBox) Then
            ' With no selection, SelectedItem.ToString throws and the empty Catch drops it, so
            ' nothing is queued for that combo box.
            Try
                ctrlName = controlItem.Name
                Select Case ctrlName
                    Case cboLoopAVout.Name
                        BoxValue = CSng(cboLoopAVout.SelectedItem.ToString)
                        ' Only "LANLETRA" and "Intel" are handled; any other mode queues nothing for
                        ' Loop A.
                        Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).DeviceMode
                            Case "LANLETRA"
                                Dim vid_step As Single = GetVIDStep(SierraB.LP0_VID_TABLE)
                                ' Re-read right before comparing so a change made by the CPU since
                                ' the list was built is caught.
                                Call ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VID_SETTING)
                                vout = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VID_SETTING) * vid_step) / 1000
                                If BoxValue < vout Then 'When the value is lower than vout, revert to the Current Target Voltage (VOUT setting). 
                                    ' Clearing the selection first makes PopulateVoutComboBox
                                    ' leave the rebuilt list unselected, so the user must choose
                                    ' again. No VID code is queued for this loop, but the cleared
                                    ' manual VID type and threshold registers are still written.
                                    cboLoopAVout.SelectedIndex = -1
                                    PopulateVoutComboBox(cboLoopAVout, vout, SierraB.LP0_VID_TABLE)
                                    SetWarning(cboLoopAVout, "")
                                    SetWarning(cboLoopAVout, "The VID target has been changed by the CPU and the selected voltage is no longer valid. Please select a new value.")
                                Else
                                    ' LANLETRA code counts down from 1.55 V: code = (1.55 - selected) *
                                    ' 1000 / step, rounded to the nearest integer. Example with
                                    ' step 6.25: 1.200 V gives 350 / 6.25 = 56. A higher voltage
                                    ' gives a smaller code.
                                    vid = CType(((1.55 - BoxValue) * 1000) / vid_step, Integer)
                                    Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VID_SETTING_I2C, vid)
                                    commandList.Add(SierraB.LP0_VID_SETTING_I2C)
                                End If
                            Case "Intel"
                                Dim vid_step As Single = GetVIDStep(SierraB.LP0_VID_TABLE)
                                Dim vid_start As Integer = CType(GetVIDStart(SierraB.LP0_VID_TABLE), Integer)
                                Call ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VID_SETTING)
                                vout = ((GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VID_SETTING) * vid_step) / 1000)
                                If BoxValue < vout Then 'When the value is lower than vout, revert to the Current Target Voltage (VOUT setting).
                                    cboLoopAVout.SelectedIndex = -1
                                    PopulateVoutComboBox(cboLoopAVout, vout, SierraB.LP0_VID_TABLE)
                                    SetWarning(cboLoopAVout, "")
                                    SetWarning(cboLoopAVout, "The VID target has been changed by the CPU and the selected voltage is no longer valid. Please select a new value.")
                                Else
                                    vid = 0
                                    If BoxValue = 0 Then
                                        vid = 0
                                    Else
                                        ' Intel code counts up from the table start: code =
                                        ' (selected * 1000 - start) / step. Example, table 0:
                                        ' 1.200 V gives (1200 - 500) / 10 = 70. A selection of 0 V
                                        ' maps straight to code 0 instead of a negative result.
                                        vid = CType(((BoxValue * 1000) - vid_start) / vid_step, Integer)
                                    End If
                                    Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VID_SETTING_I2C, vid)
                                    commandList.Add(SierraB.LP0_VID_SETTING_I2C)
                                End If
                        End Select

                    Case cboLoopBVout.Name
                        BoxValue = CSng(cboLoopBVout.SelectedItem.ToString)
                        Dim vid_step As Single = GetVIDStep(SierraB.LP1_VID_TABLE)
                        Call ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VID_SETTING)
                        vout = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VID_SETTING) * vid_step) / 1000
                        If BoxValue < vout Then 'When the value is lower than vout, revert to the Current Target Voltage (VOUT setting). 
                            cboLoopBVout.SelectedIndex = -1
                            PopulateVoutComboBox(cboLoopBVout, vout, SierraB.LP1_VID_TABLE)
                            SetWarning(cboLoopBVout, "")
                            SetWarning(cboLoopBVout, "The VID target has been changed by the CPU and the selected voltage is no longer valid. Please select a new value.")
                        Else
                            ' Loop B uses the count-down formula whatever the device mode, unlike
                            ' Loop A.
                            vid = CType(((1.55 - BoxValue) * 1000) / GetVIDStep(SierraB.LP1_VID_TABLE), Integer)
                            Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VID_SETTING_I2C, vid)
                            commandList.Add(SierraB.LP1_VID_SETTING_I2C)
                        End If

                    Case Else
                        targetRegister = ControlDictionary(controlItem.Name)
                        commandList.Add(targetRegister)
                        cbo = CType(controlItem, ComboBox)
                        Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetRegister, cbo.SelectedIndex)
                End Select
            Catch ex As Exception
            End Try
        End If
    End Sub
#Region "VOUT ComboBox"
    Private Sub PopulateVoutComboBox(ByRef cbo As ComboBox, ByVal minimumVout As Single, ByVal vidTableRegister As RegisterClass)
        Dim targetVoltage As Single = -1
        Dim setValue As Boolean = True
        Dim Min_vout As Integer
        Dim Max_vout As Single

        ' Before loading finishes, the current setting is preselected. Afterwards the user's
        ' choice is kept if it is still in the rebuilt list, and an empty choice stays empty.
        If FormLoaded = False Then
            targetVoltage = minimumVout
        ElseIf (cbo.SelectedItem = Nothing) Or (cbo.SelectedIndex = -1) Then
            setValue = False
        Else
            targetVoltage = CSng(cbo.SelectedItem.ToString)
        End If

        cbo.Items.Clear()

        ' Any table value other than 0 to 3 leaves Max_vout at 0, and GetVIDStep then returns 0 as
        ' well.
        Select Case GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, vidTableRegister)
            Case 0
                Max_vout = 2.2
            Case 1
                Max_vout = 1.52
            Case 2
                Max_vout = 1.55
            Case 3
                Max_vout = 2.2
        End Select
        Dim vid_step As Single = GetVIDStep(vidTableRegister)
        ' The list runs in codes from the current setting up to the table maximum. Example, table
        ' 0 with a 1.000 V floor: 1000 / 10 = 100 to 2200 / 10 = 220, so 121 entries from 1.000 to
        ' 2.200. CType rounds rather than truncates.
        Min_vout = CType(((minimumVout * 1000) / vid_step), Integer)
        Dim vid_max As Integer = CType(((Max_vout * 1000) / vid_step), Integer)

        ' Both ends are inclusive. If the floor is above the table maximum, the list is empty and
        ' no value can be selected.
        For i As Integer = Min_vout To vid_max
            cbo.Items.Add(Format((i * vid_step / 1000), "0.000"))
        Next

        ' FindStringExact matches the value formatted like the items. So 1.2 gives "1.200" and
        ' selects only that entry.
        Dim idx As Integer = cbo.FindStringExact(Format(targetVoltage, "0.000"))

        If (idx <> -1) And (setValue = True) Then 'String found and resetValue is true
            cbo.SelectedIndex = idx
            SetWarning(cbo, "")
        ElseIf (setValue = True) And (idx = -1) Then 'String not found and resetValue is true
            cbo.SelectedIndex = -1
            SetWarning(cbo, "Please select a valid voltage.")
        Else 'String not found and resetValue is false
            cbo.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Millivolts per VID code for the table selected by the register; any other value returns 0.
    ''' </summary>
    Private Function GetVIDStep(ByVal vidTableRegister As RegisterClass) As Single

        Select Case GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, vidTableRegister)
            Case 0, 3 '0.500-2.2V
                Return 10
            Case 1 '0.250-1.52V
                Return 5
            Case 2 '0.000-1.55V
                Return 6.25
        End Select
    End Function

    ''' <summary>
    ''' Millivolts at code 0 for the selected table; any other value returns 0.
    ''' </summary>
    Private Function GetVIDStart(ByVal vidTableRegister As RegisterClass) As Single

        Select Case GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, vidTableRegister)
            Case 0 '0.500-2.2V
                Return 500
            Case 1 '0.250-1.52V
                Return 250
            Case 2 '0.000-1.55V
                Return 0
            Case 3 '0.200-2.2V
                Return 200
        End Select
    End Function
#End Region
    Private Sub btnHelp_Click(sender As System.Object, e As System.EventArgs) Handles btnHelp.Click
        Call HelpDocuments.LaunchHelpFile(SierraBHelpDocuments.VoutControl)
    End Sub

End Class
