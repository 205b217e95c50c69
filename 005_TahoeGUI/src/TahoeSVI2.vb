Imports System.Math
Imports System.Convert
Imports System.ComponentModel
Imports TahoeRegisterModule
Imports TahoeHelpDocumentsModule
Imports UtilityModule
Imports UsbCommandModule

Public Class TahoeSVI2
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    Private FormLoaded As Boolean = False
    ''' <summary>
    ''' This is bound to frmMain when the form is constructed, so its PropertyChanged events reach
    ''' RegisterUpdate_Event.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    ' SelectedDeviceIndex and SelectedGroupIndex is used to keep track of the current Device's index within the Devices onject 
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0
    ' ============================================================================
    '   RegisterUpdate_Event
    '       Listen to the "Tahoe" property change event in frmMain. 
    '       When Tahoe is changed, update the form.
    ' ----------------------------------------------------------------------------
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Only the "Tahoe" property triggers a reload. Other property names are ignored.
        If e.PropertyName = "Tahoe" Then
            RefreshForm()
        End If
    End Sub
    ' ============================================================================
    '   TahoeSVI2_VisibleChanged
    '       When the form is loaded, refresh all of the controls to reflect the 
    '       current register values 
    ' ----------------------------------------------------------------------------
    Private Sub TahoeSVI2_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' This skips refreshing until Load has built ControlDictionary. Load performs the first
        ' refresh itself.
        If Me.Visible And FormLoaded Then RefreshForm()
    End Sub
    ' ============================================================================
    '   TahoeSVI2_Load
    '       When the form is loaded, refresh all of the controls to reflect the 
    '       current register values 
    ' ----------------------------------------------------------------------------
    Private Sub TahoeSVI2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The SetIconPadding method will only apply to the ErrorProvider1 icons in Me and contained control
        ' Note: Grid components do not need the 15 icon padding
        Call setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        ' The write button uses its own provider with 5 px padding, so its errors stay out of
        ' CheckErrors.
        Call errWriteButton.SetIconPadding(btnWrite, 5)
        ' Initialize the dictionary
        Call BuildControlDictionary()
        ' Refresh the data on the controls
        Call RefreshForm()
        tmrErrorProvider.Start()
        ' This is set last so that change events raised by the first refresh do not mark the write
        ' button or set combo errors.
        FormLoaded = True
    End Sub
    ' ============================================================================
    '   CreateParams
    '       Override the CreateParams() function to avoid screen flickering.
    '       Documentation:
    '       http://msdn.microsoft.com/en-us/library/system.windows.forms.form.createparams.aspx
    '       
    ' ----------------------------------------------------------------------------
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Const WS_EX_COMPOSITED As Integer = &H2000000
            Dim cp As CreateParams = MyBase.CreateParams
            ' WS_EX_COMPOSITED paints the window and all its children double-buffered, bottom to
            ' top.
            cp.ExStyle = cp.ExStyle Or WS_EX_COMPOSITED
            Return cp
        End Get
    End Property
    ' ============================================================================
    '   OnFormClosing
    '       MDI child form cannot close merely by clicking the X in the titlebar. 
    '       The form needs to be hidden.
    '       Documentation: http://msdn.microsoft.com/en-us/library/system.windows.forms.formclosingeventargs.closereason.aspx
    ' ----------------------------------------------------------------------------
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' The form only really closes on Windows shutdown, application exit or owner closing. Any
        ' other close request is turned into a hide.
        If Not (e.CloseReason = CloseReason.WindowsShutDown _
        OrElse e.CloseReason = CloseReason.ApplicationExitCall _
        OrElse e.CloseReason = CloseReason.FormOwnerClosing) Then
            ' Hide the form instead of closing it
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        ' Hide runs even when the close proceeds.
        Me.Hide()
    End Sub
    ' ============================================================================
    '   Close Button
    ' ----------------------------------------------------------------------------
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Hide the form instead of closing it
        Me.Hide()
    End Sub
    ' ============================================================================
    '   Write Button
    ' ----------------------------------------------------------------------------
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click

        ' Registers must be updated before the notification so listeners see the new values.
        Call UpdateRegisters()
        ' If frmMain raises PropertyChanged for "Tahoe", RegisterUpdate_Event refreshes this form
        ' as well, which resets the write button text.
        Call frmMain.NotifyPropertyChanged("Tahoe")
    End Sub
    ' ============================================================================
    '   Refresh Button
    ' ----------------------------------------------------------------------------
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Refresh the form
        RefreshForm()
        ' Clear errWriteButton and reset the button to its original state
        Call errWriteButton.SetError(btnWrite, "")
        ' This restores the unmarked text, since the values now match the device.
        btnWrite.Text = "Write to device"
    End Sub
    ' ============================================================================
    '   tmrErrorProvider_Tick
    '       During Refresh Form or Update Register, disable all of the fields in
    '       the form. There are 2 types of error: device error, e.g., i2cOK != 0;
    '       and field error, i.e., a field contains invalid data.
    ' ----------------------------------------------------------------------------
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' The timer is stopped while the checks run and restarted at the end, so the next check
        ' comes 500 ms after this one finishes.
        tmrErrorProvider.Stop()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        ' An index of -1 means no device is selected, and the title keeps its previous text.
        If SelectedDeviceIndex <> -1 Then
            If Use8BitAddress Then
                ' In 8-bit mode the shown address is the 7-bit address shifted left. For example,
                ' 0x40 is shown as 0x80.
                Me.Text = "LANLETRA SVI2 - 0x" + Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "LANLETRA SVI2 - 0x" + Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If
        '------------------------------------------------------------------
        '   When no device is selected, disable the controls
        '------------------------------------------------------------------
        If SelectedDeviceIndex = -1 Then
            ' Group boxes are top-level controls, so disabling them also disables the fields
            ' inside.
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
            '------------------------------------------------------------------
            '   When there is error in this window or communication error, disable the controls
            '------------------------------------------------------------------
        ElseIf CheckErrors Then
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)
            '------------------------------------------------------------------
            '   If we are in online mode, but communication has been lost, disable relevant controls
            '------------------------------------------------------------------
        ElseIf OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            '------------------------------------------------------------------
            '   Disable the controls in the Group B if this is a Single VRD.
            '------------------------------------------------------------------
        Else
            For Each ctrl As Control In Me.Controls
                If ctrl.GetType = GetType(GroupBox) Then
                    Select Case ctrl.Name
                        Case grpLoopA.Name
                            ctrl.Enabled = True
                        Case grpLoopB.Name
                            ' Any nonzero LP1_NPH_MAX enables the Loop B group. Zero disables it.
                            ' This is checked again on every tick, so it follows register changes.
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX) Then
                                ctrl.Enabled = True
                            Else
                                ctrl.Enabled = False
                            End If
                    End Select
                Else
                    ctrl.Enabled = True
                End If
            Next
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If
        tmrErrorProvider.Start()
    End Sub
    ' ============================================================================
    '   CheckErrors
    '       Search the errors in this tab
    ' ----------------------------------------------------------------------------
    Private Function CheckErrors() As Boolean
        ' error flag for this tab
        Dim errExist As Boolean = False
        ' iterate through all controls in Me form
        Dim tabError As Boolean = False
        For Each ctrl As Control In Me.Controls
            CheckErrors(ctrl, errExist, tabError)
        Next
        Return errExist
    End Function
    ''' <summary>
    ''' This recurses through tab pages and group boxes. Each tab page's Tag is reset to 0 and set
    ''' to 1 if any control on it has an ErrorProvider1 error. The pageError flag keeps one page's
    ''' result from marking the others.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim itemType As Type = controlItem.GetType
        If itemType = GetType(TabControl) Then
            Dim tabCtrl As TabControl = controlItem
            For Each tab As TabPage In tabCtrl.TabPages
                Dim pageError As Boolean = False
                tab.Tag = 0
                For Each ctrl As Control In tab.Controls
                    CheckErrors(ctrl, formError, pageError)
                Next
                If pageError Then
                    tab.Tag = 1
                    tabError = True
                End If
            Next
        ElseIf itemType = GetType(GroupBox) Then
            Dim grpCtrl As GroupBox = controlItem
            For Each ctrl As Control In grpCtrl.Controls
                CheckErrors(ctrl, formError, tabError)
            Next
        Else
            ' Any non-empty ErrorProvider1 text counts as an error. Icons from errWriteButton are
            ' not checked.
            Dim errTxt As String = ErrorProvider1.GetError(controlItem)
            If errTxt.Length > 0 Then
                tabError = True
                formError = True
            End If
        End If
    End Sub
    ' ============================================================================
    '   SetIconPadding
    '       To set the starting IconPadding of the icons if a Form is in scope
    '       of the parameters for SetIconPadding (it does not extend to the MDI
    '       Parent form). By setting the starting IconPadding, it will offset an
    '       error icon from the control to the X pixel required.
    ' ----------------------------------------------------------------------------
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        ' Iterate through all the controls searching for one or more controls 
        ' to contain an error icon. 
        ' Note: The padding will only be applied if an error icon appears on 
        '       the control. 
        For Each ctrl As Control In controls
            ' Every control, including nested ones, gets 25 px padding on the right. The padding
            ' only matters once an error is set on that control.
            Provider.SetIconPadding(ctrl, 25)
            Provider.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctrl.Controls)
        Next
    End Sub
    ' ============================================================================
    '   ErrorProviderErrorsList
    '       To check all of the controls in the GroupBox strTitle on the DataTab
    '       for errors. The errors are added to a List called ErrorsList.
    ' ----------------------------------------------------------------------------
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        ' Local variable to hold any error texts
        Dim errorText As String

        ' This recurses into child controls, so errors inside group boxes are collected as well.
        For Each ctrl As Control In controls
            ' Get any error associated with this control
            errorText = provider.GetError(ctrl)
            ' If there is an error, add it to the list
            If errorText.Length > 0 Then errors.Add(errorText)
            ' Check the children controls
            ErrorProviderErrorsList(provider, ctrl.Controls, errors)
        Next
    End Sub
    ' ============================================================================
    '   GetError
    '       Given a sender, this function returns the error icon
    ' ----------------------------------------------------------------------------
    Private Function GetError(ByVal sender As Object) As String
        ' This reads ErrorProvider1, the same provider that CheckErrors scans.
        Return ErrorProvider1.GetError(sender)
    End Function
    ' ============================================================================
    '   SetError
    '       Given a sender, set an error icon
    ' ----------------------------------------------------------------------------
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ' Errors set here are counted by CheckErrors and disable writing on the next tick.
        ErrorProvider1.SetError(sender, errorString)
    End Sub
    ' ============================================================================
    '   SetWarning
    '       Provide a warning display on the main form. Will eventually use a 
    '       yellow exclamation point
    ' ----------------------------------------------------------------------------
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
    End Sub
    ' ============================================================================
    '   BuildControlDictionary
    '       Create the ControlDictionary dictionary.
    ' ----------------------------------------------------------------------------
    Private Sub BuildControlDictionary()
        ' Keys are control names. Every CheckBox, NumericUpDown and ComboBox reachable from
        ' Me.Controls needs an entry, or RefreshForm and UpdateRegisters throw
        ' KeyNotFoundException. Adding a key twice throws, so this must run only once per form
        ' instance.
        ControlDictionary.Add(cboHeaderSetting.Name, Tahoe.SVI2_SWAP_LP0_LP1_ADDR)
        ControlDictionary.Add(chkEnableSVI2.Name, Tahoe.PWM_VID_EN)
        ControlDictionary.Add(chkEnableLanletraOCP.Name, Tahoe.LANLETRA_OCP_EN)
        ControlDictionary.Add(nudLoopAVotfcDelay.Name, Tahoe.LP0_SVI2_DVID_DELAY)
        ControlDictionary.Add(nudLoopADefaultOffset.Name, Tahoe.LP0_SVI2_OFFSET_OTP)
        ControlDictionary.Add(nudLoopAIccMax.Name, Tahoe.LP0_ICC_MAX)
        ControlDictionary.Add(nudLoopBVotfcDelay.Name, Tahoe.LP1_SVI2_DVID_DELAY)
        ControlDictionary.Add(nudLoopBDefaultOffset.Name, Tahoe.LP1_SVI2_OFFSET_OTP)
        ControlDictionary.Add(nudLoopBIccMax.Name, Tahoe.LP1_ICC_MAX)
    End Sub
    ' ============================================================================
    '   CheckChanged / SelectChanged Event Handlers
    '       When the check boxes are changed, ensure that the WriteButton 
    '       displays the * to indicate that changes have been made.
    ' ----------------------------------------------------------------------------
    Private Sub cbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHeaderSetting.SelectedIndexChanged
        If FormLoaded Then
            Dim errorTxt As String = ""
            Dim cmbControl As ComboBox = sender
            ' A combo with no selection gets an error that blocks writing until a valid item is
            ' chosen.
            If cmbControl.SelectedIndex = -1 Then
                errorTxt = "Select a valid item"
            Else
                errorTxt = ""
            End If
            Call SetError(cmbControl, errorTxt)
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    ' ============================================================================
    '   ValueChanged Event Handlers
    '       When the nud are changed, ensure that the WriteButton 
    '       displays the * to indicate that changes have been made.
    ' ----------------------------------------------------------------------------
    Private Sub nud_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBIccMax.Leave, nudLoopBIccMax.ValueChanged, nudLoopBDefaultOffset.ValueChanged, nudLoopBVotfcDelay.ValueChanged, nudLoopAIccMax.Leave, nudLoopAIccMax.ValueChanged, nudLoopADefaultOffset.ValueChanged, nudLoopAVotfcDelay.ValueChanged
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    ' ============================================================================
    '   Leave Event Handlers
    '       When the nud are left, check the nud format.
    ' ----------------------------------------------------------------------------
    Private Sub nud_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBIccMax.Leave, nudLoopBDefaultOffset.Leave, nudLoopBVotfcDelay.Leave, nudLoopAIccMax.Leave, nudLoopADefaultOffset.Leave, nudLoopAVotfcDelay.Leave
        Dim nud As NumericUpDown = sender
        ' This block of code forces the format of the numeric nud to be populated and have a specific number of decimal positions.
        If nud.Controls(1).Text = "" Then
            ' If the user cleared the text, it is refilled from Value with DecimalPlaces digits.
            ' For example, 2 decimal places gives the format "0.00", so 3 shows as "3.00".
            nud.Controls(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"))
        End If
    End Sub
    ' ============================================================================
    '   CheckChanged Event Handlers
    '       When the check boxes are changed, ensure that the WriteButton 
    '       displays the * to indicate that changes have been made.
    ' ----------------------------------------------------------------------------
    Private Sub chk_CheckChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableSVI2.CheckedChanged, chkEnableLanletraOCP.CheckedChanged
        ' Unlike the other handlers, this one is not guarded by FormLoaded. During a refresh, the
        ' asterisk is cleared again at the end of RefreshForm.
        btnWrite.Text = "Write to device*"
    End Sub
    ' ============================================================================
    '   RefreshForm
    '       Update and display the current values of the registers.
    ' ----------------------------------------------------------------------------
    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If SelectedDeviceIndex = -1 Then Exit Sub
        If Use8BitAddress Then
            Me.Text = "LANLETRA SVI2 - 0x" + Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
        Else
            Me.Text = "LANLETRA SVI2 - 0x" + Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        End If
        ' This is the same Loop B rule as in the timer tick, applied immediately instead of
        ' waiting up to 500 ms.
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX) = 0 Then
            grpLoopB.Enabled = False
        Else
            grpLoopB.Enabled = True
        End If
        For Each ctrl As Control In Me.Controls
            RefreshForm(ctrl)
        Next
    End Sub
    Private Sub RefreshForm(ByRef controlItem As Control)
        Dim itemType As Type = controlItem.GetType
        If itemType = GetType(TabControl) Then
            Dim tabCtrl As TabControl = controlItem
            For Each tab As TabPage In tabCtrl.TabPages
                For Each ctrl As Control In tab.Controls
                    RefreshForm(ctrl)
                Next
            Next
        ElseIf itemType = GetType(GroupBox) Then
            Dim grpCtrl As GroupBox = controlItem
            For Each ctrl As Control In grpCtrl.Controls
                RefreshForm(ctrl)
            Next
        ElseIf itemType = GetType(CheckBox) Then
            Dim thisRegister As RegisterClass = ControlDictionary(controlItem.Name)
            Dim chkBox As CheckBox = controlItem
            If controlItem.Name = chkEnableSVI2.Name Then
                ' The enable box is the inverse of PWM_VID_EN: a register value of 0 shows as
                ' checked. The write path inverts it back, so both sides must change together.
                chkBox.Checked = Not Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister))
            Else
                chkBox.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister))
            End If
        ElseIf itemType = GetType(NumericUpDown) Then
            Dim thisRegister As RegisterClass = ControlDictionary(controlItem.Name)
            Dim nud As NumericUpDown = controlItem
            ' Limits come from the register, not from the designer's 255 maximum. Changing Minimum
            ' or Maximum clamps the current Value, which can raise ValueChanged.
            nud.Minimum = CType(thisRegister.Min, Decimal)
            nud.Maximum = CType(thisRegister.Max, Decimal)
            nud.Increment = CType(thisRegister.Delta, Decimal)
            If controlItem.Name = nudLoopADefaultOffset.Name Or controlItem.Name = nudLoopBDefaultOffset.Name Then
                ' The default offsets are signed. The raw field is first passed through UInt2Int
                ' with the register Length, then scaled as raw * Delta + Offset. For example, with
                ' Delta 0.5 and Offset 0, a converted raw value of -4 shows as -2.00.
                SetValue(nud, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister), thisRegister.Length) * thisRegister.Delta + thisRegister.Offset)
            Else
                SetValue(nud, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister) * thisRegister.Delta + thisRegister.Offset)
            End If
        ElseIf itemType = GetType(ComboBox) Then
            Dim thisRegister As RegisterClass = ControlDictionary(controlItem.Name)
            Dim cmbBox As ComboBox = controlItem
            Try
                ' The register value is used directly as the item index, so the item order in
                ' cboHeaderSetting must match the register encoding. An index out of range throws,
                ' which the catch turns into no selection plus an error.
                cmbBox.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister)
            Catch ex As Exception
                cmbBox.SelectedIndex = -1
                ' This error goes on ErrorProvider1, so CheckErrors reports it and the next timer
                ' tick disables the write button.
                SetError(cmbBox, "Select a valid item")
            End Try
        ElseIf itemType = GetType(TextBox) Then
            Dim thisRegister As RegisterClass = ControlDictionary(controlItem.Name)
            Dim txtBox As TextBox = controlItem
            txtBox.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister))
        End If
        ' This runs after every control visited, so it clears the asterisk that change handlers
        ' set while values were being loaded.
        btnWrite.Text = "Write to device"
    End Sub
    ' ============================================================================
    '   UpdateRegisters
    '       Read the user input and write them to the I2C bus
    ' ----------------------------------------------------------------------------
    Private Sub UpdateRegisters()
        Dim errorNum As Integer
        Dim commandList As New List(Of RegisterClass)
        For Each ctrl As Control In Me.Controls
            ' commandList is built in control order, with the VID tables following the enable flag
            ' when it is checked.
            UpdateRegisters(ctrl, commandList)
        Next
        ' Handle the error when there is data exchange on the I2C bus during communication
        errorNum = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        ' If no USB write error
        If errorNum = 0 Then
            ' Read back the data
            errorNum = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        End If
        ' Read-back is attempted only after a write that returns 0. A result of -1 is reported as
        ' a USB error, and any other nonzero value as an I2C bus error.
        If errorNum = 0 Then
            ' No error
            errWriteButton.SetError(btnWrite, "")
        ElseIf errorNum = -1 Then
            ' If USB write error
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            ' If I2C communication error
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim itemType As Type = controlItem.GetType
        If itemType = GetType(TabControl) Then
            Dim tabCtrl As TabControl = controlItem
            For Each tab As TabPage In tabCtrl.TabPages
                For Each ctrl As Control In tab.Controls
                    UpdateRegisters(ctrl, commandList)
                Next
            Next
        ElseIf itemType = GetType(GroupBox) Then
            Dim grpCtrl As GroupBox = controlItem
            For Each ctrl As Control In grpCtrl.Controls
                UpdateRegisters(ctrl, commandList)
            Next
        ElseIf itemType = GetType(CheckBox) Then
            Dim chkBox As CheckBox = controlItem
            Dim thisRegister As RegisterClass = ControlDictionary(controlItem.Name)
            commandList.Add(thisRegister)
            If controlItem.Name = chkEnableSVI2.Name Then
                ' Writes the inverse of the box, matching the inverted read in RefreshForm. A
                ' checked box stores 0.
                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister, Bln2Int(Not chkBox.Checked))
                ' Enabling SVI2 also sets both VID table registers to 2. They are added to
                ' commandList so they are written and read back with the rest. When the box is
                ' unchecked, both tables are left as they are.
                If chkEnableSVI2.Checked Then
                    Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_VID_TABLE, 2)
                    Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_VID_TABLE, 2)
                    commandList.Add(Tahoe.LP0_VID_TABLE)
                    commandList.Add(Tahoe.LP1_VID_TABLE)
                End If
            Else
                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister, Bln2Int(chkBox.Checked))
            End If
        ElseIf itemType = GetType(NumericUpDown) Then
            Dim NUD As NumericUpDown = controlItem
            Dim thisRegister As RegisterClass = ControlDictionary(controlItem.Name)
            commandList.Add(thisRegister)
            ' This inverts the display scaling: (value - Offset) / Delta, converted to Integer
            ' with round-half-to-even. For example, with Delta 0.5 and Offset 0, a value of 5.25
            ' gives 10.5 and is stored as 10.
            Dim value As Integer = CType((ToSingle(NUD.Value) - thisRegister.Offset) / thisRegister.Delta, Integer)
            ' A negative raw value goes through Int2UInt with the register Length, which mirrors
            ' the UInt2Int call used when reading the offsets.
            If value < 0 Then
                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister, Int2UInt(value, thisRegister.Length))
            Else
                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister, value)
            End If
        ElseIf itemType = GetType(ComboBox) Then
            Dim thisRegister As RegisterClass = ControlDictionary(controlItem.Name)
            commandList.Add(thisRegister)
            Dim cmbBox As ComboBox = controlItem
            ' SelectedIndex is stored as the register value, using the same item-order rule as the
            ' read in RefreshForm.
            Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister, cmbBox.SelectedIndex)
        ElseIf itemType = GetType(TextBox) Then
        End If
    End Sub
    Private Sub btnHelp_Click(sender As System.Object, e As System.EventArgs) Handles btnHelp.Click
        Call LaunchHelpFile(TahoeHelpDocuments.SVI2)
    End Sub
End Class
