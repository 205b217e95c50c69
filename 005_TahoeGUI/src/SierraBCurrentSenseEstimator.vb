' Shows current-sense estimator settings for two feedback loops of the selected device, and moves
' values between the on-screen controls and register values handled by UsbCommandModule. Each
' setting control is tied to a RegisterClass by its control name in a dictionary that is built
' once at load. RefreshForm and UpdateRegisters walk the same tree of tab pages, group boxes and
' nested tab controls: one turns raw register values into display values, and the other turns
' display values back into raw values, then writes and reads back the collected list. A repeating
' timer re-checks device selection, the connection and error icons, then enables or disables
' controls and colours tabs that contain errors. The form both raises and handles the main form's
' "SierraB" property-change notification, so any write or outside change triggers a refresh here.
Imports System.ComponentModel

Public Class SierraBCurrentSenseEstimator
    ''' <summary>
    ''' Keys are control names. Every RadioButton, CheckBox, NumericUpDown and ComboBox reached by
    ''' the recursive walks must have an entry, because Item throws on a missing key.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' Stays False until the first RefreshForm in Load has finished. The change handlers check it
    ''' so that values set during that first fill do not mark the write button as changed or set
    ''' errors.
    ''' </summary>
    Private FormLoaded As Boolean = False

    ''' <summary>
    ''' Declared WithEvents on the main form so that RegisterUpdate_Event receives its
    ''' PropertyChanged notifications.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = MainModule.frmMain
    ''' <summary>
    ''' Copies of the global selection, taken in RefreshForm and on every timer tick.
    ''' UpdateRegisters uses whatever values were copied last. A device index of -1 means no device
    ''' is selected.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0

    Private Sub RegisterUpdate_Event(sender As Object, e As PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Only the "SierraB" notification triggers a refresh. btnWrite_Click also raises it, so a
        ' write here refreshes this form as well.
        If e.PropertyName = "SierraB" Then
            RefreshForm()
        End If
    End Sub

    Private Sub SierraBOnOffSettings_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Before Load has run, the dictionary is still empty and a refresh would fail on the first
        ' lookup, so visibility changes are ignored until then.
        If Me.Visible And FormLoaded Then
            RefreshForm()
        End If
    End Sub

    Private Sub SierraBOnOffSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both providers get padding on every nested control. The warning provider reuses
        ' ErrorProvider1's container so that both icon sets line up.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)
        ' Owner drawing lets TabControl_DrawItem colour each tab label from the error flag that
        ' CheckErrors stores in the page's Tag.
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed
        ' The dictionary must exist before the first refresh, because RefreshForm looks up each
        ' control by name.
        BuildControlDictionary()
        RefreshForm()
        tmrErrorProvider.Start()
        ' This is set last, so the change events fired by the initial refresh above are skipped by
        ' the handlers.
        FormLoaded = True
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(e As System.Windows.Forms.FormClosingEventArgs)
        ' Only shutdown, application exit and owner closing let the form really close. Any other
        ' close is cancelled, which keeps the instance and its dictionary for the next time it is
        ' shown.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso _
           e.CloseReason <> CloseReason.ApplicationExitCall AndAlso _
           e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub


    Private Sub btnWrite_Click(sender As System.Object, e As System.EventArgs) Handles btnWrite.Click
        UpdateRegisters()
        ' Raising this notification makes RegisterUpdate_Event call RefreshForm, so the controls
        ' show the values that were read back and the button text loses its asterisk.
        frmMain.NotifyPropertyChanged("SierraB")
    End Sub


    Private Sub btnRefresh_Click(sender As System.Object, e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        ' Clears any message left on the button by the last failed write.
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub


    Private Sub TabControl_DrawItem(sender As Object, _
        e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem
        Dim tc As TabControl = DirectCast(sender, TabControl)
        Dim g As Graphics = e.Graphics

        ' Get the item from the collection.
        Dim tabPageFont As Font = tc.Font
        Dim _textBrush As New SolidBrush(Color.Black)

        ' Get the real bounds for the tab rect.
        Dim tabBounds As RectangleF = CType(tc.GetTabRect(e.Index), RectangleF)

        ' The selected tab is drawn bold and blue, and other tabs regular and black. A Tag above
        ' 0, set by CheckErrors, then turns the label red whether or not the tab is selected.
        If tc.SelectedIndex = e.Index Then
            tabPageFont = New Font(tabPageFont, FontStyle.Bold)
            _textBrush.Dispose()
            _textBrush = New SolidBrush(Color.Blue)
        Else
            tabPageFont = New Font(tabPageFont, FontStyle.Regular)
        End If
        If tc.TabPages(e.Index).Tag > 0 Then
            _textBrush.Dispose()
            _textBrush = New SolidBrush(Color.Red)
        End If
        Dim stringFlags As StringFormat = New StringFormat()
        stringFlags.Alignment = StringAlignment.Center
        stringFlags.LineAlignment = StringAlignment.Center
        g.DrawString(tc.TabPages(e.Index).Text, 
                     tabPageFont, _textBrush, tabBounds, stringFlags)
        ' tabPageFont has always been replaced by a new Font in one of the branches above, so
        ' disposing it here never disposes the tab control's own font.
        tabPageFont.Dispose()
        _textBrush.Dispose()
        stringFlags.Dispose()
    End Sub


    Private Sub tmrErrorProvider_Tick(sender As Object, e As EventArgs) Handles tmrErrorProvider.Tick

        ' Stopping at the start and restarting at the end means the next interval is measured from
        ' when this pass finishes.
        tmrErrorProvider.Stop()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex


        ' When the address is shown in 8-bit form, the stored address is doubled. For example,
        ' 0x30 becomes "0x60", and PadLeft turns a single digit such as 5 into "0x05".
        If SelectedDeviceIndex <> -1 Then
            If GlobalVariables.Use8BitAddress Then
                Me.Text = "Current Sense Estimator" & " - " & "0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Current Sense Estimator" & " - " & "0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If

        End If

        CheckWarnings()

        ' The states are checked in priority order: no device disables everything; an error icon
        ' disables only Write; an online device with i2cOK = 0 disables Write and Refresh;
        ' otherwise everything is enabled and the warnings are cleared.
        If SelectedDeviceIndex = -1 Then
            For Each ___ControlItem As Control In Me.Controls
                ___ControlItem.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")

        ElseIf CheckErrors() Then
            ' Every control is enabled first, and the lines below then disable Write on its own.
            For Each ___ControlItem As Control In Me.Controls
                ___ControlItem.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)
        ElseIf GlobalVariables.OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
            For Each ___ControlItem As Control In Me.Controls
                ___ControlItem.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

        Else
            'Clear warning and unlock
            For Each ___ControlItem As Control In Me.Controls
                ___ControlItem.Enabled = True
            Next
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If
        ' Forces the tabs to redraw so that their red labels follow the Tag flags CheckErrors has
        ' just updated.
        tbcTopLevel.Refresh()
        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' Returns True if any control reached through the top-level tab pages has a non-empty
    ''' ErrorProvider1 message. As a side effect it sets each page's Tag to 0 or 1, which
    ''' TabControl_DrawItem uses for colouring.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim formError As Boolean = False
        Dim tabError As Boolean = False
        For Each ___TabItem As TabPage In tbcTopLevel.TabPages
            ' Tags are reset on every pass, so a tab turns back to normal once its errors are
            ' cleared. Pages removed from tbcTopLevel are not visited.
            ___TabItem.Tag = 0
            For Each ___ControlItem In ___TabItem.Controls
                CheckErrors(___ControlItem, formError, tabError)
                If tabError = True Then
                    ___TabItem.Tag = 1
                End If
                ' tabError is reset after each child, but once the Tag has been set to 1 nothing
                ' clears it for the rest of this pass.
                tabError = False
            Next
        Next
        Return formError
    End Function

    ''' <summary>
    ''' Descends only into TabControl and GroupBox. Any other control, including other containers,
    ''' is judged only by its own ErrorProvider1 message. Warnings from WarningProvider never count
    ''' as errors.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control,
                            ByRef formError As Boolean,
                            ByRef tabError As Boolean)
        Dim ControlType As Type = controlItem.GetType()
        If ControlType = GetType(TabControl) Then
            Dim tControl As TabControl = CType(controlItem, TabControl)
            For Each ___TabItem As TabPage In tControl.TabPages
                ' A nested tab page gets its own flag, so its Tag reflects only its own controls.
                ' Any error found there is then passed up to the enclosing page through tabError.
                Dim TT As Boolean = False
                ___TabItem.Tag = 0

                For Each ___ControlItem As Control In ___TabItem.Controls
                    CheckErrors(___ControlItem, formError, TT)
                Next
                If TT Then
                    ___TabItem.Tag = 1
                    tabError = True
                End If
            Next

        ElseIf ControlType = GetType(GroupBox) Then
            Dim tControl As GroupBox = CType(controlItem, GroupBox)
            For Each ___ControlItem As Control In tControl.Controls
                CheckErrors(___ControlItem, formError, tabError)
            Next

        Else
            ' GetError returns an empty string when no error is set, so a length of 0 means no
            ' error.
            If ErrorProvider1.GetError(controlItem).Length > 0 Then
                tabError = True
                formError = True
                Exit Sub
            End If

        End If
    End Sub

    Private Sub CheckWarnings()

    End Sub


    ''' <summary>
    ''' Walks every descendant control, not just the top level, so controls inside tab pages and
    ''' group boxes also get padding 5 and a middle-right icon.
    ''' </summary>
    Private Sub setIconPadding(Provider As ErrorProvider, controls As Control.ControlCollection)
        'Steps through the form and sets icon padding. If the control has child controls,
        'recursively calls itself to find all child controls.
        For Each ctl As Control In controls
            Provider.SetIconPadding(ctl, 5)
            Provider.SetIconAlignment(ctl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctl.Controls)
        Next
    End Sub

    ''' <summary>
    ''' Appends every non-empty error string found on the given controls and all of their
    ''' descendants to the caller's list, in the order the controls are visited.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(provider As ErrorProvider, _
                                               ByVal controls As Control.ControlCollection, _
                                               ByVal errors As List(Of String))
        'This utility function checks the error string of controls in the form, for tabpage checks.
        'Recursively checks the error string of sub controls.
        Dim CurrentError As String
        For Each ctl As Control In controls
            CurrentError = provider.GetError(ctl)
            If CurrentError.Length > 0 Then
                errors.Add(CurrentError)
            End If
            ErrorProviderErrorsList(provider, ctl.Controls, errors)
        Next
    End Sub

    Private Function GetError(ByVal sender) As String
        'This utility function simplifies calls to the error provider.
        Return ErrorProvider1.GetError(CType(sender, Control))
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        'This utility function simplifies calls to the error provider.
        ErrorProvider1.SetError(CType(sender, Control), errorString)
    End Sub

    ''' <summary>
    ''' Warnings use a separate provider, so they show an icon without disabling Write, because
    ''' CheckErrors reads only ErrorProvider1. Passing Nothing or "" clears the icon.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        'This utility function simplifies calls to the warning provider.
        WarningProvider.SetError(CType(sender, Control), warningString)
    End Sub

    ''' <summary>
    ''' Must run only once: Add throws on a duplicate key. Because the form is hidden rather than
    ''' closed, Load, and so this method, runs once per instance.
    ''' </summary>
    Private Sub BuildControlDictionary()

        ' Loop A controls map to LP0 registers and the VS0 auto-zero register.
        ControlDictionary.Add(cboLoopAPwmwinTrDly.Name, SierraB.LP0_PWMWIN_TR_DLY)
        ControlDictionary.Add(cboLoopAPwmwinDly.Name, SierraB.LP0_PWMWIN_DLY)
        ControlDictionary.Add(nudLoopAKslopeCorr.Name, SierraB.LP0_KSLOPE_CORR)
        ControlDictionary.Add(nudLoopAKslopeDidv.Name, SierraB.LP0_KSLOPE_DIDV)
        ControlDictionary.Add(nudLoopAKtrackOn.Name, SierraB.LP0_KTRACK_ON)
        ControlDictionary.Add(nudLoopAKtrackTr.Name, SierraB.LP0_KTRACK_TR)
        ControlDictionary.Add(nudLoopAKtrackHiz.Name, SierraB.LP0_KTRACK_HIZ)
        ControlDictionary.Add(nudLoopAKtrackOff.Name, SierraB.LP0_KTRACK_OFF)
        ControlDictionary.Add(chkLoopABifVsStepLim.Name, SierraB.LP0_BIF_VS_STEP_LIM_EN)
        ControlDictionary.Add(chkLoopABifVsStep.Name, SierraB.LP0_BIF_VS_STEP_EN)
        ControlDictionary.Add(cboLoopAAutoZero.Name, SierraB.VS0_AUTO_ZERO)
        ControlDictionary.Add(cboLoopAVerrBigThr.Name, SierraB.LP0_VERR_BIG_THR)
        ControlDictionary.Add(nudLoopABifVsStepLim.Name, SierraB.LP0_BIF_VS_STEP_LIM)
        ControlDictionary.Add(nudLoopABifVsStep.Name, SierraB.LP0_BIF_VS_STEP)
        ControlDictionary.Add(txtLoopAInductance.Name, SierraB.LP0_L_DIV_TCLK)
        ' Loop B controls map to the matching LP1 registers and VS1 auto-zero.
        ControlDictionary.Add(cboLoopBPwmwinTrDly.Name, SierraB.LP1_PWMWIN_TR_DLY)
        ControlDictionary.Add(cboLoopBPwmwinDly.Name, SierraB.LP1_PWMWIN_DLY)
        ControlDictionary.Add(nudLoopBKslopeCorr.Name, SierraB.LP1_KSLOPE_CORR)
        ControlDictionary.Add(nudLoopBKslopeDidv.Name, SierraB.LP1_KSLOPE_DIDV)
        ControlDictionary.Add(nudLoopBKtrackOn.Name, SierraB.LP1_KTRACK_ON)
        ControlDictionary.Add(nudLoopBKtrackTr.Name, SierraB.LP1_KTRACK_TR)
        ControlDictionary.Add(nudLoopBKtrackHiz.Name, SierraB.LP1_KTRACK_HIZ)
        ControlDictionary.Add(nudLoopBKtrackOff.Name, SierraB.LP1_KTRACK_OFF)
        ControlDictionary.Add(chkLoopBBifVsStepLim.Name, SierraB.LP1_BIF_VS_STEP_LIM_EN)
        ControlDictionary.Add(chkLoopBBifVsStep.Name, SierraB.LP1_BIF_VS_STEP_EN)
        ControlDictionary.Add(cboLoopBAutoZero.Name, SierraB.VS1_AUTO_ZERO)
        ControlDictionary.Add(cboLoopBVerrBigThr.Name, SierraB.LP1_VERR_BIG_THR)
        ControlDictionary.Add(nudLoopBBifVsStepLim.Name, SierraB.LP1_BIF_VS_STEP_LIM)
        ControlDictionary.Add(nudLoopBBifVsStep.Name, SierraB.LP1_BIF_VS_STEP)
        ControlDictionary.Add(txtLoopBInductance.Name, SierraB.LP1_L_DIV_TCLK)

    End Sub

    Private Sub cbo_SelectedIndexChanged(sender As Object, e As EventArgs) _
                    Handles cboLoopBAutoZero.SelectedIndexChanged,
                            cboLoopBVerrBigThr.SelectedIndexChanged,
                            cboLoopAVerrBigThr.SelectedIndexChanged,
                            cboLoopAAutoZero.SelectedIndexChanged,
                            cboLoopAPwmwinDly.SelectedIndexChanged,
                            cboLoopAPwmwinTrDly.SelectedIndexChanged,
                            cboLoopBPwmwinDly.SelectedIndexChanged,
                            cboLoopBPwmwinTrDly.SelectedIndexChanged


        ' After load, an empty selection gets a red error icon, which the next timer tick turns
        ' into a disabled Write button. Selecting a valid item clears the icon again.
        If FormLoaded Then
            Dim changedControl As ComboBox = sender
            Dim ErrorString As String = ""

            If changedControl.SelectedIndex = -1 Then
                ErrorString = "Select a valid item"
            Else
                ErrorString = ""
            End If

            SetError(changedControl, ErrorString)
            ' The asterisk marks values that have been edited but not yet written. RefreshForm and
            ' btnRefresh_Click remove it.
            btnWrite.Text = "Write to device*"
        End If

    End Sub

    Private Sub nud_ValueChanged(sender As Object, e As EventArgs) _
                    Handles nudLoopBKslopeCorr.ValueChanged,
                            nudLoopBKslopeDidv.ValueChanged,
                            nudLoopBKtrackOn.ValueChanged,
                            nudLoopBKtrackTr.ValueChanged,
                            nudLoopBKtrackHiz.ValueChanged,
                            nudLoopBKtrackOff.ValueChanged,
                            nudLoopAKslopeCorr.ValueChanged,
                            nudLoopAKslopeDidv.ValueChanged,
                            nudLoopAKtrackOn.ValueChanged,
                            nudLoopAKtrackTr.ValueChanged,
                            nudLoopAKtrackHiz.ValueChanged,
                            nudLoopAKtrackOff.ValueChanged,
                            nudLoopABifVsStepLim.ValueChanged,
                            nudLoopABifVsStep.ValueChanged,
                            nudLoopBBifVsStepLim.ValueChanged,
                            nudLoopBBifVsStep.ValueChanged


        If FormLoaded Then
            Dim changedControl As NumericUpDown = sender
            btnWrite.Text = "Write to device*"

            ' Only the three ktrack off, tr and hiz controls of each loop are checked against 1.
            ' KtrackOn is not, even though it also uses this handler.
            If changedControl.Name = nudLoopAKtrackOff.Name Or _
               changedControl.Name = nudLoopAKtrackTr.Name Or _
               changedControl.Name = nudLoopAKtrackHiz.Name Or _
               changedControl.Name = nudLoopBKtrackOff.Name Or _
               changedControl.Name = nudLoopBKtrackTr.Name Or _
               changedControl.Name = nudLoopBKtrackHiz.Name Then
                ' Values above 1 get a warning only, so they can still be written. Dropping back
                ' to 1 or below clears the warning.
                If changedControl.Value > 1 Then
                    SetWarning(changedControl, "This value is internally clamped to 1.0")
                Else
                    SetWarning(changedControl, "")
                End If
            End If

        End If

    End Sub

    Private Sub nud_Leave(sender As Object, e As EventArgs) _
            Handles nudLoopAKtrackOn.Leave,
                    nudLoopAKtrackOff.Leave,
                    nudLoopAKtrackTr.Leave,
                    nudLoopAKtrackHiz.Leave,
                    nudLoopAKslopeCorr.Leave,
                    nudLoopAKslopeDidv.Leave,
                    nudLoopBKtrackOn.Leave,
                    nudLoopBKtrackOff.Leave,
                    nudLoopBKtrackTr.Leave,
                    nudLoopBKtrackHiz.Leave,
                    nudLoopBKslopeCorr.Leave,
                    nudLoopBKslopeDidv.Leave,
                    nudLoopABifVsStepLim.Leave,
                    nudLoopBBifVsStepLim.Leave,
                    nudLoopABifVsStep.Leave,
                    nudLoopBBifVsStep.Leave


        ' Controls(1) is used as the spinner's text part. If the user empties that text and
        ' leaves, the current Value is written back so the box is not left blank.
        Dim changedControl As NumericUpDown = sender

        If (changedControl.Controls(1).Text = "") Then
            ' The format has as many zeros as DecimalPlaces. For example, 3 places turns "0." into
            ' "0.000", and a Value of 0.25 shows as "0.250".
            changedControl.Controls(1).Text = Format(changedControl.Value, "0.".PadRight(changedControl.DecimalPlaces + 2, "0"))
        End If
    End Sub

    Private Sub chk_CheckedChanged(sender As Object, e As EventArgs) _
                Handles chkLoopABifVsStep.CheckedChanged,
                    chkLoopABifVsStepLim.CheckedChanged,
                    chkLoopBBifVsStep.CheckedChanged,
                    chkLoopBBifVsStepLim.CheckedChanged

        ' Check boxes need no validation, so they only mark the form as changed.
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub lblLoopALEdit_Click(sender As Object, e As EventArgs) Handles lblLoopALedit.Click
        ' Passes the loop index, 0 for loop A and 1 for loop B, to the main form's feedback-loop
        ' view.
        frmMain.SierraBShowFeedbackLoop(0)
    End Sub

    Private Sub lblLoopBLEdit_Click(sender As Object, e As EventArgs) Handles lblLoopBLedit.Click
        frmMain.SierraBShowFeedbackLoop(1)
    End Sub

    ''' <summary>
    ''' This indexes Device() with the selected indices directly, so it returns at once when no
    ''' device is selected.
    ''' </summary>
    Private Sub RefreshForm()
        ' The selection is copied again here because the timer may not have ticked since the main
        ' window changed it.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If SelectedDeviceIndex = -1 Then
            Exit Sub
        End If
        If GlobalVariables.Use8BitAddress Then
            Me.Text = "Current Sense Estimator" & " - " & "0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
        Else
            Me.Text = "Current Sense Estimator" & " - " & "0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        End If

        ' A zero LP1_NPH_MAX removes the loop B tab. Since every walk iterates
        ' tbcTopLevel.TabPages, a removed tab is then not refreshed, error-checked or written.
        If UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_MAX) = 0 Then
            If tbcTopLevel.TabPages.Count = 2 Then
                tbcTopLevel.TabPages.Remove(tabLoopB)
            End If
        Else
            If tbcTopLevel.TabPages.Count = 1 Then
                ' The count checks keep the tab from being removed twice or inserted twice.
                ' Inserting at index 1 puts it back after the loop A tab.
                tbcTopLevel.TabPages.Insert(1, tabLoopB)
            End If
        End If

        For Each ___TabItem As TabPage In tbcTopLevel.TabPages
            For Each ___ControlItem As Control In ___TabItem.Controls
                RefreshForm(___ControlItem)
            Next
        Next

        ' The change handlers fire during the refresh and add an asterisk, so the text is reset
        ' here once every control holds the device's value.
        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' Dispatches on the exact control type, not on subclasses, and fills each mapped control from
    ''' the register cache. It recurses through tab controls and group boxes the same way
    ''' UpdateRegisters does, so the raw-to-display conversions here must stay the exact inverse of
    ''' those in UpdateRegisters.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        Dim CurrentRegister As RegisterClass
        Dim ControlType As Type = controlItem.GetType()
        If ControlType = GetType(TabControl) Then
            Dim tControl As TabControl = CType(controlItem, TabControl)
            For Each ___TabItem As TabPage In tControl.TabPages
                For Each ___ControlItem As Control In ___TabItem.Controls
                    RefreshForm(___ControlItem)
                Next
            Next
        ElseIf ControlType = GetType(GroupBox) Then
            Dim tControl As GroupBox = CType(controlItem, GroupBox)
            For Each ___ControlItem As Control In tControl.Controls
                RefreshForm(___ControlItem)
            Next
        ElseIf ControlType = GetType(Button) Then
            'Do Nothing

        ElseIf ControlType = GetType(RadioButton) Then
            ' Radio buttons are inverted: a register value of 0 checks the button. UpdateRegisters
            ' writes Not Checked to match.
            CurrentRegister = ControlDictionary.Item(controlItem.Name)
            Dim rButton As RadioButton = controlItem
            rButton.Checked = Not Int2Bln(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister))

        ElseIf ControlType = GetType(CheckBox) Then
            CurrentRegister = ControlDictionary.Item(controlItem.Name)
            Dim cbx As CheckBox = controlItem
            cbx.Checked = Int2Bln(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister))

        ElseIf ControlType = GetType(NumericUpDown) Then
            ' kslope_didv is shown as its raw register value from 0 to 255 in steps of 1, with no
            ' Delta or Offset scaling. Every other spinner takes its range, step and decimal
            ' places from the register.
            Select Case controlItem.Name
                Case nudLoopAKslopeDidv.Name, nudLoopBKslopeDidv.Name 'Handle the uint case
                    CurrentRegister = ControlDictionary.Item(controlItem.Name)
                    Dim nud As NumericUpDown = controlItem
                    ' The range is set before SetValue so that the new value is judged against
                    ' this register's limits and not against leftover ones.
                    nud.Minimum = 0
                    nud.Maximum = 255
                    nud.Increment = 1
                    SetValue(nud, UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister))
                Case Else 'Handle the general case
                    CurrentRegister = ControlDictionary.Item(controlItem.Name)
                    Dim nud As NumericUpDown = controlItem
                    ' The general rule is display = raw × Delta + Offset. For example, raw 5 with
                    ' Delta 0.125 and Offset 0 shows 0.625, with decimal places derived from
                    ' Delta.
                    nud.Minimum = CurrentRegister.Min
                    nud.Maximum = CurrentRegister.Max
                    nud.Increment = CurrentRegister.Delta
                    nud.DecimalPlaces = NumberOfDecimalPlaces(CurrentRegister.Delta)
                    If CurrentRegister.Signed Then
                        ' Signed registers first pass the raw value through UInt2Int with the
                        ' register's bit Length, and the result is then scaled the same way.
                        SetValue(nud, UInt2Int(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister), CurrentRegister.Length) * CurrentRegister.Delta + CurrentRegister.Offset)
                    Else
                        SetValue(nud, UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister) * CurrentRegister.Delta + CurrentRegister.Offset)
                    End If
            End Select


            ' This only sets the clamp warning. Clearing it is left to nud_ValueChanged, which
            ' fires when SetValue changes the value after load.
            If controlItem.Name = nudLoopAKtrackOff.Name Or _
               controlItem.Name = nudLoopAKtrackTr.Name Or _
               controlItem.Name = nudLoopAKtrackHiz.Name Or _
               controlItem.Name = nudLoopBKtrackOff.Name Or _
               controlItem.Name = nudLoopBKtrackTr.Name Or _
               controlItem.Name = nudLoopBKtrackHiz.Name Then

                Dim nud As NumericUpDown = controlItem
                If nud.Value > 1 Then
                    SetWarning(nud, "This value is internally clamped to 1.0")
                End If
            End If

        ElseIf ControlType = GetType(ComboBox) Then
            Dim cbo As ComboBox = controlItem
            CurrentRegister = ControlDictionary.Item(controlItem.Name)
            ' A raw value beyond the item list, for example 5 with only four items, makes the
            ' SelectedIndex setter throw. The catch then leaves the list empty and marks an error.
            ' A valid assignment clears an earlier error through cbo_SelectedIndexChanged, but
            ' only once FormLoaded is True.
            Try
                cbo.SelectedIndex = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister)
            Catch ex As Exception
                cbo.SelectedIndex = -1
                SetError(cbo, "Select a valid item")
            End Try

        ElseIf ControlType = GetType(TextBox) Then
            ' Text boxes are display-only. UpdateRegisters ignores them, and text boxes not named
            ' here are left unchanged.
            Select Case controlItem.Name
                Case txtLoopARecKslopeDidv.Name
                    Action_45_1A() 'Recommended kslope_didv-A
                Case txtLoopAInductance.Name
                    CurrentRegister = ControlDictionary.Item(controlItem.Name)
                    ' Inductance is shown as raw × Delta with no Offset applied.
                    txtLoopAInductance.Text = (UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister) * CurrentRegister.Delta).ToString
                Case txtLoopBRecKslopeDidv.Name
                    Action_45_1B() ' Recommended kslope_didv-B
                Case txtLoopBInductance.Name
                    CurrentRegister = ControlDictionary.Item(controlItem.Name)
                    txtLoopBInductance.Text = (UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister) * CurrentRegister.Delta).ToString

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Each mapped control first stores its raw value through UpdateRegisterValue and adds its
    ''' register to one list. The whole list is then written, and read back only if the write
    ''' returned 0.
    ''' </summary>
    Private Sub UpdateRegisters()
        Dim ErrorValue As Integer
        Dim CommandList As New List(Of RegisterClass)

        ' Only tab pages currently in tbcTopLevel are walked, so a hidden loop B tab adds nothing
        ' to the list.
        For Each ___TabItem As TabPage In tbcTopLevel.TabPages
            For Each ___ControlItem As Control In ___TabItem.Controls
                UpdateRegisters(___ControlItem, CommandList)
            Next
        Next

        ' A write status of 0 means success, and -1 leads to the USB cable message. Any other
        ' value is reported as an I2C interruption.
        ErrorValue = UsbCommandModule.WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, CommandList)
        If ErrorValue = 0 Then 'No errors
            ' Reading back the same list makes the values shown after the refresh notification
            ' reflect the device rather than only what was sent.
            ErrorValue = UsbCommandModule.ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, CommandList)
        End If

        If ErrorValue = 0 Then 'No Errors
            errWriteButton.SetError(btnWrite, "")
        ElseIf ErrorValue = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub

    ''' <summary>
    ''' Mirrors RefreshForm(Control) for each control type. Every mapped control adds its register
    ''' to the list, whether or not its value changed.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim valueInteger As Integer
        Dim CurrentRegister As RegisterClass
        Dim ControlType As Type = controlItem.GetType()
        If ControlType = GetType(TabControl) Then
            Dim tControl As TabControl = CType(controlItem, TabControl)
            For Each ___TabItem As TabPage In tControl.TabPages
                For Each ___ControlItem As Control In ___TabItem.Controls
                    UpdateRegisters(___ControlItem, commandList)
                Next
            Next
        ElseIf ControlType = GetType(GroupBox) Then
            Dim tControl As GroupBox = CType(controlItem, GroupBox)
            For Each ___ControlItem As Control In tControl.Controls
                UpdateRegisters(___ControlItem, commandList)
            Next
        ElseIf ControlType = GetType(RadioButton) Then
            ' Not Checked matches the inverted read in RefreshForm.
            CurrentRegister = ControlDictionary.Item(controlItem.Name)
            commandList.Add(CurrentRegister)
            Dim rButton As RadioButton = controlItem
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister, Bln2Int(Not rButton.Checked))
        ElseIf ControlType = GetType(CheckBox) Then
            CurrentRegister = ControlDictionary.Item(controlItem.Name)
            commandList.Add(CurrentRegister)
            Dim cbx As CheckBox = controlItem
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister, Bln2Int(cbx.Checked))
        ElseIf ControlType = GetType(NumericUpDown) Then
            CurrentRegister = ControlDictionary.Item(controlItem.Name)
            commandList.Add(CurrentRegister)
            Dim nud As NumericUpDown = controlItem
            Select Case controlItem.Name
                Case nudLoopAKslopeDidv.Name, nudLoopBKslopeDidv.Name
                    ' kslope_didv is written as the spinner's raw value, matching the unscaled 0
                    ' to 255 range set in RefreshForm.
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister, CType(nud.Value, Integer))
                Case Else
                    ' This reverses display = raw × Delta + Offset. For example, 0.63 with Delta
                    ' 0.125 and Offset 0 gives 5.04, which converts to 5.
                    valueInteger = CType((nud.Value - CurrentRegister.Offset) / CurrentRegister.Delta, Integer)
                    ' Negative results are passed through Int2UInt with the register's bit Length
                    ' before being stored. Zero and positive results are stored as they are.
                    If valueInteger < 0 Then
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister, UtilityModule.Int2UInt(valueInteger, CurrentRegister.Length))
                    Else
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister, valueInteger)
                    End If

            End Select

        ElseIf ControlType = GetType(ComboBox) Then
            CurrentRegister = ControlDictionary.Item(controlItem.Name)
            commandList.Add(CurrentRegister)
            Dim cbo As ComboBox = controlItem
            ' The raw value is the combo's item index, the same mapping RefreshForm uses to select
            ' an item.
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister, cbo.SelectedIndex)
        ElseIf ControlType = GetType(TextBox) Then

        End If

    End Sub


    'Current Sense Estimator Helper Method

    Private Sub Action_45_1A() 'Recommended kslope_didv-A

        ' Fills the recommended loop A kslope_didv: it averages the per-channel current values of
        ' channels 1 to LP0_NPH_MAX, then computes 3276.8 / (LDivTclk × average). For example,
        ' channels of 10 and 20 average 15, and with LDivTclk 4 that gives 3276.8 / 60 ≈ 54.6,
        ' shown as "55".
        Dim p As Integer

        Dim LoopMode As Integer

        Dim NumChMax As Integer

        Dim LDivTclk As Integer

        ' Indices 1 to 8 hold the channels and index 0 is unused. Because the array is Integer,
        ' each raw × Delta product is rounded on assignment.
        Dim IL_amp() As Integer = New Integer(8) {}

        'LOOP_MODE
        LoopMode = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LOOP_MODE)

        'numChMax
        NumChMax = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_NPH_MAX)

        'L_MODE_Tclk in nHy
        LDivTclk = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_L_DIV_TCLK)

        'IL_amp
        IL_amp(1) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH1_APC) * SierraB.CH1_APC.Delta
        IL_amp(2) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH2_APC) * SierraB.CH2_APC.Delta
        IL_amp(3) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH3_APC) * SierraB.CH3_APC.Delta
        IL_amp(4) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH4_APC) * SierraB.CH4_APC.Delta
        IL_amp(5) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH5_APC) * SierraB.CH5_APC.Delta
        IL_amp(6) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH6_APC) * SierraB.CH6_APC.Delta
        IL_amp(7) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH7_APC) * SierraB.CH7_APC.Delta
        IL_amp(8) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH8_APC) * SierraB.CH8_APC.Delta

        Dim reg55_f As Single = 0

        ' ** Calculate Output Axis variable **
        For p = 1 To NumChMax
            ' Channels are summed from channel 1 upward, so the loop phases are taken as the first
            ' NumChMax channels.
            reg55_f = reg55_f + IL_amp(p)
        Next

        ' With NumChMax at 0, the loop does not run and the division is skipped, so the sum of 0
        ' falls through to the substitute value below.
        If NumChMax > 0 Then
            reg55_f = reg55_f / NumChMax
        End If

        ' A zero current is replaced with 1 so that the division below always has a non-zero
        ' divisor.
        If reg55_f = 0 Then
            reg55_f = 1
        End If

        ' ** Calculate the variable "kslope_didv" **

        'register 55h Kslope_didv
        Dim reg55_i As Single

        ' A zero LP0_L_DIV_TCLK register is replaced with 3 only for this calculation; the
        ' register itself is not changed.
        If LDivTclk = 0 Then
            LDivTclk = 3
        End If

        ' A zero current was replaced with 1 above, so with the LDivTclk default the smallest
        ' divisor is 3, giving 3276.8 / 3 ≈ 1092.3.
        reg55_i = CType((3276.8 / (LDivTclk * reg55_f)), Single)

        ' Format "0" rounds to a whole number for display only.
        Me.txtLoopARecKslopeDidv.Text = Format(reg55_i, "0")

    End Sub

    ''' <summary>
    ''' Fills the recommended loop B kslope_didv using channel 8, plus channel 4 when LOOP_MODE is 3
    ''' and LP1_NPH_MAX is 2. For example, channel 4 = 12 and channel 8 = 18 sum to 30, which
    ''' divided by 2 gives 15. With LDivTclk 4, that gives 3276.8 / 60 ≈ 54.6, shown as "55".
    ''' </summary>
    Private Sub Action_45_1B() 'Recommended kslope_didv-B

        Dim LoopMode As Integer

        Dim NphMax As Integer

        Dim LDivTclk As Integer

        Dim IL_amp() As Integer = New Integer(8) {}

        'LOOP_MODE
        LoopMode = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LOOP_MODE)

        'numChMax
        NphMax = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_MAX)

        'L_MODE_Tclk in nHy
        LDivTclk = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_L_DIV_TCLK)

        IL_amp(1) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH1_APC) * SierraB.CH1_APC.Delta
        IL_amp(2) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH2_APC) * SierraB.CH2_APC.Delta
        IL_amp(3) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH3_APC) * SierraB.CH3_APC.Delta
        IL_amp(4) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH4_APC) * SierraB.CH4_APC.Delta
        IL_amp(5) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH5_APC) * SierraB.CH5_APC.Delta
        IL_amp(6) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH6_APC) * SierraB.CH6_APC.Delta
        IL_amp(7) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH7_APC) * SierraB.CH7_APC.Delta
        IL_amp(8) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH8_APC) * SierraB.CH8_APC.Delta
        Dim reg55_f As Single

        ' LOOP_MODE 0 or 2 supports only a single loop B phase on channel 8. Any other phase
        ' count, or any other mode besides 3, gives 0, which is later replaced with 1.
        If LoopMode = 0 Or LoopMode = 2 Then
            If NphMax = 1 Then
                reg55_f = IL_amp(8)
            Else
                reg55_f = 0
            End If
        ElseIf LoopMode = 3 Then
            If NphMax = 1 Then
                reg55_f = IL_amp(8)

            ElseIf NphMax = 2 Then
                reg55_f = (IL_amp(4) + IL_amp(8))
            Else
                reg55_f = 0
            End If
        Else
            reg55_f = 0
        End If

        ' The sum is averaged over LP1_NPH_MAX. When the mode and phase count are not matched
        ' above, the sum is 0 before this division.
        reg55_f = reg55_f / NphMax

        If reg55_f = 0 Then
            reg55_f = 1
        End If

        ' ** Calculate the variable "kslope_didv" **

        'register 55h Kslope_didv
        Dim reg55_i As Single

        If LDivTclk = 0 Then
            LDivTclk = 3
        End If

        ' This is the same formula as for loop A, so both recommendations scale the same way with
        ' inductance and current.
        reg55_i = CType((3276.8 / (LDivTclk * reg55_f)), Single)

        Me.txtLoopBRecKslopeDidv.Text = Format(reg55_i, "0")
    End Sub

    ''' <summary>
    ''' Opens the help document for this window.
    ''' </summary>
    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        LaunchHelpFile(SierraBHelpDocuments.CurrentSenseEstimator)
    End Sub
End Class
