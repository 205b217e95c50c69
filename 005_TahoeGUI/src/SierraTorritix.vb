''' <summary>
''' Shows and edits one device's register settings in a tool window, linking each input control to a
''' register through a dictionary keyed by control name that is built at load. RefreshForm fills the
''' controls from register values, reading the four efficiency registers from the device first.
''' UpdateRegisters walks the same control tree to stage new values, then writes them and reads them
''' back as one list. A timer re-checks the global device selection, the field error marks and the
''' link state on each tick to enable or disable controls. Both tree walks descend only into
''' TabControl and GroupBox containers. The form hides rather than closes on user closes, and it
''' reloads whenever the main form raises a "Sierra" property change, the same name the write button
''' passes on after each write.
''' </summary>
Public Class SierraTorritix
    ''' <summary>
    ''' Subscribes to PropertyChanged on whatever instance frmMain refers to when this form is
    ''' constructed.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    ''' <summary>
    ''' Cached copies of the global group and device selection, refreshed by RefreshForm and by
    ''' every timer tick. UpdateRegisters uses these cached values, so a write targets the device
    ''' seen at the last refresh or tick.
    ''' </summary>
    Dim SelectedDeviceIndex As Integer = 0
    Dim SelectedGroupIndex As Integer = 0

    ''' <summary>
    ''' Only the "Sierra" property name triggers a reload, and other property changes are ignored.
    ''' btnWrite_Click passes this same name to frmMain.NotifyPropertyChanged after writing.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "Sierra" Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' Reloads values each time the hidden form is shown again. The FormLoaded check keeps this
    ''' from running before Load has built ControlDictionary, which every RefreshForm lookup needs.
    ''' </summary>
    Private Sub SierraTorritix_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible And FormLoaded Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' Order matters here. The dictionary must exist before RefreshForm looks controls up by name,
    ''' and FormLoaded is set last so that the handlers that check it ignore the values the first
    ''' refresh loads. Starting the timer begins the polling loop, which tmrErrorProvider_Tick keeps
    ''' alive by restarting itself.
    ''' </summary>
    Private Sub SierraSVI2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Field error icons sit 25 pixels to the right of every control at every depth. The
        ' write-status provider gets its own smaller padding for the single button it marks.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)
        BuildControlDictionary()
        RefreshForm()
        tmrErrorProvider.Start()
        FormLoaded = True
    End Sub

    ''' <summary>
    ''' Adds the WS_EX_COMPOSITED extended window style each time the handle is created, so the form
    ''' and its children are painted together off-screen, which reduces flicker when many controls
    ''' update at once.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim p As CreateParams = MyBase.CreateParams
            p.ExStyle = p.ExStyle Or &H2000000

            Return p
        End Get
    End Property

    ''' <summary>
    ''' Only closes caused by Windows shutdown, Application.Exit or the owner closing go through.
    ''' Any other close, such as the title-bar X, is cancelled. Hide runs in every case after the
    ''' base handler, so the instance, its dictionary and FormLoaded survive to be shown again.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Stages every control value and writes it to the device, then announces the change under the
    ''' "Sierra" name that RegisterUpdate_Event listens for.
    ''' </summary>
    Private Sub btnWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        UpdateRegisters()
        frmMain.NotifyPropertyChanged("Sierra")
    End Sub

    ''' <summary>
    ''' Reloading discards unsent edits, so the write-status mark is cleared and the "*"
    ''' pending-edit marker is removed from the button text.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' The timer is stopped on entry and restarted only at the end, so one pass cannot overlap the
    ''' next tick. Exactly one of four states applies, checked in priority order: no valid device,
    ''' field errors, link lost while online, then normal. Enabling touches only the form's direct
    ''' children, and nested controls follow their container.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        tmrErrorProvider.Stop()

        ' The global selection is re-read on every tick, so the cached indexes used by
        ' UpdateRegisters follow changes made in the main window.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then
            ' In 8-bit mode the stored address is doubled, so 0x30 shows as "0x60". Hex adds no
            ' leading zero, so PadLeft turns an address of 5 into "05".
            If GlobalVariables.Use8BitAddress Then
                Me.Text = "Torritix - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, CChar("0"))
            Else
                Me.Text = "Torritix - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, CChar("0"))
            End If
        End If

        If SelectedDeviceIndex = -1 Then 'Not OK to use this device or entire group
            ' Disabling every top-level control also disables the controls nested in them, so
            ' nothing can be edited or written until a device is selected.
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")

        ElseIf CheckErrors() Then 'Error with the DAC value entered
            ' Field errors leave editing on so they can be corrected, but writing is blocked;
            ' Refresh stays available to reload the values.
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. " & _
                       "Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)

        ElseIf (GlobalVariables.OnLineMode) And (GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0) Then 'Off-line mode
            ' Reached when online mode is on and the device's i2cOK flag is 0. Write and Refresh
            ' both reach the device, so both are blocked, while the fields stay editable.
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. " & _
                       "Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. " & _
                       "Please enter Offline Mode or reconnect the board.")
        Else
            For Each ctrl As Control In Me.Controls
                ' This check matches only if cboLoopBScaling sits directly on the form. In that
                ' case it is enabled only when LP1_NPH_MAX reads nonzero, which is the same test
                ' RefreshForm applies to grpLoopB.
                If ctrl.Name = cboLoopBScaling.Name Then
                    If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_NPH_MAX) <> 0 Then
                        ctrl.Enabled = True
                    Else
                        ctrl.Enabled = False
                    End If
                Else
                    ctrl.Enabled = True
                End If
            Next
            'Everything is fine
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)

        End If
        tmrErrorProvider.Start()
    End Sub

