' Provides a hideable window for editing the power-state-transition and PFM settings of two loops,
' A and B, for the device chosen in the main window. Load wires up error icons and calls
' BuildControlDictionary and RefreshForm, and only then sets formLoaded, so change handlers ignore
' events raised while the controls are first filled. After that, each user edit marks a pending
' write with an asterisk on the Write button, and some edits also recompute a derived readout next
' to their control. A repeating timer re-runs CheckErrors, which marks pages with errors through
' their Tag so that the owner-drawn tab headers turn red, and it enables or disables controls
' according to device selection, validation errors and the link state. Writing calls
' UpdateRegisters and then raises a "Sierra" notification through frmMain; the same property name
' arriving on RegisterUpdate triggers RefreshForm.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.ComponentModel

Partial Public Class SierraPowerStateTransition
    Inherits System.Windows.Forms.Form

#Region "Form Functions"
    ''' <summary>
    ''' Reacts only to the "Sierra" property name, which is also the name btnWrite_Click passes to
    ''' frmMain.NotifyPropertyChanged. Other property names are ignored.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "Sierra" Then
            RefreshForm()
        End If
    End Sub

    Private Sub SierraPowerStateTransition_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Pads the icons of both providers 5 px to the right of every control, walking the whole
        ' control tree. WarningProvider is laid out against ErrorProvider1's container so the two
        ' icon sets line up.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)

        ' The name-to-register map is filled once, before the first RefreshForm.
        BuildControlDictionary()
        RefreshForm()
        ' Owner-draw mode hands header painting to TabControl_DrawItem, which shows the selected
        ' tab and tabs with errors in their own colours.
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed
        tbcLoopA.DrawMode = TabDrawMode.OwnerDrawFixed
        tbcLoopB.DrawMode = TabDrawMode.OwnerDrawFixed

        LoopACheckTabStatus()
        LoopBCheckTabStatus()

        ' formLoaded is set last so that ValueChanged and SelectedIndexChanged events fired during
        ' the refresh above don't set error icons or flag a pending write.
        tmrErrorProvider.Start()
        formLoaded = True
    End Sub

    Private Sub SierraPowerStateTransition_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' VisibleChanged also fires when the form is hidden and during the first show, so this
        ' reloads only when the form becomes visible after Load has completed.
        If formLoaded And Me.Visible = True Then
            RefreshForm()
        End If
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' &H2000000 is WS_EX_COMPOSITED, which double-buffers the painting of the window and
            ' all its children. This cuts the flicker from the timer's repeated enabling of
            ' controls and repainting of tab headers.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        ' A close is let through only for Windows shutdown, an Application.Exit call or the owner
        ' form closing. In every other case, including the user's X button, the close is cancelled
        ' and the form is only hidden, so the instance and its field values survive for the next
        ' show.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso
           e.CloseReason <> CloseReason.ApplicationExitCall AndAlso
           e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide() 'Instead of closing, just hide the form
    End Sub
#End Region

#Region "Buttons"
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        ' Writes first, then raises the "Sierra" notification, so listeners that re-read the
        ' values see the new ones.
        UpdateRegisters()
        frmMain.NotifyPropertyChanged("Sierra")
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Reloads the controls, which discards unsaved edits. It then clears the Write button's
        ' error and removes the pending-write asterisk.
        RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

#End Region

#Region "Tabs"
    ''' <summary>
    ''' Shared by all three tab controls. The selected tab is drawn bold and blue and the others
    ''' regular and black. A page whose Tag is above 0, which CheckErrors sets, turns red whether or
    ''' not it is selected. The font, brush and StringFormat are created for each header and
    ''' disposed at the end.
    ''' </summary>
    Private Sub TabControl_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem, tbcLoopA.DrawItem, tbcLoopB.DrawItem
        Dim tabC As TabControl = DirectCast(sender, TabControl)
        Dim g As Graphics = e.Graphics
        Dim tabFont As Font = tabC.Font
        Dim txtBrush As SolidBrush = New SolidBrush(Drawing.Color.Black)
        Dim r As RectangleF = tabC.GetTabRect(e.Index)

        If tabC.SelectedIndex = e.Index Then
            tabFont = New Font(tabFont, FontStyle.Bold)
            txtBrush.Color = Drawing.Color.Blue
        Else
            tabFont = New Font(tabFont, FontStyle.Regular)
        End If
        If tabC.TabPages.Item(e.Index).Tag > 0 Then txtBrush.Color = Drawing.Color.Red

        Dim sf As StringFormat = New StringFormat()
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        g.DrawString(tabC.TabPages.Item(e.Index).Text, tabFont, txtBrush, r, sf)
        sf.Dispose()
        txtBrush.Dispose()
        tabFont.Dispose()
    End Sub
#End Region

#Region "Error Checking"

    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' The timer is stopped for the whole pass and restarted at the end, so the next interval
        ' is counted from when this pass finishes.
        tmrErrorProvider.Stop()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then
            ' The title shows the device address in hex, padded to two digits. In 8-bit mode the
            ' stored address is doubled; for example, 0x40 is shown as 0x80.
            If Use8BitAddress Then
                Me.Text = "Power State Transition - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Power State Transition - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        ' The four cases are handled in order of priority. With no device selected, every
        ' top-level control is disabled. If a validation error exists, all controls are enabled
        ' except Write. If the board is in online mode and i2cOK is 0, both Write and Refresh are
        ' disabled. Otherwise everything is enabled and both warnings are cleared. Because of this
        ' order, a validation error hides a lost-link warning, and with no device selected
        ' CheckErrors doesn't run at all.
        If SelectedDeviceIndex = -1 Then 'SelectedDeviceIndex = -1 means the board index isn't valid, meaning no device is selected
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        Else
            If CheckErrors() = True Then 'CheckErrors returns true if an error is found
                For Each ctrl As Control In Me.Controls
                    ctrl.Enabled = True
                Next
                btnWrite.Enabled = False
                SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
                btnRefresh.Enabled = True
                SetWarning(btnRefresh, Nothing)
            ElseIf OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
                For Each ctrl As Control In Me.Controls
                    ctrl.Enabled = True
                Next
                btnWrite.Enabled = False
                SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
                btnRefresh.Enabled = False
                SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            Else
                For Each ctrl As Control In Me.Controls
                    ctrl.Enabled = True
                Next
                SetWarning(btnWrite, Nothing)
                SetWarning(btnRefresh, Nothing)
            End If
        End If
        ' Repaints the top-level tab headers so that their colours follow the Tag values
        ' CheckErrors has just set.
        tbcTopLevel.Refresh()
        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' Returns True if any control inside the top-level tab pages has a non-empty ErrorProvider1
    ''' error. Each page's Tag is reset to 0 and then set to 1 if any child reports an error.
    ''' tabError is cleared after each child, but once a page's Tag is 1 it stays 1 for that pass.
    ''' Controls placed on the form outside tbcTopLevel are not checked.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        'This function automatically checks for errors in every control and displays errors appropriately.

        Dim formError As Boolean = False
        Dim tabError As Boolean = False

        For Each page As TabPage In tbcTopLevel.TabPages
            page.Tag = 0 'Used to indicate that there is an error in this tab
            For Each controlItem In page.Controls
                CheckErrors(controlItem, formError, tabError)
                If tabError Then
                    page.Tag = 1
                End If
                tabError = False
            Next
        Next

        Return formError
    End Function

    ''' <summary>
    ''' Walks the control tree recursively. Cases match the exact runtime type, so a control derived
    ''' from TabControl, GroupBox or Panel falls to Case Else: only its own error is read and its
    ''' children are skipped. For a nested TabControl, each inner page gets its own Tag, and an
    ''' error on any inner page also sets the caller's tabError, so the outer page turns red too.
    ''' Only ErrorProvider1 counts here; WarningProvider icons never make a tab red.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)

        Select Case controlItem.GetType
            Case GetType(System.Windows.Forms.TabControl)
                Dim tabC As TabControl = DirectCast(controlItem, TabControl)
                For Each page As TabPage In tabC.TabPages
                    Dim pageError As Boolean = False
                    page.Tag = 0 'Used to indicate that there is an error in this tab
                    For Each item As Control In page.Controls
                        CheckErrors(item, formError, pageError)
                    Next
                    If pageError Then
                        page.Tag = 1
                        tabError = True
                    End If
                Next
            Case GetType(System.Windows.Forms.GroupBox)
                Dim grp As GroupBox = DirectCast(controlItem, GroupBox)
                For Each ctrl As Control In grp.Controls
                    CheckErrors(ctrl, formError, tabError)
                Next
            Case GetType(System.Windows.Forms.Panel)
                Dim pnl As Panel = DirectCast(controlItem, Panel)
                For Each ctrl As Control In pnl.Controls
                    CheckErrors(ctrl, formError, tabError)
                Next
            Case Else
                'Controls that are only within a groupbox or tab need this branch.
                If ErrorProvider1.GetError((controlItem)).Length > 0 Then
                    tabError = True
                    formError = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Applies 5 px padding and middle-right alignment to every descendant of the given collection,
    ''' depth first.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each ctrl As Control In controls
            Provider.SetIconPadding(ctrl, 5)
            Provider.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctrl.Controls)
        Next
    End Sub

    ''' <summary>
    ''' Adds each non-empty error string from the provider to the caller's list, depth first, in
    ''' control-collection order. Controls without an error add nothing.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        Dim error_string As String
        For Each ctrl As Control In controls
            error_string = provider.GetError(ctrl)
            If error_string.Length > 0 Then
                errors.Add(error_string)
            End If
            ErrorProviderErrorsList(provider, ctrl.Controls, errors)
        Next
    End Sub
    ''' <summary>
    ''' Reads the error text that ErrorProvider1 holds for the given control.
    ''' </summary>
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    ''' <summary>
    ''' Passing an empty string clears the error icon.
    ''' </summary>
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub

    ''' <summary>
    ''' Passing Nothing or an empty string clears the warning icon.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(sender, warningString)
    End Sub
