''' <summary>
''' Window that shows and edits the current-balance loop gains of the selected device. It loads
''' register values into its controls, writes edited values back to the device, and shows derived Z1
''' and bandwidth figures for loop A and, when LP1_NPH_MAX is nonzero, for loop B. Controls are
''' matched to registers by name through ControlDictionary, and RefreshForm, UpdateRegisters and
''' CheckErrors each walk the same tree of tab pages, nested tab controls and group boxes, choosing
''' an action by exact control type. A repeating timer re-reads the global device selection, enables
''' or blocks controls, sets warnings and marks tabs through their Tag, which the owner-drawn tab
''' header paints red. The form is hidden rather than closed, and it reloads when shown again or
''' when a "Tahoe" property change arrives from the main form.
''' </summary>
Public Class TahoeCurrentBalance

    ''' <summary>
    ''' Runs on every property change of the main form, but only the "Tahoe" name reloads the
    ''' controls, so register writes made from this form or another one show up here.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "Tahoe" Then
            RefreshForm()
        End If
    End Sub

    Private Sub TahoeCurrentBalance_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Reloads the device values each time the hidden form is shown again, because its controls
        ' may hold stale values from an earlier device.
        If (Me.Visible = True) And (FormLoaded = True) Then
            RefreshForm()
        End If
    End Sub

    Private Sub TahoeCurrentBalance_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both providers are padded from ErrorProvider1's container, so their icons sit in the
        ' same place on every nested control.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)
        ' Must run before RefreshForm, which looks up each editable control by name and throws
        ' KeyNotFoundException for a name without an entry.
        BuildControlDictionary()
        RefreshForm()
        ' Owner drawing hands header painting to TabControl_DrawItem, which is what lets a tab
        ' turn red.
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed
        tmrErrorProvider.Start()
        ' Set last so that VisibleChanged cannot refresh while Load is still running.
        FormLoaded = True
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' WS_EX_COMPOSITED makes Windows paint the window and its children double-buffered,
            ' which cuts flicker from the timer's repeated enabling and tab repaints.
            cp.ExStyle = cp.ExStyle Or 33554432 'WS_EX_COMPOSITED
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Any close reason other than shutdown, application exit or owner closing, such as the
        ' user clicking the close box, is cancelled.
        If (e.CloseReason <> CloseReason.WindowsShutDown) AndAlso (e.CloseReason <> CloseReason.ApplicationExitCall) AndAlso (e.CloseReason <> CloseReason.FormOwnerClosing) Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        ' Hide runs in every case, so a cancelled close only hides the window and keeps its state
        ' for the next show.
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        ' After the write and read-back, the "Tahoe" notice reaches RegisterUpdate_Event, so this
        ' form and other listeners reload from the stored values.
        UpdateRegisters()
        frmMain.NotifyPropertyChanged("Tahoe")
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Reloading throws away unsaved edits, so the write error icon and the asterisk that marks
        ' edits are cleared as well.
        RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem
        ' code with help from http://www.codeproject.com/KB/tabs/CSTabStrips.aspx
        Dim ObjTabControl As TabControl = CType(sender, TabControl)
        Dim g As Graphics = e.Graphics
        Dim f As Font = ObjTabControl.Font
        Dim ForeBrush As New SolidBrush(Color.Black)
        Dim BackRect As RectangleF = ObjTabControl.GetTabRect(e.Index)
        ' The selected tab is drawn in bold blue and the others in the regular style.
        If ObjTabControl.SelectedIndex = e.Index Then
            f = New Font(f, FontStyle.Bold)
            ForeBrush.Color = Color.Blue
        Else
            f = New Font(f, FontStyle.Regular)
        End If
        ' turn tab text red if there is an error
        If ObjTabControl.TabPages(e.Index).Tag > 0 Then
            ' Red replaces the blue of a selected tab, so an error shows even on the active page.
            ForeBrush.Color = Color.Red
        End If
        Dim sf As StringFormat = New StringFormat()
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        'Draw the tab text
        g.DrawString(ObjTabControl.TabPages(e.Index).Text, f, ForeBrush, BackRect, sf)
        ' Each paint creates its own font, brush and format, and they are disposed here.
        sf.Dispose()
        ForeBrush.Dispose()
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Snapshot of the global selection, taken by the timer and by RefreshForm. Every register read
    ''' and write in this form uses it, so each one addresses the device selected at the last
    ''' snapshot.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0
    Private Sub tmrErrorProvider_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' The timer is stopped while this pass runs and started again at the end, so another tick
        ' cannot re-enter it.
        tmrErrorProvider.Stop()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If SelectedDeviceIndex = -1 Then
            ' The title keeps its last address while no device is selected.
        ElseIf Use8BitAddress Then
            ' In 8-bit mode the stored address is doubled, so 0x40 shows as 0x80, and PadLeft
            ' keeps two hex digits, so 0x5 shows as 0x05.
            Me.Text = "Current Balance - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
        Else
            Me.Text = "Current Balance - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
        End If
        ' no device selected
        If SelectedDeviceIndex = -1 Then
            ' Disabling each top-level control also disables everything it contains.
            For Each TempControl As Control In Me.Controls
                TempControl.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
            ' proper device selected, there are errors
        ElseIf CheckErrors() Then
            For Each TempControl As Control In Me.Controls
                TempControl.Enabled = True
            Next
            ' The controls stay editable so the user can correct the marked values, but writing is
            ' blocked until CheckErrors finds nothing.
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)
            ' proper device selected, no errors
        Else
            ' In online mode an i2cOK of 0 blocks both the write and the refresh, while editing
            ' stays allowed.
            If OnLineMode = True And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
                For Each TempControl As Control In Me.Controls
                    TempControl.Enabled = True
                Next
                btnWrite.Enabled = False
                SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
                btnRefresh.Enabled = False
                SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            Else
                For Each TempControl As Control In Me.Controls
                    TempControl.Enabled = True
                Next
                SetWarning(btnWrite, Nothing)
                SetWarning(btnRefresh, Nothing)
            End If
        End If
        ' Repaints the tab headers so that DrawItem picks up the Tags that CheckErrors just set.
        tbcTopLevel.Refresh()
        tmrErrorProvider.Start()
    End Sub

