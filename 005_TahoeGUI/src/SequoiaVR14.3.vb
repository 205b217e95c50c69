' This form shows VR14 register settings and telemetry for the device selected in the main window,
' and keeps each tab marked when its controls hold errors. Load sets up icon padding, two
' telemetry control lists, owner-drawn tabs and the control dictionary, then refreshes and starts
' the timers. FormLoaded is set last, so the VisibleChanged handler skips any showing that happens
' before Load ends. Each error-timer tick rebuilds the title and enabled state from
' GlobalVariables and runs CheckErrors, which writes 0 or 1 into each TabPage.Tag. The tick then
' repaints the tabs so DrawItem can color flagged tabs red.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices

Partial Public Class SequoiaVR14
    Inherits Form

#Region "Events"
    ''' <summary>
    ''' Only a "Sequoia" change rebuilds the form. This is the same name btnWrite_Click raises
    ''' through frmMain after writing, so a write also refreshes this view.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "Sequoia" Then
            RefreshForm()
        End If
    End Sub

    Private Sub SequoiaOnOffSettings_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        ' Visible is checked as well as FormLoaded, so hiding the form never triggers a refresh.
        ' Only showing it again after Load does.
        If (Me.Visible And FormLoaded) Then
            RefreshForm()
        End If
    End Sub

    Private Sub SequoiaSVID_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Setup any controls that must be done through code.
        'Set the icon paddings so that they don't overlap the text or leave a big gap.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        ' The warning provider is padded over the same control tree as ErrorProvider1's container,
        ' so both icons sit in the same place.
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)
        ' Only the first three grid columns get the header font and centering, so the grid must
        ' have at least three columns.
        For i As Integer = 0 To 2
            dgvSvidAddress.Columns(i).HeaderCell.Style.Font = New Font("Arial", 8, System.Drawing.FontStyle.Regular)
            dgvSvidAddress.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        ' Both lists hold sixteen controls in the same order: five status pictures, then eleven
        ' text boxes. Index i in loop A therefore matches index i in loop B.
        lstLoopASVIDTelemetryControls = New List(Of Control)({picLoopADataFrameError, picLoopAParityError, picLoopAICCMaxError, _
                                                    picLoopAThermalAlert, picLoopAVRSettled, txtLoopAVin, txtLoopAIin, txtLoopAPin, _
                                                    txtLoopAVout, txtLoopAIout, txtLoopAPout, txtLoopATemperature, txtLoopATemperatureZoneHex, txtLoopASRSlow, txtLoopAEnableToSvidReady, txtLoopASVIDAddress})
        lstLoopBSVIDTelemetryControls = New List(Of Control)({picLoopBDataFrameError, picLoopBParityError, picLoopBICCMaxError, _
                                                    picLoopBThermalAlert, picLoopBVRSettled, txtLoopBVin, txtLoopBIin, txtLoopBPin, _
                                                    txtLoopBVout, txtLoopBIout, txtLoopBPout, txtLoopBTemperature, txtLoopBTemperatureZoneHEX, txtLoopBSRSlow, txtLoopBEnableToSvidReady, txtLoopBSVIDAddress})
        'Setup the TabControls to use DrawItem to display error messages.
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed
        ' Owner drawing is what makes TabControl_DrawItem run for these three tab controls;
        ' without it the red error coloring never appears.
        tbcLoopA.DrawMode = TabDrawMode.OwnerDrawFixed
        tbcLoopB.DrawMode = TabDrawMode.OwnerDrawFixed
        lstAlwaysUpdate = New List(Of Control)({txtLoopALoadlineSlope, txtLoopBLoadlineSlope})
        BuildControlDictionary()
        RefreshForm()

        ' The timers start only after the first RefreshForm, so the first error pass sees
        ' filled-in controls.
        tmrErrorProvider.Start()
        timerSVIDTelemetry.Enabled = True
        timerSVIDTelemetry.Start()
        FormLoaded = True
    End Sub

#End Region

#Region "Form Functions"
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            'Prevent flickering
            Dim cp As CreateParams = MyBase.CreateParams
            ' &H2000000 is the WS_EX_COMPOSITED extended style, which double-buffers painting of
            ' the window together with all its child controls.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        'Don't allow the form to be closed; rather, hide the form.
        If Not (e.CloseReason = CloseReason.WindowsShutDown) AndAlso Not (e.CloseReason = CloseReason.ApplicationExitCall) AndAlso Not (e.CloseReason = CloseReason.FormOwnerClosing) Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        ' Hide runs in every case, including closes that are allowed to go ahead.
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(sender As Object, e As EventArgs) Handles btnWrite.Click
        UpdateRegisters()
        frmMain.NotifyPropertyChanged("Sequoia")
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        ' A nonzero result from ReadSvidRegisters leaves the previously shown values in place. The
        ' Write button's error is cleared either way.
        If ReadSvidRegisters() = 0 Then RefreshForm()
        'Reset the Write button in case there were errors.
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    Private Sub TabControl_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem, tbcLoopA.DrawItem, tbcLoopB.DrawItem
        Dim CurrentTabControl As TabControl = DirectCast(sender, TabControl)
        Dim g As Graphics = e.Graphics
        Dim tabFont As Font = CurrentTabControl.Font

        Dim tabBrush As New SolidBrush(Color.Black)
        ' GetTabRect gives an integer Rectangle. It is widened to RectangleF because DrawString
        ' centers text in a RectangleF.
        Dim tabTextArea As RectangleF = CType(CurrentTabControl.GetTabRect(e.Index), RectangleF)

        If (CurrentTabControl.SelectedIndex = e.Index) Then
            ' A new Font is made in both branches, so disposing tabFont at the end never disposes
            ' the tab control's own Font.
            tabFont = New Font(tabFont, Drawing.FontStyle.Bold)
            tabBrush.Dispose()
            tabBrush = New SolidBrush(Color.Blue)
        Else
            tabFont = New Font(tabFont, Drawing.FontStyle.Regular)
        End If

        ' Tag is set to 0 or 1 by CheckErrors. The red brush replaces blue, so a selected tab with
        ' an error draws bold red.
        If CurrentTabControl.TabPages(e.Index).Tag > 0 Then
            tabBrush.Dispose()
            tabBrush = New SolidBrush(Color.Red)
        End If
        Dim tabStringFormat As New StringFormat()
        tabStringFormat.Alignment = StringAlignment.Center
        tabStringFormat.LineAlignment = StringAlignment.Center

        g.DrawString(CurrentTabControl.TabPages(e.Index).Text, tabFont, tabBrush, tabTextArea, tabStringFormat)
        tabStringFormat.Dispose()
        tabBrush.Dispose()
        tabFont.Dispose()
    End Sub

    Private Sub tmrErrorProvider_Tick(sender As Object, e As EventArgs) Handles tmrErrorProvider.Tick
        ' The timer is stopped for the whole pass and restarted at the end, so the interval is
        ' counted from the end of each pass.
        tmrErrorProvider.Stop()
        'Update the form's title bar.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If SelectedDeviceIndex <> -1 Then
            If GlobalVariables.Use8BitAddress Then
                ' In 8-bit mode the stored address is doubled for display. For example, 0x30 shows
                ' as 0x60, and PadLeft turns 0x5 into 0x05.
                Me.Text = "VR14 - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
            Else
                Me.Text = "VR14 - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
            End If
        End If

        ' With no device selected, every top-level control, both buttons included, is disabled and
        ' the buttons carry the reason.
        If SelectedDeviceIndex = -1 Then
            For Each item In Me.Controls
                DirectCast(item, Control).Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() Then
            'CheckErrors recurses through everything and updates
            'the warning and error status, while also returning True if there is an error.
            For Each item In Me.Controls
                DirectCast(item, Control).Enabled = True
            Next
            ' Everything is enabled first, and then only Write is turned off, so the user can
            ' still Refresh to reload device values.
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)
        ElseIf GlobalVariables.OnLineMode And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
            'Disable the write button and tell the user why.
            For Each item In Me.Controls
                DirectCast(item, Control).Enabled = True
            Next
            ' This branch is reached only in online mode with i2cOK at 0. Both buttons are
            ' disabled because neither can reach the board.
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            For Each item In Me.Controls
                DirectCast(item, Control).Enabled = True
            Next
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If

        ' The repaint makes DrawItem read the Tags just rewritten by CheckErrors.
        tbcTopLevel.Refresh()
        tmrErrorProvider.Start()
    End Sub

    'Return True if there are errors...
    'Return False if there are no errors...
    Private Function CheckErrors() As Boolean
        ' formError latches True once any control on any page has an error. tabError is reused per
        ' top-level control.
        Dim formError As Boolean = False
        Dim tabError As Boolean = False
        For Each tab As TabPage In tbcTopLevel.TabPages
            ' Tags are reset to 0 on every pass, so a page whose errors were fixed stops drawing
            ' red.
            tab.Tag = 0
            For Each controlItem In tab.Controls
                CheckErrors(controlItem, formError, tabError)
                If tabError Then tab.Tag = 1
                ' Once the Tag is set to 1 it stays 1 for the rest of the page. Resetting tabError
                ' only keeps the next control from inheriting the flag.
                tabError = False
            Next
        Next
        Return formError
    End Function

    ''' <summary>
    ''' Types are matched exactly, so a class derived from TabControl, GroupBox or Panel is treated
    ''' as a leaf and its children are not visited.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        'Recurse through all of the controls on the page to find any errors or warnings.
        Dim controlType As Type = controlItem.GetType
        If controlType = GetType(TabControl) Then
            'For other TabControls not on the top level.
            Dim tabLoopControl As TabControl = DirectCast(controlItem, TabControl)
            For Each tab As TabPage In tabLoopControl.TabPages
                ' A nested tab page keeps its own flag for its own Tag, and any error is then
                ' passed up to the enclosing page through tabError.
                Dim loopTabError As Boolean = False
                tab.Tag = 0
                For Each controlItemInLoop As Control In tab.Controls
                    CheckErrors(controlItemInLoop, formError, loopTabError)
                Next
                If loopTabError Then
                    tab.Tag = 1
                    tabError = True
                End If
            Next
        ElseIf controlType = GetType(GroupBox) Then
            Dim groupLoopControl As GroupBox = DirectCast(controlItem, GroupBox)
            For Each controlItemInLoop As Control In groupLoopControl.Controls
                CheckErrors(controlItemInLoop, formError, tabError)
            Next
        ElseIf controlType = GetType(Panel) Then
            Dim panelLoopControl As Panel = DirectCast(controlItem, Panel)
            For Each controlItemInLoop As Control In panelLoopControl.Controls
                CheckErrors(controlItemInLoop, formError, tabError)
            Next
        Else
            Dim controlError As String = ""
            ' For a ComboBox the error is read from its Parent rather than from the box. A
            ' disabled control has its messages cleared first, so it never counts as an error.
            If controlItem.GetType = GetType(ComboBox) Then
                'If a combo box is disabled, make sure its error icon is hidden.
                If Not controlItem.Enabled Then
                    SetError(controlItem.Parent, "")
                    SetWarning(controlItem.Parent, "")
                End If
                controlError = ErrorProvider1.GetError(controlItem.Parent)
            Else
                If Not controlItem.Enabled Then
                    SetError(controlItem, "")
                    SetWarning(controlItem, "")
                End If
                controlError = ErrorProvider1.GetError(controlItem)
            End If
            ' Only ErrorProvider1 text counts here; warnings do not. For example, one text box
            ' with an error on a nested loop page sets that page's Tag, its top-level page's Tag,
            ' and formError.
            If (controlError.Length > 0) Then
                tabError = True
                formError = True
            End If
        End If


    End Sub

    ''' <summary>
    ''' Every control in the tree, at any depth, gets 5 pixels of padding and a middle-right icon.
    ''' </summary>
    Private Sub setIconPadding(Provider As ErrorProvider, controls As Control.ControlCollection)
        'Set the icon paddings so that they don't overlap the text or leave a big gap.
        For Each item As Control In controls
            Provider.SetIconPadding(item, 5)
            Provider.SetIconAlignment(item, ErrorIconAlignment.MiddleRight)
            'Check to see if the control has any children, and if so, recurse those children as well.
            setIconPadding(Provider, item.Controls)
        Next
    End Sub

    ''' <summary>
    ''' Messages are cleared on this control, and on every descendant only when clearChildren is
    ''' True.
    ''' </summary>
    Private Sub ClearMessages(ByRef targetControl As Control, Optional ByVal clearChildren As Boolean = False)
        'Use this to remove error and warning messages for a given controlItem.

        SetError(targetControl, "")
        SetWarning(targetControl, "")
        'Check to see if the control has any children, and if so, recurse those children as well.
        'This is enabled by setting clearChildren = True on the call to ClearMessages.
        Application.DoEvents()
        ' DoEvents has just let pending window messages run before the children are visited.
        If clearChildren AndAlso targetControl.HasChildren Then
            For Each item As Control In targetControl.Controls
                ClearMessages(item, clearChildren)
            Next
        End If

    End Sub

#End Region

End Class
