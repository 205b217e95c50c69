' Shows and edits the nonlinear-control settings of two loops for the device picked in the main
' window, reading them in with RefreshForm and writing them out with UpdateRegisters. A timer
' re-reads the global device selection on every tick. It retitles the window, walks every tab page
' for ErrorProvider1 errors and then enables or blocks the Write and Refresh buttons with warning
' icons. The error walk tags each failing tab page with 1, and the owner-drawn tab headers paint
' those pages red. ControlDictionary maps control names to register definitions and is filled once
' at load. Closing is turned into hiding, so the same instance and its state are reused every time
' the form is shown.
Partial Public Class TahoeNonLinearControl
    Inherits Form

#Region "Events"
    ''' <summary>
    ''' Order matters here: icon layout first, then the starting values, owner draw, the dictionary
    ''' and the first refresh, and FormLoaded last. While FormLoaded is False, the combo handlers
    ''' ignore the SelectedIndexChanged events that the first refresh may raise, so loading the form
    ''' marks no error and adds no asterisk to the Write button.
    ''' </summary>
    Private Sub TahoeNonLinearControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        ' The warning provider is laid out over ErrorProvider1's container tree, the same
        ' controls, so warning and error icons sit at the same 5-pixel middle-right spot.
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)
        ' These keep the selection as it was at load; the timer later overwrites
        ' SelectedGroupIndex and SelectedDeviceIndex from GlobalVariables but never touches these
        ' two.
        FormGroupIndex = SelectedGroupIndex
        FormDeviceIndex = SelectedDeviceIndex
        ' The trackbar positions are kept per device in the board model; TrackBar.Value throws if
        ' the stored number falls outside the bar's Minimum to Maximum range.
        trkLoopADvidOvershoot.Value = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkLoopAOvershoot
        trkLoopADvidUndershoot.Value = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkLoopAundershoot
        trkLoopBDvidOvershoot.Value = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkloopBOvershoot
        trkLoopBDvidUndershoot.Value = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkloopBundershoot

        'We are doing a custom drawing of the tabs for this forms
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed
        ' DrawItem is raised only in an owner-draw mode, so without these three lines
        ' TabControl_DrawItem never runs and error pages are not shown in red.
        tbcLoopA.DrawMode = TabDrawMode.OwnerDrawFixed
        tbcLoopB.DrawMode = TabDrawMode.OwnerDrawFixed


        BuildControlDictionary()

        RefreshForm()


        ' The timer starts only after the first refresh, so the first error check sees controls
        ' that already hold device values.
        tmrErrorProvider.Start()
        FormLoaded = True
    End Sub

    ''' <summary>
    ''' The form is hidden rather than closed, so each time it is shown again its controls are
    ''' reloaded for the current device; the flag skips this until Load has finished.
    ''' </summary>
    Private Sub TahoeNonLinearControl_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If FormLoaded And Me.Visible Then
            RefreshForm()
        End If
    End Sub

#End Region

