' Windows form that edits a two-loop device's phase split, per-state phase limits and duty limits,
' and shows its status with two error providers. Load builds the per-phase Fsw list and the
' control-name-to-register dictionary, refreshes the fields, then starts a polling timer. Each
' tick re-reads the selected device from GlobalVariables, retitles the window, and enables or
' blocks Write and Refresh based on a recursive error scan of the controls. Write first reads both
' loops' slow output voltage and commits only if both are at or below 0.1 V, then notifies the
' main window. A user close only hides the form, so its state survives and it refreshes when shown
' again or when a "Sequoia" change is reported.
Partial Public Class SequoiaPhaseAndFrequency
    Inherits System.Windows.Forms.Form

    Private Sub RegisterUpdate_Event(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' "Sequoia" is the same property name btnWrite_Click raises through frmMain, so a
        ' committed write also triggers a repaint here.
        If e.PropertyName = "Sequoia" Then RefreshForm()
    End Sub


    Private Sub SequoiaPhaseAndFrequency_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        ' formLoaded is set last in Load, so this guard keeps a refresh from running before the
        ' Fsw list and control dictionary exist; later re-shows of the hidden form reload the
        ' fields from current register values.
        If Me.Visible And formLoaded Then RefreshForm()
    End Sub

    Private Sub SequoiaPhaseFrequency_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        'Set padding on error icons so they don't overlay the text in the fields
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        ' The write button's warning icon gets its own padding because it uses errWriteButton, not
        ' ErrorProvider1.
        errWriteButton.SetIconPadding(btnWrite, 5)

        'Setup the Fsw dictionary
        SequoiaFswList.Add(dictPhase8Fsw) 'Seq devices have 8 Phases.  
        SequoiaFswList.Add(dictPhase7Fsw)
        SequoiaFswList.Add(dictPhase6Fsw)
        SequoiaFswList.Add(dictPhase5Fsw)
        SequoiaFswList.Add(dictPhase4Fsw)
        SequoiaFswList.Add(dictPhase3Fsw)
        SequoiaFswList.Add(dictPhase2Fsw) 'Phase 2
        SequoiaFswList.Add(dictPhase1Fsw) 'Phase 1

        ' Runs after setIconPadding, which set these combo boxes to 25, so 30 is the value that
        ' remains.
        ErrorProvider1.SetIconPadding(cboLoopAFsw, 30)
        ErrorProvider1.SetIconPadding(cboLoopBFsw, 30)
        ErrorProvider1.SetIconPadding(cboLoopBNphMax, 10)


        'Build the control dictionary
        BuildControlDictionary()

        RefreshForm()
        tmrErrorProvider.Start()
        formLoaded = True
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' Or keeps every extended style bit the base class already set and adds one more.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        ' Only shutdown, an application exit call or the owner closing let the close go through;
        ' every other reason, such as the user's close box, is cancelled.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If

        ' The form is hidden whether or not the close was cancelled.
        MyBase.OnFormClosing(e)

        'Change behavior of Form Close button to only HIDE the form.
        Me.Hide()
    End Sub


    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(sender As System.Object, e As System.EventArgs) Handles btnWrite.Click
        Dim updatedRegisters As New List(Of RegisterClass)

        updatedRegisters.Clear()
        updatedRegisters.Add(Sequoia.LP0_VOUT_SLOW)
        updatedRegisters.Add(Sequoia.LP1_VOUT_SLOW)
        ' The error stops the write only when the read returns nonzero and the device's i2cOK is 2
        ' or ForceI2cPMBusOk is set; with VB's And and Or, both sides are evaluated before the
        ' test.
        If ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, updatedRegisters) <> 0 And (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk) Then
            MsgBox("Unable to read the output voltages from the device." + vbNewLine + "Please check communication and try again.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Dim intLoopVoutSlow As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VOUT_SLOW)
        Dim intLoop2VoutSlow As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VOUT_SLOW)
        ' Raw register counts are scaled by each register's Delta to give volts for the 0.1 V
        ' check and the message.
        Dim sngLoopVout As Single = intLoopVoutSlow * Sequoia.LP0_VOUT_SLOW.Delta
        Dim sngLoop2Vout As Single = intLoop2VoutSlow * Sequoia.LP1_VOUT_SLOW.Delta

        ' Both loops must be at or below 0.1 V; e.g. 0.05 V and 1.20 V fails on loop 1 and shows
        ' both voltages instead of writing.
        If sngLoopVout <= 0.1 And sngLoop2Vout <= 0.1 Then
            UpdateRegisters()

            'Notify Main window that a change occurred. 
            frmMain.NotifyPropertyChanged("Sequoia")
            frmMain.SetModeMenu()
        Else
            MsgBox("Power stage is regulating at:" & vbCrLf &
                   "Loop 0 Voltage = " & Format(sngLoopVout, "0.00 V") & vbCrLf &
                   "Loop 1 Voltage = " & Format(sngLoop2Vout, "0.00 V") & vbCrLf & vbCrLf &
                   "Please disable power stage before committing changes to hardware.",
                   MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub btnRefresh_Click(sender As System.Object, e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        ' Drops the asterisk the selection handlers add, since the fields now match the device
        ' again.
        btnWrite.Text = "Write to device"
    End Sub

    Private Sub tmrErrorProvider_Tick(sender As System.Object, e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' Stopping during the body and restarting at the end keeps ticks from stacking up if the
        ' work takes longer than the interval.
        tmrErrorProvider.Stop()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then
            If GlobalVariables.Use8BitAddress Then
                ' The 8-bit form is the stored address doubled; e.g. 0x05 gives 0x0A, printed "0A"
                ' after PadLeft.
                Me.Text = "Phase and Frequency - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Phase and Frequency - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        ' -1 means no device is selected; every top-level control is disabled and both buttons
        ' carry a warning.
        If SelectedDeviceIndex = -1 Then
            'Disable buttons so the user cannot write the page until they have selected a valid device.
            For Each ctl As Control In Me.Controls
                ctl.Enabled = 0
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        Else
            ' Validation errors take priority over lost communication: the form stays editable and
            ' Refresh stays usable, but Write is blocked.
            If CheckErrors() Then
                For Each ctl As Control In Me.Controls
                    ctl.Enabled = True
                Next

                btnWrite.Enabled = False
                SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")

                btnRefresh.Enabled = True
                SetWarning(btnRefresh, Nothing)
            ElseIf GlobalVariables.OnLineMode And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
                For Each ctl As Control In Me.Controls
                    ctl.Enabled = True
                Next

                btnWrite.Enabled = False
                SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

                btnRefresh.Enabled = False
                SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            Else
                For Each ctl As Control In Me.Controls
                    ctl.Enabled = True
                Next
                SetWarning(btnWrite, Nothing)
                SetWarning(btnRefresh, Nothing)
            End If
        End If

        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' Returns True if any control in the tree carries an ErrorProvider1 message; the tab flag is
    ''' gathered but not returned.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim ErrorFound As Boolean = False
        Dim TabError As Boolean = False
        For Each ctl As Control In Me.Controls
            CheckErrors(ctl, ErrorFound, TabError)
        Next
        Return ErrorFound
    End Function

    ''' <summary>
    ''' Containers are matched by exact type, so a subclass of Panel or GroupBox falls to the last
    ''' branch and only its own error is read, not its children's.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim ctlType As Type = controlItem.GetType

        If ctlType Is GetType(TabControl) Then
            Dim tTabControl As TabControl = CType(controlItem, TabControl)
            For Each page As TabPage In tTabControl.TabPages
                Dim pageError As Boolean = False

                'reset the tag to 0 for the page, then check each control in the page for errors.
                page.Tag = 0
                For Each ctl As Control In page.Controls
                    ' A fresh pageError per page keeps one page's errors from marking the other
                    ' pages.
                    CheckErrors(ctl, formError, pageError)
                Next
                If pageError = True Then
                    page.Tag = 1
                    ' Propagates the page's error to the caller's flag, so a nested tab control
                    ' marks its enclosing page too.
                    tabError = True
                End If
            Next
        ElseIf ctlType Is GetType(GroupBox) Then
            Dim tGroupbox As GroupBox = CType(controlItem, GroupBox)
            For Each ctl As Control In tGroupbox.Controls
                CheckErrors(ctl, formError, tabError)
            Next
        ElseIf ctlType Is GetType(Panel) Then
            Dim tPanel As Panel = CType(controlItem, Panel)
            ' A panel's own error counts even when hidden, but its children are checked only while
            ' it is visible.
            If ErrorProvider1.GetError(controlItem).Length > 0 Then
                tabError = True
                formError = True
            End If

            If tPanel.Visible Then
                For Each ctl As Control In tPanel.Controls
                    CheckErrors(ctl, formError, tabError)
                Next

            End If
        Else
            If ErrorProvider1.GetError(controlItem).Length > 0 Then
                tabError = True
                formError = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets every descendant to padding 5 and middle-right alignment, walking the whole tree
    ''' depth-first.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As System.Windows.Forms.Control.ControlCollection)
        For Each ctl As Control In controls
            Provider.SetIconPadding(ctl, 5)
            Provider.SetIconAlignment(ctl, ErrorIconAlignment.MiddleRight)

            'Recursive part. 
            setIconPadding(Provider, ctl.Controls)
        Next

        'Set specialty controls
        Provider.SetIconPadding(cboLoopAFsw, 25)
        Provider.SetIconPadding(cboLoopBFsw, 25)

    End Sub

    ''' <summary>
    ''' Appends each non-empty error message depth-first to the caller's list; the list is not
    ''' cleared first, so repeated calls accumulate.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As System.Windows.Forms.Control.ControlCollection, ByVal errors As List(Of String))
        Dim errorString As String
        For Each ctl As Control In controls
            errorString = provider.GetError(ctl)
            If errorString.Length > 0 Then
                errors.Add(errorString)
            End If
            'Recursive part. 
            ErrorProviderErrorsList(provider, ctl.Controls, errors)
        Next
    End Sub

    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ' A Nothing target is ignored, which lets callers pass cboLoopMode.Parent without checking
        ' it.
        If sender IsNot Nothing Then ErrorProvider1.SetError(sender, errorString)
    End Sub

    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        ' Warnings go through WarningProvider, kept apart from ErrorProvider1 so they are not
        ' counted by CheckErrors.
        If sender IsNot Nothing Then WarningProvider.SetError(sender, warningString)
    End Sub

    ''' <summary>
    ''' Keys are control Name strings mapped to their registers; Load calls this once.
    ''' </summary>
    Private Sub BuildControlDictionary()
        ControlDictionary.Add(nudLoopANphMax.Name, Sequoia.LP0_NPH_MAX)
        ControlDictionary.Add(nudLoopAPS0State.Name, Sequoia.LP0_NPH_PS0_MAX)
        ControlDictionary.Add(nudLoopAPS1State.Name, Sequoia.LP0_NPH_PS1_MAX)
        ControlDictionary.Add(nudLoopAPS2State.Name, Sequoia.LP0_NPH_PS2_MAX)
        ControlDictionary.Add(nudLoopAPS3State.Name, Sequoia.LP0_NPH_PS3_MAX)
        ControlDictionary.Add(nudLoopAMaxDutyCycle.Name, Sequoia.LP0_DUTY_LIMIT)
        ControlDictionary.Add(nudLoopBPS0State.Name, Sequoia.LP1_NPH_PS0_MAX)
        ControlDictionary.Add(nudLoopBPS1State.Name, Sequoia.LP1_NPH_PS1_MAX)
        ControlDictionary.Add(nudLoopBPS2State.Name, Sequoia.LP1_NPH_PS2_MAX)
        ControlDictionary.Add(nudLoopBPS3State.Name, Sequoia.LP1_NPH_PS3_MAX)
        ControlDictionary.Add(nudLoopBMaxDutyCycle.Name, Sequoia.LP1_DUTY_LIMIT)


        ControlDictionary.Add(chkAutoPhaseDetect.Name, Sequoia.AUTO_PH_DETECT_EN)
        ControlDictionary.Add(chkLoopAUseDoubler.Name, Sequoia.LP0_DOUBLER_MODE_N_CFG)
        ControlDictionary.Add(chkLoopBUseDoubler.Name, Sequoia.LP1_DOUBLER_MODE_N_CFG)

    End Sub

    Private Sub btnPinoutDiagram_Click(sender As System.Object, e As System.EventArgs) Handles btnPinoutDiagram.Click
        ' Created lazily and then reused, so a hidden diagram window keeps its state between
        ' clicks.
        If frmPinoutDiagram Is Nothing Then
            frmPinoutDiagram = New TahoeGUI.SequoiaPinoutDiagram
        End If
        If frmPinoutDiagram.Visible = True Then
            frmPinoutDiagram.BringToFront()
        Else
            frmPinoutDiagram.Show()
        End If

        ' Picks the diagram image by the selected device's part number; an unmatched part clears
        ' the image rather than leaving the previous one.
        Select Case GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber
            Case "XDPE14283A"
                frmPinoutDiagram.PictureBox1.Image = My.Resources.XDPE14283A
            Case "XDPE14243A"
                frmPinoutDiagram.PictureBox1.Image = My.Resources.XDPE14243A
            Case "XDPE18287A"
                frmPinoutDiagram.PictureBox1.Image = My.Resources.XDPE18287A
            Case "XDPE14284A"
                frmPinoutDiagram.PictureBox1.Image = My.Resources.XDPE14284A
            Case "XDPE18284A"
                frmPinoutDiagram.PictureBox1.Image = My.Resources.XDPE18284A
            Case "XDPE14286A"
                frmPinoutDiagram.PictureBox1.Image = My.Resources.XDPE14286A
            Case Else
                frmPinoutDiagram.PictureBox1.Image = Nothing
        End Select
    End Sub

    Private Sub cboLoopMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopMode.SelectedIndexChanged
        Dim ErrorMessage As String = ""
        ' The Loop B list is rebuilt on every change so it offers only the counts allowed by the
        ' new split.
        cboLoopBNphMax.Items.Clear()

        ' Each "A + B" mode caps Loop A at A phases and lists "Disabled" plus 1 to B for Loop B;
        ' e.g. "5 + 3" gives a Loop A maximum of 5 and items Disabled, 1, 2, 3.
        Select Case cboLoopMode.SelectedItem.ToString
            Case "8 + 0"
                nudLoopANphMax.Maximum = 8
                cboLoopBNphMax.Items.Add("Disabled")
                cboLoopBNphMax.Text = "Disabled"
                cboLoopBNphMax.SelectedIndex = 0
                ' A second count of 0 leaves Loop B with only "Disabled", so its group box is
                ' disabled as well.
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
                nudLoopANphMax.Maximum = 8
                cboLoopBNphMax.Items.Add("Disabled")
                cboLoopBNphMax.Text = "Disabled"
                cboLoopBNphMax.SelectedIndex = 0
                If frmPinoutDiagram IsNot Nothing Then frmPinoutDiagram.PictureBox1.Image = Nothing
                ' An unrecognised mode falls back to the 8-phase limits and flags the mode
                ' container, which makes CheckErrors block Write.
                ErrorMessage = "select a loop mode"
                grpLoopB.Enabled = False
        End Select

        ' The error sits on the mode box's parent; an empty message clears any earlier error
        ' there.
        SetError(cboLoopMode.Parent, ErrorMessage)
        ' Called directly so Loop A's value is re-checked against the new Maximum even when the
        ' value itself did not change.
        nudLoopANphMax_ValueChanged(nudLoopANphMax, Nothing)


        ' The asterisk marks edits not yet written; Refresh removes it.
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub cboOperationMode_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboOperationMode.SelectedIndexChanged
        ' Runs the same dependent-field action on every operation mode change before marking the
        ' form as changed.
        Action_7_11_Note45()
        btnWrite.Text = "Write to device*"
    End Sub

End Class
