' Lets the user view and edit one device's PWM voltage, phase-count and low-performance pin
' settings, mapping each control to a register through ControlDictionary. RefreshForm reads the
' cached register values of the group and device chosen in GlobalVariables and turns VID codes
' into volts using the step and offset of the loop-A VID table. UpdateRegisters walks the same
' control tree back, turns volts into codes, stages every value and sends the collected list with
' WriteRegisterList. A timer re-checks the selection, ErrorProvider errors and the link state to
' decide which buttons may be used, and a "Sequoia" change notice from the main form triggers a
' refresh. The dictionary must be built before any refresh or write, because both look controls up
' by name.
Imports System.ComponentModel

Public Class SequoiaPWM

#Region "$REGION Form Settings"
    ''' <summary>
    ''' Created on first use by btnPinAssignment_Click and then reused, so the same diagram window
    ''' is shown on later clicks.
    ''' </summary>
    Private frmPinoutDiagram As SequoiaPinoutDiagram

    ''' <summary>
    ''' Maps control names to the register each control shows and writes. It is filled once in Load,
    ''' and every check box, numeric up-down, ordinary combo box and ordinary text box reached by
    ''' the refresh and write walks needs an entry, or the lookup throws.
    ''' </summary>
    Dim ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' Stays False until Load has finished, so value-changed handlers ignore the changes
    ''' RefreshForm makes during the first fill, and VisibleChanged does not refresh before the
    ''' dictionary exists.
    ''' </summary>
    Dim FormLoaded As Boolean = False

    ''' <summary>
    ''' Bound to the main form when the form is constructed; WithEvents lets the Handles clause
    ''' below receive its PropertyChanged notices.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    ''' <summary>
    ''' Only the "Sequoia" property name reloads this window; notices for other names are ignored.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "Sequoia" Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' Reloads each time the hidden window is shown again, because the device selection or register
    ''' cache may have changed while it was hidden.
    ''' </summary>
    Private Sub SequoiaSVI2_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible And FormLoaded Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' Order matters: the dictionary is needed by RefreshForm, the timer starts only after the
    ''' first fill, and FormLoaded is set last so the change handlers stay quiet during that fill.
    ''' </summary>
    Private Sub SequoiaPWM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)
        BuildControlDictionary()
        RefreshForm()
        tmrErrorProvider.Start()
        FormLoaded = True
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            'Helps avoid flickering during update and repaints.
            Dim cp As CreateParams = MyBase.CreateParams
            ' The extra extended-style bit is ORed into the base parameters rather than replacing
            ' them, so the styles already set stay in place.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' Cancels user-initiated and other closes but lets Windows shutdown, application exit and
    ''' owner closing through. In every case the form is then hidden, so the same instance and its
    ''' control values are reused when it is shown again.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        'Dont let the close button actually close the form.
        If Not (e.CloseReason = CloseReason.WindowsShutDown Or e.CloseReason = CloseReason.ApplicationExitCall Or e.CloseReason = CloseReason.FormOwnerClosing) Then
            e.Cancel = True
        End If

        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

#End Region
#Region "$REGION Form Save & Close"
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Stages and writes every register shown, then announces the change under the "Sequoia" name
    ''' that RegisterUpdate_Event listens for, so windows tied to that notice reload from the cache.
    ''' </summary>
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        UpdateRegisters()
        frmMain.NotifyPropertyChanged("Sequoia")

    End Sub

    ''' <summary>
    ''' Discards unsaved edits by reloading from the cache, then clears the last write error and the
    ''' asterisk that marks pending changes.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRefresh.Click
        RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub
#End Region

