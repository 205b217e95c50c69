' Overclocking settings window for the selected device's two loops, A and B;
' BuildControlDictionary keys each input control's name to a Sequoia constant. Load sets up
' error-icon layout, owner-drawn tabs, the control map and a first RefreshForm, then starts a
' timer. On each tick the timer re-validates every tab with CheckErrors and turns Write and
' Refresh on or off by device selection, errors and link state. Edits add an asterisk to the Write
' button text. Write calls UpdateRegisters and raises a "Sequoia" change, and a "Sequoia" change
' from RegisterUpdate reloads the form. A user close only hides the form, so the instance and its
' state are kept.
Imports System.ComponentModel

Partial Public Class SequoiaOverclocking
    Inherits System.Windows.Forms.Form

#Region "Private Variables"

#End Region

#Region "Event handlers"
    ''' <summary>
    ''' Only a "Sequoia" property change reloads the form; other property names are ignored.
    ''' btnWrite_Click raises this same name through frmMain.NotifyPropertyChanged.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "Sequoia" Then
            RefreshForm()
        End If

    End Sub

    ''' <summary>
    ''' Reloads the register values each time the hidden form is shown again, so it doesn't show
    ''' values from before it was hidden. FormLoaded keeps this from running before Load has built
    ''' the control dictionary.
    ''' </summary>
    Private Sub SequoiaOnOffSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        ' And (not AndAlso) evaluates both sides, which is harmless here because both are plain
        ' flags.
        If Me.Visible And FormLoaded Then
            RefreshForm()
        End If

    End Sub


    ''' <summary>
    ''' Order matters here: owner-draw mode must be set for TabControl_DrawItem to be called, and
    ''' the dictionary is built before the first RefreshForm. FormLoaded is set last, so the
    ''' value-change handlers that check it stay quiet while the first load fills the controls.
    ''' Because closing only hides the form, Load runs once per instance, so BuildControlDictionary
    ''' adds its name keys only once.
    ''' </summary>
    Private Sub Sequoia_Power_State_Transition_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Set properties that control the spacing of the errors
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        ' WarningProvider is padded using ErrorProvider1's container controls, which works because
        ' both providers sit on this same form.
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)

        'Set properties that control the spacing of the errors
        errWriteButton.SetIconPadding(btnWrite, 5)


        'Set the drawing mode for the tab control
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed
        'Build the control dictionary
        BuildControlDictionary()
        'Update the register values on the form
        RefreshForm()

        'start the error provider timer
        tmrErrorProvider.Start()
        'set the form loaded flag to true
        FormLoaded = True

    End Sub

    ''' <summary>
    ''' Takes the base window parameters and ORs one extra bit into the extended style, leaving
    ''' every style bit already set unchanged.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or 33554432
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' Only shutdown, application exit and owner-closing let the close go ahead; any other reason,
    ''' such as the user's close box, is cancelled, and the form is then hidden so it can be shown
    ''' again with its state intact.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)

        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso _
                e.CloseReason <> CloseReason.ApplicationExitCall AndAlso _
                e.CloseReason <> CloseReason.FormOwnerClosing Then
            'The form is being closed by user action, so don't close it; just
            'hide it.
            e.Cancel = True
        End If

        MyBase.OnFormClosing(e)

        'Hide the window
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Hides rather than closes, matching OnFormClosing, so the form instance stays alive.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' UpdateRegisters writes the form's values first, and only then are listeners told about the
    ''' change, so they read the new values.
    ''' </summary>
    Private Sub btnWrite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnWrite.Click
        'Write out the register values
        UpdateRegisters()
        'Notify listeners of a major change
        frmMain.NotifyPropertyChanged("Sequoia")

    End Sub

    ''' <summary>
    ''' Reloads the form and then clears the write-button message and the trailing asterisk, because
    ''' the reloaded values now match the device.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRefresh.Click

        'Refresh the data on the form
        RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"

    End Sub

    ' This event draws the tab captions and draws a tab in red when that tab has an error that might not be visible, unless user checks the other tabs.
    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles tbcTopLevel.DrawItem
        ' A tab's colour comes from its Tag, which CheckErrors sets to 1 when any enabled control
        ' on that page has an error.
        Dim TCtl As TabControl = sender
        Dim gr As Graphics = e.Graphics

        ' This starts as the control's own font, but both branches below replace it with a new
        ' Font, so the Dispose at the end frees only the copy and never the TabControl's font.
        Dim _TabFont As Font = TCtl.Font
        Dim _TabBrush As SolidBrush = New SolidBrush(Color.Black)

        ' Area of the tab caption.
        Dim Rect As RectangleF = TCtl.GetTabRect(e.Index)

        'Draw the Text of the selected tab in bold Blue.
        If TCtl.SelectedIndex = e.Index Then
            ' Selected tab: bold blue text.
            _TabFont = New Font(_TabFont, FontStyle.Bold)
            ' The black brush is disposed before the variable is replaced, so no brush is left
            ' undisposed.
            _TabBrush.Dispose()
            _TabBrush = New SolidBrush(Color.Blue)
        Else
            _TabFont = New Font(_TabFont, FontStyle.Regular)
        End If

        'Draw the Text in Red to give a Sign , that tab is having error that may not visible due to Error provider UI.
        If TCtl.TabPages(e.Index).Tag > 0 Then
            _TabBrush.Dispose()
            _TabBrush = New SolidBrush(Color.Red)
        End If

        ' Centres the caption both ways within the tab rectangle from GetTabRect.
        Dim _StringFlags As New StringFormat
        _StringFlags.Alignment = StringAlignment.Center
        _StringFlags.LineAlignment = StringAlignment.Center

        gr.DrawString(TCtl.TabPages(e.Index).Text, _TabFont, _TabBrush, Rect, _StringFlags)
        ' All three GDI objects were created in this handler, so all are disposed here after the
        ' single DrawString.
        _StringFlags.Dispose()
        _TabBrush.Dispose()
        _TabFont.Dispose()

    End Sub


    ''' <summary>
    ''' The timer is stopped at the start and restarted at the end, so a slow pass is never
    ''' re-entered and the next interval counts from when this pass ends.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrErrorProvider.Tick
        tmrErrorProvider.Stop()

        ' Device and group selection come from the main window's globals on every tick, so this
        ' form follows the main window's selection.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then
            ' The 8-bit form is the stored address doubled, e.g. i2cAddress &H40 gives 128, shown
            ' as "0x80"; PadLeft makes a one-digit result two digits, e.g. 5 shows as "0x05".
            If Use8BitAddress Then
                Me.Text = "Overclocking - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Overclocking - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If

        End If

        ' Branches are checked in priority order: no device, then validation errors, then a lost
        ' online link, then normal. Each branch sets every top-level control's Enabled state
        ' again, so a state left by an earlier tick never sticks.
        If SelectedDeviceIndex = -1 Then
            For Each otherControls As Control In Me.Controls
                otherControls.Enabled = False
            Next

            ' SetWarning puts the message on WarningProvider, leaving ErrorProvider1 (which
            ' CheckErrors reads) untouched.
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")


        ElseIf CheckErrors() Then
            For Each otherControls As Control In Me.Controls
                otherControls.Enabled = True
            Next

            ' Writing is blocked while any field has an error, but Refresh stays available so the
            ' user can reload the device's values over bad edits.
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")

            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)

        ElseIf (OnLineMode = True) And (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0) Then
            For Each otherControls As Control In Me.Controls
                otherControls.Enabled = True
            Next

            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

        Else

            For Each otherControls As Control In Me.Controls
                otherControls.Enabled = True
            Next

            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)

        End If

        ' Forces the tabs to be redrawn so the red-caption state follows the Tag values just set
        ' by CheckErrors.
        Me.tbcTopLevel.Refresh()
        tmrErrorProvider.Start()
    End Sub


    ''' <summary>
    ''' Returns True if any enabled leaf control anywhere in tbcTopLevel has a non-empty
    ''' ErrorProvider1 message. As a side effect it sets each top-level page's Tag to 0 or 1 for
    ''' TabControl_DrawItem.
    ''' </summary>
    Private Function CheckErrors() As Boolean

        Dim tpagechild As TabPage
        Dim formError As Boolean = False
        Dim tabError As Boolean = False


        For Each tpagechild In tbcTopLevel.TabPages

            ' Tag is reset to 0 before scanning, so a page whose errors were fixed turns back to
            ' normal. Once set to 1 it stays 1 for the rest of this pass, even though tabError is
            ' cleared after each control.
            tpagechild.Tag = 0
            For Each controlItem As Control In tpagechild.Controls

                CheckErrors(controlItem, formError, tabError)

                If tabError = True Then
                    tpagechild.Tag = 1
                End If
                ' Reset after each child because the recursive overload only ever sets the flag to
                ' True and never clears it.
                tabError = False
            Next
        Next

        Return formError

    End Function

    ''' <summary>
    ''' Walks a control tree depth-first. Containers are recursed into, and only leaf controls are
    ''' checked for errors. formError and tabError are only ever raised, never lowered, so callers
    ''' must start them as False. Types are compared exactly, so a control of a type derived from
    ''' Panel or GroupBox is treated as a leaf.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)

        Dim theType As Type = controlItem.GetType
        Dim errorMsg As String = Nothing

        'here you call every button below Tabpage using Recursive Function.
        If theType Is GetType(TabControl) Then

            Dim tCtrl As TabControl = controlItem

            ' Each nested page gets its own flag and Tag, so nested tabs are marked on their own;
            ' any error in them also raises the caller's tabError, so the outer page turns red
            ' too.
            For Each tpage As TabPage In tCtrl.TabPages
                Dim TabError2 As Boolean = False

                tpage.Tag = 0
                For Each controlItem1 As Control In tpage.Controls
                    CheckErrors(controlItem1, formError, TabError2)
                Next

                If TabError2 = True Then
                    tpage.Tag = 1
                    tabError = True
                End If


            Next


        ElseIf theType Is GetType(TabPage) Then

            Dim pagetab As TabPage = controlItem
            For Each controlItem1 As Control In pagetab.Controls
                CheckErrors(controlItem1, formError, tabError)
            Next

        ElseIf theType Is GetType(GroupBox) Then

            Dim groupspan As GroupBox = controlItem

            ' A disabled GroupBox is skipped as a whole, so errors left on controls inside it
            ' don't block writing.
            If controlItem.Enabled = True Then
                For Each controlItem1 As Control In groupspan.Controls
                    CheckErrors(controlItem1, formError, tabError)
                Next
            End If


        ElseIf theType Is GetType(Panel) Then


            Dim panelspan As Panel = controlItem

            If controlItem.Enabled = True Then


                For Each controlItem1 As Control In panelspan.Controls
                    CheckErrors(controlItem1, formError, tabError)
                Next
            End If

        Else

            ' Leaf case: only an enabled control with a non-empty message counts. A disabled
            ' field's stale error is ignored.
            errorMsg = ErrorProvider1.GetError(controlItem)

            If controlItem.Enabled = True And errorMsg.Length > 0 Then
                tabError = True
                formError = True
            End If


        End If


    End Sub

    ''' <summary>
    ''' Recurses through every descendant, not just direct children, so nested controls inside tabs
    ''' and group boxes also get the 20-pixel, middle-right icon placement.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)

        For Each ctrl As Control In controls
            Provider.SetIconPadding(ctrl, 20)
            Provider.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctrl.Controls)
        Next
    End Sub

    ''' <summary>
    ''' Clears both the error and the warning by passing an empty string, which removes the icons.
    ''' With clearChildren set, only the direct children are cleared, because the recursive call
    ''' passes False; e.g. a tab page clears its group boxes but not the inputs inside them.
    ''' </summary>
    Private Sub ClearMessages(ByRef targetControl As Control, Optional ByVal clearChildren As Boolean = False)
        SetError(targetControl, "")
        SetWarning(targetControl, "")

        ' Processes pending window messages after each clear so the removed icons repaint at once.
        Application.DoEvents()

        If clearChildren = True AndAlso targetControl.HasChildren = True Then
            For Each ctrl As Control In targetControl.Controls
                ClearMessages(ctrl, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Appends every non-empty error text under the given controls to the caller's list,
    ''' depth-first with each parent before its children. It adds to the list and never clears it,
    ''' so the caller passes a fresh list.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        For Each ctrl As Control In controls
            Dim text As String = provider.GetError(ctrl)
            If text.Length > 0 Then
                errors.Add(text)
            End If
            ErrorProviderErrorsList(provider, ctrl.Controls, errors)
        Next
    End Sub

    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    ''' <summary>
    ''' A Nothing target is ignored instead of being passed to the provider. An empty or Nothing
    ''' message removes the error icon.
    ''' </summary>
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        If Not sender Is Nothing Then
            ErrorProvider1.SetError(sender, errorString)
        End If
    End Sub

    ''' <summary>
    ''' Same as SetError but on WarningProvider, so warnings never count as errors in CheckErrors.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)

        If Not sender Is Nothing Then
            WarningProvider.SetError(sender, warningString)
        End If

    End Sub

    ''' <summary>
    ''' Keys each input control's Name to its Sequoia constant for both loops. Loop A has two more
    ''' entries, the overclock enable and auto phase-detect boxes, which are not tied to a loop.
    ''' </summary>
    Private Sub BuildControlDictionary()

        ControlDictionary.Add(chkEnableOverclocking.Name, Sequoia.OVERCLOCK_EN)
        ControlDictionary.Add(chkEnableAutoPhaseDetect.Name, Sequoia.AUTO_PH_DETECT_EN)

        ControlDictionary.Add(nudLoopAVidCode.Name, Sequoia.LP0_VID_SETTING_I2C)
        ControlDictionary.Add(nudLoopAOffset.Name, Sequoia.LP0_OFFSET_I2C)
        ControlDictionary.Add(cboLoopAVoutMax.Name, Sequoia.LP0_VOUT_MAX_OVRCLK)
        ControlDictionary.Add(nudLoopASRFast.Name, Sequoia.LP0_DVID_SR_FAST_OVRCLK)
        ControlDictionary.Add(chkLoopAPhaseDoubler.Name, Sequoia.LP0_DOUBLER_MODE_N_CFG)

        ControlDictionary.Add(nudLoopAOCMaxVout.Name, Sequoia.LP0_OC_VMAX)
        ControlDictionary.Add(cboLoopAManualVidType.Name, Sequoia.LP0_MANUAL_VID_TYPE)
        ControlDictionary.Add(cboLoopAManualMinVIDType.Name, Sequoia.LP0_MANUAL_VID_CLAMP_EN)


        ControlDictionary.Add(cboLoopAOCTempScaling.Name, Sequoia.LP0_OC_TEMP_TELEM_SCALE)
        ControlDictionary.Add(cboLoopAOCIoutScaling.Name, Sequoia.LP0_OC_IOUT_TELEM_SCALE)
        ControlDictionary.Add(chkLoopAFswSSEnable.Name, Sequoia.LP0_FSW_SPECTRUM_EN)
        ControlDictionary.Add(nudLoopAFswSSMaxDelta.Name, Sequoia.LP0_MAX_OSRATE_DELTA)
        ControlDictionary.Add(cboLoopAFswSSSweepDuration.Name, Sequoia.LP0_FSW_SPECTRUM_DELAY)
        ControlDictionary.Add(nudLoopALoadline.Name, Sequoia.LP0_KAVP_OVRCLK)

        ControlDictionary.Add(nudLoopBOffset.Name, Sequoia.LP1_OFFSET_I2C)
        ControlDictionary.Add(nudLoopBVidCode.Name, Sequoia.LP1_VID_SETTING_I2C)
        ControlDictionary.Add(cboLoopBVoutMax.Name, Sequoia.LP1_VOUT_MAX_OVRCLK)
        ControlDictionary.Add(nudLoopBSRFast.Name, Sequoia.LP1_DVID_SR_FAST_OVRCLK)
        ControlDictionary.Add(chkLoopBPhaseDoubler.Name, Sequoia.LP1_DOUBLER_MODE_N_CFG)

        ControlDictionary.Add(nudLoopBOCMaxVout.Name, Sequoia.LP1_OC_VMAX)
        ControlDictionary.Add(cboLoopBManualVidType.Name, Sequoia.LP1_MANUAL_VID_TYPE)
        ControlDictionary.Add(cboLoopBManualMinVIDType.Name, Sequoia.LP1_MANUAL_VID_CLAMP_EN)
        ControlDictionary.Add(cboLoopBOCTempScaling.Name, Sequoia.LP1_OC_TEMP_TELEM_SCALE)
        ControlDictionary.Add(cboLoopBOCIoutScaling.Name, Sequoia.LP1_OC_IOUT_TELEM_SCALE)
        ControlDictionary.Add(chkLoopBFswSSEnable.Name, Sequoia.LP1_FSW_SPECTRUM_EN)
        ControlDictionary.Add(nudLoopBFswSSMaxDelta.Name, Sequoia.LP1_MAX_OSRATE_DELTA)
        ControlDictionary.Add(cboLoopBFswSSSweepDuration.Name, Sequoia.LP1_FSW_SPECTRUM_DELAY)
        ControlDictionary.Add(nudLoopBLoadline.Name, Sequoia.LP1_KAVP_OVRCLK)

    End Sub

    ''' <summary>
    ''' Shared check for every combo box: SelectedIndex -1 (nothing chosen, e.g. after the list is
    ''' cleared) sets an error, which the timer's CheckErrors then sees and uses to disable Write.
    ''' Any other index clears the error.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopAOCTempScaling.SelectedIndexChanged, _
                                                                                     cboLoopAOCIoutScaling.SelectedIndexChanged, _
                                                                                     cboLoopAFswSSSweepDuration.SelectedIndexChanged, _
                                                                                     cboLoopAVoutMax.SelectedIndexChanged, _
                                                                                     cboLoopBFswSSSweepDuration.SelectedIndexChanged, _
                                                                                     cboLoopBVoutMax.SelectedIndexChanged, _
                                                                                     cboLoopBOCTempScaling.SelectedIndexChanged, _
                                                                                     cboLoopBOCIoutScaling.SelectedIndexChanged, _
                                                                                     cboLoopAManualMinVIDType.SelectedIndexChanged, _
                                                                                     cboLoopBManualMinVIDType.SelectedIndexChanged, _
                                                                                     cboLoopAManualVidType.SelectedIndexChanged, _
                                                                                     cboLoopBManualVidType.SelectedIndexChanged


        Dim Errormessage As String = ""
        Dim cbo As ComboBox = CType(sender, ComboBox)

        If cbo.SelectedIndex = -1 Then
            Errormessage = "Select a valid item"
        Else
            Errormessage = ""
        End If

        'Set the error
        SetError(cbo, Errormessage)
        ' This runs even during the first load, because it has no FormLoaded check.
        btnWrite.Text = "Write to device*"
    End Sub



    ''' <summary>
    ''' cboLoopAManualVidType also raises cbo_SelectedIndexChanged, so a change both validates the
    ''' box and runs the two loop A actions here.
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
    ''' VID code and offset changes run Action_51_5A, which the manual VID type handler also runs.
    ''' The FormLoaded check skips it while Load's first RefreshForm is filling the values.
    ''' </summary>
    Private Sub nudLoopAHighLowByte_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAVidCode.ValueChanged, _
                                                                                                                         nudLoopAOffset.ValueChanged


        If FormLoaded Then
            Action_51_5A()
            btnWrite.Text = "Write to device*"
        End If
    End Sub


    Private Sub nudloopBHighLowByte_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBVidCode.ValueChanged, _
                                                                                                                   nudLoopBOffset.ValueChanged

        If FormLoaded Then
            Action_51_5B()
            btnWrite.Text = "Write to device*"
        End If
    End Sub


    ''' <summary>
    ''' Also handles the VID code and offset boxes that the handlers above cover, so those changes
    ''' mark the button twice with the same text.
    ''' </summary>
    Private Sub nud_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        nudLoopAOffset.ValueChanged, _
        nudLoopAVidCode.ValueChanged, _
        nudLoopASRFast.ValueChanged, _
        nudLoopAOCMaxVout.ValueChanged, _
        nudLoopALoadline.ValueChanged, _
        nudLoopBOffset.ValueChanged, _
        nudLoopBVidCode.ValueChanged, _
        nudLoopBSRFast.ValueChanged, _
        nudLoopBOCMaxVout.ValueChanged, _
        nudLoopBLoadline.ValueChanged

        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' If the user leaves the box with its text deleted, the current Value is written back; the
    ''' child at index 1 is the box's editable text part. The format has one zero per decimal place:
    ''' DecimalPlaces 3 gives "0." padded to 5 characters, "0.000", so Value 1.2 shows as "1.200".
    ''' </summary>
    Private Sub nud_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        nudLoopAOffset.Leave, _
        nudLoopAVidCode.Leave, _
        nudLoopASRFast.Leave, _
        nudLoopAOCMaxVout.Leave, _
        nudLoopALoadline.Leave, _
        nudLoopAFswSSMaxDelta.Leave, _
        nudLoopBOffset.Leave, _
        nudLoopBVidCode.Leave, _
        nudLoopBSRFast.Leave, _
        nudLoopBOCMaxVout.Leave, _
        nudLoopBLoadline.Leave, _
        nudLoopBFswSSMaxDelta.Leave

        Dim nud As NumericUpDown = DirectCast(sender, NumericUpDown)
        If nud.Controls(1).Text = "" Then
            nud.Controls(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"))
        End If
    End Sub

    ''' <summary>
    ''' Unlike the numeric handlers, these check boxes mark the form as changed even during the
    ''' first load, since there is no FormLoaded check.
    ''' </summary>
    Private Sub chk_CheckChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        chkLoopAFswSSEnable.CheckedChanged, _
        chkLoopBFswSSEnable.CheckedChanged, _
        chkEnableAutoPhaseDetect.CheckedChanged, _
        chkLoopAPhaseDoubler.CheckedChanged, _
        chkLoopBPhaseDoubler.CheckedChanged


        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' Only after load, and only when overclocking is turned on, does this reload each loop's Vout
    ''' max list from its VID table register and re-check all three overclock combo boxes per loop.
    ''' Turning it off only marks the form as changed.
    ''' </summary>
    Private Sub chkEnableOverclocking_CheckChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableOverclocking.CheckedChanged
        Dim errorMsg As String
        Dim loopTableRegValue As Integer
        If FormLoaded Then
            If chkEnableOverclocking.Checked Then
                loopTableRegValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VID_TABLE)
                ' Table value 2 has no Vout max list here: the list is cleared and given this
                ' message, which is set after the clear so it is the one left on the box.
                If loopTableRegValue = 2 Then
                    cboLoopAVoutMax.Items.Clear()
                    errorMsg = "Loop A VID Table is set to an incorrect 6.25mV."
                    SetError(cboLoopAVoutMax, errorMsg)
                Else
                    ' Refilling the list may leave nothing selected, so the selection is checked
                    ' again right after.
                    PopulateVoutComboBox(cboLoopAVoutMax, loopTableRegValue)
                    If cboLoopAVoutMax.SelectedIndex = -1 Then
                        SetError(cboLoopAVoutMax, "Select a valid item")
                    Else
                        SetError(cboLoopAVoutMax, "")
                    End If
                End If
                ' The scaling boxes are checked here as well, because an empty selection would
                ' otherwise carry no error mark until the user changed it.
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

                'loop B
                loopTableRegValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VID_TABLE)
                If loopTableRegValue = 2 Then
                    cboLoopBVoutMax.Items.Clear()
                    errorMsg = "Loop B VID Table is set to an incorrect 6.25mV."
                    SetError(cboLoopBVoutMax, errorMsg)
                Else
                    PopulateVoutComboBox(cboLoopBVoutMax, loopTableRegValue)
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
    ''' This enables the overclocking labels, inputs and unit labels for both loops. Neither loop has
    ''' an Icc max control on this page.
    ''' </summary>
    Private Sub EnableOverclockGroup()
        ' Loop A overclock controls: label, input and unit label are enabled together so no label
        ' is left greyed out next to a live input.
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

        ' The loop B block enables the same set as loop A, in the same order. The VID code,
        ' offset, loadline and spread-spectrum controls are not touched here.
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
