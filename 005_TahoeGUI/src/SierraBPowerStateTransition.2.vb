' Shows and edits the power state transition settings of the device selected in the main window,
' staying in step with that window through its "SierraB" property-change notification. Load
' prepares the error icons and the owner-drawn tabs, refreshes the fields and starts a timer. On
' each tick the timer decides, in order of priority, which controls and buttons are enabled and
' which warnings are shown. Validation walks nested tab pages, group boxes and panels, reading
' ErrorProvider1 messages and setting page Tags to 1, which the tab painter then draws in red. A
' user close hides the form instead of disposing it, so the same instance can be shown again.
Option Explicit On
Partial Public Class SierraBPowerStateTransition
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set from frmMain when the form is built, so the PropertyChanged events of that main form
    ''' instance reach the handler below.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Only the "SierraB" notification triggers a refresh, and btnWrite raises it too, so a
        ' write is followed by a reload of this form.
        If e.PropertyName = "SierraB" Then
            RefreshForm()
        End If
    End Sub
    Private Sub SierraBPowerStateTransition_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)

        ' The tab controls are switched to owner drawing so that TabControl_DrawItem paints their
        ' headers, including the red marking of pages with errors.
        BuildControlDictionary()
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed
        tbcLoopA.DrawMode = TabDrawMode.OwnerDrawFixed
        tbcLoopB.DrawMode = TabDrawMode.OwnerDrawFixed
        LoopACheckTabStatus()
        LoopBCheckTabStatus()
        RefreshForm()
        tmrErrorProvider.Start()
        ' Set last, so VisibleChanged does not refresh the form until Load has finished its setup.
        FormLoaded = True
    End Sub
    Private Sub SierraBPowerStateTransition_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If FormLoaded And Me.Visible Then
            RefreshForm()
        End If
    End Sub
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            ' Eliminates flickering in Child form
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000 '0x02000000 Turns on WS_EX_COMPOSITED
            Return cp
        End Get
    End Property
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Closing is cancelled unless Windows is shutting down, Application.Exit was called or the
        ' owner form is closing, and in every case the form is hidden.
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
        UpdateRegisters()
        frmMain.NotifyPropertyChanged("SierraB")
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        ' Refresh discards pending edits, so any error on the write button is cleared and its
        ' caption is reset.
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub
    ''' <summary>
    ''' Draws only the header text: black normally, bold blue when selected, and red when the page
    ''' Tag is above 0. Red overrides blue, so a selected page with an error is drawn bold red. A
    ''' Tag that has not yet been set compares as not above 0.
    ''' </summary>
    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbcLoopB.DrawItem, tbcLoopA.DrawItem, tbcTopLevel.DrawItem
        Dim TabControlArea As TabControl = CType(sender, TabControl)
        Dim TabTextArea As System.Drawing.RectangleF
        Dim TabBackgroundArea As Drawing.RectangleF
        Dim gr As Graphics = e.Graphics
        Dim TabFont As Font = TabControlArea.Font
        Dim TabText As String = TabControlArea.TabPages(e.Index).Text
        Dim BackBrush As System.Drawing.Brush = New SolidBrush(Drawing.Color.Black)

        TabBackgroundArea = TabControlArea.GetTabRect(e.Index)

        If TabControlArea.SelectedIndex = e.Index Then
            TabFont = New Font(TabFont, Drawing.FontStyle.Bold)
            ' Each replaced brush is disposed before the new one is assigned, so no GDI brush is
            ' left undisposed.
            BackBrush.Dispose()
            BackBrush = New System.Drawing.SolidBrush(System.Drawing.Color.Blue)
        Else
            TabFont = New Font(TabFont, Drawing.FontStyle.Regular)
        End If

        If TabControlArea.TabPages(e.Index).Tag > 0 Then
            BackBrush.Dispose()
            BackBrush = New System.Drawing.SolidBrush(System.Drawing.Color.Red)
        End If

        TabTextArea = TabBackgroundArea
        Dim ft As New Drawing.StringFormat()
        ft.Alignment = Drawing.StringAlignment.Center
        ft.LineAlignment = Drawing.StringAlignment.Center
        gr.DrawString(TabText, TabFont, BackBrush, TabTextArea, ft)
        ft.Dispose()
        ' TabFont always holds a new Font by this point, so disposing it never touches the tab
        ' control's own font.
        TabFont.Dispose()
        BackBrush.Dispose()
    End Sub
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' The timer is stopped while this pass runs and restarted at its end, so the interval
        ' counts from the end of each pass.
        tmrErrorProvider.Stop()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If SelectedDeviceIndex <> -1 Then
            If GlobalVariables.Use8BitAddress Then
                ' In 8-bit mode the stored address is doubled before display, so 0x2A is shown as
                ' 0x54. PadLeft keeps at least two hex digits, so 0x5 becomes "05".
                Me.Text = "Power State Transition - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Power State Transition - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        ' The checks take priority in this order: no device, then validation errors, then lost
        ' communication while online, then normal use.
        If SelectedDeviceIndex = -1 Then
            ' Only the top-level controls are changed, and disabling a container also disables
            ' everything inside it.
            For Each ctl As Control In Me.Controls
                ctl.Enabled = False
            Next

            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() Then
            For Each ctl As Control In Me.Controls
                ctl.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)

        ElseIf GlobalVariables.OnLineMode And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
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

        ' Refresh repaints the top-level tab control and its children, so Tag changes from
        ' CheckErrors appear on both outer and nested tab headers.
        tbcTopLevel.Refresh()
        tmrErrorProvider.Start()
    End Sub

    Private Function CheckErrors() As Boolean
        Dim formError, tabError As Boolean
        Dim ctl As Control
        formError = False
        tabError = False
        Dim tp As TabPage

        ' Each top-level page Tag is reset to 0 on every pass and set to 1 once any control inside
        ' it reports an error, so fixed errors clear their red mark.
        For Each tp In tbcTopLevel.TabPages
            tp.Tag = 0
            For Each Item In tp.Controls
                ctl = Item
                CheckErrors(ctl, formError, tabError)
                Item = ctl
                If tabError Then
                    tp.Tag = 1
                End If
                ' The flag is reset for each control, but the page Tag keeps its 1 once set.
                tabError = False
            Next
        Next

        Return formError
    End Function


    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)

        ' Matching is on the exact type, so subclasses of TabControl, GroupBox or Panel fall to
        ' Case Else and their children are not inspected.
        Select Case controlItem.GetType
            Case GetType(TabControl)
                Dim tc As TabControl = controlItem
                Dim tp As TabPage
                Dim tcError As Boolean

                For Each tp In tc.TabPages
                    tcError = False
                    tp.Tag = 0
                    For Each ctl As Control In tp.Controls
                        CheckErrors(ctl, formError, tcError)
                    Next
                    ' An error inside a nested page marks that page and also passes tabError up,
                    ' so the enclosing top-level page turns red as well.
                    If tcError Then
                        tp.Tag = 1
                        tabError = True
                    End If
                Next

            Case GetType(GroupBox)
                Dim gb As GroupBox = controlItem
                For Each ctl As Control In gb.Controls
                    CheckErrors(ctl, formError, tabError)
                Next

            Case GetType(Panel)
                Dim pnl As Panel = controlItem
                For Each ctl As Control In pnl.Controls
                    CheckErrors(ctl, formError, tabError)
                Next

            Case Else
                ' Only ErrorProvider1 counts as an error. WarningProvider messages never block the
                ' write button.
                If ErrorProvider1.GetError(controlItem).Length > 0 Then
                    tabError = True
                    formError = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Recurses through every descendant control, so nested fields also get the padding and the
    ''' right-side icon placement.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each ctl As Control In controls
            Provider.SetIconPadding(ctl, 5)
            Provider.SetIconAlignment(ctl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctl.Controls)
        Next
    End Sub
    ''' <summary>
    ''' Collects every non-empty message from the provider, depth first, appending to the list that
    ''' the caller supplies.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        Dim gEr As String
        For Each ctl As Control In controls
            gEr = provider.GetError(ctl)
            If gEr.Length > 0 Then
                errors.Add(gEr)
            End If
            ErrorProviderErrorsList(provider, ctl.Controls, errors)
        Next
    End Sub
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub
    ''' <summary>
    ''' Passing Nothing clears the warning icon on that control.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(sender, warningString)
    End Sub
End Class
