' A form for the selected device's miscellaneous settings that refreshes its fields on a "Sequoia"
' property-change notice, when it becomes visible after loading, and on the Refresh button. A
' timer runs continuously from Load. On each tick it retitles the window with the device address
' and sets which controls are enabled and which warnings show, based on device selection, form
' errors and communication state. CheckErrors marks each tab page's Tag, and the owner-drawn tab
' headers read that Tag to paint tabs with errors red. Closing by the user only hides the form.
Imports System.ComponentModel

Partial Public Class SequoiaMisc
    Inherits System.Windows.Forms.Form

    ' Update when registers have been changed
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Only this property name triggers a refresh; other names raised on the notifier are
        ' ignored.
        If e.PropertyName = "Sequoia" Then
            RefreshForm()
        End If
    End Sub

    Private Sub SequoiaOnOffSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' FormLoaded is set at the very end of Load, so no refresh runs before setup is complete.
        If Me.Visible And FormLoaded = True Then
            RefreshForm()
        End If
    End Sub

    Private Sub SequoiaMisc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Make custom error icons
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        ' The write button's error icon sits 5 pixels from it.
        errWriteButton.SetIconPadding(btnWrite, 5)

        ' Turn on owner draw for tab control
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed
        BuildControlDictionary()

        ' Only the first two columns' headers are styled, so the grid needs at least two columns.
        For i As Integer = 0 To 1
            dgvBaseAddress.Columns(i).HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Regular)
            dgvBaseAddress.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        ' Update labels and error providers
        RefreshForm()

        tmrErrorProvider.Start()
        ' Set last, after the first refresh and the timer start, so the visibility handlers only
        ' refresh a fully built form.
        FormLoaded = True
    End Sub
    ''' <summary>
    ''' This handles the same event with the same condition as the handler above, so showing a
    ''' loaded form runs RefreshForm twice.
    ''' </summary>
    Private Sub SequoiaSVID_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If FormLoaded = True And Me.Visible Then RefreshForm()
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' &H2000000 is the Win32 WS_EX_COMPOSITED extended style, which paints the form and
            ' its children double-buffered to reduce flicker during the timer-driven repaints.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    ' Don't close the form due to a user closing it; just hide it
    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        ' Shutdown, Application.Exit and owner closing are allowed to close the form; every other
        ' reason is cancelled. Hide runs in all cases.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        ' Listeners of "Sequoia", including RegisterUpdate_Event if it shares the notifier,
        ' refresh after the write.
        UpdateRegisters()
        frmMain.NotifyPropertyChanged("Sequoia")
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        ' Clears any error icon left on the write button and restores its default caption.
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    Private Sub TabControl_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem
        Dim tabCtl As TabControl = DirectCast(sender, TabControl)
        Dim g As Graphics = e.Graphics
        Dim f As Font = tabCtl.Font
        Dim s As Brush = Brushes.Black
        Dim r As RectangleF = tabCtl.GetTabRect(e.Index)

        ' The selected tab is bold blue, but a tab with errors is red even when selected.
        If (tabCtl.SelectedIndex = e.Index) Then
            f = New Font(f, FontStyle.Bold)
            s = Brushes.Blue
        Else
            ' A new Font is made in both branches, so the Dispose at the end never frees the tab
            ' control's own font.
            f = New Font(f, FontStyle.Regular)
        End If

        ' Highlight tabs with errors
        If tabCtl.TabPages(e.Index).Tag > 0 Then
            s = Brushes.Red
        End If

        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        g.DrawString(tabCtl.TabPages(e.Index).Text, f, s, r, sf)
        sf.Dispose()
        f.Dispose()
    End Sub

    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        Dim IsError As Boolean
        ' Stopping here and restarting at the end makes the interval count from the end of this
        ' work.
        tmrErrorProvider.Stop()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If SelectedDeviceIndex <> -1 Then
            If Use8BitAddress = True Then
                ' In 8-bit mode the stored address is shown doubled, e.g. 0x28 is shown as 0x50;
                ' PadLeft keeps two digits, e.g. 0x05.
                Me.Text = "Misc - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Misc - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        ' No Sequoia board in menu
        If SelectedDeviceIndex = -1 Then
            ' Disables every top-level control, including both buttons, until a device is chosen.
            For Each c As Control In Me.Controls
                c.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        Else
            ' Form has error
            IsError = CheckErrors()
            If IsError = True Then
                For Each c As Control In Me.Controls
                    c.Enabled = True
                Next
                ' Refresh stays available so the user can reload values and clear the error.
                btnWrite.Enabled = False
                SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
                btnRefresh.Enabled = True
                SetWarning(btnRefresh, Nothing)
                ' Board in menu and online but no communication
            ElseIf OnLineMode = True And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
                For Each c As Control In Me.Controls
                    c.Enabled = True
                Next
                ' Both buttons are disabled because neither a read nor a write can reach the
                ' board.
                btnWrite.Enabled = False
                SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
                btnRefresh.Enabled = False
                SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            Else
                For Each c As Control In Me.Controls
                    c.Enabled = True
                Next

                SetWarning(btnWrite, Nothing)
                SetWarning(btnRefresh, Nothing)
            End If
        End If

        ' Redraw the tabs
        tbcTopLevel.Refresh()

        tmrErrorProvider.Start()

    End Sub

    ' Used to change the font color in tabs with errors
    Private Function CheckErrors() As Boolean
        ' fReturnValue starts False and is returned as the overload leaves it.
        Dim fReturnValue As Boolean = False
        Dim fError As Boolean = False

        For Each page As TabPage In tbcTopLevel.TabPages
            ' The Tag is reset on every pass, so a page turns black again once its errors clear.
            page.Tag = 0
            ' Only the page's direct child controls are passed to the overload.
            For Each c As Control In page.Controls
                CheckErrors(c, fReturnValue, fError)
                If fError Then
                    page.Tag = 1
                End If
                ' fError is reset per control, but once a page's Tag is 1 it stays 1 for this
                ' pass.
                fError = False
            Next
        Next
        Return fReturnValue
    End Function

End Class  ' SequoiaMisc
