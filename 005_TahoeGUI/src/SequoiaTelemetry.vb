' Drives a telemetry window for the selected power device. It maps filter and selection controls
' to device registers, shows live input and per-loop readings, min/max captures and fault lists,
' and writes user settings back to the device. On Load it builds the control-to-register map,
' fills the controls from register values, builds fixed list-view rows and starts two timers. The
' error-provider timer keeps the title, control enablement and red tab captions in step with the
' globally selected device and any validation errors, while the telemetry timer repaints readings
' from the device model. Both timers stop themselves on entry and restart on exit, and every
' register call shares the cached group and device indices.
Imports System.ComponentModel
Imports System.Threading
Public Class SequoiaTelemetry
    ''' <summary>
    ''' Maps a control's Name to the register it edits. It is filled once by BuildControlDictionary
    ''' and consulted by both RefreshForm(control) and UpdateRegisters(control), so a control only
    ''' reads or writes the device when its name is a key here. Dictionary.Add throws on a duplicate
    ''' key, so the build must run only once.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' Set only at the very end of Load. Until then VisibleChanged does not refresh, and numeric
    ''' value changes neither recompute derived text nor mark the write button dirty. Because of
    ''' this, the values Load's own refresh pushes into the controls are not treated as user edits.
    ''' </summary>
    Private FormLoaded As Boolean = False
    ''' <summary>
    ''' Subscribes to the main form's PropertyChanged. A "Sequoia" notification, which
    ''' btnWrite_Click raises after a write, triggers RefreshForm here.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    ''' <summary>
    ''' Cached copies of the global selection, re-read by RefreshForm and the error-provider tick
    ''' and passed to every register and telemetry call below. A device index of -1 means no device
    ''' is selected.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0

    Private btnInputReset As Button

    Private btnLoopAReset As Button

    Private btnLoopBReset As Button

    Private dicSequoiaFaults As Dictionary(Of Integer, String)


    ''' <summary>
    ''' Other property names are ignored, so only the "Sequoia" notification reloads this window.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "Sequoia" Then
            RefreshForm()
        End If
    End Sub
    ''' <summary>
    ''' Both VisibleChanged handlers fire on the same event. This one re-reads registers when the
    ''' window is shown again after loading, so values changed while it was hidden appear.
    ''' </summary>
    Private Sub SequoiaOnOffSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Visible And FormLoaded Then
            RefreshForm()
        End If
    End Sub
    ''' <summary>
    ''' The order of steps matters. Icon padding is set before any message can appear. The
    ''' dictionary is built before RefreshForm because the refresh looks controls up by name.
    ''' AddLoopTelemetry creates the row layout that UpdateBasic indexes into. The timers start only
    ''' after the controls exist, and FormLoaded is set last.
    ''' </summary>
    Private Sub SequoiaTelemetry_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)
        BuildControlDictionary()
        RefreshForm()
        AddCommonTelemetry()
        AddLoopTelemetry()
        ' Owner drawing hands tab captions to TabControl_DrawItem, which colours tabs that contain
        ' errors.
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed
        Me.tmrErrorProvider.Start()
        CheckDeviceStatus = True
        timerTelemetry.Enabled = True
        timerTelemetry.Start()

        FormLoaded = True
    End Sub
    ''' <summary>
    ''' ORs one extra extended-style bit into the base parameters, keeping every bit the base class
    ''' already set.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As System.Windows.Forms.CreateParams
            cp = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property
    ''' <summary>
    ''' After the write, the notification reaches RegisterUpdate_Event here, so RefreshForm reloads
    ''' the controls from register values and resets the button caption.
    ''' </summary>
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        UpdateRegisters()
        frmMain.NotifyPropertyChanged("Sequoia")
    End Sub
    ''' <summary>
    ''' Reloading from registers discards unsaved edits, so the dirty "*" mark and any write-error
    ''' icon are cleared along with it.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        errWriteButton.SetError(btnWrite, String.Empty)
        btnWrite.Text = "Write to device"
    End Sub
    ''' <summary>
    ''' Paints one tab caption per call, centred in the tab rectangle.
    ''' </summary>
    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem
        Dim tc As TabControl = sender
        Dim tabBrush As Graphics = e.Graphics
        Dim tabFont As Font = tc.Font
        Dim tabText As SolidBrush = New SolidBrush(Color.Black)
        Dim tabBounds As RectangleF = tc.GetTabRect(e.Index)
        Dim strFormat As StringFormat = New StringFormat

        If tc.SelectedIndex = e.Index Then
            'The selected tab is drawn in bold and blue
            tabFont = New Font(tabFont, FontStyle.Bold)
            tabText.Dispose()
            tabText = New SolidBrush(Color.Blue)
        Else
            ' A new Font is created in both branches, so the Dispose at the end releases only this
            ' copy and never the TabControl's own font.
            tabFont = New Font(tabFont, FontStyle.Regular)
        End If

        ' CheckErrors sets Tag to 1 on pages holding an error. The red brush replaces the blue
        ' one, so a selected tab with errors is still drawn red.
        If tc.TabPages(e.Index).Tag > 0 Then
            tabText.Dispose()
            tabText = New SolidBrush(Color.Red)
        End If

        strFormat.Alignment = StringAlignment.Center
        strFormat.LineAlignment = StringAlignment.Center
        tabBrush.DrawString(tc.TabPages(e.Index).Text, tabFont, tabText, tabBounds, strFormat)
        tabFont.Dispose()
        tabText.Dispose()
        strFormat.Dispose()
    End Sub
    ''' <summary>
    ''' Stops itself first so a slow pass cannot overlap the next tick, and restarts at the end.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        Me.tmrErrorProvider.Stop()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If SelectedDeviceIndex <> -1 Then
            If Use8BitAddress = True Then
                ' In 8-bit mode the stored address is doubled before display. For address &H2A the
                ' 8-bit title shows 0x54 and the 7-bit title shows 0x2A. PadLeft keeps two digits,
                ' so address 5 shows as 0x05.
                Text = "Telemetry - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Text = "Telemetry - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If
        ' With no device selected, every top-level control is disabled and both buttons carry the
        ' same hint.
        If SelectedDeviceIndex = -1 Then
            For Each ctl As Control In Me.Controls
                ctl.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        Else
            ' CheckErrors also recolours the tabs through their Tag. Validation errors take
            ' priority over connection state: writing is blocked, but Refresh stays enabled so
            ' good values can be reloaded.
            If CheckErrors() Then
                For Each ctl As Control In Me.Controls
                    ctl.Enabled = True
                Next
                btnWrite.Enabled = False
                SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")

                btnRefresh.Enabled = True
                SetWarning(btnRefresh, Nothing)
            ElseIf OnLineMode = True And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
                For Each ctl As Control In Me.Controls
                    ctl.Enabled = True
                Next
                btnWrite.Enabled = False
                SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
                btnRefresh.Enabled = False
                SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            Else
                For Each ctl As Control In Me.Controls
                    ctl.Enabled = True
                Next
                SetWarning(btnWrite, Nothing)
                SetWarning(btnRefresh, Nothing)
            End If

        End If


        ' Forces a repaint so DrawItem shows the tab colours from the Tags just set.
        tbcTopLevel.Refresh()
        Me.tmrErrorProvider.Start()
    End Sub
    ''' <summary>
    ''' Resets each top-level page's Tag to 0, then checks each control on it. tabError is cleared
    ''' after every control, but once a page is marked 1 it stays marked for this pass. Returns True
    ''' if any control anywhere has non-empty ErrorProvider1 text. Warnings do not count.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim tabError As Boolean = False
        Dim formError As Boolean = False
        For Each tabNode As TabPage In tbcTopLevel.TabPages
            tabNode.Tag = 0
            For Each ctl In tabNode.Controls
                CheckErrors(ctl, formError, tabError)
                If tabError = True Then
                    tabNode.Tag = 1
                End If
                tabError = False
            Next
        Next
        Return formError
    End Function
    ''' <summary>
    ''' Select Case on GetType matches exact types only. Panels, subclasses and every other type
    ''' fall to Case Else, where only the control's own error text is read and not its children's.
    ''' This matters because RefreshForm puts combo errors on the combo's parent, which is then
    ''' checked here directly. Nested tab pages get their own Tag, and an error in any of them also
    ''' sets the caller's tabError.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Select Case controlItem.GetType
            Case GetType(TabControl)
                For Each tabNode As TabPage In CType(controlItem, TabControl).TabPages
                    Dim thisTabError As Boolean = False
                    For Each ctl As Control In tabNode.Controls
                        CheckErrors(ctl, formError, thisTabError)
                    Next
                    If thisTabError Then
                        tabNode.Tag = 1
                        tabError = True
                    Else
                        tabNode.Tag = 0
                    End If
                Next
            Case GetType(GroupBox)
                For Each ctlItem As Control In CType(controlItem, GroupBox).Controls
                    CheckErrors(ctlItem, formError, tabError)
                Next
            Case Else
                Dim s As String = ErrorProvider1.GetError(controlItem)
                If s.Length > 0 Then
                    tabError = True
                    formError = True
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Walks the whole control tree recursively so every nested control gets the icon 25 pixels to
    ''' the right, vertically centred. Load calls it once for each provider.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each ctl As Control In controls
            Provider.SetIconPadding(ctl, 25)
            Provider.SetIconAlignment(ctl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctl.Controls)
        Next
    End Sub
    ''' <summary>
    ''' Clears both the error and the warning. Application.DoEvents processes pending messages, so
    ''' other handlers, including timer ticks, may run inside this call. With clearChildren set,
    ''' only direct children are cleared, because each recursive call passes False.
    ''' </summary>
    Private Sub ClearMessages(ByRef targetControl As Control, Optional ByVal clearChildren As Boolean = False)
        SetError(targetControl, "")
        SetWarning(targetControl, "")
        Application.DoEvents()
        If clearChildren Then
            If targetControl.HasChildren Then
                For Each ctl As Control In targetControl.Controls
                    ClearMessages(ctl, False)
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Depth-first walk that appends each non-empty error string to the caller's list. The list is
    ''' never cleared, so repeated calls accumulate.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        For Each ctl As Control In controls
            Dim s As String = provider.GetError(ctl)
            If s.Length > 0 Then
                errors.Add(s)
            End If

            ErrorProviderErrorsList(provider, ctl.Controls, errors)
        Next
    End Sub
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function
    ''' <summary>
    ''' A Nothing target is ignored. Passing an empty string removes the control's error icon.
    ''' </summary>
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        If sender IsNot Nothing Then
            ErrorProvider1.SetError(sender, errorString)
        End If
    End Sub
    ''' <summary>
    ''' Warnings use the separate WarningProvider, so CheckErrors, which reads only ErrorProvider1,
    ''' never sees them.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        If sender IsNot Nothing Then
            WarningProvider.SetError(sender, warningString)
        End If
    End Sub
    ''' <summary>
    ''' Shared by the five filter spinners. It recomputes the derived bandwidth or block-size text
    ''' for whichever one changed and marks the form dirty.
    ''' </summary>
    Private Sub nud_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopASlowFilter.ValueChanged, nudLoopAFilter.ValueChanged, nudLoopBSlowFilter.ValueChanged, nudLoopBFilter.ValueChanged, nudInputFilter.ValueChanged
        Dim temp As NumericUpDown
        Dim bwKHz As Single
        Dim n As Integer
        Dim loopANUMavg As Integer
        Dim loopBNUMavg As Integer
        Dim loopAOsrate As Integer
        Dim loopBOsrate As Integer
        Dim Y As Single
        GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_KFP_SLOW_INDEX)
        GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_KFP_SLOW_INDEX)

        GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_FAST_NUM_AVG)
        GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_FAST_NUM_AVG)
        GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAST_NUM_AVG)


        ' The loop's phase-count register and oversampling rate set the base rate used below:
        ' bwKHz = 50000 / (NUMavg * Osrate). For example, 4 and 5 give 2500. If either register
        ' reads 0, the floating division gives infinity rather than throwing.
        loopANUMavg = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX)
        loopBNUMavg = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX)

        loopAOsrate = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_OSRATE)
        loopBOsrate = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_OSRATE)
        temp = sender
        If FormLoaded Then
            Select Case temp.Name
                Case nudLoopASlowFilter.Name
                    bwKHz = 50000 / (loopANUMavg * loopAOsrate)

                    ' The spinner value is decoded as an exponent n in bits 2-4 and a mantissa in
                    ' bits 0-1. When n is 0, Y = mantissa / 1024. Otherwise Y = (4 + mantissa) *
                    ' 2^(n-1) / 1024. For value 9: n = 2 and mantissa = 1, so Y = 5 * 2 / 1024,
                    ' about 0.00977.
                    If (Convert.ToInt64(nudLoopASlowFilter.Value) \ 4 And 7) = 0 Then
                        Y = (Convert.ToInt64(nudLoopASlowFilter.Value) And 3) / 1024.0
                    Else
                        n = (Convert.ToInt64(nudLoopASlowFilter.Value) \ 4) And 7
                        Y = (4 + Convert.ToSingle(nudLoopASlowFilter.Value Mod 4)) * 2 ^ (n - 1) / 1024.0
                    End If
                    ' The acos argument simplifies to 1 - Y^2 / (2(1 - Y)), so small Y gives a
                    ' small angle. With Y about 0.00977 and bwKHz = 2500, the result is about
                    ' 3.90. The decoded Y is at most 448/1024, so 1 - Y is never zero.
                    txtLoopASlowFilterBW.Text = Format((bwKHz / (2.0 * 3.14159) * Math.Acos((4 * (1 - Y) - ((1 - Y) ^ 2) - 1) / (2 * (1 - Y)))), "0.0000")
                Case nudLoopBSlowFilter.Name
                    bwKHz = 50000 / (loopBNUMavg * loopBOsrate)

                    If (Convert.ToInt64(nudLoopBSlowFilter.Value) \ 4 And 7) = 0 Then
                        Y = (Convert.ToInt64(nudLoopBSlowFilter.Value) And 3) / 1024.0
                    Else
                        n = (Convert.ToInt64(nudLoopBSlowFilter.Value) \ 4) And 7
                        Y = (4 + Convert.ToSingle(nudLoopBSlowFilter.Value Mod 4)) * 2 ^ (n - 1) / 1024.0
                    End If
                    txtLoopBSlowFilterBW.Text = Format((bwKHz / (2.0 * 3.14159) * Math.Acos((4 * (1 - Y) - ((1 - Y) ^ 2) - 1) / (2 * (1 - Y)))), "0.0000")
                Case nudLoopAFilter.Name
                    bwKHz = 50000 / (loopANUMavg * loopAOsrate)
                    ' Block size = 8 * 2^value / bwKHz. Value 3 with bwKHz 2500 gives 64 / 2500,
                    ' shown as 0.0256.
                    txtLoopABlockSize.Text = Format(8 * (2 ^ nudLoopAFilter.Value) / bwKHz, "0.0000")
                Case nudLoopBFilter.Name
                    bwKHz = 50000 / (loopBNUMavg * loopBOsrate)
                    txtLoopBBlockSize.Text = Format(8 * (2 ^ nudLoopBFilter.Value) / bwKHz, "0.0000")
                Case nudInputFilter.Name
                    ' The input filter uses a fixed divisor of 250 instead of a loop rate. Value 3
                    ' gives 64 / 250, shown as 0.256.
                    txtInputBlockSize.Text = Format(8 * (2 ^ nudInputFilter.Value) / 250, "0.000")

            End Select
            ' --- There was a change ...
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    ''' <summary>
    ''' If the user leaves the spinner with empty text, the current Value is written back in
    ''' formatted form. The control's second child is treated as its edit box.
    ''' </summary>
    Private Sub nud_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopASlowFilter.Leave, nudLoopAFilter.Leave, nudLoopBSlowFilter.Leave, nudLoopBFilter.Leave, nudInputFilter.Leave
        Dim temp As NumericUpDown = sender
        If temp.Controls.Item(1).Text = "" Then
            ' The pattern gets one zero per decimal place. DecimalPlaces 2 builds "0.00", so Value
            ' 3 shows as 3.00.
            temp.Controls.Item(1).Text = Format(temp.Value, "0.".PadRight(temp.DecimalPlaces + 2, "0"))
        End If
    End Sub
    ''' <summary>
    ''' Registers ten entries: the five filter spinners and the five selection combos. No check
    ''' boxes are mapped, so the CheckBox branches elsewhere find no keys.
    ''' </summary>
    Private Sub BuildControlDictionary()

        ControlDictionary.Add(nudLoopASlowFilter.Name, Sequoia.LP0_KFP_SLOW_INDEX)
        ControlDictionary.Add(nudLoopAFilter.Name, Sequoia.LP0_FAST_NUM_AVG)
        ControlDictionary.Add(nudLoopBSlowFilter.Name, Sequoia.LP1_KFP_SLOW_INDEX)
        ControlDictionary.Add(nudLoopBFilter.Name, Sequoia.LP1_FAST_NUM_AVG)
        ControlDictionary.Add(nudInputFilter.Name, Sequoia.FAST_NUM_AVG)
        ControlDictionary.Add(cboInputSelection.Name, Sequoia.LPD_HILO_MARK_SEL)
        ControlDictionary.Add(cboLoopASignalSelection.Name, Sequoia.LP0_HILO_MARK_SEL)
        ControlDictionary.Add(cboLoopAPhaseSelection.Name, Sequoia.LP0_IPH_PHASE_SEL)
        ControlDictionary.Add(cboLoopBSignalSelection.Name, Sequoia.LP1_HILO_MARK_SEL)
        ControlDictionary.Add(cboLoopBPhaseSelection.Name, Sequoia.LP1_IPH_PHASE_SEL)

    End Sub
    ''' <summary>
    ''' Also fires when RefreshForm sets SelectedIndex in code. RefreshForm(control) resets the
    ''' caption at the end of each call, which undoes that mark.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboInputSelection.SelectedIndexChanged, cboLoopASignalSelection.SelectedIndexChanged, cboLoopAPhaseSelection.SelectedIndexChanged, cboLoopBPhaseSelection.SelectedIndexChanged, cboLoopBSignalSelection.SelectedIndexChanged

        ' --- There was a change ...
        btnWrite.Text = "Write to device*"
    End Sub
    ''' <summary>
    ''' Re-caches the selection, updates the title, enables or disables the loop B groups, then
    ''' walks the enabled controls on each top-level tab. Any exception is swallowed silently, which
    ''' can leave the form only partly refreshed.
    ''' </summary>
    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        Try
            If SelectedDeviceIndex <> -1 Then
                If Use8BitAddress = True Then
                    Text = "Telemetry - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
                Else
                    Text = "Telemetry - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
                End If

                ' A loop B phase count of 0 disables the loop B groups. Because the walk below
                ' skips disabled controls, their values are not reloaded while they stay disabled.
                If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX) = 0 Then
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

                For Each tabpages As TabPage In Me.tbcTopLevel.TabPages
                    For Each contr As Control In tabpages.Controls
                        If contr.Enabled Then
                            RefreshForm(contr)
                        End If
                    Next
                Next

                ' Rebuilds the common list, since whether the Vsys row exists depends on the part
                ' number and the footprint register.
                AddCommonTelemetry()
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Recursive refresh keyed on the exact control type. Containers recurse only into enabled
    ''' children, and leaf controls are filled only when their name is in ControlDictionary. The
    ''' caption reset at the end runs on every call, including nested ones, so dirty marks raised by
    ''' programmatic value changes are undone.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        Dim ThisRegister As RegisterClass
        Dim loopANUMavg As Integer
        Dim loopBNUMavg As Integer
        Dim loopAOsrate As Integer
        Dim loopBOsrate As Integer
        Dim bwKHz As Single
        Dim n As Integer
        Dim Y As Single

        GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_KFP_SLOW_INDEX)
        GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_KFP_SLOW_INDEX)
        GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_FAST_NUM_AVG)
        GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_FAST_NUM_AVG)

        GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAST_NUM_AVG)
        ' The loop phase counts and oversampling rates feed the same bandwidth formulas as
        ' nud_ValueChanged.
        loopANUMavg = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX)
        loopBNUMavg = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX)

        loopAOsrate = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_OSRATE)
        loopBOsrate = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_OSRATE)


        Select Case controlItem.GetType
            Case GetType(TabControl)
                For Each tabPages As TabPage In CType(controlItem, TabControl).TabPages
                    For Each contr As Control In tabPages.Controls
                        If contr.Enabled Then
                            RefreshForm(contr)
                        End If
                    Next
                Next
            Case GetType(GroupBox)
                For Each grpBox As Control In DirectCast(controlItem, GroupBox).Controls
                    If grpBox.Enabled Then
                        RefreshForm(grpBox)
                    End If
                Next
            Case GetType(Panel)
                For Each contr As Control In DirectCast(controlItem, Panel).Controls
                    If contr.Enabled Then
                        RefreshForm(contr)
                    End If
                Next
            Case GetType(CheckBox)
                If ControlDictionary.ContainsKey(controlItem.Name) Then
                    ThisRegister = ControlDictionary.Item(controlItem.Name)
                    DirectCast(controlItem, CheckBox).Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ThisRegister))
                End If
            Case GetType(NumericUpDown)

                If ControlDictionary.ContainsKey(controlItem.Name) Then
                    ThisRegister = ControlDictionary.Item(controlItem.Name)
                    Dim num As NumericUpDown = DirectCast(controlItem, NumericUpDown)
                    ' The string returned by SetValue becomes the spinner's warning. The derived
                    ' text is then recomputed from the value just set, using the same decode and
                    ' formulas as nud_ValueChanged.
                    SetWarning(num, SetValue(num, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ThisRegister)))
                    Select Case controlItem.Name
                        Case nudLoopASlowFilter.Name
                            bwKHz = 50000 / (loopANUMavg * loopAOsrate)

                            If (Convert.ToInt64(nudLoopASlowFilter.Value) \ 4 And 7) = 0 Then
                                Y = (Convert.ToInt64(nudLoopASlowFilter.Value) And 3) / 1024.0
                            Else
                                n = (Convert.ToInt64(nudLoopASlowFilter.Value) \ 4) And 7
                                Y = (4 + Convert.ToSingle(nudLoopASlowFilter.Value Mod 4)) * 2 ^ (n - 1) / 1024.0
                            End If
                            txtLoopASlowFilterBW.Text = Format((bwKHz / (2.0 * 3.14159) * Math.Acos((4 * (1 - Y) - ((1 - Y) ^ 2) - 1) / (2 * (1 - Y)))), "0.0000")
                        Case nudLoopBSlowFilter.Name
                            bwKHz = 50000 / (loopBNUMavg * loopBOsrate)

                            If (Convert.ToInt64(nudLoopBSlowFilter.Value) \ 4 And 7) = 0 Then
                                Y = (Convert.ToInt64(nudLoopBSlowFilter.Value) And 3) / 1024.0
                            Else
                                n = (Convert.ToInt64(nudLoopBSlowFilter.Value) \ 4) And 7
                                Y = (4 + Convert.ToSingle(nudLoopBSlowFilter.Value Mod 4)) * 2 ^ (n - 1) / 1024.0
                            End If
                            txtLoopBSlowFilterBW.Text = Format((bwKHz / (2.0 * 3.14159) * Math.Acos((4 * (1 - Y) - ((1 - Y) ^ 2) - 1) / (2 * (1 - Y)))), "0.0000")
                        Case nudLoopAFilter.Name
                            bwKHz = 50000 / (loopANUMavg * loopAOsrate)
                            txtLoopABlockSize.Text = Format(8 * (2 ^ nudLoopAFilter.Value) / bwKHz, "0.0000")
                        Case nudLoopBFilter.Name
                            bwKHz = 50000 / (loopBNUMavg * loopBOsrate)
                            txtLoopBBlockSize.Text = Format(8 * (2 ^ nudLoopBFilter.Value) / bwKHz, "0.0000")
                        Case nudInputFilter.Name
                            txtInputBlockSize.Text = Format(8 * (2 ^ nudInputFilter.Value) / 250, "0.0000")
                        ' Applies to mapped spinners not named above. Signed registers go through
                        ' UInt2Int with the register Length, and the result is scaled as raw *
                        ' Delta + Offset. For example, Delta 0.5, Offset 1 and raw 4 give 3.
                        Case Else
                            If ThisRegister.Signed Then
                                SetValue(num, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ThisRegister), ThisRegister.Length) * ThisRegister.Delta + ThisRegister.Offset)
                            Else
                                SetValue(num, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ThisRegister) * ThisRegister.Delta + ThisRegister.Offset)
                            End If

                    End Select

                End If

            Case GetType(ComboBox)
                If ControlDictionary.ContainsKey(controlItem.Name) Then
                    ThisRegister = ControlDictionary.Item(controlItem.Name)
                    Dim cbo As ComboBox = DirectCast(controlItem, ComboBox)
                    Dim RegValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ThisRegister)
                    Select Case cbo.Name
                        ' Register values 1-4 select the matching index. Anything else, such as 0
                        ' or 7, selects index 0.
                        Case cboLoopASignalSelection.Name, cboLoopBSignalSelection.Name
                            Select Case RegValue
                                Case 1, 2, 3, 4
                                    cbo.SelectedIndex = RegValue
                                Case Else
                                    cbo.SelectedIndex = 0
                            End Select
                        ' Phase combos accept 1-8 directly, and any other value falls back to
                        ' index 0.
                        Case cboLoopAPhaseSelection.Name, cboLoopBPhaseSelection.Name
                            Select Case RegValue
                                Case 1, 2, 3, 4, 5, 6, 7, 8
                                    cbo.SelectedIndex = RegValue
                                Case Else
                                    cbo.SelectedIndex = 0
                            End Select
                        Case Else
                            ' Other combos use the raw value as the index. An out-of-range value
                            ' throws, and the catch clears the selection and puts an error on the
                            ' parent, which CheckErrors then finds and uses to block writing.
                            Try

                                cbo.SelectedIndex = RegValue
                                SetError(cbo.Parent, "")
                            Catch ex As Exception
                                cbo.SelectedIndex = -1
                                SetError(cbo.Parent, "Select a valid item")
                            End Try
                    End Select
                End If
            Case GetType(TextBox)

            Case Else

        End Select
        btnWrite.Text = "Write to device"
    End Sub
    ''' <summary>
    ''' Collects registers only from the tabFilter page, writes them as one list, and reads the list
    ''' back only if the write returned 0. A result of -1 shows the cable message, and any other
    ''' non-zero code shows the bus-interruption message.
    ''' </summary>
    Private Sub UpdateRegisters()
        Dim temperror As Integer
        Dim RegisterList As New List(Of RegisterClass)
        For Each contr As Control In tabFilter.Controls
            UpdateRegisters(contr, RegisterList)
        Next

        tempError = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegisterList)
        If tempError = 0 Then
            tempError = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegisterList)
        End If
        If tempError = 0 Then
            errWriteButton.SetError(btnWrite, "")

        ElseIf tempError = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub
    ''' <summary>
    ''' Mirrors RefreshForm(control) but does not skip disabled controls. Spinner values are cast
    ''' with CType, which rounds a Decimal to Integer. A combo with no selection stages -1. Check
    ''' boxes stage their value but are not added to commandList, so only spinners and combos enter
    ''' the written list.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim ThisRegister As RegisterClass
        Select Case controlItem.GetType
            Case GetType(TabControl)
                For Each tabPages As TabPage In CType(controlItem, TabControl).TabPages
                    For Each contr As Control In tabPages.Controls
                        UpdateRegisters(contr, commandList)
                    Next
                Next
            Case GetType(GroupBox)
                For Each contr As Control In DirectCast(controlItem, GroupBox).Controls
                    UpdateRegisters(contr, commandList)
                Next
            Case GetType(Panel)
                For Each contr As Control In DirectCast(controlItem, Panel).Controls
                    UpdateRegisters(contr, commandList)
                Next
            Case GetType(CheckBox)
                Dim cbName As String = controlItem.Name
                If ControlDictionary.ContainsKey(controlItem.Name) Then
                    ThisRegister = ControlDictionary.Item(controlItem.Name)
                    Dim cb As CheckBox = DirectCast(controlItem, CheckBox)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ThisRegister, Bln2Int(cb.Checked))
                End If
            Case GetType(NumericUpDown)
                If ControlDictionary.ContainsKey(controlItem.Name) Then
                    ThisRegister = ControlDictionary.Item(controlItem.Name)
                    commandList.Add(ThisRegister)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ThisRegister, CType(DirectCast(controlItem, NumericUpDown).Value, Integer))
                End If

            Case GetType(ComboBox)
                If ControlDictionary.ContainsKey(controlItem.Name) Then
                    ThisRegister = ControlDictionary.Item(controlItem.Name)
                    commandList.Add(ThisRegister)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ThisRegister, DirectCast(controlItem, ComboBox).SelectedIndex)
                End If


            Case GetType(TextBox)


        End Select
    End Sub


    ''' <summary>
    ''' Showing the window starts the telemetry timer and sets the shared CheckDeviceStatus flag.
    ''' Hiding it clears the flag and stops the timer.
    ''' </summary>
    Private Sub SequoiaTelemetry_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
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
    ''' Clears both columns and rows, then rebuilds them in the order Vin, optional Vsys, Iin, Pin.
    ''' UpdateBasic applies the same part-number and footprint test to choose its row indices, so
    ''' the two conditions must stay identical.
    ''' </summary>
    Private Sub AddCommonTelemetry()
        Dim CommonFootPrintEnable As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.COMMON_FOOTPRINT_EN)

        lvwCommon.Clear()

        lvwCommon.Columns.Add("", 76, HorizontalAlignment.Center)
        lvwCommon.Columns.Add("Value", 125, HorizontalAlignment.Center)

        lvwCommon.Items.Add("Vin").SubItems.Add("0 V")
        If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE14284A" Or Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE18284A" And CommonFootPrintEnable = 1 Then
            lvwCommon.Items.Add("Vsys").SubItems.Add("0 V")
        End If
        lvwCommon.Items.Add("Iin").SubItems.Add("0 A")
        lvwCommon.Items.Add("Pin").SubItems.Add("0 W")

    End Sub
    ''' <summary>
    ''' Appends without clearing, and is called once from Load. Rows 0-4 hold Vout, Iout, Pout, Temp
    ''' and Vaux, and rows 5-12 hold phase currents. Column 1 is loop A and column 2 is loop B.
    ''' </summary>
    Private Sub AddLoopTelemetry()

        lvwLoop.Columns.Add("", 50, HorizontalAlignment.Center)
        lvwLoop.Columns.Add("Loop A", 90, HorizontalAlignment.Center)
        lvwLoop.Columns.Add("Loop B", 90, HorizontalAlignment.Center)

        Dim liv As ListViewItem
        liv = lvwLoop.Items.Add("Vout")
        liv.SubItems.Add("0 V")
        liv.SubItems.Add("0 V")
        liv = lvwLoop.Items.Add("Iout")
        liv.SubItems.Add("0 A")
        liv.SubItems.Add("0 A")
        liv = lvwLoop.Items.Add("Pout")
        liv.SubItems.Add("0 W")
        liv.SubItems.Add("0 W")
        liv = lvwLoop.Items.Add("Temp")
        liv.SubItems.Add("25° C")
        liv.SubItems.Add("25° C")
        liv = lvwLoop.Items.Add("Vaux")
        liv.SubItems.Add("0 V")
        liv.SubItems.Add("0 V")

        ' Eight phase rows, labelled Ø1 to Ø8, stay blank until UpdateBasic fills as many as each
        ' loop's phase count.
        For i As Integer = 0 To 7
            liv = lvwLoop.Items.Add("Ø" & (i + 1).ToString)
            liv.SubItems.Add("")
            liv.SubItems.Add("")
        Next

    End Sub
    ''' <summary>
    ''' A user close is cancelled so the window only hides, keeping the instance and its state.
    ''' Shutdown, an application exit call, or the owner closing proceed normally. Hide, clearing
    ''' the flag and stopping the timer run in every case.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        If (e.CloseReason <> CloseReason.WindowsShutDown) AndAlso _
           (e.CloseReason <> CloseReason.ApplicationExitCall) AndAlso _
           (e.CloseReason <> CloseReason.FormOwnerClosing) Then
            e.Cancel = True
        End If

        MyBase.OnFormClosing(e)
        Me.Hide()
        CheckDeviceStatus = False

        timerTelemetry.Stop()

    End Sub
    ''' <summary>
    ''' Hides the window without closing it. The VisibleChanged handler then stops the telemetry
    ''' timer.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()

    End Sub
    ''' <summary>
    ''' Stops itself first and restarts at the end, so slow updates cannot stack up. Nothing runs
    ''' when no group exists or no device is selected.
    ''' </summary>
    Private Sub timerTelemetry_Tick(sender As Object, e As EventArgs) Handles timerTelemetry.Tick
        timerTelemetry.Stop()
        If Board.Group.Count > 0 Then
            If SelectedDeviceIndex <> -1 And Board.Group(SelectedGroupIndex).NumberOfDevices > 0 Then
                ' An index equal to the device count points one past the last device, for example
                ' after a device was removed. It is stepped back to the last valid index.
                If Board.Group(SelectedGroupIndex).NumberOfDevices = SelectedDeviceIndex Then
                    SelectedDeviceIndex -= 1
                End If
                ' Readings are refreshed only when i2cOK is 2 and at least one device exists.
                ' Otherwise the lists show zero placeholders.
                If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 And TotalDevices > 0 Then
                    UpdateBasic()
                    UpdateMinMax()
                    UpdateFaults()
                Else
                    ClearTelemetry()

                End If
            End If

        End If

        timerTelemetry.Start()
    End Sub
    ''' <summary>
    ''' Reads both phase counts, then blanks all phase rows first, so rows beyond the current count
    ''' stay empty. Exceptions are swallowed, so a failure partway through leaves the earlier rows
    ''' updated.
    ''' </summary>
    Private Sub UpdateBasic()

        Dim CommonFootPrintEnable As Integer
        Dim loopANumPh As Integer
        Dim loopBNumPh As Integer

        Try
            loopANumPh = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX)
            loopBNumPh = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX)
            CommonFootPrintEnable = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.COMMON_FOOTPRINT_EN)

            For i As Integer = 0 To 7
                lvwLoop.Items(5 + i).SubItems(1).Text = ""
                lvwLoop.Items(5 + i).SubItems(2).Text = ""
            Next

            lvwCommon.Items(0).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Vin, "0.00") & " V"
            ' Uses the same test as AddCommonTelemetry. When the Vsys row exists, Iin and Pin move
            ' down one row to indices 2 and 3.
            If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE14284A" Or Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE18284A" And CommonFootPrintEnable = 1 Then
                lvwCommon.Items(1).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Vsys, "0.00") & " V"
                lvwCommon.Items(2).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Iin, "0.000") & " A"
                lvwCommon.Items(3).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Pin, "0.000") & " W"
            Else
                lvwCommon.Items(1).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Iin, "0.000") & " A"
                lvwCommon.Items(2).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Pin, "0.000") & " W"
            End If

            lvwLoop.Items(0).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAVout, "0.000") & " V"
            lvwLoop.Items(1).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAIout, "0.000") & " A"
            lvwLoop.Items(2).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAPout, "0.000") & " W"
            lvwLoop.Items(3).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopATemp, "0.0") & "° C"
            lvwLoop.Items(4).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAVaux, "0.000") & " V"

            ' Fills one row per loop A phase, starting at row 5. A count of 3 fills rows 5, 6 and
            ' 7 (Ø1 to Ø3).
            For i As Integer = 0 To loopANumPh - 1
                lvwLoop.Items(i + 5).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAPhaseCurrent(i), "0.000") & " A"
            Next
            ' A loop B phase count of 0 means the loop is absent, so its column is blanked instead
            ' of showing stale values.
            If loopBNumPh = 0 Then
                lvwLoop.Items(0).SubItems(2).Text = ""
                lvwLoop.Items(1).SubItems(2).Text = ""
                lvwLoop.Items(2).SubItems(2).Text = ""
                lvwLoop.Items(3).SubItems(2).Text = ""
                lvwLoop.Items(4).SubItems(2).Text = ""
                For i As Integer = 0 To 3
                    lvwLoop.Items(i + 5).SubItems(2).Text = ""
                Next
            Else
                lvwLoop.Items(0).SubItems(2).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBVout, "0.000") & " V"
                lvwLoop.Items(1).SubItems(2).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBIout, "0.000") & " A"
                lvwLoop.Items(2).SubItems(2).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBPout, "0.000") & " W"
                lvwLoop.Items(3).SubItems(2).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBTemp, "0.0") & "° C"
                lvwLoop.Items(4).SubItems(2).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBVaux, "0.000") & " V"
                For i As Integer = 0 To loopBNumPh - 1
                    lvwLoop.Items(i + 5).SubItems(2).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBPhaseCurrent(i), "0.000") & " A"
                Next
            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Writes zero placeholders for the loops' present phases, blanks loop B when its phase count
    ''' is 0, and clears the min/max boxes and both fault lists.
    ''' </summary>
    Private Sub ClearTelemetry()
        Dim loopANumPh As Integer
        Dim loopBNumPh As Integer
        loopANumPh = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX)
        loopBNumPh = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX)

        lvwCommon.Items(0).SubItems(1).Text = "0.00 V"
        lvwCommon.Items(1).SubItems(1).Text = "0.000 A"
        lvwCommon.Items(2).SubItems(1).Text = "0.000 W"
        lvwLoop.Items(0).SubItems(1).Text = "0.000 V"
        lvwLoop.Items(1).SubItems(1).Text = "0.000 A"
        lvwLoop.Items(2).SubItems(1).Text = "0.000 W"
        lvwLoop.Items(3).SubItems(1).Text = "0.0 °C"
        lvwLoop.Items(4).SubItems(1).Text = "0.000 V"

        For i As Integer = 0 To loopANumPh - 1
            lvwLoop.Items(i + 5).SubItems(1).Text = "0.000 A"
        Next
        If loopBNumPh = 0 Then
            lvwLoop.Items(0).SubItems(2).Text = ""
            lvwLoop.Items(1).SubItems(2).Text = ""
            lvwLoop.Items(2).SubItems(2).Text = ""
            lvwLoop.Items(3).SubItems(2).Text = ""
            For i As Integer = 0 To 3
                lvwLoop.Items(i + 4).SubItems(2).Text = ""
            Next
        Else
            lvwLoop.Items(0).SubItems(2).Text = "0.000 V"
            lvwLoop.Items(1).SubItems(2).Text = "0.000 A"
            lvwLoop.Items(2).SubItems(2).Text = "0.000 W"
            lvwLoop.Items(3).SubItems(2).Text = "0.0 °C"
            lvwLoop.Items(4).SubItems(2).Text = "0.000 V"
            For i As Integer = 0 To loopBNumPh - 1
                lvwLoop.Items(i + 5).SubItems(2).Text = "0.000 A"
            Next
        End If


        txtInputMax.Text = ""
        txtInputMin.Text = ""
        lblInputMaxUnit.Text = ""
        lblInputMinUnit.Text = ""
        txtLoopAMax.Text = ""
        txtLoopAMin.Text = ""
        lblLoopAMaxUnit.Text = ""
        lblLoopAMinUnit.Text = ""
        txtLoopBMax.Text = ""
        txtLoopBMin.Text = ""
        lblLoopBMaxUnit.Text = ""
        lblLoopBMinUnit.Text = ""
        lstLoopAFaults.Items.Clear()
        lstLoopBFaults.Items.Clear()

    End Sub
    ''' <summary>
    ''' The meaning of each min/max value follows the selection combo's index. Bin2Int converts the
    ''' stored binary string, with the second argument choosing signed decoding, and the result is
    ''' multiplied by a per-signal step. For example, 160 * 0.0625 gives 10.000 A, and 40 * 0.25
    ''' gives 10.00 W. Index 0 or no selection blanks the boxes.
    ''' </summary>
    Private Sub UpdateMinMax()
        Dim temp As Single
        Dim Temp2 As Single
        Select Case cboInputSelection.SelectedIndex
            Case 1
                'Input Current
                temp = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).InputMax, False) * 0.0625
                Temp2 = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).InputMin, False) * 0.0625
                txtInputMax.Text = Format(temp, "0.000")
                txtInputMin.Text = Format(Temp2, "0.000")
                lblInputMaxUnit.Text = "A"
                lblInputMinUnit.Text = "A"

            Case 2
                'Input Power
                temp = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).InputMax, False) * 0.25
                Temp2 = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).InputMin, False) * 0.25
                txtInputMax.Text = Format(temp, "0.00")
                txtInputMin.Text = Format(Temp2, "0.00")
                lblInputMaxUnit.Text = "W"
                lblInputMinUnit.Text = "W"
            Case 3
                'Input Voltage
                temp = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).InputMax, False) * 0.0625
                Temp2 = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).InputMin, False) * 0.0625
                txtInputMax.Text = Format(temp, "0.00")
                txtInputMin.Text = Format(Temp2, "0.00")
                lblInputMaxUnit.Text = "V"
                lblInputMinUnit.Text = "V"
            Case Else
                txtInputMax.Text = ""
                txtInputMin.Text = ""
                lblInputMaxUnit.Text = ""
                lblInputMinUnit.Text = ""

        End Select
        Select Case cboLoopASignalSelection.SelectedIndex
            Case 1
                'Output Voltage
                temp = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMax, False) * 0.00015625
                Temp2 = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMin, False) * 0.00015625
                txtLoopAMax.Text = Format(temp, "0.000")
                txtLoopAMin.Text = Format(Temp2, "0.000")
                lblLoopAMaxUnit.Text = "V"
                lblLoopAMinUnit.Text = "V"

            Case 2
                'Phase Current
                temp = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMax, True) * 0.0625
                Temp2 = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMin, True) * 0.0625
                txtLoopAMax.Text = Format(temp, "0.000")
                txtLoopAMin.Text = Format(Temp2, "0.000")
                lblLoopAMaxUnit.Text = "A"
                lblLoopAMinUnit.Text = "A"

            Case 3
                'Output Current
                temp = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMax, True) * 0.0625
                Temp2 = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMin, True) * 0.0625
                txtLoopAMax.Text = Format(temp, "0.000")
                txtLoopAMin.Text = Format(Temp2, "0.000")
                lblLoopAMaxUnit.Text = "A"
                lblLoopAMinUnit.Text = "A"
            Case 4
                'Output Power
                temp = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMax, False) * 0.0625
                Temp2 = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMin, False) * 0.0625
                txtLoopAMax.Text = Format(temp, "0.00")
                txtLoopAMin.Text = Format(Temp2, "0.00")
                lblLoopAMaxUnit.Text = "W"
                lblLoopAMinUnit.Text = "W"
            Case Else
                txtLoopAMax.Text = ""
                txtLoopAMin.Text = ""
                lblLoopAMaxUnit.Text = ""
                lblLoopAMinUnit.Text = ""
        End Select
        Select Case cboLoopBSignalSelection.SelectedIndex
            Case 1
                'Output Voltage
                temp = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMax.Substring(1, 12), False) * 0.00125
                Temp2 = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMin.Substring(1, 12), False) * 0.00125
                txtLoopBMax.Text = Format(temp, "0.000")
                txtLoopBMin.Text = Format(Temp2, "0.000")
                lblLoopBMaxUnit.Text = "V"
                lblLoopBMinUnit.Text = "V"

            Case 2
                'Phase Current
                temp = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMax.Substring(4), True) * 0.0625
                Temp2 = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMin.Substring(4), True) * 0.0625
                txtLoopBMax.Text = Format(temp, "0.000")
                txtLoopBMin.Text = Format(Temp2, "0.000")
                lblLoopBMaxUnit.Text = "A"
                lblLoopBMinUnit.Text = "A"

            Case 3
                'Output Current
                temp = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMax.Substring(4), True) * 0.0625
                Temp2 = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMin.Substring(4), True) * 0.0625
                txtLoopBMax.Text = Format(temp, "0.000")
                txtLoopBMin.Text = Format(Temp2, "0.000")
                lblLoopBMaxUnit.Text = "A"
                lblLoopBMinUnit.Text = "A"
            Case 4
                'Output Power
                temp = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMax.Substring(4), False) * 0.0625
                Temp2 = Bin2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMin.Substring(4), False) * 0.0625
                txtLoopBMax.Text = Format(temp, "0.00")
                txtLoopBMin.Text = Format(Temp2, "0.00")
                lblLoopBMaxUnit.Text = "W"
                lblLoopBMinUnit.Text = "W"

            Case Else
                txtLoopBMax.Text = ""
                txtLoopBMin.Text = ""
                lblLoopBMaxUnit.Text = ""
                lblLoopBMinUnit.Text = ""
        End Select

    End Sub
    ''' <summary>
    ''' Rebuilds both fault lists every tick from each loop's 96 fault flags. The label table is
    ''' chosen by the SVI2 setting and the first two characters of the LP0_SPARE_CFG5 value, and
    ''' entries marked "?" are never listed.
    ''' </summary>
    Private Sub UpdateFaults()
        Dim svi2EnableCfg As Integer
        Dim LoopAFault As Integer
        svi2EnableCfg = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SVI2_ENABLE_CFG)
        LoopAFault = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_SPARE_CFG5)
        ' Int2Bin yields a 16-character string, of which only the first two characters are
        ' compared against "00".
        Dim reg0x223 As String = Int2Bin(LoopAFault, 16)
        reg0x223 = reg0x223.Substring(0, 2)

        lstLoopAFaults.Items.Clear()
        ' Table 1 is used only when SVI2_ENABLE_CFG is 0 and both characters are "0". Any other
        ' combination uses table 2. Loop B below uses the same choice.
        If svi2EnableCfg = 0 And reg0x223 = "00" Then
            For i As Integer = 0 To 95
                If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAFault(i) = 1 And SequoiaFaults1(i) <> "?" Then
                    lstLoopAFaults.Items.Add(SequoiaFaults1(i))
                End If
            Next
        Else
            For i As Integer = 0 To 95
                If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAFault(i) = 1 And SequoiaFaults2(i) <> "?" Then
                    lstLoopAFaults.Items.Add(SequoiaFaults2(i))
                End If
            Next

        End If


        lstLoopBFaults.Items.Clear()
        If svi2EnableCfg = 0 And reg0x223 = "00" Then
            For i As Integer = 0 To 95
                If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBFault(i) = 1 And SequoiaFaults1(i) <> "?" Then
                    lstLoopBFaults.Items.Add(SequoiaFaults1(i))
                End If
            Next
        Else
            For i As Integer = 0 To 95
                If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBFault(i) = 1 And SequoiaFaults2(i) <> "?" Then
                    lstLoopBFaults.Items.Add(SequoiaFaults2(i))
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Each reset button writes a single send-byte register. The next telemetry tick shows the
    ''' result.
    ''' </summary>
    Private Sub btnResetInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetInput.Click

        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_HILO_RD_CLR_SEND_BYTE)
    End Sub
    Private Sub btnResetLoopA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetLoopA.Click
        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_HILO_RD_CLR_SEND_BYTE)

    End Sub
    Private Sub btnResetLoopB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetLoopB.Click
        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_HILO_RD_CLR_SEND_BYTE)
    End Sub
    ''' <summary>
    ''' Writes the clear-faults send-byte register. The fault lists update on the following
    ''' telemetry tick.
    ''' </summary>
    Private Sub btnClearFaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearFaults.Click
        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CLR_FAULTS_SEND_BYTE)
    End Sub
    ''' <summary>
    ''' SelectionChangeCommitted fires only for user choices, not for SelectedIndex set in code, so
    ''' RefreshForm never echoes a write. The index is staged and then written, and the panel error
    ''' left by an out-of-range register value is cleared.
    ''' </summary>
    Private Sub cboInputSelection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboInputSelection.SelectionChangeCommitted
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LPD_HILO_MARK_SEL, cboInputSelection.SelectedIndex)
        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LPD_HILO_MARK_SEL)
        SetError(PanelcboInputSelection, "")
    End Sub
    Private Sub cboLoopASignalSelection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopASignalSelection.SelectionChangeCommitted
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_HILO_MARK_SEL, cboLoopASignalSelection.SelectedIndex)
        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_HILO_MARK_SEL)
        ' The phase combo is enabled only while the selected item's text is exactly "Phase
        ' Current".
        If cboLoopASignalSelection.SelectedItem.ToString = "Phase Current" Then
            cboLoopAPhaseSelection.Enabled = True
        Else
            cboLoopAPhaseSelection.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Sleep blocks the UI thread for 20 ms between staging the value and writing it.
    ''' </summary>
    Private Sub cboLoopAPhaseSelection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopAPhaseSelection.SelectionChangeCommitted
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_IPH_PHASE_SEL, cboLoopAPhaseSelection.SelectedIndex)
        Thread.Sleep(20)
        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_IPH_PHASE_SEL)
    End Sub
    Private Sub cboLoopBSignalSelection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBSignalSelection.SelectionChangeCommitted
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_HILO_MARK_SEL, cboLoopBSignalSelection.SelectedIndex)
        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_HILO_MARK_SEL)
        ' Loop B follows the same text rule as loop A for enabling its phase combo.
        If cboLoopBSignalSelection.SelectedItem.ToString = "Phase Current" Then
            cboLoopBPhaseSelection.Enabled = True
        Else
            cboLoopBPhaseSelection.Enabled = False
        End If
    End Sub
    Private Sub cboLoopBPhaseSelection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBPhaseSelection.SelectionChangeCommitted
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_IPH_PHASE_SEL, cboLoopBPhaseSelection.SelectedIndex)
        Thread.Sleep(20)
        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_IPH_PHASE_SEL)
    End Sub
    ''' <summary>
    ''' Opens the telemetry help document through the shared help launcher.
    ''' </summary>
    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        LaunchHelpFile(SequoiaHelpDocuments.Telemetry)
    End Sub


End Class