#Region "ErrorProvider"
    ''' <summary>
    ''' Returns True when any control reachable through TabControl and GroupBox nesting has a
    ''' non-empty ErrorProvider1 message. As a side effect, each tab page's Tag ends as 1 or 0.
    ''' </summary>
    Private Overloads Function CheckErrors() As Boolean
        Dim formError As Boolean = False
        Dim tabError As Boolean = False
        For Each ctrl As Control In Me.Controls
            CheckErrors(ctrl, formError, tabError)
        Next
        Return formError
    End Function

    ''' <summary>
    ''' Container types are matched exactly with GetType. Subclasses of TabControl or GroupBox and
    ''' other containers such as Panel count as leaves, and their children go unchecked. Each tab
    ''' page gets its own flag so that one page's error does not mark its siblings, while formError
    ''' is shared by the whole walk.
    ''' </summary>
    Private Overloads Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim ControlType As System.Type = controlItem.GetType
        If ControlType = GetType(TabControl) Then
            Dim tabControlItem As TabControl = CType(controlItem, TabControl)
            For Each tbPage As TabPage In tabControlItem.TabPages
                Dim tabPageError As Boolean = False
                ' Reset before the scan, so a page that was marked on an earlier tick loses its
                ' mark once its errors are fixed.
                tbPage.Tag = 0
                For Each ctrl As Control In tbPage.Controls
                    CheckErrors(ctrl, formError, tabPageError)
                Next
                If tabPageError Then
                    tbPage.Tag = 1
                    tabError = True
                End If
            Next
        ElseIf ControlType = GetType(GroupBox) Then
            Dim grpBox As GroupBox = CType(controlItem, GroupBox)
            For Each ctrl As Control In grpBox.Controls
                CheckErrors(ctrl, formError, tabError)
            Next
        ElseIf ErrorProvider1.GetError(controlItem).Length > 0 Then
            tabError = True
            formError = True
        End If
    End Sub

    ''' <summary>
    ''' Recurses through every level of nesting, unlike CheckErrors, so controls inside any
    ''' container get the same 25-pixel middle-right icon placement.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each ctrl As Control In controls
            Provider.SetIconPadding(ctrl, 25)
            Provider.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctrl.Controls)
        Next
    End Sub

    ''' <summary>
    ''' Appends every non-empty message, searching all nesting levels depth-first with parents
    ''' before their children. The caller supplies and owns the list.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        Dim error_str As String
        For Each ctrl As Control In controls
            error_str = provider.GetError(ctrl)
            If error_str.Length > 0 Then
                errors.Add(error_str)
            End If
            ErrorProviderErrorsList(provider, ctrl.Controls, errors)
        Next
    End Sub

    ''' <summary>
    ''' Both wrappers cast sender to Control, so any other type throws InvalidCastException. An
    ''' empty error string means no error.
    ''' </summary>
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(CType(sender, Control))
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(CType(sender, Control), errorString)
    End Sub

    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
    End Sub
#End Region

