' Provides a settings window that maps on-screen controls to device registers and flags invalid
' input, for two loops plus general, miscellaneous and address settings. BuildControlDictionary
' links each control's Name to a register object in Tahoe, and several controls can share one
' register. Combo box handlers put error text on ErrorProvider1 and mark the write button with an
' asterisk. A repeating timer copies the selected group and device from GlobalVariables, runs
' CheckErrors to tag tab pages, enables or disables the write and refresh buttons, and repaints
' the tabs. The owner-drawn tab headers read those tags to draw red text, and closing the window
' only hides it, so one instance keeps its state between showings.
Partial Public Class TahoeSVID
    Inherits System.Windows.Forms.Form

#Region "Class Variables"
    ''' <summary>
    ''' Copied from GlobalVariables on every timer tick; -1 means no device is selected, and the
    ''' form then never indexes Board with it.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0
    ''' <summary>
    ''' Keyed by control Name, so renaming a control in the designer changes its key. Add throws on
    ''' a duplicate key, and this dictionary is never cleared here.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' While False, the combo box handlers do nothing, so selections made while the form is being
    ''' filled raise no error and leave the write button text alone.
    ''' </summary>
    Private FormLoaded As Boolean = False

#End Region

#Region "Form Methods"

    ''' <summary>
    ''' A close started by the user or by code is cancelled and the form is only hidden, so the
    ''' instance and its control values survive. Windows shutdown, Application.Exit and owner-form
    ''' closing are left uncancelled so the program can still end.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Registers are updated first, and only then is the main form told that "Tahoe" changed, so it
    ''' is notified after the write has been attempted.
    ''' </summary>
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        UpdateRegisters()
        frmMain.NotifyPropertyChanged("Tahoe")
    End Sub
    ''' <summary>
    ''' Reloading discards pending edits, so the asterisk added by the combo handlers and any error
    ''' on the write button are cleared afterwards.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' Owner-draws the headers of the top-level tab control and both loop tab controls: the
    ''' selected tab is bold blue and others regular black. A Tag above 0, set by CheckErrors, turns
    ''' the text red even on the selected tab.
    ''' </summary>
    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem, tbcLoopA.DrawItem, tbcLoopB.DrawItem
        Dim tc As TabControl = CType(sender, TabControl)
        Dim g As Graphics = e.Graphics
        Dim fnt As Font = tc.Font
        Dim textBrush As SolidBrush = New SolidBrush(Color.Black)
        Dim rec As RectangleF = tc.GetTabRect(e.Index)
        If tc.SelectedIndex = e.Index Then
            ' A new Font is always built in both branches, so the Dispose at the end frees only
            ' this copy and never the tab control's own Font.
            fnt = New Font(fnt, FontStyle.Bold)
            textBrush.Color = Color.Blue
        Else
            fnt = New Font(fnt, FontStyle.Regular)
        End If
        If tc.TabPages.Item(e.Index).Tag > 0 Then
            textBrush.Color = Color.Red
        End If
        Dim sf As StringFormat = New StringFormat()
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        g.DrawString(tc.TabPages(e.Index).Text, fnt, textBrush, rec, sf)
        sf.Dispose()
        textBrush.Dispose()
        fnt.Dispose()
    End Sub

    ''' <summary>
    ''' Stops the timer while the tick runs and starts it again at the end, so ticks do not pile up
    ''' behind slow work and the interval counts from the end of this pass.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        tmrErrorProvider.Stop()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then
            ' In 8-bit mode the stored address is doubled before display: 0x2A shows as 0x54.
            ' PadLeft keeps two digits, so 0x5 shows as 0x05.
            If Use8BitAddress Then
                Me.Text = "Intel SVID - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Intel SVID - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")

            End If
        End If

        ' The branches are checked in priority order: no device disables every top-level control;
        ' any input error leaves Refresh on but Write off; lost communication while online
        ' disables both; otherwise everything is enabled and both warnings clear. Only direct
        ' children of the form are toggled here.
        If SelectedDeviceIndex = -1 Then
            Dim o As Control
            For Each o In Controls
                o.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() Then
            Dim o As Control
            For Each o In Controls
                o.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)
        ElseIf OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
            Dim o As Control
            For Each o In Controls
                o.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            Dim o As Control
            For Each o In Controls
                o.Enabled = True
            Next
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If

        ' Repaints the tab headers so the Tag values just set by CheckErrors show up as red text.
        tbcTopLevel.Refresh()

        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' Returns True if any control under any top-level tab page has text on ErrorProvider1.
    ''' Warnings on WarningProvider are never counted. Every page's Tag is reset to 0 first, so tabs
    ''' lose their red marking once their errors are cleared.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim FormError As Boolean = False
        Dim TabError As Boolean = False
        Dim t As TabPage
        For Each t In tbcTopLevel.TabPages
            t.Tag = 0  'Tag=1 means the tab is bold and red to indicate an error or warning
            For Each o In t.Controls
                CheckErrors(o, FormError, TabError)
                If TabError Then
                    t.Tag = 1
                End If
                ' TabError is passed ByRef into the recursive overload and must be reset after
                ' each direct child, or one bad control would leave the flag set while later
                ' children are checked. The page's Tag already records the result.
                TabError = False
            Next
        Next
        Return FormError
    End Function
    ''' <summary>
    ''' Recurses through nested tab controls and group boxes. GetType is compared for an exact type,
    ''' so a subclass of TabControl or GroupBox, or a Panel, is not descended into; only its own
    ''' error text is checked. For example, an error on a control inside a page of tbcLoopA sets
    ''' that page's Tag to 1 and, through tabError, the enclosing top-level page's Tag to 1, so both
    ''' headers draw red.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        If controlItem.GetType = GetType(TabControl) Then
            Dim TC As TabControl = CType(controlItem, TabControl)
            For Each t As TabPage In TC.TabPages
                ' Each nested page gets its own flag so one page's error does not mark its sibling
                ' pages. A flagged page then passes the error up to its parent tab through
                ' tabError.
                Dim TP As Boolean = False
                t.Tag = 0 'Tag=1 means the tab is bold and red to indicate an error or warning
                For Each l As Control In t.Controls
                    CheckErrors(l, formError, TP)
                Next
                If TP Then
                    t.Tag = 1
                    tabError = True
                End If
            Next
        ElseIf controlItem.GetType = GetType(GroupBox) Then
            Dim gb As GroupBox = CType(controlItem, GroupBox)
            For Each c As Control In gb.Controls
                CheckErrors(c, formError, tabError)
            Next
        Else
            If ErrorProvider1.GetError(controlItem).Length > 0 Then
                tabError = True
                formError = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Walks the whole control tree depth-first, placing the provider's icon 5 pixels to the right
    ''' of each control at every nesting level.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As System.Windows.Forms.Control.ControlCollection)
        For Each ctl As Control In controls
            Provider.SetIconPadding(ctl, 5)
            Provider.SetIconAlignment(ctl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctl.Controls)
        Next
    End Sub

    ''' <summary>
    ''' Clears both error and warning text on the control. When clearChildren is True it also clears
    ''' every descendant. DoEvents runs once per control visited, so the UI stays responsive on
    ''' large trees, but other queued events can run in the middle of the clear.
    ''' </summary>
    Private Sub ClearMessages(ByRef targetControl As Control, Optional ByVal clearChildren As Boolean = False)
        SetError(targetControl, "")
        SetWarning(targetControl, "")
        Application.DoEvents()
        If clearChildren = True AndAlso targetControl.HasChildren Then
            For Each c As Control In targetControl.Controls
                ClearMessages(c, clearChildren)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Appends every non-empty error message from the provider to the caller's list, depth-first
    ''' with each parent before its children. Duplicate messages are kept, and the list is never
    ''' cleared here.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As System.Windows.Forms.Control.ControlCollection, ByVal errors As List(Of String))
        Dim sError As String
        For Each ctrl As Control In controls
            ' Also record the error message from the ErrorProvider (i.e. from input validation)
            sError = provider.GetError(ctrl)
            If (sError.Length > 0) Then
                errors.Add(sError)
            End If
            ' Descend recursively so we don't miss any nested controls
            ErrorProviderErrorsList(provider, ctrl.Controls, errors)
        Next
    End Sub
#End Region

#Region "Error Provider"
    ''' <summary>
    ''' These wrappers cast sender to Control, so passing anything else throws InvalidCastException.
    ''' Passing an empty string or Nothing removes the icon for that control.
    ''' </summary>
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(CType(sender, Control))
    End Function
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(CType(sender, Control), errorString)
    End Sub
    ''' <summary>
    ''' Warnings use a separate provider, so CheckErrors, which reads only ErrorProvider1, never
    ''' counts them as errors.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(CType(sender, Control), warningString)
    End Sub