#Region "Form Methods"

    ''' <summary>
    ''' Adds one extended window style bit (33554432 is 0x2000000) to the parameters the base form
    ''' creates its window with, keeping all existing bits.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim conParam As CreateParams = MyBase.CreateParams
            conParam.ExStyle = conParam.ExStyle Or 33554432
            Return conParam
        End Get
    End Property

    ''' <summary>
    ''' A close by the user or from code is cancelled, so the form survives. The form is hidden in
    ''' every case, and it really closes only on Windows shutdown, an application exit or the owner
    ''' closing.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If

        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click


        ' Hiding keeps ControlDictionary and every control value; the next show runs RefreshForm
        ' through VisibleChanged.
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click

        ' Writes first, then tells the main form that the Tahoe data changed, so whatever it
        ' refreshes reads the new values. This handler leaves the asterisk on btnWrite's text
        ' unchanged.
        UpdateRegisters()
        frmMain.NotifyPropertyChanged("Tahoe")

    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Reloads the controls, then clears the Write button's own error icon and drops the
        ' asterisk that marks unsaved combo changes.
        RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"

    End Sub


    'Paint error tabs in red
    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem, tbcLoopA.DrawItem, tbcLoopB.DrawItem
        ' Owner-draws one tab header: selected headers are bold blue, others regular black, and
        ' any page whose Tag CheckErrors set to 1 turns red, so a selected error page is bold red.
        Dim tabCtrl As TabControl = CType(sender, TabControl)
        Dim g As Graphics = e.Graphics
        Dim tabFont As Font = tabCtrl.Font
        Dim textBrush As New SolidBrush(Color.Black)
        Dim tabBounds As RectangleF = tabCtrl.GetTabRect(e.Index)

        If tabCtrl.SelectedIndex = e.Index Then
            ' Both branches build a new Font from the control's font, so the Dispose at the end
            ' frees only this copy and never the TabControl's own Font.
            tabFont = New Font(tabFont, FontStyle.Bold)
            textBrush.Color = Color.Blue
        Else
            tabFont = New Font(tabFont, FontStyle.Regular)
        End If

        If tabCtrl.TabPages.Item(e.Index).Tag > 0 Then
            textBrush.Color = Color.Red
        End If

        Dim strFormat As New StringFormat()
        strFormat.Alignment = StringAlignment.Center
        ' Centering on both axes inside GetTabRect's bounds keeps the label centered regardless of
        ' font style.
        strFormat.LineAlignment = StringAlignment.Center
        g.DrawString(tabCtrl.TabPages.Item(e.Index).Text, tabFont, textBrush, tabBounds, strFormat)
        strFormat.Dispose()
        textBrush.Dispose()
        tabFont.Dispose()

    End Sub

    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' Stopping here and restarting at the end means the interval counts from the end of one
        ' check, so ticks never pile up behind a slow one.
        tmrErrorProvider.Stop()

        ' Picks up a device or group change made in the main window since the last tick.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then
            ' In 8-bit mode the shown address is the stored 7-bit address doubled: stored 5
            ' becomes 10, shown as "0x0A", while 7-bit mode shows "0x05" after PadLeft to two
            ' digits.
            If GlobalVariables.Use8BitAddress Then
                Me.Text = "Nonlinear Control - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
            Else
                Me.Text = "Nonlinear Control - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
            End If
        End If


        ' Four states are checked in priority order and only the first match applies: no device,
        ' validation errors, lost connection in online mode, all fine. CheckErrors runs on every
        ' tick with a valid device, which also refreshes the page Tags.
        If SelectedDeviceIndex = -1 Then 'invalid device select: disable all and post warning
            ' Only top-level controls are switched; in Windows Forms a disabled parent disables
            ' its children as well.
            For Each ctlSender As Control In Me.Controls
                ctlSender.Enabled = False
            Next

            ' The warnings stay on the disabled buttons so the icon still tells the user why
            ' nothing can be done.
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")

        ElseIf CheckErrors() Then

            For Each ctlSender As Control In Me.Controls
                ctlSender.Enabled = True
            Next
            ' Everything is enabled first and Write is blocked afterwards, so fields stay editable
            ' to correct the errors and Refresh can still reload from the device.
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)


        ElseIf OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then 'device lost connection

            For Each ctlSender As Control In Me.Controls
                ctlSender.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

        Else
            'enable all form controls if previously disabled
            For Each ctlSender As Control In Me.Controls
                ctlSender.Enabled = True
            Next
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If

        ' Repaints the headers so the red marking follows the Tags just set by CheckErrors; with
        ' no device selected the Tags keep their last values.
        tbcTopLevel.Refresh()
        tbcLoopA.Refresh()
        tbcLoopB.Refresh()

        tmrErrorProvider.Start()

    End Sub
#End Region

#Region "Error Checking"

    ''' <summary>
    ''' Checks only tbcTopLevel's pages and lets the overload recurse into them. tabError is reset
    ''' after each direct child, but a page's Tag stays 1 once any child failed, while formError
    ''' gathers the result for the whole form.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim formError As Boolean = False
        Dim tabError As Boolean = False

        'check tab page controls
        For Each tbPage As TabPage In tbcTopLevel.TabPages
            tbPage.Tag = 0
            For Each ctlSender As Control In tbPage.Controls
                CheckErrors(ctlSender, formError, tabError)
                If tabError Then tbPage.Tag = 1
                tabError = False
            Next
        Next

        Return formError
    End Function

    ''' <summary>
    ''' Recurses through TabControl, GroupBox and Panel and treats anything else as a leaf. The type
    ''' test matches the exact class, so a control derived from these is checked as a leaf and its
    ''' children are not visited.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim itemType As Type = controlItem.GetType
        If itemType Is GetType(TabControl) Then
            With CType(controlItem, TabControl)
                For Each tPage As TabPage In .TabPages
                    ' Each nested page gets its own flag so it can be marked on its own. For
                    ' example, an error on an inner Loop A page sets that page's Tag to 1, sets
                    ' tabError so the outer top-level page is tagged too, and sets formError.
                    Dim pageError As Boolean = False
                    tPage.Tag = 0
                    For Each itmControl As Control In tPage.Controls
                        CheckErrors(itmControl, formError, pageError)
                    Next
                    If pageError Then
                        tPage.Tag = 1
                        tabError = True
                    End If
                Next
            End With
        ElseIf itemType Is GetType(GroupBox) Then
            With CType(controlItem, GroupBox)
                For Each itmControl As Control In .Controls
                    CheckErrors(itmControl, formError, tabError)
                Next
            End With
        ElseIf itemType Is GetType(Panel) Then
            With CType(controlItem, Panel)
                For Each itmControl As Control In .Controls
                    CheckErrors(itmControl, formError, tabError)
                Next
            End With
        Else
            ' Only ErrorProvider1 messages count, so WarningProvider icons never block writing;
            ' the Enabled state is not checked, so an error left on a disabled control still
            ' counts.
            If ErrorProvider1.GetError(controlItem).Length > 0 Then tabError = True : formError = True
        End If
    End Sub


    ''' <summary>
    ''' Walks the whole control tree depth-first so every nested control gets the same 5-pixel,
    ''' middle-right icon placement.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As System.Windows.Forms.Control.ControlCollection)
        For Each ctrl As Control In controls
            Provider.SetIconPadding(ctrl, 5) 'space between icon and box

            Provider.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)

            setIconPadding(Provider, ctrl.Controls)
        Next

    End Sub

    'clear error messages
    Private Sub ClearMessages(ByRef targetControl As Control, Optional ByVal clearChildren As Boolean = False)
        ' An empty string removes the icon, so both kinds of message go away.
        SetError(targetControl, "")
        SetWarning(targetControl, "")
        Application.DoEvents()
        If clearChildren AndAlso targetControl.HasChildren Then
            For Each childControl As Control In targetControl.Controls
                ' The recursive call leaves out clearChildren, so it defaults to False: only
                ' direct children are cleared and grandchildren keep their messages.
                ClearMessages(childControl)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Appends to the caller's list depth-first, so a parent's message comes before its children's;
    ''' equal texts are not merged.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        Dim errorText As String
        For Each ctrl As Control In controls
            errorText = provider.GetError(ctrl)
            If errorText.Length > 0 Then
                errors.Add(errorText)
            End If
            ErrorProviderErrorsList(provider, ctrl.Controls, errors)
        Next
    End Sub

    Private Function GetError(ByVal sender As Object) As String
        ' CType throws InvalidCastException when sender is not a Control, and the same applies to
        ' the two setters below.
        Return ErrorProvider1.GetError(CType(sender, Control))
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(CType(sender, Control), errorString)
    End Sub
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(CType(sender, Control), warningString)
    End Sub

#End Region

#Region "Common Control Handlers"

    ''' <summary>
    ''' Keys are control Names, so each control may appear once, while a register may serve several
    ''' controls. LP0 entries go with Loop A controls and LP1 entries with Loop B. For example,
    ''' LP0_KI_INDEX_1PH backs three Loop A text boxes, and DECAY_EXIT_PS backs both a Loop A combo
    ''' and a Loop B text box.
    ''' </summary>
    Private Sub BuildControlDictionary()
        ControlDictionary.Add(nudLoopAAtrh1Threshold.Name, Tahoe.LP0_ATRH1_PS01_THR)
        ' The controls named Atrh2 map to the ATRH3 register definitions, here and in the Loop B
        ' block.
        ControlDictionary.Add(nudLoopAAtrh2Threshold.Name, Tahoe.LP0_ATRH3_PS01_THR)
        ControlDictionary.Add(cboLoopAAtrh2OffTime.Name, Tahoe.LP0_ATRH3_TOFF)
        ControlDictionary.Add(cboLoopAAtrh2OnTime.Name, Tahoe.LP0_ATRH3_TON)
        ControlDictionary.Add(nudLoopAAtrlKiDelta.Name, Tahoe.LP0_KI_DELTA_ATRL)
        ControlDictionary.Add(txtLoopAAtrKiActual.Name, Tahoe.LP0_KI_DELTA_ATRL)
        ControlDictionary.Add(txtLoopAAtrKiSteadyState.Name, Tahoe.LP0_KI_INDEX_1PH)
        ControlDictionary.Add(nudLoopAAtrKpDelta.Name, Tahoe.LP0_KP_AVP_DELTA_ATR)
        ControlDictionary.Add(nudLoopAAtrlOnThreshold.Name, Tahoe.LP0_ATRL2_PS01_THR)
        ControlDictionary.Add(nudLoopAAtrlHysteresis.Name, Tahoe.LP0_ATRL1_PS01_THR)
        ControlDictionary.Add(cboLoopAAtrlControlMethod.Name, Tahoe.LP0_ATRLZ_EN)
        ControlDictionary.Add(cboLoopAAtrlMaxOnTime.Name, Tahoe.LP0_ATRLZ_TON)
        ControlDictionary.Add(cboLoopAAtrlMinOffTime.Name, Tahoe.LP0_ATRLZ_TOFF)
        ControlDictionary.Add(cboLoopAAtrlMinCurrent.Name, Tahoe.LP0_ATRL_HIZ_IMIN_PH)
        ControlDictionary.Add(cboLoopAAtrlMinTonTime.Name, Tahoe.LP0_ATRLZ_TMIN)
        ControlDictionary.Add(nudLoopAFatrDetector1MinFreq.Name, Tahoe.LP0_FATR1_TMAX)
        ControlDictionary.Add(nudLoopAFatrDetector1VerrorThreshold.Name, Tahoe.LP0_FATR1_WINDOW)
        ControlDictionary.Add(nudLoopAFatrDetector2MinFreq.Name, Tahoe.LP0_FATR2_TMAX)
        ControlDictionary.Add(nudLoopAFatrDetector2VerrorThreshold.Name, Tahoe.LP0_FATR2_WINDOW)
        ControlDictionary.Add(cboLoopAFatrDisabledAtrh.Name, Tahoe.LP0_FATR_ATRH_SEL)
        ControlDictionary.Add(cboLoopAFatrDisabledAtrl.Name, Tahoe.LP0_FATR_ATRLI_SEL)
        ControlDictionary.Add(cboLoopAFatrDisabledAutoPhasing.Name, Tahoe.LP0_FATR_PD_SEL)
        ControlDictionary.Add(cboLoopAFatrSwitchIbal.Name, Tahoe.LP0_FATR_IBAL_SEL)
        ControlDictionary.Add(nudLoopAFatrIbalKp.Name, Tahoe.LP0_IBAL_KP_FATR)
        ControlDictionary.Add(cboLoopAFatrAdjustPid.Name, Tahoe.LP0_FATR_PID_SEL)
        ControlDictionary.Add(nudLoopBAtrlOnThreshold.Name, Tahoe.LP1_ATRL2_PS01_THR)
        ControlDictionary.Add(nudLoopBAtrlHysteresis.Name, Tahoe.LP1_ATRL1_PS01_THR)
        ControlDictionary.Add(cboLoopBAtrlControlMethod.Name, Tahoe.LP1_ATRLZ_EN)
        ControlDictionary.Add(nudLoopAFatrKpDelta.Name, Tahoe.LP0_KP_DELTA_FATR)
        ControlDictionary.Add(nudLoopAFatrKdDelta.Name, Tahoe.LP0_KD_DELTA_FATR)
        ControlDictionary.Add(nudLoopAFatrKfp1Delta.Name, Tahoe.LP0_KFP1_DELTA_FATR)
        ControlDictionary.Add(nudLoopAFatrKfp2Delta.Name, Tahoe.LP0_KFP2_DELTA_FATR)
        ControlDictionary.Add(txtLoopADvidSRFast.Name, Tahoe.LP0_DVID_SR_FAST)
        ControlDictionary.Add(txtLoopADvidSRSlow.Name, Tahoe.LP0_SR_SLOW_SEL_OTP)
        ControlDictionary.Add(nudLoopADvidESRCompensationIndex.Name, Tahoe.LP0_KP_ESR_INDEX)
        ControlDictionary.Add(nudLoopADvidDecayOperationVoffset.Name, Tahoe.LP0_DECAY_OFFSET)
        ControlDictionary.Add(cboLoopADvidDecayPowerState.Name, Tahoe.DECAY_EXIT_PS)
        ControlDictionary.Add(nudLoopADvidNegativeStepVoffset.Name, Tahoe.LP0_DVID_FALL_POST_OFFSET)
        ControlDictionary.Add(nudLoopADvidNegativeStepVoffsetDuration.Name, Tahoe.LP0_DVID_FALL_POST_HOLD)
        ControlDictionary.Add(nudLoopADvidPositiveStepVoffset.Name, Tahoe.LP0_DVID_RISE_POST_OFFSET)
        ControlDictionary.Add(nudLoopADvidPositiveStepVoffsetDuration.Name, Tahoe.LP0_DVID_RISE_POST_HOLD)
        ControlDictionary.Add(nudLoopADvidOvershootCurrentGain.Name, Tahoe.LP0_DVID_K_UP)
        ControlDictionary.Add(nudLoopADvidOvershootVoltageGain.Name, Tahoe.LP0_K_DVID_ESR_UP)
        ControlDictionary.Add(nudLoopADvidUndershootCurrentGain.Name, Tahoe.LP0_DVID_K_DN)
        ControlDictionary.Add(nudLoopADvidUndershootVoltageGain.Name, Tahoe.LP0_K_DVID_ESR_DN)
        ControlDictionary.Add(nudLoopANonLinearPositiveVerror.Name, Tahoe.LP0_KI_DELTA_NL_POS_THR)
        ControlDictionary.Add(nudLoopANonLinearNegativeVerror.Name, Tahoe.LP0_KI_DELTA_NL_NEG_THR)
        ControlDictionary.Add(nudLoopANlPosVerrKiDelta.Name, Tahoe.LP0_KI_DELTA_NL_POS)
        ControlDictionary.Add(txtLoopANonLinearPositiveVerrorKiSteadyState.Name, Tahoe.LP0_KI_INDEX_1PH)
        ControlDictionary.Add(nudLoopANlNegVerrKiDelta.Name, Tahoe.LP0_KI_DELTA_NL_NEG)
        ControlDictionary.Add(txtLoopANonLinearNegativeVerrorKiSteadyState.Name, Tahoe.LP0_KI_INDEX_1PH)
        ControlDictionary.Add(nudLoopANonLinearFeedForwardKi.Name, Tahoe.LP0_KP_FF_LPF)

        ' The Loop B block mirrors Loop A on the LP1 registers.
        ControlDictionary.Add(nudLoopBATRH1Threshold.Name, Tahoe.LP1_ATRH1_PS01_THR)
        ControlDictionary.Add(nudLoopBATRH2Threshold.Name, Tahoe.LP1_ATRH3_PS01_THR)
        ControlDictionary.Add(cboLoopBATRH2OffTime.Name, Tahoe.LP1_ATRH3_TOFF)
        ControlDictionary.Add(cboLoopBATRH2OnTime.Name, Tahoe.LP1_ATRH3_TON)
        ControlDictionary.Add(nudLoopBAtrlKiDelta.Name, Tahoe.LP1_KI_DELTA_ATRL)
        ControlDictionary.Add(txtLoopBAtrKiActual.Name, Tahoe.LP1_KI_DELTA_ATRL)
        ControlDictionary.Add(txtLoopBAtrKiSteadyState.Name, Tahoe.LP1_KI_INDEX_1PH)
        ControlDictionary.Add(nudLoopBAtrKpDelta.Name, Tahoe.LP1_KP_AVP_DELTA_ATR)
        ControlDictionary.Add(cboLoopBAtrlMaxOnTime.Name, Tahoe.LP1_ATRLZ_TON)
        ControlDictionary.Add(cboLoopBAtrlMinOffTime.Name, Tahoe.LP1_ATRLZ_TOFF)
        ControlDictionary.Add(cboLoopBAtrlMinCurrent.Name, Tahoe.LP1_ATRL_HIZ_IMIN_PH)
        ControlDictionary.Add(cboLoopBAtrlMinTonTime.Name, Tahoe.LP1_ATRLZ_TMIN)
        ControlDictionary.Add(nudLoopBFatrDetector1MinFreq.Name, Tahoe.LP1_FATR1_TMAX)
        ControlDictionary.Add(nudLoopBFatrDetector1VerrorThreshold.Name, Tahoe.LP1_FATR1_WINDOW)
        ControlDictionary.Add(nudLoopBFatrDetector2MinFreq.Name, Tahoe.LP1_FATR2_TMAX)
        ControlDictionary.Add(nudLoopBFatrDetector2VerrorThreshold.Name, Tahoe.LP1_FATR2_WINDOW)
        ControlDictionary.Add(cboLoopBFatrDisabledAtrh.Name, Tahoe.LP1_FATR_ATRH_SEL)
        ControlDictionary.Add(cboLoopBFatrDisabledAtrl.Name, Tahoe.LP1_FATR_ATRLI_SEL)
        ControlDictionary.Add(cboLoopBFatrDisabledAutoPhasing.Name, Tahoe.LP1_FATR_PD_SEL)
        ControlDictionary.Add(cboLoopBFatrSwitchIbal.Name, Tahoe.LP1_FATR_IBAL_SEL)
        ControlDictionary.Add(nudLoopBFatrIbalKp.Name, Tahoe.LP1_IBAL_KP_FATR)
        ControlDictionary.Add(cboLoopBFatrAdjustPid.Name, Tahoe.LP1_FATR_PID_SEL)
        ControlDictionary.Add(nudLoopBFatrKpDelta.Name, Tahoe.LP1_KP_DELTA_FATR)
        ControlDictionary.Add(nudLoopBFatrKdDelta.Name, Tahoe.LP1_KD_DELTA_FATR)
        ControlDictionary.Add(nudLoopBFatrKfp1Delta.Name, Tahoe.LP1_KFP1_DELTA_FATR)
        ControlDictionary.Add(nudLoopBFatrKfp2Delta.Name, Tahoe.LP1_KFP2_DELTA_FATR)
        ControlDictionary.Add(txtLoopBDvidSRFast.Name, Tahoe.LP1_DVID_SR_FAST)
        ControlDictionary.Add(txtLoopBDvidSRSlow.Name, Tahoe.LP1_SR_SLOW_SEL_OTP)
        ControlDictionary.Add(nudLoopBDvidEsrCompensationIndex.Name, Tahoe.LP1_KP_ESR_INDEX)
        ControlDictionary.Add(nudLoopBDvidDecayOperationVoffset.Name, Tahoe.LP1_DECAY_OFFSET)
        ControlDictionary.Add(txtLoopBDvidDecayPowerState.Name, Tahoe.DECAY_EXIT_PS)
        ControlDictionary.Add(nudLoopBDvidNegativeStepVoffset.Name, Tahoe.LP1_DVID_FALL_POST_OFFSET)
        ControlDictionary.Add(nudLoopBDvidNegativeStepVoffsetDuration.Name, Tahoe.LP1_DVID_FALL_POST_HOLD)
        ControlDictionary.Add(nudLoopBDvidPositiveStepVoffset.Name, Tahoe.LP1_DVID_RISE_POST_OFFSET)
        ControlDictionary.Add(nudLoopBDvidPositiveStepVoffsetDuration.Name, Tahoe.LP1_DVID_RISE_POST_HOLD)
        ControlDictionary.Add(nudLoopBDvidOvershootCurrentGain.Name, Tahoe.LP1_DVID_K_UP)
        ControlDictionary.Add(nudLoopBDvidOvershootVoltageGain.Name, Tahoe.LP1_K_DVID_ESR_UP)
        ControlDictionary.Add(nudLoopBDvidUndershootCurrentGain.Name, Tahoe.LP1_DVID_K_DN)
        ControlDictionary.Add(nudLoopBDvidUndershootVoltageGain.Name, Tahoe.LP1_K_DVID_ESR_DN)
        ControlDictionary.Add(nudLoopBNonLinearPositiveVerror.Name, Tahoe.LP1_KI_DELTA_NL_POS_THR)
        ControlDictionary.Add(nudLoopBNonLinearNegativeVerror.Name, Tahoe.LP1_KI_DELTA_NL_NEG_THR)
        ControlDictionary.Add(nudLoopBNlPosVerrKiDelta.Name, Tahoe.LP1_KI_DELTA_NL_POS)
        ControlDictionary.Add(txtLoopBNonLinearPositiveVerrorKiSteadyState.Name, Tahoe.LP1_KI_INDEX_1PH)
        ControlDictionary.Add(nudLoopBNlNegVerrKiDelta.Name, Tahoe.LP1_KI_DELTA_NL_NEG)
        ControlDictionary.Add(txtLoopBNonLinearNegativeVerrorKiSteadyState.Name, Tahoe.LP1_KI_INDEX_1PH)
        ControlDictionary.Add(nudLoopBNonLinearFeedForwardKi.Name, Tahoe.LP1_KP_FF_LPF)

    End Sub
    ''' <summary>
    ''' A combo with no selection gets a "Select a valid item" error, and the next timer tick then
    ''' blocks the Write button through CheckErrors. Any change made after load adds an asterisk to
    ''' the button text until Refresh removes it.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoopAAtrh1Control.SelectedIndexChanged, cboLoopAAtrh2Control.SelectedIndexChanged, cboLoopAAtrh2OnTime.SelectedIndexChanged, cboLoopAAtrh2OffTime.SelectedIndexChanged, cboLoopAAtrlMinCurrent.SelectedIndexChanged, cboLoopAAtrlMinOffTime.SelectedIndexChanged, cboLoopAFatrAdjustPid.SelectedIndexChanged, cboLoopAFatrDisabledAtrh.SelectedIndexChanged, cboLoopAFatrDisabledAtrl.SelectedIndexChanged, cboLoopAFatrDisabledAutoPhasing.SelectedIndexChanged, cboLoopAFatrSwitchIbal.SelectedIndexChanged, cboLoopADvidDecayPowerState.SelectedIndexChanged, cboLoopBAtrlMinCurrent.SelectedIndexChanged, cboLoopBAtrlMinOffTime.SelectedIndexChanged, cboLoopBATRH2OnTime.SelectedIndexChanged, cboLoopBATRH2OffTime.SelectedIndexChanged, cboLoopBAtrh2Control.SelectedIndexChanged, cboLoopBAtrh1Control.SelectedIndexChanged, cboLoopBFatrAdjustPid.SelectedIndexChanged, cboLoopBFatrDisabledAtrh.SelectedIndexChanged, cboLoopBFatrDisabledAtrl.SelectedIndexChanged, cboLoopBFatrDisabledAutoPhasing.SelectedIndexChanged, cboLoopBFatrSwitchIbal.SelectedIndexChanged

        Dim Error_Message As String = ""
        If FormLoaded Then
            Dim senderCtrl As ComboBox = CType(sender, ComboBox)
            If senderCtrl.SelectedIndex = -1 Then
                Error_Message = "Select a valid item"
            Else
                Error_Message = ""
            End If
            SetError(senderCtrl, Error_Message)

            btnWrite.Text = "Write to device*"

        End If

    End Sub
    ''' <summary>
    ''' Index 0 enables the min/max panel and its defaults button and re-checks those fields by
    ''' calling the max-on-time handler with cboLoopAAtrlMinTonTime as sender. Any other index
    ''' disables them and clears their messages, because CheckErrors also counts errors on disabled
    ''' controls and would otherwise keep blocking Write.
    ''' </summary>
    Private Sub cboLoopAAtrlControlMethod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoopAAtrlControlMethod.SelectedIndexChanged
        Dim Error_Message As String = ""
        If FormLoaded Then
            Dim senderCtrl As ComboBox = CType(sender, ComboBox)
            If senderCtrl.SelectedIndex = -1 Then
                Error_Message = "Select a valid item"
            Else
                If senderCtrl.SelectedIndex = 0 Then
                    pnlLoopAAtrlMinMax.Enabled = True
                    btnLoopAAtrlDefaultHiZSetting.Enabled = True
                    cboLoopAAtrlMaxOnTime_SelectedIndexChanged(cboLoopAAtrlMinTonTime, Nothing)
                Else
                    pnlLoopAAtrlMinMax.Enabled = False
                    btnLoopAAtrlDefaultHiZSetting.Enabled = False
                    SetError(cboLoopAAtrlMaxOnTime, "")
                    SetError(cboLoopAAtrlMinOffTime, "")
                    SetError(cboLoopAAtrlMinCurrent, "")
                    SetWarning(cboLoopAAtrlMinTonTime, "")
                End If
                Error_Message = ""
            End If
            SetError(senderCtrl, Error_Message)

            btnWrite.Text = "Write to device*"

        End If
    End Sub


#End Region


End Class