#Region "Control Dictionary"
    ''' <summary>
    ''' Keys are control names. Every CheckBox, NumericUpDown and TextBox, and every ComboBox other
    ''' than cboPhaseSelection, that the RefreshForm or UpdateRegisters walks reach must be added
    ''' here, or the lookup throws KeyNotFoundException. Adding a name twice throws
    ''' ArgumentException during Load.
    ''' </summary>
    Dim ControlDictionary As New Dictionary(Of String, RegisterClass)
    Private Sub BuildControlDictionary()
        ControlDictionary.Add(nudIoffset.Name, Sierra.IOFFSET_ALT)
        ControlDictionary.Add(nudIsenGain.Name, Sierra.APC_ALT)
        ControlDictionary.Add(nudIsenGainTc.Name, Sierra.DCR_TCOMP_ALT)
        ' The four driver-ID boxes share DRID_SEL and each owns one bit: 0V is bit 0, 1.2V bit 1,
        ' 2.1V bit 2 and 3.3V bit 3.
        ControlDictionary.Add(chkDriverId3v3.Name, Sierra.DRID_SEL)
        ControlDictionary.Add(chkDriverId2v1.Name, Sierra.DRID_SEL)
        ControlDictionary.Add(chkDriverId1v2.Name, Sierra.DRID_SEL)
        ControlDictionary.Add(chkDriverId0V.Name, Sierra.DRID_SEL)
        ControlDictionary.Add(nudGainAdjusted.Name, Sierra.DR_NL_GAIN_ALT)
        ControlDictionary.Add(nudCondition.Name, Sierra.DR_NL_KNEE_ALT)
        ControlDictionary.Add(chkEnableDriverID.Name, Sierra.DRID_MEAS_EN)

        ' For these combos the item index equals the raw register value in both directions, so the
        ' item order must follow the register encoding.
        ControlDictionary.Add(cboLoopAScaling.Name, Sierra.LP0_LOADLINE_SCALE)
        ControlDictionary.Add(cboLoopBScaling.Name, Sierra.LP1_LOADLINE_SCALE)
        ControlDictionary.Add(nudLoopALoadline.Name, Sierra.LP0_KAVP)
        ControlDictionary.Add(nudLoopBLoadline.Name, Sierra.LP1_KAVP)

        'SVI 2 Eff Calculation
        ControlDictionary.Add(txtLoopAScalingEff.Name, Sierra.LP0_LL_SCALE_PMB)
        ' These are read-only displays. Their registers are re-read from the device on every
        ' RefreshForm and never written back, because UpdateRegisters skips text boxes.
        ControlDictionary.Add(txtLoopBScalingEff.Name, Sierra.LP1_LL_SCALE_PMB)
        ControlDictionary.Add(txtLoopALoadlineEff.Name, Sierra.LP0_KAVP_PMB)
        ControlDictionary.Add(txtLoopBLoadlineEff.Name, Sierra.LP1_KAVP_PMB)

        ' Shown through the driver_list table in RefreshForm, so its raw value must stay within 0
        ' to 8.
        ControlDictionary.Add(txtDriverID.Name, Sierra.DRIVER_ID)

    End Sub
#End Region