#End Region

    ''' <summary>
    ''' LoopNumber defaults to 0, which opens the first top-level tab.
    ''' </summary>
    Public Sub New(Optional ByVal LoopNumber As Integer = 0)
        InitializeComponent()
        SetTopLevelTab(LoopNumber)
    End Sub
    ''' <summary>
    ''' For LoopNumber 0 or 1 the matching loop's tab control is also switched to its second page
    ''' (index 1). Any other value changes only the top-level tab.
    ''' </summary>
    Public Sub SetTopLevelTab(ByVal LoopNumber As Integer)
        tbcTopLevel.SelectedIndex = LoopNumber
        If LoopNumber = 0 Then
            tbcLoopA.SelectedIndex = 1
        ElseIf LoopNumber = 1 Then
            tbcLoopB.SelectedIndex = 1
        End If
    End Sub

    ''' <summary>
    ''' Several controls map to one register, such as the DEC and HEX text boxes of a reading, or
    ''' the Bit0 and Bit1 combos of a multi-VR config register. Tahoe.PIN_MAX is shared by the loop
    ''' A, loop B and general input power controls. txtLoopASRSlowDEC and cboLoopAI2CSRSlow both map
    ''' to LP0_DVID_SR_SLOW_SEL.
    ''' </summary>
    Private Sub BuildControlDictionary()
        '----------------------------------------------------
        ' Loop 0 Status Registers
        '----------------------------------------------------
        'LP0_STAT2
        ControlDictionary.Add(picLoopADataFrameError.Name, Tahoe.LP0_STAT2)
        ControlDictionary.Add(picLoopAParityError.Name, Tahoe.LP0_STAT2)
        'LP0_STAT1
        ControlDictionary.Add(picLoopAICCMaxError.Name, Tahoe.LP0_STAT1)
        ControlDictionary.Add(picLoopAThermalAlert.Name, Tahoe.LP0_STAT1)
        ControlDictionary.Add(picLoopAVRSettled.Name, Tahoe.LP0_STAT1)

        'POWER READINGS
        '--------SET ADDRESS--------
        ControlDictionary.Add(txtLoopASVIDAddress.Name, Tahoe.LP0_XV_SVADDR)
        ControlDictionary.Add(txtLoopATemperatureDEC.Name, Tahoe.LP0_SV_TEMP)
        ControlDictionary.Add(txtLoopATemperatureHEX.Name, Tahoe.LP0_SV_TEMP)
        ControlDictionary.Add(txtLoopATemperatureZoneHEX.Name, Tahoe.LP0_TEMP_ZONE)
        ControlDictionary.Add(txtLoopAIoutDEC.Name, Tahoe.LP0_SV_OUTP_CURR)
        ControlDictionary.Add(txtLoopAIoutHEX.Name, Tahoe.LP0_SV_OUTP_CURR)
        ControlDictionary.Add(txtLoopAPinDEC.Name, Tahoe.LP0_SV_INP_POWER)
        ControlDictionary.Add(txtLoopAPinHex.Name, Tahoe.LP0_SV_INP_POWER)
        ControlDictionary.Add(txtLoopASRSlowDEC.Name, Tahoe.LP0_DVID_SR_SLOW_SEL)
        ControlDictionary.Add(txtLoopAEnableToSVIDReadyDEC.Name, Tahoe.LP0_EN_TO_SVID_RDY_LATENCY)


        '----------------------------------------------------
        ' Loop 0 Configuration Registers
        '----------------------------------------------------
        ControlDictionary.Add(nudLoopASRFast.Name, Tahoe.LP0_DVID_SR_FAST)
        ControlDictionary.Add(cboLoopASRSlow.Name, Tahoe.LP0_SR_SLOW_SEL_OTP)
        ControlDictionary.Add(nudLoopAICCMax.Name, Tahoe.LP0_ICC_MAX)
        ControlDictionary.Add(nudLoopATempMax.Name, Tahoe.LP0_TMAX)
        ControlDictionary.Add(nudLoopATolerance.Name, Tahoe.LP0_VR_TOL)
        ControlDictionary.Add(cboLoopAVboot.Name, Tahoe.LP0_VBOOT)
        ControlDictionary.Add(cboLoopAVoutMax.Name, Tahoe.LP0_VOUT_MAX_OTP)
        ControlDictionary.Add(txtLoopALoadlineSlope.Name, Tahoe.LP0_KAVP)
        ControlDictionary.Add(nudLoopAMaxInputPower.Name, Tahoe.PIN_MAX)

        ControlDictionary.Add(cboLoopAProtocolID.Name, Tahoe.LP0_PROT_ID)
        ControlDictionary.Add(cboLoopADefaultMultiVRConfigBit0.Name, Tahoe.LP0_MULT_VR_CONF_OTP)
        ControlDictionary.Add(cboLoopADefaultMultiVRConfigBit1.Name, Tahoe.LP0_MULT_VR_CONF_OTP)
        ControlDictionary.Add(cboLoopAVIDTable.Name, Tahoe.LP0_VID_TABLE)
        ControlDictionary.Add(cboLoopAAllCallSelection.Name, Tahoe.LP0_ALLCALL_SEL)
        ControlDictionary.Add(cboLoopASVIDIoutReportScaling.Name, Tahoe.LP0_ICUR_SCALE)
        ControlDictionary.Add(chkLoopARejectVIDOverVoutMax.Name, Tahoe.LP0_VID_VMAX_REJECT_EN)

        ControlDictionary.Add(txtLoopAI2CVID.Name, Tahoe.LP0_VID_SETTING)
        ControlDictionary.Add(cboLoopAI2CSRSlow.Name, Tahoe.LP0_DVID_SR_SLOW_SEL)
        ControlDictionary.Add(cboLoopAI2CVoutMax.Name, Tahoe.LP0_VOUT_MAX)

        ControlDictionary.Add(cboLoopAI2CPowerState.Name, Tahoe.LP0_PWR_STATE)
        ControlDictionary.Add(nudLoopAI2CVIDOffset.Name, Tahoe.LP0_OFFSET)
        ControlDictionary.Add(nudLoopAI2CPinAlert.Name, Tahoe.LP0_PIN_ALERT_THR)
        ControlDictionary.Add(cboLoopAI2CWP0.Name, Tahoe.LP0_WP0)
        ControlDictionary.Add(cboLoopAI2CWP1.Name, Tahoe.LP0_WP1)
        ControlDictionary.Add(cboLoopAI2CWP2.Name, Tahoe.LP0_WP2)
        ControlDictionary.Add(cboLoopAI2CWP3.Name, Tahoe.LP0_WP3)
        ControlDictionary.Add(cboLoopAI2CWP4.Name, Tahoe.LP0_WP4)
        ControlDictionary.Add(cboLoopAI2CIVID1VID.Name, Tahoe.LP0_IVID1_VID)
        ControlDictionary.Add(nudLoopAI2CIVID1I.Name, Tahoe.LP0_IVID1_CUR)
        ControlDictionary.Add(cboLoopAI2CIVID2VID.Name, Tahoe.LP0_IVID2_VID)
        ControlDictionary.Add(nudLoopAI2CIVID2I.Name, Tahoe.LP0_IVID2_CUR)
        ControlDictionary.Add(cboLoopAI2CIVID3VID.Name, Tahoe.LP0_IVID3_VID)
        ControlDictionary.Add(nudLoopAI2CIVID3I.Name, Tahoe.LP0_IVID3_CUR)
        ControlDictionary.Add(cboLoopAI2CMultiVRConfigBit0.Name, Tahoe.LP0_MULT_VR_CONF)
        ControlDictionary.Add(cboLoopAI2CMultiVRConfigBit1.Name, Tahoe.LP0_MULT_VR_CONF)


        '----------------------------------------------------
        ' Loop 1 Status Registers
        '----------------------------------------------------
        'LP1_STAT2
        ControlDictionary.Add(picLoopBDataFrameError.Name, Tahoe.LP1_STAT2)
        ControlDictionary.Add(picLoopBParityError.Name, Tahoe.LP1_STAT2)
        'LP1_STAT1
        ControlDictionary.Add(picLoopBICCMaxError.Name, Tahoe.LP1_STAT1)
        ControlDictionary.Add(picLoopBThermalAlert.Name, Tahoe.LP1_STAT1)
        ControlDictionary.Add(picLoopBVRSettled.Name, Tahoe.LP1_STAT1)

        'POWER READINGS
        '--------SET ADDRESS--------
        ControlDictionary.Add(txtLoopBSVIDAddress.Name, Tahoe.LP1_XV_SVADDR)
        ControlDictionary.Add(txtLoopBTemperatureDEC.Name, Tahoe.LP1_SV_TEMP)
        ControlDictionary.Add(txtLoopBTemperatureHEX.Name, Tahoe.LP1_SV_TEMP)
        ControlDictionary.Add(txtLoopBTemperatureZoneHEX.Name, Tahoe.LP1_TEMP_ZONE)
        ControlDictionary.Add(txtLoopBIoutDEC.Name, Tahoe.LP1_SV_OUTP_CURR)
        ControlDictionary.Add(txtLoopBIoutHEX.Name, Tahoe.LP1_SV_OUTP_CURR)
        ControlDictionary.Add(txtLoopBPinDEC.Name, Tahoe.LP1_SV_INP_POWER)
        ControlDictionary.Add(txtLoopBPinHEX.Name, Tahoe.LP1_SV_INP_POWER)
        ControlDictionary.Add(txtLoopBSRSlowDEC.Name, Tahoe.LP1_DVID_SR_SLOW_SEL)
        ControlDictionary.Add(txtLoopBEnableToSVIDReadyDEC.Name, Tahoe.LP1_EN_TO_SVID_RDY_LATENCY)

        '----------------------------------------------------
        ' Loop 1 Configuration Registers
        '----------------------------------------------------
        ControlDictionary.Add(nudLoopBSRFast.Name, Tahoe.LP1_DVID_SR_FAST)
        ControlDictionary.Add(cboLoopBSRSlow.Name, Tahoe.LP1_SR_SLOW_SEL_OTP)
        ControlDictionary.Add(nudLoopBICCMax.Name, Tahoe.LP1_ICC_MAX)
        ControlDictionary.Add(nudLoopBTempMax.Name, Tahoe.LP1_TMAX)
        ControlDictionary.Add(nudLoopBTolerance.Name, Tahoe.LP1_VR_TOL)
        ControlDictionary.Add(cboLoopBVboot.Name, Tahoe.LP1_VBOOT)
        ControlDictionary.Add(cboLoopBVoutMax.Name, Tahoe.LP1_VOUT_MAX_OTP)
        ControlDictionary.Add(txtLoopBLoadlineSlope.Name, Tahoe.LP1_KAVP)
        ControlDictionary.Add(nudLoopBMaxInputPower.Name, Tahoe.PIN_MAX)

        ControlDictionary.Add(cboLoopBProtocolID.Name, Tahoe.LP1_PROT_ID)
        ControlDictionary.Add(cboLoopBDefaultMultiVRConfigBit0.Name, Tahoe.LP1_MULT_VR_CONF_OTP)
        ControlDictionary.Add(cboLoopBDefaultMultiVRConfigBit1.Name, Tahoe.LP1_MULT_VR_CONF_OTP)
        ControlDictionary.Add(cboLoopBVIDTable.Name, Tahoe.LP1_VID_TABLE)
        ControlDictionary.Add(cboLoopBAllCallSelection.Name, Tahoe.LP1_ALLCALL_SEL)
        ControlDictionary.Add(cboLoopBSVIDIoutReportScaling.Name, Tahoe.LP1_ICUR_SCALE)
        ControlDictionary.Add(chkLoopBRejectVIDOverVoutMax.Name, Tahoe.LP1_VID_VMAX_REJECT_EN)

        ControlDictionary.Add(txtLoopBI2CVID.Name, Tahoe.LP1_VID_SETTING)
        ControlDictionary.Add(cboLoopBI2CSRSlow.Name, Tahoe.LP1_DVID_SR_SLOW_SEL)
        ControlDictionary.Add(cboLoopBI2CVoutMax.Name, Tahoe.LP1_VOUT_MAX)

        ControlDictionary.Add(cboLoopBI2CPowerState.Name, Tahoe.LP1_PWR_STATE)
        ControlDictionary.Add(nudLoopBI2CVIDOffset.Name, Tahoe.LP1_OFFSET)
        ControlDictionary.Add(nudLoopBI2CPinAlert.Name, Tahoe.LP1_PIN_ALERT_THR)
        ControlDictionary.Add(cboLoopBI2CWP0.Name, Tahoe.LP1_WP0)
        ControlDictionary.Add(cboLoopBI2CWP1.Name, Tahoe.LP1_WP1)
        ControlDictionary.Add(cboLoopBI2CWP2.Name, Tahoe.LP1_WP2)
        ControlDictionary.Add(cboLoopBI2CWP3.Name, Tahoe.LP1_WP3)
        ControlDictionary.Add(cboLoopBI2CWP4.Name, Tahoe.LP1_WP4)
        ControlDictionary.Add(cboLoopBI2CIVID1VID.Name, Tahoe.LP1_IVID1_VID)
        ControlDictionary.Add(nudLoopBI2CIVID1I.Name, Tahoe.LP1_IVID1_CUR)
        ControlDictionary.Add(cboLoopBI2CIVID2VID.Name, Tahoe.LP1_IVID2_VID)
        ControlDictionary.Add(nudLoopBI2CIVID2I.Name, Tahoe.LP1_IVID2_CUR)
        ControlDictionary.Add(cboLoopBI2CIVID3VID.Name, Tahoe.LP1_IVID3_VID)
        ControlDictionary.Add(nudLoopBI2CIVID3I.Name, Tahoe.LP1_IVID3_CUR)
        ControlDictionary.Add(cboLoopBI2CMultiVRConfigBit0.Name, Tahoe.LP1_MULT_VR_CONF)
        ControlDictionary.Add(cboLoopBI2CMultiVRConfigBit1.Name, Tahoe.LP1_MULT_VR_CONF)


        '----------------------------------------------------
        ' General Configuration Registers
        '----------------------------------------------------

        ControlDictionary.Add(cboVIDDACHigh.Name, Tahoe.VID_DAC_HIGH_EN)
        ControlDictionary.Add(cboAlertOnVboot.Name, Tahoe.MASK_VBOOT_ALERT_EN)
        ControlDictionary.Add(cboVRReadyInPS4.Name, Tahoe.PS4_RDY_MODE_SEL)
        ControlDictionary.Add(chkVbootWhenVADDRGND.Name, Tahoe.ALT_VBOOT_EN)

        '----------------------------------------------------
        ' MISC Info Registers
        '----------------------------------------------------

        ControlDictionary.Add(txtMiscProductID.Name, Tahoe.PROD_ID)
        ControlDictionary.Add(txtMiscProductRevision.Name, Tahoe.PROD_REV)
        ControlDictionary.Add(nudMiscDateCode.Name, Tahoe.PROD_DATE_CODE)
        ControlDictionary.Add(nudMiscLotCode.Name, Tahoe.LOT_CODE)
        ControlDictionary.Add(txtMiscCapability.Name, Tahoe.CAPABILITY)

        '--------------------------SVID------------------------------
        ControlDictionary.Add(cboLoopAAddressBase.Name, Tahoe.LP0_XV_VADDR_BASE)
        ControlDictionary.Add(cboLoopBAddressBase.Name, Tahoe.LP1_XV_VADDR_BASE)
        ControlDictionary.Add(cboInputPowerSensorSVIDAddress.Name, Tahoe.XV_SPS_ADDR1)
        ControlDictionary.Add(txtMaxInputPower.Name, Tahoe.PIN_MAX)
        ControlDictionary.Add(cboProtocolID.Name, Tahoe.LP3_PROT_ID)
        ControlDictionary.Add(cboAllCallSelection.Name, Tahoe.LP3_ALLCALL_SEL)
        ControlDictionary.Add(cboPowerState.Name, Tahoe.LP3_PWR_STATE)
        ControlDictionary.Add(nudPinAlert.Name, Tahoe.LP3_PIN_ALERT_THR)
    End Sub

    Private Sub cboLoopAI2CMultiVRConfigBit1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopAI2CMultiVRConfigBit1.SelectedIndexChanged

    End Sub


    ''' <summary>
    ''' One handler validates most combo boxes. An enabled combo with no selection gets "Select a
    ''' valid item", which the next timer tick detects through CheckErrors to disable Write and
    ''' redden the tab. A disabled combo is never flagged. The asterisk is added even when the
    ''' selection is invalid.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles _
            cboLoopAVoutMax.SelectedIndexChanged, cboLoopAVboot.SelectedIndexChanged, cboLoopASRSlow.SelectedIndexChanged, cboLoopADefaultMultiVRConfigBit1.SelectedIndexChanged, _
                    cboLoopADefaultMultiVRConfigBit0.SelectedIndexChanged, cboLoopAProtocolID.SelectedIndexChanged, cboLoopASVIDIoutReportScaling.SelectedIndexChanged, _
                    cboLoopAAllCallSelection.SelectedIndexChanged, cboLoopAI2CPowerState.SelectedIndexChanged, _
                  cboLoopAI2CVoutMax.SelectedIndexChanged, cboLoopAI2CSRSlow.SelectedIndexChanged, cboLoopAI2CIVID1VID.SelectedIndexChanged, cboLoopAI2CWP4.SelectedIndexChanged, _
                  cboLoopAI2CWP3.SelectedIndexChanged, cboLoopAI2CWP2.SelectedIndexChanged, cboLoopAI2CWP1.SelectedIndexChanged, cboLoopAI2CWP0.SelectedIndexChanged, _
                  cboLoopAI2CIVID3VID.SelectedIndexChanged, cboLoopAI2CIVID2VID.SelectedIndexChanged, cboLoopBSVIDIoutReportScaling.SelectedIndexChanged, _
                    cboLoopBAllCallSelection.SelectedIndexChanged, cboLoopBDefaultMultiVRConfigBit1.SelectedIndexChanged, cboLoopBDefaultMultiVRConfigBit0.SelectedIndexChanged, _
                    cboLoopBProtocolID.SelectedIndexChanged, cboLoopBVoutMax.SelectedIndexChanged, cboLoopBVboot.SelectedIndexChanged, cboLoopBSRSlow.SelectedIndexChanged, _
                    cboLoopBI2CIVID3VID.SelectedIndexChanged, cboLoopBI2CIVID2VID.SelectedIndexChanged, cboLoopBI2CIVID1VID.SelectedIndexChanged, cboLoopBI2CWP4.SelectedIndexChanged, _
                    cboLoopBI2CWP3.SelectedIndexChanged, cboLoopBI2CWP2.SelectedIndexChanged, cboLoopBI2CWP1.SelectedIndexChanged, cboLoopBI2CWP0.SelectedIndexChanged, _
                    cboLoopBI2CPowerState.SelectedIndexChanged, cboLoopBI2CVoutMax.SelectedIndexChanged, cboLoopBI2CSRSlow.SelectedIndexChanged, cboAlertOnVboot.SelectedIndexChanged, _
                    cboVIDDACHigh.SelectedIndexChanged, cboVRReadyInPS4.SelectedIndexChanged, cboProtocolID.SelectedIndexChanged, cboAllCallSelection.SelectedIndexChanged, _
                    cboPowerState.SelectedIndexChanged, cboLoopAI2CMultiVRConfigBit1.SelectedIndexChanged, cboLoopAI2CMultiVRConfigBit0.SelectedIndexChanged, _
                    cboLoopBI2CMultiVRConfigBit1.SelectedIndexChanged, cboLoopBI2CMultiVRConfigBit0.SelectedIndexChanged
        Dim s As System.Windows.Forms.ComboBox
        Dim errorMsg As String = ""
        If FormLoaded Then
            s = CType(sender, ComboBox)
            If (s.SelectedIndex = -1) And s.Enabled Then
                errorMsg = "Select a valid item"
            Else
                errorMsg = ""
            End If
            SetError(s, errorMsg)
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    ''' <summary>
    ''' Unlike the shared handler, this one ignores Enabled, so an empty selection is flagged even
    ''' when the combo is disabled. Action_6_4 runs only for a real selection. Index 0 hides the
    ''' address grid, and any other index, including -1, shows it.
    ''' </summary>
    Private Sub cboSVIDAddressSetting_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSVIDAddressSetting.SelectedIndexChanged
        Dim s As System.Windows.Forms.ComboBox
        Dim errorMsg As String = ""
        If FormLoaded Then
            s = CType(sender, ComboBox)
            If (s.SelectedIndex = -1) Then
                errorMsg = "Select a valid item"
            Else
                Action_6_4()
                errorMsg = ""
            End If
            If s.SelectedIndex = 0 Then
                dgvSvidAddress.Visible = False
            Else
                dgvSvidAddress.Visible = True
            End If
            SetError(s, errorMsg)
            btnWrite.Text = "Write to device*"
        End If
    End Sub

End Class