#Region "Error Providers"
    ''' <summary>
    ''' Resets each top-level tab's Tag to 0 on every pass, so a cleared error stops showing red. It
    ''' sets the Tag to 1 when any control on that tab has an ErrorProvider1 message, and it returns
    ''' True if there is such a message anywhere. WarningProvider messages are not inspected, so
    ''' they never block the write.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim formError As Boolean = False
        Dim tabError As Boolean = False
        For Each TempTab As TabPage In tbcTopLevel.TabPages
            TempTab.Tag = 0
            For Each TempControl As Object In TempTab.Controls
                CheckErrors(TempControl, formError, tabError)
                If tabError Then
                    TempTab.Tag = 1
                End If
                ' tabError is cleared for each control, but once a tab's Tag is 1 it stays 1 for
                ' the rest of this pass.
                tabError = False
            Next
        Next
        Return formError
    End Function
    ''' <summary>
    ''' Controls are matched by exact runtime type, so the children of a subclass of TabControl or
    ''' GroupBox are not inspected.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim ItemType As Type = controlItem.GetType
        If ItemType = GetType(TabControl) Then
            Dim tempTabControl As TabControl = DirectCast(controlItem, TabControl)
            For Each tempTab As TabPage In tempTabControl.TabPages
                Dim thisTabError As Boolean = False
                ' child tab can't be listed in red if parent tab is already red
                tempTab.Tag = 0
                For Each tempControl As Control In tempTab.Controls
                    CheckErrors(tempControl, formError, thisTabError)
                Next
                ' A nested page gets its own Tag, and its error also marks the enclosing tab
                ' through tabError.
                If thisTabError Then
                    tempTab.Tag = 1
                    tabError = True
                End If
            Next
        ElseIf ItemType = GetType(GroupBox) Then
            Dim TempGroupBox As GroupBox = DirectCast(controlItem, GroupBox)
            For Each TempControl As Control In TempGroupBox.Controls
                CheckErrors(TempControl, formError, tabError)
            Next
        Else
            ' Any other control counts as in error when ErrorProvider1 holds a non-empty message
            ' for it.
            If ErrorProvider1.GetError(controlItem).Length > 0 Then
                tabError = True
                formError = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Recurses through all descendants and places each icon 25 pixels to the right of its control.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each ctrl As Control In controls
            Provider.SetIconPadding(ctrl, 25)
            Provider.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctrl.Controls)
        Next ctrl
    End Sub
    ''' <summary>
    ''' Walks the tree depth first and appends each non-empty message to the caller's list.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        Dim error_string As String
        For Each ctrl As Control In controls
            error_string = provider.GetError(ctrl)

            If error_string.Length > 0 Then errors.Add(error_string)

            ErrorProviderErrorsList(provider, ctrl.Controls, errors)

        Next
    End Sub
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(sender, warningString)
    End Sub
