' Holds the nonlinear settings window for the device selected in the main window, including its
' buttons, owner-drawn tab headers, error tracking and control-to-register map. A timer reads the
' global device selection, updates the title and runs CheckErrors. CheckErrors walks every tab
' page and marks each page's Tag with 1 when a control on it carries an ErrorProvider1 message.
' The timer then enables or disables controls and sets warnings, and refreshes the tab controls so
' TabControl_DrawItem paints flagged headers red. Combo box handlers set or clear per-control
' errors and add an asterisk to the write button's text, which Refresh removes again.
Partial Public Class SierraBNonLinearControl
    Inherits System.Windows.Forms.Form

#Region "Form Buttons"
    ''' <summary>
    ''' Hiding keeps the form instance and its control state, so showing it again reuses the same
    ''' window instead of building a new one.
    ''' </summary>
    Private Sub btnClose_Click( ByVal sender As Object,  ByVal e As EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click( ByVal sender As Object,  ByVal e As EventArgs) Handles btnWrite.Click
        ' The property-changed notification is raised after UpdateRegisters returns, so forms
        ' bound to "SierraB" react only once the write step has run.
        UpdateRegisters()
        MainModule.frmMain.NotifyPropertyChanged("SierraB") 'added forms updating for cross forms data binding
    End Sub

    Private Sub btnRefresh_Click( ByVal sender As Object,  ByVal e As EventArgs) Handles btnRefresh.Click
        ' After reloading, this clears the write button's message on errWriteButton and removes
        ' the trailing asterisk that the combo handlers add to mark edits not yet written.
        Call RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub
#End Region

#Region "Custom Tab Control"
    ''' <summary>
    ''' One owner-draw handler serves the top-level tab control and both loop tab controls, so all
    ''' three share the same header styling and error colouring. WinForms raises DrawItem only when
    ''' a tab control is owner-drawn.
    ''' </summary>
    Private Sub TabControl_DrawItem( ByVal sender As Object,  ByVal e As DrawItemEventArgs) Handles tbcTopLevel.DrawItem, _
                                                                                                tbcLoopA.DrawItem, _
                                                                                                tbcLoopB.DrawItem
        Dim _tabControl As TabControl = CType(sender, TabControl)
        Dim _gfx As Graphics = e.Graphics
        Dim _tabFont As Font = _tabControl.Font
        Dim _brush As New SolidBrush(Color.Black)
        ' GetTabRect returns an integer Rectangle, which widens to RectangleF for the DrawString
        ' overload used below.
        Dim _tabBounds As RectangleF = _tabControl.GetTabRect(e.Index)

        If _tabControl.SelectedIndex = e.Index Then
            ' Both branches build a new Font from the control's font rather than using it
            ' directly, which is what allows the unconditional Dispose at the end without
            ' destroying the tab control's own Font.
            _tabFont = New Font(_tabFont, FontStyle.Bold)
            ' The black brush is disposed before it is replaced, so each paint leaves at most one
            ' brush to release at the end.
            _brush.Dispose()
            _brush = New SolidBrush(Color.Blue)
        Else
            _tabFont = New Font(_tabFont, FontStyle.Regular)
        End If

        'see if all of our controls are OK
        If _tabControl.TabPages(e.Index).Tag > 0 Then
            ' A Tag above zero is set by CheckErrors when the page holds a control with an error
            ' message. Red then overrides both the blue selected colour and the default black,
            ' while the bold or regular style is kept.
            _brush.Dispose()
            _brush = New SolidBrush(Color.Red)
        End If

        ' Centring on both axes places the caption in the middle of the tab rectangle whatever the
        ' tab's size.
        Dim _stringFlags As New StringFormat()
        _stringFlags.Alignment = StringAlignment.Center
        _stringFlags.LineAlignment = StringAlignment.Center
        _gfx.DrawString(_tabControl.TabPages(e.Index).Text, _tabFont, _brush, _tabBounds, _stringFlags)
        ' Every GDI object created during this paint is released here. The font is always a fresh
        ' copy, so disposing it never affects the control.
        _stringFlags.Dispose()
        _brush.Dispose()
        _tabFont.Dispose()
    End Sub
#End Region

#Region "Error Checking"
    ''' <summary>
    ''' Runs the periodic status pass: track the main window's selection, recheck errors, set
    ''' control availability and warnings, then repaint the tab headers.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick( ByVal sender As Object,  ByVal e As EventArgs) Handles tmrErrorProvider.Tick
        'disable the timer to do all this work
        tmrErrorProvider.Stop()

        ' The selection is copied from GlobalVariables on every tick, so this window follows
        ' whichever device the main window currently has selected.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        'Ensure that the form is updated with the currently selected device
        If (SelectedDeviceIndex <> -1) Then
            If GlobalVariables.Use8BitAddress Then
                ' In 8-bit mode the stored address is doubled, which shifts it left one bit. For
                ' example, 0x30 becomes 0x60 and the title reads "Nonlinear - 0x60". PadLeft keeps
                ' two digits, so address 5 shows as "05".
                Me.Text = "Nonlinear - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Nonlinear - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        ' The branches are ranked: no device first, then form errors, then lost comms, then
        ' normal. The third branch indexes Board.Group(...).Device(SelectedDeviceIndex) with a
        ' non-short-circuit And, which is only reached because the first branch already filtered
        ' out index -1.
        If (SelectedDeviceIndex = -1) Then
            'disable all the controls - there is not a device selected
            For Each ctl As Control In Me.Controls
                ' Only top-level controls are switched off. A disabled container also disables
                ' everything inside it, so this covers the whole form.
                ctl.Enabled = False
            Next
            'indicate why the controls are disabled
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() Then
            'enable the controls but not the write button - we have a problem on the form - cannot write to device
            For Each ctl As Control In Me.Controls
                ctl.Enabled = True
            Next
            ' The loop first enables everything, including the write button, so this line must
            ' come after it to leave writing blocked while errors remain.
            btnWrite.Enabled = False
            'indicate why the write button is disabled
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)
        ElseIf OnLineMode = True And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
            'disable the write button - no active comms to the board
            For Each ctl As Control In Me.Controls
                ctl.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            ' Unlike the error state, here both buttons are blocked and both carry the same
            ' explanation.
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            'enable all the controls - the form is good
            For Each ctl As Control In Me.Controls
                ctl.Enabled = True
            Next
            'ensure we clear those warning messages that are irrelevant at this point
            SetWarning(btnWrite, Nothing)
            ' Passing Nothing to the provider clears any message left from an earlier tick's
            ' state.
            SetWarning(btnRefresh, Nothing)
        End If

        'redraw the tabs to show their error state
        tbcTopLevel.Refresh()
        ' The loop tab controls are repainted too, because CheckErrors also sets Tags on their
        ' pages and DrawItem reads those Tags.
        tbcLoopA.Refresh()
        tbcLoopB.Refresh()

        'reenable the timer to watch for errors again
        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' Returns True when any control on any top-level page has a non-empty ErrorProvider1 message.
    ''' WarningProvider messages are never inspected, so warnings do not block writing.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        'this function is going to iterate through all the controls on the form and make sure there are no errors
        Dim form As Object
        Dim tab As TabPage
        Dim tabError As Boolean = False
        Dim formError As Boolean = False

        ' Each top-level page's Tag is reset to 0 first, so a page whose errors were cleared stops
        ' being drawn red on the next repaint.
        For Each tab In tbcTopLevel.TabPages
            tab.Tag = 0
            For Each form In tab.Controls
                CheckErrors(form, formError, tabError)
                If tabError Then
                    tab.Tag = 1
                End If
                ' tabError is reset after each child, but Tag is only set to 1 and never reset
                ' inside the page loop. Once any child on a page has an error, the page stays
                ' flagged. formError is never reset and accumulates across the whole form.
                tabError = False
            Next
        Next
        CheckErrors = formError
    End Function

    ''' <summary>
    ''' Recursive worker that descends into tab controls, group boxes and panels and checks error
    ''' text only on leaf controls. Select Case compares the exact runtime type, so a control
    ''' derived from Panel or GroupBox falls into Case Else. Its own error text is checked, but its
    ''' children are not visited.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        'iterate through this control to check if we have any errors
        'set up variables
        Dim tmpTabControl As TabControl
        Dim tmpTabPage As TabPage
        Dim tmpTabError As Boolean
        Dim tmpGroupBox As GroupBox
        Dim tmpPanel As Panel

        Select Case controlItem.GetType()
            ' A nested tab page gets its own flag and Tag, and any error in it is passed up
            ' through tabError. For example, an error on a page of tbcLoopA marks that page and
            ' also the top-level page containing tbcLoopA.
            Case GetType(TabControl)
                tmpTabControl = controlItem
                For Each tmpTabPage In tmpTabControl.TabPages
                    'look at the child tab next
                    tmpTabError = False
                    tmpTabPage.Tag = 0
                    For Each ctl As Control In tmpTabPage.Controls
                        CheckErrors(ctl, formError, tmpTabError)
                    Next
                    'determine if there was a problem with this tab
                    If tmpTabError = True Then
                        tmpTabPage.Tag = 1
                        tabError = True
                    End If
                Next

            ' Group boxes and panels are transparent to tab marking: their children report into
            ' the same tabError as the page that holds them.
            Case GetType(GroupBox)
                tmpGroupBox = controlItem
                For Each ctl As Control In tmpGroupBox.Controls
                    CheckErrors(ctl, formError, tabError)
                Next

            Case GetType(Panel)
                tmpPanel = controlItem
                For Each ctl As Control In tmpPanel.Controls
                    CheckErrors(ctl, formError, tabError)
                Next

            Case Else
                ' A leaf with any ErrorProvider1 text sets both flags. Containers handled above
                ' never have their own error text checked.
                If ErrorProvider1.GetError(controlItem).Length > 0 Then
                    tabError = True
                    formError = True
                End If
        End Select
    End Sub
