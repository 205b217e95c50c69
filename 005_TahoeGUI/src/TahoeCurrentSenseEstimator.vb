Option Explicit On
Option Infer Off

Imports System.ComponentModel

Public Class TahoeCurrentSenseEstimator
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    Private FormLoaded As Boolean = False
    Public WithEvents RegisterUpdate As MainForm = frmMain
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0
    '    "TahoeOnOffSettings"        Expand        Collapse
    '----------------------------------------------------------------------------------------------------------------------------------------------
    ' Name              : RegisterUpdate_Event
    ' Description       : This routine responds to the frmMain.PropertyChanged event. When this event is raised, the form's content 
    '                     if updated if the sender is "Tahoe".
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Any "Tahoe" change reloads every field from the registers, which discards edits not yet
        ' written from this form.
        If e.PropertyName = "Tahoe" Then
            RefreshForm()
        End If
    End Sub

    '    "TahoeOnOffSettings"        Expand        Collapse
    '----------------------------------------------------------------------------------------------------------------------------------------------
    ' Name              : TahoeOnOffSettings_VisibleChanged
    ' Description       : This routine responds to the VisibleChanged event. Changes made to the visible property result from the main form 
    '                     operation. Use this function to perform preparations necessary for this form prior to it becoming visible
    Private Sub TahoeOnOffSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        ' Skips the first show, since Load already refreshes the form.
        If Me.Visible = True And FormLoaded = True Then
            RefreshForm()
        End If
    End Sub
    '    "TahoeOnOffSettings"        Expand        Collapse
    '----------------------------------------------------------------------------------------------------------------------------------------------
    ' Name              : TahoeOnOffSettings_Load
    ' Description       : This routine is execute when the form is loaded immediately before the form becomes visible for the first time.  
    Private Sub TahoeOnOffSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both providers are padded over the controls of this same form, since ErrorProvider1's
        ' container is Me.
        Call setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        Call setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        'btnWrite error icon has been moved to 5 pixels to the right of its default position
        errWriteButton.SetIconPadding(btnWrite, 5)
        ' Without owner drawing the DrawItem handler is never raised, so tabs with errors would
        ' not turn red.
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed


        ' The dictionary must exist before RefreshForm, which looks up every mapped control by
        ' name and would throw on a missing key.
        BuildControlDictionary()
        RefreshForm()      'refresh contents according to selected device

        tmrErrorProvider.Start()

        ' Set last so that the change events fired while RefreshForm loads values neither mark
        ' Write with an asterisk nor raise combo box errors.
        FormLoaded = True
    End Sub

    '    "TahoeOnOffSettings"        Expand        Collapse
    '----------------------------------------------------------------------------------------------------------------------------------------------
    ' Name              : CreateParams()
    ' Description       : paints the form and all its child controls composited (double-buffered) to reduce flicker
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Const WS_EX_COMPOSITED As Integer = &H2000000
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or WS_EX_COMPOSITED
            Return cp
        End Get
    End Property
    '    "TahoeOnOffSettings"        Expand        Collapse
    '----------------------------------------------------------------------------------------------------------------------------------------------
    ' Name              : OnFormClosing
    ' Description       : NO ALT-F4, close from task bar, log off, or shut down will close the form, but not the exerciser.
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Only Windows shutdown, an application exit or the owner closing are let through. Any
        ' other close is cancelled and the form is only hidden, so the instance and its FormLoaded
        ' state survive for the next show.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    '    "TahoeOnOffSettings"        Expand        Collapse
    '----------------------------------------------------------------------------------------------------------------------------------------------
    ' Name              : btnClose_Click
    ' Description       : Close button hides the form which then becomes visible again if any other controls access it
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    '    "TahoeOnOffSettings"        Expand        Collapse
    ' ---------------------------------------------------------------------------------------------------------------------------------------------------
    ' Name      : btnWrite_Click()
    ' Purpose   : Update device registers with value controls on the form
    ' Example   : Called by the system when user clicks btnWrite
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        Call UpdateRegisters()
        MainModule.frmMain.NotifyPropertyChanged("Tahoe")

    End Sub
    '    "TahoeOnOffSettings"        Expand        Collapse
    ' ---------------------------------------------------------------------------------------------------------------------------------------------------
    ' Name      : btnRefresh_Click()
    ' Purpose   : read device registers and refresh form controls
    ' Example   : Called by the system when user clicks btnRefresh
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Call RefreshForm()
        ' RefreshForm already restores the button text; this also clears the icon left by the last
        ' failed write.
        errWriteButton.SetError(btnWrite, "") 'Clear writ error message when refresh button is clicked
        btnWrite.Text = "Write to device" 'Clear the asterisk
    End Sub

    '    "Name Of Calling Form"        Expand      Collapse
    'TabControl_DrawItem - it would appear that this should be in mainModule but it has a .handles linke that cannot be made to work for a routine
    'in main module. However, as it appears in two windows, perhaps it's worth keeping it in its own module anyway instead of duplicating it.
    ' 
    ' Purpose: Can be called from any calling window's TabControl_DrawItem routine. highlights tab letter if there is an error in any of its controls.
    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem
        ' It is to be used on ANY tabcontrol to show that a tab has an error. 
        Dim _TabControl As TabControl = CType(sender, TabControl)
        Dim _Graphics As Graphics = e.Graphics
        Dim _TabFont As Font = _TabControl.Font
        Dim _TabForeBrush As SolidBrush = New SolidBrush(Color.Black)
        Dim _TabBounds As RectangleF = _TabControl.GetTabRect(e.Index)

        If _TabControl.SelectedIndex = e.Index Then            ' Draw the 'selected' tab
            _TabFont = New Font(_TabFont, FontStyle.Bold)
            _TabForeBrush.Color = Color.Blue
        Else                                                                               ' Draw other tabs
            _TabFont = New Font(_TabFont, FontStyle.Regular)
        End If

        ' Tag above 0 marks a tab on which CheckErrors found an error.
        If _TabControl.TabPages(e.Index).Tag > 0 Then
            _TabForeBrush.Color = Color.Red                 ' Draw red text
        End If

        Dim _StringFlags As New StringFormat
        _StringFlags.Alignment = StringAlignment.Center
        _StringFlags.LineAlignment = StringAlignment.Center

        _Graphics.DrawString(_TabControl.TabPages(e.Index).Text, _
                             _TabFont, _
                             _TabForeBrush, _
                             _TabBounds, _
                             _StringFlags)
        _StringFlags.Dispose()
        _TabForeBrush.Dispose()
        _TabFont.Dispose()
    End Sub
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' The timer is stopped during the pass and restarted at the end, so the next interval
        ' counts from when this check finishes. It keeps its default interval, so these checks
        ' rerun about every 100 ms.
        tmrErrorProvider.Stop()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If SelectedDeviceIndex <> -1 Then
            If Use8BitAddress Then
                ' In 8-bit mode the stored address is shown doubled, so 0x30 becomes "0x60".
                ' PadLeft keeps at least two hex digits.
                Me.Text = "Current Sense Estimator - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Current Sense Estimator - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        Call CheckWarnings()
        ' The no-device case is tested before any branch that indexes Board with
        ' SelectedDeviceIndex, so Device(-1) is never looked up.
        If SelectedDeviceIndex = -1 Then
            ' Me.Controls holds only the tab control and the buttons. Disabling the tab control
            ' disables every field on it.
            For Each thisControl As Control In Me.Controls
                thisControl.Enabled = False
            Next
            Call SetWarning(btnWrite, "Select a valid device in the Main Window.")
            Call SetWarning(btnRefresh, "Select a valid device in the Main Window.")

        ElseIf CheckErrors() = True Then    'High priority error situation.
            For Each thisControl As Control In Me.Controls
                thisControl.Enabled = True
            Next
            '3. Disable the Write to device button. 
            btnWrite.Enabled = False
            Call SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            Call SetWarning(btnRefresh, Nothing)
        ElseIf (OnLineMode = True) And (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = False) Then
            '3. Disable the Write to device button and Refresh from device button.
            For Each thisControl As Control In Me.Controls
                thisControl.Enabled = True
            Next
            btnWrite.Enabled = False
            Call SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            Call SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            For Each thisControl As Control In Me.Controls
                thisControl.Enabled = True
            Next
            Call SetWarning(btnWrite, Nothing)
            Call SetWarning(btnRefresh, Nothing)
        End If

        ' Redraw the tabs so that a tab with an error is shown in red.
        tbcTopLevel.Refresh()

        tmrErrorProvider.Start()
    End Sub
    Private Function CheckErrors() As Boolean
        Dim tabPage As TabPage

        Dim formError As Boolean = False
        Dim tabError As Boolean = False

        'cycle through all tab pages to set/clear error flag on tabs (if there is an error) and 
        ' to determine if there are errors on the form.
        For Each tabPage In tbcTopLevel.TabPages
            ' TabControl_DrawItem reads this 0 or 1 tag and draws the tab title red when it is
            ' above 0.
            tabPage.Tag = 0     'false, no error starts off all tabs with no errors
            For Each thiscontrol As Control In tabPage.Controls
                CheckErrors(thiscontrol, formError, tabError)
                If tabError = True Then
                    tabPage.Tag = 1     'true, set the tab tag flag to 1
                End If
                ' Reset for each top-level control so the next one starts clean, while formError
                ' keeps accumulating over all tabs.
                tabError = False
            Next
        Next
        Return formError
    End Function
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        'recursive routine to look at every control on a tabpage. Flag a form error to turn on and/or keep it on.
        'flag a tab error -- only used while checking for errors for one tab.

        Dim ctlType As Type = controlItem.GetType

        Select Case ctlType
            ' Only TabControl and GroupBox are descended into, so a control inside any other kind
            ' of container is not checked.
            Case GetType(TabControl)
                Dim ctlTabcontrol As TabControl = CType(controlItem, TabControl)
                For Each controlTabpage As TabPage In ctlTabcontrol.TabPages
                    Dim tabPageError As Boolean = False
                    controlTabpage.Tag = 0

                    For Each controlTabpageItem As Control In controlTabpage.Controls
                        CheckErrors(controlTabpageItem, formError, tabPageError)
                    Next
                    If tabPageError = True Then
                        controlTabpage.Tag = 1
                        tabError = True 'flag the tab error if an error was found in this tab.
                    End If
                Next
            Case GetType(GroupBox)
                Dim ctlGroupBox As GroupBox = CType(controlItem, GroupBox)
                For Each groupControl As Control In ctlGroupBox.Controls
                    CheckErrors(groupControl, formError, tabError)
                Next

            Case Else
                ' Only ErrorProvider1 counts as an error here. WarningProvider marks, such as the
                ' clamp warning, never disable Write.
                If ErrorProvider1.GetError(controlItem).Length > 0 Then
                    tabError = True
                    formError = True
                End If
        End Select
    End Sub
    '    "TahoeOnOffSettings"        Expand        Collapse
    '----------------------------------------------------------------------------------------------------------------------------------------------
    ' Name              : CheckWarnings
    ' Description       : Reserved for range warnings on this screen; no checks are performed.
    Private Sub CheckWarnings()
    End Sub

    '    "Generic Gui Routine used in many GUIs"        Expand      Collapse
    'setIconPadding - called from form.load
    ' Position the errorProvider icon away from the control. The Provider is one of provider1, provider2, or provider3 
    ' used to display errors, warnings, and missing links, repsectively. 
    ' Controls is just the form's controls collection
    ' This routine recurses into all GroupBox, Tablayoutpanel, etc controls in the form and places the icon at the specified location
    ' relative to the top left corner of the control. SetIconPadding could also be used to move it left by a negative number of pixels.
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        ' This routine recurses into all GroupBox, Tablayoutpanel, etc controls in the form.
        For Each ctl As Control In controls
            Provider.SetIconPadding(ctl, 5) 'Provider error icon is 5 pixels to the right of the control's left side
            Provider.SetIconAlignment(ctl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctl.Controls)
        Next
    End Sub
    '    "mainModule"        Expand      Collapse
    'ErrorProviderErrorsList
    ''' <summary>
    ''' Utility function that will recursively find the given control's children controls in the
    ''' given ErrorProvider and add their errors to the given List
    ''' </summary>
    ''' <param name="provider">The ErrorProvider that will host the error text for the given controls</param>
    ''' <param name="controls">The list of Controls to check for Errors</param>
    ''' <param name="errors">The List to add any <see cref="Control"/> errors to. Does NOT clear the List first!</param>
    ''' <remarks>Code from MSDN ErrorProvider documentation</remarks>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        Dim s As String
        For Each ctl As Control In controls
            s = provider.GetError(ctl)
            If s.Length > 0 Then
                errors.Add(s)
            End If

            ' Recurse into the current control's child controls
            ErrorProviderErrorsList(provider, ctl.Controls, errors)
        Next
    End Sub
    '    "TahoeOnOffSettings"        Expand      Collapse
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub

    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(sender, warningString)
    End Sub


    Private Sub BuildControlDictionary()
        ' Keys are control names. Add throws on a duplicate key, so this runs only once per form
        ' instance. Every check box, combo box and spin box, and both inductance text boxes, must
        ' be listed here or refresh and write throw.
        ControlDictionary.Add(cboLoopAPwmwinTrDly.Name, Tahoe.LP0_PWMWIN_TR_DLY)
        ControlDictionary.Add(cboLoopAPwmwinDly.Name, Tahoe.LP0_PWMWIN_DLY)
        ControlDictionary.Add(nudLoopAKslopeCorr.Name, Tahoe.LP0_KSLOPE_CORR)
        ControlDictionary.Add(nudLoopAKslopeDidv.Name, Tahoe.LP0_KSLOPE_DIDV)
        ControlDictionary.Add(nudLoopAKtrackOn.Name, Tahoe.LP0_KTRACK_ON)
        ControlDictionary.Add(nudLoopAKtrackTr.Name, Tahoe.LP0_KTRACK_TR)
        ControlDictionary.Add(nudLoopAKtrackHiz.Name, Tahoe.LP0_KTRACK_HIZ)
        ControlDictionary.Add(nudLoopAKtrackOff.Name, Tahoe.LP0_KTRACK_OFF)
        ControlDictionary.Add(chkLoopABifVsStepLim.Name, Tahoe.LP0_BIF_VS_STEP_LIM_EN)
        ControlDictionary.Add(chkLoopABifVsStep.Name, Tahoe.LP0_BIF_VS_STEP_EN)
        ControlDictionary.Add(cboLoopAAutoZero.Name, Tahoe.VS0_AUTO_ZERO)
        ControlDictionary.Add(cboLoopAVerrBigThr.Name, Tahoe.LP0_VERR_BIG_THR)
        ControlDictionary.Add(nudLoopABifVsStepLim.Name, Tahoe.LP0_BIF_VS_STEP_LIM)
        ControlDictionary.Add(nudLoopABifVsStep.Name, Tahoe.LP0_BIF_VS_STEP)
        ControlDictionary.Add(txtLoopAInductance.Name, Tahoe.LP0_L_DIV_TCLK)
        ControlDictionary.Add(cboLoopBPwmwinTrDly.Name, Tahoe.LP1_PWMWIN_TR_DLY)
        ControlDictionary.Add(cboLoopBPwmwinDly.Name, Tahoe.LP1_PWMWIN_DLY)
        ControlDictionary.Add(nudLoopBKslopeCorr.Name, Tahoe.LP1_KSLOPE_CORR)
        ControlDictionary.Add(nudLoopBKslopeDidv.Name, Tahoe.LP1_KSLOPE_DIDV)
        ControlDictionary.Add(nudLoopBKtrackOn.Name, Tahoe.LP1_KTRACK_ON)
        ControlDictionary.Add(nudLoopBKtrackTr.Name, Tahoe.LP1_KTRACK_TR)
        ControlDictionary.Add(nudLoopBKtrackHiz.Name, Tahoe.LP1_KTRACK_HIZ)
        ControlDictionary.Add(nudLoopBKtrackOff.Name, Tahoe.LP1_KTRACK_OFF)
        ControlDictionary.Add(chkLoopBBifVsStepLim.Name, Tahoe.LP1_BIF_VS_STEP_LIM_EN)
        ControlDictionary.Add(chkLoopBBifVsStep.Name, Tahoe.LP1_BIF_VS_STEP_EN)
        ControlDictionary.Add(cboLoopBAutoZero.Name, Tahoe.VS1_AUTO_ZERO)
        ControlDictionary.Add(cboLoopBVerrBigThr.Name, Tahoe.LP1_VERR_BIG_THR)
        ControlDictionary.Add(nudLoopBBifVsStepLim.Name, Tahoe.LP1_BIF_VS_STEP_LIM)
        ControlDictionary.Add(nudLoopBBifVsStep.Name, Tahoe.LP1_BIF_VS_STEP)
        ControlDictionary.Add(txtLoopBInductance.Name, Tahoe.LP1_L_DIV_TCLK)

    End Sub
    Private Sub cbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopAPwmwinTrDly.SelectedIndexChanged, cboLoopAPwmwinDly.SelectedIndexChanged, cboLoopAVerrBigThr.SelectedIndexChanged, cboLoopAAutoZero.SelectedIndexChanged, cboLoopBPwmwinTrDly.SelectedIndexChanged _
    , cboLoopBPwmwinDly.SelectedIndexChanged, cboLoopBVerrBigThr.SelectedIndexChanged, cboLoopBAutoZero.SelectedIndexChanged
        Dim cbo As ComboBox
        Dim newError As String = ""

        'Need to check for all of:
        'error when no item selected e.g. on load before refresh
        'warning when a change needed regardless of refresh or change by user
        If FormLoaded Then
            ' Only checked after load. An empty selection is an error, and errors block Write.
            cbo = CType(sender, ComboBox)
            If cbo.SelectedIndex = -1 Then
                newError = "Select a valid item"
            Else
                newError = ""
            End If
            Call SetError(cbo, newError)
            ' The asterisk marks edits not yet written. RefreshForm and btnRefresh_Click restore
            ' the plain text.
            btnWrite.Text = "Write to device*"
        End If

    End Sub


    Private Sub nud_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAKslopeCorr.ValueChanged, nudLoopAKslopeDidv.ValueChanged, nudLoopBKslopeCorr.ValueChanged, nudLoopBKslopeDidv.ValueChanged _
        , nudLoopAKtrackOn.ValueChanged, nudLoopBKtrackOn.ValueChanged, nudLoopAKtrackOff.ValueChanged, nudLoopBKtrackOff.ValueChanged, nudLoopAKtrackTr.ValueChanged, nudLoopBKtrackTr.ValueChanged, nudLoopAKtrackHiz.ValueChanged, nudLoopBKtrackHiz.ValueChanged _
        , nudLoopABifVsStepLim.ValueChanged, nudLoopBBifVsStepLim.ValueChanged, nudLoopABifVsStep.ValueChanged, nudLoopBBifVsStep.ValueChanged

        If FormLoaded Then

            Dim nud As NumericUpDown = CType(sender, NumericUpDown)
            btnWrite.Text = "Write to device*"
            ' Only the off, tr and hi-z tracking gains get the clamp check; ktrack_on does not.
            ' The mark is a warning, so it does not block Write.
            If nud.Name = nudLoopAKtrackOff.Name Or nud.Name = nudLoopAKtrackTr.Name Or nud.Name = nudLoopAKtrackHiz.Name Or nud.Name = nudLoopBKtrackOff.Name Or nud.Name = nudLoopBKtrackTr.Name Or nud.Name = nudLoopBKtrackHiz.Name Then
                'When user changes something in above controls, value in board clamps to 1.00 this needs to be dealt with
                If nud.Value > 1 Then
                    SetWarning(nud, "This value is internally clamped to 1.0")
                Else
                    SetWarning(nud, "")
                End If
            End If
        End If
    End Sub


    Private Sub nud_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAKslopeCorr.Leave, nudLoopAKslopeDidv.Leave, nudLoopBKslopeCorr.Leave, nudLoopBKslopeDidv.Leave _
        , nudLoopAKtrackOn.Leave, nudLoopBKtrackOn.Leave, nudLoopAKtrackOff.Leave, nudLoopBKtrackOff.Leave, nudLoopAKtrackTr.Leave, nudLoopBKtrackTr.Leave, nudLoopAKtrackHiz.Leave, nudLoopBKtrackHiz.Leave, _
        nudLoopABifVsStepLim.Leave, nudLoopBBifVsStepLim.Leave, nudLoopABifVsStep.Leave, nudLoopBBifVsStep.Leave
        Dim nud As NumericUpDown = CType(sender, NumericUpDown)

        ' Child index 1 is taken as the text part of the spin box. An empty text is refilled from
        ' Value with DecimalPlaces digits, so 0.5 with three places gives "0.500".
        If nud.Controls.Item(1).Text = "" Then
            'fix bug where number of decimal places is changed after user hits up arrow:
            nud.Controls.Item(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"))
        End If

    End Sub

    Private Sub chk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoopABifVsStep.CheckedChanged, chkLoopABifVsStepLim.CheckedChanged, chkLoopBBifVsStep.CheckedChanged, chkLoopBBifVsStepLim.CheckedChanged
        btnWrite.Text = "Write to device*"

    End Sub


    Private Sub lblLoopALEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLoopALedit.Click
        MainModule.frmMain.TahoeShowFeedbackLoop(FeedbackLoops.LoopA)
    End Sub
    Private Sub lblLoopBLEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLoopBLedit.Click
        MainModule.frmMain.TahoeShowFeedbackLoop(FeedbackLoops.LoopB)
    End Sub

    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If SelectedDeviceIndex = -1 Then
            Exit Sub
        End If
        If Use8BitAddress Then
            Me.Text = "Current Sense Estimator - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
        Else
            Me.Text = "Current Sense Estimator - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        End If
        ' When loop B has no phases its tab is taken out. Refresh and write only walk the tabs
        ' that are present, so loop B registers are then neither read into the form nor written.
        ' The Count checks keep the tab from being removed or inserted twice.
        If UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX) = 0 Then
            'Loop B is turned off
            If tbcTopLevel.TabPages.Count = 2 Then
                tbcTopLevel.TabPages.Remove(tabLoopB)
            End If
        Else
            If tbcTopLevel.TabPages.Count = 1 Then
                ' Inserted at index 1 so loop B stays after loop A.
                tbcTopLevel.TabPages.Insert(1, tabLoopB)
            End If
        End If
        For Each tabpageitem As TabPage In tbcTopLevel.TabPages
            For Each controlItem As Control In tabpageitem.Controls
                RefreshForm(controlItem)
            Next
        Next

        btnWrite.Text = "Write to device"
    End Sub
    Private Sub RefreshForm(ByRef controlItem As Control)

        ' If controlItem is part of a tabcontrol then recursively look at all the tab pages for valid controls
        Dim ctlType As Type = controlItem.GetType
        Dim RegItem As RegisterClass
        Dim cbo As ComboBox
        Dim nud As NumericUpDown

        Select Case ctlType
            Case GetType(TabControl)
                Dim ctlTabcontrol As TabControl = CType(controlItem, TabControl)
                For Each controlTabpage As TabPage In ctlTabcontrol.TabPages
                    For Each controlTabpageItem As Control In controlTabpage.Controls
                        Call RefreshForm(controlTabpageItem)
                    Next
                Next
            Case GetType(GroupBox)
                Dim ctlGroupBox As GroupBox = CType(controlItem, GroupBox)
                For Each groupControl As Control In ctlGroupBox.Controls
                    Call RefreshForm(groupControl)
                Next
            Case GetType(Button)
                'no support for button controls
            Case GetType(RadioButton)
                RegItem = ControlDictionary.Item(controlItem.Name)
                CType(controlItem, RadioButton).Checked = (Not Int2Bln(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegItem)))   'Radio buttons are backwards due to double negative bit name
            Case GetType(CheckBox)
                RegItem = ControlDictionary.Item(controlItem.Name)
                CType(controlItem, CheckBox).Checked = Int2Bln(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegItem))   'Checkboxes are straight forward; checked (true) means is 1 and unchecked (false) means value 0.
            Case GetType(NumericUpDown)
                Select Case controlItem.Name
                    Case nudLoopAKslopeDidv.Name, nudLoopBKslopeDidv.Name
                        RegItem = ControlDictionary.Item(controlItem.Name)
                        nud = CType(controlItem, NumericUpDown)
                        ' kslope_didv is shown as the raw register count, 0 to 255 in steps of 1,
                        ' with no Delta or Offset applied.
                        nud.Minimum = 0
                        nud.Maximum = 255
                        nud.Increment = 1
                        Call SetValue(nud, CSng(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegItem)))
                    Case Else
                        RegItem = ControlDictionary.Item(controlItem.Name)
                        nud = CType(controlItem, NumericUpDown)
                        ' Range, step and decimal places come from the register and are set before
                        ' the value, so the value is checked against this register's limits and
                        ' not the designer's 0 to 10000.
                        nud.Minimum = RegItem.Min
                        nud.Maximum = RegItem.Max
                        nud.Increment = RegItem.Delta
                        nud.DecimalPlaces = NumberOfDecimalPlaces(RegItem.Delta)
                        If RegItem.Signed Then
                            ' A displayed value is raw * Delta + Offset. Signed registers are
                            ' first widened from their Length-bit field by UInt2Int. For example,
                            ' raw 40 with Delta 0.025 and Offset 0 shows 1.000, which is the same
                            ' count the write path rebuilds.
                            Call SetValue(nud, UInt2Int(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegItem), RegItem.Length) * RegItem.Delta + RegItem.Offset)
                        Else
                            Call SetValue(nud, UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegItem) * RegItem.Delta + RegItem.Offset)
                        End If

                End Select

                'When user changes something in above controls, value in board clamps to 1.00 this needs to be dealt with
                If controlItem.Name = nudLoopAKtrackOff.Name Or controlItem.Name = nudLoopAKtrackTr.Name Or controlItem.Name = nudLoopAKtrackHiz.Name Or controlItem.Name = nudLoopBKtrackOff.Name Or controlItem.Name = nudLoopBKtrackTr.Name Or controlItem.Name = nudLoopBKtrackHiz.Name Then
                    'On Initial GUI load need to see if error message needs to display
                    If nud.Value > 1 Then
                        SetWarning(nud, "This value is internally clamped to 1.0")
                    End If
                End If

            Case GetType(ComboBox)
                cbo = CType(controlItem, ComboBox)
                RegItem = ControlDictionary.Item(controlItem.Name)
                Try
                    'system has register value in range (this should always be true in offline mode and in online mode unless the user has inserted
                    ' a new program into the exerciser
                    cbo.SelectedIndex = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegItem)
                Catch ex As Exception
                    'system has register value out of range (this should happen in online mode while the user updates a program between uploads
                    'but shouldn't happen otherwise or in offline mode)
                    cbo.SelectedIndex = -1
                    Call SetError(cbo, "Select a valid item")
                End Try
            Case GetType(TextBox)
                Select Case controlItem.Name
                    Case txtLoopARecKslopeDidv.Name
                        Action_45_1A()
                        Return
                    Case txtLoopAInductance.Name
                        RegItem = ControlDictionary.Item(controlItem.Name)
                        ' Inductance is shown as the raw register count times Delta, with no
                        ' Offset added.
                        txtLoopAInductance.Text = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegItem) * RegItem.Delta).ToString
                        Return
                    Case txtLoopBRecKslopeDidv.Name
                        Action_45_1B()
                        Return
                    Case txtLoopBInductance.Name
                        RegItem = ControlDictionary.Item(controlItem.Name)
                        txtLoopBInductance.Text = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegItem) * RegItem.Delta).ToString
                        Return
                End Select
        End Select

    End Sub
    Private Sub UpdateRegisters()

        Dim intValue As Integer
        Dim commandList As New List(Of RegisterClass)

        '************************ I2C communication to device register begins here **************************
        For Each tabpageitem As TabPage In tbcTopLevel.TabPages
            For Each thisControl As Control In tabpageitem.Controls
                UpdateRegisters(thisControl, commandList)
            Next
        Next

        ' Registers are read back only after a successful write. A result of 0 means success, -1
        ' is reported as a USB cable problem, and any other code as an I2C interruption.
        intValue = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        If intValue = 0 Then
            intValue = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        End If
        If (intValue = 0) Then
            errWriteButton.SetError(btnWrite, "")
        Else
            If (intValue = -1) Then
                errWriteButton.SetError(btnWrite, "Check USB cable connections.")
            Else
                errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
            End If
        End If
    End Sub
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        ' If controlItem is part of a tabcontrol then recursively look at all the tab pages for valid controls
        Dim ctlType As Type = controlItem.GetType
        Dim regCommand As RegisterClass
        Dim rb As RadioButton
        Dim intValue As Integer
        Dim chk As CheckBox
        Dim cbo As ComboBox
        Dim nud As NumericUpDown

        Select Case ctlType
            Case GetType(TabControl)
                Dim ctlTabcontrol As TabControl = CType(controlItem, TabControl)
                For Each controlTabpage As TabPage In ctlTabcontrol.TabPages
                    For Each controlTabpageItem As Control In controlTabpage.Controls
                        Call UpdateRegisters(controlTabpageItem, commandList)
                    Next
                Next

            Case GetType(GroupBox)
                Dim ctlGroupBox As GroupBox = CType(controlItem, GroupBox)
                For Each groupControl As Control In ctlGroupBox.Controls
                    Call UpdateRegisters(groupControl, commandList)
                Next

            Case GetType(RadioButton)
                regCommand = ControlDictionary.Item(controlItem.Name)
                commandList.Add(regCommand)
                rb = CType(controlItem, RadioButton)
                intValue = Bln2Int(Not rb.Checked) 'Radio buttons are backwards due to double negative bit name
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regCommand, intValue)
                Return
            Case GetType(CheckBox)
                regCommand = ControlDictionary.Item(controlItem.Name)
                commandList.Add(regCommand)
                chk = CType(controlItem, CheckBox)
                intValue = Bln2Int(chk.Checked)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regCommand, intValue)
                Return
            Case GetType(NumericUpDown)
                'the default behavior if you don't call setValue() when the control is instantiated
                'is to come up pre-set to a default value. This can cause unexpected behavior. Value
                'should not be changed from desired by calling setValue().
                regCommand = ControlDictionary.Item(controlItem.Name)
                commandList.Add(regCommand)
                nud = CType(controlItem, NumericUpDown)
                Select Case controlItem.Name
                    ' kslope_didv is a raw 0 to 255 count and is written as the whole-number
                    ' value. Every other spin box goes through Offset and Delta.
                    Case nudLoopAKslopeDidv.Name, nudLoopBKslopeDidv.Name
                        intValue = CType(nud.Value, Integer)
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regCommand, intValue)
                        Return
                    Case Else
                        'scale and offset the value
                        intValue = (CType(nud.Value, Single) - regCommand.Offset) / regCommand.Delta
                        If intValue < 0 Then
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regCommand, Int2UInt(intValue, regCommand.Length))
                        Else
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regCommand, intValue)
                        End If
                        Return
                End Select

            Case GetType(ComboBox)
                regCommand = ControlDictionary.Item(controlItem.Name)
                commandList.Add(regCommand)
                cbo = CType(controlItem, ComboBox)
                intValue = cbo.SelectedIndex
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regCommand, intValue)
                Return

            Case GetType(TextBox)
                'do nothing

        End Select
    End Sub
    Private Sub Action_45_1A()
        'Rslope_corr looks for APC (MAIN_DAC output voltage) 
        Dim loopMode As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LOOP_MODE)
        Dim chnCount As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_NPH_MAX)
        Dim Loopinductance As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_L_DIV_TCLK)
        Dim i As Integer
        Dim RecKslopeDidv As Single
        Dim APC(8) As Integer
        Dim AverageAPC As Single
        APC(1) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH1_APC) * Tahoe.CH1_APC.Delta
        APC(2) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH2_APC) * Tahoe.CH2_APC.Delta
        APC(3) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH3_APC) * Tahoe.CH3_APC.Delta
        APC(4) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH4_APC) * Tahoe.CH4_APC.Delta
        APC(5) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH5_APC) * Tahoe.CH5_APC.Delta
        APC(6) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH6_APC) * Tahoe.CH6_APC.Delta
        APC(7) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH7_APC) * Tahoe.CH7_APC.Delta
        APC(8) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH8_APC) * Tahoe.CH8_APC.Delta

        AverageAPC = 0
        ' Only channels 1 to LP0_NPH_MAX enter the average; APC(0) is never filled.
        For i = 1 To chnCount Step 1
            AverageAPC = AverageAPC + APC(i)
        Next
        If chnCount > 0 Then
            AverageAPC = AverageAPC / chnCount
        End If

        ' A zero average or zero inductance would make the recommendation divide by zero, so they
        ' fall back to 1 and 3. With both at zero the box shows 3276.8 / 3, which displays as
        ' "1092".
        If AverageAPC = 0 Then AverageAPC = 1
        If Loopinductance = 0 Then Loopinductance = 3

        ' For fix of bug 20810 
        RecKslopeDidv = 3276.8 / (Loopinductance * AverageAPC) 'changed to counts added fix for divide by zero




        ' The recommendation is 3276.8 / (L count * average APC), rounded by the "0" format. For
        ' example, L count 4 and average APC 8 give 102.4, shown as "102".
        txtLoopARecKslopeDidv.Text = Format(RecKslopeDidv, "0")

    End Sub
    Private Sub Action_45_1B()
        'Rslope_corr looks for APC (MAIN_DAC output voltage)
        Dim loopMode As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LOOP_MODE)
        Dim chnCount As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX)
        Dim Loopinductance As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_L_DIV_TCLK)
        Dim RecKslopeDidv As Single
        Dim APC(8) As Integer
        Dim AverageAPC As Single
        APC(1) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH1_APC) * Tahoe.CH1_APC.Delta
        APC(2) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH2_APC) * Tahoe.CH2_APC.Delta
        APC(3) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH3_APC) * Tahoe.CH3_APC.Delta
        APC(4) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH4_APC) * Tahoe.CH4_APC.Delta
        APC(5) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH5_APC) * Tahoe.CH5_APC.Delta
        APC(6) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH6_APC) * Tahoe.CH6_APC.Delta
        APC(7) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH7_APC) * Tahoe.CH7_APC.Delta
        APC(8) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH8_APC) * Tahoe.CH8_APC.Delta


        ' Loop B uses APC(8) alone with one phase, or APC(4) + APC(8) with two phases in loop mode
        ' 3. Every other case leaves the average at 0, which then becomes 1. For example, mode 3
        ' with two phases and APC 6 and 10 gives 16 / 2 = 8.
        If loopMode = 0 Or loopMode = 2 Then
            'FCCM
            If chnCount = 1 Then
                AverageAPC = APC(8)
            Else
                AverageAPC = 0

            End If
        Else
            If loopMode = 3 Then
                'PASM/DAEM
                If chnCount = 1 Then
                    AverageAPC = APC(8)
                Else
                    If chnCount = 2 Then
                        AverageAPC = APC(4) + APC(8)
                    Else
                        AverageAPC = 0
                    End If
                End If
            Else
                'FCCMLL or Start -up
                AverageAPC = 0
            End If
        End If

        AverageAPC = AverageAPC / chnCount

        If AverageAPC = 0 Then AverageAPC = 1
        If Loopinductance = 0 Then Loopinductance = 3
        RecKslopeDidv = 3276.8 / (Loopinductance * AverageAPC) 'changed Loopinductance * AverageApc to counts, removed divide by 128
        txtLoopBRecKslopeDidv.Text = Format(RecKslopeDidv, "0")

    End Sub
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        LaunchHelpFile(TahoeHelpDocuments.CurrentSenseEstimator)
    End Sub
End Class