#End Region

#Region "Form Refresh"
    ''' <summary>
    ''' Maps a control Name to the register that control edits. Add throws on a repeated key, so
    ''' BuildControlDictionary may run only once per form.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    Private FormLoaded As Boolean = False

    Public WithEvents RegisterUpdate As MainForm = frmMain

    Private Sub BuildControlDictionary()
        ControlDictionary.Add(nudLoopAKp.Name, Tahoe.LP0_IBAL_KP)
        ControlDictionary.Add(nudLoopAKi.Name, Tahoe.LP0_IBAL_KI_INDEX)
        ControlDictionary.Add(nudLoopBKp.Name, Tahoe.LP1_IBAL_KP)
        ControlDictionary.Add(nudLoopBKi.Name, Tahoe.LP1_IBAL_KI_INDEX)
    End Sub

    ''' <summary>
    ''' Z1 and bandwidth are computed from the live control values, so they update before anything
    ''' is written, and the asterisk flags edits not yet written.
    ''' </summary>
    Private Sub nudLoopA_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopAKi.ValueChanged, nudLoopAKp.ValueChanged
        UpdateLoopAZ1()
        UpdateLoopABW()
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub nud_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopAKi.Leave, nudLoopAKp.Leave
        Dim TempSender As NumericUpDown = CType(sender, NumericUpDown)
        ' When the user empties the text part (the second child control) and leaves, it is
        ' refilled from Value with DecimalPlaces digits; for example, 2 places gives the pattern
        ' "0.00", and 3.5 shows as "3.50".
        If TempSender.Controls.Item(1).Text = "" Then
            TempSender.Controls.Item(1).Text = Format(TempSender.Value, "0.".PadRight(TempSender.DecimalPlaces + 2, "0"c))
        End If
    End Sub

    ' Refresh form. Extra variables for design-time
    Private Sub RefreshForm()
        ' Takes its own snapshot of the selection, so it also works before the first timer tick.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If Use8BitAddress Then
            Me.Text = "Current Balance - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
        Else
            Me.Text = "Current Balance - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
        End If
        ' A zero LP1_NPH_MAX removes the loop B page, which tabLoopB keeps while it is detached.
        ' The count checks prevent a second remove or insert, and inserting at index 1 puts the
        ' page back after loop A.
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX) = 0 Then
            If tbcTopLevel.TabPages.Count = 2 Then tbcTopLevel.TabPages.Remove(tabLoopB)
        Else
            If tbcTopLevel.TabPages.Count = 1 Then tbcTopLevel.TabPages.Insert(1, tabLoopB)
        End If
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX) = 0 Then
            If tbcTopLevel.TabPages.Count = 2 Then tbcTopLevel.TabPages.Remove(tabLoopB)
        Else
            If tbcTopLevel.TabPages.Count = 1 Then tbcTopLevel.TabPages.Insert(1, tabLoopB)
        End If
        UpdateLoopAZ1()
        UpdateLoopABW()
        ' Loop B figures are recomputed even when its tab is detached.
        UpdateLoopBZ1()
        UpdateLoopBBW()
        ' Only pages currently in the tab control are reloaded, so a detached loop B page keeps
        ' its earlier values.
        For Each TempTab As TabPage In tbcTopLevel.TabPages
            For Each TempControl As Control In TempTab.Controls
                RefreshForm(TempControl)
            Next
        Next
    End Sub
    ''' <summary>
    ''' Uses the same exact-type walk as CheckErrors; control types not listed are left untouched.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        Dim TempRegister As RegisterClass
        Dim ItemType As Type = controlItem.GetType
        If ItemType = GetType(TabControl) Then
            Dim tempTextControl As TabControl = DirectCast(controlItem, TabControl)
            For Each tempTab As TabPage In tempTextControl.TabPages
                For Each TempControl As Control In tempTab.Controls
                    RefreshForm(TempControl)
                Next
            Next
        ElseIf ItemType = GetType(GroupBox) Then
            Dim TempGroupBox As GroupBox = DirectCast(controlItem, GroupBox)
            For Each TempControl As Control In TempGroupBox.Controls
                RefreshForm(TempControl)
            Next
        ElseIf ItemType = GetType(CheckBox) Then
            Dim TempCheckBox As CheckBox = DirectCast(controlItem, CheckBox)
            TempRegister = ControlDictionary.Item(TempCheckBox.Name)
            TempCheckBox.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TempRegister))
        ElseIf ItemType = GetType(NumericUpDown) Then
            Dim TempNud As NumericUpDown = DirectCast(controlItem, NumericUpDown)
            TempRegister = ControlDictionary.Item(TempNud.Name)
            ' Range and step are set before the value, so the loaded value is judged against this
            ' register's limits. The shown value is raw × Delta + Offset; for example, raw 3 with
            ' Delta 0.5 and Offset 0 gives 1.5, and a signed raw value is first read as Length
            ' bits through UInt2Int.
            TempNud.Minimum = TempRegister.Min
            TempNud.Maximum = TempRegister.Max
            TempNud.Increment = TempRegister.Delta
            If TempRegister.Signed Then
                SetValue(TempNud, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TempRegister), TempRegister.Length) * TempRegister.Delta + TempRegister.Offset)
            Else
                SetValue(TempNud, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TempRegister) * TempRegister.Delta + TempRegister.Offset)
            End If
        ElseIf ItemType = GetType(ComboBox) Then
            Dim TempComboBox As ComboBox = DirectCast(controlItem, ComboBox)
            TempRegister = ControlDictionary.Item(TempComboBox.Name)
            ' A register value outside the item range makes SelectedIndex throw; the exception is
            ' swallowed and the previous selection stays.
            Try
                TempComboBox.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TempRegister)
            Catch ex As Exception
            End Try
        End If
        ' Runs after each control is loaded, so the button text ends up without the edit asterisk
        ' even if loading raised ValueChanged.
        btnWrite.Text = "Write to device"
    End Sub
    ''' <summary>
    ''' Stores each control's value and collects its register, in walk order, from the pages
    ''' currently shown. It writes the whole list and reads it back only if the write returned 0. A
    ''' result of 0 clears the button error, -1 reports a USB problem, and any other code reports an
    ''' I2C interruption.
    ''' </summary>
    Private Sub UpdateRegisters()
        Dim commandList As New List(Of RegisterClass)
        For Each TempTab As TabPage In tbcTopLevel.TabPages
            For Each TempControl As Control In TempTab.Controls
                UpdateRegisters(TempControl, commandList)
            Next
        Next
        Dim returnMessage As Integer
        returnMessage = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        If returnMessage = 0 Then
            returnMessage = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        End If
        If returnMessage = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf returnMessage = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim TempRegister As RegisterClass
        Dim ItemType As Type = controlItem.GetType
        If ItemType = GetType(TabControl) Then
            Dim tempTextControl As TabControl = DirectCast(controlItem, TabControl)
            For Each tempTab As TabPage In tempTextControl.TabPages
                For Each TempControl As Control In tempTab.Controls
                    UpdateRegisters(TempControl, commandList)
                Next
            Next
        ElseIf ItemType = GetType(GroupBox) Then
            Dim TempGroupBox As GroupBox = DirectCast(controlItem, GroupBox)
            For Each TempControl As Control In TempGroupBox.Controls
                UpdateRegisters(TempControl, commandList)
            Next
        ElseIf ItemType = GetType(CheckBox) Then
            Dim name As String = controlItem.Name
            TempRegister = ControlDictionary.Item(controlItem.Name)
            commandList.Add(TempRegister)
            Dim TempCheckBox As CheckBox = DirectCast(controlItem, CheckBox)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TempRegister, Bln2Int(TempCheckBox.Checked))
        ElseIf ItemType = GetType(NumericUpDown) Then
            TempRegister = ControlDictionary.Item(controlItem.Name)
            commandList.Add(TempRegister)
            Dim TempNud As NumericUpDown = DirectCast(controlItem, NumericUpDown)
            ' Reverses the load scaling as (Value − Offset) / Delta, and assigning the result to
            ' Integer rounds half to even; for example, 1.5 with Delta 0.5 gives 3. Negative
            ' results are packed into Length bits through Int2UInt.
            Dim TempValue As Integer = ((Convert.ToSingle(TempNud.Value) - TempRegister.Offset) / TempRegister.Delta)
            If TempValue < 0 Then
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TempRegister, Int2UInt(TempValue, TempRegister.Length))
            Else
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TempRegister, TempValue)
            End If
        ElseIf ItemType = GetType(ComboBox) Then
            TempRegister = ControlDictionary.Item(controlItem.Name)
            commandList.Add(TempRegister)
            Dim TempComboBox As ComboBox = DirectCast(controlItem, ComboBox)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TempRegister, TempComboBox.SelectedIndex)
        End If
    End Sub
    ''' <summary>
    ''' Computes Z1 = ki/262143 × fsw / (2π × (kp/16385) × 16), taking Nph_max and osrate from the
    ''' stored registers and kp and ki from the controls. For example, ki 262143, kp 16385 and fsw
    ''' 500000 give 500000/(32π) ≈ 4973.59. A kp of 0 makes the divisor zero, which gives an
    ''' infinite Single instead of an exception.
    ''' </summary>
    Private Sub UpdateLoopAZ1()
        Dim TempRegister As RegisterClass
        Dim Nph_max As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_NPH_MAX)
        Dim osrate As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_OSRATE)
        Dim fsw As Integer = TahoeFsw(Nph_max, osrate)
        TempRegister = Tahoe.LP0_IBAL_KP
        Dim kp As Integer = Convert.ToInt32(nudLoopAKp.Value)
        TempRegister = Tahoe.LP0_IBAL_KI_INDEX
        Dim ki As Integer = Convert.ToInt32(nudLoopAKi.Value)
        Dim Z1 As Single = ki / 262143 * fsw / (2 * Math.PI * (kp / 16385) * 16)
        txtLoopAZ1.Text = Format(Z1, "0.000")
    End Sub

    ''' <summary>
    ''' Computes BW = kp/16385 × 12 / (2π × osc_per) × 10^6, with osc_per = L_DIV_TCLK × 3.2. For
    ''' example, a register value of 10 and kp 16385 give 12/(2π × 32) × 10^6 ≈ 59683.1, and a
    ''' register value of 0 gives an infinite result.
    ''' </summary>
    Private Sub UpdateLoopABW()
        Dim TempRegister As RegisterClass
        Dim osc_per As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_L_DIV_TCLK) * 3.2
        TempRegister = Tahoe.LP0_IBAL_KP
        Dim kp As Integer = Convert.ToInt32(nudLoopAKp.Value)
        TempRegister = Tahoe.LP0_IBAL_KI_INDEX
        Dim ki As Integer = Convert.ToInt32(nudLoopAKi.Value)
        Dim BW As Single = kp / 16385 * 12 / (2 * Math.PI * osc_per) * 1000000
        txtLoopABW.Text = Format(BW, "0.000")
    End Sub
    ''' <summary>
    ''' Uses the same formula as loop A, taking the LP1 registers and the loop B controls.
    ''' </summary>
    Private Sub UpdateLoopBZ1()
        Dim TempRegister As RegisterClass
        Dim Nph_max As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX)
        Dim osrate As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_OSRATE)
        Dim fsw As Integer = TahoeFsw(Nph_max, osrate)
        TempRegister = Tahoe.LP1_IBAL_KP
        Dim kp As Integer = Convert.ToInt32(nudLoopBKp.Value)
        TempRegister = Tahoe.LP1_IBAL_KI_INDEX
        Dim ki As Integer = Convert.ToInt32(nudLoopBKi.Value)
        Dim Z1 As Single = ki / 262143 * fsw / (2 * Math.PI * (kp / 16385) * 16)
        txtLoopBZ1.Text = Format(Z1, "0.000")
    End Sub

    ''' <summary>
    ''' Uses the same formula as the loop A bandwidth, taking LP1_L_DIV_TCLK and the loop B Kp
    ''' control.
    ''' </summary>
    Private Sub UpdateLoopBBW()
        Dim TempRegister As RegisterClass
        Dim osc_per As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_L_DIV_TCLK) * 3.2
        TempRegister = Tahoe.LP1_IBAL_KP
        Dim kp As Integer = Convert.ToInt32(nudLoopBKp.Value)
        TempRegister = Tahoe.LP1_IBAL_KI_INDEX
        Dim ki As Integer = Convert.ToInt32(nudLoopBKi.Value)
        Dim BW As Single = kp / 16385 * 12 / (2 * Math.PI * osc_per) * 1000000
        txtLoopBBW.Text = Format(BW, "0.000")
    End Sub
    Private Sub nudLoopB_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopBKp.ValueChanged, nudLoopBKi.ValueChanged
        UpdateLoopBZ1()
        UpdateLoopBBW()
        btnWrite.Text = "Write to device*"
    End Sub
#End Region


    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        LaunchHelpFile(TahoeHelpDocuments.CurrentBalance)
    End Sub
End Class