#End Region

#Region "Error Provider"
    ''' <summary>
    ''' Recurses through the whole control tree, giving every control the same 5-pixel right-middle
    ''' icon placement on the given provider.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each ctl As Control In controls
            Provider.SetIconPadding(ctl, 5)
            Provider.SetIconAlignment(ctl, ErrorIconAlignment.MiddleRight)

            setIconPadding(Provider, ctl.Controls)
        Next
    End Sub

    ''' <summary>
    ''' Clears both the error and the warning message. DoEvents lets pending window messages, such
    ''' as repaints of the icons, run after each control is cleared.
    ''' </summary>
    Private Sub ClearMessages(ByRef targetControl As Control, Optional ByVal clearChildren As Boolean = False)
        SetError(targetControl, "")
        SetWarning(targetControl, "")
        Application.DoEvents()

        If clearChildren Then
            If (targetControl.HasChildren) Then
                For Each ctl As Control In targetControl.Controls
                    ' The recursive call passes no clearChildren argument, so it defaults to False
                    ' and only the direct children of the original control are cleared, not deeper
                    ' descendants.
                    ClearMessages(ctl)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Collects error texts depth-first, with a parent's message before its children's. Texts are
    ''' appended to the caller's list, so duplicates and earlier contents are kept.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As System.Windows.Forms.ErrorProvider, ByVal controls As System.Windows.Forms.Control.ControlCollection, ByVal errors As System.Collections.Generic.List(Of String))
        Dim error_string As String
        For Each crtl As Control In controls
            error_string = provider.GetError(crtl)
            If (error_string.Length > 0) Then errors.Add(error_string)
            ErrorProviderErrorsList(provider, crtl.Controls, errors)
        Next
    End Sub

    Private Function GetError(ByVal sender As Object) As String
        ' ErrorProvider returns an empty string for a control with no message, which is why
        ' callers test Length rather than Nothing.
        GetError = ErrorProvider1.GetError(sender)
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub

    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        ' Warnings use a separate provider, so they show their own icon and are ignored by
        ' CheckErrors.
        WarningProvider.SetError(sender, warningString)
    End Sub
