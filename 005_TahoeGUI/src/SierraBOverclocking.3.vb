' Edits a device's overclocking register fields for two loops, A and B, and writes them back to
' the device. On load it maps each editing control's name to a SierraB register identifier in
' ControlDictionary, calls RefreshForm, and starts a timer whose tick recomputes the window title,
' which controls are enabled, and the warning icons. Change handlers set per-control errors
' through ErrorProvider1 and append an asterisk to the write button's text to show unsaved edits.
' CheckErrors walks the tab pages, and the owner-drawn tab headers turn red wherever it finds an
' error. Closing the window only hides it, except during system shutdown, an application exit or
' the owner closing.
Partial Public Class SierraBOverclocking
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

#Region "Main Form Tasks"


    ''' <summary>
    ''' Refreshes only after Load has finished, because Load already calls RefreshForm and sets
    ''' FormLoaded last; showing the hidden form again re-reads the values.
    ''' </summary>
    Private Sub SierraBOnOffSettings_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible And FormLoaded Then
            Me.RefreshForm()
        End If
    End Sub

    Private Sub SierraB_Power_State_Transition_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both providers are padded across every control under ErrorProvider1's container,
        ' recursively, so error and warning icons sit at the same offset.
        setIconPadding(ErrorProvider1, Me.ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, Me.ErrorProvider1.ContainerControl.Controls)
        ' The write button has its own provider with a tighter 5-pixel padding, separate from the
        ' field-level icons.
        errWriteButton.SetIconPadding(btnWrite, 5)

        ' Owner drawing lets TabControl_DrawItem colour each tab header by its error state.
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed

        ' FormLoaded is set only after the control map is built and RefreshForm has run, so the
        ' FormLoaded-guarded value handlers ignore changes that happen while the form loads.
        BuildControlDictionary()
        RefreshForm()
        Me.tmrErrorProvider.Start()
        FormLoaded = True


    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' &H2000000 is the Win32 WS_EX_COMPOSITED extended style, which paints the window and
            ' its children double-buffered to cut flicker during the frequent enable and repaint
            ' cycles.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' A close from the title bar or the user is cancelled and the form is only hidden, so its
        ' state survives and it can be shown again. Shutdown, Application.Exit and owner closing
        ' let the close proceed.
        If e.CloseReason <> CloseReason.WindowsShutDown And e.CloseReason <> CloseReason.ApplicationExitCall And e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        ' Hide runs whether or not the close was cancelled.
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        ' After the registers are written, the main form is told that the "SierraB" data changed
        ' so it can update its own view.
        UpdateRegisters()
        MainModule.frmMain.NotifyPropertyChanged("SierraB")
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Refreshing throws away unsaved edits, so the write-button error and the pending asterisk
        ' are removed as well.
        RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' The selected tab is drawn bold in blue and the others regular in black. Any tab whose Tag is
    ''' above 0, as set by CheckErrors, is drawn red whatever its selection, so a selected tab with
    ''' errors is bold red. The font, brush and format are created on each paint and disposed at the
    ''' end; the control's own font is not disposed, because f is replaced by a new Font first.
    ''' </summary>
    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem
        Dim tc As TabControl = DirectCast(sender, TabControl)
        Dim g As Graphics = e.Graphics
        Dim f As Font = tc.Font
        Dim sb As SolidBrush = New SolidBrush(Color.Black)
        Dim rf As RectangleF = tc.GetTabRect(e.Index)

        If (tc.SelectedIndex = e.Index) Then
            f = New Font(f, FontStyle.Bold)
            sb.Color = Color.Blue
        Else
            f = New Font(f, FontStyle.Regular)
        End If

        If tc.TabPages(e.Index).Tag > 0 Then
            sb.Color = Color.Red
        End If

        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center

        g.DrawString(tc.TabPages(e.Index).Text, f, sb, rf, sf)
        sf.Dispose()
        sb.Dispose()
        f.Dispose()
    End Sub

    ''' <summary>
    ''' The timer stops itself while it works and restarts at the end, so a slow tick cannot overlap
    ''' the next one. The selected indices are reloaded from GlobalVariables on every tick.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(sender As Object, e As EventArgs) Handles tmrErrorProvider.Tick
        tmrErrorProvider.Stop()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then
            ' In 8-bit mode the 7-bit address is doubled before display; for example, address &H05
            ' becomes 10 and shows as "0x0A". Hex output is padded to two digits.
            If GlobalVariables.Use8BitAddress Then
                Me.Text = "Overclocking - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
            Else
                Me.Text = "Overclocking - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
            End If
        End If

        ' States are checked in priority order: no device, then field errors, then lost
        ' communication in online mode, then normal. Only the no-device state disables every
        ' top-level control; the others re-enable all of them first and then restrict the two
        ' buttons.
        If SelectedDeviceIndex = -1 Then
            For Each ctl As Control In Me.Controls
                ctl.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() = True Then
            For Each ctl As Control In Me.Controls
                ctl.Enabled = True
            Next
            ' With errors present, writing is blocked but Refresh stays available so the user can
            ' discard the bad edits.
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)
        ElseIf GlobalVariables.OnLineMode = True And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
            For Each ctl As Control In Me.Controls  'enable all to be true first for once i2cOK is 0
                ctl.Enabled = True

            Next

            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

        Else
            For Each ctl As Control In Me.Controls 'enable btnWrite and btnRefresh when i2cOK=1
                ctl.Enabled = True
            Next
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If


        ' Forces the tab headers to repaint so their red state follows the Tag values CheckErrors
        ' just set.
        tbcTopLevel.Refresh()

        tmrErrorProvider.Start()
    End Sub
    ''' <summary>
    ''' Resets every top-level tab's Tag to 0, checks each control on it recursively, and sets the
    ''' Tag to 1 if any control reported an error. The per-control flag is cleared after each
    ''' control, but once a tab is marked it stays marked. The return value is True if an error was
    ''' found anywhere.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim Tab As TabPage
        Dim formHasError As Boolean = False
        Dim tabHasError As Boolean = False

        For Each Tab In tbcTopLevel.TabPages
            Tab.Tag = 0
            For Each controlItem As Control In Tab.Controls
                CheckErrors(controlItem, formHasError, tabHasError)
                If tabHasError = True Then
                    Tab.Tag = 1
                End If
                tabHasError = False
            Next
        Next

        Return formHasError
    End Function
    ''' <summary>
    ''' Matches the exact runtime type, so a class derived from Panel or GroupBox falls to Case Else
    ''' and its children are not searched. A nested TabControl keeps its own per-page flags and
    ''' passes any error up through tabError. GroupBox and Panel are searched only when enabled, so
    ''' errors inside a disabled container are ignored. A leaf control counts only if it is enabled
    ''' and has non-empty ErrorProvider1 text; warnings never count.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim Tab As TabControl
        Dim TabP As TabPage
        Dim GrpBx As GroupBox
        Dim Pnl As Panel
        Dim tabPageError As Boolean

        Select Case controlItem.GetType
            Case GetType(TabControl)
                Tab = CType(controlItem, TabControl)
                For Each TabP In Tab.TabPages
                    tabPageError = False
                    TabP.Tag = 0
                    For Each controlItem2 As Control In TabP.Controls
                        CheckErrors(controlItem2, formError, tabPageError)

                    Next
                    If tabPageError = True Then
                        TabP.Tag = 1
                        tabError = True
                    End If
                Next
            ' Reached only for a TabPage that is not inside a TabControl. It shares the caller's
            ' flag rather than keeping its own.
            Case GetType(TabPage)
                TabP = CType(controlItem, TabPage)
                For Each controlItem2 As Control In TabP.Controls
                    CheckErrors(controlItem2, formError, tabError)
                Next
            Case GetType(GroupBox)
                GrpBx = CType(controlItem, GroupBox)
                If controlItem.Enabled = True Then
                    For Each controlItem2 As Control In GrpBx.Controls
                        CheckErrors(controlItem2, formError, tabError)
                    Next
                End If
            Case GetType(Panel)
                Pnl = CType(controlItem, Panel)
                If controlItem.Enabled = True Then
                    For Each controlItem2 As Control In Pnl.Controls
                        CheckErrors(controlItem2, formError, tabError)
                    Next
                End If
            Case Else
                Dim sError As String = ErrorProvider1.GetError(controlItem)
                If controlItem.Enabled And sError.Length > 0 Then
                    tabError = True
                    formError = True
                End If
        End Select
    End Sub


    ''' <summary>
    ''' Gives every control and all its descendants 20 pixels of padding and middle-right alignment
    ''' on the given provider.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As System.Windows.Forms.ErrorProvider, ByVal controls As System.Windows.Forms.Control.ControlCollection)
        For Each control As Control In controls
            Provider.SetIconPadding(control, 20)
            Provider.SetIconAlignment(control, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, control.Controls)
        Next
    End Sub

    ''' <summary>
    ''' Clears both the error and the warning text. DoEvents lets the icons disappear at once. With
    ''' clearChildren set, only direct children are cleared, because the recursive call passes
    ''' False.
    ''' </summary>
    Private Sub ClearMessages(ByRef targetControl As System.Windows.Forms.Control, Optional clearChildren As Boolean = False)
        SetError(targetControl, "")
        SetWarning(targetControl, "")
        System.Windows.Forms.Application.DoEvents()
        If clearChildren = True AndAlso targetControl.HasChildren = True Then
            For Each ctl As Control In targetControl.Controls
                ClearMessages(ctl, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Collects the non-empty error texts in depth-first control order into the list the caller
    ''' supplies.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        For Each control As Control In controls
            Dim sError As String = provider.GetError(control)
            If sError.Length > 0 Then
                errors.Add(sError)
            End If
            ErrorProviderErrorsList(provider, control.Controls, errors)
        Next
    End Sub
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    ''' <summary>
    ''' Errors set here are the ones CheckErrors counts; an empty string removes the icon.
    ''' </summary>
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub

    ''' <summary>
    ''' Warnings use a second provider, so they show without ever blocking a write in CheckErrors.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(sender, warningString)
    End Sub
#End Region

#Region "Form Implementation"

    ''' <summary>
    ''' Keys are control names and values are SierraB register identifiers: Loop A maps to the LP0
    ''' registers and Loop B to LP1. nudLoopAPinMax and txtLoopBPinMax both map to PIN_MAX, so one
    ''' register backs two controls.
    ''' </summary>
    Private Sub BuildControlDictionary()

        ControlDictionary.Add(chkEnableOverclocking.Name, SierraB.OVERCLOCK_EN)
        ControlDictionary.Add(chkEnableAutoPhaseDetect.Name, SierraB.AUTO_PH_DETECT_EN)
        ControlDictionary.Add(nudLoopAVidCode.Name, SierraB.LP0_VID_SETTING_I2C)
        ControlDictionary.Add(nudLoopAOffset.Name, SierraB.LP0_OFFSET_I2C)
        ControlDictionary.Add(cboLoopAVoutMax.Name, SierraB.LP0_VOUT_MAX_OVRCLK)
        ControlDictionary.Add(nudLoopASRFast.Name, SierraB.LP0_DVID_SR_FAST_OVRCLK)
        ControlDictionary.Add(chkLoopAPhaseDoubler.Name, SierraB.LP0_DOUBLER_MODE_N_CFG)
        ControlDictionary.Add(nudLoopAOCMaxVout.Name, SierraB.LP0_OC_VMAX)
        ControlDictionary.Add(cboLoopAManualVidType.Name, SierraB.LP0_MANUAL_VID_TYPE)
        ControlDictionary.Add(cboLoopAManualMinVIDType.Name, SierraB.LP0_MANUAL_VID_CLAMP_EN)
        ControlDictionary.Add(cboLoopAOCTempScaling.Name, SierraB.LP0_OC_TEMP_TELEM_SCALE)
        ControlDictionary.Add(cboLoopAOCIoutScaling.Name, SierraB.LP0_OC_IOUT_TELEM_SCALE)
        ControlDictionary.Add(chkLoopAFswSSEnable.Name, SierraB.LP0_FSW_SPECTRUM_EN)
        ControlDictionary.Add(nudLoopAFswSSMaxDelta.Name, SierraB.LP0_MAX_OSRATE_DELTA)
        ControlDictionary.Add(cboLoopAFswSSSweepDuration.Name, SierraB.LP0_FSW_SPECTRUM_DELAY)
        ControlDictionary.Add(nudLoopALoadline.Name, SierraB.LP0_KAVP_OVRCLK)
        ControlDictionary.Add(nudLoopAPinMax.Name, SierraB.PIN_MAX)

        ControlDictionary.Add(nudLoopBOffset.Name, SierraB.LP1_OFFSET_I2C)
        ControlDictionary.Add(nudLoopBVidCode.Name, SierraB.LP1_VID_SETTING_I2C)
        ControlDictionary.Add(cboLoopBVoutMax.Name, SierraB.LP1_VOUT_MAX_OVRCLK)
        ControlDictionary.Add(nudLoopBSRFast.Name, SierraB.LP1_DVID_SR_FAST_OVRCLK)
        ControlDictionary.Add(chkLoopBPhaseDoubler.Name, SierraB.LP1_DOUBLER_MODE_N_CFG)
        ControlDictionary.Add(nudLoopBOCMaxVout.Name, SierraB.LP1_OC_VMAX)
        ControlDictionary.Add(cboLoopBManualVidType.Name, SierraB.LP1_MANUAL_VID_TYPE)
        ControlDictionary.Add(cboLoopBManualMinVIDType.Name, SierraB.LP1_MANUAL_VID_CLAMP_EN)
        ControlDictionary.Add(cboLoopBOCTempScaling.Name, SierraB.LP1_OC_TEMP_TELEM_SCALE)
        ControlDictionary.Add(cboLoopBOCIoutScaling.Name, SierraB.LP1_OC_IOUT_TELEM_SCALE)
        ControlDictionary.Add(chkLoopBFswSSEnable.Name, SierraB.LP1_FSW_SPECTRUM_EN)
        ControlDictionary.Add(nudLoopBFswSSMaxDelta.Name, SierraB.LP1_MAX_OSRATE_DELTA)
        ControlDictionary.Add(cboLoopBFswSSSweepDuration.Name, SierraB.LP1_FSW_SPECTRUM_DELAY)
        ControlDictionary.Add(nudLoopBLoadline.Name, SierraB.LP1_KAVP_OVRCLK)
        ControlDictionary.Add(txtLoopBPinMax.Name, SierraB.PIN_MAX)
    End Sub

    ''' <summary>
    ''' A combo box with no selection gets an error, which disables writing on the next tick;
    ''' choosing an item clears it. This handler has no FormLoaded guard, so it also runs while the
    ''' form is loading.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboLoopAOCTempScaling.SelectedIndexChanged,
        cboLoopAOCIoutScaling.SelectedIndexChanged, cboLoopAVoutMax.SelectedIndexChanged, cboLoopAManualMinVIDType.SelectedIndexChanged, cboLoopAManualVidType.SelectedIndexChanged, cboLoopBOCTempScaling.SelectedIndexChanged,
        cboLoopBOCIoutScaling.SelectedIndexChanged, cboLoopBVoutMax.SelectedIndexChanged, cboLoopBManualMinVIDType.SelectedIndexChanged, cboLoopBManualVidType.SelectedIndexChanged,
        cboLoopAFswSSSweepDuration.SelectedIndexChanged, cboLoopBFswSSSweepDuration.SelectedIndexChanged
        Dim sError As String = ""
        Dim cbo As ComboBox = DirectCast(sender, ComboBox)

        If cbo.SelectedIndex = -1 Then
            sError = "Select a valid item"
        Else : sError = ""
        End If
        SetError(cbo, sError)
        btnWrite.Text = "Write to device*"
    End Sub


    ''' <summary>
    ''' Runs whenever the manual VID type changes, including during load, since it has no FormLoaded
    ''' guard; cbo_SelectedIndexChanged also handles this combo box.
    ''' </summary>
    Private Sub cboLoopAManualVid_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoopAManualVidType.SelectedIndexChanged
        Action_51_3A()
        Action_51_5A()
        btnWrite.Text = "Write to device*"
    End Sub
    Private Sub cboLoopBManualVid_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoopBManualVidType.SelectedIndexChanged
        Action_51_3B()
        Action_51_5B()
        btnWrite.Text = "Write to device*"
    End Sub
    ''' <summary>
    ''' VID code and offset changes rerun Action_51_5A only after load. The same events also reach
    ''' nud_ValueChanged.
    ''' </summary>
    Private Sub nudLoopAHighLowByte_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudLoopAVidCode.ValueChanged, nudLoopAOffset.ValueChanged
        If FormLoaded Then
            Action_51_5A()
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    Private Sub nudloopBHighLowByte_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudLoopBVidCode.ValueChanged, nudLoopBOffset.ValueChanged
        If FormLoaded Then
            Action_51_5B()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Only marks that there are unsaved edits; range limits come from the NumericUpDown itself.
    ''' </summary>
    Private Sub nud_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    nudLoopASRFast.ValueChanged,
    nudLoopAOCMaxVout.ValueChanged,
    nudLoopBSRFast.ValueChanged,
    nudLoopBOCMaxVout.ValueChanged,
    nudLoopAVidCode.ValueChanged,
    nudLoopAOffset.ValueChanged,
    nudLoopBVidCode.ValueChanged,
    nudLoopBOffset.ValueChanged, nudLoopALoadline.ValueChanged, nudLoopBLoadline.ValueChanged
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If

    End Sub

    Private Sub nud_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles _
        nudLoopASRFast.Leave,
        nudLoopAOCMaxVout.Leave,
        nudLoopBSRFast.Leave,
        nudLoopBOCMaxVout.Leave,
        nudLoopAVidCode.Leave,
        nudLoopAOffset.Leave,
        nudLoopBVidCode.Leave,
    nudLoopAFswSSMaxDelta.Leave,
    nudLoopBFswSSMaxDelta.Leave,
        nudLoopBOffset.Leave, nudLoopALoadline.Leave, nudLoopBLoadline.Leave

        ' Controls(1) is the NumericUpDown's text-entry part. If the user leaves it empty, the
        ' text is rebuilt from Value so the box never looks blank.
        Dim nud As NumericUpDown = CType(sender, NumericUpDown)

        If nud.Controls(1).Text = "" Then
            ' The format is "0." padded with zeros to the control's decimal places. For example,
            ' with DecimalPlaces 3 it becomes "0.000", so a Value of 1.2 shows as "1.200".
            nud.Controls(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"))
        End If
    End Sub

    Private Sub chk_CheckChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _
       chkLoopAFswSSEnable.CheckedChanged,
       chkLoopBFswSSEnable.CheckedChanged,
       chkEnableAutoPhaseDetect.CheckedChanged,
       chkLoopAPhaseDoubler.CheckedChanged,
       chkLoopBPhaseDoubler.CheckedChanged

        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' Acts only after load and, apart from the pending-edit mark, only when the box becomes
    ''' checked; unchecking changes no fields. For the two listed part numbers, the
    ''' overclock-related controls of both loops are refreshed first.
    ''' </summary>
    Private Sub chkEnableOverclocking_CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEnableOverclocking.CheckedChanged
        Dim LoopAVIDTable, LoopBVIDTable As Integer

        If FormLoaded Then
            If chkEnableOverclocking.Checked = True Then
                If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE10250" Or GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE10280" Then
                    RefreshForm(grpLoopAIntel)
                    RefreshForm(cboLoopAOCIoutScaling)
                    RefreshForm(cboLoopAOCTempScaling)
                    RefreshForm(nudLoopAOCMaxVout)

                    RefreshForm(grpLoopBIntel)
                    RefreshForm(cboLoopBOCIoutScaling)
                    RefreshForm(cboLoopBOCTempScaling)
                    RefreshForm(nudLoopBOCMaxVout)
                End If

                ' The loop's VID table setting is read through UsbCommandModule. A value of 2
                ' means the 6.25mV table: the Vout max list is emptied and flagged as an error,
                ' which blocks writing. Any other value rebuilds the list for that table.
                LoopAVIDTable = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VID_TABLE)
                If LoopAVIDTable = 2 Then
                    'If I2C VID Table is set to 6.25mV, throw an error message and clear combobox
                    cboLoopAVoutMax.Items.Clear()
                    SetError(cboLoopAVoutMax, "Loop A VID Table is set to an incorrect 6.25mV.")
                Else
                    PopulateVoutComboBox(cboLoopAVoutMax, LoopAVIDTable)
                    If cboLoopAVoutMax.SelectedIndex = -1 Then
                        SetError(cboLoopAVoutMax, "Select a valid item")
                    Else
                        SetError(cboLoopAVoutMax, "")
                    End If
                End If

                ' The scaling selections are validated again after the refreshes above, so an
                ' empty choice is flagged before the next timer tick.
                If cboLoopAOCIoutScaling.SelectedIndex = -1 Then
                    SetError(cboLoopAOCIoutScaling, "Select a valid item")
                Else
                    SetError(cboLoopAOCIoutScaling, "")
                End If

                If cboLoopAOCTempScaling.SelectedIndex = -1 Then
                    SetError(cboLoopAOCTempScaling, "Select a valid item")
                Else
                    SetError(cboLoopAOCTempScaling, "")
                End If

                ' Loop B repeats the same VID table check and validation as Loop A, using its own
                ' registers.
                LoopBVIDTable = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VID_TABLE)
                If LoopBVIDTable = 2 Then
                    'If I2C VID Table is set to 6.25mV, throw an error message and clear combobox
                    cboLoopBVoutMax.Items.Clear()
                    SetError(cboLoopBVoutMax, "Loop B VID Table is set to an incorrect 6.25mV.")
                Else
                    PopulateVoutComboBox(cboLoopBVoutMax, LoopBVIDTable)
                    If cboLoopBVoutMax.SelectedIndex = -1 Then
                        SetError(cboLoopBVoutMax, "Select a valid item")
                    Else
                        SetError(cboLoopBVoutMax, "")
                    End If
                End If

                If cboLoopBOCIoutScaling.SelectedIndex = -1 Then
                    SetError(cboLoopBOCIoutScaling, "Select a valid item")
                Else
                    SetError(cboLoopBOCIoutScaling, "")
                End If

                If cboLoopBOCTempScaling.SelectedIndex = -1 Then
                    SetError(cboLoopBOCTempScaling, "Select a valid item")
                Else
                    SetError(cboLoopBOCTempScaling, "")
                End If
            End If

            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Enables the label, input and unit label of each overclock field for both loops, so the whole
    ''' row looks active together. It does not touch the VID code, offset or phase controls.
    ''' </summary>
    Private Sub EnableOverclockGroup()
        lblLoopASRFast.Enabled = True
        nudLoopASRFast.Enabled = True
        lblLoopASRFastUnit.Enabled = True
        lblLoopAVoutMax.Enabled = True
        cboLoopAVoutMax.Enabled = True
        lblLoopAVoutMaxUnit.Enabled = True
        lblLoopAOCIoutScaling.Enabled = True
        cboLoopAOCIoutScaling.Enabled = True
        lblLoopAOCTempScaling.Enabled = True
        cboLoopAOCTempScaling.Enabled = True
        lblLoopAOCMaxVout.Enabled = True
        nudLoopAOCMaxVout.Enabled = True
        lblLoopAOCMaxVoutUnit.Enabled = True

        lblLoopBSRFast.Enabled = True
        nudLoopBSRFast.Enabled = True
        lblLoopBSRFastUnit.Enabled = True
        lblLoopBVoutMax.Enabled = True
        cboLoopBVoutMax.Enabled = True
        lblLoopBVoutMaxUnit.Enabled = True
        lblLoopBOCIoutScaling.Enabled = True
        cboLoopBOCIoutScaling.Enabled = True
        lblLoopBOCTempScaling.Enabled = True
        cboLoopBOCTempScaling.Enabled = True
        lblLoopBOCMaxVout.Enabled = True
        nudLoopBOCMaxVout.Enabled = True
        lblLoopBOCMaxVoutUnit.Enabled = True
    End Sub

    Private Sub DisableOverclockGroup()
    End Sub

#End Region


End Class