#Region "$REGION Error Trapping"
    ''' <summary>
    ''' Copies of the GlobalVariables selection, updated by the timer and by RefreshForm. A device
    ''' index of -1 means nothing is selected, and every register read and write in this form uses
    ''' these two values.
    ''' </summary>
    Dim SelectedDeviceIndex As Integer = 0
    Dim SelectedGroupIndex As Integer = 0

    ''' <summary>
    ''' Stops itself while it works and restarts at the end, so the next interval counts from the
    ''' end of this pass. The branches are tried in order: no device, errors in the window, lost
    ''' link while online, then normal use. Only the first branch that matches sets the controls.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        tmrErrorProvider.Stop()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then  'checks to see if it needs to display W/A
            ' In 8-bit mode the 7-bit address is doubled, so 0x40 shows as 0x80. PadLeft keeps at
            ' least two hex digits, so 0x8 shows as 08.
            If Use8BitAddress Then
                Me.Text = "PWM - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")  'sets form title to current selected device address in 8-Bit
            Else
                Me.Text = "PWM - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")  'sets form title to current selected device address in 7-Bit
            End If
        End If

        ' Only top-level controls are toggled; controls inside containers report their parent's
        ' Enabled state.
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
            SetWarning(btnRefresh, Nothing)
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
                With c
                    Select Case .Name
                        Case txtBoxLoopAPhaseCount.Name
                            ' The loop-A phase count is editable here only when LP1_NPH_MAX is
                            ' non-zero.
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX) <> 0 Then
                                .Enabled = True
                            Else
                                .Enabled = False
                            End If
                        Case Else
                            .Enabled = True

                    End Select
                End With
            Next
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If
        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' Returns True when any control under the form carries a non-empty ErrorProvider message; the
    ''' tab flag is used only inside the walk.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        'checks entire form by cycling through controls
        Dim HasFormError As Boolean = False
        Dim HasTabError As Boolean = False

        For Each Control As Control In Me.Controls
            CheckErrors(Control, HasFormError, HasTabError)
        Next
        Return HasFormError
    End Function

    ''' <summary>
    ''' Descends only into controls whose exact type is TabControl or GroupBox; anything else,
    ''' including a Panel or a derived container, is tested as a leaf. Each tab page gets Tag 0, or
    ''' 1 if any control on it has an error. The ByRef flags are only ever set to True and are never
    ''' reset.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        'checks tab by cycling through controls on a tab
        Dim TargetType As Type = controlItem.GetType
        If TargetType Is GetType(TabControl) Then

            Dim targetTabControl As TabControl = controlItem
            For Each p As TabPage In targetTabControl.TabPages
                ' A fresh flag for each page, so an error on one page does not mark the next.
                Dim ThisTabError As Boolean = False
                p.Tag = 0    'p.Tag represents the error status of the tab
                For Each c As Control In p.Controls
                    CheckErrors(c, formError, ThisTabError)
                Next
                If ThisTabError Then
                    p.Tag = 1
                    tabError = True
                End If
            Next

        ElseIf TargetType Is GetType(GroupBox) Then
            Dim targetGroupBox As GroupBox = controlItem
            For Each c As Control In targetGroupBox.Controls
                CheckErrors(c, formError, tabError)
            Next
        ElseIf ErrorProvider1.GetError(controlItem).Length > 0 Then
            tabError = True
            formError = True
        End If
    End Sub

    ''' <summary>
    ''' Walks every descendant, not just top-level controls, so icons on nested controls also get 5
    ''' pixels of padding and sit at the middle right.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        'Searches form for controls and adds 5 icon padding
        For Each ctl As Control In controls
            Provider.SetIconPadding(ctl, 5)        ' Add padding
            Provider.SetIconAlignment(ctl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctl.Controls)  ' Recursively call routine if control has children
        Next
    End Sub

    ''' <summary>
    ''' Clears both the error and the warning text. With clearChildren set, the recursive calls pass
    ''' no flag, so only direct children are cleared, not their children. DoEvents lets the cleared
    ''' icons repaint before the caller continues.
    ''' </summary>
    Private Sub ClearMessages(ByRef targetControl As Control, Optional ByVal clearChildren As Boolean = False)
        SetError(targetControl, "")
        SetWarning(targetControl, "")
        Application.DoEvents()

        If clearChildren AndAlso targetControl.HasChildren Then
            For Each c As Control In targetControl.Controls
                ClearMessages(c)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Depth-first: a control's message is added before those of its children, and controls with an
    ''' empty message add nothing.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        'Searches form for controls with errors and adds to list
        Dim err As String
        For Each ctl As Control In controls
            err = provider.GetError(ctl)
            If err.Length > 0 Then errors.Add(err)
            ErrorProviderErrorsList(provider, ctl.Controls, errors)
        Next ctl
    End Sub

    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    ''' <summary>
    ''' A Nothing sender is skipped instead of being passed to the ErrorProvider.
    ''' </summary>
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        If Not sender Is Nothing Then ErrorProvider1.SetError(sender, errorString)
    End Sub

    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
    End Sub

#End Region

#Region "$REGION Control Changed"

    ''' <summary>
    ''' Dictionary.Add throws on a repeated key, so this must run only once per form instance; Load
    ''' is its caller.
    ''' </summary>
    Private Sub BuildControlDictionary()
        'Control dictionary is used to populate both Combo Boxes and Numeric Up Downs
        ControlDictionary.Add(txtBoxLoopAPhaseCount.Name, Sequoia.LP0_NPH_PS3_MAX)
        ControlDictionary.Add(txtBoxLoopBPhaseCount.Name, Sequoia.LP1_NPH_PS3_MAX)
        ControlDictionary.Add(nudStandbyVout.Name, Sequoia.VAUX_VID_STDBY)
        ControlDictionary.Add(nudVoutDC0.Name, Sequoia.VOUT_VID_VMIN)
        ControlDictionary.Add(nudVoutDC100.Name, Sequoia.PWM_VID_SLOPE)
        ControlDictionary.Add(chkLowPerformanceMode.Name, Sequoia.PWM_VID_V12_AUX_EN)
        ControlDictionary.Add(cboDynamicVoltageControl.Name, Sequoia.PWM_VID_MODE)

    End Sub

    ''' <summary>
    ''' Both combos share this handler. No selection (-1) shows an error, which the timer then turns
    ''' into a blocked write button, and any change marks the write button with an asterisk. The
    ''' handler is not gated by FormLoaded, but RefreshForm resets the button text after each
    ''' control it fills.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDynamicVoltageControl.SelectedIndexChanged, cboPinSelection.SelectedIndexChanged
        Dim targetControl As ComboBox = sender
        Dim s As String = ""

        If targetControl.SelectedIndex = -1 Then
            s = "Select a valid item"
        Else
            s = ""
        End If
        SetError(targetControl, s)
        s = ""

        btnWrite.Text = "Write to device*"
    End Sub

#End Region

