' Provides a settings window for the current-balance registers of one or two control loops on the
' device chosen in the main window, mapping each editable control to a register through a
' dictionary keyed by control name. Reading goes through RefreshForm, which walks tab pages and
' group boxes recursively, turns cached register values into control values, and then recomputes
' read-only fields such as the phase 1 offset, switching frequencies, Z1 and bandwidth. Writing
' goes the other way through UpdateRegisters, which turns control values back into raw register
' values, writes the collected list, reads it back and raises the "Sierra" property change on the
' main form so every listener refreshes, this form included. A repeating timer checks for a
' selected device, ErrorProvider1 errors and lost I2C communication, enabling or disabling
' controls and colouring tabs through their Tag values. The form hides instead of closing, so its
' dictionary and loaded state outlive each showing.
Option Explicit On

Imports System.ComponentModel
Imports System.Drawing

Public Class SierraCurrentBalance

    ''' <summary>
    ''' Maps a control's Name to the register it edits. It is filled once in BuildControlDictionary
    ''' and looked up by RefreshForm and UpdateRegisters for every CheckBox, NumericUpDown and
    ''' ComboBox they reach, so any such control on the tabs without an entry makes the Item lookup
    ''' throw KeyNotFoundException.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' Set only at the end of Load. Value-change handlers that test it skip their work while the
    ''' form is first being filled, and VisibleChanged waits for it so no refresh runs before the
    ''' dictionary exists.
    ''' </summary>
    Private FormLoaded As Boolean = False
    ''' <summary>
    ''' Bound to the main form so that its PropertyChanged event reaches RegisterUpdate_Event; this
    ''' form both listens to and, through btnWrite_Click, raises the same "Sierra" notification.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

    ''' <summary>
    ''' Local copies of the main window's group and device selection, copied at every timer tick and
    ''' at the start of RefreshForm; a device index of -1 means nothing is selected, which the tick
    ''' handler treats as a disabled state.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0

    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Only the "Sierra" property triggers a reload; after a write from this form the
        ' notification comes back here too, so the controls show the read-back register values.
        If e.PropertyName = "Sierra" Then
            RefreshForm()
        End If
    End Sub

    '***************************************************************************************************************
    '   Form Events Section
    '***************************************************************************************************************
    Private Sub SierraCurrentBalance_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Re-reads the cached registers each time the hidden form is shown again, since they may
        ' have changed while it was hidden.
        If Me.Visible And FormLoaded Then
            RefreshForm()
        End If
    End Sub

    Private Sub SierraCurrentBalance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both providers get the same padding and middle-right alignment on every control of the
        ' form, recursing through nested containers; the write button's own provider gets the same
        ' padding separately.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)
        ' Order matters: the dictionary must exist before RefreshForm looks controls up, owner
        ' drawing must be on for TabControl_DrawItem to colour tabs, and FormLoaded is set last so
        ' guarded change handlers ignore the initial fill.
        BuildControlDictionary()
        RefreshForm()
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed
        tmrErrorProvider.Start()
        FormLoaded = True
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            ' Activate double buffering
            Dim cp As CreateParams = MyBase.CreateParams
            ' ORing keeps the extended styles the base class already set and only adds the one
            ' flag.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' User closes and other unlisted reasons are cancelled and the form only hides, so the
        ' instance, its dictionary and FormLoaded survive; Load therefore runs once and
        ' BuildControlDictionary never adds duplicate keys. Windows shutdown, application exit and
        ' owner closing are let through.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso _
            e.CloseReason <> CloseReason.ApplicationExitCall AndAlso _
            e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        ' Write first, then notify: the notification makes listeners, this form included, call
        ' RefreshForm against the read-back values.
        UpdateRegisters()
        frmMain.NotifyPropertyChanged("Sierra")
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        ' Refreshing discards edits, so the write error icon and the trailing asterisk that marks
        ' unsaved changes are both cleared.
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem
        Dim tbc As TabControl = DirectCast(sender, TabControl)
        Dim g As Graphics = e.Graphics
        Dim tabFont As Font = tbc.Font
        Dim fontBrush As New SolidBrush(Color.Black)
        Dim tabRectangle As RectangleF = tbc.GetTabRect(e.Index)

        ' Selected tab gets bold blue text, other tabs regular black. Both branches build a new
        ' Font, so disposing tabFont at the end never disposes the TabControl's own font.
        If tbc.SelectedIndex = e.Index Then
            tabFont = New Font(tabFont, FontStyle.Bold)
            fontBrush.Color = Color.Blue
        Else
            tabFont = New Font(tabFont, FontStyle.Regular)
        End If

        ' CheckErrors sets Tag to 1 on a page holding a control with an error, and red overrides
        ' the selected colour, so a faulty tab stays red even when selected.
        If tbc.TabPages(e.Index).Tag > 0 Then
            fontBrush.Color = Color.Red
        End If

        Dim tabFormat As New StringFormat
        tabFormat.Alignment = StringAlignment.Center
        tabFormat.LineAlignment = StringAlignment.Center

        g.DrawString(tbc.TabPages(e.Index).Text, tabFont, fontBrush, tabRectangle, tabFormat)
        ' Brush, format and font are created for each draw call and disposed here to release their
        ' GDI handles.
        tabFormat.Dispose()
        fontBrush.Dispose()
        tabFont.Dispose()
    End Sub

    Private Sub tmrErrorProvider_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick

        ' Runs on each timer interval; the timer is stopped at entry and restarted at exit, so the
        ' interval is measured from the end of each pass.
        Dim ctlConfig As Control

        ' Stop timer
        tmrErrorProvider.Stop()

        ' Update Selected Device and/or Group
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ' Update form caption when connection status changes
        If SelectedDeviceIndex <> -1 Then ' Update header caption
            ' With Use8BitAddress the 7-bit address is doubled into its 8-bit form, and PadLeft
            ' keeps at least two hex digits. Example: address &H30 shows as 0x60, and address &H5
            ' shows as 0x05, or 0x0A in 8-bit form.
            If GlobalVariables.Use8BitAddress Then
                Me.Text = "Current Balance - 0x" + Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, CChar("0"))
            Else
                Me.Text = "Current Balance - 0x" + Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, CChar("0"))
            End If
        End If

        ' ***************************************************
        ' Update Tabs and Groupboxes based on error conditions
        ' ***************************************************

        ' *********************
        ' Begin Error checking
        ' *********************

        If SelectedDeviceIndex = -1 Then
            ' Me.Controls holds only the top-level controls, but disabling a container also
            ' disables what it contains, so this greys out the whole form.
            For Each ctlConfig In Me.Controls
                ctlConfig.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() Then
            For Each ctlConfig In Me.Controls
                ctlConfig.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)
        Else
            ' Check for I2C communication loss.  If we're online and the i2cOK status <> 1 then a device has been either disconnected
            '   from the serial port or from the I2C bus.  The device is not accessible until offline, or until the problem is corrected.
            If GlobalVariables.OnLineMode And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = False Then
                For Each ctlConfig In Me.Controls
                    ctlConfig.Enabled = True
                Next
                btnWrite.Enabled = False
                SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
                btnRefresh.Enabled = False
                SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

            Else
                For Each ctlConfig In Me.Controls
                    ctlConfig.Enabled = True
                Next
                SetWarning(btnWrite, Nothing)
                SetWarning(btnRefresh, Nothing)
            End If
        End If

        ' ***********************
        ' End Error checking
        ' **********************
        tbcTopLevel.Refresh()
        ' Enable timer
        tmrErrorProvider.Start()

    End Sub

    ''' <summary>
    ''' Resets every top-level page's Tag to 0 and sets it to 1 if any control on it, however deeply
    ''' nested, carries an ErrorProvider1 message; WarningProvider messages do not count. Returns
    ''' True when any page had an error.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        ' This function will check each control on every tab on the form and set the error and tab colors.
        Dim tbpTabPage As TabPage
        Dim formError As Boolean = False
        Dim tabError As Boolean = False

        For Each tbpTabPage In tbcTopLevel.TabPages
            tbpTabPage.Tag = 0
            For Each controlItem As Control In tbpTabPage.Controls
                CheckErrors(controlItem, formError, tabError)
                If tabError Then tbpTabPage.Tag = 1
                ' tabError is reused for each control, so it is cleared after each check; the page
                ' Tag, once 1, stays 1 for the rest of that page.
                tabError = False
            Next
        Next
        Return formError  ' return True if there are any errors
    End Function

    ''' <summary>
    ''' Recursive overload: nested tab pages get their own Tag marks and pass an error up to the
    ''' caller's tabError, group boxes are walked through, and any other control is tested for a
    ''' non-empty error. The type test is exact, so a control derived from TabControl or GroupBox
    ''' falls into the last branch and its children are not checked.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim c As System.Type = controlItem.GetType()
        Dim subControl As Control
        If c Is GetType(TabControl) Then
            For Each tbpTabPage As TabPage In DirectCast(controlItem, TabControl).TabPages
                Dim subTabError As Boolean = False
                tbpTabPage.Tag = 0
                For Each subControl In tbpTabPage.Controls
                    CheckErrors(subControl, formError, subTabError)
                Next
                If subTabError = True Then
                    tbpTabPage.Tag = 1
                    tabError = True
                End If
            Next
        ElseIf c Is GetType(GroupBox) Then
            For Each subControl In DirectCast(controlItem, GroupBox).Controls
                CheckErrors(subControl, formError, tabError)
            Next
        Else
            If ErrorProvider1.GetError(controlItem).Length > 0 Then
                tabError = True
                formError = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recurses through every nested container so controls inside group boxes and inner tab pages
    ''' also get the icon placed 5 pixels to the right, centred vertically.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each control As Control In controls
            Provider.SetIconPadding(control, 5)
            Provider.SetIconAlignment(control, ErrorIconAlignment.MiddleRight)
            Me.setIconPadding(Provider, control.Controls)
        Next
    End Sub

    ''' <summary>
    ''' Depth-first collector that appends each non-empty message from the provider to the caller's
    ''' list, each parent before its children.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        Dim error_string As String
        For Each control As Control In controls
            error_string = provider.GetError(control)
            If error_string.Length > 0 Then errors.Add(error_string)
            ErrorProviderErrorsList(provider, control.Controls, errors)
        Next
    End Sub

    '***************************************************************************************************************
    '   Device Property Access Functions
    '***************************************************************************************************************
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(DirectCast(sender, Control))
    End Function

    ''' <summary>
    ''' Errors and warnings go to separate providers: only ErrorProvider1 messages are counted by
    ''' CheckErrors and block writing. Passing an empty string clears the icon.
    ''' </summary>
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(DirectCast(sender, Control), errorString)
    End Sub

    ''' <summary>
    ''' Passing Nothing clears the warning, as the timer does once a condition is gone.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(DirectCast(sender, Control), warningString)
    End Sub

    '***************************************************************************************************************
    '   Control Value Change Event Functions
    '***************************************************************************************************************
    Private Sub BuildControlDictionary()
        'Objective: populate the dictionary with controls and their register counterparts

        ControlDictionary.Add(Me.cboLoopABlackTime.Name, Sierra.LP0_FSW_HOP_BLANK)
        ' Keys are control names, so each must be unique or Add throws. The phase 1 offset and the
        ' derived text boxes have no entries because their values are computed, not stored in
        ' registers.
        ControlDictionary.Add(Me.cboLoopADetectionDuration.Name, Sierra.LP0_IBAL_NFSW_CYCLE_DETECT)
        ControlDictionary.Add(Me.nudLoopAThreshold.Name, Sierra.LP0_IPH_IMBALANCE_THR)
        ControlDictionary.Add(Me.nudLoopAIsenGainAdjust.Name, Sierra.LP0_APC_DELTA_FSW1)
        ControlDictionary.Add(Me.nudLoopANewFsw.Name, Sierra.LP0_IBAL_OSRATE_DELTA)

        ' Loop A exposes phases 2 to 8 and loop B below only 2 to 4; RefreshForm hides the ones
        ' beyond the phase count the registers report.
        ControlDictionary.Add(Me.nudLoopAOffsetPh8.Name, Sierra.LP0_IBAL_OFFSET_PCT_PH8)
        ControlDictionary.Add(Me.nudLoopAOffsetPh7.Name, Sierra.LP0_IBAL_OFFSET_PCT_PH7)
        ControlDictionary.Add(Me.nudLoopAOffsetPh6.Name, Sierra.LP0_IBAL_OFFSET_PCT_PH6)
        ControlDictionary.Add(Me.nudLoopAOffsetPh5.Name, Sierra.LP0_IBAL_OFFSET_PCT_PH5)
        ControlDictionary.Add(Me.nudLoopAOffsetPh4.Name, Sierra.LP0_IBAL_OFFSET_PCT_PH4)
        ControlDictionary.Add(Me.nudLoopAOffsetPh3.Name, Sierra.LP0_IBAL_OFFSET_PCT_PH3)
        ControlDictionary.Add(Me.nudLoopAOffsetPh2.Name, Sierra.LP0_IBAL_OFFSET_PCT_PH2)
        ControlDictionary.Add(Me.nudLoopAKi.Name, Sierra.LP0_IBAL_KI_INDEX)
        ControlDictionary.Add(Me.nudLoopAKp.Name, Sierra.LP0_IBAL_KP)

        ControlDictionary.Add(Me.cboLoopBBlackTime.Name, Sierra.LP1_FSW_HOP_BLANK)
        ControlDictionary.Add(Me.cboLoopBDetectionDuration.Name, Sierra.LP1_IBAL_NFSW_CYCLE_DETECT)
        ControlDictionary.Add(Me.nudLoopBThreshold.Name, Sierra.LP1_IPH_IMBALANCE_THR)
        ControlDictionary.Add(Me.nudLoopBIsenGainAdjust.Name, Sierra.LP1_APC_DELTA_FSW1)
        ControlDictionary.Add(Me.nudLoopBNewFsw.Name, Sierra.LP1_IBAL_OSRATE_DELTA)

        ControlDictionary.Add(Me.nudLoopBOffsetPh4.Name, Sierra.LP1_IBAL_OFFSET_PCT_PH4)
        ControlDictionary.Add(Me.nudLoopBOffsetPh3.Name, Sierra.LP1_IBAL_OFFSET_PCT_PH3)
        ControlDictionary.Add(Me.nudLoopBOffsetPh2.Name, Sierra.LP1_IBAL_OFFSET_PCT_PH2)
        ControlDictionary.Add(Me.nudLoopBKi.Name, Sierra.LP1_IBAL_KI_INDEX)
        ControlDictionary.Add(Me.nudLoopBKp.Name, Sierra.LP1_IBAL_KP)
    End Sub

    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cboLoopADetectionDuration.SelectedIndexChanged, cboLoopABlackTime.SelectedIndexChanged, _
    cboLoopBDetectionDuration.SelectedIndexChanged, cboLoopBBlackTime.SelectedIndexChanged
        Dim cbo As ComboBox
        Dim errorString As String = ""
        If FormLoaded Then
            cbo = DirectCast(sender, ComboBox)
            ' An index of -1 flags the box through ErrorProvider1; the next timer tick then marks
            ' its tab red and disables Write until a valid item is chosen.
            If cbo.SelectedIndex = -1 Then
                errorString = "Select a valid item"
            Else
                errorString = ""
            End If
            SetError(cbo, errorString)
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nudLoopAOffsetPh_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles nudLoopAOffsetPh2.ValueChanged, nudLoopAOffsetPh3.ValueChanged, nudLoopAOffsetPh4.ValueChanged, nudLoopAOffsetPh5.ValueChanged, _
    nudLoopAOffsetPh6.ValueChanged, nudLoopAOffsetPh7.ValueChanged, nudLoopAOffsetPh8.ValueChanged

        If FormLoaded Then
            ' Phase 1 is not edited: it takes the negative of the other offsets so all phases sum
            ' to zero. Example: Ph2 = 1.5 and Ph3 = -0.5 with the rest 0 gives Ph1 = -1. Hidden
            ' phases were set to 0 by RefreshForm, so they do not affect the sum.
            txtLoopAOffsetPh1.Text = (-(nudLoopAOffsetPh2.Value + nudLoopAOffsetPh3.Value + nudLoopAOffsetPh4.Value + _
            nudLoopAOffsetPh5.Value + nudLoopAOffsetPh6.Value + nudLoopAOffsetPh7.Value + nudLoopAOffsetPh8.Value)).ToString
            btnWrite.Text = "Write to device*"
        End If

    End Sub

    Private Sub nudLoopANewFsw_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudLoopANewFsw.ValueChanged
        ' The registers are read from the selected device before the FormLoaded test; a zero in
        ' either skips the divisions below.
        Dim OFifteenKhz As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_OSRATE)
        Dim NPH As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_NPH_MAX)
        If FormLoaded And OFifteenKhz <> 0 And NPH <> 0 Then
            ' Actual frequency = 50000 / (NPH × (OSRATE − offset)), rounded. Example: NPH 4,
            ' OSRATE 25 and offset −2 give 50000/108 ≈ 463, while offset 2 gives 50000/92 ≈ 543.
            ' When the offset equals OSRATE the denominator would be zero, so the text is left
            ' unchanged.
            If OFifteenKhz <> nudLoopANewFsw.Value Then txtLoopANewFswActual.Text = CStr(Math.Round(50000 / (NPH * (OFifteenKhz - nudLoopANewFsw.Value))))
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nudloopbOffsetPh_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles nudLoopBOffsetPh2.ValueChanged, nudLoopBOffsetPh3.ValueChanged, nudLoopBOffsetPh4.ValueChanged
        If FormLoaded Then
            ' Same zero-sum rule as loop A, over loop B's three editable phases.
            txtLoopBOffsetPh1.Text = (-(nudLoopBOffsetPh2.Value + nudLoopBOffsetPh3.Value + nudLoopBOffsetPh4.Value)).ToString
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nudloopBNewFsw_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudLoopBNewFsw.ValueChanged
        Dim OFifteenKhz As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_OSRATE)
        Dim NPH As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX)
        If FormLoaded And OFifteenKhz <> 0 And NPH <> 0 Then
            ' Same formula as loop A, using the LP1 phase count and rate registers.
            If OFifteenKhz <> nudLoopBNewFsw.Value Then txtLoopBNewFswActual.Text = CStr(Math.Round(50000 / (NPH * (OFifteenKhz - nudLoopBNewFsw.Value))))
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Only marks unsaved changes; threshold and gain adjust feed no derived field on this form.
    ''' </summary>
    Private Sub nudLoopAThreshold_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles nudLoopAThreshold.ValueChanged, nudLoopAThreshold.ValueChanged, nudLoopAIsenGainAdjust.ValueChanged, nudLoopAIsenGainAdjust.ValueChanged
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nudLoopA_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles nudLoopAKi.ValueChanged, nudLoopAKp.ValueChanged, nudLoopBKi.ValueChanged, nudLoopBKp.ValueChanged, _
    nudLoopAThreshold.ValueChanged, nudLoopANewFsw.ValueChanged, nudLoopAIsenGainAdjust.ValueChanged, _
    nudLoopAOffsetPh8.ValueChanged, nudLoopAOffsetPh7.ValueChanged, nudLoopAOffsetPh6.ValueChanged, nudLoopAOffsetPh5.ValueChanged, _
    nudLoopAOffsetPh4.ValueChanged, nudLoopAOffsetPh3.ValueChanged, nudLoopAOffsetPh2.ValueChanged, _
    nudLoopBThreshold.ValueChanged, nudLoopBNewFsw.ValueChanged, nudLoopBIsenGainAdjust.ValueChanged, _
    nudLoopBOffsetPh4.ValueChanged, nudLoopBOffsetPh3.ValueChanged, nudLoopBOffsetPh2.ValueChanged
        ' Every listed loop A and loop B value change recomputes loop A's Z1 and bandwidth and
        ' marks the form dirty. This handler has no FormLoaded guard, so it also runs while
        ' RefreshForm sets values; loop B's Ki and Kp changes also reach nudLoopB_ValueChanged.
        UpdateLoopAZ1()
        UpdateLoopABW()
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub UpdateLoopAZ1()
        Dim NPH As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_NPH_MAX)
        Dim OFifteenKhz As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_OSRATE)
        Dim Fsw As Integer = SierraFsw(NPH, OFifteenKhz)
        Dim Kp As Integer = CInt(nudLoopAKp.Value)
        ' Z1 = Ki/262143 × Fsw / (2π × Kp/16385 × 16), where 16385 is 2^14+1 and 16 is 2^4; each /
        ' is a floating-point division. Example: Ki 262143 and Kp 16385 reduce it to Fsw/(32π),
        ' about 4.974 for Fsw 500. A Kp of 0 makes the denominator zero and yields an infinite or
        ' NaN result rather than an exception.
        Dim Z1 As Single = CInt(nudLoopAKi.Value) / 262143 * Fsw / (2 * Math.PI * (Kp / CInt(2 ^ 14 + 1)) * 2 ^ 4)
        txtLoopAZ1.Text = Format(Z1, "0.000")
    End Sub

    Private Sub UpdateLoopABW()
        ' Tclk is the register value scaled by 3.3; a zero register falls back to 3.3 so the
        ' bandwidth formula never divides by zero.
        Dim TClk As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_L_DIV_TCLK) * 3.3
        Dim Kp As Integer = CInt(nudLoopAKp.Value)
        Dim KiIndex As Integer = CInt(nudLoopAKi.Value)
        Dim BW As Single
        If TClk = 0 Then
            TClk = 3.3
        End If
        ' BW = Kp/16385 × 12 / (2π × Tclk) × 10^6. Example: Kp 16385 and a register value of 1
        ' (Tclk 3.3) give 12/20.735 × 10^6 ≈ 578745. Ki does not enter this formula.
        BW = Kp / CInt(2 ^ 14 + 1) * 12 / (2 * Math.PI * TClk) * 10 ^ 6
        txtLoopABW.Text = Format(BW, "0.000")
    End Sub

    Private Sub nudLoopB_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles nudLoopBKi.ValueChanged, nudLoopBKp.ValueChanged
        ' Loop B's Z1 and BW use the LP1 registers and loop B's Kp and Ki with the same formulas
        ' as loop A.
        UpdateLoopBZ1()
        UpdateLoopBBW()
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub UpdateLoopBZ1()
        Dim NPH As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX)
        Dim OFifteenKhz As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_OSRATE)
        Dim Fsw As Integer = SierraFsw(NPH, OFifteenKhz)
        Dim Kp As Integer = CInt(nudLoopBKp.Value)
        Dim Z1 As Single = CInt(nudLoopBKi.Value) / 262143 * Fsw / (2 * Math.PI * (Kp / CInt(2 ^ 14 + 1)) * 2 ^ 4)
        txtLoopBZ1.Text = Format(Z1, "0.000")
    End Sub

    Private Sub UpdateLoopBBW()
        Dim TClk As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_L_DIV_TCLK) * 3.3
        Dim Kp As Integer = CInt(nudLoopBKp.Value)
        Dim KiIndex As Integer = CInt(nudLoopBKi.Value)
        Dim BW As Single
        If TClk = 0 Then
            TClk = 3.3
        End If
        BW = Kp / CInt(2 ^ 14 + 1) * 12 / (2 * Math.PI * TClk) * 10 ^ 6
        txtLoopBBW.Text = Format(BW, "0.000")
    End Sub

    Private Sub nud_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles nudLoopAKp.Leave, _
        nudLoopAKi.Leave, _
        nudLoopANewFsw.Leave, _
        nudLoopAThreshold.Leave, _
        nudLoopAIsenGainAdjust.Leave, _
        nudLoopAOffsetPh2.Leave, _
        nudLoopAOffsetPh3.Leave, _
        nudLoopAOffsetPh4.Leave, _
        nudLoopAOffsetPh5.Leave, _
        nudLoopAOffsetPh6.Leave, _
        nudLoopAOffsetPh7.Leave, _
        nudLoopAOffsetPh8.Leave, _
        nudLoopBOffsetPh2.Leave, _
        nudLoopBOffsetPh3.Leave, _
        nudLoopBOffsetPh4.Leave, _
        nudLoopBKp.Leave, _
        nudLoopBKi.Leave, _
        nudLoopBNewFsw.Leave, _
        nudLoopBThreshold.Leave, _
        nudLoopBIsenGainAdjust.Leave
        Dim nud As NumericUpDown = DirectCast(sender, NumericUpDown)
        ' Item(1) is the edit box inside the NumericUpDown. If the user empties it and leaves, the
        ' text is refilled from Value. DecimalPlaces 4 gives format "0.0000" and 0 gives "0.".
        If nud.Controls.Item(1).Text = "" Then
            nud.Controls.Item(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"c))
        End If
    End Sub

    ''' <summary>
    ''' Full reload: re-syncs the selected group and device, updates the caption, adds or removes
    ''' the loop B tab, and fills every mapped control from the cached registers. It then recomputes
    ''' derived fields and phase visibility, which come last because they read the control values
    ''' just set.
    ''' </summary>
    Private Sub RefreshForm()
        Dim NPH As Integer
        Dim NPH2 As Integer
        Dim OFifteenKhz As Integer
        Dim OFifteenKhz2 As Integer

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        NPH = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_NPH_MAX)
        NPH2 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX)

        If GlobalVariables.Use8BitAddress Then
            Me.Text = "Current Balance - 0x" + Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, CChar("0"))
        Else
            Me.Text = "Current Balance - 0x" + Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, CChar("0"))
        End If

        ' A loop B phase count below 2 removes the loop B tab. The Count checks make removal and
        ' re-insertion happen only once, and Insert at 1 puts the tab back after loop A. A removed
        ' page is not visited by the fill loop, CheckErrors or UpdateRegisters, so loop B
        ' registers are not written for a single-loop device.
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX) < 2 Then
            ' hide tabLoopB if single loop
            If tbcTopLevel.TabPages.Count = 2 Then
                tbcTopLevel.TabPages.Remove(tabLoopB)
            End If
        Else
            If tbcTopLevel.TabPages.Count = 1 Then
                tbcTopLevel.TabPages.Insert(1, tabLoopB)
            End If
        End If
        ' Populate all form Controls
        For Each tbpTabPage As TabPage In tbcTopLevel.TabPages
            For Each controlItem As Control In tbpTabPage.Controls
                RefreshForm(controlItem)
            Next
        Next

        ' Recomputed after the fill so Z1 and BW reflect the Kp and Ki values just read; loop B's
        ' are computed even when its tab is removed.
        UpdateLoopAZ1()
        UpdateLoopABW()
        UpdateLoopBZ1()
        UpdateLoopBBW()

        OFifteenKhz = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_OSRATE)
        If OFifteenKhz <> 0 And NPH <> 0 Then
            ' Base frequency = 50000 / (NPH × OSRATE), rounded. Example: NPH 4 and OSRATE 25 give
            ' 500. A zero in either leaves both loop A frequency fields as they were.
            txtLoopABaseFsw.Text = CStr(Math.Round(50000 / (NPH * OFifteenKhz)))
            If OFifteenKhz <> nudLoopANewFsw.Value Then txtLoopANewFswActual.Text = CStr(Math.Round(50000 / (NPH * (OFifteenKhz - nudLoopANewFsw.Value))))
        End If

        OFifteenKhz2 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_OSRATE)
        If OFifteenKhz2 <> 0 And NPH2 <> 0 Then
            txtLoopBBaseFsw.Text = CStr(Math.Round(50000 / (NPH2 * OFifteenKhz2)))
            If OFifteenKhz2 <> nudLoopBNewFsw.Value Then txtLoopBNewFswActual.Text = CStr(Math.Round(50000 / (NPH2 * (OFifteenKhz2 - nudLoopBNewFsw.Value))))
        End If

        ' Offset phase N is shown only when the phase count is at least N. Hidden phases are
        ' forced to 0, so the phase 1 sum ignores them and a later write stores 0 for them.
        ' Example: NPH 4 shows phases 2 to 4 and zeroes 5 to 8.
        If NPH < 2 Then
            nudLoopAOffsetPh2.Visible = False
            lblLoopAPh2.Visible = False
            lblLoopAPercent2.Visible = False
            nudLoopAOffsetPh2.Value = 0
        Else
            nudLoopAOffsetPh2.Visible = True
            lblLoopAPh2.Visible = True
            lblLoopAPercent2.Visible = True
        End If

        If NPH < 3 Then
            nudLoopAOffsetPh3.Visible = False
            lblLoopAPh3.Visible = False
            lblLoopAPercent3.Visible = False
            nudLoopAOffsetPh3.Value = 0
        Else
            nudLoopAOffsetPh3.Visible = True
            lblLoopAPh3.Visible = True
            lblLoopAPercent3.Visible = True
        End If

        If NPH < 4 Then
            nudLoopAOffsetPh4.Visible = False
            lblLoopAPh4.Visible = False
            lblLoopAPercent4.Visible = False
            nudLoopAOffsetPh4.Value = 0
        Else
            nudLoopAOffsetPh4.Visible = True
            lblLoopAPh4.Visible = True
            lblLoopAPercent4.Visible = True
        End If

        If NPH < 5 Then
            nudLoopAOffsetPh5.Visible = False
            lblLoopAPh5.Visible = False
            lblLoopAPercent5.Visible = False
            nudLoopAOffsetPh5.Value = 0
        Else
            nudLoopAOffsetPh5.Visible = True
            lblLoopAPh5.Visible = True
            lblLoopAPercent5.Visible = True
        End If

        If NPH < 6 Then
            nudLoopAOffsetPh6.Visible = False
            lblLoopAPh6.Visible = False
            lblLoopAPercent6.Visible = False
            nudLoopAOffsetPh6.Value = 0
        Else
            nudLoopAOffsetPh6.Visible = True
            lblLoopAPh6.Visible = True
            lblLoopAPercent6.Visible = True
        End If

        If NPH < 7 Then
            nudLoopAOffsetPh7.Visible = False
            lblLoopAPh7.Visible = False
            lblLoopAPercent7.Visible = False
            nudLoopAOffsetPh7.Value = 0
        Else
            nudLoopAOffsetPh7.Visible = True
            lblLoopAPh7.Visible = True
            lblLoopAPercent7.Visible = True
        End If

        If NPH < 8 Then
            nudLoopAOffsetPh8.Visible = False
            lblLoopAPh8.Visible = False
            lblLoopAPercent8.Visible = False
            nudLoopAOffsetPh8.Value = 0
        Else
            nudLoopAOffsetPh8.Visible = True
            lblLoopAPh8.Visible = True
            lblLoopAPercent8.Visible = True
        End If

        ' Loop B uses its own phase count, NPH2, for phases 2 to 4.
        If NPH2 < 2 Then
            nudLoopBOffsetPh2.Visible = False
            lblLoopBPh2.Visible = False
            lblLoopBPercent2.Visible = False
            nudLoopBOffsetPh2.Value = 0
        Else
            nudLoopBOffsetPh2.Visible = True
            lblLoopBPh2.Visible = True
            lblLoopBPercent2.Visible = True
        End If

        If NPH2 < 3 Then
            nudLoopBOffsetPh3.Visible = False
            lblLoopBPh3.Visible = False
            lblLoopBPercent3.Visible = False
            nudLoopBOffsetPh3.Value = 0
        Else
            nudLoopBOffsetPh3.Visible = True
            lblLoopBPh3.Visible = True
            lblLoopBPercent3.Visible = True
        End If

        If NPH2 < 4 Then
            nudLoopBOffsetPh4.Visible = False
            lblLoopBPh4.Visible = False
            lblLoopBPercent4.Visible = False
            nudLoopBOffsetPh4.Value = 0
        Else
            nudLoopBOffsetPh4.Visible = True
            lblLoopBPh4.Visible = True
            lblLoopBPercent4.Visible = True
        End If

        ' Computed last, after the hidden phases were zeroed, with the same zero-sum rule as the
        ' change handlers.
        txtLoopAOffsetPh1.Text = (-(nudLoopAOffsetPh2.Value + nudLoopAOffsetPh3.Value + nudLoopAOffsetPh4.Value + _
           nudLoopAOffsetPh5.Value + nudLoopAOffsetPh6.Value + nudLoopAOffsetPh7.Value + nudLoopAOffsetPh8.Value)).ToString

        txtLoopBOffsetPh1.Text = (-(nudLoopBOffsetPh2.Value + nudLoopBOffsetPh3.Value + nudLoopBOffsetPh4.Value)).ToString

    End Sub

    ''' <summary>
    ''' Recursive fill for one control: containers are walked, and each CheckBox, NumericUpDown or
    ''' ComboBox is looked up in ControlDictionary and set from the selected device's cached
    ''' register value. The four frequency registers are read again on every call, even for
    ''' containers and labels.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        ' Populate form controls from registers
        Dim rc As RegisterClass
        Dim cbo As ComboBox
        Dim nud As NumericUpDown
        Dim temp As Integer

        Dim OFifteenKhz As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_OSRATE)
        Dim NPH As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_NPH_MAX)

        Dim OFifteenKhz2 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_OSRATE)
        Dim NPH2 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX)

        Dim c As System.Type = controlItem.GetType()

        Dim subControl As Control

        If c Is GetType(TabControl) Then
            For Each tbpTabPage As TabPage In DirectCast(controlItem, TabControl).TabPages
                For Each subControl In tbpTabPage.Controls
                    RefreshForm(subControl)
                Next
            Next
        ElseIf c Is GetType(GroupBox) Then
            For Each subControl In DirectCast(controlItem, GroupBox).Controls
                RefreshForm(subControl)
            Next
        ElseIf c Is GetType(CheckBox) Then
            rc = ControlDictionary.Item(controlItem.Name)
            DirectCast(controlItem, CheckBox).Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc))
        ElseIf c Is GetType(NumericUpDown) Then
            rc = ControlDictionary.Item(controlItem.Name)
            nud = DirectCast(controlItem, NumericUpDown)
            ' Limits and step come from the register definition and are set before the value; the
            ' two frequency-offset boxes replace them with -7 to 7 in steps of 1.
            nud.Minimum = CDec(rc.Min)
            nud.Maximum = CDec(rc.Max)
            nud.Increment = CDec(rc.Delta)
            Try
                Select Case controlItem.Name
                    Case nudLoopANewFsw.Name  'put the register value into the nud with sign off setting
                        temp = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc)       'read the value
                        ' Decodes the offset field: raw values 8 and above become 8 − raw, so raw
                        ' 10 shows as −2, raw 15 as −7, and raw 8 as 0. UpdateRegisters applies 8
                        ' − value to negatives, so −2 is written back as 10.
                        If temp >= 8 Then temp = 8 - temp   'the value read is >=8, therefore, a negative number
                        nud.Minimum = -7
                        nud.Maximum = 7
                        nud.Increment = 1
                        SetValue(nud, CSng(temp))
                        If OFifteenKhz <> 0 And NPH <> 0 Then
                            If OFifteenKhz <> nudLoopANewFsw.Value Then txtLoopANewFswActual.Text = CStr(Math.Round(50000 / (NPH * (OFifteenKhz - nudLoopANewFsw.Value))))
                        End If
                    Case nudLoopBNewFsw.Name   'put the register value into the nud with sign off setting
                        temp = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc)       'read the value
                        If temp >= 8 Then temp = 8 - temp   'the value read is >=8, therefore, a negative number
                        nud.Minimum = -7
                        nud.Maximum = 7
                        nud.Increment = 1
                        SetValue(nud, CSng(temp))
                        If OFifteenKhz2 <> 0 And NPH2 <> 0 Then
                            If OFifteenKhz2 <> nudLoopBNewFsw.Value Then txtLoopBNewFswActual.Text = CStr(Math.Round(50000 / (NPH2 * (OFifteenKhz2 - nudLoopBNewFsw.Value))))
                        End If
                    Case Else
                        ' Signed registers are first converted from their raw bit length with
                        ' UInt2Int and then scaled, so shown value = raw × Delta + Offset.
                        ' Example: Delta 0.5, Offset 0 and raw 3 show 1.5.
                        If rc.Signed Then
                            SetValue(nud, (UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc), rc.Length) * rc.Delta) + rc.Offset)
                        Else
                            SetValue(nud, (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc) * rc.Delta) + rc.Offset)
                        End If
                End Select
            Catch ex As Exception
                ' Any exception from the reads or SetValue inside this Try shows the message
                ' below; the dictionary lookup above is outside the Try.
                MsgBox("Please go to Phase and Frequency design tool to set Fsw")
            End Try
        ElseIf c Is GetType(ComboBox) Then
            rc = ControlDictionary.Item(controlItem.Name)
            cbo = DirectCast(controlItem, ComboBox)
            Dim errorString As String = ""
            temp = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc)
            Try
                Select Case controlItem.Name
                    Case cboLoopABlackTime.Name, cboLoopBBlackTime.Name
                        ' Blank-time boxes are offset by one: raw 0 has no item and is flagged,
                        ' and raw 3 selects index 2. UpdateRegisters writes index + 1 back.
                        If temp = 0 Then
                            cbo.SelectedIndex = -1
                            errorString = "Select a valid item"
                        Else
                            cbo.SelectedIndex = temp - 1
                            errorString = ""
                        End If
                    Case Else
                        ' Other boxes use the raw value as the index; a value beyond the item list
                        ' throws, and the Catch below clears the selection and flags the box.
                        cbo.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc)
                End Select
            Catch exc As Exception
                cbo.SelectedIndex = -1
                errorString = "Select a valid item"
            End Try
            SetError(cbo, errorString)
        ElseIf c Is GetType(TextBox) Then
            ' Text boxes hold values that RefreshForm and the change handlers compute, so none is
            ' read from a register here.
            Select Case controlItem.Name
                Case txtLoopAOffsetPh1.Name, txtLoopBOffsetPh1.Name, txtLoopABaseFsw.Name, txtLoopBBaseFsw.Name, txtLoopANewFswActual.Name, txtLoopBNewFswActual.Name, txtLoopAZ1.Name
                    ' do nothing
                Case txtLoopABW.Name
                    ' do nothing
                Case txtLoopBZ1.Name
                    ' do nothing
                Case txtLoopBBW.Name
                    ' do nothing
            End Select

        End If
        ' Runs after every control, container or not, clearing the unsaved-changes asterisk; a
        ' later value-change handler may add it back.
        btnWrite.Text = "Write to device"

    End Sub

    ''' <summary>
    ''' Builds the write list by walking the tab pages currently in the tab control, writes it,
    ''' reads the same list back on success and reports the outcome on the write button. A result of
    ''' 0 is success, -1 shows the USB message, and any other value shows the I2C interruption
    ''' message.
    ''' </summary>
    Private Sub UpdateRegisters()

        'Objective: write changed registers, read back all registers, then update GUI elements
        Dim done As Integer
        ' Create a Command List object for the read function to return its data to.
        Dim commandList As New List(Of RegisterClass)

        ' Find every register that corresponds to the Controls on the TabPages
        For Each page As TabPage In tbcTopLevel.TabPages
            For Each controlItem As Control In page.Controls
                UpdateRegisters(controlItem, commandList)
            Next
        Next

        ' Write the registers based on the contents of the commandList
        done = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        ' If the write went satisfactorily, read back the registers we just wrote to update the I2C Bytes in each register and all related bits.
        If done = 0 Then
            ' The read-back runs only after a successful write and refreshes the same
            ' RegisterClass entries, so the values read back become the cached ones that
            ' RefreshForm shows after the notification.
            done = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        End If

        ' Update the GUI to take care of any changes that may have taken place in read back.
        If done = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf done = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

    End Sub


    ''' <summary>
    ''' Inverse of RefreshForm for one control: converts each mapped control's value to a raw
    ''' register value, stores it with UpdateRegisterValue and adds its register to commandList in
    ''' traversal order.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))


        Dim rc As RegisterClass
        Dim chk As CheckBox
        Dim cbo As ComboBox
        Dim nud As NumericUpDown

        Dim c As System.Type = controlItem.GetType()
        Dim subControl As Control
        If c Is GetType(TabControl) Then
            For Each tbpTabPage As TabPage In DirectCast(controlItem, TabControl).TabPages
                For Each subControl In tbpTabPage.Controls
                    UpdateRegisters(subControl, commandList)
                Next
            Next
        ElseIf c Is GetType(GroupBox) Then
            For Each subControl In DirectCast(controlItem, GroupBox).Controls
                UpdateRegisters(subControl, commandList)
            Next
        ElseIf c Is GetType(CheckBox) Then
            Dim name As String
            name = controlItem.Name
            rc = ControlDictionary.Item(controlItem.Name)
            commandList.Add(rc)
            chk = DirectCast(controlItem, CheckBox)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, Bln2Int(chk.Checked))
        ElseIf c Is GetType(NumericUpDown) Then
            rc = ControlDictionary.Item(controlItem.Name)
            commandList.Add(rc)
            nud = DirectCast(controlItem, NumericUpDown)
            Select Case controlItem.Name
                Case nudLoopANewFsw.Name, nudLoopBNewFsw.Name   ' the value is signed number but no sign off
                    Dim newFsw As Integer
                    ' Encodes the −7 to 7 offset: negatives become 8 − value, so −2 is stored as
                    ' 10; zero and positives are stored as they are.
                    If nud.Value < 0 Then
                        newFsw = CInt(8 - nud.Value)
                    Else
                        newFsw = CInt(nud.Value)
                    End If
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, newFsw)
                Case Else
                    ' Reverses the display scaling: raw = (value − Offset) / Delta, rounded by
                    ' CInt with banker's rounding. Example: 1.5 with Delta 0.5 gives 3. Negative
                    ' results pass through Int2UInt with the register length before storing.
                    Dim val As Integer = CInt((CSng(nud.Value) - rc.Offset) / rc.Delta)
                    If val < 0 Then
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, Int2UInt(val, rc.Length))
                    Else
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, val)
                    End If
            End Select
        ElseIf c Is GetType(ComboBox) Then
            rc = ControlDictionary.Item(controlItem.Name)
            cbo = DirectCast(controlItem, ComboBox)
            Select Case controlItem.Name
                Case cboLoopABlackTime.Name, cboLoopBBlackTime.Name
                    ' Blank time stores index + 1 to match the decoding in RefreshForm, so no
                    ' selection (-1) stores 0.
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, cbo.SelectedIndex + 1)
                Case Else
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, cbo.SelectedIndex)
            End Select
            commandList.Add(rc)
        End If
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        LaunchHelpFile(SierraHelpDocuments.CurrentBalance)
    End Sub

End Class
