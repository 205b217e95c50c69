Partial Class TahoeOverclocking
    Inherits System.Windows.Forms.Form

    Private Sub Tahoe_Power_State_Transition_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'set window padding between window and error icon
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        ' Both providers are padded over the same control tree, so error and warning icons sit in
        ' the same place.
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        ' The write button's own provider uses a 5 pixel gap, not the 20 used for the other
        ' controls.
        errWriteButton.SetIconPadding(btnWrite, 5)

        ' Owner drawing is required for TabControl_DrawItem to be raised. Without it, tabs with
        ' errors are not shown in red.
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed

        BuildControlDictionary()
        RefreshForm()

        tmrErrorProvider.Start()

        ' FormLoaded becomes True only after RefreshForm, so value changes raised while the form
        ' is first filled do not run Action_51_5A/B, append "*" to the write button, or enter the
        ' overclocking enable handler. The combo and check box handlers do not test this flag.
        FormLoaded = True

        Action_51_4()
    End Sub

    ''' <summary>
    ''' WS_EX_COMPOSITED paints the window and all its children double-buffered. This reduces
    ''' flicker from the tab control being refreshed on every timer tick.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Const WS_EX_COMPOSITED As Integer = &H2000000
            Dim parameters As CreateParams = MyBase.CreateParams
            parameters.ExStyle = parameters.ExStyle Or WS_EX_COMPOSITED
            Return parameters
        End Get
    End Property

    ''' <summary>
    ''' A user close is cancelled and the form is only hidden, so the same instance and its state
    ''' are reused when shown again. Hide also runs when a shutdown, application exit or owner close
    ''' is let through.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        'override overriding the X on the top right of the form
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(sender As Object, e As EventArgs) Handles btnWrite.Click
        ' Registers are written before the main window is notified of the change.
        UpdateRegisters()
        frmMain.NotifyPropertyChanged("Tahoe")
    End Sub

    ''' <summary>
    ''' Reloading from the device discards unwritten edits, so the pending-change mark and the
    ''' write-button error are removed.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    Private Sub TabControl_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem
        Dim tabBeingDrawn As TabControl = CType(sender, TabControl)
        Dim g As Graphics = e.Graphics
        Dim tabFont As Font = tabBeingDrawn.Font
        Dim tabBrush As System.Drawing.SolidBrush = New SolidBrush(Color.Black)
        Dim tabbounds As RectangleF = CType(tabBeingDrawn.GetTabRect(e.Index), RectangleF)

        If tabBeingDrawn.SelectedIndex = e.Index Then
            tabFont = New Font(tabFont, FontStyle.Bold)
            tabBrush.Color = Color.Blue
        Else
            tabFont = New Font(tabFont, FontStyle.Regular)
        End If

        'check if the tab has an error occuring in it
        If tabBeingDrawn.TabPages(e.Index).Tag > 0 Then
            tabBrush.Color = Color.Red
        End If

        Dim tabFormat As New StringFormat()
        tabFormat.Alignment = StringAlignment.Center
        tabFormat.LineAlignment = StringAlignment.Center

        g.DrawString(tabBeingDrawn.TabPages(e.Index).Text, tabFont, tabBrush, tabbounds, tabFormat)
        tabFormat.Dispose()
        tabBrush.Dispose()
        tabFont.Dispose()
    End Sub

    '----------------------------------------------------------------------
    '  Name: tmrErrorProvider_Tick
    '  Purpose: Check continuously whether or not there are any errors present
    '  Inputs: sender, e
    '  Outputs:
    '----------------------------------------------------------------------
    Private Sub tmrErrorProvider_Tick(sender As Object, e As EventArgs) Handles tmrErrorProvider.Tick

        ' The timer is stopped for the duration of the tick and restarted at the end. The interval
        ' therefore counts from the end of each tick, and no new tick starts while this one runs.
        tmrErrorProvider.Stop()
        ' Selection is copied from the globals on every tick, so the form follows the main
        ' window's choice. chkEnableOverclocking_CheckChanged uses these copies to index the
        ' board.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        'Updates title to show device address (takes into account preferences)
        If SelectedDeviceIndex <> -1 Then
            If GlobalVariables.Use8BitAddress Then
                ' 8-bit form is the 7-bit address doubled, e.g. 0x40 shows as 0x80. PadLeft keeps
                ' two digits, e.g. 0x5 shows as 0x05.
                Me.Text = "Overclocking - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Overclocking - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        'If "No Device" is selected
        If SelectedDeviceIndex = -1 Then
            For Each child As Control In Me.Controls
                child.Enabled = False
            Next child
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
            'if there are errors present
        ElseIf CheckErrors() Then
            ' Only direct children of the form are toggled here. Controls nested in tabs and group
            ' boxes keep the enabled state set by other handlers, such as
            ' chkEnableOverclocking_CheckChanged.
            For Each child As Control In Me.Controls
                child.Enabled = True
            Next child
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)
            'if the board has lost communication
        ElseIf (GlobalVariables.OnLineMode = True And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0) Then
            For Each child As Control In Me.Controls
                child.Enabled = True
            Next child
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            For Each child As Control In Me.Controls
                child.Enabled = True
            Next child
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If

        'refresh entire form
        tbcTopLevel.Refresh()
        tmrErrorProvider.Start()
    End Sub

    '----------------------------------------------------------------------
    '  Name: CheckErrors
    '  Purpose: Returns mark on tab control tab if there are active error in the tab
    '  Inputs:
    '  Outputs:
    '----------------------------------------------------------------------
    Private Function CheckErrors() As Boolean
        ' Called on every timer tick. Each top-level tab's Tag is reset to 0 and set to 1 if any
        ' enabled control inside it has an error. TabControl_DrawItem reads that Tag to paint the
        ' tab red. formError collects errors across all tabs.
        Dim tab As TabPage
        Dim formError As Boolean = False
        Dim tabError As Boolean = False

        'iterate through the entire control tree checking for icons both on the
        'form directly or its child containers. Note that tab pages are handled
        'differently from ordinary containers. If any child of a tab has an
        'error, the tab will be marked
        For Each tab In Me.tbcTopLevel.TabPages
            tab.Tag = 0 'reset every time error tmr ticks
            For Each ctrl In tab.Controls
                CheckErrors(ctrl, formError, tabError)   'formError is set to true if there is at least one error
                If tabError Then
                    tab.Tag = 1
                End If
                ' tabError is cleared per control, but tab.Tag stays 1 once any control in the tab
                ' has set it.
                tabError = False
            Next
        Next
        Return formError    'returns true if formError is set to true in the first place. If there aren't any errors, return false

    End Function



    '----------------------------------------------------------------------
    '  Name: CheckErrors
    '  Purpose: Checks if the control has any errors
    '  Inputs:  (ByRef)controlItem - Specific control in the window
    '           (ByRef)formError - If ANY control has an error, this becomes true
    '           (ByRef)tabError - If any control in the tab has an error, this becomes true
    '  Outputs:
    '----------------------------------------------------------------------
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        ' Recursive walk. Containers match only on their exact type, so a subclass of Panel or
        ' GroupBox falls through to the last branch. There only its own error is read and its
        ' children are not searched. Disabled group boxes and panels are skipped whole, but tab
        ' pages are searched whatever their enabled state.
        Dim controlType As Type

        controlType = controlItem.GetType

        'if the item is a tab control, check through all of the tabs in the tab control
        If controlType = GetType(TabControl) Then
            Dim childTabcontrol As TabControl
            childTabcontrol = CType(controlItem, TabControl)

            'if the item is a tab in a tab control, check every item inside the tab for errors
            For Each tab As TabPage In childTabcontrol.TabPages
                Dim tabPageError As Boolean = False
                tab.Tag = 0 'reset every time error tmr ticks
                'call CheckErrors on all control inside tab page
                For Each ctrl As Control In tab.Controls
                    CheckErrors(ctrl, formError, tabPageError)
                Next
                If tabPageError = True Then
                    tab.Tag = 1
                    ' An error in a nested tab page marks both that page and the enclosing
                    ' top-level tab.
                    tabError = True 'tab error equals true if there's an error in tab page
                End If
            Next
        ElseIf controlType = GetType(TabPage) Then
            Dim tabPage As TabPage
            tabPage = CType(controlItem, TabPage)

            'if the item is a tab page, check every control inside the tab page
            For Each ctrl As Control In tabPage.Controls
                CheckErrors(ctrl, formError, tabError)  'check each control inside tab page

            Next
        ElseIf controlType = GetType(GroupBox) Then
            Dim groupBoxx As GroupBox = CType(controlItem, GroupBox)

            'if the item is a group box, check every control inside the group box
            If controlItem.Enabled = True Then  'only check enabled items to avoid the mark reoccuring on a shown but disabled item
                For Each ctrl As Control In groupBoxx.Controls
                    CheckErrors(ctrl, formError, tabError)
                Next
            End If
        ElseIf controlType = GetType(Panel) Then
            Dim panelx As Panel = CType(controlItem, Panel)

            'if the item is a panel, check every control inside the panel
            If controlItem.Enabled = True Then  'only check enabled items to avoid the mark reoccuring on a shown but disabled item
                For Each ctrl As Control In panelx.Controls
                    CheckErrors(ctrl, formError, tabError)
                Next
            End If
        Else
            ' Only ErrorProvider1 messages count toward formError. WarningProvider messages never
            ' block writing. GetError gives an empty string when no error is set, so Length > 0
            ' means an error is set.
            Dim error_message As String = ErrorProvider1.GetError(controlItem) 'if the item is just a regular control, check if it has an error
            If controlItem.Enabled = True And error_message.Length > 0 Then    'if there's an error message, formError and tabError are true
                tabError = True
                formError = True
            End If

        End If

    End Sub

    '----------------------------------------------------------------------
    '  Name: setIconPadding
    '  Purpose: Sets the padding between the window and the error icon
    '  Inputs: (ByVal)Provider - the specific ErrorProvider being checked for errors
    '          (ByVal)controls - the control collection to be checked
    '  Outputs:
    '----------------------------------------------------------------------
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)

        For Each ctrl As Control In controls
            ' Applied recursively, so every control at any depth gets the icon 20 pixels to its
            ' middle right.
            Provider.SetIconPadding(ctrl, 20)   'set the padding of the error provider icon to 20 pixels
            Provider.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctrl.Controls)
        Next
    End Sub

    Private Sub ClearMessages(ByRef targetControl As Control, Optional ByVal clearChildren As Boolean = False)

        SetError(targetControl, "")
        SetWarning(targetControl, "")

        ' Pumps messages after each control so the icons are repainted while a large tree is
        ' cleared.
        Application.DoEvents()

        If clearChildren = True Then
            If targetControl.HasChildren Then

                For Each childControl As Control In targetControl.Controls
                    ClearMessages(childControl, clearChildren)
                Next

            End If
        End If

    End Sub

    ''' <summary>
    ''' Collects messages depth-first from every control, including disabled ones. CheckErrors, by
    ''' contrast, skips disabled ones.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        For Each ctrl As Control In controls
            Dim errorMessage As String = provider.GetError(ctrl)
            If errorMessage.Length > 0 Then
                errors.Add(errorMessage)
            End If
            ErrorProviderErrorsList(provider, ctrl.Controls, errors)
        Next
    End Sub

    Private Function GetError(sender As Object) As String
        Return ErrorProvider1.GetError(sender)  'gets the error message of the control passed into it
    End Function

    Private Sub SetError(sender As Object, errorString As String)
        ErrorProvider1.SetError(sender, errorString) 'sets a message on the control that is passed into it according to the error condition
    End Sub

    Private Sub SetWarning(sender As Object, warningString As String)
        WarningProvider.SetError(sender, warningString)  'sets a warning on the control that is passed into it
    End Sub

    '----------------------------------------------------------------------
    '  Name: BuildControlDictionary
    '  Purpose: Match the Dictionay Keys to the control names on the form
    '  Inputs:
    '  Outputs:
    '----------------------------------------------------------------------
    Private Sub BuildControlDictionary()
        ' Keys are control Names, so renaming a control in the designer changes its key. Each
        ' control maps to one register field.
        ControlDictionary.Add(chkEnableOverclocking.Name, Tahoe.OVERCLOCK_EN)
        ControlDictionary.Add(chkEnableAutoPhaseDetect.Name, Tahoe.AUTO_PH_DETECT_EN)


        ControlDictionary.Add(nudLoopAVidCode.Name, Tahoe.LP0_VID_SETTING_I2C)
        ControlDictionary.Add(nudLoopAOffset.Name, Tahoe.LP0_OFFSET_I2C)
        ControlDictionary.Add(cboLoopAVoutMax.Name, Tahoe.LP0_VOUT_MAX_OVRCLK)
        ControlDictionary.Add(nudLoopAIccMax.Name, Tahoe.LP0_ICC_MAX_OVRCLK)
        ControlDictionary.Add(nudLoopASRFast.Name, Tahoe.LP0_DVID_SR_FAST_OVRCLK)
        ControlDictionary.Add(chkLoopAPhaseDoubler.Name, Tahoe.LP0_DOUBLER_MODE_N_CFG)
        ControlDictionary.Add(nudLoopAOCMaxVout.Name, Tahoe.LP0_OC_VMAX)
        ControlDictionary.Add(cboLoopAManualVidType.Name, Tahoe.LP0_MANUAL_VID_TYPE)
        ControlDictionary.Add(cboLoopAManualMinVIDType.Name, Tahoe.LP0_MANUAL_VID_CLAMP_EN)
        ControlDictionary.Add(cboLoopAOCTempScaling.Name, Tahoe.LP0_OC_TEMP_TELEM_SCALE)
        ControlDictionary.Add(cboLoopAOCIoutScaling.Name, Tahoe.LP0_OC_IOUT_TELEM_SCALE)
        ControlDictionary.Add(cboLoopAManualPSType.Name, Tahoe.LP0_MANUAL_PS_EN)
        ControlDictionary.Add(chkLoopAFswSSEnable.Name, Tahoe.LP0_FSW_SPECTRUM_EN)
        ControlDictionary.Add(nudLoopAFswSSMaxDelta.Name, Tahoe.LP0_MAX_OSRATE_DELTA)
        ControlDictionary.Add(cboLoopAFswSSSweepDuration.Name, Tahoe.LP0_FSW_SPECTRUM_DELAY)


        ControlDictionary.Add(nudLoopBOffset.Name, Tahoe.LP1_OFFSET_I2C)
        ControlDictionary.Add(nudLoopBVidCode.Name, Tahoe.LP1_VID_SETTING_I2C)
        ControlDictionary.Add(cboLoopBVoutMax.Name, Tahoe.LP1_VOUT_MAX_OVRCLK)
        ControlDictionary.Add(nudLoopBIccMax.Name, Tahoe.LP1_ICC_MAX_OVRCLK)
        ControlDictionary.Add(nudLoopBSRFast.Name, Tahoe.LP1_DVID_SR_FAST_OVRCLK)
        ControlDictionary.Add(chkLoopBPhaseDoubler.Name, Tahoe.LP1_DOUBLER_MODE_N_CFG)
        ControlDictionary.Add(nudLoopBOCMaxVout.Name, Tahoe.LP1_OC_VMAX)
        ControlDictionary.Add(cboLoopBManualVidType.Name, Tahoe.LP1_MANUAL_VID_TYPE)
        ControlDictionary.Add(cboLoopBManualMinVIDType.Name, Tahoe.LP1_MANUAL_VID_CLAMP_EN)
        ControlDictionary.Add(cboLoopBOCTempScaling.Name, Tahoe.LP1_OC_TEMP_TELEM_SCALE)
        ControlDictionary.Add(cboLoopBOCIoutScaling.Name, Tahoe.LP1_OC_IOUT_TELEM_SCALE)
        ControlDictionary.Add(cboLoopBManualPSType.Name, Tahoe.LP1_MANUAL_PS_EN)
        ControlDictionary.Add(chkLoopBFswSSEnable.Name, Tahoe.LP1_FSW_SPECTRUM_EN)
        ControlDictionary.Add(nudLoopBFswSSMaxDelta.Name, Tahoe.LP1_MAX_OSRATE_DELTA)
        ControlDictionary.Add(cboLoopBFswSSSweepDuration.Name, Tahoe.LP1_FSW_SPECTRUM_DELAY)

    End Sub

    Private Sub cbo_SelectedIndexChanged(sender As Object, e As EventArgs) _
        Handles cboLoopAManualMinVIDType.SelectedIndexChanged _
        , cboLoopAOCTempScaling.SelectedIndexChanged _
        , cboLoopAOCIoutScaling.SelectedIndexChanged _
        , cboLoopAManualPSType.SelectedIndexChanged _
        , cboLoopAFswSSSweepDuration.SelectedIndexChanged _
        , cboLoopAManualVidType.SelectedIndexChanged _
        , cboLoopAVoutMax.SelectedIndexChanged _
        , cboLoopBVoutMax.SelectedIndexChanged _
        , cboLoopBManualVidType.SelectedIndexChanged _
        , cboLoopBManualMinVIDType.SelectedIndexChanged _
        , cboLoopBOCTempScaling.SelectedIndexChanged _
        , cboLoopBOCIoutScaling.SelectedIndexChanged _
        , cboLoopBManualPSType.SelectedIndexChanged _
        , cboLoopBFswSSSweepDuration.SelectedIndexChanged
        Dim comboBoxError As String = ""

        Dim cboSender As ComboBox = CType(sender, ComboBox)
        ' SelectedIndex -1 means nothing is selected, e.g. after Items.Clear. The resulting error
        ' makes CheckErrors disable the write button.
        If cboSender.SelectedIndex = -1 Then
            comboBoxError = "Select a valid item"
        Else
            comboBoxError = ""
        End If
        SetError(cboSender, comboBoxError)

        btnWrite.Text = "Write to device*"

    End Sub

    ''' <summary>
    ''' cboLoopAManualVidType is also handled by cbo_SelectedIndexChanged, so both handlers run on
    ''' each change.
    ''' </summary>
    Private Sub cboLoopAManualVid_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoopAManualVidType.SelectedIndexChanged
        Action_51_3A()
        Action_51_5A()
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub cboLoopBManualVid_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoopBManualVidType.SelectedIndexChanged
        Action_51_3B()
        Action_51_5B()
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' These two controls are also handled by nud_ValueChanged.
    ''' </summary>
    Private Sub nudLoopAHighLowByte_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopAVidCode.ValueChanged, nudLoopAOffset.ValueChanged
        If FormLoaded Then
            Action_51_5A()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nudloopBHighLowByte_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopBVidCode.ValueChanged, nudLoopBOffset.ValueChanged
        If FormLoaded Then
            Action_51_5B()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nud_ValueChanged(sender As Object, e As EventArgs) Handles _
 nudLoopAVidCode.ValueChanged, _
 nudLoopAOffset.ValueChanged, _
 nudLoopASRFast.ValueChanged, _
 nudLoopAFswSSMaxDelta.ValueChanged, _
 nudLoopAOCMaxVout.ValueChanged, _
 nudLoopAIccMax.ValueChanged, _
 nudLoopBIccMax.ValueChanged, _
 nudLoopBSRFast.ValueChanged, _
 nudLoopBOCMaxVout.ValueChanged, _
 nudLoopBFswSSMaxDelta.ValueChanged, _
 nudLoopBOffset.ValueChanged, _
 nudLoopBVidCode.ValueChanged
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nud_Leave(sender As Object, e As EventArgs) Handles _
 nudLoopAVidCode.Leave, _
 nudLoopAOffset.Leave, _
 nudLoopASRFast.Leave, _
 nudLoopAFswSSMaxDelta.Leave, _
 nudLoopAOCMaxVout.Leave, _
 nudLoopAIccMax.Leave, _
 nudLoopBIccMax.Leave, _
 nudLoopBSRFast.Leave, _
 nudLoopBOCMaxVout.Leave, _
 nudLoopBFswSSMaxDelta.Leave, _
 nudLoopBOffset.Leave, _
 nudLoopBVidCode.Leave
        Dim nud As NumericUpDown = CType(sender, NumericUpDown)

        ' Controls(1) is the edit box inside a NumericUpDown. If the user empties the text, Value
        ' keeps its last number; this puts that number back on screen. For example, with
        ' DecimalPlaces 3 the pattern is "0.000" and 1.2 shows as "1.200".
        If nud.Controls(1).Text = "" Then
            nud.Controls(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"))
        End If
    End Sub

    Private Sub chk_CheckChanged(sender As Object, e As EventArgs) Handles _
 chkLoopAFswSSEnable.CheckedChanged, _
 chkLoopBFswSSEnable.CheckedChanged, _
 chkEnableAutoPhaseDetect.CheckedChanged, _
 chkLoopAPhaseDoubler.CheckedChanged, _
 chkLoopBPhaseDoubler.CheckedChanged
        btnWrite.Text = "Write to device*"
    End Sub

    'EnableOverclocking  || Compiled: 1.0.0
    Private Sub chkEnableOverclocking_CheckChanged(sender As Object, e As EventArgs) Handles chkEnableOverclocking.CheckedChanged
        ' Runs only after load, so the initial RefreshForm does not trigger enabling, repopulating
        ' or error marking here.
        If FormLoaded Then
            If chkEnableOverclocking.Checked = True Then
                lblLoopASRFast.Enabled = True
                nudLoopASRFast.Enabled = True
                lblLoopASRFastUnit.Enabled = True
                lblLoopAIccMax.Enabled = True
                nudLoopAIccMax.Enabled = True
                lblLoopAIccMaxUnit.Enabled = True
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

                'Refresh groupBox
                If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE10250" Or _
                GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE10280" Or _
                GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE10250B" Or _
                GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE10280B" Then
                    RefreshForm(grpLoopAIntel)
                    RefreshForm(cboLoopAOCIoutScaling)
                    RefreshForm(cboLoopAOCTempScaling)
                    RefreshForm(nudLoopAOCMaxVout)
                    RefreshForm(grpLoopBIntel)
                    RefreshForm(cboLoopBOCIoutScaling)
                    RefreshForm(cboLoopBOCTempScaling)
                    RefreshForm(nudLoopBOCMaxVout)
                End If

                'Set VID type
                Dim LoopAVidTable As Integer
                LoopAVidTable = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_VID_TABLE)

                'Don't populate box if VID type is forbidden
                If LoopAVidTable = 2 Then
                    cboLoopAVoutMax.Items.Clear()
                    SetError(cboLoopAVoutMax, "Loop A VID Table is set to an incorrect value.")
                Else
                    ' The list of choices depends on the loop's VID table. If the earlier
                    ' selection is not in the new list, it is flagged.
                    PopulateVoutComboBox(cboLoopAVoutMax, LoopAVidTable)
                    'Set error provider
                    If cboLoopAVoutMax.SelectedIndex = -1 Then
                        SetError(cboLoopAVoutMax, "Select a valid item")
                    Else
                        SetError(cboLoopAVoutMax, "")
                    End If
                End If


                'Set error provider for other critical boxes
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


                lblLoopBSRFast.Enabled = True
                nudLoopBSRFast.Enabled = True
                lblLoopBSRFastUnit.Enabled = True
                lblLoopBIccMax.Enabled = True
                nudLoopBIccMax.Enabled = True
                lblLoopBIccMaxUnit.Enabled = True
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

                'Set VID type
                Dim LoopBVidTable As Integer
                LoopBVidTable = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_VID_TABLE)

                'Don't populate box if VID type is forbidden
                If LoopBVidTable = 2 Then
                    cboLoopBVoutMax.Items.Clear()
                    SetError(cboLoopBVoutMax, "Loop B VID Table is set to an incorrect value.")
                Else
                    PopulateVoutComboBox(cboLoopBVoutMax, LoopBVidTable)
                    'Set error provider
                    If cboLoopBVoutMax.SelectedIndex = -1 Then
                        SetError(cboLoopBVoutMax, "Select a valid item")
                    Else
                        SetError(cboLoopBVoutMax, "")
                    End If
                End If


                'Set error provider for other critical boxes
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

            Else
                lblLoopASRFast.Enabled = False
                nudLoopASRFast.Enabled = False
                lblLoopASRFastUnit.Enabled = False
                lblLoopAIccMax.Enabled = False
                nudLoopAIccMax.Enabled = False
                lblLoopAIccMaxUnit.Enabled = False
                lblLoopAVoutMax.Enabled = False
                cboLoopAVoutMax.Enabled = False
                lblLoopAVoutMaxUnit.Enabled = False
                lblLoopAOCIoutScaling.Enabled = False
                cboLoopAOCIoutScaling.Enabled = False
                lblLoopAOCTempScaling.Enabled = False
                cboLoopAOCTempScaling.Enabled = False
                lblLoopAOCMaxVout.Enabled = False
                nudLoopAOCMaxVout.Enabled = False
                lblLoopAOCMaxVoutUnit.Enabled = False

                ' Errors are cleared on the disabled boxes so their icons disappear. CheckErrors
                ' ignores disabled controls anyway.
                SetError(cboLoopAVoutMax, "")
                SetError(cboLoopAOCIoutScaling, "")
                SetError(cboLoopAOCTempScaling, "")

                lblLoopBSRFast.Enabled = False
                nudLoopBSRFast.Enabled = False
                lblLoopBSRFastUnit.Enabled = False
                lblLoopBIccMax.Enabled = False
                nudLoopBIccMax.Enabled = False
                lblLoopBIccMaxUnit.Enabled = False
                lblLoopBVoutMax.Enabled = False
                cboLoopBVoutMax.Enabled = False
                lblLoopBVoutMaxUnit.Enabled = False
                lblLoopBOCIoutScaling.Enabled = False
                cboLoopBOCIoutScaling.Enabled = False
                lblLoopBOCTempScaling.Enabled = False
                cboLoopBOCTempScaling.Enabled = False
                lblLoopBOCMaxVout.Enabled = False
                nudLoopBOCMaxVout.Enabled = False
                lblLoopBOCMaxVoutUnit.Enabled = False

                SetError(cboLoopBVoutMax, "")
                SetError(cboLoopBOCIoutScaling, "")
                SetError(cboLoopBOCTempScaling, "")
            End If
            ' The "*" marks unwritten changes. Refresh and reload clear it.
            btnWrite.Text = "Write to device*"
        End If
    End Sub


End Class