#Region "$REGION Numeric UpDown Changed"

    ''' <summary>
    ''' The asterisk on the write button marks unwritten edits; RefreshForm and btnRefresh clear it.
    ''' </summary>
    Private Sub nudVoutDC0_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudVoutDC0.ValueChanged
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Runs when nudVoutDC0 changes and moves nudVoutDC100 with it. Its minimum becomes DC0, its
    ''' maximum DC0 plus step × 1023 / 4, and its value DC0 plus step × slope / 4, using the cached
    ''' PWM_VID_SLOPE. For table 0 with slope 20 and DC0 at 0.80, the value becomes 0.85 and the
    ''' maximum 3.3575.
    ''' </summary>
    Private Sub nudVoutDC100_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudVoutDC0.ValueChanged
        Dim StandbyVoutRegisterValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.VAUX_VID_STDBY)
        Dim Vout_VID_VMIN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.VOUT_VID_VMIN)
        Dim PWM_VID_SLOPE_Value As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PWM_VID_SLOPE)
        Dim LowerPWMTable As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VID_TABLE)

        If FormLoaded Then
            nudVoutDC100.Minimum = nudVoutDC0.Value
            ' The cached loop-A VID table picks the step: table 1 uses 0.005, table 2 uses
            ' 0.00625, and any other value uses 0.01.
            Select Case LowerPWMTable
                Case 1
                    nudVoutDC100.Maximum = nudVoutDC0.Value + 1.27875
                    SetWarning(nudVoutDC100, SetValue(nudVoutDC100, CSng(nudVoutDC0.Value + 0.005 * PWM_VID_SLOPE_Value / 4)))
                Case 2
                    nudVoutDC100.Maximum = nudVoutDC0.Value + 1.5984375000000002
                    SetWarning(nudVoutDC100, SetValue(nudVoutDC100, CSng(nudVoutDC0.Value + 0.00625 * PWM_VID_SLOPE_Value / 4)))
                Case Else
                    nudVoutDC100.Maximum = nudVoutDC0.Value + 2.5575
                    SetWarning(nudVoutDC100, SetValue(nudVoutDC100, CSng(nudVoutDC0.Value + 0.01 * PWM_VID_SLOPE_Value / 4)))
            End Select
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    Private Sub nudStandbyVou_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudStandbyVout.ValueChanged, nudVoutDC100.ValueChanged
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nudPhaseCount_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim targetControl As NumericUpDown = sender
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' If the user clears the edit text and leaves, Value is unchanged but the box would look
    ''' empty, so the text is rebuilt from Value. The format string is "0." padded with zeros to
    ''' DecimalPlaces + 2 characters, so 3 decimal places gives "0.000".
    ''' </summary>
    Private Sub nud_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudVoutDC0.Leave, nudVoutDC100.Leave, nudStandbyVout.Leave
        Dim targetControl As NumericUpDown = sender
        If targetControl.Controls.Item(1).Text = "" Then
            targetControl.Controls.Item(1).Text = Format(targetControl.Value, "0.".PadRight(targetControl.DecimalPlaces + 2, "0"))
        End If
    End Sub

#End Region

