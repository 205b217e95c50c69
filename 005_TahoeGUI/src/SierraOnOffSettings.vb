' Shows and edits the on/off register fields of the device picked in the main window: shutdown on
' fault, configuration delay, and for each loop the soft-start rate, Hi-Z versus programmed
' shutdown, enable polarity, turn-on and turn-off delays and VR ready options. ControlDictionary
' maps control names to register descriptors. RefreshForm walks the tab pages recursively and
' loads each control from GetRegisterValue. UpdateRegisters walks the same tree, stores each
' control through UpdateRegisterValue, then writes the collected list and reads it back. A
' self-restarting timer re-checks the selected device, link state and ErrorProvider1 errors,
' enabling controls and colouring tab captions. BuildControlDictionary must run before any
' refresh, and change handlers do nothing until FormLoaded is set.
Imports TahoeGUI.SierraRegisterModule
Imports System.ComponentModel
Public Class SierraOnOffSettings
    ''' <summary>
    ''' Keys are control Name strings and values are register descriptors. Both radio buttons of a
    ''' loop share one HIZ_SHUTDOWN_EN register, and each loop's rate-option combo and rate-index
    ''' NumericUpDown share one SS_RATE register. Every radio, check box, NumericUpDown and combo on
    ''' the tab pages needs an entry, because the lookups here use the indexer, which throws
    ''' KeyNotFoundException for a missing name.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' Set only at the end of Load. Until then the change handlers skip their work, so the control
    ''' values assigned during the first refresh neither raise warnings nor add the asterisk to
    ''' btnWrite.
    ''' </summary>
    Private FormLoaded As Boolean = False
    ''' <summary>
    ''' Bound with WithEvents to the shared main form, so its PropertyChanged notifications reach
    ''' RegisterUpdate_Event. That includes the notification this form raises itself after a write.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    ''' <summary>
    ''' Local copies of the global group and device selection. RefreshForm and every timer tick
    ''' update them, and every register read and write below uses them, so a refresh must come
    ''' before any register access for a newly chosen device.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0
    Private lstTabAPages As New List(Of TabPage)
    Private lstTabBPages As New List(Of TabPage)

    ''' <summary>
    ''' Only the "Sierra" notification reloads the form. After btnWrite_Click raises it, the freshly
    ''' written values are re-read through this path.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "Sierra" Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' The form is hidden rather than closed, so it reloads each time it becomes visible. The
    ''' FormLoaded check holds the refresh back until Load has built the dictionary.
    ''' </summary>
    Private Sub SierraOnOffSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible And FormLoaded Then
            RefreshForm()
        End If
    End Sub

    Private Sub SierraOnOffSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both providers get padding and right-middle alignment on every control, nested ones
        ' included. Both walks start from ErrorProvider1's container.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)
        ' Owner-drawn tabs let TabControl_DrawItem colour each caption by selection and error
        ' state.
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed
        ' The order matters. The dictionary must exist before RefreshForm looks controls up by
        ' name, the timer starts only after the first load, and FormLoaded is set last so handlers
        ' fired by that load return early.
        BuildControlDictionary()
        RefreshForm()
        tmrErrorProvider.Start()
        FormLoaded = True
    End Sub

    ''' <summary>
    ''' Adds the Windows WS_EX_COMPOSITED extended style, which paints the window and its children
    ''' double-buffered. This reduces flicker while many controls change at once during a refresh.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Const WS_EX_COMPOSITED As Integer = &H2000000
            Dim myCp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            myCp.ExStyle = myCp.ExStyle Or WS_EX_COMPOSITED
            Return myCp
        End Get
    End Property

    ''' <summary>
    ''' Any close other than Windows shutdown, an Application.Exit call or the owner closing is
    ''' cancelled. The form is hidden in every case, so the same instance and its dictionary are
    ''' reused the next time it is shown.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' The notification raised after the write returns through RegisterUpdate_Event and triggers
    ''' RefreshForm, which reloads the controls and removes the asterisk from the button text.
    ''' </summary>
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        UpdateRegisters()
        frmMain.NotifyPropertyChanged("Sierra")
    End Sub
    ''' <summary>
    ''' Reloads from the stored register values, which discards unsaved edits. It also clears any
    ''' earlier write-failure icon and the pending-changes asterisk.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub
    ''' <summary>
    ''' A selected tab is drawn bold in blue and the others regular in black. A Tag above zero, set
    ''' to 1 by CheckErrors when the page holds an ErrorProvider1 error, turns the caption red
    ''' whether or not it is selected.
    ''' </summary>
    Private Sub TabControl_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem
        Dim tabC As TabControl = DirectCast(sender, TabControl)
        Dim g As Graphics = e.Graphics
        Dim tFont As Font = tabC.Font
        Dim sBrush As SolidBrush = New SolidBrush(Color.Black)
        Dim sRect As RectangleF = tabC.GetTabRect(e.Index)

        If tabC.SelectedIndex = e.Index Then
            ' A new Font is created in both branches, so the Dispose at the end frees only this
            ' copy and never the tab control's own Font.
            tFont = New Font(tFont, FontStyle.Bold)
            sBrush.Color = Color.Blue
        Else
            tFont = New Font(tFont, FontStyle.Regular)
        End If

        If tabC.TabPages(e.Index).Tag > 0 Then
            sBrush.Color = Color.Red
        End If

        Dim sFormat As New StringFormat
        sFormat.Alignment = StringAlignment.Center
        sFormat.LineAlignment = StringAlignment.Center

        g.DrawString(tabC.TabPages(e.Index).Text, tFont, sBrush, sRect, sFormat)
        sFormat.Dispose()
        sBrush.Dispose()
        tFont.Dispose()
    End Sub
    ''' <summary>
    ''' The timer is stopped on entry and restarted at the end, so a slow pass cannot overlap the
    ''' next tick. The title shows the device address in hex, padded to two digits. In 8-bit mode
    ''' the 7-bit address is doubled: address 0x30 becomes "0x60", and address 5 unpadded "5" shows
    ''' as "0x05".
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        tmrErrorProvider.Stop()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then
            If GlobalVariables.Use8BitAddress = True Then
                Me.Text = "On/Off Settings - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "On/Off Settings - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        CheckWarnings()

        ' With no device selected, every top-level control is disabled, and disabling a container
        ' disables its children. Both buttons then carry a warning that explains why.
        If SelectedDeviceIndex = -1 Then
            For Each c As Control In Controls
                c.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        Else
            ' An ErrorProvider1 error anywhere on the tabs leaves everything enabled except
            ' btnWrite, so the user can fix values or discard them with Refresh.
            If CheckErrors() Then
                For Each c As Control In Controls
                    c.Enabled = True
                Next
                btnWrite.Enabled = False 'Disable write button, but allow refresh
                SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
                btnRefresh.Enabled = True
                SetWarning(btnRefresh, Nothing)
            Else
                ' In online mode, a device whose i2cOK is 0 has both Write and Refresh disabled,
                ' since neither can reach the board. Offline, or with i2cOK non-zero, everything
                ' is enabled and both warnings are cleared.
                If GlobalVariables.OnLineMode And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
                    For Each c As Control In Controls
                        c.Enabled = True
                    Next
                    btnWrite.Enabled = False
                    SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
                    btnRefresh.Enabled = False
                    SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
                Else
                    For Each c As Control In Controls
                        c.Enabled = True
                    Next
                    SetWarning(btnWrite, Nothing)
                    SetWarning(btnRefresh, Nothing)
                End If
            End If
        End If
        ' Forces the tab headers to repaint so that the Tags just recomputed by CheckErrors show
        ' as red or normal captions.
        tbcTopLevel.Refresh()
        tmrErrorProvider.Start()
    End Sub

    'Error checking routine
    Private Function CheckErrors() As Boolean
        ' Resets every top-level tab's Tag to 0 and re-marks it 1 when any control beneath it has
        ' an ErrorProvider1 error. It returns True if any such error exists on any page.
        ' WarningProvider messages never count as errors. A hidden Loop B page is not in TabPages,
        ' so its controls are not checked.
        Dim X As TabPage
        Dim formError As Boolean = False
        Dim tabError As Boolean = False
        For Each X In tbcTopLevel.TabPages
            X.Tag = 0
            For Each C As Control In X.Controls
                CheckErrors(C, formError, tabError)
                If tabError Then
                    X.Tag = 1
                End If
                ' The flag is cleared after each child, but a Tag already set to 1 stays set, so
                ' one faulty child is enough to mark the page.
                tabError = False
            Next
        Next
        Return formError
    End Function

    ''' <summary>
    ''' Select Case on GetType matches exact types only. Only a TabControl or GroupBox is descended
    ''' into, and any other container, or a subclass of these, is treated as a leaf whose children
    ''' are never checked. A nested tab page gets its own Tag and passes its error up to the
    ''' caller's tabError. The same matching rule applies to the RefreshForm and UpdateRegisters
    ''' overloads.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Select Case controlItem.GetType()
            Case GetType(TabControl)
                Dim tb As TabControl
                tb = controlItem
                For Each X As TabPage In tb.TabPages
                    Dim internalTabError As Boolean = False
                    X.Tag = 0
                    For Each c As Control In X.Controls
                        CheckErrors(c, formError, internalTabError)
                    Next
                    If internalTabError Then
                        X.Tag = 1
                        tabError = True
                    End If
                Next
            Case GetType(GroupBox)
                Dim gb As GroupBox
                gb = controlItem
                For Each ctrl As Control In gb.Controls
                    CheckErrors(ctrl, formError, tabError)
                Next
            Case Else
                If (ErrorProvider1.GetError(controlItem)).Length > 0 Then
                    tabError = True
                    formError = True
                End If
        End Select
    End Sub

    Private Sub CheckWarnings()

    End Sub

    ''' <summary>
    ''' Recursive, so controls inside group boxes and nested tab pages also get 5 pixels of padding
    ''' with the icon at the middle right.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As System.Windows.Forms.Control.ControlCollection)
        'recursively changes padding of all items in list
        For Each X As Control In controls
            Provider.SetIconPadding(X, 5)
            Provider.SetIconAlignment(X, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, X.Controls)
        Next
    End Sub

    ''' <summary>
    ''' Collects every non-empty error text under the given controls, depth first, appending parent
    ''' before children to the caller's list.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As System.Windows.Forms.Control.ControlCollection, ByVal errors As List(Of String))
        Dim sErr As String
        For Each X As Control In controls
            sErr = provider.GetError(X)
            If sErr.Length > 0 Then
                errors.Add(sErr)
            End If
            ErrorProviderErrorsList(provider, X.Controls, errors)
        Next
    End Sub

    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub

    ''' <summary>
    ''' Warnings go to a separate provider, so they show an icon without blocking btnWrite. Passing
    ''' Nothing or an empty string clears the icon.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(sender, warningString)
    End Sub

    ''' <summary>
    ''' Dictionary.Add throws on a duplicate key, so this must run only once per form instance; Load
    ''' is its only caller. Loop B has no VR ready entries. The two radio buttons of each loop are
    ''' read and written with opposite sense in the RefreshForm and UpdateRegisters overloads.
    ''' </summary>
    Private Sub BuildControlDictionary()
        ControlDictionary.Add(cboVRShutdownOnFault.Name, Sierra.MODE_SHUTDOWN_FAULT)
        ControlDictionary.Add(nudConfigDelay.Name, Sierra.CONFIG_DELAY)

        ControlDictionary.Add(cboLoopARateOption.Name, Sierra.LP0_SS_RATE)
        ControlDictionary.Add(radLoopAHiZShutdown.Name, Sierra.LP0_HIZ_SHUTDOWN_EN)
        ControlDictionary.Add(radLoopAProgrammedShutdown.Name, Sierra.LP0_HIZ_SHUTDOWN_EN)
        ControlDictionary.Add(chkLoopAOutenActiveHi.Name, Sierra.LP0_VR_EN_FLIP)
        ControlDictionary.Add(nudLoopATurnOnDelay.Name, Sierra.LP0_TON_DELAY)
        ControlDictionary.Add(nudLoopAStartUpShutdownRateIndex.Name, Sierra.LP0_SS_RATE)
        ControlDictionary.Add(nudLoopATurnOffDelay.Name, Sierra.LP0_TOFF_DELAY)
        ControlDictionary.Add(cboLoopAStartupRate.Name, Sierra.LP0_SS_SR_SLOW_SEL)
        ControlDictionary.Add(cboLoopAVRReadyAssertAt.Name, Sierra.VR_RDY_MODE_SEL)
        ControlDictionary.Add(cboLoopAVRReadyAssertFor.Name, Sierra.VR_RDY_OUT_SEL)

        ControlDictionary.Add(cboLoopBRateOption.Name, Sierra.LP1_SS_RATE)
        ControlDictionary.Add(radLoopBHiZShutdown.Name, Sierra.LP1_HIZ_SHUTDOWN_EN)
        ControlDictionary.Add(radLoopBProgrammedShutdown.Name, Sierra.LP1_HIZ_SHUTDOWN_EN)
        ControlDictionary.Add(chkLoopBOutenActiveHi.Name, Sierra.LP1_VR_EN_FLIP)
        ControlDictionary.Add(nudLoopBTurnOnDelay.Name, Sierra.LP1_TON_DELAY)
        ControlDictionary.Add(nudLoopBTurnOffDelay.Name, Sierra.LP1_TOFF_DELAY)
        ControlDictionary.Add(nudLoopBStartUpShutdownRateIndex.Name, Sierra.LP1_SS_RATE)
        ControlDictionary.Add(cboLoopBStartupRate.Name, Sierra.LP1_SS_SR_SLOW_SEL)
    End Sub

    ''' <summary>
    ''' The protocol IDs and pad selections are read on every call, before the FormLoaded check. The
    ''' VR ready "at" warnings are: index 0 while either loop's PROT_ID is 5, or index 1 while
    ''' either is 4 or 7. For the "for" combo, index 1 warns when GP0 pad select is 5 or the GP1 or
    ''' alert pad select is 3. Rate and startup-rate changes recompute the shown rate text.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoopARateOption.SelectedIndexChanged, cboLoopAStartupRate.SelectedIndexChanged, cboVRShutdownOnFault.SelectedIndexChanged, cboLoopAVRReadyAssertAt.SelectedIndexChanged, cboLoopAVRReadyAssertFor.SelectedIndexChanged, cboLoopBRateOption.SelectedIndexChanged, cboLoopBStartupRate.SelectedIndexChanged
        Dim cbo As ComboBox
        Dim sError As String = ""
        Dim LA_PROT_ID As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_PROT_ID)
        Dim LB_PROT_ID As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_PROT_ID)
        Dim GPO_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.GP0_PAD_SEL)
        Dim GP1_PAD_SEL_VAL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.GP1_PAD_SEL)
        Dim PIN_ALERT_PAD_SEL_VAL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PIN_ALERT_PAD_SEL)
        If FormLoaded Then
            cbo = sender
            Select Case cbo.Name
                Case cboLoopAVRReadyAssertAt.Name
                    If (LA_PROT_ID = 5 Or LB_PROT_ID = 5) And cbo.SelectedIndex = 0 Then
                        SetWarning(cbo, "You should select ""Beginning of Soft Start"" for IMVP8 application")
                    ElseIf (LA_PROT_ID = 4 Or LA_PROT_ID = 7 Or LB_PROT_ID = 4 Or LB_PROT_ID = 7) And cbo.SelectedIndex = 1 Then
                        SetWarning(cbo, "You should select ""After Soft Start""  for VR13 application")
                    Else
                        SetWarning(cbo, "")
                    End If
                Case cboLoopAVRReadyAssertFor.Name
                    If (GPO_PAD_SEL = 5 Or GP1_PAD_SEL_VAL = 3 Or PIN_ALERT_PAD_SEL_VAL = 3) And cbo.SelectedIndex = 1 Then
                        SetWarning(cbo, "There is another VR_READY pin for non-Loop A. Please double check which pin will be used for non-Loop A VR_READY")
                    Else
                        SetWarning(cbo, "")
                    End If
                Case cboLoopAStartupRate.Name
                    Action_1_1()
                Case cboLoopBStartupRate.Name
                    Action_2_1()
                Case cboLoopARateOption.Name
                    Action_1_6()
                Case cboLoopBRateOption.Name
                    Action_2_6()
            End Select
            ' SelectedIndex -1 records an ErrorProvider1 error, which the next timer tick turns
            ' into a red tab and a disabled btnWrite.
            If cbo.SelectedIndex = -1 Then
                sError = "Select a valid item"
            Else
                sError = ""
            End If
            SetError(cbo, sError)
            ' The trailing asterisk marks unwritten edits. RefreshForm and btnRefresh_Click remove
            ' it.
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the derived text beside the changed NumericUpDown from its current value.
    ''' nudConfigDelay has no derived text and only marks the form as changed.
    ''' </summary>
    Private Sub nud_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopAStartUpShutdownRateIndex.ValueChanged, nudLoopATurnOnDelay.ValueChanged, nudLoopATurnOffDelay.ValueChanged, nudLoopBStartUpShutdownRateIndex.ValueChanged, nudLoopBTurnOnDelay.ValueChanged, nudLoopBTurnOffDelay.ValueChanged, nudConfigDelay.ValueChanged
        If FormLoaded Then
            Dim nud As NumericUpDown
            nud = sender
            Select Case nud.Name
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
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nud_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopAStartUpShutdownRateIndex.Leave, nudLoopATurnOnDelay.Leave, nudLoopATurnOffDelay.Leave, nudConfigDelay.Leave, nudLoopBStartUpShutdownRateIndex.Leave, nudLoopBTurnOnDelay.Leave, nudLoopBTurnOffDelay.Leave
        Dim nud As NumericUpDown
        nud = sender
        ' Child index 1 of a NumericUpDown is its inner text box. If the user leaves it empty, the
        ' text is rebuilt from Value so the box never stays blank. With DecimalPlaces 2 the
        ' pattern is "0.".PadRight(4, "0") = "0.00".
        If nud.Controls.Item(1).Text = "" Then
            nud.Controls.Item(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"))
        End If
    End Sub


    'OUTEN active high
    Private Sub chkLoopAOutenActiveHi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoopAOutenActiveHi.CheckedChanged, chkLoopBOutenActiveHi.CheckedChanged
        ' Only marks the form as changed. The box is written inverted in UpdateRegisters, so
        ' checked stores 0.
        btnWrite.Text = "Write to device*"
    End Sub

    'Radio button selection change
    Private Sub rad_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radLoopAHiZShutdown.CheckedChanged, radLoopBHiZShutdown.CheckedChanged, radLoopAProgrammedShutdown.CheckedChanged, radLoopBProgrammedShutdown.CheckedChanged
        ' Only marks the form as changed. Both radios of a pair write the same register in
        ' UpdateRegisters.
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' Loads every control for the selected device. The steps run in this order: title, Loop B tab,
    ''' rate options and their visibility, the shutdown and configuration delay fields, enable-pin
    ''' text, startup-rate combos, then the recursive walk of the tabs. FormLoaded is already True
    ''' on later calls, so the assignments here fire the change handlers, which add warnings and the
    ''' asterisk; the last line removes the asterisk again.
    ''' </summary>
    Private Sub RefreshForm()
        ' set local form variables
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        Dim LA_SS_RATE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_SS_RATE)
        Dim LB_SS_RATE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_SS_RATE)

        If GlobalVariables.Use8BitAddress = True Then
            Me.Text = "On/Off Settings - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
        Else
            Me.Text = "On/Off Settings - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        End If


        ' A Loop B NPH_MAX of 0 removes the Loop B tab. Otherwise it is put back at index 1, after
        ' Loop A. The count checks keep the page from being removed or inserted twice. While
        ' removed, its controls are neither refreshed nor written.
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX) = 0 Then
            If tbcTopLevel.TabPages.Count = 2 Then
                tbcTopLevel.TabPages.Remove(tabLoopB)
            End If
        ElseIf tbcTopLevel.TabPages.Count = 1 Then
            tbcTopLevel.TabPages.Insert(1, tabLoopB)
        End If

        ' An SS_RATE of 0 maps to option 0, and any non-zero rate to option 1. The explicit
        ' Action_1_6 call below is still needed because the change handler returns early during
        ' Load and does not fire when the index is unchanged.
        If LA_SS_RATE = 0 Then
            cboLoopARateOption.SelectedIndex = 0
        Else
            cboLoopARateOption.SelectedIndex = 1
        End If

        Action_1_6()

        If LB_SS_RATE = 0 Then
            cboLoopBRateOption.SelectedIndex = 0
        Else
            cboLoopBRateOption.SelectedIndex = 1
        End If

        Action_2_6()

        ' The register value is used directly as the combo index. A value outside the item range
        ' makes the SelectedIndex setter throw, and the combo is then cleared and flagged.
        Dim cControl As RegisterClass = ControlDictionary.Item("cboVRShutdownOnFault")
        With cboVRShutdownOnFault
            Try
                .SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cControl)
            Catch ex As Exception
                .SelectedIndex = -1
                SetError(cboVRShutdownOnFault, "Select a valid item")
            End Try
        End With

        ' The shown value is raw * Delta + Offset. For example, raw 3 with Delta 0.5 and Offset 1
        ' shows 2.5, and UpdateRegisters reverses this. DecimalPlaces follows Delta so such
        ' fractional steps display correctly.
        cControl = ControlDictionary.Item("nudConfigDelay")
        With nudConfigDelay
            .Minimum = cControl.Min
            .Maximum = cControl.Max
            .Increment = cControl.Delta
            .DecimalPlaces = NumberOfDecimalPlaces(cControl.Delta)
            SetValue(nudConfigDelay, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cControl) * cControl.Delta + cControl.Offset)
        End With

        ' Fills the read-only text that shows which pin enables each loop, derived from the enable
        ' and pad-select registers.
        Action_1_2()
        Action_2_2()
        ' Out-of-range stored values leave the startup-rate combos empty with an error, rather
        ' than ending the refresh.
        Try
            cboLoopAStartupRate.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_SS_SR_SLOW_SEL)
        Catch ex As Exception
            cboLoopAStartupRate.SelectedIndex = -1
            SetError(cboLoopAStartupRate, "Select a valid item")
        End Try

        Try
            cboLoopBStartupRate.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_SS_SR_SLOW_SEL)
        Catch ex As Exception
            cboLoopBStartupRate.SelectedIndex = -1
            SetError(cboLoopBStartupRate, "Select a valid item")
        End Try

        ' The four delay registers go to ReadRegisterList just before the walk below reads them
        ' through GetRegisterValue. The return code is not checked here.
        Dim ListConfigCommands As List(Of RegisterClass) = New List(Of RegisterClass)
        ListConfigCommands.Add(Sierra.LP0_TON_DELAY)
        ListConfigCommands.Add(Sierra.LP0_TOFF_DELAY)

        ListConfigCommands.Add(Sierra.LP1_TON_DELAY)
        ListConfigCommands.Add(Sierra.LP1_TOFF_DELAY)
        ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, ListConfigCommands)

        ' Only the direct children of each visible top-level page are passed in. Deeper controls
        ' are reached by the recursion in the overload.
        For Each X As TabPage In tbcTopLevel.TabPages
            For Each controlItem As Control In X.Controls
                RefreshForm(controlItem)
            Next
        Next
        ' Removes the asterisk that the handlers fired above added, so a freshly loaded form shows
        ' no pending changes.
        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' The whole body is inside one Try with an empty Catch. Any failure for a control, such as a
    ''' name missing from ControlDictionary or an out-of-range index, silently ends that control's
    ''' refresh. Each recursive call has its own Try, so sibling controls still load.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)

        Try

            Dim cControl As RegisterClass
            Dim nud As NumericUpDown
            Dim rb As RadioButton
            Dim cbo As ComboBox
            Select Case controlItem.GetType()
                Case GetType(TabControl)
                    Dim tb As TabControl
                    tb = controlItem
                    For Each X As TabPage In tb.TabPages
                        For Each c As Control In X.Controls
                            RefreshForm(c)
                        Next
                    Next
                Case GetType(GroupBox)
                    Dim gb As GroupBox
                    gb = controlItem
                    For Each ctrl As Control In gb.Controls
                        RefreshForm(ctrl)
                    Next

                Case GetType(RadioButton)
                    cControl = ControlDictionary.Item(controlItem.Name)
                    rb = controlItem
                    ' The Hi-Z radio is checked when the shared register converts to True, and the
                    ' programmed-shutdown radio when it converts to False. This keeps exactly one
                    ' radio of the pair checked.
                    If ((controlItem.Name = radLoopAHiZShutdown.Name) Or (controlItem.Name = radLoopBHiZShutdown.Name)) Then
                        rb.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cControl))
                    Else
                        rb.Checked = Not Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cControl))
                    End If

                Case GetType(CheckBox)
                    cControl = ControlDictionary.Item(controlItem.Name)
                    ' Inverted: the box is checked when the register converts to False, matching
                    ' the Not used when writing.
                    CType(controlItem, CheckBox).Checked = Not Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cControl))

                Case GetType(NumericUpDown)
                    cControl = ControlDictionary.Item(controlItem.Name)
                    nud = controlItem
                    ' Generic limits come first. The maximum is the largest raw field value times
                    ' Delta: a 5-bit field with Delta 1 gives (2^5 - 1) * 1 = 31. The named cases
                    ' below then override these limits for specific controls.
                    nud.Minimum = cControl.Min
                    nud.Maximum = (2 ^ cControl.Length - 1) * cControl.Delta
                    nud.Increment = cControl.Delta
                    SetValue(nud, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cControl))
                    Select Case controlItem.Name
                        Case nudLoopAStartUpShutdownRateIndex.Name
                            ' With the fixed-rate option 1, an index of 0 is not allowed. Raising
                            ' Minimum to 1 also lifts a Value of 0 up to 1.
                            If cboLoopARateOption.SelectedIndex = 1 Then
                                nudLoopAStartUpShutdownRateIndex.Minimum = 1
                            End If
                            Action_1_1()
                        Case nudLoopATurnOnDelay.Name
                            Dim LA_TON_DELAY As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cControl)
                            ' A stored turn-on delay of 0 is shown as 1, with a warning on the
                            ' text box asking the user to write the corrected value. The control's
                            ' Minimum of 1 would reject 0 anyway.
                            If LA_TON_DELAY = 0 Then
                                LA_TON_DELAY = 1
                                SetWarning(txtLoopATurnOnDelay, "This register was set to 0 outside this design tool. Please press the Write button to update the register.")
                            Else
                                SetWarning(txtLoopATurnOnDelay, "")
                            End If

                            nud.Minimum = 1
                            nud.Increment = 1
                            nud.Maximum = 31
                            SetValue(nud, LA_TON_DELAY)
                            Action_1_3()
                        Case nudLoopATurnOffDelay.Name
                            ' The turn-off delay keeps the register's own Minimum, so 0 remains
                            ' valid here, unlike the turn-on delay.
                            Dim LA_TOFF_DELAY As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cControl)
                            nud.Increment = 1
                            nud.Maximum = 31
                            SetValue(nud, LA_TOFF_DELAY)
                            Action_1_4()
                        ' For Loop B, this branch calls Action_2_1, which recomputes the rate text
                        ' from the stored register.
                        Case nudLoopBStartUpShutdownRateIndex.Name
                            If cboLoopBRateOption.SelectedIndex = 1 Then
                                nudLoopBStartUpShutdownRateIndex.Minimum = 1
                            End If
                            Action_2_1()
                        Case nudLoopBTurnOnDelay.Name
                            Dim LB_TON_DELAY As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cControl)
                            If LB_TON_DELAY = 0 Then
                                LB_TON_DELAY = 1
                                SetWarning(txtLoopBTurnOnDelay, "This register was set to 0 outside this design tool. Please press the Write button to update the register.")
                            Else
                                SetWarning(txtLoopBTurnOnDelay, "")
                            End If

                            nud.Minimum = 1
                            nud.Maximum = 31
                            nud.Increment = 1
                            SetValue(nud, LB_TON_DELAY)
                            Action_2_3()
                        Case nudLoopBTurnOffDelay.Name
                            Dim LB_TOFF_DELAY As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cControl)
                            nud.Increment = 1
                            nud.Maximum = 31
                            SetValue(nud, LB_TOFF_DELAY)
                            Action_2_4()
                        ' The remaining NumericUpDowns use scaled units, raw * Delta + Offset.
                        ' Signed fields first pass through UInt2Int with the field length before
                        ' scaling.
                        Case Else
                            cControl = ControlDictionary.Item(controlItem.Name)
                            nud = controlItem
                            nud.Minimum = cControl.Min
                            nud.Maximum = cControl.Max
                            nud.Increment = cControl.Delta
                            nud.DecimalPlaces = NumberOfDecimalPlaces(cControl.Delta)
                            If cControl.Signed Then
                                SetValue(nud, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cControl), cControl.Length) * cControl.Delta + cControl.Offset)
                            Else
                                SetValue(nud, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cControl) * cControl.Delta + cControl.Offset)
                            End If
                    End Select
                Case GetType(ComboBox)
                    ' These five registers are read for every combo visited, though only the two
                    ' VR ready cases use them. The warning rules match cbo_SelectedIndexChanged.
                    Dim LA_PROT_ID As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_PROT_ID)
                    Dim LB_PROT_ID As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_PROT_ID)
                    Dim GPO_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.GP0_PAD_SEL)
                    Dim GP1_PAD_SEL_VAL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.GP1_PAD_SEL)
                    Dim PIN_ALERT_PAD_SEL_VAL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PIN_ALERT_PAD_SEL)
                    Select Case controlItem.Name
                        Case cboLoopAVRReadyAssertAt.Name
                            cbo = controlItem
                            cControl = ControlDictionary.Item(controlItem.Name)
                            cbo.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cControl)
                            If (LA_PROT_ID = 5 Or LB_PROT_ID = 5) And cbo.SelectedIndex = 0 Then
                                SetWarning(cbo, "You should select ""Beginning of Soft Start"" for IMVP8 application")
                            ElseIf (LA_PROT_ID = 4 Or LA_PROT_ID = 7 Or LB_PROT_ID = 4 Or LB_PROT_ID = 7) And cbo.SelectedIndex = 1 Then
                                SetWarning(cbo, "You should select ""After Soft Start""  for VR13 application")
                            Else
                                SetWarning(cbo, "")
                            End If
                        Case cboLoopAVRReadyAssertFor.Name
                            cbo = controlItem
                            cControl = ControlDictionary.Item(controlItem.Name)
                            cbo.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cControl)
                            If (GPO_PAD_SEL = 5 Or GP1_PAD_SEL_VAL = 3 Or PIN_ALERT_PAD_SEL_VAL = 3) And cbo.SelectedIndex = 1 Then
                                SetWarning(cbo, "There is another VR_READY pin for non-Loop A. Please double check which pin will be used for non-Loop A VR_READY")
                            Else
                                SetWarning(cbo, "")
                            End If
                        ' The rate-option combos were already set from SS_RATE earlier in
                        ' RefreshForm, so they are skipped here.
                        Case cboLoopARateOption.Name, cboLoopBRateOption.Name
                        ' The startup-rate combo's index was set earlier in RefreshForm, so here
                        ' only the derived rate text is recomputed.
                        Case cboLoopAStartupRate.Name
                            Action_1_1()
                        Case cboLoopBStartupRate.Name
                            Action_2_1()
                        ' Any other combo takes its index straight from its register. A failure
                        ' clears it and records an error.
                        Case Else
                            Try
                                cbo = controlItem
                                cControl = ControlDictionary.Item(controlItem.Name)
                                cbo.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cControl)
                            Catch ex As Exception
                                cbo.SelectedIndex = -1
                                SetError(cbo, "Select a valid item")
                            End Try
                    End Select
                Case GetType(TextBox)
                    ' nothing yet
            End Select
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Stores every field into the register model, then writes the collected list and reads it
    ''' back. The rate index is written only when option 1 is chosen; option 0 writes SS_RATE = 0.
    ''' The configuration delay is converted with CInt((value - Offset) / Delta), so 2.5 with Offset
    ''' 1 and Delta 0.5 gives 3. CInt rounds halves to even.
    ''' </summary>
    Private Sub UpdateRegisters()
        Dim varValue As Integer
        Dim lstCommands As List(Of RegisterClass) = New List(Of RegisterClass)

        'Form level common settings
        Dim cControl As RegisterClass = ControlDictionary("cboVRShutdownOnFault")
        lstCommands.Add(cControl)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cControl, cboVRShutdownOnFault.SelectedIndex)

        cControl = ControlDictionary("nudConfigDelay")
        lstCommands.Add(cControl)
        varValue = CInt((CSng(nudConfigDelay.Value) - cControl.Offset) / cControl.Delta)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cControl, varValue)

        If cboLoopARateOption.SelectedIndex = 0 Then
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_SS_RATE, 0)
        Else
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_SS_RATE, nudLoopAStartUpShutdownRateIndex.Value)
        End If
        lstCommands.Add(Sierra.LP0_SS_RATE)

        If cboLoopBRateOption.SelectedIndex = 0 Then
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_SS_RATE, 0)
        Else
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_SS_RATE, nudLoopBStartUpShutdownRateIndex.Value)
        End If
        lstCommands.Add(Sierra.LP1_SS_RATE)

        ' Appends each field on the visible pages. The rate-index NumericUpDowns add their SS_RATE
        ' a second time but store nothing, so the values set above are the ones sent.
        For Each X As TabPage In tbcTopLevel.TabPages
            For Each C As Control In X.Controls
                UpdateRegisters(C, lstCommands)
            Next
        Next


        ' The read-back happens only after a successful write. A code of 0 clears the icon, -1
        ' points to the USB connection, and any other code from either step is reported as an I2C
        ' interruption.
        Dim returnCode As Integer = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, lstCommands)

        If returnCode = 0 Then
            returnCode = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, lstCommands)
        End If
        If returnCode = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf returnCode = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub

    ''' <summary>
    ''' Every radio, check box and NumericUpDown is added to commandList, and so are the combos
    ''' except the two rate-option combos. A control missing from ControlDictionary throws here,
    ''' since there is no Try. A combo left at -1 would be stored as -1, but its error normally
    ''' keeps btnWrite disabled.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim cControl As RegisterClass
        Dim rb As RadioButton
        Dim cb As CheckBox
        Dim nud As NumericUpDown
        Dim cbo As ComboBox
        Dim varValue As Integer

        Select Case controlItem.GetType()
            Case GetType(TabControl)
                Dim tb As TabControl
                tb = controlItem
                For Each X As TabPage In tb.TabPages
                    For Each c As Control In X.Controls
                        UpdateRegisters(c, commandList)
                    Next
                Next
            Case GetType(GroupBox)
                Dim gb As GroupBox
                gb = controlItem
                For Each ctrl As Control In gb.Controls
                    UpdateRegisters(ctrl, commandList)
                Next

            Case GetType(RadioButton)
                cControl = ControlDictionary(controlItem.Name)
                commandList.Add(cControl)
                rb = controlItem
                ' Both radios of a pair write the same register. Hi-Z stores its own Checked and
                ' the other radio stores Not Checked, so because exactly one is checked they agree
                ' on the value.
                If ((controlItem.Name = radLoopAHiZShutdown.Name) Or (controlItem.Name = radLoopBHiZShutdown.Name)) Then
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cControl, Bln2Int(rb.Checked))
                Else
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cControl, Bln2Int(Not rb.Checked))
                End If

            Case GetType(CheckBox)
                cControl = ControlDictionary(controlItem.Name)
                commandList.Add(cControl)
                cb = controlItem
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cControl, Bln2Int(Not cb.Checked))

            Case GetType(NumericUpDown)

                cControl = ControlDictionary(controlItem.Name)
                commandList.Add(cControl)
                nud = controlItem
                Select Case controlItem.Name
                    ' The rate index was already written in UpdateRegisters, which ties it to the
                    ' rate-option choice, so nothing is written here.
                    Case nudLoopAStartUpShutdownRateIndex.Name, nudLoopBStartUpShutdownRateIndex.Name
                    Case nudLoopATurnOnDelay.Name, nudLoopATurnOffDelay.Name, nudLoopBTurnOnDelay.Name, nudLoopBTurnOffDelay.Name
                        'Raw values
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cControl, nud.Value)
                    Case Else
                        ' Reverses the display scaling. A negative raw result is turned into its
                        ' unsigned field form through Int2UInt with the field length before it is
                        ' stored.
                        varValue = CInt((CSng(nud.Value) - cControl.Offset) / cControl.Delta)
                        If varValue < 0 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cControl, Int2UInt(varValue, cControl.Length))
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cControl, varValue)
                        End If
                End Select
            Case GetType(ComboBox)
                cControl = ControlDictionary(controlItem.Name)
                cbo = controlItem
                Select Case controlItem.Name
                    Case cboLoopARateOption.Name, cboLoopBRateOption.Name

                    Case Else
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cControl, cbo.SelectedIndex)
                        commandList.Add(cControl)
                End Select
            Case GetType(TextBox)
                ' nothing yet

        End Select

    End Sub

    ''' <summary>
    ''' Derives the Loop A rate text from the stored registers, not from the NumericUpDown. With a
    ''' non-zero SS_RATE, the value is divided by 2^index for combo indexes 0 to 6: SS_RATE 12 at
    ''' index 2 shows 3.000. Any other index leaves the text unchanged. With SS_RATE 0, DVID_SR_FAST
    ''' is divided by 2, 4, 8 or 16 according to the OTP slow-select value: 20 with select 1 shows
    ''' 5.000.
    ''' </summary>
    Private Sub Action_1_1()
        Dim LA_SS_RATE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_SS_RATE)

        If LA_SS_RATE <> 0 Then
            Select Case cboLoopAStartupRate.SelectedIndex
                Case 0
                    txtLoopAStartUpRate.Text = Format(LA_SS_RATE, "0.000")
                Case 1
                    txtLoopAStartUpRate.Text = Format(LA_SS_RATE / 2, "0.000")
                Case 2
                    txtLoopAStartUpRate.Text = Format(LA_SS_RATE / 4, "0.000")
                Case 3
                    txtLoopAStartUpRate.Text = Format(LA_SS_RATE / 8, "0.000")
                Case 4
                    txtLoopAStartUpRate.Text = Format(LA_SS_RATE / 16, "0.000")
                Case 5
                    txtLoopAStartUpRate.Text = Format(LA_SS_RATE / 32, "0.000")
                Case 6
                    txtLoopAStartUpRate.Text = Format(LA_SS_RATE / 64, "0.000")
            End Select
        Else
            Dim LA_DVID_SR_FAST As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_DVID_SR_FAST)
            Select Case GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_SR_SLOW_SEL_OTP)
                Case 0
                    txtLoopAStartUpRate.Text = Format(LA_DVID_SR_FAST / 2, "0.000")
                Case 1
                    txtLoopAStartUpRate.Text = Format(LA_DVID_SR_FAST / 4, "0.000")
                Case 2
                    txtLoopAStartUpRate.Text = Format(LA_DVID_SR_FAST / 8, "0.000")
                Case Else
                    txtLoopAStartUpRate.Text = Format(LA_DVID_SR_FAST / 16, "0.000")
            End Select
        End If
        ' The shutdown rate always mirrors the startup rate.
        txtLoopAShutdownRate.Text = txtLoopAStartUpRate.Text
    End Sub

    ''' <summary>
    ''' Same as Action_1_1 for Loop B's registers and controls. SS_RATE 64 at index 6 shows 1.000,
    ''' and DVID_SR_FAST 24 with OTP select 2 shows 3.000.
    ''' </summary>
    Private Sub Action_2_1()
        Dim LB_SS_RATE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_SS_RATE)

        If LB_SS_RATE <> 0 Then
            Select Case cboLoopBStartupRate.SelectedIndex
                Case 0
                    txtLoopBStartUpRate.Text = Format(LB_SS_RATE, "0.000")
                Case 1
                    txtLoopBStartUpRate.Text = Format(LB_SS_RATE / 2, "0.000")
                Case 2
                    txtLoopBStartUpRate.Text = Format(LB_SS_RATE / 4, "0.000")
                Case 3
                    txtLoopBStartUpRate.Text = Format(LB_SS_RATE / 8, "0.000")
                Case 4
                    txtLoopBStartUpRate.Text = Format(LB_SS_RATE / 16, "0.000")
                Case 5
                    txtLoopBStartUpRate.Text = Format(LB_SS_RATE / 32, "0.000")
                Case 6
                    txtLoopBStartUpRate.Text = Format(LB_SS_RATE / 64, "0.000")
            End Select
        Else
            Dim LB_DVID_SR_FAST As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_DVID_SR_FAST)
            Select Case GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_SR_SLOW_SEL_OTP)
                Case 0
                    txtLoopBStartUpRate.Text = Format(LB_DVID_SR_FAST / 2, "0.000")
                Case 1
                    txtLoopBStartUpRate.Text = Format(LB_DVID_SR_FAST / 4, "0.000")
                Case 2
                    txtLoopBStartUpRate.Text = Format(LB_DVID_SR_FAST / 8, "0.000")
                Case Else
                    txtLoopBStartUpRate.Text = Format(LB_DVID_SR_FAST / 16, "0.000")
            End Select
        End If
        txtLoopBShutdownRate.Text = txtLoopBStartUpRate.Text
    End Sub

    ''' <summary>
    ''' Same divide-by-2^index rule as Action_1_1, but it uses the current NumericUpDown value, so
    ''' the text follows edits before they are written. Index 5 with value 16 shows 0.500.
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
    ''' Loop B counterpart of Action_1_1UG, driven by nud_ValueChanged. Value 8 at index 3 shows
    ''' 1.000.
    ''' </summary>
    Private Sub Action_2_1UG()

        Select Case cboLoopBStartupRate.SelectedIndex
            Case 0
                txtLoopBStartUpRate.Text = Format(nudLoopBStartUpShutdownRateIndex.Value, "0.000")

            Case 1
                txtLoopBStartUpRate.Text = Format(nudLoopBStartUpShutdownRateIndex.Value / 2, "0.000")

            Case 2
                txtLoopBStartUpRate.Text = Format(nudLoopBStartUpShutdownRateIndex.Value / 4, "0.000")

            Case 3
                txtLoopBStartUpRate.Text = Format(nudLoopBStartUpShutdownRateIndex.Value / 8, "0.000")

            Case 4
                txtLoopBStartUpRate.Text = Format(nudLoopBStartUpShutdownRateIndex.Value / 16, "0.000")

            Case 5
                txtLoopBStartUpRate.Text = Format(nudLoopBStartUpShutdownRateIndex.Value / 32, "0.000")

            Case 6
                txtLoopBStartUpRate.Text = Format(nudLoopBStartUpShutdownRateIndex.Value / 64, "0.000")
        End Select

        txtLoopBShutdownRate.Text = txtLoopBStartUpRate.Text
    End Sub

    ''' <summary>
    ''' The first matching condition wins. A Loop A VR_EN_SEL of 0 or 1 means the enable pin
    ''' regardless of the pad selects. Otherwise the pad selects are checked in the order GP0, GP1,
    ''' FAULT2, FAULT1. If none is 1, the text reads "Not Used".
    ''' </summary>
    Private Sub Action_1_2()
        Dim LA_VR_EN_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_VR_EN_SEL)
        Dim GP0_PAD_SEL_VAL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.GP0_PAD_SEL)
        Dim GP1_PAD_SEL_VAL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.GP1_PAD_SEL)
        Dim FAULT1_PAD_SEL_VAL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.FAULT1_PAD_SEL)
        Dim FAULT2_PAD_SEL_VAL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.FAULT2_PAD_SEL)

        If LA_VR_EN_SEL = 0 Or LA_VR_EN_SEL = 1 Then
            txtLoopAUsing.Text = "AVR_EN"
        ElseIf GP0_PAD_SEL_VAL = 1 Then
            txtLoopAUsing.Text = "MP_BVRRDY"
        ElseIf GP1_PAD_SEL_VAL = 1 Then
            txtLoopAUsing.Text = "MP_BVREN"
        ElseIf FAULT2_PAD_SEL_VAL = 1 Then
            txtLoopAUsing.Text = "MP_FAULT2"
        ElseIf FAULT1_PAD_SEL_VAL = 1 Then
            txtLoopAUsing.Text = "MP_FAULT1"
        Else
            txtLoopAUsing.Text = "Not Used"
        End If

    End Sub

    ''' <summary>
    ''' Same priority order as Action_1_2, using Loop B's VR_EN_SEL.
    ''' </summary>
    Private Sub Action_2_2()
        Dim LB_VR_EN_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_VR_EN_SEL)
        Dim GP0_PAD_SEL_VAL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.GP0_PAD_SEL)
        Dim GP1_PAD_SEL_VAL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.GP1_PAD_SEL)
        Dim FAULT1_PAD_SEL_VAL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.FAULT1_PAD_SEL)
        Dim FAULT2_PAD_SEL_VAL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.FAULT2_PAD_SEL)

        If LB_VR_EN_SEL = 0 Or LB_VR_EN_SEL = 1 Then
            txtLoopBUsing.Text = "AVR_EN"
        ElseIf GP0_PAD_SEL_VAL = 1 Then
            txtLoopBUsing.Text = "MP_BVRRDY"
        ElseIf GP1_PAD_SEL_VAL = 1 Then
            txtLoopBUsing.Text = "MP_BVREN"
        ElseIf FAULT2_PAD_SEL_VAL = 1 Then
            txtLoopBUsing.Text = "MP_FAULT2"
        ElseIf FAULT1_PAD_SEL_VAL = 1 Then
            txtLoopBUsing.Text = "MP_FAULT1"
        Else
            txtLoopBUsing.Text = "Not Used"
        End If

    End Sub


    ''' <summary>
    ''' Decodes the 5-bit turn-on delay code. The low two bits are a mantissa and bits 2 to 4 are an
    ''' exponent. Codes above 3 show 0.2 * (4 + m) * 2^(e - 1): code 13 gives m 1, e 3 and 4.0, and
    ''' code 31 gives 89.6. Codes 0 to 3 show 0.2 * m, so 3 shows 0.6.
    ''' </summary>
    Private Sub Action_1_3()
        Dim TONDELAY As Integer = nudLoopATurnOnDelay.Value
        Dim ms As Integer = TONDELAY And 3
        Dim exp As Integer = (TONDELAY \ 4) And 7

        If TONDELAY > 3 Then
            txtLoopATurnOnDelay.Text = Format((0.2 * (4 + ms) * 2 ^ (exp - 1)), "0.0")
        Else
            txtLoopATurnOnDelay.Text = Format((0.2 * ms), "0.0")
        End If

    End Sub
    ''' <summary>
    ''' Same decoding for Loop B. Code 4 gives m 0, e 1 and shows 0.8.
    ''' </summary>
    Private Sub Action_2_3()
        Dim TONDELAY As Integer = nudLoopBTurnOnDelay.Value
        Dim ms As Integer = TONDELAY And 3
        Dim exp As Integer = (TONDELAY \ 4) And 7

        If TONDELAY > 3 Then
            txtLoopBTurnOnDelay.Text = Format((0.2 * (4 + ms) * 2 ^ (exp - 1)), "0.0")
        Else
            txtLoopBTurnOnDelay.Text = Format((0.2 * ms), "0.0")
        End If
    End Sub

    ''' <summary>
    ''' Same decoding for the Loop A turn-off delay. Code 0 shows 0.0, since the turn-off
    ''' NumericUpDown allows zero.
    ''' </summary>
    Private Sub Action_1_4()
        Dim TOFFDELAY As Integer = nudLoopATurnOffDelay.Value
        Dim ms As Integer = TOFFDELAY And 3
        Dim exp As Integer = (TOFFDELAY \ 4) And 7

        If TOFFDELAY > 3 Then
            txtLoopATurnOffDelay.Text = Format((0.2 * (4 + ms) * 2 ^ (exp - 1)), "0.0")
        Else
            txtLoopATurnOffDelay.Text = Format((0.2 * ms), "0.0")
        End If
    End Sub
    ''' <summary>
    ''' Same decoding for the Loop B turn-off delay. Code 22 gives m 2, e 5 and shows 0.2 * 6 * 16 =
    ''' 19.2.
    ''' </summary>
    Private Sub Action_2_4()
        Dim TOFFDELAY As Integer = nudLoopBTurnOffDelay.Value
        Dim ms As Integer = TOFFDELAY And 3
        Dim exp As Integer = (TOFFDELAY \ 4) And 7

        If TOFFDELAY > 3 Then
            txtLoopBTurnOffDelay.Text = Format((0.2 * (4 + ms) * 2 ^ (exp - 1)), "0.0")
        Else
            txtLoopBTurnOffDelay.Text = Format((0.2 * ms), "0.0")
        End If
    End Sub
    ''' <summary>
    ''' Option 0 hides the rate index and startup-rate controls and shows the fixed rate from
    ''' DVID_SR_FAST and the OTP slow select, as in Action_1_1. Minimum is lowered before Value is
    ''' set to 0, because a Value below Minimum would throw. Option 1 shows the controls and raises
    ''' Minimum to 1, which lifts a value of 0 up to 1.
    ''' </summary>
    Private Sub Action_1_6()
        Dim LA_DVID_SR_FAST As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_DVID_SR_FAST)
        Dim LA_SR_SLOW_SEL_OTP As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_SR_SLOW_SEL_OTP)
        If cboLoopARateOption.SelectedIndex = 0 Then
            nudLoopAStartUpShutdownRateIndex.Minimum = 0
            nudLoopAStartUpShutdownRateIndex.Value = 0
            lblLoopAStartUpShutdownRateIndex.Visible = False
            nudLoopAStartUpShutdownRateIndex.Visible = False
            lblLoopAStartupRateSelection.Visible = False
            cboLoopAStartupRate.Visible = False

            Select Case LA_SR_SLOW_SEL_OTP
                Case 0
                    txtLoopAStartUpRate.Text = Format(LA_DVID_SR_FAST / 2, "0.000")
                Case 1
                    txtLoopAStartUpRate.Text = Format(LA_DVID_SR_FAST / 4, "0.000")
                Case 2
                    txtLoopAStartUpRate.Text = Format(LA_DVID_SR_FAST / 8, "0.000")
                Case Else
                    txtLoopAStartUpRate.Text = Format(LA_DVID_SR_FAST / 16, "0.000")
            End Select
            txtLoopAShutdownRate.Text = txtLoopAStartUpRate.Text
        Else
            nudLoopAStartUpShutdownRateIndex.Minimum = 1
            lblLoopAStartUpShutdownRateIndex.Visible = True
            nudLoopAStartUpShutdownRateIndex.Visible = True
            lblLoopAStartupRateSelection.Visible = True
            cboLoopAStartupRate.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Loop B counterpart of Action_1_6, with the same ordering of Minimum before Value.
    ''' </summary>
    Private Sub Action_2_6()
        Dim LB_DVID_SR_FAST As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_DVID_SR_FAST)
        Dim LB_SR_SLOW_SEL_OTP As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_SR_SLOW_SEL_OTP)
        If cboLoopBRateOption.SelectedIndex = 0 Then
            nudLoopBStartUpShutdownRateIndex.Minimum = 0
            nudLoopBStartUpShutdownRateIndex.Value = 0
            lblLoopBStartUpShutdownRateIndex.Visible = False
            nudLoopBStartUpShutdownRateIndex.Visible = False
            lblLoopBStartupRateSelection.Visible = False
            cboLoopBStartupRate.Visible = False

            Select Case LB_SR_SLOW_SEL_OTP
                Case 0
                    txtLoopBStartUpRate.Text = Format(LB_DVID_SR_FAST / 2, "0.000")
                Case 1
                    txtLoopBStartUpRate.Text = Format(LB_DVID_SR_FAST / 4, "0.000")
                Case 2
                    txtLoopBStartUpRate.Text = Format(LB_DVID_SR_FAST / 8, "0.000")
                Case Else
                    txtLoopBStartUpRate.Text = Format(LB_DVID_SR_FAST / 16, "0.000")
            End Select
            txtLoopBShutdownRate.Text = txtLoopBStartUpRate.Text
        Else
            nudLoopBStartUpShutdownRateIndex.Minimum = 1
            lblLoopBStartUpShutdownRateIndex.Visible = True
            nudLoopBStartUpShutdownRateIndex.Visible = True
            lblLoopBStartupRateSelection.Visible = True
            cboLoopBStartupRate.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Follows Action_1_6 for the Loop A visibility and rate text, but its Minimum and Value
    ''' changes are applied to nudLoopBStartUpShutdownRateIndex.
    ''' </summary>
    Private Sub Action_1_6UG()
        Dim LA_DVID_SR_FAST As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_DVID_SR_FAST)
        Dim LA_SR_SLOW_SEL_OTP As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_SR_SLOW_SEL_OTP)
        If cboLoopARateOption.SelectedIndex = 0 Then
            nudLoopBStartUpShutdownRateIndex.Minimum = 0
            nudLoopBStartUpShutdownRateIndex.Value = 0
            lblLoopAStartUpShutdownRateIndex.Visible = False
            nudLoopAStartUpShutdownRateIndex.Visible = False
            lblLoopAStartupRateSelection.Visible = False
            cboLoopAStartupRate.Visible = False

            Select Case LA_SR_SLOW_SEL_OTP
                Case 0
                    txtLoopAStartUpRate.Text = Format(LA_DVID_SR_FAST / 2, "0.000")
                Case 1
                    txtLoopAStartUpRate.Text = Format(LA_DVID_SR_FAST / 4, "0.000")
                Case 2
                    txtLoopAStartUpRate.Text = Format(LA_DVID_SR_FAST / 8, "0.000")
                Case Else
                    txtLoopAStartUpRate.Text = Format(LA_DVID_SR_FAST / 16, "0.000")
            End Select
            txtLoopAShutdownRate.Text = txtLoopAStartUpRate.Text
        Else
            nudLoopBStartUpShutdownRateIndex.Minimum = 1
            lblLoopAStartUpShutdownRateIndex.Visible = True
            nudLoopAStartUpShutdownRateIndex.Visible = True
            lblLoopAStartupRateSelection.Visible = True
            cboLoopAStartupRate.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Like Action_2_6, but it leaves the index control's Minimum and Value untouched. With option
    ''' 1 it also refreshes the rate text from the current index value through Action_2_1UG.
    ''' </summary>
    Private Sub Action_2_6UG()
        Dim LB_DVID_SR_FAST As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_DVID_SR_FAST)
        Dim LB_SR_SLOW_SEL_OTP As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_SR_SLOW_SEL_OTP)
        If cboLoopBRateOption.SelectedIndex = 0 Then
            lblLoopBStartUpShutdownRateIndex.Visible = False
            nudLoopBStartUpShutdownRateIndex.Visible = False
            lblLoopBStartupRateSelection.Visible = False
            cboLoopBStartupRate.Visible = False

            Select Case LB_SR_SLOW_SEL_OTP
                Case 0
                    txtLoopBStartUpRate.Text = Format(LB_DVID_SR_FAST / 2, "0.000")
                Case 1
                    txtLoopBStartUpRate.Text = Format(LB_DVID_SR_FAST / 4, "0.000")
                Case 2
                    txtLoopBStartUpRate.Text = Format(LB_DVID_SR_FAST / 8, "0.000")
                Case Else
                    txtLoopBStartUpRate.Text = Format(LB_DVID_SR_FAST / 16, "0.000")
            End Select
            txtLoopBShutdownRate.Text = txtLoopBStartUpRate.Text
        Else
            Action_2_1UG()
            lblLoopBStartUpShutdownRateIndex.Visible = True
            nudLoopBStartUpShutdownRateIndex.Visible = True
            lblLoopBStartupRateSelection.Visible = True
            cboLoopBStartupRate.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Opens the help document for the on/off settings through LaunchHelpFile.
    ''' </summary>
    Private Sub btnHelp_Click(sender As System.Object, e As System.EventArgs) Handles btnHelp.Click
        LaunchHelpFile(SierraHelpDocuments.OnOffSettings)
    End Sub

    ''' <summary>
    ''' Asks the main form to show its PMBus configuration window.
    ''' </summary>
    Private Sub btnPMBus_Click(sender As Object, e As EventArgs) Handles btnPMBus.Click
        frmMain.SierraShowPMBusConfiguration()
    End Sub
End Class
