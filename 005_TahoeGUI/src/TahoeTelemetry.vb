' Shows live readings, min/max values and fault lists for the device selected in the main window,
' and edits a few filter and selection registers of that device. Controls map by Name to register
' objects in ControlDictionary. RefreshForm walks the tab pages and copies register values into
' the controls; UpdateRegisters walks the filter tab, stages the control values, writes them as
' one list and reads them back. tmrErrorProvider follows the selection, enables controls and
' colours tab headers through CheckErrors and DrawItem, while timerTelemetry fills in the readings
' from the Board model. Load builds the dictionary and the list rows before either timer can use
' them.
Imports System.ComponentModel

Public Class TahoeTelemetry

    ''' <summary>
    ''' Keyed by control Name. Every CheckBox, NumericUpDown or ComboBox reached by RefreshForm or
    ''' UpdateRegisters must have an entry, because lookups go through Item, which throws when the
    ''' key is absent.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' Set only at the very end of Load, so the value-change calculations and the visibility
    ''' refresh ignore the first filling of the controls.
    ''' </summary>
    Private FormLoaded As Boolean = False

    ''' <summary>
    ''' WithEvents binding to the main form, so its PropertyChanged notifications reach
    ''' RegisterUpdate_Event. btnWrite_Click raises the "Tahoe" name through this same form.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

    ''' <summary>
    ''' Local copies of the global selection, refreshed by RefreshForm and by each error-timer tick.
    ''' The telemetry timer and the register reads and writes use these copies, not the globals. A
    ''' device index of -1 means nothing is selected.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0

    Private btnInputReset As Button
    Private btnLoopAReset As Button
    Private btnLoopBReset As Button
    Private dicTahoeFaults As Dictionary(Of Integer, String)

    ''' <summary>
    ''' Any "Tahoe" notification on the main form, including the one sent by this form's own Write
    ''' button, leads to a full re-read of the controls from the register model.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "Tahoe" Then RefreshForm()
    End Sub

    ''' <summary>
    ''' Refreshes when the window becomes visible again, so values changed elsewhere while it was
    ''' hidden are shown. The FormLoaded check keeps it from running before Load has built the
    ''' dictionary that RefreshForm needs.
    ''' </summary>
    Private Sub TahoeOnOffSettings_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        If (Me.Visible = True) And (FormLoaded = True) Then RefreshForm()
    End Sub

    ''' <summary>
    ''' Sets up icons, the control dictionary, tab drawing and the telemetry rows, then starts both
    ''' timers. FormLoaded is raised only after all of this is done.
    ''' </summary>
    Private Sub TahoeTelemetry_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        '   Display the red exclamation warning to the right of the control.
        '   Will display an empty string as the error description or when
        '   there is no error condition on the control.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        ' Both providers are padded across the same control tree, taken from ErrorProvider1's
        ' container, so warning icons and error icons sit at the same spot to the right of each
        ' control.
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        ' The write button's own provider uses a smaller 5-pixel gap. UpdateRegisters uses this
        ' provider to report write results.
        errWriteButton.SetIconPadding(btnWrite, 5)

        ' Fill Dictionary, then update the form values
        BuildControlDictionary()
        ' Must come after BuildControlDictionary, because RefreshForm looks up each control's
        ' register by its name.
        RefreshForm()
        ' Owner drawing makes the tab control raise DrawItem for each header, which is how pages
        ' with errors get red titles.
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed

        ' Start the error provider timer
        tmrErrorProvider.Start()

        ' Creates the list view rows that UpdateBasic later reaches by fixed index, so it has to
        ' run before the first telemetry tick.
        GenerateBasicTelemetryList()

        ' Set here and in the visibility handler while polling runs, and cleared whenever polling
        ' stops.
        CheckDeviceStatus = True

        timerTelemetry.Enabled = True
        timerTelemetry.Start()

        ' Set last, so nud_ValueChanged skips its calculations during the first RefreshForm, which
        ' fills the same text fields itself.
        FormLoaded = True

    End Sub

    ''' <summary>
    ''' CreateParams is read when the window handle is created, so the extra style applies to the
    ''' form and its child controls for the whole life of the window.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim pm As CreateParams = MyBase.CreateParams
            pm.ExStyle = pm.ExStyle Or &H2000000         ' Turn on WS_EX_COMPOSITED 
            Return pm
        End Get
    End Property

    Private Sub btnWrite_Click(sender As System.Object, e As System.EventArgs) Handles btnWrite.Click
        UpdateRegisters()
        ' Raises the same "Tahoe" name that RegisterUpdate_Event listens for, so other windows
        ' bound to the main form can pick up the new values.
        frmMain.NotifyPropertyChanged("Tahoe")
    End Sub

    ''' <summary>
    ''' Re-reads the register model into the controls, then clears any write-failure icon and the
    ''' pending-change asterisk on the Write button.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    'This TabControl_DrawItem event will draw the tab headers with red color when there is an error.
    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles tbcTopLevel.DrawItem

        Dim TabC As TabControl = sender                 ' SendingObject
        Dim paint_brush As Graphics = e.Graphics                 ' Graphic variable
        Dim header_font As Font = TabC.Font                ' Font property of tab
        Dim header_brush As New SolidBrush(Color.Black)        ' Solid Brush  
        Dim header_l As RectangleF = TabC.GetTabRect(e.Index)    ' tab control 

        ' The selected tab is drawn bold and blue. Any page whose Tag is above 0, as set by
        ' CheckErrors, is drawn red, which overrides the blue but keeps the bold face.
        If (TabC.SelectedIndex = e.Index) Then
            ' A new Font is made in both branches, so the Dispose at the end releases only this
            ' copy and never the tab control's own Font.
            header_font = New Font(header_font, FontStyle.Bold)
            header_brush.Color = Color.Blue
        Else
            header_font = New Font(header_font, FontStyle.Regular)
        End If
        If TabC.TabPages(e.Index).Tag > 0 Then header_brush.Color = Color.Red
        ' Set text center work 
        Dim sf As New StringFormat()
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        ' The title is centred both ways inside the header rectangle given by GetTabRect.
        paint_brush.DrawString(TabC.TabPages(e.Index).Text, header_font, header_brush, header_l, sf)
        sf.Dispose()
        header_brush.Dispose()
        header_font.Dispose()
    End Sub

    ''' <summary>
    ''' The timer is stopped while it works and started again at the end, so its interval is counted
    ''' from the end of each pass.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        'This routine handles the red exclamation point icons for invalid data entries.

        tmrErrorProvider.Stop()

        ' Reads the global selection fresh on every tick so the form follows selection changes
        ' made in the main window.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If (SelectedDeviceIndex) <> -1 Then
            If Use8BitAddress Then
                ' With Use8BitAddress the address is doubled: address &H40 shows "Telemetry -
                ' 0x80", and without the flag it shows "0x40". Hex digits are left-padded to two,
                ' so address 5 shows "0x05".
                Me.Text = "Telemetry - 0x" & Hex((Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2)).PadLeft(2, "0")
            Else
                Me.Text = "Telemetry - 0x" & Hex((Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress)).PadLeft(2, "0")
            End If
        End If

        ' The branches are tested in order: no device, then validation errors, then lost
        ' communication while online, then normal. Only the first match applies. CheckErrors runs
        ' only when a device is selected, and it also rewrites every page's Tag.
        If (SelectedDeviceIndex = -1) Then
            '--> Disable all controls
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")

        ElseIf CheckErrors() Then
            '--> Enable all controls
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = True
            Next
            ' The other controls stay enabled so the user can correct the marked entries; only
            ' writing is blocked.
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)

        ElseIf OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
            '--> Enable all controls
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

        Else
            '--> Enable all controls
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = True
            Next
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If

        ' Forces the tab headers to redraw, so DrawItem shows the Tag values that CheckErrors has
        ' just rewritten.
        tbcTopLevel.Refresh()
        tmrErrorProvider.Start()

    End Sub

    ''' <summary>
    ''' Scans every control on every page of tbcTopLevel for a non-empty ErrorProvider1 message. A
    ''' page's Tag becomes 1 if any control beneath it has one, and 0 otherwise. Returns True if any
    ''' such control exists anywhere. WarningProvider messages are not counted.
    ''' </summary>
    Private Function CheckErrors() As Boolean

        Dim tPage As TabPage
        Dim errorsAtFormLevel = False
        Dim errorsAtTabLevel = False

        For Each tPage In Me.tbcTopLevel.TabPages
            ' Each page's Tag is reset to 0 before its controls are scanned, so a page whose
            ' errors were corrected loses its red header on the next redraw.
            tPage.Tag = 0
            For Each obj In tPage.Controls
                Dim ctrl As Control = obj
                Me.CheckErrors(ctrl, errorsAtFormLevel, errorsAtTabLevel)
                obj = ctrl
                If errorsAtTabLevel Then
                    tPage.Tag = 1
                End If
                ' The flag is reset after each top-level control, but a page Tag that has been set
                ' to 1 stays 1 for the rest of that page.
                errorsAtTabLevel = False
            Next
        Next

        Return errorsAtFormLevel

    End Function

    ''' <summary>
    ''' Recursive worker. The ByRef flags are only ever set to True here, never back to False, so
    ''' the caller decides when to reset them. Type tests use exact GetType matches, so a class
    ''' derived from TabControl or GroupBox is treated as a single control and its children are not
    ''' visited.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)

        Dim ctrlType As Type
        Dim tCntrl As TabControl
        Dim tPage As TabPage
        Dim gBox As GroupBox
        Dim tabPageError As Boolean

        ctrlType = controlItem.GetType

        If ctrlType Is GetType(TabControl) Then
            ' If TabControl, then cycle into each tab
            tCntrl = CType(controlItem, TabControl)
            For Each tPage In tCntrl.TabPages
                ' Each nested page starts clean. Any error inside it sets that page's Tag and also
                ' passes up as tabError to the enclosing page.
                tabPageError = False
                For Each Ctrl As Control In tPage.Controls
                    CheckErrors(Ctrl, formError, tabPageError)
                Next
                If tabPageError = True Then
                    tPage.Tag = 1
                    tabError = True
                Else
                    tPage.Tag = 0
                End If
            Next tPage
        ElseIf ctrlType Is GetType(GroupBox) Then
            ' If groupbox, then cycle into each one
            gBox = CType(controlItem, GroupBox)
            For Each Ctrl As Control In gBox.Controls
                CheckErrors(Ctrl, formError, tabError)
            Next
        Else
            ' For any other control, flag an error if one is set
            If ErrorProvider1.GetError(controlItem).Length > 0 Then
                tabError = True
                formError = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Recurses through the whole control tree, so controls nested in group boxes and tab pages get
    ''' the same 25-pixel gap and middle-right alignment.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each ctrl As Control In controls
            Provider.SetIconPadding(ctrl, 25)
            Provider.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctrl.Controls)
        Next
    End Sub

    ''' <summary>
    ''' Clears both the error icon and the warning icon. With clearChildren True it reaches only the
    ''' direct children, because the recursive call passes False. Application.DoEvents lets pending
    ''' messages, such as repaints, run after each control.
    ''' </summary>
    Private Sub ClearMessages(ByRef targetControl As Control, _
                              Optional ByVal clearChildren As Boolean = False)
        '--> Clear errors and warnings from controls on the target control
        SetError(targetControl, "")
        SetWarning(targetControl, "")
        Application.DoEvents()

        If clearChildren Then
            If targetControl.HasChildren Then
                For Each ctrl As Control In targetControl.Controls
                    ClearMessages(ctrl, False)
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Collects depth-first: a control's own message is added before those of its children, and
    ''' empty messages are skipped. Results are appended to the caller's list, which is never
    ''' cleared here.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(provider As ErrorProvider, controls As Control.ControlCollection, errors As List(Of String))

        For Each ctrl As Control In controls

            Dim err = provider.GetError(ctrl)
            If err.Length > 0 Then errors.Add(err)
            ErrorProviderErrorsList(provider, ctrl.Controls, errors)

        Next

    End Sub

    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub

    ''' <summary>
    ''' Warnings use a second ErrorProvider, so one control can show an error and a warning at the
    ''' same time. Passing an empty string removes the icon.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(sender, warningString)
    End Sub

    ''' <summary>
    ''' Recomputes the read-only text next to whichever filter spinner changed, and adds an asterisk
    ''' to the Write button. The register reads at the top run even before load. The later
    ''' assignments replace the first batch, so the values used are LP0/LP1_NPH_MAX and
    ''' LP0/LP1_OSRATE.
    ''' </summary>
    Private Sub nud_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles nudLoopASlowFilter.ValueChanged, nudLoopBSlowFilter.ValueChanged, _
        nudInputFilter.ValueChanged, nudLoopBSvidIoutFilter.ValueChanged, nudLoopASvidIoutFilter.ValueChanged

        Dim fast_nav, LoopA_nph_max, LoopB_nph_max, LoopA_osrate, LoopB_osrate As Integer
        Dim clk_frq As Single
        Dim filter As Integer
        Dim nud As NumericUpDown
        Dim kfp_slow_alpha As Single


        LoopA_nph_max = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_KFP_SLOW_INDEX)
        LoopB_nph_max = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_KFP_SLOW_INDEX)
        LoopA_osrate = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_FAST_NUM_AVG)
        LoopB_osrate = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_FAST_NUM_AVG)
        fast_nav = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.FAST_NUM_AVG)
        LoopA_nph_max = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_NPH_MAX)
        LoopB_nph_max = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_NPH_MAX)
        LoopA_osrate = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_OSRATE)
        LoopB_osrate = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_OSRATE)

        nud = sender

        If FormLoaded Then

            Select Case nud.Name()
                Case nudLoopASlowFilter.Name
                    ' Example: nph_max 4 and osrate 2 give clk_frq = 50 * 10^3 / 8 = 6250.
                    clk_frq = 50 * 10 ^ (3) / (LoopA_nph_max * LoopA_osrate)
                    ' The spinner value is split into two fields. The value divided by 4 and
                    ' masked to three bits picks a power-of-two scale, and value Mod 4 gives a
                    ' mantissa. A zero scale field uses the low two bits alone, so value 3 gives
                    ' alpha = 3 / 1024.
                    If ((Convert.ToInt64(nudLoopASlowFilter.Value) \ 4) And &H7) = 0 Then
                        kfp_slow_alpha = (CType(nudLoopASlowFilter.Value, Int64) And &H3) / 1024
                    Else
                        filter = CType(Convert.ToInt64(nudLoopASlowFilter.Value) \ 4 And &H7, Integer)
                        ' Example: value 9 gives filter = 9 \ 4 = 2 and mantissa 1, so alpha = (4
                        ' + 1) * 2^(2 - 1) / 1024 = 10 / 1024, about 0.00977.
                        kfp_slow_alpha = (4 + CType((nudLoopASlowFilter.Value Mod 4), Single)) * (2 ^ (filter - 1)) / 1024
                    End If
                    ' Bandwidth is clk_frq / 6.28318 times the Acos of the alpha expression. With
                    ' alpha 0 the argument is (4 - 1 - 1) / 2 = 1, so Acos gives 0 and the field
                    ' shows 0.0000.
                    txtLoopASlowFilterBW.Text = Format(clk_frq / 6.28318 * Math.Acos((4 * (1 - kfp_slow_alpha) - (1 - kfp_slow_alpha) ^ 2 - 1) / (2 * (1 - kfp_slow_alpha))), "0.0000")

                Case nudLoopBSlowFilter.Name
                    ' Loop B repeats the loop A calculation using the LP1 register values.
                    clk_frq = 50 * 10 ^ (3) / (LoopB_nph_max * LoopB_osrate)
                    If ((Convert.ToInt64(nudLoopBSlowFilter.Value) \ 4) And &H7) = 0 Then
                        kfp_slow_alpha = (CType(nudLoopBSlowFilter.Value, Int64) And &H3) / 1024
                    Else
                        filter = CType(Convert.ToInt64(nudLoopBSlowFilter.Value) \ 4 And &H7, Integer)
                        kfp_slow_alpha = (4 + CType((nudLoopBSlowFilter.Value Mod 4), Single)) * (2 ^ (filter - 1)) / 1024
                    End If
                    txtLoopBSlowFilterBW.Text = Format(clk_frq / 6.28318 * Math.Acos((4 * (1 - kfp_slow_alpha) - (1 - kfp_slow_alpha) ^ 2 - 1) / (2 * (1 - kfp_slow_alpha))), "0.0000")
                Case nudLoopASvidIoutFilter.Name
                    clk_frq = 50 * 10 ^ (3) / (LoopA_nph_max * LoopA_osrate)
                    ' Block size is 8 * 2^value / clk_frq. Example: value 2 with clk_frq 6250
                    ' gives 32 / 6250 = 0.00512, shown as 0.0051.
                    txtLoopAIoutBlockSize.Text = Format((8 * (2 ^ Convert.ToDouble(nudLoopASvidIoutFilter.Value))) / clk_frq, "0.0000")
                Case nudLoopBSvidIoutFilter.Name
                    clk_frq = 50 * 10 ^ (3) / (LoopB_nph_max * LoopB_osrate)
                    txtLoopBIoutBlockSize.Text = Format((8 * (2 ^ Convert.ToDouble(nudLoopBSvidIoutFilter.Value))) / clk_frq, "0.0000")
                Case nudInputFilter.Name
                    ' The input block uses a fixed divisor of 250 and three decimals: value 3
                    ' gives 64 / 250 = 0.256.
                    txtInputBlockSize.Text = Format((8 * (2 ^ Convert.ToDouble(nudInputFilter.Value))) / 250, "0.000")
            End Select

            ' Show Write Button message to inform user of needed write.
            ' The button's text will revert back to "Write to device" after a write or a refresh.
            btnWrite.Text = "Write to device*"

        End If

    End Sub

    ''' <summary>
    ''' If the user leaves a spinner with its text erased, the second child control, which holds the
    ''' typed text, is refilled from Value. The format has DecimalPlaces zeros after the point, so 2
    ''' decimal places gives "0.00".
    ''' </summary>
    Private Sub nud_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles nudLoopASlowFilter.Leave, nudLoopBSlowFilter.Leave, nudInputFilter.Leave, _
        nudLoopBSvidIoutFilter.Leave, nudLoopASvidIoutFilter.Leave

        Dim num As NumericUpDown = CType(sender, NumericUpDown)

        If num.Controls(1).Text = "" Then num.Controls(1).Text = Format(num.Value, "0.".PadRight(num.DecimalPlaces + 2, "0"))

    End Sub

    ''' <summary>
    ''' Called once from Load. Dictionary.Add throws on a duplicate name, so a second call would
    ''' fail. Each value is a register object from TahoeRegisterModule.Tahoe, later used by the
    ''' refresh and write routines.
    ''' </summary>
    Private Sub BuildControlDictionary()

        ControlDictionary.Add(nudLoopASlowFilter.Name, TahoeRegisterModule.Tahoe.LP0_KFP_SLOW_INDEX)
        ControlDictionary.Add(nudLoopASvidIoutFilter.Name, TahoeRegisterModule.Tahoe.LP0_FAST_NUM_AVG)
        ControlDictionary.Add(nudLoopBSlowFilter.Name, TahoeRegisterModule.Tahoe.LP1_KFP_SLOW_INDEX)
        ControlDictionary.Add(nudLoopBSvidIoutFilter.Name, TahoeRegisterModule.Tahoe.LP1_FAST_NUM_AVG)
        ControlDictionary.Add(nudInputFilter.Name, TahoeRegisterModule.Tahoe.FAST_NUM_AVG)
        ' These combo boxes map to selection registers. Their SelectionChangeCommitted handlers
        ' further down also write these same registers directly.
        ControlDictionary.Add(cboInputSelection.Name, TahoeRegisterModule.Tahoe.LPD_HILO_MARK_SEL)
        ControlDictionary.Add(cboLoopASignalSelection.Name, TahoeRegisterModule.Tahoe.LP0_HILO_MARK_SEL)
        ControlDictionary.Add(cboLoopAPhaseSelection.Name, TahoeRegisterModule.Tahoe.LP0_IPH_PHASE_SEL)
        ControlDictionary.Add(cboLoopBSignalSelection.Name, TahoeRegisterModule.Tahoe.LP1_HILO_MARK_SEL)
        ControlDictionary.Add(cboLoopBPhaseSelection.Name, TahoeRegisterModule.Tahoe.LP1_IPH_PHASE_SEL)

    End Sub

    ''' <summary>
    ''' SelectedIndexChanged also fires for changes made in code, so RefreshForm's own assignments
    ''' set the asterisk. RefreshForm(control) clears it again when it finishes.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles _
        cboInputSelection.SelectedIndexChanged, _
        cboLoopASignalSelection.SelectedIndexChanged, cboLoopAPhaseSelection.SelectedIndexChanged, _
        cboLoopBSignalSelection.SelectedIndexChanged, cboLoopBPhaseSelection.SelectedIndexChanged
        '
        ' Show Write Button message to inform user of needed write.
        ' The button's text will revert back to "Write to device" after a write or a refresh.
        btnWrite.Text = "Write to device*"

    End Sub

    ''' <summary>
    ''' Returns without touching anything when no device is selected. Loop B group boxes are enabled
    ''' only when LP1_NPH_MAX is nonzero. The walk visits only enabled controls, so at zero the loop
    ''' B spinners are not refreshed and their clk_frq division is not run with a zero product.
    ''' </summary>
    Private Sub RefreshForm()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If SelectedDeviceIndex = -1 Then Exit Sub
        Dim loopBnph_max As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_NPH_MAX)

        If Use8BitAddress Then
            ' Same title format as the error-timer tick, so the title is correct even before that
            ' timer's next pass.
            Me.Text = "Telemetry - 0x" & Hex((Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2)).PadLeft(2, "0")
        Else
            Me.Text = "Telemetry - 0x" & Hex((Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress)).PadLeft(2, "0")
        End If

        If loopBnph_max = 0 Then
            grpLoopBFaults.Enabled = False
            grpLoopBIoutFilter.Enabled = False
            grpLoopBSlowFilter.Enabled = False
            grpLoopBEnvelop.Enabled = False
        Else
            grpLoopBFaults.Enabled = True
            grpLoopBIoutFilter.Enabled = True
            grpLoopBSlowFilter.Enabled = True
            grpLoopBEnvelop.Enabled = True
        End If

        ' Only enabled top-level controls on each page are visited, and the recursion applies the
        ' same Enabled test at every level.
        For Each tPage As TabPage In tbcTopLevel.TabPages
            For Each ctrl As Control In tPage.Controls
                If ctrl.Enabled Then RefreshForm(ctrl)
            Next
        Next tPage

    End Sub

    ''' <summary>
    ''' Recursive worker that copies the model value of one control's register into it, then updates
    ''' any dependent read-only text. Containers recurse into their enabled children, and TextBoxes
    ''' are left as they are. Exact type matching means a derived control class is not recognised.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)

        Dim ctrlType As Type
        Dim CheckBox As CheckBox
        Dim cmd As RegisterClass
        Dim tCntrl As TabControl
        Dim ComboBox As ComboBox
        Dim nud As NumericUpDown
        Dim nud_value As Single
        Dim filter As Integer
        Dim fast_nav, LoopA_nph_max, LoopB_nph_max, LoopA_osrate, LoopB_osrate As Integer
        Dim clk_frq As Single
        Dim phase_index As Integer

        LoopA_nph_max = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_KFP_SLOW_INDEX)
        LoopB_nph_max = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_KFP_SLOW_INDEX)
        LoopA_osrate = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_FAST_NUM_AVG)
        LoopB_osrate = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_FAST_NUM_AVG)
        fast_nav = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.FAST_NUM_AVG)
        LoopA_nph_max = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_NPH_MAX)
        LoopB_nph_max = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_NPH_MAX)
        LoopA_osrate = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_OSRATE)
        LoopB_osrate = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_OSRATE)

        ' Configure all windows
        ctrlType = controlItem.GetType

        If ctrlType Is GetType(TabControl) Then
            tCntrl = CType(controlItem, TabControl)
            For Each tPage As TabPage In tCntrl.TabPages
                For Each ctrl As Control In tPage.Controls
                    If ctrl.Enabled = True Then RefreshForm(ctrl)
                Next
            Next tPage
        ElseIf ctrlType Is GetType(GroupBox) Then
            ' If groupbox, then cycle into each one
            Dim gBox As GroupBox = CType(controlItem, GroupBox)
            For Each ctrl As Control In gBox.Controls
                If ctrl.Enabled = True Then RefreshForm(ctrl)
            Next
        ElseIf ctrlType Is GetType(CheckBox) Then
            cmd = ControlDictionary.Item(controlItem.Name)
            CheckBox = CType(controlItem, CheckBox)
            CheckBox.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd))
        ElseIf ctrlType Is GetType(NumericUpDown) Then
            cmd = ControlDictionary.Item(controlItem.Name)
            nud = CType(controlItem, NumericUpDown)
            ' The string returned by SetValue becomes the spinner's warning text, so an empty
            ' return clears any earlier warning.
            SetWarning(nud, SetValue(nud, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd)))
            '
            Select Case controlItem.Name
                ' Same calculations as in nud_ValueChanged. They are repeated here because that
                ' handler does nothing until FormLoaded is set.
                Case nudLoopASlowFilter.Name
                    clk_frq = 50 * 10 ^ (3) / (LoopA_nph_max * LoopA_osrate)
                    If ((Convert.ToInt64(nudLoopASlowFilter.Value) \ 4) And &H7) = 0 Then
                        nud_value = (CType(nudLoopASlowFilter.Value, Int64) And &H3) / 1024
                    Else
                        filter = CType(Convert.ToInt64(nudLoopASlowFilter.Value) \ 4 And &H7, Integer)
                        nud_value = (4 + CType((nudLoopASlowFilter.Value Mod 4), Single)) * (2 ^ (filter - 1)) / 1024
                    End If
                    txtLoopASlowFilterBW.Text = Format(clk_frq / 6.28318 * Math.Acos((4 * (1 - nud_value) - (1 - nud_value) ^ 2 - 1) / (2 * (1 - nud_value))), "0.0000")

                Case nudLoopBSlowFilter.Name
                    clk_frq = 50 * 10 ^ (3) / (LoopB_nph_max * LoopB_osrate)
                    If ((Convert.ToInt64(nudLoopBSlowFilter.Value) \ 4) And &H7) = 0 Then
                        nud_value = (CType(nudLoopBSlowFilter.Value, Int64) And &H3) / 1024
                    Else
                        filter = CType(Convert.ToInt64(nudLoopBSlowFilter.Value) \ 4 And &H7, Integer)
                        nud_value = (4 + CType((nudLoopBSlowFilter.Value Mod 4), Single)) * (2 ^ (filter - 1)) / 1024
                    End If
                    txtLoopBSlowFilterBW.Text = Format(clk_frq / 6.28318 * Math.Acos((4 * (1 - nud_value) - (1 - nud_value) ^ 2 - 1) / (2 * (1 - nud_value))), "0.0000")

                Case nudLoopASvidIoutFilter.Name
                    clk_frq = 50 * 10 ^ (3) / (LoopA_nph_max * LoopA_osrate)
                    txtLoopAIoutBlockSize.Text = Format((8 * (2 ^ Convert.ToDouble(nudLoopASvidIoutFilter.Value))) / clk_frq, "0.0000")
                Case nudLoopBSvidIoutFilter.Name
                    clk_frq = 50 * 10 ^ (3) / (LoopB_nph_max * LoopB_osrate)
                    txtLoopBIoutBlockSize.Text = Format((8 * (2 ^ Convert.ToDouble(nudLoopBSvidIoutFilter.Value))) / clk_frq, "0.0000")
                Case nudInputFilter.Name
                    ' Four decimals here against three in nud_ValueChanged: value 3 shows 0.2560
                    ' after a refresh and 0.256 after an edit.
                    txtInputBlockSize.Text = Format((8 * (2 ^ Convert.ToDouble(nudInputFilter.Value))) / 250, "0.0000")
                ' A spinner with no dedicated case is shown as raw * Delta + Offset. Signed
                ' registers are first passed through UInt2Int along with the register Length.
                ' Example: raw 10, Delta 0.5, Offset 1 gives 6.
                Case Else
                    If cmd.Signed Then
                        SetValue(nud, (UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd), cmd.Length)) * cmd.Delta + cmd.Offset)
                    Else
                        SetValue(nud, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd) * cmd.Delta + cmd.Offset)
                    End If
            End Select
        ElseIf ctrlType Is GetType(ComboBox) Then
            cmd = ControlDictionary.Item(controlItem.Name)
            ComboBox = CType(controlItem, ComboBox)
            Select Case ComboBox.Name
                ' Signal selection uses register values 1 to 4 directly as the list index. Any
                ' other value, including 0, selects item 0; a register value of 6 shows the first
                ' item.
                Case cboLoopASignalSelection.Name, cboLoopBSignalSelection.Name
                    phase_index = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd)
                    Select Case phase_index
                        Case 1 To 4
                            ComboBox.SelectedIndex = phase_index
                        Case Else
                            ComboBox.SelectedIndex = 0
                    End Select

                ' Phase selection accepts 1 to 8 in the same way, and values outside that range
                ' fall back to item 0.
                Case cboLoopAPhaseSelection.Name, cboLoopBPhaseSelection.Name
                    phase_index = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd)
                    Select Case phase_index
                        Case 1 To 8
                            ComboBox.SelectedIndex = phase_index
                        Case Else
                            ComboBox.SelectedIndex = 0
                    End Select

                ' Other combos, such as the input selection, take the raw register value as the
                ' index. An index outside the list throws; the handler then clears the selection
                ' and sets an error, which the error timer then uses to disable the Write button.
                Case Else
                    Try
                        ComboBox.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd)
                    Catch ex As Exception
                        ComboBox.SelectedIndex = -1
                        SetError(ComboBox, "Select a valid item")
                    End Try
            End Select
        ElseIf ctrlType Is GetType(TextBox) Then
            ' Do nothing, as these are read-only fields
            ' Text boxes are used for wattage, current and voltage readings.

        End If
        ' Runs after every control visited, including inside the recursion, so the asterisk set by
        ' value-change events during this refresh is removed.
        btnWrite.Text = "Write to device"

    End Sub

    ''' <summary>
    ''' Stages values from the filter tab only, writes the collected registers, then reads the same
    ''' list back so the model matches what the device holds. Result 0 clears the icon, -1 shows the
    ''' USB message, and any other nonzero result shows the bus message. A failed write skips the
    ''' read-back.
    ''' </summary>
    Private Sub UpdateRegisters()

        Dim writeResult As Integer
        Dim cmdList As New List(Of RegisterClass)

        ' Only tabFilter's controls are collected. Selection combos on other pages write
        ' themselves when the user commits a choice.
        For Each ctrl As Control In tabFilter.Controls
            UpdateRegisters(ctrl, cmdList)
        Next

        writeResult = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, cmdList)

        If writeResult = 0 Then writeResult = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, cmdList)

        If writeResult = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf writeResult = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

    End Sub

    ''' <summary>
    ''' Recursive worker. CheckBox values are staged in the model but not added to the list, so the
    ''' caller's list write leaves them out. Spinners and combos are both staged and listed.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))

        Dim ctrlType As Type
        Dim cmd As RegisterClass
        Dim CheckBox As CheckBox
        Dim nud As NumericUpDown
        Dim cbo As ComboBox
        Dim tCntrl As TabControl

        ctrlType = controlItem.GetType

        If ctrlType Is GetType(TabControl) Then
            ' If TabControl, then cycle into each tab
            tCntrl = CType(controlItem, TabControl)
            For Each tPage As TabPage In tCntrl.TabPages
                For Each ctrl As Control In tPage.Controls
                    UpdateRegisters(ctrl, commandList)
                Next
            Next tPage
        ElseIf ctrlType Is GetType(GroupBox) Then
            ' If groupbox, then cycle into each one
            Dim gBox As GroupBox = CType(controlItem, GroupBox)
            For Each ctrl As Control In gBox.Controls
                UpdateRegisters(ctrl, commandList)
            Next
        ElseIf ctrlType Is GetType(CheckBox) Then
            ' If Checkbox, then this cooresponds to a bit within a register
            cmd = ControlDictionary.Item(controlItem.Name)
            CheckBox = CType(controlItem, CheckBox)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd, Bln2Int(CheckBox.Checked))
        ElseIf ctrlType Is GetType(NumericUpDown) Then
            ' If NumericUpDown, then this is a control with a register value
            cmd = ControlDictionary.Item(controlItem.Name)
            commandList.Add(cmd)
            nud = CType(controlItem, NumericUpDown)
            ' CType rounds the Decimal value to the nearest integer, with halves going to the even
            ' neighbour, so 2.5 becomes 2.
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd, CType(nud.Value, Integer))
        ElseIf ctrlType Is GetType(ComboBox) Then
            ' If Combobox, then this is a control with a register value
            cmd = ControlDictionary.Item(controlItem.Name)
            commandList.Add(cmd)
            cbo = CType(controlItem, ComboBox)
            ' A combo with no selection stages -1.
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd, cbo.SelectedIndex)
        ElseIf ctrlType Is GetType(TextBox) Then
            ' Do nothing, since the text box is not used for data.

        End If

    End Sub

    ''' <summary>
    ''' Telemetry polling runs only while the form is visible. Hiding stops the timer and clears
    ''' CheckDeviceStatus; showing starts both again, even if the timer had stopped itself because
    ''' no device was selected.
    ''' </summary>
    Private Sub TahoeTelemetry_VisibleChanged(sender As System.Object, e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            CheckDeviceStatus = True
            timerTelemetry.Enabled = True
            timerTelemetry.Start()
        Else
            CheckDeviceStatus = False
            timerTelemetry.Enabled = False
            timerTelemetry.Stop()
        End If

    End Sub

    ''' <summary>
    ''' Builds the fixed layout that UpdateBasic reads by index. lvwCommon rows 0-2 are Vin, Iin and
    ''' Pin. lvwLoop rows 0-4 are Vout, Iout, Pout, Temp and Vaux, and rows 5-12 hold eight phase
    ''' currents, with column 1 for loop A and column 2 for loop B. It adds columns and rows without
    ''' clearing, so it is meant to run once.
    ''' </summary>
    Private Sub GenerateBasicTelemetryList()

        Dim li As ListViewItem
        Dim subIndex As Integer

        '
        ' Display common telemetry readings with the following listViewItem
        '
        lvwCommon.Columns.Add("", 76, HorizontalAlignment.Center)        ' data text
        lvwCommon.Columns.Add("Value", 85, HorizontalAlignment.Center)    ' Value

        lvwCommon.Items.Add("Vin").SubItems.Add("0 V")
        lvwCommon.Items.Add("Iin").SubItems.Add("0 A")
        lvwCommon.Items.Add("Pin").SubItems.Add("0 W")

        lvwLoop.Columns.Add("", 50, HorizontalAlignment.Center)        ' data text
        lvwLoop.Columns.Add("Loop A", 70, HorizontalAlignment.Center)    ' Loop A
        lvwLoop.Columns.Add("Loop B", 70, HorizontalAlignment.Center)            ' Loop B

        li = lvwLoop.Items.Add("Vout")
        li.SubItems.Add("0 V")
        li.SubItems.Add("0 V")
        li = lvwLoop.Items.Add("Iout")
        li.SubItems.Add("0 A")
        li.SubItems.Add("0 A")
        li = lvwLoop.Items.Add("Pout")
        li.SubItems.Add("0 W")
        li.SubItems.Add("0 W")
        li = lvwLoop.Items.Add("Temp")
        li.SubItems.Add("25°" & " C")
        li.SubItems.Add("25°" & " C")
        li = lvwLoop.Items.Add("Vaux")
        li.SubItems.Add("0 V")
        li.SubItems.Add("0 V")

        ' Eight phase rows, Ø1 to Ø8, stay blank until a telemetry tick fills them.
        For subIndex = 0 To 7
            li = lvwLoop.Items.Add("Ø" & (subIndex + 1).ToString)
            li.SubItems.Add("")
            li.SubItems.Add("")
        Next

    End Sub

    ''' <summary>
    ''' The close is cancelled, and the window only hides, unless Windows is shutting down,
    ''' Application.Exit was called, or the owner form is closing. A hidden form keeps its state for
    ''' the next show. The hide and the timer stop run on every path.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)

        ' Hide the window instead of closing it, unless Windows or the application is shutting down
        If (e.CloseReason <> CloseReason.WindowsShutDown) _
            And (e.CloseReason <> CloseReason.ApplicationExitCall) _
            And (e.CloseReason <> CloseReason.FormOwnerClosing) Then e.Cancel = True
        MyBase.OnFormClosing(e)
        Me.Hide()

        CheckDeviceStatus = False
        timerTelemetry.Stop()

    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Stops itself, then restarts only when a device is selected; with no selection it stays
    ''' stopped until the form is shown again. Readings change only when i2cOK is 2 and TotalDevices
    ''' is above zero. Otherwise the timer keeps running and the fields keep their last values.
    ''' </summary>
    Private Sub timerTelemetry_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerTelemetry.Tick

        timerTelemetry.Stop()

        If Not SelectedDeviceIndex = -1 Then

            If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 And TotalDevices > 0 Then

                'Update fields
                UpdateBasic()
                UpdateMinMax()
                UpdateFaults()

            End If
            timerTelemetry.Start()
        End If
    End Sub

    '   Routine to update all objects with dynamic data
    Private Sub UpdateBasic()

        ' Phase counts decide how many phase rows each column fills.
        Dim LoopA_nph_max, LoopB_nph_max As Integer
        LoopA_nph_max = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_NPH_MAX)
        LoopB_nph_max = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_NPH_MAX)

        lvwCommon.Items(0).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Vin, "0.00") & " V"
        lvwCommon.Items(1).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Iin, "0.000") & " A"
        lvwCommon.Items(2).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Pin, "0.000") & " W"

        lvwLoop.Items(0).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAVout, "0.000") & " V"
        lvwLoop.Items(1).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAIout, "0.000") & " A"
        lvwLoop.Items(2).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAPout, "0.000") & " W"
        lvwLoop.Items(3).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopATemp, "0.0") & "°" & " C"
        lvwLoop.Items(4).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAVaux, "0.000") & " V"
        ' Phase rows start at index 5, so nph_max phases fill rows 5 to 4 + nph_max. This relies
        ' on nph_max being at most 8, the number of phase rows. Rows beyond the count keep their
        ' previous text.
        For LpIdx As Integer = 0 To LoopA_nph_max - 1
            lvwLoop.Items(LpIdx + 5).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAPhaseCurrent(LpIdx), "0.000") & " A"
        Next

        ' When LP1_NPH_MAX is zero, column 2 is blanked: rows 0-3 directly, then rows 4 to 12,
        ' which are Vaux and all eight phases, through LpIdx + 4.
        If LoopB_nph_max = 0 Then
            lvwLoop.Items(0).SubItems(2).Text = ""
            lvwLoop.Items(1).SubItems(2).Text = ""
            lvwLoop.Items(2).SubItems(2).Text = ""
            lvwLoop.Items(3).SubItems(2).Text = ""
            For LpIdx As Integer = 0 To 8
                lvwLoop.Items(LpIdx + 4).SubItems(2).Text = ""
            Next

        Else
            lvwLoop.Items(0).SubItems(2).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBVout, "0.000") & " V"
            lvwLoop.Items(1).SubItems(2).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBIout, "0.000") & " A"
            lvwLoop.Items(2).SubItems(2).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBPout, "0.000") & " W"
            lvwLoop.Items(3).SubItems(2).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBTemp, "0.0") & "°" & " C"
            lvwLoop.Items(4).SubItems(2).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBVaux, "0.000") & " V"
            For LpIdx As Integer = 0 To LoopB_nph_max - 1
                lvwLoop.Items(LpIdx + 5).SubItems(2).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBPhaseCurrent(LpIdx), "0.000") & " A"
            Next

        End If

    End Sub
    '
    Private Sub UpdateMinMax()
        ' Decodes the min/max strings held in the Board model according to each signal combo's
        ' current index, so values and units follow the selection. Index 0, or any index without a
        ' case, blanks the fields. Each case trims the string with Substring, converts it with
        ' Bin2Int and multiplies by a fixed scale.
        Dim max As Single
        Dim min As Single

        'Input Max/Min
        Select Case cboInputSelection.SelectedIndex
            Case 1
                ' Index 1 drops the first four characters and scales by 0.0625, so a converted
                ' value of 40 shows 2.500 A.
                max = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).InputMax.Substring(4), True) * 0.0625
                min = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).InputMin.Substring(4), True) * 0.0625
                txtInputMax.Text = Format(max, "0.000")
                txtInputMin.Text = Format(min, "0.000")
                lblInputMaxUnit.Text = "A"
                lblInputMinUnit.Text = "A"
            Case 2
                ' Index 2 converts the whole string and scales by 0.03125, so 64 shows 2.00 W.
                max = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).InputMax, True) * 0.03125
                min = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).InputMin, True) * 0.03125
                txtInputMax.Text = Format(max, "0.00")
                txtInputMin.Text = Format(min, "0.00")
                lblInputMaxUnit.Text = "W"
                lblInputMinUnit.Text = "W"
            Case 3
                max = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).InputMax, True) * 0.0625
                min = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).InputMin, True) * 0.0625
                txtInputMax.Text = Format(max, "0.00")
                txtInputMin.Text = Format(min, "0.00")
                lblInputMaxUnit.Text = "V"
                lblInputMinUnit.Text = "V"
            Case Else
                txtInputMax.Text = ""
                txtInputMin.Text = ""
                lblInputMaxUnit.Text = ""
                lblInputMinUnit.Text = ""
        End Select

        'Loop A Max/Min
        Select Case cboLoopASignalSelection.SelectedIndex
            Case 1     'Vout
                ' Vout takes twelve characters starting after the first one and scales by 0.00125,
                ' so a converted 800 shows 1.000 V.
                max = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMax.Substring(1, 12), False) * 0.00125
                min = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMin.Substring(1, 12), False) * 0.00125
                txtLoopAMax.Text = Format(max, "0.000")
                txtLoopAMin.Text = Format(min, "0.000")
                lblLoopAMaxUnit.Text = "V"
                lblLoopAMinUnit.Text = "V"
            Case 2     'Iphase
                max = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMax.Substring(4), True) * 0.0625
                min = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMin.Substring(4), True) * 0.0625
                txtLoopAMax.Text = Format(max, "0.000")
                txtLoopAMin.Text = Format(min, "0.000")
                lblLoopAMaxUnit.Text = "A"
                lblLoopAMinUnit.Text = "A"
            Case 3     'Iout
                max = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMax.Substring(4), True) * 0.0625
                min = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMin.Substring(4), True) * 0.0625
                txtLoopAMax.Text = Format(max, "0.000")
                txtLoopAMin.Text = Format(min, "0.000")
                lblLoopAMaxUnit.Text = "A"
                lblLoopAMinUnit.Text = "A"
            Case 4     'PowerA
                ' Power passes False as the second Bin2Int argument, unlike the current cases. A
                ' converted 160 scales to 10.00 W.
                max = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMax.Substring(4), False) * 0.0625
                min = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMin.Substring(4), False) * 0.0625
                txtLoopAMax.Text = Format(max, "0.00")
                txtLoopAMin.Text = Format(min, "0.00")
                lblLoopAMaxUnit.Text = "W"
                lblLoopAMinUnit.Text = "W"
            Case Else
                txtLoopAMax.Text = ""
                txtLoopAMin.Text = ""
                lblLoopAMaxUnit.Text = ""
                lblLoopAMinUnit.Text = ""
        End Select

        'LoopB
        Select Case cboLoopBSignalSelection.SelectedIndex
            Case 1     'Vout
                ' Loop B is decoded exactly like loop A, but from LoopBMax and LoopBMin.
                max = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMax.Substring(1, 12), False) * 0.00125
                min = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMin.Substring(1, 12), False) * 0.00125
                txtLoopBMax.Text = Format(max, "0.000")
                txtLoopBMin.Text = Format(min, "0.000")
                lblLoopBMaxUnit.Text = "V"
                lblLoopBMinUnit.Text = "V"
            Case 2     'Iphase
                max = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMax.Substring(4), True) * 0.0625
                min = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMin.Substring(4), True) * 0.0625
                txtLoopBMax.Text = Format(max, "0.000")
                txtLoopBMin.Text = Format(min, "0.000")
                lblLoopBMaxUnit.Text = "A"
                lblLoopBMinUnit.Text = "A"
            Case 3     'Iout
                max = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMax.Substring(4), True) * 0.0625
                min = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMin.Substring(4), True) * 0.0625
                txtLoopBMax.Text = Format(max, "0.000")
                txtLoopBMin.Text = Format(min, "0.000")
                lblLoopBMaxUnit.Text = "A"
                lblLoopBMinUnit.Text = "A"
            Case 4     'PowerB
                max = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMax.Substring(4), False) * 0.0625
                min = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMin.Substring(4), False) * 0.0625
                txtLoopBMax.Text = Format(max, "0.00")
                txtLoopBMin.Text = Format(min, "0.00")
                lblLoopBMaxUnit.Text = "W"
                lblLoopBMinUnit.Text = "W"
            Case Else
                txtLoopBMax.Text = ""
                txtLoopBMin.Text = ""
                lblLoopBMaxUnit.Text = ""
                lblLoopBMinUnit.Text = ""
        End Select

    End Sub

    '   Routine to update all objects with dynamic data
    Private Sub UpdateFaults()

        ' Both lists are rebuilt from scratch on each tick. Each of the 96 fault flags that equals
        ' 1 adds its TahoeFaults text, except entries whose text is "?", which are never listed.
        lstLoopAFaults.Items.Clear()
        For i As Integer = 0 To 95
            If (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAFault(i) = 1) And Not (TahoeFaults(i) = "?") Then
                lstLoopAFaults.Items.Add(TahoeFaults(i))
            End If
        Next i

        lstLoopBFaults.Items.Clear()
        For i As Integer = 0 To 95
            If (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBFault(i) = 1) And Not (TahoeFaults(i) = "?") Then
                lstLoopBFaults.Items.Add(TahoeFaults(i))
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Writes only the given command register. Unlike the selection handlers below, no model value
    ''' is staged first.
    ''' </summary>
    Private Sub btnResetInput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnResetInput.Click
        'Write the reset cmd
        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP3_HILO_RD_CLR_SEND_BYTE)

    End Sub

    Private Sub btnResetLoopA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnResetLoopA.Click
        'Write the reset cmd
        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_HILO_RD_CLR_SEND_BYTE)

    End Sub

    Private Sub btnResetLoopB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnResetLoopB.Click
        'Write the reset cmd
        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_HILO_RD_CLR_SEND_BYTE)

    End Sub

    Private Sub btnClearFaults_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClearFaults.Click
        'Write the faults cmd
        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.CLR_FAULTS_SEND_BYTE)

    End Sub

    ''' <summary>
    ''' Unlike the filter spinners, selection changes are staged in the model and written at once.
    ''' SelectionChangeCommitted fires only for user changes, so RefreshForm's assignments in code
    ''' never write back to the device.
    ''' </summary>
    Private Sub cboInputSelection_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboInputSelection.SelectionChangeCommitted
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LPD_HILO_MARK_SEL, cboInputSelection.SelectedIndex)
        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LPD_HILO_MARK_SEL)

    End Sub

    Private Sub cboLoopASignalSelection_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoopASignalSelection.SelectionChangeCommitted
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_HILO_MARK_SEL, cboLoopASignalSelection.SelectedIndex)
        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_HILO_MARK_SEL)
        ' The phase picker is enabled only when the chosen item's text is exactly "Phase Current".
        ' While it is disabled, RefreshForm skips it, so it keeps its earlier index.
        If cboLoopASignalSelection.SelectedItem.ToString = "Phase Current" Then
            cboLoopAPhaseSelection.Enabled = True
        Else
            cboLoopAPhaseSelection.Enabled = False
        End If
    End Sub

    Private Sub cboLoopAPhaseSelection_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoopAPhaseSelection.SelectionChangeCommitted
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_IPH_PHASE_SEL, cboLoopAPhaseSelection.SelectedIndex)
        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_IPH_PHASE_SEL)

    End Sub

    ''' <summary>
    ''' Mirrors the loop A handler using the LP1 signal register.
    ''' </summary>
    Private Sub cboLoopBSignalSelection_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoopBSignalSelection.SelectionChangeCommitted
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_HILO_MARK_SEL, cboLoopBSignalSelection.SelectedIndex)
        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_HILO_MARK_SEL)
        If cboLoopBSignalSelection.SelectedItem.ToString = "Phase Current" Then
            cboLoopBPhaseSelection.Enabled = True
        Else
            cboLoopBPhaseSelection.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the loop A phase handler using the LP1 phase register.
    ''' </summary>
    Private Sub cboLoopBPhaseSelection_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoopBPhaseSelection.SelectionChangeCommitted
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_IPH_PHASE_SEL, cboLoopBPhaseSelection.SelectedIndex)
        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_IPH_PHASE_SEL)

    End Sub

    Private Sub btnHelp_Click(sender As System.Object, e As System.EventArgs) Handles btnHelp.Click
        ' Opens the help document entry for this telemetry window.
        LaunchHelpFile(TahoeHelpDocuments.Telemetry)
    End Sub
End Class
