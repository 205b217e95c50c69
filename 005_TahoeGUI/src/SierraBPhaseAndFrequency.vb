' Edits the SierraB phase-count, switching-frequency and duty-limit settings for the device chosen
' in the main window, and writes them to the device. Load builds the phase/frequency dictionary
' list and the control-to-register map before the first RefreshForm, then starts a timer. On each
' tick the timer re-reads the global device selection, retitles the form and enables or locks the
' controls; it also checks the ErrorProvider marks that the combo handlers set. Writing first
' reads both loop output voltages and commits only while both are near zero. Closing by the user
' is turned into hiding, so one instance keeps its state between showings.
Partial Public Class SierraBPhaseAndFrequency
    Inherits System.Windows.Forms.Form

    Friend WithEvents cboOperationMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlLoopBPS3 As System.Windows.Forms.Panel
    Friend WithEvents pnlLoopAPS3 As System.Windows.Forms.Panel
    Friend WithEvents btnHelp As System.Windows.Forms.Button

    ''' <summary>
    ''' Only the "SierraB" notification reloads the form; notifications with any other property name
    ''' are ignored.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "SierraB" Then
            RefreshForm()
        End If
    End Sub
    ''' <summary>
    ''' formLoaded is set only at the end of Load, so this handler refreshes only after the
    ''' dictionaries are built; from then on, each time the hidden form is shown again it reloads
    ''' the values.
    ''' </summary>
    Private Sub SierraBPhaseAndFrequency_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible And formLoaded Then RefreshForm()
    End Sub
    ''' <summary>
    ''' Order matters: icon padding, the frequency list and the control dictionary are all set up
    ''' before the first RefreshForm, and formLoaded is set last.
    ''' </summary>
    Private Sub SierraBPhaseFrequency_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)

        ' Create list of SierraB Phase / Fsw dictionaries
        SierraBFswList.Add(dictPhase8Fsw)
        ' Entries are added from eight phases down to one, so position 0 holds the eight-phase
        ' dictionary and position 7 the one-phase one; code that indexes this list by position
        ' depends on that order.
        SierraBFswList.Add(dictPhase7Fsw)
        SierraBFswList.Add(dictPhase6Fsw)
        SierraBFswList.Add(dictPhase5Fsw)
        SierraBFswList.Add(dictPhase4Fsw)
        SierraBFswList.Add(dictPhase3Fsw)
        SierraBFswList.Add(dictPhase2Fsw)
        SierraBFswList.Add(dictPhase1Fsw)

        ' These run after setIconPadding, which set the two Fsw combos to 25, so the final padding
        ' is 30, 30 and 10.
        ErrorProvider1.SetIconPadding(cboLoopAFsw, 30)
        ErrorProvider1.SetIconPadding(cboLoopBFsw, 30)
        ErrorProvider1.SetIconPadding(cboLoopBNphMax, 10)

        BuildControlDictionary()
        RefreshForm()
        ' The timer drives the enable and disable logic from here on; see tmrErrorProvider_Tick.
        tmrErrorProvider.Start()
        formLoaded = True

    End Sub
    Protected Overrides ReadOnly Property CreateParams As System.Windows.Forms.CreateParams
        Get
            'Add WS_EX_COMPOSITED to reduce flicker while resizing the form
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            ' The Or keeps every style bit the base class set and only adds the extra one.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property
    ''' <summary>
    ''' A close by the user or by Close() is cancelled, so the instance survives. For Windows
    ''' shutdown, an application exit call or the owner closing, Cancel stays false and the form
    ''' really closes. Hide runs in every case.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)

        ' Don't close if not necessary
        If e.CloseReason <> Windows.Forms.CloseReason.WindowsShutDown _
          AndAlso e.CloseReason <> Windows.Forms.CloseReason.ApplicationExitCall _
          AndAlso e.CloseReason <> Windows.Forms.CloseReason.FormOwnerClosing _
        Then e.Cancel = True

        MyBase.OnFormClosing(e)

        Me.Hide()

    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Hiding rather than closing keeps this instance and its control values for the next Show.
        Me.Hide()

    End Sub
    ''' <summary>
    ''' Writes the form's settings only when neither loop is regulating; the two VOUT registers are
    ''' read live first, so the check is based on current hardware values.
    ''' </summary>
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click

        Dim regList As New List(Of RegisterClass)
        regList.Clear()
        regList.Add(SierraB.LP0_VOUT_SLOW)
        regList.Add(SierraB.LP1_VOUT_SLOW)
        ' A failed read blocks the write only when the device's i2cOK is 2 or ForceI2cPMBusOk is
        ' set. Otherwise execution continues and GetRegisterValue supplies whatever values it
        ' holds. And does not short-circuit, so both sides are always evaluated.
        If ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, regList) <> 0 And (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk) Then
            MsgBox("Unable to read the output voltages from the device." + vbNewLine + "Please check communication and try again.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim loop0_vout As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VOUT_SLOW)
        Dim loop1_vout As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VOUT_SLOW)
        ' Raw register count times the register's Delta gives volts. For example, a count of 0
        ' gives 0 V and passes the check; a count of 200 with a Delta of 0.005 would give 1.0 V
        ' and block the write.
        Dim LP0_Volts As Single = loop0_vout * SierraB.LP0_VOUT_SLOW.Delta
        Dim LP1_Volts As Single = loop1_vout * SierraB.LP1_VOUT_SLOW.Delta

        ' Both loops must be at or below 0.1 V. If either one is above, the message shows both
        ' voltages and no register is written.
        If LP0_Volts <= 0.1 And LP1_Volts <= 0.1 Then
            UpdateRegisters()
            ' The notification is raised after UpdateRegisters, so any listener that refreshes on
            ' "SierraB" reads the values just written.
            frmMain.NotifyPropertyChanged("SierraB")
            ' Update information on main property window
            frmMain.SetModeMenu()
        Else : MsgBox("Power stage is regulating at:" + vbNewLine + _
                "Loop 0 Voltage = " + Format(LP0_Volts, "0.00 V") + vbNewLine + _
                "Loop 1 Voltage = " + Format(LP1_Volts, "0.00 V") + vbNewLine & vbNewLine + _
                "Please disable power stage before committing changes to hardware.", vbCritical)
        End If

    End Sub
    ''' <summary>
    ''' A refresh discards unsaved edits, so the asterisk that the change handlers add to the write
    ''' button is removed here too.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

#Region "Error Provider"
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' Stopping at entry and restarting at the end means the next tick is timed from the end of
        ' this one, however long the device lookups take.
        tmrErrorProvider.Stop()

        ' The form's own index fields are re-synced from the globals on every tick; other
        ' handlers, such as btnWrite_Click and btnPinoutDiagram_Click, use these copies.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then
            ' In 8-bit display the 7-bit i2cAddress is doubled, which is a left shift by one. For
            ' example, 0x40 is shown as 0x80. PadLeft keeps at least two hex digits, so 0x5 is
            ' shown as 05.
            If Use8BitAddress Then
                Me.Text = "Phase and Frequency - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Phase and Frequency - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        ' The branches are checked in priority order: no device, then field errors, then lost
        ' communication in online mode, then normal. Each of the last three branches first enables
        ' every top-level control and only then locks the specific buttons, so the order of those
        ' statements matters.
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
        ElseIf OnLineMode And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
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
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If

        tmrErrorProvider.Start()

    End Sub
    ''' <summary>
    ''' Walks only the form's top-level controls and lets the overload recurse. Only the form-wide
    ''' flag is returned; the tab flag collected at this level is discarded.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim formError As Boolean = False
        Dim tabError As Boolean = False
        For Each controlItem In Me.Controls
            CheckErrors(controlItem, formError, tabError)
        Next
        Return formError
    End Function
    ''' <summary>
    ''' Type tests use exact GetType Is, so a control derived from TabControl, GroupBox or Panel
    ''' falls to Case Else and its children are not searched. Panels that are hidden are skipped, so
    ''' errors on controls the user cannot see do not block writing. Each TabPage's Tag is reset to
    ''' 0 and set to 1 if any control on it has an error.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)

        ' Handles errors for nested controls of nested controls
        ' If multiple tabcontrols exist on same form...current method does not adequately handle tab errors
        Select Case True
            Case controlItem.GetType Is GetType(TabControl) ' If controlItem is a tabcontrol
                Dim tc As TabControl = controlItem
                For Each tp As TabPage In tc.TabPages
                    Dim pageError As Boolean = False
                    tp.Tag = 0
                    For Each c As Control In tp.Controls
                        CheckErrors(c, formError, pageError)
                    Next
                    If pageError Then
                        tp.Tag = 1
                        tabError = True
                    End If

                Next
            Case controlItem.GetType Is GetType(GroupBox) ' If control item is a groupbox
                Dim gb As GroupBox = controlItem
                For Each c As Control In gb.Controls
                    CheckErrors(c, formError, tabError)
                Next
            Case controlItem.GetType Is GetType(Panel) ' If control item is a panel
                Dim pan As Panel = controlItem
                If pan.Visible = True Then
                    For Each c As Control In pan.Controls
                        CheckErrors(c, formError, tabError)
                    Next
                End If
            Case Else
                ' Highlight tab if errors exist
                If ErrorProvider1.GetError(controlItem).Length > 0 Then
                    tabError = True
                    formError = True
                End If

        End Select
    End Sub
    ''' <summary>
    ''' Recursively gives every descendant control a padding of 5 and a middle-right icon. The two
    ''' Fsw combo lines run again at every level of recursion, and Load later overrides them with
    ''' 30.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each c As Control In controls
            Provider.SetIconPadding(c, 5)
            Provider.SetIconAlignment(c, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, c.Controls)
        Next
        Provider.SetIconPadding(cboLoopAFsw, 25)
        Provider.SetIconPadding(cboLoopBFsw, 25)
    End Sub
    ''' <summary>
    ''' Collects non-empty error texts depth-first, each parent before its children, appending to
    ''' the caller's list. It is Shared, so the provider must be passed in.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        Dim error_ As String
        For Each c As Control In controls

            error_ = provider.GetError(c)
            If error_.Length > 0 Then errors.Add(error_)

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

    ''' <summary>
    ''' Keys are control Names and values are the registers those controls edit. Loop A controls map
    ''' to LP0 registers and Loop B controls to LP1 registers; the checkboxes map to the auto-detect
    ''' and doubler bits.
    ''' </summary>
    Private Sub BuildControlDictionary()

        ' Add objects to dictionary
        ControlDictionary.Add(nudLoopANphMax.Name, SierraB.LP0_NPH_MAX)
        ControlDictionary.Add(nudLoopAPS0State.Name, SierraB.LP0_NPH_PS0_MAX)
        ControlDictionary.Add(nudLoopAPS1State.Name, SierraB.LP0_NPH_PS1_MAX)
        ControlDictionary.Add(nudLoopAPS2State.Name, SierraB.LP0_NPH_PS2_MAX)
        ControlDictionary.Add(nudLoopAPS3State.Name, SierraB.LP0_NPH_PS3_MAX)
        ControlDictionary.Add(nudLoopAMaxDutyCycle.Name, SierraB.LP0_DUTY_LIMIT)
        ControlDictionary.Add(nudLoopBPS0State.Name, SierraB.LP1_NPH_PS0_MAX)
        ControlDictionary.Add(nudLoopBPS1State.Name, SierraB.LP1_NPH_PS1_MAX)
        ControlDictionary.Add(nudLoopBPS2State.Name, SierraB.LP1_NPH_PS2_MAX)
        ControlDictionary.Add(nudLoopBPS3State.Name, SierraB.LP1_NPH_PS3_MAX)
        ControlDictionary.Add(nudLoopBMaxDutyCycle.Name, SierraB.LP1_DUTY_LIMIT)
        ControlDictionary.Add(chkAutoPhaseDetect.Name, SierraB.AUTO_PH_DETECT_EN)
        ControlDictionary.Add(chkLoopAUseDoubler.Name, SierraB.LP0_DOUBLER_MODE_N_CFG)
        ControlDictionary.Add(chkLoopBUseDoubler.Name, SierraB.LP1_DOUBLER_MODE_N_CFG)


    End Sub
    Private Sub btnPinoutDiagram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPinoutDiagram.Click
        ' The pinout window is created once and then reused; if it is already visible, it is
        ' brought to the front rather than shown again.
        If frmPinoutDiagram Is Nothing Then frmPinoutDiagram = New TahoeGUI.SierraBPinoutDiagram
        If frmPinoutDiagram.Visible Then frmPinoutDiagram.BringToFront() Else frmPinoutDiagram.Show()

        ' Part numbers whose variants differ only in the final letter share one image. Any
        ' unlisted part clears the image instead of leaving the previous device's picture.
        Select Case GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber

            Case "XDPE12254A", "XDPE12254B", "XDPE12254C"
                frmPinoutDiagram.PictureBox1.Image = My.Resources.XDPE12254A

            Case "XDPE12250A", "XDPE12250B", "XDPE12250C"
                frmPinoutDiagram.PictureBox1.Image = My.Resources.XDPE12250A

            Case "XDPE12283A", "XDPE12283B", "XDPE12283C"
                frmPinoutDiagram.PictureBox1.Image = My.Resources.XDPE12283A

            Case "XDPE12284A", "XDPE12284B", "XDPE12284C"
                frmPinoutDiagram.PictureBox1.Image = My.Resources.XDPE12284A

            Case "XDPE12286A", "XDPE12286B", "XDPE12286C"
                frmPinoutDiagram.PictureBox1.Image = My.Resources.XDPE12286A

            Case Else
                frmPinoutDiagram.PictureBox1.Image = Nothing

        End Select

    End Sub
    ''' <summary>
    ''' Each mode string is "a + b": a becomes Loop A's phase maximum, and Loop B is offered
    ''' Disabled plus 1 through b. For example, "6 + 2" sets the maximum to 6 and offers Disabled, 1
    ''' and 2. Modes with b = 0 disable the Loop B group.
    ''' </summary>
    Private Sub cboLoopMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopMode.SelectedIndexChanged
        ' Updates possible phases that the second loopmay use given the number of
        ' phases assigned to loop A
        Dim error_ As String = ""
        ' Clearing first stops items from earlier modes from piling up in the list.
        cboLoopBNphMax.Items.Clear()

        Select Case cboLoopMode.SelectedItem.ToString

            Case "8 + 0"
                nudLoopANphMax.Maximum = 8
                cboLoopBNphMax.Items.Add("Disabled")
                cboLoopBNphMax.Text = "Disabled"
                ' Every mode change resets Loop B to Disabled, so any earlier Loop B phase choice
                ' is lost.
                cboLoopBNphMax.SelectedIndex = 0
                grpLoopB.Enabled = False

            Case "7 + 1"
                nudLoopANphMax.Maximum = 7
                cboLoopBNphMax.Items.Add("Disabled")
                cboLoopBNphMax.Items.Add("1")
                cboLoopBNphMax.Text = "Disabled"
                cboLoopBNphMax.SelectedIndex = 0
                grpLoopB.Enabled = True

            Case "6 + 2"
                nudLoopANphMax.Maximum = 6
                cboLoopBNphMax.Items.Add("Disabled")
                cboLoopBNphMax.Items.Add("1")
                cboLoopBNphMax.Items.Add("2")
                cboLoopBNphMax.Text = "Disabled"
                cboLoopBNphMax.SelectedIndex = 0
                grpLoopB.Enabled = True

            Case "5 + 3"
                nudLoopANphMax.Maximum = 5
                cboLoopBNphMax.Items.Add("Disabled")
                cboLoopBNphMax.Items.Add("1")
                cboLoopBNphMax.Items.Add("2")
                cboLoopBNphMax.Items.Add("3")
                cboLoopBNphMax.Text = "Disabled"
                cboLoopBNphMax.SelectedIndex = 0
                grpLoopB.Enabled = True

            Case "4 + 4"
                nudLoopANphMax.Maximum = 4
                cboLoopBNphMax.Items.Add("Disabled")
                cboLoopBNphMax.Items.Add("1")
                cboLoopBNphMax.Items.Add("2")
                cboLoopBNphMax.Items.Add("3")
                cboLoopBNphMax.Items.Add("4")
                cboLoopBNphMax.Text = "Disabled"
                cboLoopBNphMax.SelectedIndex = 0
                grpLoopB.Enabled = True

            Case "5 + 0"
                nudLoopANphMax.Maximum = 5
                cboLoopBNphMax.Items.Add("Disabled")
                cboLoopBNphMax.Text = "Disabled"
                cboLoopBNphMax.SelectedIndex = 0
                grpLoopB.Enabled = False

            Case "4 + 1"
                nudLoopANphMax.Maximum = 4
                cboLoopBNphMax.Items.Add("Disabled")
                cboLoopBNphMax.Items.Add("1")
                cboLoopBNphMax.Text = "Disabled"
                cboLoopBNphMax.SelectedIndex = 0
                grpLoopB.Enabled = True

            Case "3 + 2"
                nudLoopANphMax.Maximum = 3
                cboLoopBNphMax.Items.Add("Disabled")
                cboLoopBNphMax.Items.Add("1")
                cboLoopBNphMax.Items.Add("2")
                cboLoopBNphMax.Text = "Disabled"
                cboLoopBNphMax.SelectedIndex = 0
                grpLoopB.Enabled = True

            Case "3 + 1"
                nudLoopANphMax.Maximum = 3
                cboLoopBNphMax.Items.Add("Disabled")
                cboLoopBNphMax.Items.Add("1")
                cboLoopBNphMax.Text = "Disabled"
                cboLoopBNphMax.SelectedIndex = 0
                grpLoopB.Enabled = True

            Case Else
                ' An unrecognised or unset mode falls back to eight phases for Loop A and flags
                ' the combo with an error. Through CheckErrors, that error blocks writing until a
                ' valid mode is picked.
                nudLoopANphMax.Maximum = 8
                cboLoopBNphMax.Items.Add("Disabled")
                cboLoopBNphMax.Text = "Disabled"
                cboLoopBNphMax.SelectedIndex = 0
                If frmPinoutDiagram IsNot Nothing Then frmPinoutDiagram.PictureBox1.Image = Nothing
                error_ = "select a loop mode"
                grpLoopB.Enabled = False
        End Select

        ' An empty error_ clears any earlier mark on the combo.
        SetError(cboLoopMode, error_)
        ' The handler is called directly, so whatever depends on Loop A's phase count is
        ' re-evaluated against the new Maximum; it receives Nothing as its event args.
        nudLoopANphMax_ValueChanged(nudLoopANphMax, Nothing)
        ' The asterisk marks unsaved changes until a refresh resets the text.
        btnWrite.Text = "Write to device*"

    End Sub
    Private Sub cboOperationMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOperationMode.SelectedIndexChanged

        ' Changing the operation mode runs Action_7_11_Note45 and then marks the form as having
        ' unsaved changes.
        Action_7_11_Note45()
        btnWrite.Text = "Write to device*"
    End Sub

End Class
