Public Class SierraBNorrano

#Region "Private Vars"


    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    Private ErrorDetected As Boolean = False
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0

#End Region

#Region "Properties"
    '********************************************************************************
    'Properties
    '********************************************************************************
    Public WithEvents RegisterUpdate As MainForm = MainModule.frmMain
#End Region

#Region "Form Events"

    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Only the "SierraB" notification triggers a reload; btnWrite raises this name after
        ' writing.
        If e.PropertyName = "SierraB" Then
            RefreshForm()
        End If
    End Sub

    Private Sub SierraB_Power_State_Transition_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'create the toolTips on a PER FORM BASIS
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        ' The write button uses its own provider, so its messages never count in CheckErrors,
        ' which only reads ErrorProvider1.
        errWriteButton.SetIconPadding(btnWrite, 5)

        'populate the control dictionary
        BuildControlDictionary()

        'setup the button marks
        RefreshForm()
        ' The timer must start after BuildControlDictionary, because the tick checks rely on the
        ' form being filled.
        tmrErrorProvider.Start()

    End Sub

    Private Sub SierraBSVID_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' The form is hidden rather than closed, so registers are re-read each time it is shown
        ' again.
        If Me.Visible Then
            RefreshForm()
        End If
    End Sub


    'The fix for the redraw problem!!!
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' The bit is OR'ed onto the base extended style so the styles the form already asks
            ' for are kept.
            cp.ExStyle = cp.ExStyle Or 33554432
            Return cp
        End Get
    End Property


#End Region

#Region "Button Events"

    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        'Close the window using the X will trigger this FormClosing event
        'this is used to intercept and hide the window instead of close the window when user clicks the X box
        'this also means that on opening of this window the first time, we load the cache instead of from EEPROM, upon form close, we have to save the cache back to EEPROM
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            ' Closing by the user is cancelled so the form is only hidden and keeps its state and
            ' dictionary; Windows shutdown, an application exit call or the owner closing are let
            ' through.
            e.Cancel = True
        End If
        ' The base call raises FormClosing to any handlers before the hide; the hide runs whether
        ' or not the close was cancelled.
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        'closes the form. Form will be re-loaded upon opening
        Me.Hide()

    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click

        UpdateRegisters()
        ' Raised after writing so that listeners on "SierraB" reload their values from the device.
        frmMain.NotifyPropertyChanged("SierraB")
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        ' A manual read clears the last write result and the unsaved-edits asterisk.
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

#End Region

