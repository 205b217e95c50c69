''' <summary>
''' Dialog that shows and edits the on/off settings of the selected device's two loops by mapping
''' each data control to a register through ControlDictionary. Load builds that map and fills the
''' controls. RefreshForm reads register values into every control, recursing through tab pages and
''' group boxes, and the Action_ helpers turn raw values into derived text such as rates, delays and
''' pin usage. The write button runs UpdateRegisters, which copies control state back, collects the
''' touched registers, writes them, reads them back on success and reports the status on the button.
''' A self-restarting timer keeps the title, enable state and error and warning icons in step with
''' the global device selection, and a "SierraB" PropertyChanged event from the main form triggers a
''' refresh.
''' </summary>
Public Class SierraBOnOffSettings

    ''' <summary>
    ''' Keyed by control Name, so every ComboBox, NumericUpDown, CheckBox and RadioButton inside a
    ''' tab page must have an entry, or the recursive refresh and update lookups throw. Keys can
    ''' share a register: both Loop A shutdown radios map to LP0_HIZ_SHUTDOWN_EN, and the rate
    ''' option combo and rate index share LP0_SS_RATE. Dictionary.Add throws on a repeated key, so
    ''' BuildControlDictionary may run only once; hiding instead of closing keeps the instance and
    ''' its filled map alive.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass) 'Contains all registers corresponding to GUI elements in this window and communication function
    ''' <summary>
    ''' Set True only as the last step of Load. The value-changed handlers exit while it is False,
    ''' so the controls that the first RefreshForm fills do not run the dependent updates or mark
    ''' the write button with an asterisk.
    ''' </summary>
    Private FormLoaded As Boolean = False

    ''' <summary>
    ''' Bound to the main form's default instance so that RegisterUpdate_Event receives its
    ''' PropertyChanged notifications.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    ''' <summary>
    ''' Copied from GlobalVariables at the start of every RefreshForm and timer tick; every register
    ''' read and write in this window uses these cached values. A device index of -1 means no device
    ''' is selected.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0
    Private lstTabAPages As New List(Of TabPage)
    Private lstTabBPages As New List(Of TabPage)

    ''' <summary>
    ''' Only the "SierraB" property name refreshes this window. btnWrite_Click passes that same name
    ''' to frmMain.NotifyPropertyChanged after writing.
    ''' </summary>
    Private Sub RegisterUpdate_Event(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "SierraB" Then RefreshForm()
    End Sub

    ''' <summary>
    ''' FormLoaded keeps this from refreshing before Load has built ControlDictionary. After that,
    ''' each time the hidden window is shown again it re-reads the registers, because the device
    ''' selection may have changed while it was hidden.
    ''' </summary>
    Private Sub SierraBOnOffSettings_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True And FormLoaded = True Then RefreshForm()
    End Sub

    ''' <summary>
    ''' The order matters: the dictionary must exist before RefreshForm looks names up in it, and
    ''' FormLoaded is set last so the change handlers fired by RefreshForm's assignments return
    ''' early. The timer starts only after the first fill, so its first tick sees populated
    ''' controls.
    ''' </summary>
    Private Sub SierraBOnOffSettings_Load(sender As Object, e As EventArgs) Handles Me.Load
        setIconPadding(Me.ErrorProvider1, Me.ErrorProvider1.ContainerControl.Controls)
        ' WarningProvider is padded over the same control tree as ErrorProvider1, so both icon
        ' sets sit 5 pixels to the middle-right of each control.
        setIconPadding(Me.WarningProvider, Me.ErrorProvider1.ContainerControl.Controls)
        Me.errWriteButton.SetIconPadding(Me.btnWrite, 5)
        ' Owner drawing makes the tab control raise DrawItem, which TabControl_DrawItem uses to
        ' color tabs that contain errors.
        Me.tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed
        BuildControlDictionary()
        RefreshForm()
        Me.tmrErrorProvider.Start()
        FormLoaded = True
    End Sub

#Region "FORM BUTTONS"
    ''' <summary>
    ''' ORs one extended-style bit into the base CreateParams; the value is read whenever the window
    ''' handle is created, so the style applies to the form from its creation onward.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams 'prevents window flickering
        Get
            Dim cp As CreateParams
            cp = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' A close from the title bar, Alt+F4 or any reason other than Windows shutdown,
    ''' Application.Exit or the owner closing is cancelled. Hide runs either way, so a user close
    ''' only hides the window and keeps its state for the next Show.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso
       e.CloseReason <> CloseReason.ApplicationExitCall AndAlso
       e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub
    ''' <summary>
    ''' The registers are written and read back before the notification, so listeners to the
    ''' "SierraB" change see the new values.
    ''' </summary>
    Private Sub btnWrite_Click(sender As Object, e As EventArgs) Handles btnWrite.Click
        UpdateRegisters()
        frmMain.NotifyPropertyChanged("SierraB")
    End Sub
    ''' <summary>
    ''' Clears the write status error and the trailing asterisk even when no device is selected, in
    ''' which case RefreshForm itself changes nothing.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        Me.errWriteButton.SetError(Me.btnWrite, "")
        Me.btnWrite.Text = "Write to device"
    End Sub
#End Region

#Region "TabControl Draw Method"
    ''' <summary>
    ''' Raised for each tab because Load sets OwnerDrawFixed. The Tag of each page is 1 when
    ''' CheckErrors found an ErrorProvider1 message in it and 0 otherwise; red takes precedence over
    ''' the selected tab's blue.
    ''' </summary>
    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles tbcTopLevel.DrawItem

        'The selected tab is drawn bold and blue; a tab's text is drawn red if any controls in that tab have an error
        '(determined by the CheckErrors function, which sets the Tag flag).
        Dim tabctrl As TabControl = CType(sender, TabControl)
        Dim g As Graphics = e.Graphics
        Dim tabFont As Font = tabctrl.Font
        Dim foreBrush As Brush = Brushes.Black
        ' GetTabRect gives the tab's integer bounds, converted to RectangleF so DrawString can
        ' center the caption inside it.
        Dim tabBounds As RectangleF = CType(tabctrl.GetTabRect(e.Index), RectangleF)

        If tabctrl.SelectedIndex = e.Index Then
            ' A new Font is built on every draw and disposed at the end; the brushes are the
            ' shared stock Brushes instances and are not disposed.
            tabFont = New Font(tabFont, FontStyle.Bold)
            foreBrush = Brushes.Blue
        Else
            tabFont = New Font(tabFont, FontStyle.Regular)
        End If
        ' Tag is set as 0 or 1 by CheckErrors on every timer tick, and the comparison with 0 picks
        ' red for any page flagged 1.
        If tabctrl.TabPages(e.Index).Tag > 0 Then foreBrush = Brushes.Red
        Dim stringFlags As StringFormat = New StringFormat()
        stringFlags.Alignment = StringAlignment.Center
        stringFlags.LineAlignment = StringAlignment.Center
        g.DrawString(tabctrl.TabPages(e.Index).Text, tabFont, foreBrush, tabBounds, stringFlags)
        tabFont.Dispose()
        stringFlags.Dispose()

    End Sub
#End Region

#Region "Error Provider Methods"
    ''' <summary>
    ''' The timer is stopped for the whole tick and restarted at the end, so a slow tick cannot
    ''' start again while the previous one is still running.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(sender As Object, e As EventArgs) Handles tmrErrorProvider.Tick
        Me.tmrErrorProvider.Stop()

        ' Re-reads the selection on each tick because the main window can change the device while
        ' this window is open.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then
            If GlobalVariables.Use8BitAddress Then
                ' In 8-bit mode the stored address is doubled; for example 0x30 (48) becomes 96
                ' and the title ends in "0x60". PadLeft keeps at least two hex digits, so address
                ' 5 shows as "05".
                Me.Text = "On/Off Settings - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "On/Off Settings - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        CheckWarnings()

        ' With no device every top-level control, including the tab control and both buttons, is
        ' disabled and the two buttons show why.
        If SelectedDeviceIndex = -1 Then
            For Each c As System.Windows.Forms.Control In Me.Controls
                c.Enabled = False
            Next
            SetWarning(Me.btnWrite, "Select a valid device in the Main Window.")
            SetWarning(Me.btnRefresh, "Select a valid device in the Main Window.")
        Else
            ' Every control is re-enabled first and btnWrite disabled afterwards; in the reverse
            ' order the loop would turn the write button back on while errors are present.
            If CheckErrors() Then
                For Each c As System.Windows.Forms.Control In Me.Controls
                    c.Enabled = True
                Next
                Me.btnWrite.Enabled = False
                SetWarning(Me.btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
                Me.btnRefresh.Enabled = True
                SetWarning(Me.btnRefresh, Nothing)
            ElseIf GlobalVariables.OnLineMode = True And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
                For Each c As System.Windows.Forms.Control In Me.Controls
                    c.Enabled = True
                Next
                Me.btnWrite.Enabled = False
                SetWarning(Me.btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
                Me.btnRefresh.Enabled = False
                SetWarning(Me.btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            Else
                For Each c As System.Windows.Forms.Control In Me.Controls
                    c.Enabled = True
                Next
                SetWarning(Me.btnWrite, Nothing)
                SetWarning(Me.btnRefresh, Nothing)
            End If
        End If

        ' Forces the tabs to redraw so that the Tag flags just set by CheckErrors show up as red
        ' captions at once.
        Me.tbcTopLevel.Refresh()

        Me.tmrErrorProvider.Start()

    End Sub
    ''' <summary>
    ''' Resets and sets the Tag of each page currently in tbcTopLevel and returns True if any
    ''' control inside them has an ErrorProvider1 message. tabError is cleared after each child, but
    ''' once a page's Tag is 1 it stays 1 for that pass. A page removed from the collection, such as
    ''' Loop B when hidden, is neither scanned nor reflagged.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim formError As Boolean = False
        Dim tabError As Boolean = False
        For Each tab As TabPage In Me.tbcTopLevel.TabPages
            tab.Tag = 0
            For Each c As System.Windows.Forms.Control In tab.Controls
                CheckErrors(c, formError, tabError)
                If tabError Then
                    tab.Tag = 1
                End If
                tabError = False
            Next
        Next
        Return formError
    End Function
    ''' <summary>
    ''' Exact type checks decide the recursion: a TabControl flags each of its own pages and raises
    ''' the caller's tabError if any page failed, a GroupBox passes the flags straight through, and
    ''' every other control, including any panel or subclass, is tested only by its own error text,
    ''' so its children are not visited. formError is only ever set, never cleared, so one error
    ''' anywhere makes the whole form report an error.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As System.Windows.Forms.Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim objectType As Type = controlItem.GetType

        If objectType Is GetType(System.Windows.Forms.TabControl) Then
            Dim tabCollection As TabControl = CType(controlItem, System.Windows.Forms.TabControl)
            For Each tab As TabPage In tabCollection.TabPages
                Dim _tabError As Boolean = False
                tab.Tag = 0
                For Each c As System.Windows.Forms.Control In tab.Controls
                    CheckErrors(c, formError, _tabError)
                Next
                If _tabError Then
                    tab.Tag = 1
                    tabError = True
                End If
            Next
        ElseIf objectType Is GetType(System.Windows.Forms.GroupBox) Then
            Dim gb As System.Windows.Forms.GroupBox = CType(controlItem, System.Windows.Forms.GroupBox)
            For Each control As Control In gb.Controls
                CheckErrors(control, formError, tabError)
            Next
        Else
            ' GetError returns an empty string when no error is set, so a nonzero length means a
            ' message is present.
            Dim i As Integer = Me.ErrorProvider1.GetError(controlItem).Length
            If i > 0 Then
                tabError = True
                formError = True
            End If
        End If

    End Sub
    Private Sub CheckWarnings()
    End Sub
    ''' <summary>
    ''' Walks the entire control tree depth-first so that nested controls inside tabs and group
    ''' boxes get the same 5 pixel middle-right icon placement as top-level ones.
    ''' </summary>
    Private Sub setIconPadding(Provider As ErrorProvider, controls As System.Windows.Forms.Control.ControlCollection)
        For Each c As Control In controls
            Provider.SetIconPadding(c, 5)
            Provider.SetIconAlignment(c, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, c.Controls)
        Next
    End Sub
    ''' <summary>
    ''' Appends every nonempty message from provider found anywhere under controls, visiting parents
    ''' before their children. The caller owns the list, which is added to and never cleared.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(provider As ErrorProvider, controls As System.Windows.Forms.Control.ControlCollection, errors As List(Of String))
        Dim error_message As String
        For Each c As Control In controls
            error_message = provider.GetError(c)
            If error_message.Length > 0 Then
                errors.Add(error_message)
            End If
            ErrorProviderErrorsList(provider, c.Controls, errors)
        Next
    End Sub
    ''' <summary>
    ''' Casts sender to Control, so passing anything else throws InvalidCastException.
    ''' </summary>
    Private Function GetError(ByVal sender As Object) As String
        Return Me.ErrorProvider1.GetError(CType(sender, Control))
    End Function
    ''' <summary>
    ''' An empty string clears the red error icon; a nonempty one shows it and makes CheckErrors
    ''' report the control and its tab.
    ''' </summary>
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        Me.ErrorProvider1.SetError(CType(sender, Control), errorString)
    End Sub
    ''' <summary>
    ''' Warnings use the separate WarningProvider, so they show a different icon and never count as
    ''' errors in CheckErrors or block writing.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        Me.WarningProvider.SetError(CType(sender, Control), warningString)
    End Sub
#End Region

#Region "REFRESH/UPDATE REGISTERS"

    ''' <summary>
    ''' Keys are the control Name values, so renaming a control in the designer means the lookups by
    ''' literal name in RefreshForm and UpdateRegisters must change too. Several controls share one
    ''' register, and RefreshForm and UpdateRegisters handle those shared names explicitly instead
    ''' of going through the generic path.
    ''' </summary>
    Private Sub BuildControlDictionary()

        ControlDictionary.Add(Me.cboVRShutdownOnFault.Name, SierraBRegisterModule.SierraB.MODE_SHUTDOWN_FAULT)
        ControlDictionary.Add(Me.nudConfigDelay.Name, SierraBRegisterModule.SierraB.CONFIG_DELAY)

        ControlDictionary.Add(Me.cboLoopARateOption.Name, SierraBRegisterModule.SierraB.LP0_SS_RATE)
        ControlDictionary.Add(Me.radLoopAHiZShutdown.Name, SierraBRegisterModule.SierraB.LP0_HIZ_SHUTDOWN_EN)
        ControlDictionary.Add(Me.radLoopAProgrammedShutdown.Name, SierraBRegisterModule.SierraB.LP0_HIZ_SHUTDOWN_EN)
        ControlDictionary.Add(Me.chkLoopAOutenActiveHi.Name, SierraBRegisterModule.SierraB.LP0_VR_EN_FLIP)
        ControlDictionary.Add(Me.nudLoopATurnOnDelay.Name, SierraBRegisterModule.SierraB.LP0_TON_DELAY)
        ControlDictionary.Add(Me.nudLoopAStartUpShutdownRateIndex.Name, SierraBRegisterModule.SierraB.LP0_SS_RATE)
        ControlDictionary.Add(Me.nudLoopATurnOffDelay.Name, SierraBRegisterModule.SierraB.LP0_TOFF_DELAY)
        ControlDictionary.Add(Me.cboLoopAStartupRate.Name, SierraBRegisterModule.SierraB.LP0_SS_SR_SLOW_SEL)

        ' Both VR ready combos carry Loop A names but map to registers without a loop prefix;
        ' their warnings depend on protocol and pad-select registers from both loops.
        ControlDictionary.Add(Me.cboLoopAVRReadyAssertAt.Name, SierraBRegisterModule.SierraB.VR_RDY_MODE_SEL)
        ControlDictionary.Add(Me.cboLoopAVRReadyAssertFor.Name, SierraBRegisterModule.SierraB.VR_RDY_OUT_SEL)

        ControlDictionary.Add(Me.cboLoopBRateOption.Name, SierraBRegisterModule.SierraB.LP1_SS_RATE)
        ControlDictionary.Add(Me.radLoopBHiZShutdown.Name, SierraBRegisterModule.SierraB.LP1_HIZ_SHUTDOWN_EN)
        ControlDictionary.Add(Me.radLoopBProgrammedShutdown.Name, SierraBRegisterModule.SierraB.LP1_HIZ_SHUTDOWN_EN)
        ControlDictionary.Add(Me.chkLoopBOutenActiveHi.Name, SierraBRegisterModule.SierraB.LP1_VR_EN_FLIP)
        ControlDictionary.Add(Me.nudLoopBTurnOnDelay.Name, SierraBRegisterModule.SierraB.LP1_TON_DELAY)
        ControlDictionary.Add(Me.nudLoopBTurnOffDelay.Name, SierraBRegisterModule.SierraB.LP1_TOFF_DELAY)
        ControlDictionary.Add(Me.nudLoopBStartUpShutdownRateIndex.Name, SierraBRegisterModule.SierraB.LP1_SS_RATE)
        ControlDictionary.Add(Me.cboLoopBStartupRate.Name, SierraBRegisterModule.SierraB.LP1_SS_SR_SLOW_SEL)

    End Sub

    ''' <summary>
    ''' The register reads run before the FormLoaded check, so they happen even during the first
    ''' fill. After the name-specific action, the error icon is set or cleared purely from whether
    ''' an item is selected, and the write button is marked dirty.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoopAStartupRate.SelectedIndexChanged, cboLoopAVRReadyAssertAt.SelectedIndexChanged, cboVRShutdownOnFault.SelectedIndexChanged, cboLoopAVRReadyAssertFor.SelectedIndexChanged, cboLoopBStartupRate.SelectedIndexChanged, cboLoopARateOption.SelectedIndexChanged, cboLoopBRateOption.SelectedIndexChanged
        'Checks the selected ComboBox item, updates its warnings and the dependent displays.
        Dim ErrMsg As String = ""
        Dim LoopAProtocol As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_PROT_ID)
        Dim LoopBProtocol As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_PROT_ID)
        Dim GPIO0_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.GP0_PAD_SEL)
        Dim GPIO1_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.GP1_PAD_SEL)
        Dim PIN_ALERT_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PIN_ALERT_PAD_SEL)

        ' While the form is still loading, RefreshForm's own SelectedIndex assignments end here
        ' and do not mark the write button dirty.
        If FormLoaded = False Then Exit Sub
        Dim SenderCombo As ComboBox = CType(sender, ComboBox)

        Select Case SenderCombo.Name
            Case cboLoopAVRReadyAssertAt.Name
                ' The first matching case wins: protocol 5 in either loop with index 0 gives the
                ' first warning; protocol 4 or 7 in either loop with index 1 gives the second;
                ' anything else clears the warning.
                If (LoopAProtocol = 5 Or LoopBProtocol = 5) And SenderCombo.SelectedIndex = 0 Then
                    SetWarning(SenderCombo, "You should select ""Beginning of Soft Start"" for IMVP8 application")
                ElseIf (LoopAProtocol = 4 Or LoopAProtocol = 7 Or LoopBProtocol = 4 Or LoopBProtocol = 7) And SenderCombo.SelectedIndex = 1 Then
                    SetWarning(SenderCombo, "You should select ""After Soft Start""  for VR13 application")
                Else
                    SetWarning(SenderCombo, "")
                End If
            Case cboLoopAVRReadyAssertFor.Name
                ' For example GP0_PAD_SEL = 5 with index 1 warns, while the same pad value with
                ' index 0 clears the warning.
                If (GPIO0_PAD_SEL = 5 Or GPIO1_PAD_SEL = 3 Or PIN_ALERT_PAD_SEL = 3) And SenderCombo.SelectedIndex = 1 Then
                    SetWarning(SenderCombo, "There is another VR_READY pin for non-Loop A. Please double check which pin will be used for non-Loop A VR_READY")
                Else
                    SetWarning(SenderCombo, "")
                End If
            Case cboLoopAStartupRate.Name
                ' The start-up rate divider changed, so the displayed rates are recomputed from
                ' the current index box value, not from the register.
                Action_1_6UG()
            Case cboLoopBStartupRate.Name
                Action_2_6UG()
            Case cboLoopARateOption.Name
                ' The rate option decides whether the index box and divider combo are shown.
                ' Action_1_6 may set the index box to 0, which fires nud_ValueChanged and
                ' recomputes the preview.
                Action_1_6()
            Case cboLoopBRateOption.Name
                Action_2_6()
        End Select

        ' A selection of -1, which RefreshForm sets when a register value has no matching item, is
        ' flagged as an error; CheckErrors then disables the write button until an item is chosen.
        If SenderCombo.SelectedIndex = -1 Then
            ErrMsg = "Select a valid item"
        Else
            ErrMsg = ""
        End If
        SetError(SenderCombo, ErrMsg)

        Me.btnWrite.Text = "Write to device*"

    End Sub
    ''' <summary>
    ''' nudConfigDelay has no dependent display and only marks the write button dirty. The other
    ''' cases refresh their preview text from the box's unsaved value, so the derived text follows
    ''' the user's edit before anything is written.
    ''' </summary>
    Private Sub nud_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopAStartUpShutdownRateIndex.ValueChanged, nudLoopATurnOffDelay.ValueChanged, nudLoopATurnOnDelay.ValueChanged, nudLoopBStartUpShutdownRateIndex.ValueChanged, nudLoopBTurnOffDelay.ValueChanged, nudLoopBTurnOnDelay.ValueChanged, nudConfigDelay.ValueChanged
        'Updates the displays that depend on the changed NumericUpDown.
        If FormLoaded = False Then Exit Sub
        Dim s As NumericUpDown = CType(sender, NumericUpDown)
        Select Case s.Name
            Case nudLoopAStartUpShutdownRateIndex.Name
                Action_1_1UG()
            Case nudLoopATurnOnDelay.Name
                Action_1_3()
            Case nudLoopATurnOffDelay.Name
                Action_1_4()
            Case nudLoopBStartUpShutdownRateIndex.Name
                Action_2_1UG()
            Case nudLoopBTurnOnDelay.Name
                Action_2_3()
            Case nudLoopBTurnOffDelay.Name
                Action_2_4()
        End Select
        Me.btnWrite.Text = "Write to device*"
    End Sub
    ''' <summary>
    ''' Controls(1) is taken as the box's editing text. When the user leaves it blank, it is
    ''' refilled with the current Value using a pattern of DecimalPlaces zeros after the point; for
    ''' example, with 2 decimal places the pattern is "0.00" and a value of 1.5 shows as "1.50".
    ''' </summary>
    Private Sub nud_Leave(sender As Object, e As EventArgs) Handles nudLoopAStartUpShutdownRateIndex.Leave, nudLoopATurnOffDelay.Leave, nudLoopATurnOnDelay.Leave, nudLoopBStartUpShutdownRateIndex.Leave, nudLoopBTurnOffDelay.Leave, nudLoopBTurnOnDelay.Leave, nudConfigDelay.Leave
        'Restores the displayed value when the text of the NumericUpDown was left blank.
        Dim s As NumericUpDown = CType(sender, NumericUpDown)
        If s.Controls(1).Text = "" Then
            s.Controls(1).Text = Format(s.Value, "0.".PadRight(s.DecimalPlaces + 2, "0"))
        End If
    End Sub
    ''' <summary>
    ''' Checkbox changes have no derived display, so the only effect is the dirty marker on the
    ''' write button.
    ''' </summary>
    Private Sub chkLoopAOutenActiveHi_CheckedChanged(sender As Object, e As EventArgs) Handles chkLoopAOutenActiveHi.CheckedChanged, chkLoopBOutenActiveHi.CheckedChanged
        Me.btnWrite.Text = "Write to device*"
    End Sub


    ''' <summary>
    ''' Fires for both buttons of a pair on each switch. The registers are written only by
    ''' UpdateRegisters, so this only marks the write button dirty.
    ''' </summary>
    Private Sub rad_CheckedChanged(sender As Object, e As EventArgs) Handles radLoopAHiZShutdown.CheckedChanged, radLoopAProgrammedShutdown.CheckedChanged, radLoopBHiZShutdown.CheckedChanged, radLoopBProgrammedShutdown.CheckedChanged
        Me.btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' Loads the window from the stored register values of the selected device. The whole body sits
    ''' in a Try with an empty Catch, so any failure, such as a name missing from ControlDictionary,
    ''' stops the fill part way without a message and leaves the asterisk on the write button. With
    ''' no device selected nothing is changed.
    ''' </summary>
    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        Try
            If SelectedDeviceIndex <> -1 Then

                Dim LoopARateOption As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_SS_RATE)
                Dim LoopBRateOption As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_SS_RATE)

                If GlobalVariables.Use8BitAddress Then
                    Me.Text = "On/Off Settings - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
                Else
                    Me.Text = "On/Off Settings - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
                End If

                ' LP1_NPH_MAX = 0 hides the Loop B tab, and any other value shows it again at
                ' position 1. The count checks keep the page from being removed or inserted twice.
                ' While it is hidden, the recursive refresh and update passes skip every Loop B
                ' control.
                If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_MAX) = 0 Then
                    If Me.tbcTopLevel.TabPages.Count = 2 Then Me.tbcTopLevel.TabPages.Remove(Me.tabLoopB)
                Else
                    If Me.tbcTopLevel.TabPages.Count = 1 Then Me.tbcTopLevel.TabPages.Insert(1, Me.tabLoopB)
                End If

                ' Any nonzero LP0_SS_RATE selects the second option and zero selects the first.
                ' Action_1_6 then shows or hides the index box and divider combo and sets the
                ' index box minimum to match.
                If LoopARateOption = 0 Then
                    Me.cboLoopARateOption.SelectedIndex = 0
                Else
                    Me.cboLoopARateOption.SelectedIndex = 1
                End If
                Action_1_6()
                If LoopBRateOption = 0 Then
                    Me.cboLoopBRateOption.SelectedIndex = 0
                Else
                    Me.cboLoopBRateOption.SelectedIndex = 1
                End If
                Action_2_6()

                'ComboBoxes
                Dim reg As RegisterClass = ControlDictionary("cboVRShutdownOnFault")
                Dim ctrl As ComboBox = cboVRShutdownOnFault
                Try
                    ctrl.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                Catch ex As Exception
                    ctrl.SelectedIndex = -1
                    SetError(ctrl, "Select a valid item")
                End Try


                'NumericUpDowns
                reg = ControlDictionary("nudConfigDelay")
                Dim nud As NumericUpDown = nudConfigDelay
                nud.Minimum = reg.Min
                nud.Maximum = reg.Max
                nud.Increment = reg.Delta
                nud.DecimalPlaces = NumberOfDecimalPlaces(reg.Delta)
                SetValue(nud, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta + reg.Offset)

                ' Fills the read-only texts showing which pin each loop's enable uses; these
                ' depend only on register values.
                Action_1_2()
                Action_2_2()
                Try
                    ' Set before the recursive pass, so when it reaches the start-up rate combos
                    ' Action_1_1 divides by the index that came from the register.
                    cboLoopAStartupRate.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_SS_SR_SLOW_SEL)
                Catch ex As Exception
                    cboLoopAStartupRate.SelectedIndex = -1
                    SetError(cboLoopAStartupRate, "Select a valid item")
                End Try
                Try
                    cboLoopBStartupRate.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_SS_SR_SLOW_SEL)
                Catch ex As Exception
                    cboLoopBStartupRate.SelectedIndex = -1
                    SetError(cboLoopBStartupRate, "Select a valid item")
                End Try

                ' The four delay registers are read from the device into the stored values before
                ' the recursive pass, so the delay boxes and their computed times come from the
                ' device.
                Dim TurnOnTurnOffDelayRegsiterList As New List(Of RegisterClass)
                TurnOnTurnOffDelayRegsiterList.Add(SierraBRegisterModule.SierraB.LP0_TON_DELAY)
                TurnOnTurnOffDelayRegsiterList.Add(SierraBRegisterModule.SierraB.LP0_TOFF_DELAY)
                TurnOnTurnOffDelayRegsiterList.Add(SierraBRegisterModule.SierraB.LP1_TON_DELAY)
                TurnOnTurnOffDelayRegsiterList.Add(SierraBRegisterModule.SierraB.LP1_TOFF_DELAY)
                ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, TurnOnTurnOffDelayRegsiterList)

                ' Walks only the pages currently in tbcTopLevel, so the Loop B tab's controls are
                ' filled only when that tab is present.
                For Each t As TabPage In tbcTopLevel.TabPages
                    For Each c As Control In t.Controls
                        RefreshForm(c)
                    Next
                Next
                ' Placed after every assignment that could have fired a change handler, so the
                ' button ends the refresh without the asterisk.
                Me.btnWrite.Text = "Write to device"
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Dispatches on the exact control type: tab controls and group boxes recurse, and leaf
    ''' controls are filled from their register in ControlDictionary. Its own Try with an empty
    ''' Catch means one failing control is skipped without a message and does not stop its siblings,
    ''' since each recursive call catches separately.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As System.Windows.Forms.Control)
        Try

            Dim objectType As Type = controlItem.GetType
            If objectType Is GetType(System.Windows.Forms.TabControl) Then
                Dim tabControl1 As TabControl = CType(controlItem, TabControl)
                For Each tabPage As TabPage In tabControl1.TabPages
                    For Each c As Control In tabPage.Controls
                        RefreshForm(c)
                    Next
                Next
            ElseIf objectType Is GetType(System.Windows.Forms.GroupBox) Then
                Dim gb As GroupBox = CType(controlItem, GroupBox)
                For Each c As Control In gb.Controls
                    RefreshForm(c)
                Next
            ElseIf objectType Is GetType(System.Windows.Forms.RadioButton) Then
                ' The lookup runs before the Select, so every radio button must have a dictionary
                ' entry even when the special case below reads other registers.
                Dim reg As RegisterClass = Me.ControlDictionary(controlItem.Name)
                Dim ctrl As RadioButton = CType(controlItem, RadioButton)
                Select Case controlItem.Name
                    Case radLoopAHiZShutdown.Name, radLoopAProgrammedShutdown.Name
                        Dim LoopAHiZShutdown As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_HIZ_SHUTDOWN_EN)
                        Dim LoopANegvrenActOTP As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NEGVREN_ACT_OTP)
                        Dim LoopANegvrenAct As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NEGVREN_ACT)
                        ' HIZ 0 with OTP 0 selects Hi-Z, and HIZ 0 with OTP 3 selects programmed
                        ' shutdown; any other combination leaves both buttons as they were. Both
                        ' radios of a pair reach this case, so it runs twice per refresh with the
                        ' same result.
                        If LoopAHiZShutdown = 0 And LoopANegvrenActOTP = 0 Then
                            Me.radLoopAHiZShutdown.Checked = True
                        ElseIf LoopAHiZShutdown = 0 And LoopANegvrenActOTP = 3 Then
                            Me.radLoopAProgrammedShutdown.Checked = True
                        End If
                    Case radLoopBHiZShutdown.Name, radLoopBProgrammedShutdown.Name
                        Dim LoopBHiZShutdown As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_HIZ_SHUTDOWN_EN)
                        Dim LoopBNegvrenActOTP As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NEGVREN_ACT_OTP)
                        Dim LoopBNegvrenAct As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NEGVREN_ACT)
                        If LoopBHiZShutdown = 0 And LoopBNegvrenActOTP = 0 Then
                            Me.radLoopBHiZShutdown.Checked = True
                        ElseIf LoopBHiZShutdown = 0 And LoopBNegvrenActOTP = 3 Then
                            Me.radLoopBProgrammedShutdown.Checked = True
                        End If
                    Case Else
                        ' Shows the negation of Int2Bln; UpdateRegisters writes Bln2Int(Not
                        ' Checked), so the two inversions cancel on a round trip.
                        ctrl.Checked = Not Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))
                End Select
            ElseIf objectType Is GetType(System.Windows.Forms.CheckBox) Then

                Dim reg As RegisterClass = Me.ControlDictionary(controlItem.Name)
                Dim ctrl As CheckBox = CType(controlItem, CheckBox)

                ' The same inverted mapping as the radio buttons; the write path inverts back with
                ' Bln2Int(Not Checked).
                ctrl.Checked = Not Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))

            ElseIf objectType Is GetType(System.Windows.Forms.NumericUpDown) Then
                Dim reg As RegisterClass = Me.ControlDictionary(controlItem.Name)
                Dim ctrl As NumericUpDown = CType(controlItem, NumericUpDown)

                ' These generic limits come from the register's field width before the
                ' name-specific cases adjust them; the raw value is set here and set again below
                ' for the cases that rescale or clamp it.
                ctrl.Minimum = reg.Min
                ' The maximum is the largest raw code times Delta; for example, Length 5 with
                ' Delta 1 gives (32 - 1) * 1 = 31.
                ctrl.Maximum = (2 ^ reg.Length - 1) * reg.Delta
                ctrl.Increment = reg.Delta
                SetValue(ctrl, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))

                Select Case controlItem.Name
                    Case nudLoopAStartUpShutdownRateIndex.Name
                        ' With the nonzero-rate option selected, a rate index of 0 is not valid,
                        ' so the minimum is raised to 1.
                        If cboLoopARateOption.SelectedIndex = 1 Then
                            nudLoopAStartUpShutdownRateIndex.Minimum = 1
                        End If
                        Action_1_1()
                    Case nudLoopATurnOnDelay.Name
                        Dim value As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                        ' A stored turn-on delay of 0 is shown as 1, with a warning on the
                        ' computed-time text, because the box's minimum is 1. Pressing Write then
                        ' stores 1 and the warning clears on the next refresh.
                        If value = 0 Then
                            value = 1
                            SetWarning(txtLoopATurnOnDelay, "This register was set to 0 outside this design tool. Please press the Write button to update the register.")
                        Else
                            SetWarning(txtLoopATurnOnDelay, "")
                        End If
                        ctrl.Minimum = 1
                        ctrl.Increment = 1
                        ctrl.Maximum = 31
                        SetValue(ctrl, value)
                        Action_1_3()
                    Case nudLoopATurnOffDelay.Name
                        Dim value As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                        ' The turn-off delay keeps the register's own minimum, so unlike turn-on
                        ' it can be 0; only the step and the 31 maximum are fixed.
                        ctrl.Increment = 1
                        ctrl.Maximum = 31
                        SetValue(ctrl, value)
                        Action_1_4()
                    Case nudLoopBStartUpShutdownRateIndex.Name
                        If cboLoopBRateOption.SelectedIndex = 1 Then
                            nudLoopBStartUpShutdownRateIndex.Minimum = 1
                        End If
                        Action_2_1()
                    Case nudLoopBTurnOnDelay.Name
                        Dim value As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                        If value = 0 Then
                            value = 1
                            SetWarning(txtLoopBTurnOnDelay, "This register was set to 0 outside this design tool. Please press the Write button to update the register.")
                        Else
                            SetWarning(txtLoopBTurnOnDelay, "")
                        End If
                        ctrl.Minimum = 1
                        ctrl.Maximum = 31
                        ctrl.Increment = 1
                        SetValue(ctrl, value)
                        Action_2_3()
                    Case nudLoopBTurnOffDelay.Name
                        Dim value As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                        ctrl.Increment = 1
                        ctrl.Maximum = 31
                        SetValue(ctrl, value)
                        Action_2_4()
                    ' Every other box shows a scaled value. A signed register is first converted
                    ' by UInt2Int using the field length, so a raw code with its top bit set
                    ' becomes a negative number before being scaled by Delta and shifted by
                    ' Offset.
                    Case Else
                        reg = Me.ControlDictionary(controlItem.Name)
                        ctrl = CType(controlItem, NumericUpDown)
                        ctrl.Minimum = reg.Min
                        ctrl.Maximum = reg.Max
                        ctrl.Increment = reg.Delta
                        ctrl.DecimalPlaces = NumberOfDecimalPlaces(reg.Delta)
                        If reg.Signed Then
                            SetValue(ctrl, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), reg.Length) * reg.Delta + reg.Offset)
                        Else
                            SetValue(ctrl, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta + reg.Offset)
                        End If
                End Select

            ElseIf objectType Is GetType(System.Windows.Forms.ComboBox) Then
                ' These five registers are read for every combo box that reaches this branch,
                ' although only the two VR ready cases use them.
                Dim LoopAProtocol As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_PROT_ID)
                Dim LoopBProtocol As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_PROT_ID)
                Dim GPIO0_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.GP0_PAD_SEL)
                Dim GPIO1_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.GP1_PAD_SEL)
                Dim PIN_ALERT_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PIN_ALERT_PAD_SEL)

                Select Case controlItem.Name
                    Case cboLoopAVRReadyAssertAt.Name
                        Dim ctrl As ComboBox = CType(controlItem, ComboBox)
                        Dim reg As RegisterClass = Me.ControlDictionary(controlItem.Name)
                        Try
                            ctrl.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                        Catch ex As Exception
                            ctrl.SelectedIndex = -1
                            SetError(ctrl, "Select a valid item")
                        End Try
                        ' The same two-warning rule as cbo_SelectedIndexChanged, applied here
                        ' because the handler's checks do not run during the first fill.
                        If (LoopAProtocol = 5 Or LoopBProtocol = 5) And ctrl.SelectedIndex = 0 Then
                            SetWarning(ctrl, "You should select ""Beginning of Soft Start"" for IMVP8 application")
                        ElseIf (LoopAProtocol = 4 Or LoopAProtocol = 7 Or LoopBProtocol = 4 Or LoopBProtocol = 7) And ctrl.SelectedIndex = 1 Then
                            SetWarning(ctrl, "You should select ""After Soft Start""  for VR13 application")
                        Else
                            SetWarning(ctrl, "")
                        End If
                    Case cboLoopAVRReadyAssertFor.Name
                        Dim ctrl As ComboBox = CType(controlItem, ComboBox)
                        Dim reg As RegisterClass = Me.ControlDictionary(controlItem.Name)
                        Try
                            ctrl.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                        Catch ex As Exception
                            ctrl.SelectedIndex = -1
                            SetError(ctrl, "Select a valid item")
                        End Try
                        If (GPIO0_PAD_SEL = 5 Or GPIO1_PAD_SEL = 3 Or PIN_ALERT_PAD_SEL = 3) And ctrl.SelectedIndex = 1 Then
                            SetWarning(ctrl, "There is another VR_READY pin for non-Loop A. Please double check which pin will be used for non-Loop A VR_READY")
                        Else
                            SetWarning(ctrl, "")
                        End If
                    ' RefreshForm sets these from the SS_RATE registers before this pass, so the
                    ' generic path must not overwrite them with a raw SS_RATE index.
                    Case cboLoopARateOption.Name, cboLoopBRateOption.Name
                        'DO NOTHING WITH THIS CBO
                    Case cboLoopAStartupRate.Name
                        Action_1_1()
                    Case cboLoopBStartupRate.Name
                        Action_2_1()
                    Case Else
                        ' Any other combo box is filled directly with its register value as the
                        ' selected index, falling back to no selection plus an error when the
                        ' value has no matching item.
                        Dim ctrl As ComboBox = Nothing
                        Try
                            ctrl = CType(controlItem, ComboBox)
                            Dim reg As RegisterClass = Me.ControlDictionary(controlItem.Name)
                            ctrl.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                        Catch ex As Exception
                            ctrl.SelectedIndex = -1
                            SetError(ctrl, "Select a valid item")
                        End Try
                End Select

            ElseIf objectType Is GetType(System.Windows.Forms.TextBox) Then

            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Copies every control back into its registers with UpdateRegisterValue and gathers those
    ''' registers into commandList, then writes the list and reads it back only if the write
    ''' succeeded. The same register can appear more than once, for example LP0_SS_RATE added here
    ''' and again by the rate index box, and each shutdown register triple added once per radio of
    ''' the pair.
    ''' </summary>
    Private Sub UpdateRegisters()

        Dim Addr As Integer
        Dim commandList As New List(Of RegisterClass)

        Dim reg As RegisterClass = Me.ControlDictionary("cboVRShutdownOnFault")
        commandList.Add(reg)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Me.cboVRShutdownOnFault.SelectedIndex)

        reg = Me.ControlDictionary("nudConfigDelay")
        commandList.Add(reg)
        ' The inverse of the refresh scaling: (value - Offset) / Delta, rounded; for example 2.5
        ' with Offset 1 and Delta 0.5 gives code 3. Math.Round rounds halves to the nearest even
        ' number, so a result of exactly 2.5 becomes 2.
        Addr = Math.Round((Convert.ToSingle(Me.nudConfigDelay.Value) - reg.Offset) / reg.Delta)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Addr)

        ' The first option always writes 0; otherwise the index box, whose minimum is 1 in that
        ' mode, supplies the code. The recursive pass skips both the rate option combo and the
        ' index box values because of this step.
        If Me.cboLoopARateOption.SelectedIndex = 0 Then
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_SS_RATE, 0)
        Else
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_SS_RATE, Convert.ToInt32(Me.nudLoopAStartUpShutdownRateIndex.Value))
        End If
        commandList.Add(SierraBRegisterModule.SierraB.LP0_SS_RATE)

        If Me.cboLoopBRateOption.SelectedIndex = 0 Then
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_SS_RATE, 0)
        Else
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_SS_RATE, Convert.ToInt32(Me.nudLoopBStartUpShutdownRateIndex.Value))
        End If
        commandList.Add(SierraBRegisterModule.SierraB.LP1_SS_RATE)

        ' Only pages currently in tbcTopLevel are collected, so when the Loop B tab is hidden its
        ' delays, shutdown mode and other controls are not written, while LP1_SS_RATE above still
        ' is.
        For Each t As TabPage In tbcTopLevel.TabPages
            For Each c As Control In t.Controls
                UpdateRegisters(c, commandList)
            Next
        Next

        ' Status 0 means success and triggers a read-back of the same list; -1 shows the USB
        ' message and any other nonzero value the bus-interruption message. A successful pass
        ' clears the error icon on the write button.
        Dim OPstatus As Integer = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)

        If OPstatus = 0 Then
            OPstatus = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        End If

        If OPstatus = 0 Then
            Me.errWriteButton.SetError(Me.btnWrite, "")
        ElseIf OPstatus = -1 Then
            Me.errWriteButton.SetError(Me.btnWrite, "Check USB cable connections.")
        Else
            Me.errWriteButton.SetError(Me.btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

    End Sub

    ''' <summary>
    ''' Mirrors RefreshForm(control) in the write direction: containers recurse, and each leaf
    ''' stores its value with UpdateRegisterValue and appends its register to the caller's
    ''' commandList.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As System.Windows.Forms.Control, ByRef commandList As List(Of RegisterClass))

        Dim reg As RegisterClass
        Dim Addr As Integer

        Dim objectType As Type = controlItem.GetType
        If objectType Is GetType(System.Windows.Forms.TabControl) Then
            Dim tabControl1 As TabControl = CType(controlItem, TabControl)
            For Each tabPage As TabPage In tabControl1.TabPages
                For Each c As Control In tabPage.Controls
                    UpdateRegisters(c, commandList)
                Next
            Next
        ElseIf objectType Is GetType(System.Windows.Forms.GroupBox) Then
            Dim gb As GroupBox = CType(controlItem, GroupBox)
            For Each c As Control In gb.Controls
                UpdateRegisters(c, commandList)
            Next
        ElseIf objectType Is GetType(System.Windows.Forms.RadioButton) Then
            ' This lookup throws for any radio button missing from ControlDictionary, and unlike
            ' the refresh path nothing here catches it.
            reg = Me.ControlDictionary(controlItem.Name)
            Select Case controlItem.Name
                Case radLoopAHiZShutdown.Name, radLoopAProgrammedShutdown.Name
                    ' If neither radio is checked, which happens when the refresh found an
                    ' unlisted register combination, no values are stored but the three registers
                    ' are still added, so their existing values are written again.
                    If Me.radLoopAHiZShutdown.Checked Then
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_HIZ_SHUTDOWN_EN, 0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NEGVREN_ACT_OTP, 0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NEGVREN_ACT, 0)
                    ElseIf Me.radLoopAProgrammedShutdown.Checked Then
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_HIZ_SHUTDOWN_EN, 0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NEGVREN_ACT_OTP, 3)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NEGVREN_ACT, 3)
                    End If
                    commandList.Add(SierraBRegisterModule.SierraB.LP0_HIZ_SHUTDOWN_EN)
                    commandList.Add(SierraBRegisterModule.SierraB.LP0_NEGVREN_ACT_OTP)
                    commandList.Add(SierraBRegisterModule.SierraB.LP0_NEGVREN_ACT)
                Case radLoopBHiZShutdown.Name, radLoopBProgrammedShutdown.Name
                    If Me.radLoopBHiZShutdown.Checked Then
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_HIZ_SHUTDOWN_EN, 0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NEGVREN_ACT_OTP, 0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NEGVREN_ACT, 0)
                    ElseIf Me.radLoopBProgrammedShutdown.Checked Then
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_HIZ_SHUTDOWN_EN, 0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NEGVREN_ACT_OTP, 3)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NEGVREN_ACT, 3)
                    End If
                    commandList.Add(SierraBRegisterModule.SierraB.LP1_HIZ_SHUTDOWN_EN)
                    commandList.Add(SierraBRegisterModule.SierraB.LP1_NEGVREN_ACT_OTP)
                    commandList.Add(SierraBRegisterModule.SierraB.LP1_NEGVREN_ACT)
                Case Else
                    Dim ctrl As RadioButton = CType(controlItem, RadioButton)
                    ' The same inversion as the refresh path, so a checked radio writes what
                    ' Bln2Int gives for False.
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Bln2Int(Not ctrl.Checked))
                    commandList.Add(reg)
            End Select

        ElseIf objectType Is GetType(System.Windows.Forms.CheckBox) Then
            reg = Me.ControlDictionary(controlItem.Name)
            commandList.Add(reg)
            Dim ctrl As CheckBox = CType(controlItem, CheckBox)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Bln2Int(Not ctrl.Checked))
        ElseIf objectType Is GetType(System.Windows.Forms.NumericUpDown) Then

            reg = Me.ControlDictionary(controlItem.Name)
            ' The register is added before the name check, so the rate index boxes contribute
            ' their register to the list even though their value is stored from the rate option
            ' combo.
            commandList.Add(reg)
            Dim ctrl As NumericUpDown = CType(controlItem, NumericUpDown)
            Select Case controlItem.Name
                Case nudLoopAStartUpShutdownRateIndex.Name, nudLoopBStartUpShutdownRateIndex.Name
                    'Do nothing, needs to come from parent combobox
                Case nudLoopATurnOnDelay.Name, nudLoopATurnOffDelay.Name, nudLoopBTurnOnDelay.Name, nudLoopBTurnOffDelay.Name
                    ' Delay boxes hold the raw code directly (1 to 31 for turn-on), so no Delta or
                    ' Offset scaling is applied.
                    Addr = Convert.ToInt32(ctrl.Value)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Addr)
                Case Else
                    Addr = Math.Round((Convert.ToSingle(ctrl.Value) - reg.Offset) / reg.Delta)
                    ' A negative code is converted by Int2UInt into the register's unsigned field
                    ' of reg.Length bits before being stored; non-negative codes are stored as
                    ' they are.
                    If Addr < 0 Then
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Int2UInt(Addr, reg.Length))
                    Else
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Addr)
                    End If
            End Select

        ElseIf objectType Is GetType(System.Windows.Forms.ComboBox) Then

            reg = Me.ControlDictionary(controlItem.Name)
            Dim ctrl As ComboBox = CType(controlItem, ComboBox)
            Select Case controlItem.Name
                Case cboLoopARateOption.Name, cboLoopBRateOption.Name
                    'Do nothing
                Case Else
                    ' SelectedIndex is stored as the register value; a -1 selection carries an
                    ' error, and CheckErrors disables Write while any error exists.
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, ctrl.SelectedIndex)
                    commandList.Add(reg)
            End Select

        ElseIf objectType Is GetType(System.Windows.Forms.TextBox) Then

        End If

    End Sub

    ''' <summary>
    ''' Computes the displayed rate from the stored registers. A nonzero SS_RATE is divided by 2 to
    ''' the power of the divider combo index (0 to 6); for example 12 with index 2 shows 3.000, and
    ''' an index outside 0 to 6 leaves the text unchanged. A zero SS_RATE uses DVID_SR_FAST instead,
    ''' divided by 2, 4 or 8 for SR_SLOW_SEL_OTP 0, 1 or 2 and by 16 for any other value. The
    ''' shutdown rate always mirrors the start-up rate.
    ''' </summary>
    Private Sub Action_1_1()
        Dim StartUpShutdownRate As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_SS_RATE)

        If StartUpShutdownRate <> 0 Then
            Select Case cboLoopAStartupRate.SelectedIndex
                Case 0
                    txtLoopAStartUpRate.Text = Format(StartUpShutdownRate, "0.000")
                Case 1
                    txtLoopAStartUpRate.Text = Format((StartUpShutdownRate) / 2, "0.000")
                Case 2
                    txtLoopAStartUpRate.Text = Format((StartUpShutdownRate) / 4, "0.000")
                Case 3
                    txtLoopAStartUpRate.Text = Format((StartUpShutdownRate) / 8, "0.000")
                Case 4
                    txtLoopAStartUpRate.Text = Format((StartUpShutdownRate) / 16, "0.000")
                Case 5
                    txtLoopAStartUpRate.Text = Format((StartUpShutdownRate / 32), "0.000")
                Case 6
                    txtLoopAStartUpRate.Text = Format((StartUpShutdownRate / 64), "0.000")
            End Select
        Else
            Dim StartUpShutDownRate_V = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_DVID_SR_FAST)
            ' For example DVID_SR_FAST = 40 with SR_SLOW_SEL_OTP = 1 gives 40 / 4 = 10.000.
            Select Case GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_SR_SLOW_SEL_OTP)
                Case 0
                    txtLoopAStartUpRate.Text = Format((StartUpShutDownRate_V) / 2, "0.000")
                Case 1
                    txtLoopAStartUpRate.Text = Format((StartUpShutDownRate_V) / 4, "0.000")
                Case 2
                    txtLoopAStartUpRate.Text = Format((StartUpShutDownRate_V) / 8, "0.000")
                Case Else
                    txtLoopAStartUpRate.Text = Format((StartUpShutDownRate_V) / 16, "0.000")
            End Select
        End If
        txtLoopAShutdownRate.Text = txtLoopAStartUpRate.Text
    End Sub
    ''' <summary>
    ''' Loop B copy of Action_1_1 using the LP1 registers, the Loop B divider combo and the Loop B
    ''' text boxes.
    ''' </summary>
    Private Sub Action_2_1()
        Dim StartUpShutdownRate As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_SS_RATE)

        If StartUpShutdownRate <> 0 Then
            Select Case cboLoopBStartupRate.SelectedIndex
                Case 0
                    txtLoopBStartUpRate.Text = Format(StartUpShutdownRate, "0.000")
                Case 1
                    txtLoopBStartUpRate.Text = Format((StartUpShutdownRate) / 2, "0.000")
                Case 2
                    txtLoopBStartUpRate.Text = Format((StartUpShutdownRate) / 4, "0.000")
                Case 3
                    txtLoopBStartUpRate.Text = Format((StartUpShutdownRate) / 8, "0.000")
                Case 4
                    txtLoopBStartUpRate.Text = Format((StartUpShutdownRate) / 16, "0.000")
                Case 5
                    txtLoopBStartUpRate.Text = Format((StartUpShutdownRate / 32), "0.000")
                Case 6
                    txtLoopBStartUpRate.Text = Format((StartUpShutdownRate / 64), "0.000")
            End Select
        Else
            Dim StartUpShutDownRate_V = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_DVID_SR_FAST)
            Select Case GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_SR_SLOW_SEL_OTP)
                Case 0
                    txtLoopBStartUpRate.Text = Format((StartUpShutDownRate_V) / 2, "0.000")
                Case 1
                    txtLoopBStartUpRate.Text = Format((StartUpShutDownRate_V) / 4, "0.000")
                Case 2
                    txtLoopBStartUpRate.Text = Format((StartUpShutDownRate_V) / 8, "0.000")
                Case Else
                    txtLoopBStartUpRate.Text = Format((StartUpShutDownRate_V) / 16, "0.000")
            End Select
        End If
        txtLoopBShutdownRate.Text = txtLoopBStartUpRate.Text
    End Sub
    ''' <summary>
    ''' Same divider table as Action_1_1 but applied to the index box's current value rather than
    ''' the stored register, so the preview follows unsaved edits; for example 20 with index 3 shows
    ''' 2.500.
    ''' </summary>
    Private Sub Action_1_1UG()
        Select Case cboLoopAStartupRate.SelectedIndex
            Case 0
                txtLoopAStartUpRate.Text = Format(nudLoopAStartUpShutdownRateIndex.Value, "0.000")
            Case 1
                txtLoopAStartUpRate.Text = Format(nudLoopAStartUpShutdownRateIndex.Value / 2, "0.000")
            Case 2
                txtLoopAStartUpRate.Text = Format(nudLoopAStartUpShutdownRateIndex.Value / 4, "0.000")
            Case 3
                txtLoopAStartUpRate.Text = Format(nudLoopAStartUpShutdownRateIndex.Value / 8, "0.000")
            Case 4
                txtLoopAStartUpRate.Text = Format(nudLoopAStartUpShutdownRateIndex.Value / 16, "0.000")
            Case 5
                txtLoopAStartUpRate.Text = Format(nudLoopAStartUpShutdownRateIndex.Value / 32, "0.000")
            Case 6
                txtLoopAStartUpRate.Text = Format(nudLoopAStartUpShutdownRateIndex.Value / 64, "0.000")

        End Select
        txtLoopAShutdownRate.Text = txtLoopAStartUpRate.Text
    End Sub
    ''' <summary>
    ''' Loop B copy of Action_1_1UG, reading nudLoopBStartUpShutdownRateIndex and the Loop B divider
    ''' combo.
    ''' </summary>
    Private Sub Action_2_1UG()
        Select Case cboLoopBStartupRate.SelectedIndex
            Case 0
                Me.txtLoopBStartUpRate.Text = Format(nudLoopBStartUpShutdownRateIndex.Value, "0.000")
            Case 1
                Me.txtLoopBStartUpRate.Text = Format(nudLoopBStartUpShutdownRateIndex.Value / 2, "0.000")
            Case 2
                Me.txtLoopBStartUpRate.Text = Format(nudLoopBStartUpShutdownRateIndex.Value / 4, "0.000")
            Case 3
                Me.txtLoopBStartUpRate.Text = Format(nudLoopBStartUpShutdownRateIndex.Value / 8, "0.000")
            Case 4
                Me.txtLoopBStartUpRate.Text = Format(nudLoopBStartUpShutdownRateIndex.Value / 16, "0.000")
            Case 5
                Me.txtLoopBStartUpRate.Text = Format(nudLoopBStartUpShutdownRateIndex.Value / 32, "0.000")
            Case 6
                Me.txtLoopBStartUpRate.Text = Format(nudLoopBStartUpShutdownRateIndex.Value / 64, "0.000")
        End Select
        Me.txtLoopBShutdownRate.Text = Me.txtLoopBStartUpRate.Text
    End Sub

    ''' <summary>
    ''' The first match wins, so the order sets priority: a VR_EN_SEL of 0 or 1 reports AVR_EN
    ''' regardless of the pad selects, then GPIO0, GPIO1, FAULT2 and FAULT1 pads set to 1 are
    ''' checked in that order, and "Not Used" is shown only if none match.
    ''' </summary>
    Private Sub Action_1_2()
        Dim LoopAVrEnSel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VR_EN_SEL)
        Dim GPIO_0_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.GP0_PAD_SEL)
        Dim GPIO_1_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.GP1_PAD_SEL)
        Dim FAULT1_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.FAULT1_PAD_SEL)
        Dim FAULT2_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.FAULT2_PAD_SEL)

        If LoopAVrEnSel = 0 Or LoopAVrEnSel = 1 Then txtLoopAUsing.Text = "AVR_EN" : Exit Sub
        If GPIO_0_PAD_SEL = 1 Then txtLoopAUsing.Text = "MP_BVRRDY" : Exit Sub
        If GPIO_1_PAD_SEL = 1 Then txtLoopAUsing.Text = "MP_BVREN" : Exit Sub
        If FAULT2_PAD_SEL = 1 Then txtLoopAUsing.Text = "MP_FAULT2" : Exit Sub
        If FAULT1_PAD_SEL = 1 Then txtLoopAUsing.Text = "MP_FAULT1" : Exit Sub
        txtLoopAUsing.Text = "Not Used"
    End Sub
    ''' <summary>
    ''' The same priority chain as Action_1_2 for Loop B, with one more last check: IMON_PAD_SEL = 8
    ''' reports MP_IMON before falling back to "Not Used".
    ''' </summary>
    Private Sub Action_2_2()
        Dim LoopBVrEnSel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VR_EN_SEL)
        Dim GPIO_0_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.GP0_PAD_SEL)
        Dim GPIO_1_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.GP1_PAD_SEL)
        Dim FAULT1_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.FAULT1_PAD_SEL)
        Dim FAULT2_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.FAULT2_PAD_SEL)
        Dim IMON_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL)

        If LoopBVrEnSel = 0 Or LoopBVrEnSel = 1 Then txtLoopBUsing.Text = "AVR_EN" : Exit Sub
        If GPIO_0_PAD_SEL = 1 Then txtLoopBUsing.Text = "MP_BVRRDY" : Exit Sub
        If GPIO_1_PAD_SEL = 1 Then txtLoopBUsing.Text = "MP_BVREN" : Exit Sub
        If FAULT2_PAD_SEL = 1 Then txtLoopBUsing.Text = "MP_FAULT2" : Exit Sub
        If FAULT1_PAD_SEL = 1 Then txtLoopBUsing.Text = "MP_FAULT1" : Exit Sub
        If IMON_PAD_SEL = 8 Then txtLoopBUsing.Text = "MP_IMON" : Exit Sub
        txtLoopBUsing.Text = "Not Used"
    End Sub
    Private Sub Action_1_3()
        Dim TurnOnDelay As Integer = Convert.ToInt32(Me.nudLoopATurnOnDelay.Value)
        ' The delay code splits into N, its low 2 bits, and M, the next 3 bits; codes 0 to 3 give
        ' 0.2 * N, for example code 2 shows 0.4. From code 4 up the time is 0.2 * (4 + N) * 2^(M -
        ' 1); for example code 13 gives N = 1, M = 3 and 0.2 * 5 * 4 = 4.0, and code 31 gives 0.2
        ' * 7 * 64 = 89.6.
        Dim TON_DELAY_N As Integer = TurnOnDelay And 3
        Dim TON_DELAY_M As Integer = (TurnOnDelay \ 4) And 7

        If TurnOnDelay > 3 Then
            txtLoopATurnOnDelay.Text = Format(0.2 * (4 + TON_DELAY_N) * (2 ^ (TON_DELAY_M - 1)), "0.0")
        Else
            txtLoopATurnOnDelay.Text = Format(0.2 * TON_DELAY_N, "0.0")
        End If
    End Sub
    ''' <summary>
    ''' Loop B copy of Action_1_3, reading nudLoopBTurnOnDelay and writing txtLoopBTurnOnDelay.
    ''' </summary>
    Private Sub Action_2_3()
        Dim TurnOnDelay As Integer = Convert.ToInt32(Me.nudLoopBTurnOnDelay.Value)
        Dim TON_DELAY_N As Integer = TurnOnDelay And 3
        Dim TON_DELAY_M As Integer = (TurnOnDelay \ 4) And 7

        If TurnOnDelay > 3 Then
            txtLoopBTurnOnDelay.Text = Format(0.2 * (4 + TON_DELAY_N) * (2 ^ (TON_DELAY_M - 1)), "0.0")
        Else
            txtLoopBTurnOnDelay.Text = Format(0.2 * TON_DELAY_N, "0.0")
        End If
    End Sub
    ''' <summary>
    ''' Uses the same N and M encoding as the turn-on delay; for example code 4 gives N = 0, M = 1
    ''' and 0.2 * 4 * 1 = 0.8.
    ''' </summary>
    Private Sub Action_1_4()
        Dim TurnOffDelay As Integer = Me.nudLoopATurnOffDelay.Value
        Dim TOFF_DELAY_N As Integer = TurnOffDelay And 3
        Dim TOFF_DELAY_M As Integer = (TurnOffDelay \ 4) And 7

        If TurnOffDelay > 3 Then
            txtLoopATurnOffDelay.Text = Format(0.2 * (4 + TOFF_DELAY_N) * (2 ^ (TOFF_DELAY_M - 1)), "0.0")
        Else
            txtLoopATurnOffDelay.Text = Format(0.2 * TOFF_DELAY_N, "0.0")
        End If
    End Sub
    ''' <summary>
    ''' Loop B copy of Action_1_4, reading nudLoopBTurnOffDelay and writing txtLoopBTurnOffDelay.
    ''' </summary>
    Private Sub Action_2_4()
        Dim TurnOffDelay As Integer = Me.nudLoopBTurnOffDelay.Value
        Dim TOFF_DELAY_N As Integer = TurnOffDelay And 3
        Dim TOFF_DELAY_M As Integer = (TurnOffDelay \ 4) And 7

        If TurnOffDelay > 3 Then
            txtLoopBTurnOffDelay.Text = Format(0.2 * (4 + TOFF_DELAY_N) * (2 ^ (TOFF_DELAY_M - 1)), "0.0")
        Else
            txtLoopBTurnOffDelay.Text = Format(0.2 * TOFF_DELAY_N, "0.0")
        End If
    End Sub
    ''' <summary>
    ''' Switches the Loop A rate layout when the rate option changes. The first option forces the
    ''' index box to minimum and value 0, hides the index and divider controls and shows the rate
    ''' from DVID_SR_FAST divided by 2, 4, 8 or 16 as in Action_1_1. The second option raises the
    ''' minimum to 1, which also lifts a value of 0 to 1, and shows the controls, leaving the rate
    ''' text to the handlers of the index box and divider combo.
    ''' </summary>
    Private Sub Action_1_6()
        Dim DVID_SR_FAST As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_DVID_SR_FAST)
        Dim LoopA_SR_SLOW_SEL_OTP As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_SR_SLOW_SEL_OTP)

        If cboLoopARateOption.SelectedIndex = 0 Then
            Me.nudLoopAStartUpShutdownRateIndex.Minimum = 0
            ' When the form is loaded, setting Value fires nud_ValueChanged, which recomputes the
            ' preview and marks the write button dirty.
            Me.nudLoopAStartUpShutdownRateIndex.Value = 0
            Me.lblLoopAStartUpShutdownRateIndex.Visible = False
            Me.nudLoopAStartUpShutdownRateIndex.Visible = False
            Me.lblLoopAStartupRateSelection.Visible = False
            Me.cboLoopAStartupRate.Visible = False
            Select Case LoopA_SR_SLOW_SEL_OTP
                Case 0
                    Me.txtLoopAStartUpRate.Text = Format((DVID_SR_FAST) / 2, "0.000")
                Case 1
                    Me.txtLoopAStartUpRate.Text = Format((DVID_SR_FAST) / 4, "0.000")
                Case 2
                    Me.txtLoopAStartUpRate.Text = Format((DVID_SR_FAST) / 8, "0.000")
                Case Else
                    Me.txtLoopAStartUpRate.Text = Format((DVID_SR_FAST) / 16, "0.000")
            End Select
            Me.txtLoopAShutdownRate.Text = Me.txtLoopAStartUpRate.Text
        Else
            Me.nudLoopAStartUpShutdownRateIndex.Minimum = 1
            Me.lblLoopAStartUpShutdownRateIndex.Visible = True
            Me.nudLoopAStartUpShutdownRateIndex.Visible = True
            Me.lblLoopAStartupRateSelection.Visible = True
            Me.cboLoopAStartupRate.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Loop B copy of Action_1_6, using the LP1 registers and the Loop B rate controls.
    ''' </summary>
    Private Sub Action_2_6()
        Dim DVID_SR_FAST As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_DVID_SR_FAST)
        Dim LoopB_SR_SLOW_SEL_OTP As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_SR_SLOW_SEL_OTP)

        If cboLoopBRateOption.SelectedIndex = 0 Then
            Me.nudLoopBStartUpShutdownRateIndex.Minimum = 0
            Me.nudLoopBStartUpShutdownRateIndex.Value = 0
            Me.lblLoopBStartUpShutdownRateIndex.Visible = False
            Me.nudLoopBStartUpShutdownRateIndex.Visible = False
            Me.lblLoopBStartupRateSelection.Visible = False
            Me.cboLoopBStartupRate.Visible = False
            Select Case LoopB_SR_SLOW_SEL_OTP
                Case 0
                    Me.txtLoopBStartUpRate.Text = Format((DVID_SR_FAST) / 2, "0.000")
                Case 1
                    Me.txtLoopBStartUpRate.Text = Format((DVID_SR_FAST) / 4, "0.000")
                Case 2
                    Me.txtLoopBStartUpRate.Text = Format((DVID_SR_FAST) / 8, "0.000")
                Case Else
                    Me.txtLoopBStartUpRate.Text = Format((DVID_SR_FAST) / 16, "0.000")
            End Select
            Me.txtLoopBShutdownRate.Text = Me.txtLoopBStartUpRate.Text
        Else
            Me.nudLoopBStartUpShutdownRateIndex.Minimum = 1
            Me.lblLoopBStartUpShutdownRateIndex.Visible = True
            Me.nudLoopBStartUpShutdownRateIndex.Visible = True
            Me.lblLoopBStartupRateSelection.Visible = True
            Me.cboLoopBStartupRate.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Called when the divider combo changes. It applies the same visibility rule as Action_1_6
    ''' without touching the index box's minimum or value, and with the second option it recomputes
    ''' the preview from the index box through Action_1_1UG.
    ''' </summary>
    Private Sub Action_1_6UG()
        Dim DVID_SR_FAST As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_DVID_SR_FAST)
        Dim LoopA_SR_SLOW_SEL_OTP As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_SR_SLOW_SEL_OTP)

        If cboLoopARateOption.SelectedIndex = 0 Then
            Me.lblLoopAStartUpShutdownRateIndex.Visible = False
            Me.nudLoopAStartUpShutdownRateIndex.Visible = False
            Me.lblLoopAStartupRateSelection.Visible = False
            Me.cboLoopAStartupRate.Visible = False
            Select Case LoopA_SR_SLOW_SEL_OTP
                Case 0
                    Me.txtLoopAStartUpRate.Text = Format((DVID_SR_FAST) / 2, "0.000")
                Case 1
                    Me.txtLoopAStartUpRate.Text = Format((DVID_SR_FAST) / 4, "0.000")
                Case 2
                    Me.txtLoopAStartUpRate.Text = Format((DVID_SR_FAST) / 8, "0.000")
                Case Else
                    Me.txtLoopAStartUpRate.Text = Format((DVID_SR_FAST) / 16, "0.000")
            End Select
            Me.txtLoopAShutdownRate.Text = Me.txtLoopAStartUpRate.Text
        Else
            Action_1_1UG()
            Me.lblLoopAStartUpShutdownRateIndex.Visible = True
            Me.nudLoopAStartUpShutdownRateIndex.Visible = True
            Me.lblLoopAStartupRateSelection.Visible = True
            Me.cboLoopAStartupRate.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Loop B copy of Action_1_6UG, delegating to Action_2_1UG when the second rate option is
    ''' selected.
    ''' </summary>
    Private Sub Action_2_6UG()
        Dim DVID_SR_FAST As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_DVID_SR_FAST)
        Dim LoopB_SR_SLOW_SEL_OTP As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_SR_SLOW_SEL_OTP)

        If cboLoopBRateOption.SelectedIndex = 0 Then
            Me.lblLoopBStartUpShutdownRateIndex.Visible = False
            Me.nudLoopBStartUpShutdownRateIndex.Visible = False
            Me.lblLoopBStartupRateSelection.Visible = False
            Me.cboLoopBStartupRate.Visible = False
            Select Case LoopB_SR_SLOW_SEL_OTP
                Case 0
                    Me.txtLoopBStartUpRate.Text = Format((DVID_SR_FAST) / 2, "0.000")
                Case 1
                    Me.txtLoopBStartUpRate.Text = Format((DVID_SR_FAST) / 4, "0.000")
                Case 2
                    Me.txtLoopBStartUpRate.Text = Format((DVID_SR_FAST) / 8, "0.000")
                Case Else
                    Me.txtLoopBStartUpRate.Text = Format((DVID_SR_FAST) / 16, "0.000")
            End Select
            Me.txtLoopBShutdownRate.Text = Me.txtLoopBStartUpRate.Text
        Else
            Action_2_1UG()
            Me.lblLoopBStartUpShutdownRateIndex.Visible = True
            Me.nudLoopBStartUpShutdownRateIndex.Visible = True
            Me.lblLoopBStartupRateSelection.Visible = True
            Me.cboLoopBStartupRate.Visible = True
        End If
    End Sub

#End Region 'REFRESH/UPDATE REGISTERS

#Region "LINKED BUTTONS"
    ''' <summary>
    ''' Opens the PMBus configuration through frmMain; nothing in this window is refreshed or
    ''' written first.
    ''' </summary>
    Private Sub btnPMBus_Click(sender As Object, e As EventArgs) Handles btnPMBus.Click
        frmMain.SierraBShowPMBusConfiguration()
    End Sub

    ''' <summary>
    ''' Opens the on/off settings help document through LaunchHelpFile.
    ''' </summary>
    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        LaunchHelpFile(SierraBHelpDocuments.OnOffSettings)
    End Sub
#End Region 'LINKED BUTTONS

End Class