#End Region

#Region "Control Dictionary Building"
    ''' <summary>
    ''' Keys are the controls' Name strings and values are SierraB members, so code holding only a
    ''' control can look up its entry by name. Several controls share one value. For example,
    ''' nudLoopAAtrlKiDelta and txtLoopAAtrKiActual both map to LP0_KI_DELTA_ATRL, and three Loop A
    ''' text boxes map to LP0_KI_INDEX_1PH.
    ''' </summary>
    Private Sub BuildControlDictionary()
        ControlDictionary.Add(nudLoopAAtrh1Threshold.Name, SierraB.LP0_ATRH1_PS01_THR)
        ' The Atrh2 controls map to the ATRH3 members.
        ControlDictionary.Add(nudLoopAAtrh2Threshold.Name, SierraB.LP0_ATRH3_PS01_THR)
        ControlDictionary.Add(cboLoopAAtrh2OffTime.Name, SierraB.LP0_ATRH3_TOFF)
        ControlDictionary.Add(cboLoopAAtrh2OnTime.Name, SierraB.LP0_ATRH3_TON)
        ControlDictionary.Add(nudLoopAAtrlKiDelta.Name, SierraB.LP0_KI_DELTA_ATRL)
        ControlDictionary.Add(txtLoopAAtrKiActual.Name, SierraB.LP0_KI_DELTA_ATRL)
        ControlDictionary.Add(txtLoopAAtrKiSteadyState.Name, SierraB.LP0_KI_INDEX_1PH)
        ControlDictionary.Add(nudLoopAAtrKpDelta.Name, SierraB.LP0_KP_AVP_DELTA_ATR)
        ControlDictionary.Add(nudLoopAAtrlOnThreshold.Name, SierraB.LP0_ATRL2_PS01_THR)
        ControlDictionary.Add(nudLoopAAtrlHysteresis.Name, SierraB.LP0_ATRL1_PS01_THR)
        ControlDictionary.Add(cboLoopAAtrlControlMethod.Name, SierraB.LP0_ATRLZ_EN)
        ControlDictionary.Add(cboLoopAAtrlMaxOnTime.Name, SierraB.LP0_ATRLZ_TON)
        ControlDictionary.Add(cboLoopAAtrlMinOffTime.Name, SierraB.LP0_ATRLZ_TOFF)
        ControlDictionary.Add(cboLoopAAtrlMinCurrent.Name, SierraB.LP0_ATRL_HIZ_IMIN_PH)
        ControlDictionary.Add(cboLoopAAtrlMinTonTime.Name, SierraB.LP0_ATRLZ_TMIN)
        ControlDictionary.Add(nudLoopAFatrDetector1MinFreq.Name, SierraB.LP0_FATR1_TMAX)
        ControlDictionary.Add(nudLoopAFatrDetector1VerrorThreshold.Name, SierraB.LP0_FATR1_WINDOW)
        ControlDictionary.Add(nudLoopAFatrDetector2MinFreq.Name, SierraB.LP0_FATR2_TMAX)
        ControlDictionary.Add(nudLoopAFatrDetector2VerrorThreshold.Name, SierraB.LP0_FATR2_WINDOW)
        ControlDictionary.Add(cboLoopAFatrDisabledAtrh.Name, SierraB.LP0_FATR_ATRH_SEL)
        ControlDictionary.Add(cboLoopAFatrDisabledAtrl.Name, SierraB.LP0_FATR_ATRLI_SEL)
        ControlDictionary.Add(cboLoopAFatrDisabledAutoPhasing.Name, SierraB.LP0_FATR_PD_SEL)
        ControlDictionary.Add(cboLoopAFatrSwitchIbal.Name, SierraB.LP0_FATR_IBAL_SEL)
        ControlDictionary.Add(nudLoopAFatrIbalKp.Name, SierraB.LP0_IBAL_KP_FATR)
        ControlDictionary.Add(cboLoopAFatrAdjustPid.Name, SierraB.LP0_FATR_PID_SEL)
        ' These three Loop B entries sit inside the Loop A group; their values still use the LP1_
        ' members like the rest of Loop B.
        ControlDictionary.Add(nudLoopBAtrlOnThreshold.Name, SierraB.LP1_ATRL2_PS01_THR)
        ControlDictionary.Add(nudLoopBAtrlHysteresis.Name, SierraB.LP1_ATRL1_PS01_THR)
        ControlDictionary.Add(cboLoopBAtrlControlMethod.Name, SierraB.LP1_ATRLZ_EN)
        ControlDictionary.Add(nudLoopAFatrKpDelta.Name, SierraB.LP0_KP_DELTA_FATR)
        ControlDictionary.Add(nudLoopAFatrKdDelta.Name, SierraB.LP0_KD_DELTA_FATR)
        ControlDictionary.Add(nudLoopAFatrKfp1Delta.Name, SierraB.LP0_KFP1_DELTA_FATR)
        ControlDictionary.Add(nudLoopAFatrKfp2Delta.Name, SierraB.LP0_KFP2_DELTA_FATR)
        ControlDictionary.Add(cboLoopAVoutOffset.Name, SierraB.LP0_FATR_OFFSET_SEL)
        ControlDictionary.Add(nudLoopAOffsetPS0.Name, SierraB.LP0_ZLOAD_OFFSET_PS0)
        ControlDictionary.Add(nudLoopAOffsetPS1.Name, SierraB.LP0_ZLOAD_OFFSET_PS1)
        ControlDictionary.Add(txtLoopADvidSRFast.Name, SierraB.LP0_DVID_SR_FAST)
        ControlDictionary.Add(txtLoopADvidSRSlow.Name, SierraB.LP0_SR_SLOW_SEL_OTP)
        ControlDictionary.Add(nudLoopADvidESRCompensationIndex.Name, SierraB.LP0_KP_ESR_INDEX)
        ControlDictionary.Add(nudLoopADvidDecayOperationVoffset.Name, SierraB.LP0_DECAY_OFFSET)
        ' DECAY_EXIT_PS has no loop prefix. It is also mapped from txtLoopBDvidDecayPowerState
        ' below, so both loops point at the same member.
        ControlDictionary.Add(cboLoopADvidDecayPowerState.Name, SierraB.DECAY_EXIT_PS)
        ControlDictionary.Add(nudLoopADvidNegativeStepVoffset.Name, SierraB.LP0_DVID_FALL_POST_OFFSET)
        ControlDictionary.Add(nudLoopADvidNegativeStepVoffsetDuration.Name, SierraB.LP0_DVID_FALL_POST_HOLD)
        ControlDictionary.Add(nudLoopADvidPositiveStepVoffset.Name, SierraB.LP0_DVID_RISE_POST_OFFSET)
        ControlDictionary.Add(nudLoopADvidPositiveStepVoffsetDuration.Name, SierraB.LP0_DVID_RISE_POST_HOLD)
        ControlDictionary.Add(nudLoopADvidOvershootCurrentGain.Name, SierraB.LP0_DVID_K_UP)
        ControlDictionary.Add(nudLoopADvidOvershootVoltageGain.Name, SierraB.LP0_K_DVID_ESR_UP)
        ControlDictionary.Add(nudLoopADvidUndershootCurrentGain.Name, SierraB.LP0_DVID_K_DN)
        ControlDictionary.Add(nudLoopADvidUndershootVoltageGain.Name, SierraB.LP0_K_DVID_ESR_DN)
        ControlDictionary.Add(nudLoopADvidSlewRateBoost.Name, SierraB.LP0_DVID_SR_BOOST)
        ControlDictionary.Add(nudLoopANonLinearPositiveVerror.Name, SierraB.LP0_KI_DELTA_NL_POS_THR)
        ControlDictionary.Add(nudLoopANonLinearNegativeVerror.Name, SierraB.LP0_KI_DELTA_NL_NEG_THR)
        ControlDictionary.Add(nudLoopANlPosVerrKiDelta.Name, SierraB.LP0_KI_DELTA_NL_POS)
        ControlDictionary.Add(txtLoopANonLinearPositiveVerrorKiSteadyState.Name, SierraB.LP0_KI_INDEX_1PH)
        ControlDictionary.Add(nudLoopANlNegVerrKiDelta.Name, SierraB.LP0_KI_DELTA_NL_NEG)
        ControlDictionary.Add(txtLoopANonLinearNegativeVerrorKiSteadyState.Name, SierraB.LP0_KI_INDEX_1PH)
        ControlDictionary.Add(nudLoopAKpAvp.Name, SierraB.LP0_KP_AVP_INDEX_1PH)
        ControlDictionary.Add(nudLoopAKpAvpF2.Name, SierraB.LP0_KFP2_AVP)
        ControlDictionary.Add(txtLoopALoadlineSlope.Name, SierraB.LP0_KAVP)

        ' The Loop B block mirrors Loop A, with LP1_ members in place of LP0_.
        ControlDictionary.Add(nudLoopBATRH1Threshold.Name, SierraB.LP1_ATRH1_PS01_THR)
        ControlDictionary.Add(nudLoopBATRH2Threshold.Name, SierraB.LP1_ATRH3_PS01_THR)
        ControlDictionary.Add(cboLoopBATRH2OffTime.Name, SierraB.LP1_ATRH3_TOFF)
        ControlDictionary.Add(cboLoopBATRH2OnTime.Name, SierraB.LP1_ATRH3_TON)
        ControlDictionary.Add(nudLoopBAtrlKiDelta.Name, SierraB.LP1_KI_DELTA_ATRL)
        ControlDictionary.Add(txtLoopBAtrKiActual.Name, SierraB.LP1_KI_DELTA_ATRL)
        ControlDictionary.Add(txtLoopBAtrKiSteadyState.Name, SierraB.LP1_KI_INDEX_1PH)
        ControlDictionary.Add(nudLoopBAtrKpDelta.Name, SierraB.LP1_KP_AVP_DELTA_ATR)
        ControlDictionary.Add(cboLoopBAtrlMaxOnTime.Name, SierraB.LP1_ATRLZ_TON)
        ControlDictionary.Add(cboLoopBAtrlMinOffTime.Name, SierraB.LP1_ATRLZ_TOFF)
        ControlDictionary.Add(cboLoopBAtrlMinCurrent.Name, SierraB.LP1_ATRL_HIZ_IMIN_PH)
        ControlDictionary.Add(cboLoopBAtrlMinTonTime.Name, SierraB.LP1_ATRLZ_TMIN)
        ControlDictionary.Add(nudLoopBFatrDetector1MinFreq.Name, SierraB.LP1_FATR1_TMAX)
        ControlDictionary.Add(nudLoopBFatrDetector1VerrorThreshold.Name, SierraB.LP1_FATR1_WINDOW)
        ControlDictionary.Add(nudLoopBFatrDetector2MinFreq.Name, SierraB.LP1_FATR2_TMAX)
        ControlDictionary.Add(nudLoopBFatrDetector2VerrorThreshold.Name, SierraB.LP1_FATR2_WINDOW)
        ControlDictionary.Add(cboLoopBFatrDisabledAtrh.Name, SierraB.LP1_FATR_ATRH_SEL)
        ControlDictionary.Add(cboLoopBFatrDisabledAtrl.Name, SierraB.LP1_FATR_ATRLI_SEL)
        ControlDictionary.Add(cboLoopBFatrDisabledAutoPhasing.Name, SierraB.LP1_FATR_PD_SEL)
        ControlDictionary.Add(cboLoopBFatrSwitchIbal.Name, SierraB.LP1_FATR_IBAL_SEL)
        ControlDictionary.Add(nudLoopBFatrIbalKp.Name, SierraB.LP1_IBAL_KP_FATR)
        ControlDictionary.Add(cboLoopBFatrAdjustPid.Name, SierraB.LP1_FATR_PID_SEL)
        ControlDictionary.Add(nudLoopBFatrKpDelta.Name, SierraB.LP1_KP_DELTA_FATR)
        ControlDictionary.Add(nudLoopBFatrKdDelta.Name, SierraB.LP1_KD_DELTA_FATR)
        ControlDictionary.Add(nudLoopBFatrKfp1Delta.Name, SierraB.LP1_KFP1_DELTA_FATR)
        ControlDictionary.Add(nudLoopBFatrKfp2Delta.Name, SierraB.LP1_KFP2_DELTA_FATR)
        ControlDictionary.Add(cboLoopBVoutOffset.Name, SierraB.LP1_FATR_OFFSET_SEL)
        ControlDictionary.Add(nudLoopBOffsetPS0.Name, SierraB.LP1_ZLOAD_OFFSET_PS0)
        ControlDictionary.Add(nudLoopBOffsetPS1.Name, SierraB.LP1_ZLOAD_OFFSET_PS1)
        ControlDictionary.Add(txtLoopBDvidSRFast.Name, SierraB.LP1_DVID_SR_FAST)
        ControlDictionary.Add(txtLoopBDvidSRSlow.Name, SierraB.LP1_SR_SLOW_SEL_OTP)
        ControlDictionary.Add(nudLoopBDvidEsrCompensationIndex.Name, SierraB.LP1_KP_ESR_INDEX)
        ControlDictionary.Add(nudLoopBDvidDecayOperationVoffset.Name, SierraB.LP1_DECAY_OFFSET)
        ControlDictionary.Add(txtLoopBDvidDecayPowerState.Name, SierraB.DECAY_EXIT_PS)
        ControlDictionary.Add(nudLoopBDvidNegativeStepVoffset.Name, SierraB.LP1_DVID_FALL_POST_OFFSET)
        ControlDictionary.Add(nudLoopBDvidNegativeStepVoffsetDuration.Name, SierraB.LP1_DVID_FALL_POST_HOLD)
        ControlDictionary.Add(nudLoopBDvidPositiveStepVoffset.Name, SierraB.LP1_DVID_RISE_POST_OFFSET)
        ControlDictionary.Add(nudLoopBDvidPositiveStepVoffsetDuration.Name, SierraB.LP1_DVID_RISE_POST_HOLD)
        ControlDictionary.Add(nudLoopBDvidOvershootCurrentGain.Name, SierraB.LP1_DVID_K_UP)
        ControlDictionary.Add(nudLoopBDvidOvershootVoltageGain.Name, SierraB.LP1_K_DVID_ESR_UP)
        ControlDictionary.Add(nudLoopBDvidUndershootCurrentGain.Name, SierraB.LP1_DVID_K_DN)
        ControlDictionary.Add(nudLoopBDvidUndershootVoltageGain.Name, SierraB.LP1_K_DVID_ESR_DN)
        ControlDictionary.Add(nudLoopBDvidSlewRateBoost.Name, SierraB.LP1_DVID_SR_BOOST)
        ControlDictionary.Add(nudLoopBNonLinearPositiveVerror.Name, SierraB.LP1_KI_DELTA_NL_POS_THR)
        ControlDictionary.Add(nudLoopBNonLinearNegativeVerror.Name, SierraB.LP1_KI_DELTA_NL_NEG_THR)
        ControlDictionary.Add(nudLoopBNlPosVerrKiDelta.Name, SierraB.LP1_KI_DELTA_NL_POS)
        ControlDictionary.Add(txtLoopBNonLinearPositiveVerrorKiSteadyState.Name, SierraB.LP1_KI_INDEX_1PH)
        ControlDictionary.Add(nudLoopBNlNegVerrKiDelta.Name, SierraB.LP1_KI_DELTA_NL_NEG)
        ControlDictionary.Add(txtLoopBNonLinearNegativeVerrorKiSteadyState.Name, SierraB.LP1_KI_INDEX_1PH)
        ControlDictionary.Add(nudLoopBKpAvp.Name, SierraB.LP1_KP_AVP_INDEX_1PH)
        ControlDictionary.Add(nudLoopBKpAvpF2.Name, SierraB.LP1_KFP2_AVP)
        ControlDictionary.Add(txtLoopBLoadlineSlope.Name, SierraB.LP1_KAVP)
    End Sub