#Region "Error Provider management"


    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick

        ''this is used to check for errors in the form, and activate or deactivate the apply button accordingly
        tmrErrorProvider.Stop()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ' The title shows the device address in hex, padded to two digits; in 8-bit mode the 7-bit
        ' address is doubled, e.g. 0x2A shows as 0x54, and 0x05 shows as 0x05 in 7-bit mode.
        If SelectedDeviceIndex <> -1 Then           'this meanw we selected a device
            If (GlobalVariables.Use8BitAddress) Then
                'we pad zeroes to the left if the hex conversion is less than a length of 2 chars
                'the resulting hex is always shifted 1 to the left, to allow for 8-bit addressing
                Me.Text = "Norrano - 0x" & Hex((GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress) * 2).PadLeft(2, "0")
            Else
                Me.Text = "Norrano - 0x" & Hex((GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress)).PadLeft(2, "0")
            End If
        End If

        'make sure that the form's controls are enabled because an existing device is selected
        If SelectedDeviceIndex = -1 Then                                               'this means that NO device is selected
            'no device is selected, so let's disable all the controls
            For Each Obj As Control In Me.Controls
                Obj.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")

        ElseIf CheckErrors() = True Then                                               'this means that an error exist on the current form
            'enable all, but disable write
            For Each Obj As Control In Me.Controls
                ' Everything is enabled first, and then only the buttons that must stay off are
                ' disabled again.
                Obj.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)

        ElseIf OnLineMode = True And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then         'means we lost communication to the device suddenly      
            For Each Obj As Control In Me.Controls
                Obj.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            For Each Obj As Control In Me.Controls
                Obj.Enabled = True
            Next
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If

        'now, look for errors in command item fields
        tmrErrorProvider.Start()


    End Sub

    ''' <summary>
    ''' True when any control, including those nested in tab pages or group boxes, has a non-empty
    ''' ErrorProvider1 message.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim FormError As Boolean = False
        Dim TabError As Boolean = False

        For Each controlEntry In Me.Controls
            CheckErrors(controlEntry, FormError, TabError)
        Next

        If FormError = True Then
            Return True
        Else
            Return False
        End If


    End Function

    'This converts controls of different types into forms that the error provider 
    'can read and interpret
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim TabControlItem As TabControl
        Dim GroupBoxControlItem As GroupBox

        Select Case controlItem.GetType
            Case GetType(TabControl)
                TabControlItem = DirectCast(controlItem, TabControl)
                For Each eachTabPage As TabPage In TabControlItem.TabPages
                    Dim pageError As Boolean = False
                    'reset the Tag field to zero
                    eachTabPage.Tag = 0
                    'For each control in the TabControl...
                    For Each obj As Control In eachTabPage.Controls
                        CheckErrors(obj, formError, pageError)
                    Next
                    If pageError = True Then
                        eachTabPage.Tag = 1
                        tabError = True
                    End If
                Next

            Case GetType(GroupBox)                                                                                        'are we handling a groupbox
                GroupBoxControlItem = DirectCast(controlItem, GroupBox)
                For Each obj As Control In GroupBoxControlItem.Controls
                    CheckErrors(obj, formError, tabError)
                Next

            Case Else
                If ErrorProvider1.GetError(controlItem).Length > 0 Then
                    tabError = True
                    formError = True
                End If
        End Select

    End Sub

    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFanFrequency.SelectedIndexChanged, cbo30Percent.SelectedIndexChanged
        Dim ErrorString As String = ""                                                     'used to house the error string
        Dim Btn As ComboBox = DirectCast(sender, ComboBox)
        ClearMessages(Me, True)

        ' A combo with no selection is flagged here, and the tick then keeps Write disabled until
        ' it is fixed.
        If Btn.SelectedIndex = -1 Then
            ErrorString = "Select a valid item"
        Else
            ErrorString = ""

        End If
        SetError(Btn, ErrorString)
        ErrorString = ""
        ' The asterisk marks edits not yet written; it is removed by a refresh or by RefreshForm.
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub nud_ValueChanged(sender As Object, e As EventArgs) _
  Handles nudMaxCurrent.ValueChanged
        btnWrite.Text = "Write to device*"
    End Sub


    Private Sub nud_Leave(sender As Object, e As EventArgs) _
     Handles nudMaxCurrent.Leave
        Dim nud As NumericUpDown = DirectCast(sender, NumericUpDown)
        ' When the box's text has been cleared, it is refilled from Value with DecimalPlaces
        ' digits, e.g. DecimalPlaces 2 gives format "0.00", DecimalPlaces 0 gives "0.".
        If nud.Controls.Item(1).Text = "" Then
            nud.Controls.Item(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"))
        End If
    End Sub


    Private Sub setIconPadding(ByVal Provider As System.Windows.Forms.ErrorProvider, ByVal controls As System.Windows.Forms.Control.ControlCollection)
        'this routine will need to be re-run over every form
        For Each c As Control In controls
            ' Applied to every child control recursively, so nested controls get the same 25-pixel
            ' padding and right alignment.
            Provider.SetIconPadding(c, 25)
            Provider.SetIconAlignment(c, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, c.Controls)
        Next
    End Sub

    Private Sub ClearMessages(ByRef targetControl As Control, Optional ByVal clearChildren As Boolean = False)
        SetError(targetControl, "")
        SetWarning(targetControl, "")
        Application.DoEvents()
        If clearChildren AndAlso targetControl.HasChildren Then
            For Each ctrl As Control In targetControl.Controls
                ClearMessages(targetControl)
            Next
        End If
    End Sub

    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        For Each c As Control In controls
            Dim myError As String = provider.GetError(c)
            If myError.Length > 0 Then errors.Add(myError)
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
    End Sub

#End Region

#Region "Form Control Routines"

    ''' <summary>
    ''' Keys are control Names; every CheckBox, NumericUpDown, ComboBox or TextBox on the form needs
    ''' an entry, or the lookups in RefreshForm and UpdateRegisters throw KeyNotFoundException. Add
    ''' also throws on a duplicate key, so this must run only once, which holds because Load runs
    ''' once while the form is only ever hidden.
    ''' </summary>
    Private Sub BuildControlDictionary()
        'adds items to dictionary based on name of element in Control Dictionary and the 
        'actual variable it maps to -> does NOT pull actual values, etc.
        'this dictionary is a static string name -> Register Object map.
        ControlDictionary.Add(cboFanFrequency.Name, SierraBRegisterModule.SierraB.GIG_PWM_FAN_SEL)
        ControlDictionary.Add(cbo30Percent.Name, SierraBRegisterModule.SierraB.GIG_PWM_FAN_SS_EN)
        ControlDictionary.Add(nudMaxCurrent.Name, SierraBRegisterModule.SierraB.GIG_PWM_FAN_IMAX)
    End Sub

    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        Try
            ' With no device selected, the controls keep their last values.
            If SelectedDeviceIndex <> -1 Then           'this meanw we selected a device
                If (GlobalVariables.Use8BitAddress) Then
                    'we pad zeroes to the left if the hex conversion is less than a length of 2 chars
                    'the resulting hex is always shifted 1 to the left, to allow for 8-bit addressing
                    Me.Text = "Norrano - 0x" & Hex((GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress) * 2).PadLeft(2, "0")
                Else
                    Me.Text = "Norrano - 0x" & Hex((GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress)).PadLeft(2, "0")
                End If
                For Each Obj As Control In Me.Controls
                    RefreshForm(Obj)
                Next
            End If


        Catch ex As Exception

        End Try

    End Sub

    Private Sub RefreshForm(ByRef controlItem As Control)
        Dim Reg As RegisterClass
        Dim Cbo As ComboBox
        Dim Nud As NumericUpDown

        Select Case controlItem.GetType
            Case GetType(TabControl)
                Dim TabControlItem As TabControl = DirectCast(controlItem, TabControl)
                For Each eachTabPage As TabPage In TabControlItem.TabPages
                    ' For each control in the TabControl...
                    For Each obj As Control In eachTabPage.Controls
                        RefreshForm(obj)
                    Next
                Next

            Case GetType(GroupBox)
                Dim GroupBoxControlItem As GroupBox = DirectCast(controlItem, GroupBox)
                For Each obj As Control In GroupBoxControlItem.Controls
                    RefreshForm(obj)
                Next

            Case GetType(CheckBox)

                Dim MyName As String = controlItem.Name
                Reg = ControlDictionary(controlItem.Name)
                DirectCast(controlItem, CheckBox).Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg))

            Case GetType(NumericUpDown)
                Reg = ControlDictionary(controlItem.Name)
                Nud = DirectCast(controlItem, NumericUpDown)

                ' Limits and step come from the register, so the displayed value is raw * Delta +
                ' Offset, e.g. raw 10, Delta 0.5, Offset 1 shows 6.
                Nud.Minimum = Reg.Min
                Nud.Maximum = Reg.Max
                Nud.Increment = Reg.Delta
                'signed variables need to be converted back to 2's complement

                If Reg.Signed Then
                    ' Signed registers are first read as a Reg.Length-bit two's complement number
                    ' before scaling.
                    SetValue(Nud, (UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg), Reg.Length) * Reg.Delta + Reg.Offset))

                Else
                    SetValue(Nud, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg) * Reg.Delta + Reg.Offset)
                End If

            Case GetType(ComboBox)
                Reg = ControlDictionary(controlItem.Name)
                Cbo = DirectCast(controlItem, ComboBox)
                Try
                    ' The list order must match the register encoding, since the raw value is used
                    ' directly as the index; a value past the last item throws and is shown as no
                    ' selection with an error.
                    Cbo.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg)

                Catch ex As Exception
                    Cbo.SelectedIndex = -1
                    SetError(Cbo, "Select a valid item")

                End Try

            Case GetType(TextBox)
                Reg = ControlDictionary(controlItem.Name)
                DirectCast(controlItem, TextBox).Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg))

        End Select
        ' Setting values above fires the change handlers that add the asterisk, so the plain text
        ' must be set after them.
        btnWrite.Text = "Write to device"
    End Sub

    Private Sub UpdateRegisters()

        Dim commandList As New List(Of RegisterClass)
        Dim rc As Integer

        For Each obj As Control In Me.Controls
            UpdateRegisters(obj, commandList)
        Next

        ' Every mapped register is added to commandList and given its new value, and the list is
        ' then sent in one call; the read-back only runs when the write returned 0.
        rc = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)                                                                   'sends the commands to the devices
        If rc = 0 Then
            rc = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)                                                                    'reads the commands back from the devices
        End If

        If rc = 0 Then
            errWriteButton.SetError(btnWrite, "")   'no error
        ElseIf rc = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")

        End If

    End Sub

    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim Reg As RegisterClass
        Dim Chk As CheckBox
        Dim Cbo As ComboBox

        Select Case controlItem.GetType
            Case GetType(TabControl)
                Dim TabControlItem As TabControl = DirectCast(controlItem, TabControl)
                For Each eachTabPage As TabPage In TabControlItem.TabPages
                    ' For each control in the TabControl...
                    For Each obj As Control In eachTabPage.Controls
                        UpdateRegisters(obj, commandList)
                    Next
                Next

            Case GetType(GroupBox)
                Dim GroupBoxControlItem As GroupBox = DirectCast(controlItem, GroupBox)
                For Each obj As Control In GroupBoxControlItem.Controls
                    UpdateRegisters(obj, commandList)
                Next
            Case GetType(CheckBox)

                Dim MyName As String = controlItem.Name
                Reg = ControlDictionary(controlItem.Name)
                commandList.Add(Reg)
                Chk = DirectCast(controlItem, CheckBox)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg, Bln2Int(Chk.Checked))

            Case GetType(NumericUpDown)
                Reg = ControlDictionary(controlItem.Name)
                commandList.Add(Reg)
                ' Inverse of the display scaling, rounded to the nearest integer, e.g. value 6,
                ' Offset 1, Delta 0.5 gives 10.
                Dim FinalValue As Integer = (CType(DirectCast(controlItem, NumericUpDown).Value, Single) - Reg.Offset) / Reg.Delta
                ' Negative results are turned into their Reg.Length-bit pattern before storing.
                If FinalValue < 0 Then                                                  '2's complement conversion needed
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg, Int2UInt(FinalValue, Reg.Length))
                Else
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg, FinalValue)
                End If

            Case GetType(ComboBox)
                Reg = ControlDictionary(controlItem.Name)
                commandList.Add(Reg)
                Cbo = DirectCast(controlItem, ComboBox)
                ' The selected index is stored as the raw register value, so item order must
                ' follow the register encoding.
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg, Cbo.SelectedIndex)

            Case GetType(TextBox)


        End Select

    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(SierraBHelpDocuments.Norrano)

    End Sub

#End Region

   
End Class
