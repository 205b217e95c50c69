' Shows and edits the overclocking settings of the device chosen in the main window. Before the
' first refresh, BuildControlDictionary pairs each control's name with a Sierra register field in
' ControlDictionary. Write calls UpdateRegisters and broadcasts "Sierra"; that name, coming back
' through RegisterUpdate, makes the form refresh again. A repeating timer re-checks device
' selection, link state and the red error marks, then enables controls, sets button warnings and
' repaints the tab captions. Editing a control adds an asterisk to the write button's caption and
' Refresh removes it; closing by the user only hides the form, so it is reused and refreshed when
' shown again.
Imports TahoeGUI.SierraRegisterModule

Partial Public Class SierraOverclocking
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Any other property name is ignored, so only a "Sierra" notification, such as the one
    ''' btnWrite_Click raises, reloads the controls.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "Sierra" Then
            RefreshForm()
        End If
    End Sub

#End Region

    Private Sub SierraOnOffSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' FormLoaded is still False while Load is running, so showing the form never causes a
        ' refresh before the control dictionary is built.
        If Me.Visible = True And FormLoaded = True Then
            RefreshForm()
        End If
    End Sub

    Private Sub Sierra_Power_State_Transition_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Walks every control recursively so each error and warning icon sits 20 pixels to the
        ' right of its control instead of on top of it.
        setIconPadding(Me.ErrorProvider1, Me.ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, Me.ErrorProvider1.ContainerControl.Controls)
        ' btnWrite has its own provider with a tighter 5 pixel padding for the message shown by
        ' btnRefresh_Click.
        errWriteButton.SetIconPadding(btnWrite, 5)
        ' Owner drawing is required for TabControl_DrawItem to run, and that handler is what shows
        ' tabs with errors in red.
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed

        ' The dictionary is filled before the first RefreshForm call, and only once per form
        ' instance, because the form is hidden rather than disposed.
        BuildControlDictionary()
        RefreshForm()
        ' The first tick sets the enabled state and the warnings, and each tick restarts the
        ' timer.
        Me.tmrErrorProvider.Start()
        ' Set only after the initial refresh, so ValueChanged handlers that check FormLoaded do
        ' not mark the form as changed while values are first loaded.
        FormLoaded = True
        Call Action_51_4()
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            ' Composited painting draws the form and its children double-buffered, which cuts
            ' flicker when the timer re-enables controls and redraws tabs.
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or 33554432   '<-- Turn on WS_EX_COMPOSITED
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Only closes started by the user or by code on this form are cancelled, so Windows
        ' shutdown, application exit and the owner's closing can still dispose it.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso _
        e.CloseReason <> CloseReason.ApplicationExitCall AndAlso _
        e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If

        MyBase.OnFormClosing(e)
        ' Hide runs for every close reason, and a cancelled close keeps the instance and its state
        ' for the next Show.
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        ' Pending edits are written first, then "Sierra" is broadcast, and RegisterUpdate_Event
        ' listens for that name. The caption's asterisk is not cleared here.
        Call UpdateRegisters()
        frmMain.NotifyPropertyChanged("Sierra")
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Reloads from the device, then drops any message on the write button and the
        ' unsaved-changes asterisk.
        RefreshForm()
        errWriteButton.SetError(Me.btnWrite, "")
        Me.btnWrite.Text = "Write to device"
    End Sub

    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem
        Dim tabCtrl As TabControl = CType(sender, TabControl)
        Dim g As Graphics = e.Graphics
        Dim tabFont As Font = tabCtrl.Font
        Dim tabBrush As New SolidBrush(Color.Black)


        ' GetTabRect gives Integer bounds; they widen to RectangleF so DrawString can centre text
        ' in them.
        Dim tabRect As RectangleF = tabCtrl.GetTabRect(e.Index)

        If tabCtrl.SelectedIndex = e.Index Then 'currently selected tab
            ' Both branches make a new Font, so the Dispose at the end never disposes the
            ' TabControl's own font.
            tabFont = New Font(tabFont, FontStyle.Bold)
            tabBrush.Color = Color.Blue
        Else 'not selected tab
            tabFont = New Font(tabFont, FontStyle.Regular)
        End If

        ' Tag is 0 or 1 as set by CheckErrors. Red is checked after the selection colour, so a
        ' selected tab with errors is bold red rather than blue.
        If tabCtrl.TabPages(e.Index).Tag > 0 Then 'tags are mapped to the tab "Tag" property
            tabBrush.Color = Color.Red
        End If


        Dim stringF As New StringFormat
        stringF.Alignment = StringAlignment.Center
        stringF.LineAlignment = StringAlignment.Center

        g.DrawString(tabCtrl.TabPages(e.Index).Text, tabFont, tabBrush, tabRect, stringF)
        stringF.Dispose()
        tabBrush.Dispose()
        tabFont.Dispose()

    End Sub

    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' Stopping first means the next interval starts only after this pass finishes, however
        ' long CheckErrors and the device checks take.
        Me.tmrErrorProvider.Stop()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then
            If GlobalVariables.Use8BitAddress = True Then
                ' In 8-bit mode the 7-bit address is shifted left by doubling, e.g. 0x40 is shown
                ' as "Overclocking - 0x80"; PadLeft keeps two digits, so address 5 shows as 0x05
                ' in 7-bit mode.
                Me.Text = "Overclocking - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
            Else
                Me.Text = "Overclocking - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
            End If
        End If

        ' The states are checked in priority order: no device, then form errors, then lost
        ' communication in online mode, then normal. Only the first match applies.
        If SelectedDeviceIndex = -1 Then
            ' Only the form's direct children are switched; child controls keep their own Enabled
            ' values but cannot take input while their parent is disabled.
            For Each c As Control In Me.Controls
                c.Enabled = False
            Next

            SetWarning(Me.btnWrite, "Select a valid device in the Main Window.")
            SetWarning(Me.btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() Then
            For Each c As Control In Me.Controls
                c.Enabled = True
            Next

            ' Controls stay editable so errors can be corrected, but writing is blocked until no
            ' enabled control carries an ErrorProvider1 message.
            Me.btnWrite.Enabled = False
            SetWarning(Me.btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            Me.btnRefresh.Enabled = True
            SetWarning(Me.btnRefresh, Nothing)
        ElseIf GlobalVariables.OnLineMode = True And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
            For Each c As Control In Me.Controls
                c.Enabled = True
            Next

            Me.btnWrite.Enabled = False
            SetWarning(Me.btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            Me.btnRefresh.Enabled = False
            SetWarning(Me.btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            ' The loop also re-enables btnWrite and btnRefresh after an earlier error or lost-link
            ' pass disabled them.
            For Each c As Control In Me.Controls
                c.Enabled = True
            Next

            SetWarning(Me.btnWrite, Nothing)
            SetWarning(Me.btnRefresh, Nothing)
        End If

        ' Forces the owner-drawn tab captions to repaint with the Tag values just set by
        ' CheckErrors.
        Me.tbcTopLevel.Refresh()

        Me.tmrErrorProvider.Start()
    End Sub

    Private Function CheckErrors() As Boolean
        'Initialize the tagValue for all tab pages since they use the tag for the text color.
        Dim Tab As TabPage
        ' error_ builds up across every tab and is never reset, so one bad control anywhere makes
        ' the whole form report an error.
        Dim error_ As Boolean = False
        Dim tab_error As Boolean = False

        For Each Tab In Me.tbcTopLevel.TabPages
            ' Reset before checking, so a tab turns black again once its last error is cleared.
            Tab.Tag = 0
            For Each control_ As Control In Tab.Controls
                Call CheckErrors(control_, error_, tab_error)
                If tab_error Then
                    Tab.Tag = 1
                End If
                ' The per-control flag is cleared after each control, so the flag for this tab is
                ' kept only in Tag.
                tab_error = False
            Next
        Next

        Return error_
    End Function

    ''' <summary>
    ''' The Type check is an exact match, so subclasses such as FlowLayoutPanel or a derived
    ''' GroupBox are treated as leaf controls and their children are not searched.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim itemType As Type = controlItem.GetType

        'Recursive function to determine if the type of control is a Tab, GroupBox, Panel, TabPage, or a contained control ("ctrlItem)
        If itemType = GetType(TabControl) Then
            Dim tcItem As TabControl = CType(controlItem, TabControl)
            For Each tabCtrlItem As TabPage In tcItem.TabPages
                ' A nested TabControl keeps its own per-page flag, so only the pages holding
                ' errors are tagged, while the caller's tabError is set if any page has one.
                Dim current_tab_error As Boolean = False

                tabCtrlItem.Tag = 0
                'Should look like GroupboxA or PanelB, etc.
                For Each ctrlItem As Control In tabCtrlItem.Controls
                    CheckErrors(ctrlItem, formError, current_tab_error)
                Next
                If current_tab_error Then
                    tabCtrlItem.Tag = 1
                    tabError = True
                End If
            Next
        ElseIf itemType = GetType(TabPage) Then
            Dim tpItem As TabPage = CType(controlItem, TabPage)
            For Each gbItem As Control In tpItem.Controls
                CheckErrors(gbItem, formError, tabError)
            Next
        ElseIf itemType = GetType(GroupBox) Then
            Dim gb As GroupBox = CType(controlItem, GroupBox)
            ' Errors inside a disabled GroupBox or Panel are ignored, so switching off a section
            ' also clears its errors from the write check.
            If controlItem.Enabled = True Then

                For Each ctrlItem As Control In gb.Controls
                    CheckErrors(ctrlItem, formError, tabError)
                Next
            End If

        ElseIf itemType = GetType(Panel) Then
            Dim panel As Panel = CType(controlItem, Panel)
            If controlItem.Enabled = True Then
                For Each ctrlItem As Control In panel.Controls
                    CheckErrors(ctrlItem, formError, tabError)
                Next
            End If
        Else
            ' Only ErrorProvider1 counts; messages from WarningProvider or errWriteButton never
            ' block writing.
            Dim str As String = ErrorProvider1.GetError(controlItem)
            ' For example, a combo box whose items were cleared carries "Select a valid item" and
            ' marks its tab and the form unless it is disabled.
            If controlItem.Enabled = True And str.Length > 0 Then
                tabError = True
                formError = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Reaches every descendant, so controls inside group boxes and panels get the same 20 pixel
    ''' right-aligned icon.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each control_ As Control In controls
            Provider.SetIconPadding(control_, 20)
            Provider.SetIconAlignment(control_, ErrorIconAlignment.MiddleRight)
            Call setIconPadding(Provider, control_.Controls)
        Next
    End Sub

    Private Sub ClearMessages(ByRef targetControl As Control, Optional ByVal clearChildren As Boolean = False)
        ' An empty string removes the icon from both providers.
        Me.SetError(targetControl, "")
        SetWarning(targetControl, "")
        ' DoEvents lets the removed icons repaint at once and also processes any other queued
        ' messages, timer ticks included.
        Application.DoEvents()
        If clearChildren AndAlso targetControl.HasChildren Then
            For Each childControl As Control In targetControl.Controls
                ' False is passed down, so clearChildren reaches only the direct children and not
                ' deeper levels.
                Call ClearMessages(childControl, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Depth-first walk: a parent's message is added before those of its children, and controls
    ''' with no message add nothing to the list.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        For Each c As Control In controls
            Dim currentError As String = provider.GetError(c)
            If currentError.Length > 0 Then errors.Add(currentError)

            ErrorProviderErrorsList(provider, c.Controls, errors)
        Next
    End Sub

    Private Function GetError(ByVal sender As Object) As String
        ' CType throws InvalidCastException when sender is not a Control; the same holds for
        ' SetError and SetWarning.
        Return Me.ErrorProvider1.GetError(CType(sender, Control))
    End Function
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        Me.ErrorProvider1.SetError(CType(sender, Control), errorString)
    End Sub

    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        ' Warnings only explain disabled or blocked buttons; CheckErrors never reads this
        ' provider.
        Me.WarningProvider.SetError(CType(sender, Control), warningString)
    End Sub
    Private Sub BuildControlDictionary()
        ' Keys are control names, so each control name has to be unique in the dictionary.
        ControlDictionary.Add(chkEnableOverclocking.Name, SierraRegisterModule.Sierra.OVERCLOCK_EN)
        ControlDictionary.Add(chkEnableAutoPhaseDetect.Name, SierraRegisterModule.Sierra.AUTO_PH_DETECT_EN)

        'Loop A
        ControlDictionary.Add(nudLoopAVidCode.Name, SierraRegisterModule.Sierra.LP0_VID_SETTING_I2C)
        ControlDictionary.Add(nudLoopAOffset.Name, SierraRegisterModule.Sierra.LP0_OFFSET_I2C)
        ControlDictionary.Add(cboLoopAVoutMax.Name, SierraRegisterModule.Sierra.LP0_VOUT_MAX_OVRCLK)
        ControlDictionary.Add(nudLoopAIccMax.Name, SierraRegisterModule.Sierra.LP0_ICC_MAX_OVRCLK)
        ControlDictionary.Add(nudLoopASRFast.Name, SierraRegisterModule.Sierra.LP0_DVID_SR_FAST_OVRCLK)
        ControlDictionary.Add(chkLoopAPhaseDoubler.Name, SierraRegisterModule.Sierra.LP0_DOUBLER_MODE_N_CFG)
        ControlDictionary.Add(nudLoopAOCMaxVout.Name, SierraRegisterModule.Sierra.LP0_OC_VMAX)
        ControlDictionary.Add(cboLoopAManualVidType.Name, SierraRegisterModule.Sierra.LP0_MANUAL_VID_TYPE)
        ControlDictionary.Add(cboLoopAManualMinVIDType.Name, SierraRegisterModule.Sierra.LP0_MANUAL_VID_CLAMP_EN)
        ControlDictionary.Add(cboLoopAOCTempScaling.Name, SierraRegisterModule.Sierra.LP0_OC_TEMP_TELEM_SCALE)
        ControlDictionary.Add(cboLoopAOCIoutScaling.Name, SierraRegisterModule.Sierra.LP0_OC_IOUT_TELEM_SCALE)
        ControlDictionary.Add(cboLoopAManualPSType.Name, SierraRegisterModule.Sierra.LP0_MANUAL_PS_EN)
        ControlDictionary.Add(cboLoopAIccMaxResolution.Name, SierraRegisterModule.Sierra.LP0_ICC_MAX_SCALE)
        ' Both loops' Pin Max Resolution combo boxes map to the same PIN_MAX_SCALE field, so the
        ' two controls stand for one setting shared by loops A and B.
        ControlDictionary.Add(cboLoopAPinMaxResolution.Name, SierraRegisterModule.Sierra.PIN_MAX_SCALE)
        ControlDictionary.Add(chkLoopAFswSSEnable.Name, SierraRegisterModule.Sierra.LP0_FSW_SPECTRUM_EN)
        ControlDictionary.Add(nudLoopAFswSSMaxDelta.Name, SierraRegisterModule.Sierra.LP0_MAX_OSRATE_DELTA)
        ControlDictionary.Add(cboLoopAFswSSSweepDuration.Name, SierraRegisterModule.Sierra.LP0_FSW_SPECTRUM_DELAY)

        'Loop B
        ControlDictionary.Add(nudLoopBOffset.Name, SierraRegisterModule.Sierra.LP1_OFFSET_I2C)
        ControlDictionary.Add(nudLoopBVidCode.Name, SierraRegisterModule.Sierra.LP1_VID_SETTING_I2C)
        ControlDictionary.Add(cboLoopBVoutMax.Name, SierraRegisterModule.Sierra.LP1_VOUT_MAX_OVRCLK)
        ControlDictionary.Add(nudLoopBIccMax.Name, SierraRegisterModule.Sierra.LP1_ICC_MAX_OVRCLK)
        ControlDictionary.Add(nudLoopBSRFast.Name, SierraRegisterModule.Sierra.LP1_DVID_SR_FAST_OVRCLK)
        ControlDictionary.Add(chkLoopBPhaseDoubler.Name, SierraRegisterModule.Sierra.LP1_DOUBLER_MODE_N_CFG)
        ControlDictionary.Add(nudLoopBOCMaxVout.Name, SierraRegisterModule.Sierra.LP1_OC_VMAX)
        ControlDictionary.Add(cboLoopBManualVidType.Name, SierraRegisterModule.Sierra.LP1_MANUAL_VID_TYPE)
        ControlDictionary.Add(cboLoopBManualMinVIDType.Name, SierraRegisterModule.Sierra.LP1_MANUAL_VID_CLAMP_EN)
        ControlDictionary.Add(cboLoopBOCTempScaling.Name, SierraRegisterModule.Sierra.LP1_OC_TEMP_TELEM_SCALE)
        ControlDictionary.Add(cboLoopBOCIoutScaling.Name, SierraRegisterModule.Sierra.LP1_OC_IOUT_TELEM_SCALE)
        ControlDictionary.Add(cboLoopBManualPSType.Name, SierraRegisterModule.Sierra.LP1_MANUAL_PS_EN)
        ControlDictionary.Add(cboLoopBIccMaxResolution.Name, SierraRegisterModule.Sierra.LP1_ICC_MAX_SCALE)
        ControlDictionary.Add(cboLoopBPinMaxResolution.Name, SierraRegisterModule.Sierra.PIN_MAX_SCALE)
        ControlDictionary.Add(chkLoopBFswSSEnable.Name, SierraRegisterModule.Sierra.LP1_FSW_SPECTRUM_EN)
        ControlDictionary.Add(nudLoopBFswSSMaxDelta.Name, SierraRegisterModule.Sierra.LP1_MAX_OSRATE_DELTA)
        ControlDictionary.Add(cboLoopBFswSSSweepDuration.Name, SierraRegisterModule.Sierra.LP1_FSW_SPECTRUM_DELAY)

    End Sub

    'used to update the "Write to device" button to highlight that we need to write changes, rather than needing it continuously on.
    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoopAOCTempScaling.SelectedIndexChanged, cboLoopAOCIoutScaling.SelectedIndexChanged, _
                                                                                                      cboLoopAManualMinVIDType.SelectedIndexChanged, cboLoopAManualPSType.SelectedIndexChanged, _
                                                                                                      cboLoopAFswSSSweepDuration.SelectedIndexChanged, cboLoopAVoutMax.SelectedIndexChanged, cboLoopBVoutMax.SelectedIndexChanged, _
                                                                                                      cboLoopBManualMinVIDType.SelectedIndexChanged, cboLoopBManualVidType.SelectedIndexChanged, cboLoopAManualVidType.SelectedIndexChanged, _
                                                                                                      cboLoopBOCTempScaling.SelectedIndexChanged, cboLoopBOCIoutScaling.SelectedIndexChanged, cboLoopBManualPSType.SelectedIndexChanged, _
                                                                                                      cboLoopBFswSSSweepDuration.SelectedIndexChanged, cboLoopAPinMaxResolution.SelectedIndexChanged, cboLoopAIccMaxResolution.SelectedIndexChanged, _
                                                                                                      cboLoopBPinMaxResolution.SelectedIndexChanged, cboLoopBIccMaxResolution.SelectedIndexChanged

        Dim error_Text As String = ""
        Dim cbo As ComboBox
        cbo = CType(sender, ComboBox)

        ' SelectedIndex -1 means nothing is chosen, for instance after Items.Clear. The error set
        ' here is what CheckErrors later finds to block writing.
        If cbo.SelectedIndex = -1 Then
            error_Text = "Select a valid item"
        Else
            error_Text = ""
        End If
        SetError(CType(sender, Control), error_Text)

        ' Runs even when the change came from a refresh, since this handler has no FormLoaded
        ' check.
        Me.btnWrite.Text = "Write to device*"
    End Sub

    Private Sub cboLoopAManualVid_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopAManualVidType.SelectedIndexChanged
        ' cboLoopAManualVidType is also handled by cbo_SelectedIndexChanged, so it is validated
        ' there as well.
        Call Action_51_3A()
        Call Action_51_5A()
        Me.btnWrite.Text = "Write to device*"
    End Sub

    Private Sub cboLoopBManualVid_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBManualVidType.SelectedIndexChanged
        Call Action_51_3B()
        Call Action_51_5B()
        Me.btnWrite.Text = "Write to device*"
    End Sub

    Private Sub nudLoopAHighLowByte_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAVidCode.ValueChanged, nudLoopAOffset.ValueChanged
        ' Both the VID code and the offset feed Action_51_5A; before load finishes the refresh
        ' sets them and nothing is run.
        If FormLoaded Then
            Call Action_51_5A()
            Me.btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nudloopBHighLowByte_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBVidCode.ValueChanged, nudLoopBOffset.ValueChanged
        ' Loop B mirror of the loop A handler, with the same FormLoaded guard.
        If FormLoaded Then
            Call Action_51_5B()
            Me.btnWrite.Text = "Write to device*"
        End If
    End Sub
    Private Sub nud_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopAVidCode.ValueChanged, nudLoopAOffset.ValueChanged, nudLoopAIccMax.ValueChanged, _
    nudLoopAOCMaxVout.ValueChanged, nudLoopASRFast.ValueChanged, nudLoopAFswSSMaxDelta.ValueChanged, nudLoopBSRFast.ValueChanged, nudLoopBIccMax.ValueChanged, nudLoopBOffset.ValueChanged, _
    nudLoopBOCMaxVout.ValueChanged, nudLoopBFswSSMaxDelta.ValueChanged, nudLoopBVidCode.ValueChanged
        If FormLoaded Then
            Me.btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nud_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopAVidCode.Leave, nudLoopAOffset.Leave, nudLoopAIccMax.Leave, _
    nudLoopAOCMaxVout.Leave, nudLoopASRFast.Leave, nudLoopAFswSSMaxDelta.Leave, nudLoopBSRFast.Leave, nudLoopBIccMax.Leave, nudLoopBOffset.Leave, _
    nudLoopBOCMaxVout.Leave, nudLoopBFswSSMaxDelta.Leave, nudLoopBVidCode.Leave
        Dim nud As NumericUpDown = CType(sender, NumericUpDown)
        ' Controls(1) is the NumericUpDown's inner edit box. If the user emptied it, the text is
        ' rebuilt from Value so the field never looks blank.
        If nud.Controls(1).Text = "" Then
            ' The pattern has DecimalPlaces zeros after the point, e.g. DecimalPlaces 3 gives "0."
            ' padded to "0.000", so 1.25 shows as "1.250".
            nud.Controls(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"c))
        End If
    End Sub


    Private Sub chk_CheckChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoopAFswSSEnable.CheckedChanged, _
    chkLoopBFswSSEnable.CheckedChanged, chkEnableAutoPhaseDetect.CheckedChanged, chkLoopAPhaseDoubler.CheckedChanged, chkLoopBPhaseDoubler.CheckedChanged
        Me.btnWrite.Text = "Write to device*"
    End Sub

    Private Sub chkEnableOverclocking_CheckChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableOverclocking.CheckedChanged
        If FormLoaded Then
            ' Only for these two part numbers are the Intel group and the OC scaling and max-Vout
            ' controls refreshed one by one before they are checked.
            If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE10250" Or _
               GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE10280" Then

                RefreshForm(grpLoopAIntel)
                RefreshForm(cboLoopAOCIoutScaling)
                RefreshForm(cboLoopAOCTempScaling)
                RefreshForm(nudLoopAOCMaxVout)

                RefreshForm(grpLoopBIntel)
                RefreshForm(cboLoopBOCIoutScaling)
                RefreshForm(cboLoopBOCTempScaling)
                RefreshForm(nudLoopBOCMaxVout)

            End If

            ' The same register value n picks the item list for the Vout Max combo box, except for
            ' value 2, which leaves it empty with an error.
            Dim n As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_VID_TABLE)
            If n = 2 Then '0.625mV VID Table
                ' Clearing the items can raise SelectedIndexChanged and set "Select a valid item";
                ' the SetError that follows sets the final message.
                cboLoopAVoutMax.Items.Clear()
                Me.SetError(cboLoopAVoutMax, "Loop A VID Table is set to an incorrect 6.25mV.")
            Else
                Call PopulateVoutComboBox(cboLoopAVoutMax, n)
                ' After refilling, an old choice may not exist in the new list, so -1 is flagged
                ' here rather than waiting for a change event.
                If cboLoopAVoutMax.SelectedIndex = -1 Then
                    Me.SetError(cboLoopAVoutMax, "Select a valid item")
                Else
                    Me.SetError(cboLoopAVoutMax, "")
                End If
            End If

            ' Re-checked here because the refresh above can change the selection without firing
            ' the handler that sets errors.
            If cboLoopAOCIoutScaling.SelectedIndex = -1 Then
                Me.SetError(cboLoopAOCIoutScaling, "Select a valid item")
            Else
                Me.SetError(cboLoopAOCIoutScaling, "")
            End If

            If cboLoopAOCTempScaling.SelectedIndex = -1 Then
                Me.SetError(cboLoopAOCTempScaling, "Select a valid item")
            Else
                Me.SetError(cboLoopAOCTempScaling, "")
            End If


            ' Loop B repeats the loop A steps with its own VID table field and controls.
            n = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_VID_TABLE)
            If n = 2 Then '0.625mV VID Table
                cboLoopBVoutMax.Items.Clear()
                Me.SetError(cboLoopBVoutMax, "Loop B VID Table is set to an incorrect 6.25mV.")
            Else
                Call PopulateVoutComboBox(cboLoopBVoutMax, n)
                If cboLoopBVoutMax.SelectedIndex = -1 Then
                    Me.SetError(cboLoopBVoutMax, "Select a valid item")
                Else
                    Me.SetError(cboLoopBVoutMax, "")
                End If
            End If

            If cboLoopBOCIoutScaling.SelectedIndex = -1 Then
                Me.SetError(cboLoopBOCIoutScaling, "Select a valid item")
            Else
                Me.SetError(cboLoopBOCIoutScaling, "")
            End If
            If cboLoopBOCTempScaling.SelectedIndex = -1 Then
                Me.SetError(cboLoopBOCTempScaling, "Select a valid item")
            Else
                Me.SetError(cboLoopBOCTempScaling, "")
            End If

            ' Marked as changed even when only the checks and refreshes ran, since toggling
            ' overclocking is itself an unsaved edit.
            Me.btnWrite.Text = "Write to device*"
        End If
    End Sub


End Class
