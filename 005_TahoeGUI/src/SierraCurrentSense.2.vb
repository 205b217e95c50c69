' Keeps a register-editing window for the current-sense device in step with the main window and
' with itself. A "Sierra" property-change notification from the main form, or the form becoming
' visible again, triggers RefreshForm, and writing registers raises that same notification. A
' repeating timer re-reads the globally selected group and device, puts the device's I2C address
' in the title, and scans every tab's controls for error icons. It records each tab's error state
' in its Tag, which the owner-drawn tab headers paint red, and it enables or disables Write and
' Refresh to match. Closing by the user only hides the form, so one instance and its state are
' reused.
Partial Public Class SierraCurrentSense
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filled by BuildControlDictionary during Load, before the first RefreshForm.
    ''' </summary>
    Dim ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' Set only at the end of Load, so VisibleChanged cannot refresh before the dictionary exists
    ''' and Load's own refresh has run.
    ''' </summary>
    Dim FormLoaded As Boolean = False

    ''' <summary>
    ''' Declared WithEvents on frmMain so that the main form's PropertyChanged events reach
    ''' RegisterUpdate_Event.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

    Private Sub RegisterUpdate_Event(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' btnWrite_Click raises this same name, so this form also refreshes after its own write.
        If e.PropertyName = "Sierra" Then RefreshForm()
    End Sub

    Private Sub DesignTool_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible And FormLoaded Then
            RefreshForm()
        End If
    End Sub

    Private Sub SierraCurrentSense_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Padding is applied recursively to every nested control, and the warning icons use the
        ' same control tree as the error icons.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)
        ' Owner drawing hands tab header painting to TabControl_DrawItem, where error tabs turn
        ' red.
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed
        BuildControlDictionary()
        RefreshForm()
        ' Started only after the first refresh; each tick stops it and restarts it at the end.
        tmrErrorProvider.Start()

        FormLoaded = True
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' ORs one more extended-style bit into the base window styles, keeping all existing
            ' bits.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' A user close (title-bar X) is cancelled; Windows shutdown, Application.Exit and owner
        ' closing are allowed through.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso
 e.CloseReason <> CloseReason.ApplicationExitCall AndAlso
 e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If

        MyBase.OnFormClosing(e)
        ' Runs for every close reason, so a cancelled close leaves the instance alive but hidden.
        Me.Hide()    'Hide, NOT close
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(sender As Object, e As EventArgs) Handles btnWrite.Click
        UpdateRegisters()
        ' Raised after the write, so every listener, this form included, reloads the values just
        ' written.
        frmMain.NotifyPropertyChanged("Sierra")

    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        RefreshForm()
        ' Clears any error icon on Write and restores its default caption.
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem
        Dim tabControl As TabControl = sender
        Dim g As Graphics = e.Graphics
        Dim tabFont As Font = tabControl.Font
        Dim tabBrush As SolidBrush = New SolidBrush(Color.Black)

        If e.Index < tbcTopLevel.TabPages.Count Then
            Dim tabBounds As RectangleF = tabControl.GetTabRect(e.Index)
            If tabControl.SelectedIndex = e.Index Then
                ' Both branches replace tabFont with a new Font, so the Dispose below frees only
                ' that copy and never the control's own font.
                tabFont = New Font(tabFont, FontStyle.Bold)
                tabBrush.Color = Color.Blue
            Else
                tabFont = New Font(tabFont, FontStyle.Regular)
            End If

            ' Tag is set to 1 by CheckErrors when the page holds a control with an error; red then
            ' overrides the blue of a selected tab.
            If tabControl.TabPages(e.Index).Tag > 0 Then
                tabBrush.Color = Color.Red
            End If

            Dim stringFlags As New StringFormat()
            stringFlags.Alignment = StringAlignment.Center
            stringFlags.LineAlignment = StringAlignment.Center
            g.DrawString(tabControl.TabPages(e.Index).Text, tabFont, tabBrush, tabBounds, stringFlags)
            stringFlags.Dispose()
            tabFont.Dispose()
        End If
        tabBrush.Dispose()
    End Sub


    'Timer triggers as the user examines the form. This is how we know if the user has selected a new device
    '   It also enables the 'write to device' button which could have previously been disabled by the 'check errors' code
    Dim SelectedDeviceIndex As Integer = 0
    ''' <summary>
    ''' Cached each tick from GlobalVariables; a device index of -1 means nothing is selected.
    ''' </summary>
    Dim SelectedGroupIndex As Integer = 0
    Private Sub tmrErrorProvider_Tick(sender As Object, e As EventArgs) Handles tmrErrorProvider.Tick
        ' Stopped while the tick works so that ticks cannot overlap.
        tmrErrorProvider.Stop()

        'There was a change in device selected, so update labels/text boxes with any new information
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then
            If GlobalVariables.Use8BitAddress Then
                ' The 8-bit form is the stored address times two, e.g. 0x48 shows as "0x90";
                ' PadLeft turns a one-digit result such as "5" into "05".
                Me.Text = "Current Sense - 0x" + Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Current Sense - 0x" + Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        CheckWarnings()

        'if no group selected then
        If SelectedDeviceIndex = -1 Then

            ' With no device every top-level control is disabled, and both buttons get a warning
            ' explaining why.
            For Each control As Control In Me.Controls
                control.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")

        ElseIf CheckErrors() Then
            'Disable the Write button since there is an error that the user needs to fix first
            For Each control As Control In Me.Controls
                control.Enabled = True
            Next
            ' Write stays disabled while any error icon exists; Refresh remains usable and has its
            ' warning cleared.
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)

        ElseIf (OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0) Then
            'Disable the Write button since there is an error that the user needs to fix first
            For Each control As Control In Me.Controls
                control.Enabled = True
            Next
            ' In online mode, a device whose i2cOK is 0 blocks both writing and refreshing.
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            'Enable the Write button since there are no outstanding errors
            For Each control As Control In Me.Controls
                control.Enabled = True
            Next
            ' Passing Nothing removes the warning icons.
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If

        ' Repaints the tab headers so their colours follow the Tag values just recomputed.
        tbcTopLevel.Refresh()
        tmrErrorProvider.Start()
    End Sub

    Private Function CheckErrors() As Boolean
        Dim thereIsError As Boolean = False

        For Each tp As TabPage In tbcTopLevel.TabPages
            tp.Tag = 0

            For Each item In tp.Controls
                ' The function's own name is its return variable, passed ByRef, so any nested
                ' error sets the result directly. thereIsError is reset per control, but a page's
                ' Tag, once 1, stays 1.
                CheckErrors(item, CheckErrors, thereIsError)
                If thereIsError Then tp.Tag = 1

                thereIsError = False
            Next
        Next
        Return CheckErrors
    End Function

    ''' <summary>
    ''' Exact type matching means only TabControl and GroupBox are searched. Any other control, even
    ''' one with children, counts as an error only if ErrorProvider1 has text for it.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim o As Object = controlItem
        Dim w As Type = o.GetType()

        If w = GetType(TabControl) Then

            For Each tabpage As TabPage In DirectCast(o, TabControl).TabPages
                Dim thereIsError As Boolean = False
                tabpage.Tag = 0

                For Each item As Control In tabpage.Controls
                    ' Each nested page gets its own Tag, and its error also marks the enclosing
                    ' tab through tabError.
                    CheckErrors(item, formError, thereIsError)
                Next
                If thereIsError Then
                    tabpage.Tag = 1
                    tabError = True
                End If
            Next
        ElseIf w = GetType(GroupBox) Then

            For Each item As Control In DirectCast(o, GroupBox).Controls
                CheckErrors(item, formError, tabError)
            Next
        ElseIf ErrorProvider1.GetError(controlItem).Length > 0 Then
            tabError = True
            formError = True
        End If
    End Sub

    Private Sub CheckWarnings()

    End Sub
    '________________________Validating User Input (Error Provider Stuff)__________________________________


    Private Sub setErrorIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)

    End Sub

    ''' <summary>
    ''' Sets 5-pixel, middle-right icons on every control at any depth of the collection.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each ctrl As Control In controls
            Provider.SetIconPadding(ctrl, 5)
            Provider.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctrl.Controls)
        Next
    End Sub

    ''' <summary>
    ''' Appends non-empty error messages depth-first to the caller's list, parents before their
    ''' children.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        For Each ctrl As Control In controls
            Dim errorMsg As String = provider.GetError(ctrl)
            If errorMsg.Length > 0 Then
                errors.Add(errorMsg)
            End If
            ErrorProviderErrorsList(provider, ctrl.Controls, errors)
        Next
    End Sub

    Private Function GetError(ByVal sender As Object) As String
        Return Me.ErrorProvider1.GetError(DirectCast(sender, Control))
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        Me.ErrorProvider1.SetError(DirectCast(sender, Control), errorString)
    End Sub

    ''' <summary>
    ''' A Nothing or empty string clears the warning icon on that control.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        Me.WarningProvider.SetError(DirectCast(sender, Control), warningString)
    End Sub

    Public Sub New(Optional ByVal LoopNumber As Integer = 0)

        '' This call is required by the designer.
        InitializeComponent()
        ' Must follow InitializeComponent, which creates tbcTopLevel; the default LoopNumber of 0
        ' selects the first tab.
        SetTopLevelTab(LoopNumber)

    End Sub

    Public Sub SetTopLevelTab(LoopNumber As Integer)
        tbcTopLevel.SelectedIndex = LoopNumber
    End Sub
End Class
