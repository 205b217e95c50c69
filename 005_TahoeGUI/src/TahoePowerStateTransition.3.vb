' Provides a form for editing per-loop power-state transition settings of the device currently
' selected in the main window, with two loops shown as tab pages. Load maps control names to
' register fields, fills the controls through RefreshForm, and only then sets FormLoaded, which
' every change handler checks before marking the Write button dirty or flagging errors. A
' self-restarting timer then re-reads the global selection, updates the title, and enables or
' disables controls from ErrorProvider1 messages and the link state. CheckErrors marks tab pages
' holding errors with Tag = 1, and TabControl_DrawItem paints those captions red. Closing the form
' by the user hides it instead, so the same instance is reused.
Imports System.Math
Imports System.ComponentModel

Partial Public Class TahoePowerStateTransition
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order matters: the dictionary is built before the first RefreshForm, and FormLoaded is
    ''' set last so the change events raised while controls are filled neither add errors nor append
    ''' the asterisk to the Write button.
    ''' </summary>
    Private Sub TahoePowerStateTransition_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Both providers are padded over the same recursive control tree, so error and warning
        ' icons sit 25 pixels to the right of every control, including those nested in tabs and
        ' group boxes.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)

        BuildControlDictionary()
        RefreshForm()
        ' Owner drawing routes caption painting through TabControl_DrawItem, which is what makes
        ' red captions for pages with errors possible.
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed
        tbcLoopA.DrawMode = TabDrawMode.OwnerDrawFixed
        tbcLoopB.DrawMode = TabDrawMode.OwnerDrawFixed
        LoopACheckTabStatus()
        LoopBCheckTabStatus()

        ' The timer is started only once here; each tick stops and restarts it.
        tmrErrorProvider.Start()

        FormLoaded = True
    End Sub

    Private Sub TahoePowerStateTransition_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Load already refreshes the first time, so this covers a hidden form being shown again
        ' and picks up a device selection changed while it was hidden.
        If FormLoaded And Me.Visible Then
            RefreshForm()
        End If
    End Sub

#Region "========== Form Open/Close Methods =========="
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cpar As CreateParams = MyBase.CreateParams
            'This CreateParams matches WS_EX_COMPOSITED, which helps prevent flickering
            cpar.ExStyle = cpar.ExStyle Or &H2000000
            Return cpar
        End Get
    End Property


    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        ' User closes (for example the title-bar X) are cancelled, while shutdown,
        ' Application.Exit and owner closing go through. MyBase runs after Cancel is set so
        ' FormClosing subscribers see the final decision, and Hide runs in every case.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            'DON'T CLOSE
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Hiding keeps the instance and its control values alive for the next VisibleChanged refresh.
    ''' </summary>
    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub
