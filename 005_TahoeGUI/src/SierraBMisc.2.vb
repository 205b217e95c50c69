Partial Public Class SierraBMisc
    Inherits System.Windows.Forms.Form

    Private Sub RegisterUpdate_Event(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' The name must match the string passed to NotifyPropertyChanged after a write.
        If e.PropertyName = "SierraB" Then
            RefreshForm()
        End If
    End Sub

    '============================================================================================================================
    '   Name: SierraBOnOffSettings_VisibleChanged
    '   Date: 1/27/2016
    'Abstract:
    '   Refresh the form when it becomes visible
    'Arguments:
    '   Inpt:   sender As Object    - 
    '           e As EventArgs      - 
    '   Outpt:  N/A
    '   Return: N/A
    'Modification history:
    ' Date      By      Reason
    ' 01/27/16          Refresh form
    '============================================================================================================================
    Private Sub SierraBOnOffSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' FormLoaded keeps this from refreshing before Load has finished.
        If Visible And FormLoaded Then
            RefreshForm()
        End If
    End Sub

    '============================================================================================================================
    '   Name: SierraBMisc_Load
    '   Date: 1/27/2016
    'Abstract:
    '   Set up the form and refresh it
    'Arguments:
    '   Inpt:   sender As System.Object -
    '           e As System.EventArgs   -
    '   Outpt:  N/A
    '   Return: N/A
    'Modification history:
    ' Date      By      Reason
    ' 01/27/16          Refresh form
    '============================================================================================================================
    Private Sub SierraBMisc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set icon's padding so they are not on top of labels
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        ' 5 pixels keeps the icon clear of the button edge.
        errWriteButton.SetIconPadding(btnWrite, 5)

        ' Owner drawing is needed for the DrawItem handler to be called at all.
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed

        BuildControlDictionary()

        ' Only the first two grid columns get the header style, so the grid must have at least two
        ' columns.
        For i As Integer = 0 To 1
            dgvBaseAddress.Columns(i).HeaderCell.Style.Font = New Drawing.Font("Arial", 8, Drawing.FontStyle.Regular)
            dgvBaseAddress.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        RefreshForm()

        ' The timer starts after the first refresh, so the first tick sees values already loaded.
        tmrErrorProvider.Start()

        ' This is set last, so the VisibleChanged handlers skip their refresh until Load has
        ' finished its setup.
        FormLoaded = True

    End Sub

    '============================================================================================================================
    '   Name: SierraBSVID_VisibleChanged
    '   Date: 4/13/2016
    'Abstract:
    '   Refresh the form when it becomes visible
    'Arguments:
    '   Inpt:   sender As Object    - 
    '           e As EventArgs      - 
    '   Outpt:  N/A
    '   Return: N/A
    'Modification history:
    ' Date      By      Reason
    ' 04/13/16          Refresh form
    '============================================================================================================================
    Private Sub SierraBSVID_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' FormLoaded keeps this from refreshing before Load has finished.
        If FormLoaded And Visible Then
            RefreshForm()
        End If
    End Sub

    '============================================================================================================================
    '   Name: CreateParams
    '   Date: 
    'Abstract:
    '   Turn on window double buffering
    'Arguments:
    '   Inpt:   N/A
    '   Outpt:  N/A
    '   Return: N/A
    'Modification history:
    ' Date      By      Reason
    '============================================================================================================================
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' WS_EX_COMPOSITED paints the window and its children double-buffered. This cuts
            ' flicker from the repeated tab redraws and Enabled changes made by the timer.
            cp.ExStyle = cp.ExStyle Or &H2000000 ' Turn on WS_EX_COMPOSITED
            Return cp
        End Get
    End Property

    '============================================================================================================================
    '   Name: OnFormClosing
    '   Date: 
    'Abstract:
    '   Hide the form instead of closing it, unless the application or owner is closing
    'Arguments:
    '   Inpt:   N/A
    '   Outpt:  N/A
    '   Return: N/A
    'Modification history:
    ' Date      By      Reason
    '============================================================================================================================
    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        ' Only Windows shutdown, Application.Exit and the owner closing really close the form. Any
        ' other close is cancelled and the form is hidden, so the instance and its field values
        ' stay in place for the next time it is shown.
        If e.CloseReason <> CloseReason.WindowsShutDown _
        AndAlso e.CloseReason <> CloseReason.ApplicationExitCall _
        AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        ' Hide runs even when the close goes ahead.
        Me.Hide()
    End Sub

    '============================================================================================================
    '   Name: btnClose_Click
    '   Date: 
    'Abstract:
    '   Hide the form
    'Arguments:
    '   Inpt:   N/A
    '   Outpt:  N/A
    '   Return: N/A
    'Modification history:
    ' Date      By      Reason
    '============================================================================================================================
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    '============================================================================================================================
    '   Name: btnWrite_Click
    '   Date: 
    'Abstract:
    '   Write the registers and notify other windows
    'Arguments:
    '   Inpt:   N/A
    '   Outpt:  N/A
    '   Return: N/A
    'Modification history:
    ' Date      By      Reason
    '============================================================================================================================
    Private Sub btnWrite_Click(sender As Object, e As EventArgs) Handles btnWrite.Click
        Call UpdateRegisters()
        ' Other windows that listen for "SierraB" reload their values. This form also handles that
        ' name when RegisterUpdate refers to the main form.
        MainModule.frmMain.NotifyPropertyChanged("SierraB")
    End Sub

    '============================================================================================================================
    '   Name: btnRefresh_Click
    '   Date: 
    'Abstract:
    '   Refresh the form and clear the write button state
    'Arguments:
    '   Inpt:   N/A
    '   Outpt:  N/A
    '   Return: N/A
    'Modification history:
    ' Date      By      Reason
    '============================================================================================================================
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        Call RefreshForm()
        ' RefreshForm reloads the device values, so any pending-write mark on the Write button no
        ' longer applies and is cleared here.
        Me.errWriteButton.SetError(Me.btnWrite, "")
        Me.btnWrite.Text = "Write to device"
    End Sub

    '============================================================================================================================
    '   Name: TabControl_DrawItem
    '   Date: 
    'Abstract:
    '   Draw the tab headers, bold for the selected tab and red for tabs with errors
    'Arguments:
    '   Inpt:   sender As Object                
    '           e As System.Windows.Forms.DrawItemEventArgs 
    '   Outpt:  N/A
    '   Return: N/A
    'Modification history:
    ' Date      By      Reason
    '============================================================================================================================
    Private Sub TabControl_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem
        Dim tc = DirectCast(sender, TabControl)
        Dim g = e.Graphics
        Dim ft = tc.Font
        Dim br As SolidBrush = New SolidBrush(Color.Black)
        Dim rect As RectangleF = tc.GetTabRect(e.Index)

        If tc.SelectedIndex = e.Index Then
            ft = New Drawing.Font(ft, Drawing.FontStyle.Bold)
            br.Color = Color.Blue
        Else
            ft = New Drawing.Font(ft, Drawing.FontStyle.Regular)
        End If

        ' Tag is 1 when CheckErrors found an error on that tab. Red then overrides the blue used
        ' for the selected tab.
        If tc.TabPages(e.Index).Tag > 0 Then
            br.Color = Color.Red
        End If

        Dim sf As StringFormat = New StringFormat()
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        ' The text is centred in the tab's rectangle in both directions.
        g.DrawString(tc.TabPages(e.Index).Text, ft, br, rect, sf)
        sf.Dispose()
        br.Dispose()
        ft.Dispose()
    End Sub

    '============================================================================================================================
    '   Name: tmrErrorProvider_Tick
    '   Date: 
    'Abstract:
    '   Update the title and enable or disable the controls according to the device state
    'Arguments:
    '   Inpt:   sender As System.Object 
    '           e As System.EventArgs   
    '   Outpt:  N/A
    '   Return: N/A
    'Modification history:
    ' Date      By      Reason
    '============================================================================================================================
    Private Sub tmrErrorProvider_Tick(sender As System.Object, e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' The timer is stopped for the whole pass and restarted at the end, so the next interval
        ' counts from the end of this work.
        tmrErrorProvider.Stop()
        ' The selection is copied from the globals on every tick, so a change of device in the
        ' main window shows here within one interval.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        ' A device index of -1 means no device is selected in the main window.
        If SelectedDeviceIndex <> -1 Then
            If GlobalVariables.Use8BitAddress Then
                ' The 8-bit form is the 7-bit address shifted left by one. For example, 0x2A is
                ' shown as 0x54. PadLeft keeps two digits, so 0x5 is shown as 0x05.
                Me.Text = "Misc - 0x" + Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
            Else
                Me.Text = "Misc - 0x" + Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
            End If
        End If
        'If no device is selected in MainForm, disable everything in this GUI
        If SelectedDeviceIndex = -1 Then
            ' Only the form's top-level controls are touched. Child controls follow their
            ' container's Enabled state.
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = False
            Next
            SetWarning(Me.btnWrite, "Select a valid device in the Main Window.")
            SetWarning(Me.btnRefresh, "Select a valid device in the Main Window.")
            'Otherwise, if the device is selected, check for setup errors.

        ElseIf CheckErrors() Then
            ' Input errors are checked before the connection state, so the error message wins over
            ' the lost-communication message. CheckErrors does not run while no device is
            ' selected, so tab colours keep their last state then.
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = True
            Next
            ' Write is disabled after the loop has enabled everything, so this order must stay.
            Me.btnWrite.Enabled = False
            SetWarning(Me.btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            Me.btnRefresh.Enabled = True
            SetWarning(Me.btnRefresh, Nothing)

        ElseIf GlobalVariables.OnLineMode And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
            ' Lost communication is only checked in online mode. Both buttons are blocked, but the
            ' other controls stay editable.
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = True
            Next
            Me.btnWrite.Enabled = False
            SetWarning(Me.btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            Me.btnRefresh.Enabled = False
            SetWarning(Me.btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

        Else
            ' This branch re-enables Write and Refresh, which earlier ticks may have disabled.
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = True
            Next
            SetWarning(Me.btnWrite, Nothing)
            SetWarning(Me.btnRefresh, Nothing)

        End If

        ' Repaints the tab headers so the Tag values just set by CheckErrors show up as red
        ' headers.
        tbcTopLevel.Refresh()
        tmrErrorProvider.Start()
    End Sub

    '============================================================================================================================
    '   Name: CheckErrors()
    '   Date: 
    'Abstract:
    '   Return true if an error exists in any of the controls on the page.
    'Arguments:
    '   Inpt:   N/A
    '   Outpt:  N/A
    '   Return: Boolean
    'Modification history:
    ' Date      By      Reason
    '============================================================================================================================
    Private Function CheckErrors() As Boolean
        Dim ErrorExists As Boolean = False
        Dim MakeTabRed As Boolean = False

        For Each tab As TabPage In tbcTopLevel.TabPages
            ' Each tab is reset to 0 on every pass, so a tab turns black again once its errors are
            ' fixed.
            tab.Tag = 0
            For Each ctrl As Control In tab.Controls
                CheckErrors(ctrl, ErrorExists, MakeTabRed)
                If MakeTabRed Then
                    tab.Tag = 1
                End If

                ' The flag is cleared after each control so one control's error is not carried
                ' into the next tab. ErrorExists is never cleared and builds up across all tabs.
                MakeTabRed = False
            Next
        Next

        Return ErrorExists
    End Function
End Class
