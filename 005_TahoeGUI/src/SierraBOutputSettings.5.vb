Imports System.ComponentModel
Imports TahoeGUI.GlobalVariables
Imports TahoeGUI.UsbCommandModule
Imports TahoeGUI.UtilityModule

''' <summary>
''' Constructor, loading, buttons, tab drawing, error display and the control-to-register table of
''' the SierraB output settings window, in the form of its siblings (SierraBNonLinearControl,
''' SierraBSVID).
''' </summary>
Partial Public Class SierraBOutputSettings
    Inherits System.Windows.Forms.Form

    Public Sub New(Optional ByVal LoopNumber As Integer = 0)
        ' This call is required by the designer.
        InitializeComponent()
        ' Assigning frmMain to the WithEvents field RegisterUpdate is what connects
        ' RegisterUpdate_Event to its PropertyChanged event. No register notification reaches this
        ' window before this line runs.
        RegisterUpdate = frmMain
        ' With the default argument of 0 the window opens on loop A's page.
        SetTopLevelTab(LoopNumber)
    End Sub

    ''' <summary>
    ''' LoopNumber is the top-level tab index: 0 is loop A, 1 is loop B.
    ''' </summary>
    Public Sub SetTopLevelTab(ByVal LoopNumber As Integer)
        ' Nothing here checks the range, so LoopNumber has to match an existing top-level tab
        ' page.
        tbcTopLevel.SelectedIndex = LoopNumber
    End Sub

    ''' <summary>
    ''' Only the "SierraB" notification reloads this window. btnWrite_Click raises that same name
    ''' after a write, so every listener on it re-reads the registers.
    ''' </summary>
    Private Sub RegisterUpdate_Event(sender As Object, e As PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "SierraB" Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' The order matters here. The icon padding is set before any error can be shown.
    ''' BuildControlDictionary must run before RefreshForm, because RefreshForm finds each control's
    ''' register by its name. FormLoaded is set last, so the change handlers that fire while
    ''' RefreshForm fills the controls return early.
    ''' </summary>
    Private Sub SierraBOutputSettings_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Both providers walk ErrorProvider1's container, which is the form, so WarningProvider
        ' gets padding on the same control tree, nested controls included.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        ' errWriteButton is a third provider used only for btnWrite; btnRefresh_Click clears it.
        errWriteButton.SetIconPadding(btnWrite, 5)
        BuildControlDictionary()
        RefreshForm()
        ' From here on each tick re-checks the device selection and the marked errors.
        tmrErrorProvider.Start()
        FormLoaded = True
    End Sub

    ''' <summary>
    ''' The window is hidden rather than closed, so this re-reads the registers each time it is
    ''' shown again. The FormLoaded test keeps it from running before Load has built the dictionary.
    ''' </summary>
    Private Sub SierraBOutputSettings_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If FormLoaded And Me.Visible Then
            RefreshForm()
        End If
    End Sub

    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        ' A user close only hides the window, so it can be shown again with its dictionary.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            ' This cancels the close for the UserClosing, MdiFormClosing, TaskManagerClosing and
            ' None reasons. Windows shutdown, an Application.Exit call and the owner closing are
            ' allowed through.
            e.Cancel = True
        End If
        ' The base call raises the FormClosing event, so subscribers see the Cancel value already
        ' set.
        MyBase.OnFormClosing(e)
        ' Hide runs for every close reason, including those that are not cancelled.
        Me.Hide()
    End Sub

#Region "Form Buttons"
    ''' <summary>
    ''' Hiding keeps the form, its dictionary and any unsaved edits for the next time it is shown.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnWrite.Click
        ' UpdateRegisters runs before the notification, so the listeners that refresh read the
        ' values just written.
        UpdateRegisters()
        MainModule.frmMain.NotifyPropertyChanged("SierraB")
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRefresh.Click
        Call RefreshForm()
        ' An empty string removes the write button's error icon.
        errWriteButton.SetError(btnWrite, "")
        ' Dropping the asterisk shows that the controls now match the registers.
        btnWrite.Text = "Write to device"
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(SierraBHelpDocuments.VoutControl)
    End Sub

    ''' <summary>
    ''' Both loops' PMBus buttons open the same window; no loop index is passed.
    ''' </summary>
    Private Sub btnLoopAPMBus_Click(sender As Object, e As EventArgs) Handles btnLoopAPMBus.Click, btnLoopBPMBus.Click
        frmMain.SierraBShowPMBus()
    End Sub

    Private Sub lblLoopALEdit_Click(sender As Object, e As EventArgs) Handles lblLoopALEdit.Click
        ' The argument is the loop index, 0 for loop A and 1 for loop B, and the same holds for
        ' the other edit links.
        frmMain.SierraBShowFeedbackLoop(0)
    End Sub

    Private Sub lblLoopBLEdit_Click(sender As Object, e As EventArgs) Handles lblLoopBLEdit.Click
        frmMain.SierraBShowFeedbackLoop(1)
    End Sub

    Private Sub lblLoopAImaxDigitizedEdit_Click(sender As Object, e As EventArgs) Handles lblLoopAImaxDigitizedEdit.Click
        frmMain.SierraBShowCurrentSense(0)
    End Sub

    Private Sub lblLoopBImaxDigitizedEdit_Click(sender As Object, e As EventArgs) Handles lblLoopBImaxDigitizedEdit.Click
        frmMain.SierraBShowCurrentSense(1)
    End Sub
#End Region

#Region "Value Changes"
    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboLoopAAssertionFilter.SelectedIndexChanged, cboLoopAAssertionMinOnTime.SelectedIndexChanged, cboLoopAAvgOcpResponse.SelectedIndexChanged,
        cboLoopADriverFaultResponse.SelectedIndexChanged, cboLoopAFixedOovpThr.SelectedIndexChanged, cboLoopAFixedOuvpThr.SelectedIndexChanged, cboLoopAHssResponse.SelectedIndexChanged,
        cboLoopAInstOcpResponse.SelectedIndexChanged, cboLoopANclMinHiZ.SelectedIndexChanged, cboLoopAOovpResponse.SelectedIndexChanged, cboLoopAOuvpResponse.SelectedIndexChanged,
        cboLoopAP2CLThr.SelectedIndexChanged, cboLoopAP2clResponse.SelectedIndexChanged, cboLoopAPhaseFaultResponse.SelectedIndexChanged, cboLoopASlowSR.SelectedIndexChanged,
        cboLoopATrackingOovpThr.SelectedIndexChanged, cboLoopATrackingOuvpThr.SelectedIndexChanged, cboLoopAVboot.SelectedIndexChanged, cboLoopAVidTable.SelectedIndexChanged,
        cboLoopBAvgOcpResponse.SelectedIndexChanged, cboLoopBDriverFaultReponse.SelectedIndexChanged, cboLoopBFixedOovpThr.SelectedIndexChanged, cboLoopBFixedOuvpThr.SelectedIndexChanged,
        cboLoopBHssResponse.SelectedIndexChanged, cboLoopBInstOcpResponse.SelectedIndexChanged, cboLoopBMinHiZNCP.SelectedIndexChanged, cboLoopBOovpResponse.SelectedIndexChanged,
        cboLoopBOuvpResponse.SelectedIndexChanged, cboLoopBP2clResponse.SelectedIndexChanged, cboLoopBP2clThr.SelectedIndexChanged, cboLoopBPhaseFaultResponse.SelectedIndexChanged,
        cboLoopBSlowSR.SelectedIndexChanged, cboLoopBTrackingOovpThr.SelectedIndexChanged, cboLoopBTrackingOuvpThr.SelectedIndexChanged, cboLoopBVboot.SelectedIndexChanged,
        cboLoopBVidTable.SelectedIndexChanged
        ' Changes made while the lists are filled on load neither flag errors nor mark the button.
        If Not FormLoaded Then Exit Sub
        Dim _cbo As ComboBox = CType(sender, ComboBox)
        ' A box that is disabled and has nothing selected is not flagged. Only ErrorProvider1
        ' texts count in CheckErrors, which then disables btnWrite on the next tick.
        If _cbo.SelectedIndex = -1 And _cbo.Enabled Then
            SetError(_cbo, "Select a valid item")
        Else
            ' Clearing the text is what lets CheckErrors stop counting this control, after which
            ' the timer enables the write button again.
            SetError(_cbo, "")
        End If
        ' The asterisk marks unwritten edits; btnRefresh_Click removes it.
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub nud_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudLoopAAvgOcpThr.ValueChanged, nudLoopAFastSR.ValueChanged, nudLoopAInstOcpThr.ValueChanged,
        nudLoopALoadlineOffset.ValueChanged, nudLoopALoadlineSlope.ValueChanged, nudLoopANclThreshold.ValueChanged, nudLoopAOcWarningThr.ValueChanged, nudLoopAOffset.ValueChanged,
        nudLoopAVidCode.ValueChanged, nudLoopBAvgOcpThr.ValueChanged, nudLoopBFastSR.ValueChanged, nudLoopBInstOcpThr.ValueChanged, nudLoopBLoadlineOffset.ValueChanged,
        nudLoopBLoadlineSlope.ValueChanged, nudLoopBNclThreshold.ValueChanged, nudLoopBOcWarningThr.ValueChanged, nudLoopBOffset.ValueChanged, nudLoopBVidCode.ValueChanged
        If Not FormLoaded Then Exit Sub
        ' The OCP limits depend on each other, and the totals and Vout shown follow the values.
        CheckLoopAOcpSettingError()
        ' Both loops are checked whichever box changed, so an error on the loop that was not
        ' edited stays current too.
        CheckLoopBOcpSettingError()
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub nud_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles nudLoopAAvgOcpThr.Leave, nudLoopAFastSR.Leave, nudLoopAInstOcpThr.Leave, nudLoopALoadlineOffset.Leave,
        nudLoopALoadlineSlope.Leave, nudLoopANclThreshold.Leave, nudLoopAOcWarningThr.Leave, nudLoopBAvgOcpThr.Leave, nudLoopBFastSR.Leave, nudLoopBInstOcpThr.Leave,
        nudLoopBLoadlineOffset.Leave, nudLoopBLoadlineSlope.Leave, nudLoopBNclThreshold.Leave, nudLoopBOcWarningThr.Leave
        ' DirectCast requires the sender to be a NumericUpDown, and all the controls listed in
        ' Handles are.
        Dim currentControl As NumericUpDown = DirectCast(sender, NumericUpDown)
        ' A cleared text box is given back the Value it still holds.
        If currentControl.Controls(1).Text = "" Then
            ' Controls(1) is the NumericUpDown's text part. The format string is "0." padded with
            ' zeros to DecimalPlaces digits; for example, with 2 places it is "0.00", so a Value
            ' of 1.5 shows as "1.50".
            currentControl.Controls(1).Text = Format(currentControl.Value, "0.".PadRight(currentControl.DecimalPlaces + 2, "0"c))
        End If
    End Sub

    ''' <summary>
    ''' The digitized current limit comes from the current sense settings, which are edited on the
    ''' Current Sense page (lblLoopAImaxDigitizedEdit); this page holds no copy of them.
    ''' </summary>
    Private Sub Action_25_3A()
        ' The box is set to empty text here and is not filled from any register.
        txtLoopAImaxDigitized.Text = ""
    End Sub

    Private Sub Action_25_3B()
        txtLoopBImaxDigitized.Text = ""
    End Sub
#End Region

#Region "Custom Tab Control"
    ''' <summary>
    ''' DrawItem fires only when the tab control's DrawMode is an owner-draw mode, so the text here
    ''' replaces the default tab caption. The same handler draws the top-level tabs and the inner
    ''' tabs of both loops.
    ''' </summary>
    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles tbcTopLevel.DrawItem, tbcLoopA.DrawItem, tbcLoopB.DrawItem
        Dim _tabControl As TabControl = CType(sender, TabControl)
        Dim _tabFont As Font = _tabControl.Font
        Dim _brush As New SolidBrush(Color.Black)
        ' GetTabRect returns a Rectangle, which widens to RectangleF so the centred DrawString
        ' overload can use it.
        Dim _tabBounds As RectangleF = _tabControl.GetTabRect(e.Index)

        If _tabControl.SelectedIndex = e.Index Then
            ' Both branches build a new Font, so the Dispose at the end never disposes the tab
            ' control's own Font.
            _tabFont = New Font(_tabFont, FontStyle.Bold)
            _brush.Color = Color.Blue
        Else
            _tabFont = New Font(_tabFont, FontStyle.Regular)
        End If
        ' Tag is 1 when CheckErrors found an error on the page.
        If _tabControl.TabPages(e.Index).Tag > 0 Then
            ' Red overrides the selected page's blue, so a page with an error stays red even when
            ' it is selected.
            _brush.Color = Color.Red
        End If

        Dim _stringFlags As New StringFormat()
        _stringFlags.Alignment = StringAlignment.Center
        _stringFlags.LineAlignment = StringAlignment.Center
        e.Graphics.DrawString(_tabControl.TabPages(e.Index).Text, _tabFont, _brush, _tabBounds, _stringFlags)
        ' The StringFormat, the brush and the font are all created in this method, so each is
        ' disposed once the text is drawn.
        _stringFlags.Dispose()
        _brush.Dispose()
        _tabFont.Dispose()
    End Sub
#End Region

#Region "Error Checking"
    ''' <summary>
    ''' The timer is stopped while the work runs and started again at the end, so ticks never
    ''' overlap. The four cases are checked in order: no device selected, marked errors, lost
    ''' communication while online, and everything valid.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrErrorProvider.Tick
        tmrErrorProvider.Stop()
        ' PopulateVoutComboBox reads the register values through these form-level copies.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ' For -1, every direct child of the form is disabled, and nested controls follow their
        ' parent's Enabled.
        If (SelectedDeviceIndex = -1) Then
            For Each ctl As Control In Me.Controls
                ctl.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() Then
            For Each ctl As Control In Me.Controls
                ctl.Enabled = True
            Next
            ' The controls are enabled first and btnWrite is then switched off. Reversing the two
            ' steps would leave Write enabled.
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            SetWarning(btnRefresh, Nothing)
        ElseIf OnLineMode = True And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = GlobalEnums.i2cErrorCodes.Disconnected Then
            For Each ctl As Control In Me.Controls
                ctl.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            ' Refresh is disabled as well, because reading the registers would need the lost link.
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            For Each ctl As Control In Me.Controls
                ctl.Enabled = True
            Next
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If

        ' The repaint makes DrawItem pick up the Tags just set, so page colours follow errors
        ' without waiting for a click.
        tbcTopLevel.Refresh()
        tbcLoopA.Refresh()
        tbcLoopB.Refresh()
        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' This returns True if any control under the top-level pages has ErrorProvider1 text. Warnings
    ''' and errWriteButton are not counted. It also recomputes every page Tag as it goes.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim tabError As Boolean = False
        Dim formError As Boolean = False

        For Each tab As TabPage In tbcTopLevel.TabPages
            ' Tags are reset on every pass, so a page turns back to black once its errors are
            ' cleared.
            tab.Tag = 0
            For Each ctl As Control In tab.Controls
                CheckErrors(ctl, formError, tabError)
                If tabError Then
                    tab.Tag = 1
                End If
                ' The flag is cleared for each control, but a Tag already set to 1 stays set for
                ' the rest of the pass.
                tabError = False
            Next
        Next
        Return formError
    End Function

    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        ' GetType is compared by exact type, so a subclass of TabControl, GroupBox or Panel, such
        ' as FlowLayoutPanel, goes to Case Else and its children are not searched.
        Select Case controlItem.GetType()
            Case GetType(TabControl)
                For Each tmpTabPage As TabPage In CType(controlItem, TabControl).TabPages
                    ' Each inner page gets its own flag, so inner pages are coloured
                    ' independently, and any inner error also marks the outer page through
                    ' tabError.
                    Dim tmpTabError As Boolean = False
                    tmpTabPage.Tag = 0
                    For Each ctl As Control In tmpTabPage.Controls
                        CheckErrors(ctl, formError, tmpTabError)
                    Next
                    If tmpTabError Then
                        tmpTabPage.Tag = 1
                        tabError = True
                    End If
                Next
            Case GetType(GroupBox), GetType(Panel)
                For Each ctl As Control In controlItem.Controls
                    CheckErrors(ctl, formError, tabError)
                Next
            Case Else
                ' A control reached here is checked as one unit; a NumericUpDown's own child
                ' controls are not searched.
                If ErrorProvider1.GetError(controlItem).Length > 0 Then
                    tabError = True
                    formError = True
                End If
        End Select
    End Sub
#End Region

#Region "Error Provider"
    ''' <summary>
    ''' The walk recurses depth-first, so every descendant gets 5 pixels of padding and a
    ''' middle-right icon, not only the direct children.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each ctl As Control In controls
            Provider.SetIconPadding(ctl, 5)
            Provider.SetIconAlignment(ctl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctl.Controls)
        Next
    End Sub

    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub

    ''' <summary>
    ''' Warnings go to a separate provider, so CheckErrors, which reads only ErrorProvider1, does
    ''' not treat them as errors; passing Nothing clears one.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(sender, warningString)
    End Sub
#End Region

#Region "Control Dictionary Building"
    ''' <summary>
    ''' Key: control name; value: the register that RefreshForm and UpdateRegisters read and write
    ''' for it. The response combo boxes work on the shutdown masks directly and have no entry.
    ''' </summary>
    Private Sub BuildControlDictionary()
        ' A new dictionary is made on each call, so calling this again replaces the table. Add
        ' throws on a duplicate key, so every control name below must be different.
        ControlDictionary = New Dictionary(Of String, RegisterClass)
        ControlDictionary.Add(txtLoopAVout.Name, SierraB.LP0_SV_OUTP_VOLT)
        ControlDictionary.Add(nudLoopAVidCode.Name, SierraB.LP0_VID_SETTING_I2C)
        ControlDictionary.Add(nudLoopAOffset.Name, SierraB.LP0_OFFSET_I2C)
        ControlDictionary.Add(cboLoopAVidTable.Name, SierraB.LP0_VID_TABLE)
        ControlDictionary.Add(cboLoopAVboot.Name, SierraB.LP0_VBOOT)
        ControlDictionary.Add(nudLoopALoadlineSlope.Name, SierraB.LP0_KAVP)
        ControlDictionary.Add(nudLoopALoadlineOffset.Name, SierraB.LP0_VOUT_TRIM_PMB)
        ControlDictionary.Add(cboLoopASlowSR.Name, SierraB.LP0_DVID_SR_SLOW_SEL)
        ControlDictionary.Add(nudLoopAFastSR.Name, SierraB.LP0_DVID_SR_FAST)
        ControlDictionary.Add(chkLoopAFixedOovpThr.Name, SierraB.LP0_OOVP_FIXED_EN)
        ControlDictionary.Add(cboLoopAFixedOovpThr.Name, SierraB.LP0_OOVP_FIXED_THR)
        ControlDictionary.Add(chkLoopATrackingOovpThr.Name, SierraB.LP0_OOVP_TRACK_EN)
        ControlDictionary.Add(cboLoopATrackingOovpThr.Name, SierraB.LP0_OOVP_TRACK_THR)
        ControlDictionary.Add(chkLoopAFixedOuvpThr.Name, SierraB.LP0_OUVP_FIXED_EN)
        ControlDictionary.Add(cboLoopAFixedOuvpThr.Name, SierraB.LP0_OUVP_FIXED_THR)
        ControlDictionary.Add(chkLoopATrackingOuvpThr.Name, SierraB.LP0_OUVP_TRACK_EN)
        ControlDictionary.Add(cboLoopATrackingOuvpThr.Name, SierraB.LP0_OUVP_TRACK_THR)
        ControlDictionary.Add(nudLoopAInstOcpThr.Name, SierraB.LP0_OCP_IPH_FSW_PS0_AUTO)
        ControlDictionary.Add(nudLoopAAvgOcpThr.Name, SierraB.LP0_OCP_IPH_AVG_DELTA_PS0_AUTO)
        ControlDictionary.Add(nudLoopAOcWarningThr.Name, SierraB.LP0_OCP_IPH_WARN_DELTA_PS0_AUTO)
        ControlDictionary.Add(cboLoopAAssertionFilter.Name, SierraB.LP0_OCWARN_FSW_NCOUNT)
        ControlDictionary.Add(cboLoopAAssertionMinOnTime.Name, SierraB.LP0_OCWARN_MIN_ON_TIME)
        ControlDictionary.Add(chkLoopANclThr.Name, SierraB.LP0_NCL_EN)
        ControlDictionary.Add(nudLoopANclThreshold.Name, SierraB.LP0_NCL_ILIMIT)
        ControlDictionary.Add(cboLoopANclMinHiZ.Name, SierraB.LP0_NCL_TMIN)
        ControlDictionary.Add(cboLoopAP2CLThr.Name, SierraB.LP0_PCL_LIM_UPPER)
        ControlDictionary.Add(txtLoopAP2clInductance.Name, SierraB.LP0_L_DIV_TCLK)
        ControlDictionary.Add(nudLoopAPhaseFaultThreshold.Name, SierraB.LP0_PH_FAULT_DI)

        ControlDictionary.Add(txtLoopBVout.Name, SierraB.LP1_SV_OUTP_VOLT)
        ControlDictionary.Add(nudLoopBVidCode.Name, SierraB.LP1_VID_SETTING_I2C)
        ControlDictionary.Add(nudLoopBOffset.Name, SierraB.LP1_OFFSET_I2C)
        ControlDictionary.Add(cboLoopBVidTable.Name, SierraB.LP1_VID_TABLE)
        ControlDictionary.Add(cboLoopBVboot.Name, SierraB.LP1_VBOOT)
        ControlDictionary.Add(nudLoopBLoadlineSlope.Name, SierraB.LP1_KAVP)
        ControlDictionary.Add(nudLoopBLoadlineOffset.Name, SierraB.LP1_VOUT_TRIM_PMB)
        ControlDictionary.Add(cboLoopBSlowSR.Name, SierraB.LP1_DVID_SR_SLOW_SEL)
        ControlDictionary.Add(nudLoopBFastSR.Name, SierraB.LP1_DVID_SR_FAST)
        ControlDictionary.Add(chkLoopBFixedOovpThr.Name, SierraB.LP1_OOVP_FIXED_EN)
        ControlDictionary.Add(cboLoopBFixedOovpThr.Name, SierraB.LP1_OOVP_FIXED_THR)
        ControlDictionary.Add(chkLoopBTrackingOovpThr.Name, SierraB.LP1_OOVP_TRACK_EN)
        ControlDictionary.Add(cboLoopBTrackingOovpThr.Name, SierraB.LP1_OOVP_TRACK_THR)
        ControlDictionary.Add(chkLoopBFixedOuvpThr.Name, SierraB.LP1_OUVP_FIXED_EN)
        ControlDictionary.Add(cboLoopBFixedOuvpThr.Name, SierraB.LP1_OUVP_FIXED_THR)
        ControlDictionary.Add(chkLoopBTrackingOuvpThr.Name, SierraB.LP1_OUVP_TRACK_EN)
        ControlDictionary.Add(cboLoopBTrackingOuvpThr.Name, SierraB.LP1_OUVP_TRACK_THR)
        ControlDictionary.Add(nudLoopBInstOcpThr.Name, SierraB.LP1_OCP_IPH_FSW_PS0_AUTO)
        ControlDictionary.Add(nudLoopBAvgOcpThr.Name, SierraB.LP1_OCP_IPH_AVG_DELTA_PS0_AUTO)
        ControlDictionary.Add(nudLoopBOcWarningThr.Name, SierraB.LP1_OCP_IPH_WARN_DELTA_PS0_AUTO)
        ControlDictionary.Add(cboLoopBAssertionFilter.Name, SierraB.LP1_OCWARN_FSW_NCOUNT)
        ControlDictionary.Add(cboLoopBAssertioninOnTime.Name, SierraB.LP1_OCWARN_MIN_ON_TIME)
        ControlDictionary.Add(chkLoopBNclThr.Name, SierraB.LP1_NCL_EN)
        ControlDictionary.Add(nudLoopBNclThreshold.Name, SierraB.LP1_NCL_ILIMIT)
        ControlDictionary.Add(cboLoopBMinHiZNCP.Name, SierraB.LP1_NCL_TMIN)
        ControlDictionary.Add(cboLoopBP2clThr.Name, SierraB.LP1_PCL_LIM_UPPER)
        ControlDictionary.Add(txtLoopBP2clInductance.Name, SierraB.LP1_L_DIV_TCLK)
        ControlDictionary.Add(nudLoopBPhaseFaultThreshold.Name, SierraB.LP1_PH_FAULT_DI)
    End Sub
#End Region

#Region "VOUT ComboBox"
    ''' <summary>
    ''' Fills a Vboot list for the given VID table so that the list position is the VID code, as in
    ''' SierraBSVID, and selects the code the control's register holds.
    ''' </summary>
    Private Sub PopulateVoutComboBox(ByRef controlItem As Control, ByVal vidTableValue As Integer)
        ' The type is compared by exact type, so a subclass of ComboBox or TextBox falls through
        ' to the message box branch.
        If controlItem.GetType() Is GetType(ComboBox) Then
            Dim tempCombobox As ComboBox
            Dim tempRegisterValue As Integer
            Dim temp_Control As RegisterClass
            tempCombobox = controlItem

            ' Item throws KeyNotFoundException for a name that BuildControlDictionary did not add,
            ' so only mapped controls such as cboLoopAVboot or txtLoopAVout can be passed in.
            temp_Control = ControlDictionary.Item(tempCombobox.Name)
            tempRegisterValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, temp_Control)

            ' Clearing drops the previous table's items and sets SelectedIndex to -1 before the
            ' new list is built.
            tempCombobox.Items.Clear()

            Select Case vidTableValue
                Case 0
                    tempCombobox.Items.Add("0.000")
                    For i = 1 To 255
                        ' Item i for i from 1 to 255 is 0.5 + 0.01 × (i − 1), so item 1 is 0.500
                        ' and item 255 is 3.040. Item 0 is a fixed "0.000", so the list position
                        ' equals the register code and SelectedIndex can be set straight from the
                        ' register value.
                        tempCombobox.Items.Add(Format(0.5 + (0.01 * (i - 1)), "0.000"))
                    Next
                    ' Any register value above 255 has no item. The box is then blanked and
                    ' flagged instead of being given an index that would throw.
                    If tempRegisterValue > tempCombobox.Items.Count - 1 Then
                        tempCombobox.SelectedIndex = -1
                        SetError(tempCombobox, "Please select a valid value.")
                        tempCombobox.Text = ""
                    Else
                        ' Each list has 256 items, indexes 0 to 255, so any register value up to
                        ' 255 selects the item whose index is that code.
                        tempCombobox.SelectedIndex = tempRegisterValue
                    End If

                Case 1
                    tempCombobox.Items.Add("0.000")
                    For i = 1 To 255
                        ' In the 5mV table, item i is 0.25 + 0.005 × (i − 1), so item 1 is 0.250
                        ' and item 255 is 1.520.
                        tempCombobox.Items.Add(Format(0.25 + (0.005 * (i - 1)), "0.000"))
                    Next
                    ' This is the same bound as in table 0: with 256 items, only codes up to 255
                    ' have an entry.
                    If tempRegisterValue > tempCombobox.Items.Count - 1 Then
                        tempCombobox.SelectedIndex = -1
                        SetError(tempCombobox, "Please select a valid value.")
                        tempCombobox.Text = ""
                    Else
                        tempCombobox.SelectedIndex = tempRegisterValue
                    End If

                Case 3
                    tempCombobox.Items.Add("0.000")
                    For i = 1 To 255
                        ' Callers pass 3 for the third table entry. Here item i is 0.2 + 0.01 × (i
                        ' − 1), so item 1 is 0.200 and item 255 is 2.740.
                        tempCombobox.Items.Add(Format(0.2 + (0.01 * (i - 1)), "0.000"))
                    Next
                    If tempRegisterValue > tempCombobox.Items.Count - 1 Then
                        tempCombobox.SelectedIndex = -1
                        SetError(tempCombobox, "Please select a valid value.")
                        tempCombobox.Text = ""
                    Else
                        tempCombobox.SelectedIndex = tempRegisterValue
                    End If

                ' Callers never pass 2, because they map table 2 to 3. A direct call with 2
                ' empties the box and clears its error. Any other unknown value empties the box
                ' and sets the error text.
                Case Else
                    tempCombobox.Items.Clear()
                    tempCombobox.SelectedIndex = -1
                    Dim tempString As String = ""
                    If vidTableValue <> 2 Then
                        tempString = "Please select a valid value"
                    End If
                    ' An empty string clears the box's error icon.
                    SetError(tempCombobox, tempString)
            End Select

        ElseIf controlItem.GetType() Is GetType(TextBox) Then
            ' A text box has no list, so the voltage is worked out directly from the register code
            ' with the same table formulas.
            Dim tempTextBox As TextBox
            Dim tempRegisterValue As Integer
            Dim temp_Control As RegisterClass
            tempTextBox = controlItem
            temp_Control = ControlDictionary.Item(tempTextBox.Name)
            tempRegisterValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, temp_Control)
            Select Case vidTableValue
                Case 0
                    ' Code 0 shows "0.000" in every table, matching item 0 of the combo box lists.
                    If tempRegisterValue = 0 Then
                        tempTextBox.Text = "0.000"
                    Else
                        ' This must use the same formula as the matching combo box list, or a text
                        ' box would show a different voltage from a combo box for the same code.
                        ' For example, code 11 in table 0 gives 0.600.
                        tempTextBox.Text = Format(0.5 + (0.01 * (tempRegisterValue - 1)), "0.000")
                    End If
                Case 1
                    If tempRegisterValue = 0 Then
                        tempTextBox.Text = "0.000"
                    Else

                        ' For example, code 11 in table 1 gives 0.25 + 0.005 × 10 = 0.300.
                        tempTextBox.Text = Format(0.25 + (0.005 * (tempRegisterValue - 1)), "0.000")
                    End If
                Case 3
                    If tempRegisterValue = 0 Then
                        tempTextBox.Text = "0.000"
                    Else
                        ' For example, code 11 in table 3 gives 0.2 + 0.01 × 10 = 0.300.
                        tempTextBox.Text = Format(0.2 + (0.01 * (tempRegisterValue - 1)), "0.000")
                    End If
                Case Else
                    ' Unknown tables, table 2 included, show "N/A", and unlike the combo box
                    ' branch no error is set.
                    tempTextBox.Text = "N/A"
            End Select

        Else
            ' Any control other than a ComboBox or TextBox is reported and left unfilled.
            MsgBox("PopulateVoutComboBox has been called with an invalid Control Type.")
        End If

    End Sub
#End Region

End Class