#Region "$REGION Check Box Changed"

    ''' <summary>
    ''' Action_47_5 runs first to set which phase-count boxes are editable. Action_47_7 then
    ''' re-derives the pin choice, which is forced to N/A when the box is cleared.
    ''' </summary>
    Private Sub chk_CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLowPerformanceMode.CheckedChanged
        If FormLoaded Then
            Action_47_5()
            Action_47_7()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' When checked, loop A's phase count is enabled, and loop B's only when LP1_NPH_MAX is
    ''' non-zero. When unchecked, both are disabled.
    ''' </summary>
    Private Sub Action_47_5()
        If chkLowPerformanceMode.Checked = True Then
            txtBoxLoopAPhaseCount.Enabled = True
            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX) = 0 Then
                txtBoxLoopBPhaseCount.Enabled = False
            Else
                txtBoxLoopBPhaseCount.Enabled = True
            End If
        Else
            txtBoxLoopAPhaseCount.Enabled = False
            txtBoxLoopBPhaseCount.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Picks the pin-selection index from the cached pad-select registers, and the first match
    ''' wins. It relies on cboPinSelection already holding the list for this part: four items for
    ''' the three listed part numbers and six otherwise. An index beyond the list throws.
    ''' </summary>
    Private Sub Action_47_7()
        Dim GPIO0PinSelection As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.GP0_PAD_SEL)
        Dim GPIO1PinSelection As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.GP1_PAD_SEL)
        Dim Fault2PinSelection As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT2_PAD_SEL)
        Dim Fault1PinSelection As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT1_PAD_SEL)
        Dim IMONPinSelection As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL)
        Dim MDACDisableEn As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN)

        Dim partNumber As String = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber

        If partNumber = "XDPE14243A" OrElse partNumber = "XDPE14283A" OrElse partNumber = "XDPE18287A" Then
            If chkLowPerformanceMode.Checked = True Then
                If GPIO0PinSelection = 1 Then
                    cboPinSelection.SelectedIndex = 0
                ElseIf Fault1PinSelection = 1 Then
                    cboPinSelection.SelectedIndex = 1
                ElseIf IMONPinSelection = 8 And MDACDisableEn = 0 Then
                    cboPinSelection.SelectedIndex = 2
                Else
                    cboPinSelection.SelectedIndex = 3
                End If
            Else
                cboPinSelection.SelectedIndex = 3
            End If
            Exit Sub
        End If

        ' For other parts, the check order GP0, GP1, FAULT2, FAULT1, IMON decides the winner when
        ' several pad-select registers are 1.
        If chkLowPerformanceMode.Checked = True Then
            If GPIO0PinSelection = 1 Then
                cboPinSelection.SelectedIndex = 0
            ElseIf GPIO1PinSelection = 1 Then
                cboPinSelection.SelectedIndex = 1
            ElseIf Fault2PinSelection = 1 Then
                cboPinSelection.SelectedIndex = 2
            ElseIf Fault1PinSelection = 1 Then
                cboPinSelection.SelectedIndex = 3
            ElseIf IMONPinSelection = 8 And MDACDisableEn = 0 Then
                cboPinSelection.SelectedIndex = 4
            Else
                cboPinSelection.SelectedIndex = 5
            End If
        Else
            cboPinSelection.SelectedIndex = 5
        End If

    End Sub
#End Region

#Region "$REGION Refresh, Update, Validate, Write"

    ''' <summary>
    ''' Works on cached values only; nothing is read from the device here. The three voltage
    ''' controls are set before the control walk, which skips them. Any exception ends the refresh
    ''' without a message and leaves the remaining controls unfilled.
    ''' </summary>
    Private Sub RefreshForm()  'used to manually re-fill a selected form with values from the registers

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        Try

            If SelectedDeviceIndex <> -1 Then  'prevents code from running due to errors if there is no selected / valid device
                If Use8BitAddress Then
                    Me.Text = "nVidia PWM - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")  'sets form title to current selected device address in 8-Bit
                Else
                    Me.Text = "nVidia PWM - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")  'sets form title to current selected device address in 7-Bit
                End If

                'Get Loop Phase Count display from register
                If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX) = 0 Then
                    txtBoxLoopBPhaseCount.Enabled = False
                    grpLoopB.Enabled = False
                Else
                    txtBoxLoopBPhaseCount.Enabled = True
                    grpLoopB.Enabled = True
                End If

                'Get the STANDBY MODE value
                Dim StandBySVIVoltage As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.VAUX_VID_STDBY)
                Dim VoutVIDVmin As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.VOUT_VID_VMIN)
                Dim PWMVidSlope As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PWM_VID_SLOPE)
                ' Only loop A's VID table sets the voltage scale, and it is used for all three
                ' voltage controls.
                Dim VIDTABLE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VID_TABLE)

                'LOOP A basic voltage setting section
                Select Case VIDTABLE
                    ' Table 1: volts = 0.005 × code + 0.245, so code 1 is 0.250 V and code 151 is
                    ' 1.000 V. Ranges are set before SetValue so the new value is checked against
                    ' this table's limits.
                    Case 1
                        'VID TABLE 1 Settings

                        nudStandbyVout.Minimum = 0.25D
                        nudStandbyVout.Maximum = 1.52D
                        nudStandbyVout.Increment = 0.005D

                        nudVoutDC0.Minimum = 0.25D
                        nudVoutDC0.Maximum = 1.52D
                        nudVoutDC0.Increment = 0.005D

                        '2nd loop(for DC 100 ) settings
                        nudVoutDC100.Increment = 0.005D

                        SetWarning(nudStandbyVout, SetValue(nudStandbyVout, CSng(0.005 * StandBySVIVoltage + 0.245)))
                        SetWarning(nudVoutDC0, SetValue(nudVoutDC0, CSng(0.005 * VoutVIDVmin + 0.245)))

                        ' DC100 is shown relative to DC0. Its maximum is DC0 + 0.005 × 1023 / 4 =
                        ' DC0 + 1.27875, and its value is DC0 + 0.005 × slope / 4, so a slope of
                        ' 40 adds 0.05 V.
                        nudVoutDC100.Minimum = nudVoutDC0.Value
                        nudVoutDC100.Maximum = nudVoutDC0.Value + 1.27875
                        SetWarning(nudVoutDC100, SetValue(nudVoutDC100, CSng(nudVoutDC0.Value + 0.005 * PWMVidSlope / 4)))

                    ' Table 2 has no offset: volts = 0.00625 × code, so code 80 is 0.500 V and
                    ' code 160 is 1.000 V.
                    Case 2
                        'VID TABLE 2 Settings
                        nudStandbyVout.Minimum = 0.25D
                        nudStandbyVout.Maximum = 1.55D
                        nudStandbyVout.Increment = 0.00625D

                        nudVoutDC0.Minimum = 0.25D
                        nudVoutDC0.Maximum = 1.55D
                        nudVoutDC0.Increment = 0.00625D

                        '2nd loop(for DC 100 ) settings
                        nudVoutDC100.Increment = 0.00625D

                        SetWarning(nudStandbyVout, SetValue(nudStandbyVout, CSng(0.00625 * StandBySVIVoltage)))
                        SetWarning(nudVoutDC0, SetValue(nudVoutDC0, CSng(0.00625 * VoutVIDVmin)))

                        nudVoutDC100.Minimum = nudVoutDC0.Value
                        ' 1.5984375 is 0.00625 × 1023 / 4, the offset that slope code 1023 gives
                        ' in this table.
                        nudVoutDC100.Maximum = nudVoutDC0.Value + 1.5984375000000002
                        SetWarning(nudVoutDC100, SetValue(nudVoutDC100, CSng(nudVoutDC0.Value + 0.00625 * PWMVidSlope / 4)))


                    ' Table 0 and any unexpected value: volts = 0.01 × code + 0.19, so code 6 is
                    ' 0.25 V and code 81 is 1.00 V. The DC100 ceiling of 2.5575 is 0.01 × 1023 /
                    ' 4.
                    Case Else

                        'VID TABLE 0 Settings
                        nudStandbyVout.Minimum = 0.25D
                        nudStandbyVout.Maximum = 2.74D
                        nudStandbyVout.Increment = 0.01D

                        nudVoutDC0.Minimum = 0.25D
                        nudVoutDC0.Maximum = 2.74D
                        nudVoutDC0.Increment = 0.01D

                        '2nd loop(for DC 100 ) settings
                        nudVoutDC100.Increment = 0.01D

                        SetWarning(nudStandbyVout, SetValue(nudStandbyVout, CSng(0.01 * StandBySVIVoltage + 0.19)))
                        SetWarning(nudVoutDC0, SetValue(nudVoutDC0, CSng(0.01 * VoutVIDVmin + 0.19)))

                        nudVoutDC100.Minimum = nudVoutDC0.Value
                        nudVoutDC100.Maximum = nudVoutDC0.Value + 2.5575
                        SetWarning(nudVoutDC100, SetValue(nudVoutDC100, CSng(nudVoutDC0.Value + 0.01 * PWMVidSlope / 4)))

                End Select

                'Get low performance mode enable from register
                Dim SettingValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PWM_VID_V12_AUX_EN)
                ' Setting Checked raises chk_CheckChanged, which after Load also re-derives the
                ' pin choice. Action_47_5 is then called directly so the phase boxes match even
                ' when Checked did not change.
                chkLowPerformanceMode.Checked = Int2Bln(SettingValue)

                'Check to see if each Low Perf. mode is enable or disable depending on the register that enable low perf. mode.
                Action_47_5()

                'CONTROLS SECTION
                'Cycle through controls
                For Each c As Control In Me.Controls
                    RefreshForm(c)
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Fills one control from the cache by exact type. Containers (TabControl pages, GroupBox,
    ''' Panel) are walked, and leaves use ControlDictionary except for the named special cases. It
    ''' ends by clearing the write asterisk, so any mark set by change handlers during the fill is
    ''' removed.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        Dim TargetType As Type = controlItem.GetType

        If TargetType Is GetType(TabControl) Then
            Dim targetTabControl As TabControl = controlItem
            For Each p As TabPage In targetTabControl.TabPages
                For Each c As Control In p.Controls
                    RefreshForm(c)
                Next
            Next
        ElseIf TargetType Is GetType(GroupBox) Then
            Dim targetGroupBox As GroupBox = controlItem
            For Each c As Control In targetGroupBox.Controls
                RefreshForm(c)
            Next
        ElseIf TargetType Is GetType(Panel) Then
            Dim targetPanel As Panel = controlItem
            For Each c As Control In targetPanel.Controls
                RefreshForm(c)
            Next
        ElseIf TargetType Is GetType(CheckBox) Then
            Dim CurrentRegister As RegisterClass = ControlDictionary.Item(controlItem.Name)
            Dim targetCheckBox As CheckBox = controlItem
            targetCheckBox.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister))
        ElseIf TargetType Is GetType(NumericUpDown) Then
            Dim CurrentRegister As RegisterClass = ControlDictionary.Item(controlItem.Name)
            Dim targetNumericUpDown As NumericUpDown = controlItem
            Select Case controlItem.Name
                ' The three voltage controls were already scaled and filled by RefreshForm from
                ' the VID table, so they are left alone here.
                Case nudStandbyVout.Name, nudVoutDC0.Name, nudVoutDC100.Name

                Case Else
                    ' Other up-downs show the raw register value within the register's own Min,
                    ' Max and Delta.
                    targetNumericUpDown.Minimum = CurrentRegister.Min
                    targetNumericUpDown.Maximum = CurrentRegister.Max
                    targetNumericUpDown.Increment = CurrentRegister.Delta
                    SetValue(targetNumericUpDown, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister))
            End Select


        ElseIf TargetType Is GetType(ComboBox) Then
            ' The pin list is rebuilt on every refresh so its item count matches the part: four
            ' items for the three listed parts and six for the rest. Action_47_7's indices assume
            ' this.
            If controlItem.Name = cboPinSelection.Name Then
                Dim partNumber As String = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber
                If partNumber = "XDPE14243A" OrElse partNumber = "XDPE14283A" OrElse partNumber = "XDPE18287A" Then
                    cboPinSelection.Items.Clear()
                    cboPinSelection.Items.Add("MP_BVRRDY")
                    cboPinSelection.Items.Add("MP_FAULT1")
                    cboPinSelection.Items.Add("MP_IMON")
                    cboPinSelection.Items.Add("N/A")
                    Dim GPIO0PinSelection As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.GP0_PAD_SEL)
                    Dim Fault1PinSelection As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT1_PAD_SEL)
                    Dim IMONPinSelection As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL)
                    Dim MDACDisableEn As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN)
                    If chkLowPerformanceMode.Checked = True Then
                        If GPIO0PinSelection = 1 Then
                            cboPinSelection.SelectedIndex = 0
                        ElseIf Fault1PinSelection = 1 Then
                            cboPinSelection.SelectedIndex = 1
                        ElseIf IMONPinSelection = 8 And MDACDisableEn = 0 Then
                            cboPinSelection.SelectedIndex = 2
                        Else
                            cboPinSelection.SelectedIndex = 3
                        End If
                    Else
                        cboPinSelection.SelectedIndex = 3
                    End If
                Else
                    cboPinSelection.Items.Clear()
                    cboPinSelection.Items.Add("MP_BVRRDY")
                    cboPinSelection.Items.Add("MP_BVREN")
                    cboPinSelection.Items.Add("MP_FAULT2")
                    cboPinSelection.Items.Add("MP_FAULT1")
                    cboPinSelection.Items.Add("MP_IMON")
                    cboPinSelection.Items.Add("N/A")
                    Action_47_7()
                End If
            Else
                Dim CurrentRegister As RegisterClass = ControlDictionary.Item(controlItem.Name)
                Dim targetComboBox As ComboBox = controlItem
                'if the value of the register exceeds the number of entries of the combobox it will blow.
                Try
                    ' The register value is used directly as the list index. A value with no
                    ' matching item throws, which is caught here to show no selection and an
                    ' error; that error then blocks writing.
                    targetComboBox.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister)
                Catch ex As Exception
                    targetComboBox.SelectedIndex = -1
                    SetError(targetComboBox, "Select a valid item")
                End Try
            End If
        ElseIf TargetType Is GetType(TextBox) Then

            Select Case controlItem.Name
                Case txtLoopAVboot.Name
                    Dim loopAVidtable As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VID_TABLE)
                    ' Each loop's Vboot is shown in volts using that loop's own VID table.
                    txtLoopAVboot.Text = GetVboot(Sequoia.LP0_VBOOT, loopAVidtable)

                Case txtLoopBVboot.Name
                    Dim loopBVidtable As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VID_TABLE)
                    txtLoopBVboot.Text = GetVboot(Sequoia.LP1_VBOOT, loopBVidtable)
                Case txtLoopASlewRate.Name
                    Dim CurrentRegister As RegisterClass = Sequoia.LP0_DVID_SR_FAST
                    ' Slew-rate text is raw × Delta + Offset of the register; with raw 4, Delta 2
                    ' and Offset 1 it shows 9.
                    txtLoopASlewRate.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister) * CurrentRegister.Delta + CurrentRegister.Offset
                Case txtLoopBSlewRate.Name
                    Dim CurrentRegister As RegisterClass = Sequoia.LP1_DVID_SR_FAST
                    txtLoopBSlewRate.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister) * CurrentRegister.Delta + CurrentRegister.Offset

                Case Else
                    Dim CurrentRegister As RegisterClass = ControlDictionary.Item(controlItem.Name)
                    Dim targetTextBox As TextBox = controlItem
                    ' Any remaining text box shows the raw value in hex without a prefix, so 12
                    ' shows as C.
                    targetTextBox.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister))
            End Select
        End If

        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' Collects registers into one list while staging their new values, writes the list, and reads
    ''' the same list back only if the write returns 0. Status 0 clears the write error, -1 points
    ''' to the USB link, and any other value to an I2C interruption.
    ''' </summary>
    Private Sub UpdateRegisters()
        'Cycles through controls and updates appropriate register
        Dim myCommandList As New List(Of RegisterClass)

        For Each c As Control In Me.Controls
            UpdateRegisters(c, myCommandList)
        Next
        Dim returnStatus As Integer
        returnStatus = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, myCommandList)
        If returnStatus = 0 Then
            returnStatus = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, myCommandList)
        End If
        If returnStatus = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf returnStatus = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If


    End Sub

    ''' <summary>
    ''' Mirror of RefreshForm(Control), using the same exact-type walk, but each leaf stages its
    ''' value with UpdateRegisterValue and adds its register to commandList. Text boxes are
    ''' display-only and stage nothing.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim TargetType As Type = controlItem.GetType
        Dim CurrentRegister As RegisterClass
        Dim NewRegisterValue As Integer


        If TargetType Is GetType(TabControl) Then
            Dim targetTabControl As TabControl = controlItem
            For Each p As TabPage In targetTabControl.TabPages
                For Each c As Control In p.Controls
                    UpdateRegisters(c, commandList)
                Next
            Next
        ElseIf TargetType Is GetType(GroupBox) Then
            Dim targetGroupBox As GroupBox = controlItem
            For Each c As Control In targetGroupBox.Controls
                UpdateRegisters(c, commandList)
            Next
        ElseIf TargetType Is GetType(Panel) Then
            Dim targetPanel As Panel = controlItem
            For Each c As Control In targetPanel.Controls
                UpdateRegisters(c, commandList)
            Next


        ElseIf TargetType Is GetType(CheckBox) Then
            CurrentRegister = ControlDictionary.Item(controlItem.Name)
            commandList.Add(CurrentRegister)

            Dim targetCheckBox As CheckBox = controlItem
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister, Bln2Int(targetCheckBox.Checked))

        ElseIf TargetType Is GetType(NumericUpDown) Then
            CurrentRegister = ControlDictionary.Item(controlItem.Name)
            Dim targetNumericUpDown As NumericUpDown = controlItem
            Select Case controlItem.Name
                ' Converts volts back to codes with the inverse of RefreshForm's formula for the
                ' cached loop-A table; CInt rounds to nearest, with ties to even. At 1.00 V, table
                ' 0 gives (1.00 − 0.19) / 0.01 = 81, table 1 gives (1.000 − 0.245) / 0.005 = 151,
                ' and table 2 gives 1.000 / 0.00625 = 160.
                Case nudStandbyVout.Name, nudVoutDC0.Name
                    Dim StandbyVIDTABLE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VID_TABLE)  'return the current select table 0, 1, 2, or 3

                    Select Case StandbyVIDTABLE
                        Case 1
                            NewRegisterValue = CInt((targetNumericUpDown.Value - 0.245) / 0.005)
                        Case 2
                            NewRegisterValue = CInt(targetNumericUpDown.Value / 0.00625)
                        Case Else
                            NewRegisterValue = CInt((targetNumericUpDown.Value - 0.19) / 0.01)
                    End Select
                ' DC100 is written as a slope: the gap to the on-screen DC0 value, times 4,
                ' divided by the step. Table 0 with DC0 at 0.80 and DC100 at 0.85 gives 0.05 × 4 /
                ' 0.01 = 20.
                Case nudVoutDC100.Name
                    Dim StandbyVIDTABLE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VID_TABLE)  'return the current select table 0, 1, 2, or 3

                    Select Case StandbyVIDTABLE
                        Case 1
                            NewRegisterValue = CInt((targetNumericUpDown.Value - nudVoutDC0.Value) * 4 / 0.005)
                        Case 2
                            NewRegisterValue = CInt((targetNumericUpDown.Value - nudVoutDC0.Value) * 4 / 0.00625)
                        Case Else
                            NewRegisterValue = CInt((targetNumericUpDown.Value - nudVoutDC0.Value) * 4 / 0.01)
                    End Select
                Case Else
                    ' Other up-downs hold raw register values, so Value is stored as it is after
                    ' conversion to Integer.
                    NewRegisterValue = targetNumericUpDown.Value
            End Select

            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister, NewRegisterValue)

            commandList.Add(CurrentRegister)

        ElseIf TargetType Is GetType(ComboBox) Then
            If controlItem.Name = cboPinSelection.Name Then
                ' With low-performance mode off, the pad-select registers are left untouched.
                If chkLowPerformanceMode.Checked = False Then
                    Exit Sub
                Else
                    Dim partNumber As String = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber
                    ' Any pin currently set is cleared first so that only the chosen one ends up
                    ' selected. A pin that is cleared and then chosen again appears twice in the
                    ' list.
                    ClearPinSelection(commandList)
                    If partNumber = "XDPE14283A" OrElse partNumber = "XDPE14243A" OrElse partNumber = "XDPE18287A" Then
                        ' These indices must match the four-item list built in RefreshForm and the
                        ' mapping in Action_47_7. The chosen pin's register is written after the
                        ' other pins are cleared. Index 3 ("N/A") writes no pin.
                        Select Case cboPinSelection.SelectedIndex
                            Case 0
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.GP0_PAD_SEL, 1)
                                commandList.Add(Sequoia.GP0_PAD_SEL)
                            Case 1
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT1_PAD_SEL, 1)
                                commandList.Add(Sequoia.FAULT1_PAD_SEL)
                            Case 2
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, 8)
                                commandList.Add(Sequoia.IMON_PAD_SEL)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, 0)
                                commandList.Add(Sequoia.MDAC_EN)
                            Case Else
                                Exit Sub
                        End Select
                    Else
                        ' These indices must match the six-item list and Action_47_7: 0 GP0, 1
                        ' GP1, 2 FAULT2, 3 FAULT1, 4 IMON (IMON_PAD_SEL = 8 with MDAC_EN = 0), 5
                        ' "N/A", which writes no pin.
                        Select Case cboPinSelection.SelectedIndex
                            Case 0
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.GP0_PAD_SEL, 1)
                                commandList.Add(Sequoia.GP0_PAD_SEL)
                            Case 1
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.GP1_PAD_SEL, 1)
                                commandList.Add(Sequoia.GP1_PAD_SEL)
                            Case 2
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT2_PAD_SEL, 1)
                                commandList.Add(Sequoia.FAULT2_PAD_SEL)
                            Case 3
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT1_PAD_SEL, 1)
                                commandList.Add(Sequoia.FAULT1_PAD_SEL)

                            Case 4
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, 8)
                                commandList.Add(Sequoia.IMON_PAD_SEL)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, 0)
                                commandList.Add(Sequoia.MDAC_EN)
                            Case Else
                                Exit Sub
                        End Select
                    End If
                End If
            Else
                ' Ordinary combos write their SelectedIndex as the register value, the inverse of
                ' the refresh mapping.
                CurrentRegister = ControlDictionary.Item(controlItem.Name)
                commandList.Add(CurrentRegister)
                Dim targetComboBox As ComboBox = controlItem

                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister, targetComboBox.SelectedIndex)
            End If
        ElseIf TargetType Is GetType(TextBox) Then

        End If

    End Sub

    ''' <summary>
    ''' Only GP0, GP1, FAULT2 and FAULT1 are checked. Each one whose cached value is 1 is staged as
    ''' 0 and queued for the write.
    ''' </summary>
    Private Sub ClearPinSelection(ByVal commandList As List(Of RegisterClass))
        For Each pinRegister As RegisterClass In New RegisterClass() {Sequoia.GP0_PAD_SEL, Sequoia.GP1_PAD_SEL, Sequoia.FAULT2_PAD_SEL, Sequoia.FAULT1_PAD_SEL}
            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, pinRegister) = 1 Then
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, pinRegister, 0)
                commandList.Add(pinRegister)
            End If
        Next
    End Sub

    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' Reuses the one diagram window, bringing it forward if it is open, and picks the image from
    ''' the selected device's part number. Unlisted parts show no image.
    ''' </summary>
    Private Sub btnPinAssignment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPinAssignment.Click
        If frmPinoutDiagram Is Nothing Then
            frmPinoutDiagram = New SequoiaPinoutDiagram
        End If

        If frmPinoutDiagram.Visible Then
            frmPinoutDiagram.BringToFront()
        Else
            frmPinoutDiagram.Show()
        End If

        Dim partNumber As String = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber

        Select Case partNumber 'check device part number
            Case "XDPE14283A", "XDPE14243A", "XDPE18287A"
                frmPinoutDiagram.PictureBox1.Image = My.Resources.XDPE12283PWM

            Case "XDPE14286A"
                frmPinoutDiagram.PictureBox1.Image = My.Resources.XDPE12286PWM
            Case Else
                frmPinoutDiagram.PictureBox1.Image = Nothing

        End Select

    End Sub

    Private Sub btnChangeSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeSetting.Click
        ' Hands off to the main form's SequoiaShowVoutSettings with argument 0; this window does
        ' no other work here.
        frmMain.SequoiaShowVoutSettings(0)
    End Sub

    ''' <summary>
    ''' Fills a combo with one volt entry per VID code for the given table, then selects the cached
    ''' register value as the index. SetValue's result becomes the combo's error, and a disabled
    ''' combo has its error cleared instead.
    ''' </summary>
    Private Sub PopulateVoutComboBox(ByRef controlItem As Control, ByVal vidTableValue As Integer)
        Dim i As Integer
        Dim TargetType As Type = controlItem.GetType
        Dim myComboBox As ComboBox
        If TargetType Is GetType(ComboBox) Then
            myComboBox = controlItem
            Dim CurrentRegister As RegisterClass = ControlDictionary.Item(myComboBox.Name)
            Dim NewRegisterValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister)
            myComboBox.Items.Clear()
            'Let the function know which VIDTable we will be working with.

            Select Case vidTableValue
                Case 1
                    ' Table 1: index 0 reads 0.00 and index i reads 0.25 + 0.005 × i, so index 1
                    ' is 0.255; 256 entries in all.
                    myComboBox.Items.Add("0.00")
                    For i = 1 To 255
                        myComboBox.Items.Add(Format(0.25 + i * 0.005, "0.000"))
                    Next i
                    If myComboBox.Enabled Then
                        SetError(myComboBox, SetValue(myComboBox, NewRegisterValue))
                    Else
                        SetError(myComboBox, "")
                    End If

                Case 2
                    ' Table 2: 248 entries, where index i reads 0.00625 × i, so index 160 is
                    ' 1.000.
                    For i = 0 To 247
                        myComboBox.Items.Add(Format(i * 0.00625, "0.000"))
                    Next i
                    If myComboBox.Enabled Then
                        SetError(myComboBox, SetValue(myComboBox, NewRegisterValue))
                    Else
                        SetError(myComboBox, "")
                    End If


                Case Else
                    ' Other tables: index 0 reads 0.00 and index i reads 0.01 × i + 0.19, so index
                    ' 81 is 1.00; 256 entries in all.
                    myComboBox.Items.Add("0.00")
                    For i = 1 To 255
                        myComboBox.Items.Add(Format(i * 0.01 + 0.19, "0.00"))
                    Next
                    If myComboBox.Enabled Then
                        SetError(myComboBox, SetValue(myComboBox, NewRegisterValue))
                    Else
                        SetError(myComboBox, "")
                    End If
            End Select
        Else
            MsgBox("PopulateVoutComboBox has been called with an invalid Control Type.")
        End If

    End Sub

    ''' <summary>
    ''' Turns a loop's cached Vboot code into volt text for the given table, and code 0 gives "0" in
    ''' every table. In table 1, code 1 is 0.250 and each code adds 0.005, so 151 gives 1.000. Table
    ''' 2 is code × 0.00625, and other tables are code × 0.01 + 0.19 with two decimals.
    ''' </summary>
    Private Overloads Function GetVboot(ByVal loopVboot As RegisterClass, ByVal vidTableValue As Integer) As String

        Dim VbootSetting As Integer

        VbootSetting = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, loopVboot)
        'Let the function know which VIDTable we will be working with.

        Select Case vidTableValue
            Case 1
                If VbootSetting = 0 Then GetVboot = "0" : Exit Function

                GetVboot = Format(0.25 + (VbootSetting - 1) * 0.005, "0.000")
            Case 2
                If VbootSetting = 0 Then GetVboot = "0" : Exit Function

                GetVboot = Format(VbootSetting * 0.00625, "0.000")
            Case Else
                If VbootSetting = 0 Then GetVboot = "0" : Exit Function

                GetVboot = Format(VbootSetting * 0.01 + 0.19, "0.00")
        End Select

    End Function

#End Region

    Private Sub btnHelp_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click

    End Sub
End Class
