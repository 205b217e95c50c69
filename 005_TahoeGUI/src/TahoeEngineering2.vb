' Form code for an engineering window that edits a device's register settings across nested tabs
' and blocks writing while any input is invalid. Edits mark the Write button with an asterisk, and
' btnWrite_Click writes the registers and announces the "Tahoe" property name that
' RegisterUpdate_Event listens for. A repeating timer re-reads the selected device, rebuilds the
' title, and walks every tab through the CheckErrors overloads, which tag pages holding errors.
' TabControl_DrawItem reads those tags to colour the labels, and the timer then enables or
' disables the controls and sets warnings on the buttons. Closing is turned into hiding, so the
' same instance is shown again later.
Imports System.ComponentModel
Partial Public Class TahoeEngineering
    Inherits System.Windows.Forms.Form

#Region "RegisterUpdate notification"

    ''' <summary>
    ''' Only the "Tahoe" property name triggers a reload of the form; changes to other property
    ''' names are ignored.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "Tahoe" Then
            RefreshForm()
        End If
    End Sub
#End Region

#Region "Form setup"
    ''' <summary>
    ''' Runs BuildControlDictionary before the first RefreshForm, switches the top tab control to
    ''' owner drawing so TabControl_DrawItem paints its labels, and starts the timer that drives all
    ''' validation from then on.
    ''' </summary>
    Private Sub Tahoe_Power_State_Transition_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-------------------------------
        ' Inializes the form and calls to buildcontrol dictionary
        ' and refreshform
        '-------------------------------
        ' Add image padding to error icons
        Me.setIconPadding(Me.ErrorProvider1, Me.ErrorProvider1.ContainerControl.Controls)
        ' Both providers are padded over the controls of ErrorProvider1's container, so errors and
        ' warnings line up on the same right edge.
        Me.setIconPadding(Me.WarningProvider, Me.ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)
        BuildControlDictionary()
        RefreshForm()
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed
        tmrErrorProvider.Start()

    End Sub
    ''' <summary>
    ''' Reloads every time the hidden form is shown again, so values changed elsewhere while it was
    ''' hidden appear on screen.
    ''' </summary>
    Private Sub TahoeSVID_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then
            RefreshForm()
        End If
    End Sub
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim Params As CreateParams = MyBase.CreateParams
            ' ORs one extra extended-style bit into the parameters the base form supplies, keeping
            ' the bits already set.
            Params.ExStyle = Params.ExStyle Or &H2000000
            Return Params
        End Get
    End Property
    ''' <summary>
    ''' A user close, such as clicking the X, is cancelled and the form is only hidden, so its state
    ''' survives. Shutdown, Application.Exit and owner closing are let through.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        ' This sub will prevent the user form unloading
        If e.CloseReason <> CloseReason.WindowsShutDown And _
            e.CloseReason <> CloseReason.ApplicationExitCall And _
            e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Close window button
        Me.Hide()
    End Sub
    ''' <summary>
    ''' After the write, raises "Tahoe", the same name RegisterUpdate_Event reacts to.
    ''' </summary>
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        UpdateRegisters()
        frmMain.NotifyPropertyChanged("Tahoe")

    End Sub
    ''' <summary>
    ''' Reloading from the device discards pending edits, so the asterisk and any message on the
    ''' Write button are cleared.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"

    End Sub

    Private Sub TabControl_DrawItem(ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.DrawItemEventArgs) _
        Handles tbcTopLevel.DrawItem
        '-------------------------------
        ' Takes care of drawing the tab text on the tab (tab label)
        '-------------------------------
        Dim g As Graphics = e.Graphics
        ' Font and colour are decided per tab: the selected tab is bold blue, the others regular
        ' black, and a tab tagged with an error turns red whatever its selection.
        Dim t As TabControl = DirectCast(sender, TabControl)
        Dim f As Font = t.Font
        Dim b As New SolidBrush(Color.Black)

        Dim rect As RectangleF = t.GetTabRect(e.Index)

        If (t.SelectedIndex = e.Index) Then
            ' A new Font is made in both branches, so the f.Dispose at the end never disposes the
            ' tab control's own Font.
            f = New Font(f, FontStyle.Bold)
            b.Color = Color.Blue
        Else
            f = New Font(f, FontStyle.Regular)
        End If
        '=====================================================
        ' if the tab page is tagged as having an error,
        ' draw it in red
        '=====================================================
        If t.TabPages(e.Index).Tag > 0 Then
            b.Color = Color.Red
        End If
        Dim sf As StringFormat = New StringFormat()
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        g.DrawString(t.TabPages(e.Index).Text, f, b, rect, sf)
        sf.Dispose()
        b.Dispose()
        f.Dispose()
    End Sub
#End Region

#Region "Error functions"

    ''' <summary>
    ''' Timer-driven validation pass that sets the window title, the enabled state of controls and
    ''' the button warnings from the selected device and the errors found.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        '-------------------------------
        ' Checks all controls on the window for errors
        ' errors set by the SetError command of error provider
        ' warnings set by the SetWarning command of warning provider
        '-------------------------------
        Dim Item As Control
        ' The timer is stopped while the pass runs and restarted at the end, so a new tick cannot
        ' begin in the middle of one.
        tmrErrorProvider.Stop()
        Me.SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        Me.SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If SelectedDeviceIndex <> -1 Then
            If GlobalVariables.Use8BitAddress Then
                ' In 8-bit mode the stored address is doubled, e.g. 0x20 shows as "0x40"; PadLeft
                ' keeps two digits, so 5 shows as "05".
                Me.Text = "Engineering - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
            Else
                Me.Text = "Engineering - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
            End If
        End If
        ' This repaint uses the tab tags left by the previous pass, as CheckErrors runs after it.
        tbcTopLevel.Refresh()
        ' With no device selected (-1), every top-level control is disabled and both buttons carry
        ' the same warning.
        If SelectedDeviceIndex = -1 Then
            ' Select a device in the main window before setting any settings
            For Each Item In Me.Controls
                Item.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() Then
            ' Any error in the tabcontrol (or number of child tabcontrols) will
            ' make the tabcontrol tag non-zero. Calling the CheckErrors loop
            ' will update those tags.

            ' If any item contains an error (using the Error provider), then
            ' disable writing to registers.
            For Each Item In Me.Controls
                Item.Enabled = True
            Next
            ' Errors leave the rest of the form editable so they can be corrected, and only
            ' writing is blocked.
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)

        ElseIf (GlobalVariables.OnLineMode And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0) Then
            '=============================================
            ' Disable communication functions when not connected
            '=============================================
            For Each Item In Me.Controls
                Item.Enabled = True
            Next
            ' Online with a failed I2C link, both Write and Refresh are blocked because each needs
            ' the device.
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

        Else
            ' Enable any item that doesn't contain errors
            For Each Item In Me.Controls
                Item.Enabled = True
            Next
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If
        ' Restarting here makes the interval count from the end of this pass.
        tmrErrorProvider.Start()
    End Sub
    ''' <summary>
    ''' Returns True if any control anywhere under the top tab control holds ErrorProvider1 error
    ''' text, and sets each top-level page's Tag to 1 if that page holds one, otherwise 0.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        '--------------------------------------
        ' Checks for errors in the control collection
        '--------------------------------------
        Dim Item As Control
        Dim tabPage As TabPage
        Dim hasError As Boolean = False
        Dim tabError As Boolean = False
        '
        ' Walk through the tab controls in the form and check for errors
        ' assign tag of tabpage if there's an error on that tab
        '
        For Each tabPage In tbcTopLevel.TabPages
            tabPage.Tag = 0
            For Each Item In tabPage.Controls
                Me.CheckErrors(Item, hasError, tabError)
                If tabError Then
                    tabPage.Tag = 1
                End If
                ' The flag is reset after each control, so it reports only that control, while Tag
                ' stays at 1 once any control on the page has set it.
                tabError = False
            Next
        Next
        Return hasError
    End Function
    ''' <summary>
    ''' Recursive worker: formError and tabError are only ever set to True here, never cleared, so
    ''' callers must reset them.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        '=================================================
        ' overload to check for errors occuring within the groupbox
        '=================================================
        Dim myType As Type = controlItem.GetType
        ' The type check is exact, so only plain TabControl and GroupBox are descended. Controls
        ' of any other type, containers included, are checked only for their own error text.
        If myType = GetType(TabControl) Then
            '=============================================
            ' if the child is a tabcontrol, check it for errors
            '=============================================
            Dim tabControlItem As TabControl = CType(controlItem, TabControl)
            ' Each nested page gets its own flag and Tag, and an error there also marks the
            ' enclosing page through tabError.
            For Each tabPage As TabPage In tabControlItem.TabPages
                Dim tabPageError As Boolean = False
                tabPage.Tag = 0
                For Each pageItem As Control In tabPage.Controls
                    CheckErrors(pageItem, formError, tabPageError)
                Next
                If tabPageError Then
                    tabPage.Tag = 1
                    tabError = True
                End If
            Next
        ElseIf myType = GetType(GroupBox) Then
            '=============================================
            ' if the child is a groupbox, check its children for errors
            '=============================================
            Dim grpBox As GroupBox = CType(controlItem, GroupBox)
            For Each item As Control In grpBox.Controls
                CheckErrors(item, formError, tabError)
            Next
        Else
            ' Warnings come from WarningProvider and are not counted, so a warning alone never
            ' blocks writing.
            If ErrorProvider1.GetError(controlItem).Length > 0 Then
                tabError = True
                formError = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shared handler for every combo box. An empty selection (-1) sets the error that CheckErrors
    ''' later finds; any valid pick clears it.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cboLoopAVstart.SelectedIndexChanged, cboLoopAOuvpDisabled.SelectedIndexChanged, _
    cboLoopAVoutLow.SelectedIndexChanged, cboLoopAPfmStartHigh.SelectedIndexChanged, _
    cboLoopAFaultInteg.SelectedIndexChanged, cboLoopAPhaseLocalDrop.SelectedIndexChanged, _
    cboLoopAPhaseLocalAdd.SelectedIndexChanged, cboLoopAPhaseGlobalDrop.SelectedIndexChanged, _
    cboLoopAPhaseGlobalAdd.SelectedIndexChanged, cboLoopBPfmStartHigh.SelectedIndexChanged, _
    cboLoopBFaultInteg.SelectedIndexChanged, cboLoopBPhaseLocalDrop.SelectedIndexChanged, _
    cboLoopBPhaseLocalAdd.SelectedIndexChanged, cboLoopBPhaseGlobalDrop.SelectedIndexChanged, _
    cboLoopBPhaseGlobalAdd.SelectedIndexChanged, cboLoopBVstart.SelectedIndexChanged, _
    cboLoopBOuvpDisabled.SelectedIndexChanged, cboLoopBVoutLow.SelectedIndexChanged, _
    cboTsPulseMode.SelectedIndexChanged, cboFaaultErrorRatio.SelectedIndexChanged, _
    cboCatFault.SelectedIndexChanged, cboShutdownWait.SelectedIndexChanged, _
    cboI2cAddrBaseSelection.SelectedIndexChanged, cboFaultLpfNumFsw.SelectedIndexChanged, _
    cboI2cResync.SelectedIndexChanged, cboI2cWatchdog.SelectedIndexChanged, _
    cboI2cLogicLevel.SelectedIndexChanged, cboXaddr1.SelectedIndexChanged, _
    cboXaddr2.SelectedIndexChanged
        '---------------------------------------
        ' Checks the input into the combo box for correctness
        ' A drop-down list is used to prevent error
        '---------------------------------------
        Dim errString As String = ""
        Dim targetCombo As ComboBox
        targetCombo = CType(sender, ComboBox)
        Dim targetControl As Control = Me
        ' The recursive call leaves clearChildren at False, so this clears the form and its direct
        ' children only, not controls nested deeper.
        Me.ClearMessages(targetControl, True)
        If targetCombo.SelectedIndex = -1 Then
            errString = "Select a valid item"
        Else
            errString = ""
        End If
        SetError(targetCombo, errString)
        errString = ""
        ' The asterisk marks edits not yet written; btnRefresh_Click restores the plain text.
        btnWrite.Text = "Write to device*"
    End Sub
    Private Sub nud_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles nudLoopAPfmTonScaleRatio.ValueChanged, nudLoopAPhaseFault.ValueChanged, _
    nudLoopAMaxDuty.ValueChanged, nudLoopAIbalFaultFilter.ValueChanged, _
    nudLoopAIbalFaultThreshold.ValueChanged, nudLoopBPfmTonScaleRatio.ValueChanged, _
    nudLoopBIbalFaultFilter.ValueChanged, nudLoopBIbalFaultThreshold.ValueChanged, _
    nudLoopBPhaseFault.ValueChanged, nudLoopBMaxDuty.ValueChanged, _
    nudPtatMinCode.ValueChanged, nudPtat0cCode.ValueChanged, nudDataRdyWinStart.ValueChanged, _
    nudSvidWdt.ValueChanged, nudLsfetBodyDiode.ValueChanged, nudPtatPwlSlope.ValueChanged, _
    nudI2cAddrBase.ValueChanged, nudPowerManagement.ValueChanged
        ' Numeric boxes are only marked as changed; no error is set here.
        btnWrite.Text = "Write to device*"
    End Sub
    ''' <summary>
    ''' Recursive, so every descendant control gets a 25-pixel, middle-right icon, not only the
    ''' top-level ones.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As _
    Control.ControlCollection)
        '--------------------------------------------
        ' This function will set all icons on a form (specific) to be padded by
        ' 25 pixels to stack errors along the right edge of things. The errors
        ' will be stacked along each of their respective control's middle-right edge
        '--------------------------------------------
        For Each control As Control In controls
            Provider.SetIconPadding(control, 25)
            Provider.SetIconAlignment(control, ErrorIconAlignment.MiddleRight)
            Me.setIconPadding(Provider, control.Controls)
        Next
    End Sub

    Private Sub ClearMessages(ByRef targetControl As Control, Optional ByVal clearChildren As Boolean = False)
        '--------------------------------
        ' Clears all the prior errors set with the error provider objects
        '--------------------------------
        Me.SetError(targetControl, "")
        Me.SetWarning(targetControl, "")
        ' Pumps pending window messages once per control cleared, so the removed icons repaint at
        ' once.
        Application.DoEvents()
        If clearChildren Then
            If targetControl.HasChildren Then
                For Each item As Control In targetControl.Controls
                    Me.ClearMessages(item)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Depth-first walk that appends each non-empty error text from the provider to the caller's
    ''' list, parents before their children.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, _
                                        ByVal errors As List(Of String))
        For Each control As Control In controls
            Dim errorString As String = provider.GetError(control)
            If errorString.Length > 0 Then errors.Add(errorString)
            ErrorProviderErrorsList(provider, control.Controls, errors)
        Next
    End Sub
    ''' <summary>
    ''' The wrappers cast sender to Control, so passing a non-control throws an
    ''' InvalidCastException.
    ''' </summary>
    Private Function GetError(ByVal sender As Object) As String
        Return Me.ErrorProvider1.GetError(DirectCast(sender, Control))
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        Me.ErrorProvider1.SetError(DirectCast(sender, Control), errorString)
    End Sub

    ''' <summary>
    ''' Warnings use a second ErrorProvider, so they show a separate icon and are not seen by
    ''' ErrorProvider1.GetError in CheckErrors.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        Me.WarningProvider.SetError(DirectCast(sender, Control), warningString)
    End Sub
#End Region
End Class