#Region "Control Events"
    ''' <summary>
    ''' Stays False until Load finishes. VisibleChanged and the combo and numeric change handlers
    ''' check it, so loading values during Load neither marks edits nor triggers an early refresh.
    ''' </summary>
    Dim FormLoaded As Boolean = False
    ''' <summary>
    ''' Index -1 (nothing chosen) sets a field error, which CheckErrors then finds and the timer
    ''' uses to block writing; any valid choice clears it. In both cases the "*" marks an unsent
    ''' edit.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoopAScaling.SelectedIndexChanged, cboLoopBScaling.SelectedIndexChanged
        If FormLoaded Then
            Dim tmpStr As String = ""
            Dim combo_sender As ComboBox = CType(sender, ComboBox)
            If combo_sender.SelectedIndex = -1 Then
                tmpStr = "Select a valid item"
            Else
                tmpStr = ""
            End If
            SetError(combo_sender, tmpStr)
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    ''' <summary>
    ''' Adds the "*" pending-edit marker. Range is kept by the control through the Minimum and
    ''' Maximum that RefreshForm sets.
    ''' </summary>
    Private Sub nud_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIoffset.ValueChanged, nudIsenGain.ValueChanged, nudIsenGainTc.ValueChanged, nudGainAdjusted.ValueChanged, nudCondition.ValueChanged, nudLoopALoadline.ValueChanged, nudLoopBLoadline.ValueChanged
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    ''' <summary>
    ''' Controls(1) is the inner text box of the NumericUpDown. If the user empties it and leaves,
    ''' the text is rebuilt from Value. For example, DecimalPlaces 2 gives the pattern "0." padded
    ''' to "0.00", so 1.5 shows as "1.50".
    ''' </summary>
    Private Sub nud_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIoffset.Leave, nudIsenGain.Leave, nudIsenGainTc.Leave, nudGainAdjusted.Leave, nudCondition.Leave, nudLoopALoadline.Leave, nudLoopBLoadline.Leave
        Dim nudTmp As NumericUpDown = CType(sender, NumericUpDown)
        If nudTmp.Controls(1).Text = "" Then
            nudTmp.Controls(1).Text = Format(nudTmp.Value, "0.".PadRight(nudTmp.DecimalPlaces + 2, CChar("0")))
        End If
    End Sub
    ''' <summary>
    ''' There is no FormLoaded check here, so the marker is also set while RefreshForm loads the
    ''' boxes; RefreshForm's text reset then removes it.
    ''' </summary>
    Private Sub chk_CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDriverId0V.CheckedChanged, chkDriverId1v2.CheckedChanged, chkDriverId2v1.CheckedChanged, chkDriverId3v3.CheckedChanged, chkEnableDriverID.CheckedChanged
        btnWrite.Text = "Write to device*"
    End Sub
#End Region

#Region "Form Refresh"
    ''' <summary>
    ''' With no valid device (-1) it returns before touching any control and leaves the previous
    ''' contents on screen. Only the four efficiency registers are read from the device in this
    ''' method; every other control takes its value from GetRegisterValue.
    ''' </summary>
    Private Overloads Sub RefreshForm()
        ' Get the index of the loop that is being shown in this form.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If SelectedDeviceIndex = -1 Then
            Exit Sub
        End If

        If GlobalVariables.Use8BitAddress Then
            Me.Text = "Torritix - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, CChar("0"))
        Else
            Me.Text = "Torritix - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, CChar("0"))
        End If

        ' When LP1_NPH_MAX reads 0 the whole Loop B group is disabled, and every control inside it
        ' goes with it.
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_NPH_MAX) = 0 Then
            grpLoopB.Enabled = False
        Else
            grpLoopB.Enabled = True
        End If
        'SVI 2 Eff
        Dim cmdLst As New List(Of RegisterClass)
        cmdLst.Add(Sierra.LP0_LL_SCALE_PMB)
        cmdLst.Add(Sierra.LP0_KAVP_PMB)
        cmdLst.Add(Sierra.LP1_LL_SCALE_PMB)
        cmdLst.Add(Sierra.LP1_KAVP_PMB)
        ' Refreshes the four efficiency registers from the device before the walk below displays
        ' them.
        ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, cmdLst)
        For Each ctrl As Control In Me.Controls
            RefreshForm(ctrl)
        Next
    End Sub
    ''' <summary>
    ''' Dispatches on exact control type. Containers are walked, and each value control is loaded by
    ''' its name. Types not listed here, such as labels, buttons and panels, are skipped along with
    ''' their children.
    ''' </summary>
    Private Overloads Sub RefreshForm(ByRef controlItem As Control)
        Dim ControlType As System.Type = controlItem.GetType
        If ControlType = GetType(TabControl) Then
            Dim tabControlItem As TabControl = CType(controlItem, TabControl)
            For Each tbPage As TabPage In tabControlItem.TabPages
                For Each ctrl As Control In tbPage.Controls
                    RefreshForm(ctrl)
                Next
            Next
        ElseIf ControlType = GetType(GroupBox) Then
            Dim grpBox As GroupBox = CType(controlItem, GroupBox)
            For Each ctrl As Control In grpBox.Controls
                RefreshForm(ctrl)
            Next
        ElseIf ControlType = GetType(CheckBox) Then
            Dim cmd As RegisterClass = ControlDictionary(controlItem.Name)
            Dim chkTmp As CheckBox = CType(controlItem, CheckBox)

            ' Each driver-ID box extracts one bit by integer division and Mod 2. For example, raw
            ' 6 (binary 0110) checks 1.2V (6\2=3, Mod 2 gives 1) and 2.1V (6\4=1), and leaves 0V
            ' and 3.3V clear. Other boxes take the whole value.
            Select Case controlItem.Name
                Case chkDriverId0V.Name
                    chkTmp.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd) Mod 2)
                Case chkDriverId1v2.Name
                    chkTmp.Checked = Int2Bln((GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd) \ 2) Mod 2)
                Case chkDriverId2v1.Name
                    chkTmp.Checked = Int2Bln((GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd) \ 4) Mod 2)
                Case chkDriverId3v3.Name
                    chkTmp.Checked = Int2Bln((GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd) \ 8) Mod 2)
                Case Else
                    chkTmp.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd))
            End Select

        ElseIf ControlType = GetType(NumericUpDown) Then
            ' Range and step are reset from the register definition on every refresh, before the
            ' value is loaded.
            Dim cmd As RegisterClass = ControlDictionary(controlItem.Name)
            Dim nudTmp As NumericUpDown = CType(controlItem, NumericUpDown)
            Select Case controlItem.Name
                ' Shown in thousandths: min, max and step are divided by 1000, and the value is
                ' (raw × Delta + Offset) / 1000. For example, raw 30 with Delta 50 and Offset 0
                ' gives 1.5.
                Case nudIsenGain.Name
                    nudTmp.Minimum = CDec(cmd.Min / 1000)
                    nudTmp.Maximum = CDec(cmd.Max / 1000)
                    nudTmp.Increment = CDec(cmd.Delta / 1000)
                    GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd)
                    SetValue(nudTmp, (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd) * cmd.Delta + cmd.Offset) / 1000)
                ' The raw field is read as a signed number of cmd.Length bits by UInt2Int, then
                ' multiplied by 0.012207031 × 10000 = 122.07031 per count, which matches the fixed
                ' Increment. A raw value that decodes to -3 shows as about -366.21.
                Case nudIsenGainTc.Name
                    nudTmp.Minimum = CDec(cmd.Min * 10000)
                    nudTmp.Maximum = CDec(cmd.Max * 10000)
                    nudTmp.Increment = 122.07031D
                    GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd)
                    SetValue(nudTmp, CSng(UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd), cmd.Length) * 0.012207031 * 10000))
                Case Else
                    ' General rule: display = raw × Delta + Offset. Signed fields are first
                    ' converted by UInt2Int using cmd.Length. For example, Delta 0.5, Offset 0 and
                    ' raw 6 give 3.
                    nudTmp.Minimum = CDec(cmd.Min)
                    nudTmp.Maximum = CDec(cmd.Max)
                    nudTmp.Increment = CDec(cmd.Delta)
                    If cmd.Signed Then
                        SetValue(nudTmp, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd), cmd.Length) * cmd.Delta + cmd.Offset)
                    Else
                        SetValue(nudTmp, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd) * cmd.Delta + cmd.Offset)
                    End If
            End Select

        ElseIf ControlType = GetType(ComboBox) Then
            ' The phase combo has no dictionary entry. Its item list is rebuilt on every refresh
            ' from LOOP_MODE, so what each index means depends on the loop mode read at that
            ' moment.
            If controlItem.Name = cboPhaseSelection.Name Then
                cboPhaseSelection.Items.Clear()

                ' Modes 0, 1, 2 and 5 and the general branch of mode 4 list nine entries (indexes
                ' 0 to 8). Mode 3, mode 6, the part-specific branch of mode 4 and any other value
                ' list six (0 to 5).
                Select Case GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LOOP_MODE)
                    Case 0
                        cboPhaseSelection.Items.Add("Disabled")   ' Index 0
                        cboPhaseSelection.Items.Add("Loop A Phase 1")   ' Index 1
                        cboPhaseSelection.Items.Add("Loop A Phase 2")   ' Index 2
                        cboPhaseSelection.Items.Add("Loop A Phase 3")   ' Index 3
                        cboPhaseSelection.Items.Add("Loop A Phase 4")   ' Index 4
                        cboPhaseSelection.Items.Add("Loop A Phase 5")   ' Index 5
                        cboPhaseSelection.Items.Add("Loop A Phase 6")   ' Index 6
                        cboPhaseSelection.Items.Add("Loop B Phase 2")   ' Index 7
                        cboPhaseSelection.Items.Add("Loop B Phase 1")   ' Index 8
                    Case 1
                        cboPhaseSelection.Items.Add("Disabled")   ' Index 0
                        cboPhaseSelection.Items.Add("Loop A Phase 1")   ' Index 1
                        cboPhaseSelection.Items.Add("Loop A Phase 2")   ' Index 2
                        cboPhaseSelection.Items.Add("Loop A Phase 3")   ' Index 3
                        cboPhaseSelection.Items.Add("Loop A Phase 4")   ' Index 4
                        cboPhaseSelection.Items.Add("Loop A Phase 5")   ' Index 5
                        cboPhaseSelection.Items.Add("Loop A Phase 6")   ' Index 6
                        cboPhaseSelection.Items.Add("Loop A Phase 7")   ' Index 7
                        cboPhaseSelection.Items.Add("Loop A Phase 8")   ' Index 8
                    Case 2
                        cboPhaseSelection.Items.Add("Disabled")   ' Index 0
                        cboPhaseSelection.Items.Add("Loop A Phase 1")   ' Index 1
                        cboPhaseSelection.Items.Add("Loop A Phase 2")   ' Index 2
                        cboPhaseSelection.Items.Add("Loop A Phase 3")   ' Index 3
                        cboPhaseSelection.Items.Add("Loop A Phase 4")   ' Index 4
                        cboPhaseSelection.Items.Add("Loop B Phase 1")   ' Index 5
                        cboPhaseSelection.Items.Add("Loop B Phase 2")   ' Index 6
                        cboPhaseSelection.Items.Add("Loop B Phase 3")   ' Index 7
                        cboPhaseSelection.Items.Add("Loop B Phase 4")   ' Index 8
                    Case 3
                        cboPhaseSelection.Items.Add("Disabled")   ' Index 0
                        cboPhaseSelection.Items.Add("Loop A Phase 1")   ' Index 1
                        cboPhaseSelection.Items.Add("Loop A Phase 2")   ' Index 2
                        cboPhaseSelection.Items.Add("Loop A Phase 3")   ' Index 3
                        cboPhaseSelection.Items.Add("Loop B Phase 2")   ' Index 4
                        cboPhaseSelection.Items.Add("Loop B Phase 1")   ' Index 5
                    Case 4
                        ' One specific part number gets a shorter list, and the selection code
                        ' below checks the same part number to translate indexes.
                        If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12254A" Then
                            cboPhaseSelection.Items.Add("Disabled")   ' Index 0
                            cboPhaseSelection.Items.Add("Loop A Phase 1")   ' Index 1
                            cboPhaseSelection.Items.Add("Loop A Phase 2")   ' Index 2
                            cboPhaseSelection.Items.Add("Loop A Phase 3")   ' Index 3
                            cboPhaseSelection.Items.Add("Loop A Phase 4")   ' Index 4
                            cboPhaseSelection.Items.Add("Loop B Phase 1")   ' Index 5
                        Else
                            cboPhaseSelection.Items.Add("Disabled")   ' Index 0
                            cboPhaseSelection.Items.Add("Loop A Phase 1")   ' Index 1
                            cboPhaseSelection.Items.Add("Loop A Phase 2")   ' Index 2
                            cboPhaseSelection.Items.Add("Loop A Phase 3")   ' Index 3
                            cboPhaseSelection.Items.Add("Loop A Phase 4")   ' Index 4
                            cboPhaseSelection.Items.Add("Loop A Phase 5")   ' Index 5
                            cboPhaseSelection.Items.Add("Loop A Phase 6")   ' Index 6
                            cboPhaseSelection.Items.Add("Loop A Phase 7")   ' Index 7
                            cboPhaseSelection.Items.Add("Loop B Phase 1")   ' Index 8
                        End If
                    Case 5
                        cboPhaseSelection.Items.Add("Disabled")   ' Index 0
                        cboPhaseSelection.Items.Add("Loop A Phase 1")   ' Index 1
                        cboPhaseSelection.Items.Add("Loop A Phase 2")   ' Index 2
                        cboPhaseSelection.Items.Add("Loop A Phase 3")   ' Index 3
                        cboPhaseSelection.Items.Add("Loop A Phase 4")   ' Index 4
                        cboPhaseSelection.Items.Add("Loop A Phase 5")   ' Index 5
                        cboPhaseSelection.Items.Add("Loop B Phase 3")   ' Index 6
                        cboPhaseSelection.Items.Add("Loop B Phase 2")   ' Index 7
                        cboPhaseSelection.Items.Add("Loop B Phase 1")   ' Index 8
                    Case 6
                        cboPhaseSelection.Items.Add("Disabled")   ' Index 0
                        cboPhaseSelection.Items.Add("Loop A Phase 1")   ' Index 1
                        cboPhaseSelection.Items.Add("Loop A Phase 2")   ' Index 2
                        cboPhaseSelection.Items.Add("Loop A Phase 3")   ' Index 3
                        cboPhaseSelection.Items.Add("Loop A Phase 4")   ' Index 4
                        cboPhaseSelection.Items.Add("Loop A Phase 5")   ' Index 5
                    Case Else
                        cboPhaseSelection.Items.Add("Disabled")   ' Index 0
                        cboPhaseSelection.Items.Add("Loop A Phase 1")   ' Index 1
                        cboPhaseSelection.Items.Add("Loop A Phase 2")   ' Index 2
                        cboPhaseSelection.Items.Add("Loop A Phase 3")   ' Index 3
                        cboPhaseSelection.Items.Add("Loop A Phase 4")   ' Index 4
                        cboPhaseSelection.Items.Add("Loop B Phase 1")   ' Index 5
                End Select

                ' TMUXA_SUBBLK is normally used directly as the item index. For the part checked
                ' here, 0–4 map straight across, 8 maps to item 5, and anything else leaves no
                ' selection with an error mark. An index beyond the current list throws
                ' ArgumentOutOfRangeException, which the Catch turns into the same mark. For
                ' example, mode 3 has six items, so a value of 7 lands there.
                Dim tmp_TMUXA_SUBLBK As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.TMUXA_SUBBLK)

                Try
                    Dim tmpStr As String = ""
                    If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12254A" Then
                        If tmp_TMUXA_SUBLBK <= 4 Then
                            cboPhaseSelection.SelectedIndex = tmp_TMUXA_SUBLBK
                        ElseIf tmp_TMUXA_SUBLBK = 8 Then
                            cboPhaseSelection.SelectedIndex = 5
                        Else
                            cboPhaseSelection.SelectedIndex = -1
                            tmpStr = "Select a valid item"
                        End If
                    Else
                        cboPhaseSelection.SelectedIndex = tmp_TMUXA_SUBLBK
                    End If
                    ' Reached only after a successful assignment. tmpStr is empty for any valid
                    ' index, so an earlier mark is cleared.
                    SetError(cboPhaseSelection, tmpStr)

                Catch ex As Exception
                    cboPhaseSelection.SelectedIndex = -1
                    SetError(cboPhaseSelection, "Select a valid item")
                End Try
            Else
                ' The raw register value is used as the index. A value beyond the item count
                ' throws and is caught, which leaves no selection and an error mark. A valid value
                ' does not clear an earlier mark here; cbo_SelectedIndexChanged clears it when the
                ' index actually changes after load.
                Dim cmd As RegisterClass = ControlDictionary(controlItem.Name)
                Dim cboTmp As ComboBox = CType(controlItem, ComboBox)
                Try
                    cboTmp.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd)
                Catch ex As Exception
                    cboTmp.SelectedIndex = -1
                    SetError(cboTmp, "Select a valid item")
                End Try
            End If

        ElseIf ControlType = GetType(TextBox) Then
            ' These lookups are not caught here, so a raw value larger than the table throws
            ' IndexOutOfRangeException: above 8 for the driver ID, above 7 for scaling.
            Dim cmd As RegisterClass = ControlDictionary(controlItem.Name)
            Dim txtTmp As TextBox = CType(controlItem, TextBox)
            Select Case controlItem.Name
                Case txtDriverID.Name
                    ' Raw 1 to 4 name a driver level (1 → "0V", 4 → "3.3V"). Values 0 and 5 to 8
                    ' show "N/A".
                    Dim driver_list() As String = {"N/A", "0V", "1.2V", "2.1V", "3.3V", "N/A", "N/A", "N/A", "N/A"}
                    txtTmp.Text = driver_list(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd))
                ' SVI 2 Eff
                Case txtLoopAScalingEff.Name, txtLoopBScalingEff.Name
                    Dim scaling_eff As String() = New String() {"0%", "20%", "40%", "50%", "70%", "85%", "90%", "100%"}
                    txtTmp.Text = scaling_eff(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd))
                Case txtLoopALoadlineEff.Name, txtLoopBLoadlineEff.Name  'SVI 2
                    ' Shows raw / 1024 (0.009765625 = 1/1024) to four decimals. For example, raw
                    ' 256 shows "0.2500".
                    txtTmp.Text = Format(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd) * 0.009765625, "0.0000")
                Case Else
                    ' Any text box without its own case shows the raw value in hexadecimal with no
                    ' prefix, so 26 shows "1A".
                    txtTmp.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd))

            End Select

        End If
        ' This runs after each control rather than once per refresh, so the button is left without
        ' the "*" even though change handlers fired while values were being set.
        btnWrite.Text = "Write to device"
    End Sub
#End Region

#Region "Write back to the device"
    ''' <summary>
    ''' Collects registers from every mapped control into one list and writes the list. Only a write
    ''' that returns 0 is followed by reading the same list back. The final code sets the write
    ''' button's status icon: 0 clears it, -1 reports a USB problem, and any other value reports an
    ''' I2C interruption.
    ''' </summary>
    Private Overloads Sub UpdateRegisters()
        'commandList: Registers to be written and read back

        Dim commandList As New List(Of RegisterClass)

        For Each ctrl As Control In Me.Controls
            UpdateRegisters(ctrl, commandList)
        Next

        ' Writes go to the cached SelectedGroupIndex and SelectedDeviceIndex from the last refresh
        ' or tick.
        Dim errorCode As Integer = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        If errorCode = 0 Then
            errorCode = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        End If

        If errorCode = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf errorCode = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. " & _
                                   "Please make sure that the I2C communication has no interruption, " & _
                                   "then click the Refresh button to update the GUI.")
        End If
    End Sub
    ''' <summary>
    ''' Mirrors RefreshForm's walk. Each value control converts its display back to a raw value
    ''' through UpdateRegisterValue and appends the register to commandList. A register can appear
    ''' more than once, such as DRID_SEL once per driver-ID box. Text boxes add nothing, so their
    ''' registers are never written.
    ''' </summary>
    Private Overloads Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim ControlType As System.Type = controlItem.GetType
        If ControlType = GetType(TabControl) Then
            Dim tabControlItem As TabControl = CType(controlItem, TabControl)
            For Each tbPage As TabPage In tabControlItem.TabPages
                For Each ctrl As Control In tbPage.Controls
                    UpdateRegisters(ctrl, commandList)
                Next
            Next
        ElseIf ControlType = GetType(GroupBox) Then
            Dim grpBox As GroupBox = CType(controlItem, GroupBox)
            For Each ctrl As Control In grpBox.Controls
                UpdateRegisters(ctrl, commandList)
            Next
        ElseIf ControlType = GetType(CheckBox) Then
            Dim cmd As RegisterClass = ControlDictionary(controlItem.Name)
            ' The stored value is read before the update, so the driver-ID cases can change one
            ' bit and keep the rest.
            Dim tmpValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd)
            commandList.Add(cmd)
            Dim chkTmp As CheckBox = CType(controlItem, CheckBox)
            Select Case controlItem.Name
                ' This box sets two registers from the same state, its own mapped register and
                ' DRIVER_ID_EN, and queues both for writing.
                Case chkEnableDriverID.Name
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd, Bln2Int(chkTmp.Checked))
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.DRIVER_ID_EN, Bln2Int(chkEnableDriverID.Checked))
                    commandList.Add(Sierra.DRIVER_ID_EN)
                Case chkDriverId0V.Name
                    ' Each mask clears only that box's bit, and the OR puts the box state back at
                    ' that bit's weight. For example, stored 6 with 1.2V unchecked gives 6 And
                    ' &HFFFFFFFD = 4.
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd, (tmpValue And &HFFFFFFFE) Or Bln2Int(chkTmp.Checked))
                Case chkDriverId1v2.Name
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd, (tmpValue And &HFFFFFFFD) Or Bln2Int(chkTmp.Checked) * 2)
                Case chkDriverId2v1.Name
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd, (tmpValue And &HFFFFFFFB) Or Bln2Int(chkTmp.Checked) * 4)
                Case chkDriverId3v3.Name
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd, (tmpValue And &HFFFFFFF7) Or Bln2Int(chkTmp.Checked) * 8)
                Case Else
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd, Bln2Int(chkTmp.Checked))
            End Select

        ElseIf ControlType = GetType(NumericUpDown) Then
            Dim cmd As RegisterClass = ControlDictionary(controlItem.Name)
            Dim nudTmp As NumericUpDown = CType(controlItem, NumericUpDown)
            Dim tmpInt As Integer
            Select Case controlItem.Name
                ' Reverses the signed display: raw = (Value − Offset) / 122.07031, rounded by
                ' CInt. A negative result is turned back into a cmd.Length-bit field by Int2UInt,
                ' so -366.21 with Offset 0 gives -3 before conversion.
                Case nudIsenGainTc.Name
                    tmpInt = CInt((CSng(nudTmp.Value) - cmd.Offset) / CSng(nudTmp.Increment))
                    If tmpInt < 0 Then
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd, Int2UInt(tmpInt, cmd.Length))
                    Else
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd, tmpInt)
                    End If
                ' raw = Value / Increment. Since Increment is Delta / 1000, a Value of 1.5 with
                ' Delta 50 gives 30.
                Case nudIsenGain.Name
                    tmpInt = CInt(nudTmp.Value / nudTmp.Increment)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd, tmpInt)
                Case Else
                    ' Reverses the general display: raw = (Value − Offset) / Increment, where CInt
                    ' rounds halves to even. Negative results go through Int2UInt. For example,
                    ' Value 3, Offset 0 and Increment 0.5 give 6.
                    tmpInt = CInt((CSng(nudTmp.Value) - cmd.Offset) / CSng(nudTmp.Increment))
                    If tmpInt < 0 Then
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd, Int2UInt(tmpInt, cmd.Length))
                    Else
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd, tmpInt)
                    End If
            End Select

            commandList.Add(cmd)

        ElseIf ControlType = GetType(ComboBox) Then
            ' For the two part numbers checked here, every index above 4 writes 8, so index 5
            ' becomes 8. For all other parts the index is written as is. In both paths, -1 (no
            ' selection) is written unchanged.
            If controlItem.Name = cboPhaseSelection.Name Then

                If (GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12254B") Or (GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12254C") Then
                    If (cboPhaseSelection.SelectedIndex <= 4) Then
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.TMUXA_SUBBLK, cboPhaseSelection.SelectedIndex)
                    Else
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.TMUXA_SUBBLK, 8)
                    End If
                Else
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.TMUXA_SUBBLK, cboPhaseSelection.SelectedIndex)
                End If
                commandList.Add(Sierra.TMUXA_SUBBLK)

                ' Index 0 ("Disabled") sets TMUXA_SEL and TMUXA_BLK to 0, and any other index sets
                ' them to 1 and 5. All three TMUXA registers are queued on every write.
                If cboPhaseSelection.SelectedIndex = 0 Then
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.TMUXA_SEL, 0)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.TMUXA_BLK, 0)
                Else
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.TMUXA_SEL, 1)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.TMUXA_BLK, 5)
                End If
                commandList.Add(Sierra.TMUXA_SEL)
                commandList.Add(Sierra.TMUXA_BLK)
            Else
                ' Same raw-index rule as on refresh: the selected index is written as the register
                ' value.
                Dim cmd As RegisterClass = ControlDictionary(controlItem.Name)
                commandList.Add(cmd)
                Dim cboTmp As ComboBox = CType(controlItem, ComboBox)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmd, cboTmp.SelectedIndex)
            End If
        ElseIf ControlType = GetType(TextBox) Then
        End If
    End Sub
#End Region
    Private Sub btnRefreshEff_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' A valid selection clears the mark and adds the "*". A -1 selection, including the one
    ''' RefreshForm sets for a value it cannot show, sets an error again, with wording slightly
    ''' different from RefreshForm's.
    ''' </summary>
    Private Sub cboPhaseSelection_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPhaseSelection.SelectedIndexChanged
        If cboPhaseSelection.SelectedIndex <> -1 Then
            SetError(cboPhaseSelection, "")
            btnWrite.Text = "Write to device*"
        Else
            SetError(cboPhaseSelection, "Please select a valid item")
        End If
    End Sub

End Class
