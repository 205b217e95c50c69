' Keeps a power-state-transition register window in step with the selected board device and shows
' where its inputs have errors. On load the form sets up error icons and owner-drawn tabs, fills
' itself through RefreshForm and starts a timer. Each tick reads the selected device and the error
' state, enables or disables the controls, sets warnings and redraws the tabs. CheckErrors marks
' each tab page holding an error by setting its Tag to 1, which TabControl_DrawItem then paints
' red. Closing by the user only hides the form, so the same instance and its state are reused.
Imports System.ComponentModel

Partial Public Class SequoiaPowerStateTransition
    Inherits System.Windows.Forms.Form

    Private Sub RegisterUpdate_Event(ByVal sender As System.Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "Sequoia" Then
            RefreshForm()
        End If
    End Sub

    Private Sub SequoiaPowerStateTransition_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both providers get padding and right alignment on every nested control, not only the
        ' top-level ones, because setIconPadding recurses into each child collection.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)

        BuildControlDictionary()
        ' Owner drawing is what makes TabControl_DrawItem run for these three tab controls, so
        ' error tabs can be coloured.
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed

        tbcLoopA.DrawMode = TabDrawMode.OwnerDrawFixed
        tbcLoopB.DrawMode = TabDrawMode.OwnerDrawFixed


        LoopACheckTabStatus()
        LoopBCheckTabStatus()
        ' FormLoaded is set only after this first refresh and after the timer starts, so
        ' VisibleChanged does not refresh a form that is still loading.
        RefreshForm()

        tmrErrorProvider.Start()
        FormLoaded = True
    End Sub

    Private Sub SequoiaPowerStateTransition_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        If FormLoaded And Visible Then
            RefreshForm()
        End If
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' One extended window style bit is ORed into the base parameters, and every other
            ' style is kept.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Closing goes ahead only for Windows shutdown, an application exit call or the owner
        ' closing. Every other reason, such as the user closing the window, is cancelled.
        If e.CloseReason <> CloseReason.WindowsShutDown Then
            If e.CloseReason <> CloseReason.ApplicationExitCall Then
                If e.CloseReason <> CloseReason.FormOwnerClosing Then
                    e.Cancel = True
                End If
            End If
        End If

        MyBase.OnFormClosing(e)

        ' Otherwise, just hide it.
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        UpdateRegisters()
        ' This raises the same property name that RegisterUpdate_Event checks for, so any listener
        ' on "Sequoia" refreshes after the write.
        MainModule.frmMain.NotifyPropertyChanged("Sequoia")
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Refresh all the tabs with values from the board.
        RefreshForm()

        ' After reloading from the board, the write button's error and any changed caption are
        ' reset to their idle state.
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem, tbcLoopA.DrawItem, tbcLoopB.DrawItem
        Dim tabCtrl As TabControl = CType(sender, TabControl)
        Dim g As Graphics = e.Graphics
        Dim tabFont As Font = tabCtrl.Font
        Dim tabBrush As Brush = New SolidBrush(Color.Black)
        Dim tabBounds As RectangleF = tabCtrl.GetTabRect(e.Index)

        ' The selected tab is bold and blue. Both branches build a new Font, so disposing tabFont
        ' at the end never disposes the tab control's own font.
        If tabCtrl.SelectedIndex = e.Index Then
            tabFont = New Font(tabFont, FontStyle.Bold)
            tabBrush.Dispose()
            tabBrush = New SolidBrush(Color.Blue)
        Else
            tabFont = New Font(tabFont, FontStyle.Regular)
        End If

        ' A Tag above zero, set by CheckErrors, turns the text red but keeps the bold weight of a
        ' selected tab. Each old brush is disposed before it is replaced.
        If tabCtrl.TabPages(e.Index).Tag > 0 Then
            tabBrush.Dispose()
            tabBrush = New SolidBrush(Color.Red)
        End If

        Dim stringFlags As StringFormat = New StringFormat()
        stringFlags.Alignment = StringAlignment.Center
        stringFlags.LineAlignment = StringAlignment.Center
        g.DrawString(tabCtrl.TabPages(e.Index).Text, tabFont, tabBrush, tabBounds, stringFlags)
        stringFlags.Dispose()
        tabFont.Dispose()
        tabBrush.Dispose()
    End Sub

    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' The timer is stopped during the tick so the handler cannot re-enter while it works. It
        ' is restarted at the end, which keeps the checks running for the life of the form.
        tmrErrorProvider.Stop()

        ' check errors and check mode to determine enables
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then
            If GlobalVariables.Use8BitAddress Then
                ' In 8-bit mode the stored address is shown doubled, so 0x48 shows as 0x90.
                ' PadLeft keeps at least two digits, so 5 shows as 05.
                Text = "Power State Transition - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
            Else
                Text = "Power State Transition - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
            End If
        End If

        ' The branches are tried in order: no device selected, then input errors, then lost
        ' communication in online mode, then normal use. Only the first match applies.
        If SelectedDeviceIndex = -1 Then
            For Each c As Control In Controls
                c.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() Then
            ' in all cases - if an error exists, disable the write button
            For Each c As Control In Controls
                c.Enabled = True
            Next
            ' Holds up Write button disable statements
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)
        ElseIf GlobalVariables.OnLineMode And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
            ' only happens if in online mode
            For Each c As Control In Controls
                c.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            ' Holds up refresh from being disabled
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            For Each c As Control In Controls
                c.Enabled = True
            Next
            ' Allows the Write button to function as normal
            SetWarning(btnWrite, Nothing)
            ' Allows Refresh to function as normal
            SetWarning(btnRefresh, Nothing)
        End If

        ' The repaint shows any red tab markings from CheckErrors.
        tbcTopLevel.Refresh()

        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' FormError builds up across all pages. TabError is cleared after each control, so a page's
    ''' Tag reflects only its own controls. Each top-level Tag is reset to 0 first, so a page whose
    ''' errors are cleared stops showing red.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim FormError As Boolean = False
        Dim TabError As Boolean = False
        Dim tp As TabPage

        For Each tp In tbcTopLevel.TabPages
            tp.Tag = 0
            For Each c In tp.Controls
                CheckErrors(c, FormError, TabError)
                If TabError Then
                    tp.Tag = 1
                End If
                TabError = False
            Next
        Next
        Return FormError
    End Function

    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim itemInfo As Type = controlItem.GetType()
        Dim tabInfo As Boolean
        ' Types are matched exactly, so a control derived from TabControl, GroupBox or Panel is
        ' checked as a leaf and its children are not visited.
        If itemInfo Is GetType(TabControl) Then
            Dim tC As TabControl = DirectCast(controlItem, TabControl)
            For Each tp As TabPage In tC.TabPages
                tabInfo = False
                tp.Tag = 0
                For Each c As Control In tp.Controls
                    CheckErrors(c, formError, tabInfo)
                Next
                ' A nested page with an error is marked itself, and the error is also passed up
                ' through tabError so its parent top-level page turns red too.
                If tabInfo Then
                    tp.Tag = 1
                    tabError = True
                End If
            Next
        ElseIf itemInfo Is GetType(GroupBox) Then
            Dim g As GroupBox = DirectCast(controlItem, GroupBox)
            For Each c As Control In g.Controls
                CheckErrors(c, formError, tabError)
            Next
        ElseIf itemInfo Is GetType(Panel) Then
            Dim p As Panel = DirectCast(controlItem, Panel)
            For Each c As Control In p.Controls
                CheckErrors(c, formError, tabError)
            Next
        Else
            ' Only ErrorProvider1 counts here, so warnings set through WarningProvider never block
            ' the write button.
            If ErrorProvider1.GetError(controlItem).Length > 0 Then
                tabError = True
                formError = True
            End If
        End If
    End Sub

    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controlList As Control.ControlCollection)
        For Each ctl As Control In controlList
            Provider.SetIconPadding(ctl, 5)
            Provider.SetIconAlignment(ctl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctl.Controls)
        Next
    End Sub

    ''' <summary>
    ''' The error text of every control at any depth is appended to the caller's list in visiting
    ''' order, parents before their children. Controls with empty error text are skipped.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controlList As Control.ControlCollection, ByVal errors As List(Of String))
        Dim errorText As String
        For Each ctl As Control In controlList
            errorText = provider.GetError(ctl)
            If errorText.Length > 0 Then
                errors.Add(errorText)
            End If
            ErrorProviderErrorsList(provider, ctl.Controls, errors)
        Next
    End Sub

    Private Function GetError(ByVal sender As Object) As String
        Return Me.ErrorProvider1.GetError(sender)
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ' A null control is ignored rather than passed to the provider. Passing Nothing or an
        ' empty string as the text clears the icon.
        If Not sender Is Nothing Then
            Me.ErrorProvider1.SetError(sender, errorString)
        End If
    End Sub

    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        If Not sender Is Nothing Then
            ' This uses the separate warning provider, so warnings appear apart from the red-X
            ' errors that CheckErrors counts.
            Me.WarningProvider.SetError(sender, warningString)
        End If
    End Sub

End Class