#End Region

    ''' <summary>
    ''' After the registers are written, the main window is told that "Tahoe" changed so it can
    ''' update its own views.
    ''' </summary>
    Private Sub btnWrite_Click(sender As System.Object, e As System.EventArgs) Handles btnWrite.Click
        UpdateRegisters()
        frmMain.NotifyPropertyChanged("Tahoe")
    End Sub

    ''' <summary>
    ''' Reloading from the device discards unsaved edits, so the trailing asterisk that marks
    ''' pending changes is removed and any error on the Write button is cleared.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As System.Object, e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub
    ''' <summary>
    ''' Shared painter for the top-level and both loop tab controls. The selected tab is bold blue
    ''' and the others regular black, but a page whose Tag is above 0 is red either way, because
    ''' that check runs after the selection colour is chosen. The font, brush and StringFormat are
    ''' created per call and disposed at the end.
    ''' </summary>
    Private Sub TabControl_DrawItem(sender As Object, e As DrawItemEventArgs) Handles tbcTopLevel.DrawItem, tbcLoopA.DrawItem, tbcLoopB.DrawItem
        Dim TC As TabControl = sender
        Dim grfx As Graphics = e.Graphics
        Dim f As Font = TC.Font
        Dim col As New SolidBrush(Color.Black)
        Dim rectf As RectangleF
        rectf = TC.GetTabRect(e.Index)
        If TC.SelectedIndex = e.Index Then
            f = New Font(f, FontStyle.Bold)
            col.Color = Color.Blue
        Else
            f = New Font(f, FontStyle.Regular)
        End If
        If TC.TabPages(e.Index).Tag > 0 Then
            col.Color = Color.Red
        End If
        Dim strf As New StringFormat
        strf.Alignment = StringAlignment.Center
        strf.LineAlignment = StringAlignment.Center
        grfx.DrawString(TC.TabPages(e.Index).Text, f, col, rectf, strf)
        strf.Dispose()
        col.Dispose()
        f.Dispose()
    End Sub

    Private Sub tmrErrorProvider_Tick(sender As Object, e As EventArgs) Handles tmrErrorProvider.Tick
        ' Stopping at entry and restarting at the end makes the interval count from the end of
        ' this work rather than from the previous tick.
        tmrErrorProvider.Stop()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then
            ' The 8-bit form is the stored address times two, e.g. 0x30 shows as 0x60; PadLeft
            ' keeps two digits, so 0x5 shows as 0x05.
            If Use8BitAddress Then
                Text = "Power State Transition - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Text = "Power State Transition  - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        ' The states are checked in priority order: no device disables every control, errors
        ' disable only Write, a lost link while online disables Write and Refresh, and otherwise
        ' everything is enabled and both warnings cleared. CheckErrors runs only when a device is
        ' selected, so page tags keep their old values while no device is chosen.
        If SelectedDeviceIndex = -1 Then
            For Each obj As Control In Me.Controls
                obj.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() Then
            For Each obj As Control In Me.Controls
                obj.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)
        ElseIf OnLineMode = True And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
            For Each obj As Control In Me.Controls
                obj.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            For Each obj As Control In Me.Controls
                obj.Enabled = True
            Next
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If
        ' Refresh also redraws child controls, so nested loop tab captions repaint with the tags
        ' CheckErrors just set.
        tbcTopLevel.Refresh()

        tmrErrorProvider.Start()
    End Sub
    ''' <summary>
    ''' Returns True when any control on any page has a non-empty ErrorProvider1 message. Each
    ''' page's Tag is reset to 0 and set to 1 once a control on it fails; tabFailed is cleared after
    ''' each control, but the Tag stays 1.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim Tab As TabPage
        Dim Failed As Boolean
        Dim tabFailed As Boolean
        Failed = False
        tabFailed = False
        For Each Tab In tbcTopLevel.TabPages()
            Tab.Tag = 0
            For Each control As Control In Tab.Controls
                CheckErrors(control, Failed, tabFailed)
                If tabFailed Then Tab.Tag = 1
                tabFailed = False
            Next
        Next
        Return Failed
    End Function
    ''' <summary>
    ''' Recursive walk with ByRef flags. A TabControl gets a fresh flag per inner page, tags that
    ''' page, and reports failure up so the enclosing page turns red as well. A GroupBox passes the
    ''' caller's flags straight through. Any other control is a leaf checked only against
    ''' ErrorProvider1, so WarningProvider messages never count. Types are compared exactly, so
    ''' subclasses of these types and other containers such as panels are treated as leaves and
    ''' their children are not inspected.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim thisObj As Object = controlItem
        Dim objType As Type = thisObj.GetType

        If objType = GetType(TabControl) Then
            Dim TabControlItem As TabControl = thisObj
            For Each Tab As TabPage In TabControlItem.TabPages
                Dim TabFailed As Boolean = False
                Tab.Tag = 0
                For Each control As Control In Tab.Controls
                    CheckErrors(control, formError, TabFailed)
                Next
                If TabFailed Then
                    Tab.Tag = 1
                    tabError = True
                End If
            Next
        ElseIf objType = GetType(GroupBox) Then
            Dim groupControl As GroupBox = thisObj
            For Each control As Control In groupControl.Controls
                CheckErrors(control, formError, tabError)
            Next
        Else
            If ErrorProvider1.GetError(controlItem).Length > 0 Then
                tabError = True
                formError = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Applies the padding and alignment to every descendant, not only direct children.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each control As Control In controls
            Provider.SetIconPadding(control, 25)
            Provider.SetIconAlignment(control, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, control.Controls)
        Next
    End Sub
    ''' <summary>
    ''' Depth-first: a control's own message is added before the messages of its children, and empty
    ''' messages are skipped.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        Dim Message As String
        For Each control As Control In controls
            Message = provider.GetError(control)
            If Message.Length > 0 Then errors.Add(Message)
            ErrorProviderErrorsList(provider, control.Controls, errors)
        Next
    End Sub

    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub
    ''' <summary>
    ''' Warnings use a separate provider, so they show an icon but are not counted by CheckErrors
    ''' and never block Write.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(sender, warningString)
    End Sub

    ''' <summary>
    ''' Keys are control names and values are register fields. Fields can repeat: both loops'
    ''' Ignore-Set-PS checkboxes use PD_IGNORE_PS, and loop B's drop-to-1, 2 and 3 thresholds use
    ''' PD_DROP_THRESH7, 6 and 5, the same fields loop A uses for drop-to-7, 6 and 5. It is called
    ''' once, from Load.
    ''' </summary>
    Private Sub BuildControlDictionary()
        ControlDictionary.Add(chkLoopAIgnoreSetPS.Name, Tahoe.PD_IGNORE_PS)
        ControlDictionary.Add(nudLoopARebalancingTime.Name, Tahoe.LP0_PD_DROP_IBAL_DLY)
        ControlDictionary.Add(cboLoopAAtrPs1.Name, Tahoe.LP0_ATR_PS1_EN)
        ControlDictionary.Add(cboLoopAAtrPs2.Name, Tahoe.LP0_ATR_PS2_EN)
        ControlDictionary.Add(nudLoopAPhaseAddHysteresis.Name, Tahoe.LP0_PD_ADD_HYST)
        ControlDictionary.Add(nudLoopAPhaseDropTo1Phase.Name, Tahoe.PD_DROP_THRESH1)
        ControlDictionary.Add(nudLoopAPhaseDropTo2Phase.Name, Tahoe.PD_DROP_THRESH2)
        ControlDictionary.Add(nudLoopAPhaseDropTo3Phase.Name, Tahoe.PD_DROP_THRESH3)
        ControlDictionary.Add(nudLoopAPhaseDropTo4Phase.Name, Tahoe.PD_DROP_THRESH4)
        ControlDictionary.Add(nudLoopAPhaseDropTo5Phase.Name, Tahoe.PD_DROP_THRESH5)
        ControlDictionary.Add(nudLoopAPhaseDropTo6Phase.Name, Tahoe.PD_DROP_THRESH6)
        ControlDictionary.Add(nudLoopAPhaseDropTo7Phase.Name, Tahoe.PD_DROP_THRESH7)
        ControlDictionary.Add(nudLoopADropDelay.Name, Tahoe.LP0_PD_DROP_DLY)
        ControlDictionary.Add(nudLoopAPhaseAddVerrorThreshold.Name, Tahoe.LP0_PD_EXIT_THR)
        ControlDictionary.Add(nudLoopAVinScaleFactor.Name, Tahoe.LP0_PD_VIN_GAIN)
        ControlDictionary.Add(nudLoopACurrentReadingGainAdjust.Name, Tahoe.LP0_PFM_ILOAD_TRIM)
        ControlDictionary.Add(nudLoopAHiZDelayCompensation.Name, Tahoe.LP0_PFM_TOFF_ADJ)
        ControlDictionary.Add(nudLoopALoadlineInPFM.Name, Tahoe.LP0_DKAVP_PFM)
        ControlDictionary.Add(nudLoopAOffsetVout.Name, Tahoe.LP0_PFM_OFFSET)
        ControlDictionary.Add(nudLoopAKpAVP.Name, Tahoe.LP0_KP_AVP_INDEX_PFM)
        ControlDictionary.Add(txtLoopAInductor.Name, Tahoe.LP0_L_DIV_TCLK)
        ControlDictionary.Add(nudLoopACurrentThresholdEnterPFM.Name, Tahoe.LP0_PFM_ENTRY_THRESH)
        ControlDictionary.Add(nudLoopACurrentThresholdExitPFM.Name, Tahoe.LP0_PFM_EXIT_THRESH)
        ControlDictionary.Add(nudLoopAVdropThresholdExitPFM.Name, Tahoe.LP0_PFM_EXIT_THR)
        ControlDictionary.Add(nudLoopAMinHizDurationExitPFM.Name, Tahoe.LP0_PFM_THIZ_THRESH)
        ControlDictionary.Add(chkLoopBIgnoreSetPS.Name, Tahoe.PD_IGNORE_PS)
        ControlDictionary.Add(nudLoopBRebalancingTime.Name, Tahoe.LP1_PD_DROP_IBAL_DLY)
        ControlDictionary.Add(cboLoopBAtrPs1.Name, Tahoe.LP1_ATR_PS1_EN)
        ControlDictionary.Add(cboLoopBAtrPs2.Name, Tahoe.LP1_ATR_PS2_EN)
        ControlDictionary.Add(nudLoopBPhaseAddHysteresis.Name, Tahoe.LP1_PD_ADD_HYST)
        ControlDictionary.Add(nudLoopBPhaseDropTo1Phase.Name, Tahoe.PD_DROP_THRESH7)
        ControlDictionary.Add(nudLoopBPhaseDropTo2Phase.Name, Tahoe.PD_DROP_THRESH6)
        ControlDictionary.Add(nudLoopBPhaseDropTo3Phase.Name, Tahoe.PD_DROP_THRESH5)
        ControlDictionary.Add(nudLoopBDropDelay.Name, Tahoe.LP1_PD_DROP_DLY)
        ControlDictionary.Add(nudLoopBPhaseAddVerrorThreshold.Name, Tahoe.LP1_PD_EXIT_THR)
        ControlDictionary.Add(nudLoopBVinScaleFactor.Name, Tahoe.LP1_PD_VIN_GAIN)
        ControlDictionary.Add(nudLoopBCurrentReadingGainAdjust.Name, Tahoe.LP1_PFM_ILOAD_TRIM)
        ControlDictionary.Add(nudLoopBHiZDelayCompensation.Name, Tahoe.LP1_PFM_TOFF_ADJ)
        ControlDictionary.Add(nudLoopBLoadlineInPFM.Name, Tahoe.LP1_DKAVP_PFM)
        ControlDictionary.Add(nudLoopBOffsetVout.Name, Tahoe.LP1_PFM_OFFSET)
        ControlDictionary.Add(nudLoopBKpAVP.Name, Tahoe.LP1_KP_AVP_INDEX_PFM)
        ControlDictionary.Add(txtLoopBInductor.Name, Tahoe.LP1_L_DIV_TCLK)
        ControlDictionary.Add(nudLoopBCurrentThresholdEnterPFM.Name, Tahoe.LP1_PFM_ENTRY_THRESH)
        ControlDictionary.Add(nudLoopBCurrentThresholdExitPFM.Name, Tahoe.LP1_PFM_EXIT_THRESH)
        ControlDictionary.Add(nudLoopBVdropThresholdExitPFM.Name, Tahoe.LP1_PFM_EXIT_THR)
        ControlDictionary.Add(nudLoopBMinHizDurationExitPFM.Name, Tahoe.LP1_PFM_THIZ_THRESH)
    End Sub

    ''' <summary>
    ''' A SelectedIndex of -1 means no item is chosen, which sets an error; the next timer tick then
    ''' sees it and disables Write. Any other change clears the error and marks the form dirty.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoopAAtrPs2.SelectedIndexChanged, cboLoopAAtrPs1.SelectedIndexChanged, cboLoopBAtrPs2.SelectedIndexChanged, cboLoopBAtrPs1.SelectedIndexChanged
        Dim thisCbo As ComboBox
        Dim Msg As String = ""
        If FormLoaded Then
            thisCbo = CType(sender, ComboBox)
            If thisCbo.SelectedIndex = -1 Then
                Msg = "Select a valid item"
            Else
                Msg = ""
            End If
            SetError(thisCbo, Msg)
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Same validation as cbo_SelectedIndexChanged, with loop A's tab status also rechecked because
    ''' these combos set auto-phasing per power state.
    ''' </summary>
    Private Sub cboLoopAAutoPhasing_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoopAPS3PFM.SelectedIndexChanged, cboLoopAPS2AutoPhasing.SelectedIndexChanged, cboLoopAPS1AutoPhasing.SelectedIndexChanged, cboLoopAPS0AutoPhasing.SelectedIndexChanged
        Dim thisCbo As ComboBox
        Dim Msg As String = ""
        If FormLoaded Then
            LoopACheckTabStatus()

            thisCbo = CType(sender, ComboBox)
            If thisCbo.SelectedIndex = -1 Then
                Msg = "Select a valid item"
            Else
                Msg = ""
            End If
            SetError(thisCbo, Msg)
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    ''' <summary>
    ''' Loop B counterpart of cboLoopAAutoPhasing_SelectedIndexChanged.
    ''' </summary>
    Private Sub cboLoopBAutoPhasing_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoopBPS3PFM.SelectedIndexChanged, cboLoopBPS2AutoPhasing.SelectedIndexChanged, cboLoopBPS1AutoPhasing.SelectedIndexChanged, cboLoopBPS0AutoPhasing.SelectedIndexChanged
        Dim thisCbo As ComboBox
        Dim Msg As String = ""
        If FormLoaded Then
            LoopBCheckTabStatus()

            thisCbo = CType(sender, ComboBox)
            If thisCbo.SelectedIndex = -1 Then
                Msg = "Select a valid item"
            Else
                Msg = ""
            End If
            SetError(thisCbo, Msg)
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Only marks pending changes. The two drop-delay controls are also handled by
    ''' nudSpecial_ValueChanged, so both handlers run for them.
    ''' </summary>
    Private Sub nud_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopAVinScaleFactor.ValueChanged, nudLoopAPhaseAddVerrorThreshold.ValueChanged, nudLoopADropDelay.ValueChanged, nudLoopAKpAVP.ValueChanged, nudLoopAOffsetVout.ValueChanged, nudLoopALoadlineInPFM.ValueChanged, nudLoopAHiZDelayCompensation.ValueChanged, nudLoopACurrentReadingGainAdjust.ValueChanged, nudLoopACurrentThresholdEnterPFM.ValueChanged, nudLoopAMinHizDurationExitPFM.ValueChanged, nudLoopAVdropThresholdExitPFM.ValueChanged, nudLoopACurrentThresholdExitPFM.ValueChanged, nudLoopBVinScaleFactor.ValueChanged, nudLoopBPhaseAddVerrorThreshold.ValueChanged, nudLoopBDropDelay.ValueChanged, nudLoopBMinHizDurationExitPFM.ValueChanged, nudLoopBVdropThresholdExitPFM.ValueChanged, nudLoopBCurrentThresholdExitPFM.ValueChanged, nudLoopBCurrentThresholdEnterPFM.ValueChanged, nudLoopBKpAVP.ValueChanged, nudLoopBOffsetVout.ValueChanged, nudLoopBLoadlineInPFM.ValueChanged, nudLoopBHiZDelayCompensation.ValueChanged, nudLoopBCurrentReadingGainAdjust.ValueChanged
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    ''' <summary>
    ''' Converts a raw code into the value shown in the matching text box. Codes below 16 are shown
    ''' as is; above that, Factor = raw \ 16, BaseVal = raw Mod 16 and the value is (16 + BaseVal) *
    ''' 2 ^ (Factor - 1). Raw 37 gives Factor 2 and BaseVal 5, so (21) * 2 = 42; raw 50 gives 18 * 4
    ''' = 72. The scale is continuous: 31 shows 31 and 32 shows 32. The rebalancing controls are not
    ''' in nud_ValueChanged, so this handler is what marks them dirty.
    ''' </summary>
    Private Sub nudSpecial_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopADropDelay.ValueChanged, nudLoopBDropDelay.ValueChanged, nudLoopARebalancingTime.ValueChanged, nudLoopBRebalancingTime.ValueChanged
        Dim thisNUD As NumericUpDown
        Dim RawVal As Int32
        Dim BaseVal As Int32
        Dim Factor As Int32
        thisNUD = sender
        If FormLoaded Then
            Select Case thisNUD.Name
                Case nudLoopARebalancingTime.Name
                    RawVal = Convert.ToInt32(thisNUD.Value)
                    If RawVal < 16 Then
                        txtLoopARebalancingTime.Text = RawVal.ToString
                    Else
                        Factor = RawVal \ 16
                        BaseVal = RawVal Mod 16
                        ' The ^ operator yields a Double, so the text is the Double's string form,
                        ' such as "42".
                        txtLoopARebalancingTime.Text = ((16 + BaseVal) * 2 ^ (Factor - 1)).ToString
                    End If
                Case nudLoopADropDelay.Name
                    RawVal = Convert.ToInt32(thisNUD.Value)
                    If RawVal < 16 Then
                        txtLoopADropDelay.Text = RawVal.ToString
                    Else
                        Factor = RawVal \ 16
                        BaseVal = RawVal Mod 16
                        txtLoopADropDelay.Text = ((16 + BaseVal) * 2 ^ (Factor - 1)).ToString
                    End If
                Case nudLoopBRebalancingTime.Name
                    RawVal = Convert.ToInt32(thisNUD.Value)
                    If RawVal < 16 Then
                        txtLoopBRebalancingTime.Text = RawVal.ToString
                    Else
                        Factor = RawVal \ 16
                        BaseVal = RawVal Mod 16
                        txtLoopBRebalancingTime.Text = ((16 + BaseVal) * 2 ^ (Factor - 1)).ToString
                    End If
                Case nudLoopBDropDelay.Name
                    RawVal = Convert.ToInt32(thisNUD.Value)
                    If RawVal < 16 Then
                        txtLoopBDropDelay.Text = RawVal.ToString
                    Else
                        Factor = RawVal \ 16
                        BaseVal = RawVal Mod 16
                        txtLoopBDropDelay.Text = ((16 + BaseVal) * 2 ^ (Factor - 1)).ToString
                    End If
            End Select
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        ' With no device selected the controls keep whatever values they last showed.
        If SelectedDeviceIndex = -1 Then Exit Sub

        If Use8BitAddress Then
            Text = "Power State Transition - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
        Else
            Text = "Power State Transition - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        End If

        ' A zero in LP1_NPH_MAX removes the loop B page and a non-zero value puts it back at index
        ' 1. The page count checks make both steps idempotent, since the top level holds one page
        ' without loop B and two with it.
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX) = 0 Then
            If tbcTopLevel.TabPages.Count = 2 Then
                tbcTopLevel.TabPages.Remove(tabLoopB)
            End If
        Else
            If tbcTopLevel.TabPages.Count = 1 Then
                tbcTopLevel.TabPages.Insert(1, tabLoopB)
            End If
        End If

        ' Only pages currently in tbcTopLevel are refreshed, so a removed loop B page keeps stale
        ' values until it is inserted again.
        For Each tabitem As TabPage In tbcTopLevel.TabPages()
            For Each groupItem As Control In tabitem.Controls
                RefreshForm(groupItem)
            Next
        Next

    End Sub

End Class