#End Region

#Region "Multi-use Methods"

    ''' <summary>
    ''' Keys are control names and values are Sierra register fields, so code can find the field
    ''' from a generic control. Both loops' ignore-PS checkboxes map to the same field,
    ''' PD_IGNORE_PS. Loop B's drop-to-1, drop-to-2 and drop-to-3 controls map to PD_DROP_THRESH7, 6
    ''' and 5, counting down from the top of the shared threshold set that loop A uses from 1 to 7.
    ''' </summary>
    Private Sub BuildControlDictionary()
        'controlDictionary allows some functions to be called on a generic control.

        With ControlDictionary
            'Loop A
            'Power State Transition Tab
            .Add(chkLoopAIgnoreSetPS.Name, Sierra.PD_IGNORE_PS)
            .Add(nudLoopARebalancingTime.Name, Sierra.LP0_PD_DROP_IBAL_DLY)
            .Add(cboLoopAAtrPs1.Name, Sierra.LP0_ATR_PS1_EN)
            .Add(cboLoopAAtrPs2.Name, Sierra.LP0_ATR_PS2_EN)
            .Add(cboLoopAHysteresis.Name, Sierra.LP0_PD_ADD_HYST)
            .Add(nudLoopAPhaseDropTo1Phase.Name, Sierra.PD_DROP_THRESH1)
            .Add(nudLoopAPhaseDropTo2Phase.Name, Sierra.PD_DROP_THRESH2)
            .Add(nudLoopAPhaseDropTo3Phase.Name, Sierra.PD_DROP_THRESH3)
            .Add(nudLoopAPhaseDropTo4Phase.Name, Sierra.PD_DROP_THRESH4)
            .Add(nudLoopAPhaseDropTo5Phase.Name, Sierra.PD_DROP_THRESH5)
            .Add(nudLoopAPhaseDropTo6Phase.Name, Sierra.PD_DROP_THRESH6)
            .Add(nudLoopAPhaseDropTo7Phase.Name, Sierra.PD_DROP_THRESH7)
            .Add(nudLoopADropDelay.Name, Sierra.LP0_PD_DROP_DLY)
            .Add(nudLoopAPhaseAddVerrorThreshold.Name, Sierra.LP0_PD_EXIT_THR)
            .Add(nudLoopAVinScaleFactor.Name, Sierra.LP0_PD_VIN_GAIN)
            'PFM Tab
            .Add(nudLoopACurrentReadingGainAdjust.Name, Sierra.LP0_PFM_ILOAD_TRIM)
            .Add(nudLoopAHiZDelayCompensation.Name, Sierra.LP0_PFM_TOFF_ADJ)
            .Add(nudLoopALoadlineInPFM.Name, Sierra.LP0_DKAVP_PFM)
            .Add(nudLoopAOffsetVout.Name, Sierra.LP0_PFM_OFFSET)
            .Add(nudLoopAKpAVP.Name, Sierra.LP0_KP_AVP_INDEX_PFM)
            .Add(txtLoopAInductor.Name, Sierra.LP0_L_DIV_TCLK)
            .Add(nudLoopACurrentThresholdEnterPFM.Name, Sierra.LP0_PFM_ENTRY_THRESH)
            .Add(nudLoopACurrentThresholdExitPFM.Name, Sierra.LP0_PFM_EXIT_THRESH)
            .Add(nudLoopAVdropThresholdExitPFM.Name, Sierra.LP0_PFM_EXIT_THR)
            .Add(nudLoopAMinHizDurationExitPFM.Name, Sierra.LP0_PFM_THIZ_THRESH)
            .Add(nudLoopATonPulseWidth.Name, Sierra.LP0_PFM_TON_PW)
            'Loop B
            'Power State Transition Tab
            .Add(chkLoopBIgnoreSetPS.Name, Sierra.PD_IGNORE_PS)
            .Add(nudLoopBRebalancingTime.Name, Sierra.LP1_PD_DROP_IBAL_DLY)
            .Add(cboLoopBAtrPs1.Name, Sierra.LP1_ATR_PS1_EN)
            .Add(cboLoopBAtrPs2.Name, Sierra.LP1_ATR_PS2_EN)
            .Add(cboLoopBHysteresis.Name, Sierra.LP1_PD_ADD_HYST)
            .Add(nudLoopBPhaseDropTo1Phase.Name, Sierra.PD_DROP_THRESH7)
            .Add(nudLoopBPhaseDropTo2Phase.Name, Sierra.PD_DROP_THRESH6)
            .Add(nudLoopBPhaseDropTo3Phase.Name, Sierra.PD_DROP_THRESH5)
            .Add(nudLoopBDropDelay.Name, Sierra.LP1_PD_DROP_DLY)
            .Add(nudLoopBPhaseAddVerrorThreshold.Name, Sierra.LP1_PD_EXIT_THR)
            .Add(nudLoopBVinScaleFactor.Name, Sierra.LP1_PD_VIN_GAIN)
            'PFM Tab
            .Add(nudLoopBCurrentReadingGainAdjust.Name, Sierra.LP1_PFM_ILOAD_TRIM)
            .Add(nudLoopBHiZDelayCompensation.Name, Sierra.LP1_PFM_TOFF_ADJ)
            .Add(nudLoopBLoadlineInPFM.Name, Sierra.LP1_DKAVP_PFM)
            .Add(nudLoopBOffsetVout.Name, Sierra.LP1_PFM_OFFSET)
            .Add(nudLoopBKpAVP.Name, Sierra.LP1_KP_AVP_INDEX_PFM)
            .Add(txtLoopBInductor.Name, Sierra.LP1_L_DIV_TCLK)
            .Add(nudLoopBCurrentThresholdEnterPFM.Name, Sierra.LP1_PFM_ENTRY_THRESH)
            .Add(nudLoopBCurrentThresholdExitPFM.Name, Sierra.LP1_PFM_EXIT_THRESH)
            .Add(nudLoopBVdropThresholdExitPFM.Name, Sierra.LP1_PFM_EXIT_THR)
            .Add(nudLoopBMinHizDurationExitPFM.Name, Sierra.LP1_PFM_THIZ_THRESH)
            .Add(nudLoopBTonPulseWidth.Name, Sierra.LP1_PFM_TON_PW)
        End With
    End Sub

    ''' <summary>
    ''' For the ATR comboboxes, no selection (index -1) sets an error, which CheckErrors later picks
    ''' up to disable Write. Any change also flags a pending write.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBAtrPs1.SelectedIndexChanged, cboLoopAAtrPs1.SelectedIndexChanged, cboLoopBAtrPs2.SelectedIndexChanged, cboLoopAAtrPs2.SelectedIndexChanged
        Dim error_string As String = ""
        If formLoaded Then
            Dim cbo As ComboBox = DirectCast(sender, ComboBox)
            If cbo.SelectedIndex = -1 Then
                error_string = "Select a valid item"
            Else
                error_string = ""
            End If
            SetError(cbo, error_string)
            btnWrite.Text = "Write to device*"

        End If
    End Sub

    ''' <summary>
    ''' Runs LoopACheckTabStatus before validating, so loop A's tab status follows the new
    ''' auto-phasing or PFM selection.
    ''' </summary>
    Private Sub cboLoopAAutoPhasing_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopAPS1AutoPhasing.SelectedIndexChanged, cboLoopAPS3PFM.SelectedIndexChanged, cboLoopAPS2AutoPhasing.SelectedIndexChanged, cboLoopAPS0AutoPhasing.SelectedIndexChanged
        Dim error_string As String = ""
        If formLoaded Then
            LoopACheckTabStatus()
            Dim cbo As ComboBox = DirectCast(sender, ComboBox)
            If cbo.SelectedIndex = -1 Then
                error_string = "Select a valid item"
            Else
                error_string = ""
            End If
            SetError(cbo, error_string)
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' The loop B counterpart of the handler above, running LoopBCheckTabStatus first.
    ''' </summary>
    Private Sub cboLoopBAutoPhasing_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBPS0AutoPhasing.SelectedIndexChanged, cboLoopBPS2AutoPhasing.SelectedIndexChanged, cboLoopBPS1AutoPhasing.SelectedIndexChanged, cboLoopBPS3PFM.SelectedIndexChanged
        Dim error_string As String = ""
        If formLoaded Then
            LoopBCheckTabStatus()
            Dim cbo As ComboBox = DirectCast(sender, ComboBox)
            If cbo.SelectedIndex = -1 Then
                error_string = "Select a valid item"
            Else
                error_string = ""
            End If
            SetError(cbo, error_string)
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' AdjustLoopAPhaseAdd runs only for a real selection, never when the index is -1.
    ''' </summary>
    Private Sub cboloopaHysteresis_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopAHysteresis.SelectedIndexChanged
        Dim cbo As ComboBox = DirectCast(sender, ComboBox)
        Dim error_string As String = ""
        If formLoaded Then
            If cbo.SelectedIndex = -1 Then
                error_string = "Select a valid item"
            Else
                AdjustLoopAPhaseAdd()
                error_string = ""
            End If
            SetError(cbo, error_string)
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' The loop B counterpart, calling AdjustLoopBPhaseAdd only for a real selection.
    ''' </summary>
    Private Sub cboLoopBHysteresis_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBHysteresis.SelectedIndexChanged
        Dim cbo As ComboBox = DirectCast(sender, ComboBox)
        Dim error_string As String = ""
        If formLoaded Then
            If cbo.SelectedIndex = -1 Then
                error_string = "Select a valid item"
            Else
                AdjustLoopBPhaseAdd()
                error_string = ""
            End If
            SetError(cbo, error_string)
            btnWrite.Text = "Write to device*"
        End If

    End Sub

    ''' <summary>
    ''' These controls have no derived readout, so a change only flags a pending write. The
    ''' drop-delay controls are also handled by nudSpecial_ValueChanged, and both handlers run.
    ''' </summary>
    Private Sub nud_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles nudLoopAVinScaleFactor.ValueChanged, nudLoopAPhaseAddVerrorThreshold.ValueChanged, _
         nudLoopADropDelay.ValueChanged, nudLoopAKpAVP.ValueChanged, nudLoopAOffsetVout.ValueChanged, _
         nudLoopALoadlineInPFM.ValueChanged, nudLoopAHiZDelayCompensation.ValueChanged, _
         nudLoopACurrentReadingGainAdjust.ValueChanged, nudLoopACurrentThresholdEnterPFM.ValueChanged, _
         nudLoopAMinHizDurationExitPFM.ValueChanged, nudLoopAVdropThresholdExitPFM.ValueChanged, _
         nudLoopACurrentThresholdExitPFM.ValueChanged, nudLoopBVinScaleFactor.ValueChanged, _
         nudLoopBPhaseAddVerrorThreshold.ValueChanged, nudLoopBDropDelay.ValueChanged, _
         nudLoopBMinHizDurationExitPFM.ValueChanged, nudLoopBVdropThresholdExitPFM.ValueChanged, _
         nudLoopBCurrentThresholdExitPFM.ValueChanged, nudLoopBCurrentThresholdEnterPFM.ValueChanged, _
         nudLoopBKpAVP.ValueChanged, nudLoopBOffsetVout.ValueChanged, nudLoopBLoadlineInPFM.ValueChanged, _
         nudLoopBHiZDelayCompensation.ValueChanged, nudLoopBCurrentReadingGainAdjust.ValueChanged
        If formLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nudLoopATonPulseWidth_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopATonPulseWidth.ValueChanged
        If formLoaded Then
            ' The readout is computed as (6 + v Mod 4) × 2^(v \ 4) × 40, where v is the control's
            ' value. For example, v = 5 gives shift 1 and modulo 1, so (6 + 1) × 2 × 40 = 560. v =
            ' 0 gives 240. 2 ^ shift is a Double, so the text is the ToString of a Double.
            Dim shift As Integer = Convert.ToInt64(nudLoopATonPulseWidth.Value) \ 4
            Dim modulo As Integer = Convert.ToInt32(Decimal.Remainder(nudLoopATonPulseWidth.Value, 4))
            txtLoopATonPulseWidth.Text = ((6 + modulo) * (2 ^ (shift)) * 40).ToString
            btnWrite.Text = "Write to device*"
        End If

    End Sub
    Private Sub nudLoopBTonPulseWidth_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBTonPulseWidth.ValueChanged
        If formLoaded Then
            ' Uses the same formula as loop A: v = 9 gives shift 2 and modulo 1, so 7 × 4 × 40 =
            ' 1120.
            Dim shift As Integer = Convert.ToInt64(nudLoopBTonPulseWidth.Value) \ 4
            Dim modulo As Integer = Convert.ToInt32(Decimal.Remainder(nudLoopBTonPulseWidth.Value, 4))
            txtLoopBTonPulseWidth.Text = ((6 + modulo) * (2 ^ (shift)) * 40).ToString
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Decodes a mantissa-exponent code for the four time controls. Codes below 16 are shown as
    ''' they are. From 16 up, shift = n \ 16 and modulo = n Mod 16, and the readout is (16 + modulo)
    ''' × 2^(shift − 1). This keeps 0 to 31 linear (n = 20 gives 20 × 1 = 20), after which the step
    ''' doubles: n = 32 gives 16 × 2 = 32, n = 35 gives 19 × 2 = 38, and n = 48 gives 16 × 4 = 64.
    ''' </summary>
    Private Sub nudSpecial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopADropDelay.ValueChanged, nudLoopBDropDelay.ValueChanged, nudLoopARebalancingTime.ValueChanged, nudLoopBRebalancingTime.ValueChanged
        Dim nud As NumericUpDown = DirectCast(sender, NumericUpDown)
        Dim n As Integer
        Dim shift As Integer
        Dim modulo As Integer

        If formLoaded Then
            ' Matching is done on control names, so a control name that is not listed here changes
            ' nothing except the pending-write flag below.
            Select Case nud.Name
                Case nudLoopARebalancingTime.Name
                    n = Convert.ToInt32(nud.Value)
                    If n < 16 Then
                        txtLoopARebalancingTime.Text = n.ToString
                    Else
                        shift = n \ 16
                        modulo = n Mod 16
                        txtLoopARebalancingTime.Text = ((&H10 + modulo) * (2 ^ (shift - 1))).ToString
                    End If
                Case nudLoopADropDelay.Name
                    n = Convert.ToInt32(nud.Value)
                    If n < 16 Then
                        txtLoopADropDelay.Text = n.ToString
                    Else
                        shift = n \ 16
                        modulo = n Mod 16
                        txtLoopADropDelay.Text = ((&H10 + modulo) * (2 ^ (shift - 1))).ToString
                    End If
                Case nudLoopBRebalancingTime.Name
                    n = Convert.ToInt32(nud.Value)
                    If n < 16 Then
                        txtLoopBRebalancingTime.Text = n.ToString
                    Else
                        shift = n \ 16
                        modulo = n Mod 16
                        txtLoopBRebalancingTime.Text = ((&H10 + modulo) * (2 ^ (shift - 1))).ToString
                    End If
                Case nudLoopBDropDelay.Name
                    n = Convert.ToInt32(nud.Value)
                    If n < 16 Then
                        txtLoopBDropDelay.Text = n.ToString
                    Else
                        shift = n \ 16
                        modulo = n Mod 16
                        txtLoopBDropDelay.Text = ((&H10 + modulo) * (2 ^ (shift - 1))).ToString
                    End If
            End Select
            ' The asterisk marks unsaved edits; btnRefresh_Click restores the plain text.
            btnWrite.Text = "Write to device*"
        End If
    End Sub

#End Region

End Class