#End Region

#Region "Tab Pages"
    ''' <summary>
    ''' A shared validator for plain combo boxes. An empty selection leaves an ErrorProvider1
    ''' message that the next timer tick turns into a disabled write button and a red tab header.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged( ByVal sender As Object,  ByVal e As EventArgs) Handles cboLoopAAtrh1Control.SelectedIndexChanged, _
                                                                                                  cboLoopAAtrh2Control.SelectedIndexChanged, _
                                                                                                  cboLoopAAtrh2OnTime.SelectedIndexChanged, _
                                                                                                  cboLoopAAtrh2OffTime.SelectedIndexChanged, _
                                                                                                  cboLoopAAtrlMinCurrent.SelectedIndexChanged, _
                                                                                                  cboLoopAAtrlMinOffTime.SelectedIndexChanged, _
                                                                                                  cboLoopAFatrAdjustPid.SelectedIndexChanged, _
                                                                                                  cboLoopAFatrDisabledAtrh.SelectedIndexChanged, cboLoopAFatrDisabledAtrl.SelectedIndexChanged, cboLoopAFatrDisabledAutoPhasing.SelectedIndexChanged, cboLoopAFatrSwitchIbal.SelectedIndexChanged, cboLoopADvidDecayPowerState.SelectedIndexChanged, _
                                                                                                  cboLoopBAtrlMinCurrent.SelectedIndexChanged, _
                                                                                                  cboLoopBAtrlMinOffTime.SelectedIndexChanged, _
                                                                                                  cboLoopBATRH2OnTime.SelectedIndexChanged, _
                                                                                                  cboLoopBATRH2OffTime.SelectedIndexChanged, _
                                                                                                  cboLoopBAtrh2Control.SelectedIndexChanged, _
                                                                                                  cboLoopBAtrh1Control.SelectedIndexChanged, _
                                                                                                  cboLoopBFatrAdjustPid.SelectedIndexChanged, _
                                                                                                  cboLoopBFatrDisabledAtrh.SelectedIndexChanged, cboLoopBFatrDisabledAtrl.SelectedIndexChanged, cboLoopBFatrDisabledAutoPhasing.SelectedIndexChanged, cboLoopBFatrSwitchIbal.SelectedIndexChanged
        Dim _errorString As String = ""
        Dim _cbo As System.Windows.Forms.ComboBox

        ' Events raised while the form is still being populated are ignored, so loading values
        ' neither flags errors nor marks the form as edited.
        If Not FormLoaded Then Exit Sub
        _cbo = CType(sender, ComboBox)

        If _cbo.SelectedIndex = -1 Then
            _errorString = "Select a valid item"
        Else
            _errorString = ""
        End If
        SetError(_cbo, _errorString)
        ' Any selection change, valid or not, adds the asterisk that marks unwritten edits.
        ' Refresh removes it again.
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' Validates the Loop A control-method combo and enables or disables the Hi-Z minimum/maximum
    ''' settings to match.
    ''' </summary>
    Private Sub cboLoopAAtrlControlMethod_SelectedIndexChanged( ByVal sender As Object,  ByVal e As EventArgs) Handles cboLoopAAtrlControlMethod.SelectedIndexChanged
        'handle the activation/deactivation of the Hi-Z Control method
        Dim _errorString As String = ""
        Dim _cbo As System.Windows.Forms.ComboBox

        If Not FormLoaded Then Exit Sub
        _cbo = CType(sender, ComboBox)

        If _cbo.SelectedIndex = -1 Then
            _errorString = "Select a valid item"
        Else
            'the varieties of Hi-Z control lead to different acceptable values
            '"minimum Ton" method requires a value in our cboLoopAAtrlMinTonTime control
            If _cbo.SelectedIndex = 0 Then
                pnlLoopAAtrlMinMax.Enabled = True
                btnLoopAAtrlDefaultHiZSetting.Enabled = True
                ' The other handler is called directly, with the min-Ton combo as sender and no
                ' event args, so the Hi-Z settings are rechecked as soon as they become enabled.
                cboLoopAAtrlMaxOnTime_SelectedIndexChanged(cboLoopAAtrlMinTonTime, Nothing)
            Else
                pnlLoopAAtrlMinMax.Enabled = False
                btnLoopAAtrlDefaultHiZSetting.Enabled = False
                ' CheckErrors still walks disabled controls, so clearing these messages is what
                ' stops the disabled Hi-Z settings from blocking the write button.
                SetError(cboLoopAAtrlMaxOnTime, "")
                SetError(cboLoopAAtrlMinOffTime, "")
                SetError(cboLoopAAtrlMinCurrent, "")
                SetWarning(cboLoopAAtrlMinTonTime, "")
            End If
            _errorString = ""
        End If
        ' The method combo's own message is set last, after the dependent controls have been
        ' enabled or cleared.
        SetError(_cbo, _errorString)
        btnWrite.Text = "Write to device*"
    End Sub
#End Region

End Class
