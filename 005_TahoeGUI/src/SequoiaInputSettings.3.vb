Imports System.ComponentModel

Partial Public Class SequoiaInputSettings
    Inherits System.Windows.Forms.Form


    Private Sub RegisterUpdate_Event(sender As Object, e As PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged

        ' Only the "Sequoia" notification reloads this window; other property names are ignored.
        If e.PropertyName = "Sequoia" Then
            Call RefreshForm()
        End If

    End Sub


    Private Sub SequoiaOnOffSettings_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged

        ' RefreshForm needs the control dictionary built in Load, and FormLoaded is set only at
        ' the end of Load.
        If Me.Visible = True And FormLoaded = True Then
            'this gets called earlier than the form finishing the load process
            Call RefreshForm()
        End If

    End Sub


    Private Sub SequoiaInputSettings_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)

        errWriteButton.SetIconPadding(btnWrite, 5)

        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed

        ' The dictionary must exist before the first RefreshForm.
        Call BuildControlDictionary()

        Call RefreshForm()

        ' The timer starts only after the first refresh, so the first checks see loaded values.
        tmrErrorProvider.Start()

        FormLoaded = True

    End Sub

    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' WS_EX_COMPOSITED double-buffers the whole window, which keeps the timer's repeated
            ' enabling of controls and redrawing of tabs from flickering.
            cp.ExStyle = cp.ExStyle Or &H2000000 ' Turn on WS_EX_COMPOSITED
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(e As System.Windows.Forms.FormClosingEventArgs)

        ' A user close is cancelled and the form only hidden, so the same instance can be shown
        ' again; only Windows shutdown, Application.Exit or the owner closing let it close.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If

        ' Cancel is set before the base call so Closing handlers see the final decision; Hide runs
        ' in either case.
        MyBase.OnFormClosing(e)
        Me.Hide()

    End Sub


    Private Sub btnClose_Click(sender As Object, e As System.EventArgs) Handles btnClose.Click

        Me.Hide()

    End Sub


    Private Sub btnWrite_Click(sender As Object, e As System.EventArgs) Handles btnWrite.Click

        ' Registers are updated before the main window is notified, so it shows the new values.
        Call UpdateRegisters()

        'update main window register map and byte view
        frmMain.NotifyPropertyChanged("Sequoia")

    End Sub


    Private Sub btnRefresh_Click(sender As Object, e As System.EventArgs) Handles btnRefresh.Click

        'refresh form (overwrite any user actions)
        Call RefreshForm()

        ' Clears any error left on the Write button and resets its label after the reload.
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"

    End Sub


    ''' <summary>
    ''' Only called because DrawMode is set to OwnerDrawFixed in Load.
    ''' </summary>
    Private Sub TabControl_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem

        Dim tabCtrl As TabControl
        Dim textFont As Font
        Dim textBrush As SolidBrush
        Dim textHeight As RectangleF
        Dim stringFormat As StringFormat

        tabCtrl = DirectCast(sender, TabControl)

        'Set up graphis object using e.Graphics
        Dim g As Graphics = e.Graphics

        'Get the font of this tabpage
        textFont = tabCtrl.Font

        'Set up text brush
        textBrush = New SolidBrush(Color.Black)

        'Get rectacngle that surrounds the target tabpage
        textHeight = tabCtrl.GetTabRect(e.Index)

        'If target tabpage is selected tabpage then paint in Bold text
        If tabCtrl.SelectedIndex = e.Index Then
            textFont = New Font(textFont, FontStyle.Bold)
            ' Red for an error is applied after this, so it overrides the blue of the selected
            ' tab.
            textBrush.Color = Color.Blue
        Else
            textFont = New Font(textFont, FontStyle.Regular)
        End If

        ' Tag is compared as a number; a Tag left as Nothing compares as 0 and the tab is not
        ' drawn in red.
        If tabCtrl.TabPages.Item(e.Index).Tag > 0 Then
            'show in Red if tab has an error
            textBrush.Color = Color.Red

        End If

        'set up string format object for centering text in tab
        stringFormat = New StringFormat()
        stringFormat.Alignment = StringAlignment.Center
        stringFormat.LineAlignment = StringAlignment.Center

        'draw tab text
        g.DrawString(tabCtrl.TabPages.Item(e.Index).Text, textFont, textBrush, textHeight, stringFormat)
        stringFormat.Dispose()
        textBrush.Dispose()
        textFont.Dispose()

    End Sub


    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick

        ' Stopping here and restarting at the end means the next tick is timed from the end of
        ' this pass.
        tmrErrorProvider.Stop()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ' -1 means no device is selected, and the Group/Device lookups are only valid otherwise.
        If SelectedDeviceIndex <> -1 Then

            'update window text with board and i2C address
            If GlobalVariables.Use8BitAddress = True Then
                ' The 8-bit form is the 7-bit address times two, e.g. 0x48 shows as 0x90; PadLeft
                ' keeps two digits, so 0x5 shows as 0x05.
                Me.Text = "Input Settings - " & "0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
            Else
                Me.Text = "Input Settings - " & "0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
            End If

        End If

        'Display on-screen errors using error provider, disable 'write to device' button if error exists
        If SelectedDeviceIndex = -1 Then
            'disable form if no device selected
            For Each ctl As Control In Me.Controls
                ' Me.Controls holds only top-level controls; nested controls report Enabled as
                ' False while a parent is disabled.
                ctl.Enabled = False
            Next

            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")

        ElseIf CheckErrors() = True Then
            'disable write to device button if an error exists
            'enable form for all other errors
            For Each ctl As Control In Me.Controls
                ctl.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)

        ElseIf OnLineMode = True And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
            'enable form but disable write to device button if i2c is not ok
            For Each ctl As Control In Me.Controls
                ctl.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            ' Refresh is blocked here as well as Write, unlike the error case.
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

        Else
            'all restrictions OK -> allow user access to tab
            For Each ctl As Control In Me.Controls
                ctl.Enabled = True
            Next
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)

        End If

        'respond to changed input settings (set warnings)
        If nudVinFullscale.Enabled Then
            CheckVinFullScaleWarning()
        Else
            SetWarning(nudVinFullscale, "")
        End If


        If nudVinSenseGain.Enabled Then
            CheckVinSenseGainWarning()
        Else
            SetWarning(nudVinSenseGain, "")
        End If


        If nudVauxSenseGain.Enabled Then
            CheckVauxWarning()
        Else
            SetWarning(nudVauxSenseGain, "")
        End If

        ' The Vsys check runs whatever the enabled state.
        CheckVsysWarning()

        ' Redrawing the tabs every pass keeps their colour in step with each tab's Tag.
        tbcTopLevel.Refresh()

        tmrErrorProvider.Start()

    End Sub

End Class
