' Drives a window for viewing and editing the Sequoia on/off settings of the device selected in
' the main window. Its fields are refreshed when it loads, when it becomes visible again and when
' a "Sequoia" property change arrives. A repeating timer re-reads the selected group and device,
' shows the device's I2C address in the title, and enables controls and sets warnings on the Write
' and Refresh buttons according to the selection, field errors and link state. Each tab page's Tag
' is set to 1 when a control inside it has an error, and the owner-drawn tab headers then show
' that page in red.
Partial Public Class SequoiaOnOffSettings
    Inherits System.Windows.Forms.Form

    '***************************************************************************************************
    'Create object variable on the Main Form so we can receive Raise_Property_Changed events

    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Only changes named "Sequoia" matter here, which is the same name btnWrite_Click passes
        ' to frmMain.NotifyPropertyChanged.
        If e.PropertyName = "Sequoia" Then
            Call RefreshForm()
        End If
    End Sub
    '***************************************************************************************************

    Private Sub SequoiaOnOffSettings_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        ' FormLoaded stays False until Load has built the control dictionary, so becoming visible
        ' before then does not refresh.
        If Me.Visible = True And FormLoaded = True Then
            Call RefreshForm()
        End If
    End Sub

    Private Sub SequoiaOnOffSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both providers pad every control on the form, nested ones included, so their icons sit
        ' at the middle right of each field.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)

        ' Owner drawing is what makes TabControl_DrawItem run, so that tabs with errors can be
        ' coloured.
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed

        BuildControlDictionary()
        RefreshForm()
        tmrErrorProvider.Start()
        ' Set last, so VisibleChanged starts refreshing only after the first refresh here has run.
        FormLoaded = True
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' ORs one extended window style bit into the style the base form would create.
            cp.ExStyle = cp.ExStyle Or 33554432
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Only shutdown, application exit and owner closing may really close the form. Any other
        ' close is cancelled and the form is just hidden, so it can be shown again with its state
        ' kept.
        If e.CloseReason <> CloseReason.WindowsShutDown _
        AndAlso e.CloseReason <> CloseReason.ApplicationExitCall _
        AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then e.Cancel = True
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnWrite.Click
        Call UpdateRegisters()
        frmMain.NotifyPropertyChanged("Sequoia")
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Call RefreshForm()
        ' Clears the Write button's error icon and resets its caption to the default.
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem
        Dim gAxis As Graphics
        Dim tcTab As TabControl
        Dim drawFont As Font
        Dim defaultBrush As SolidBrush
        Dim rRectangle As RectangleF
        Dim SF As StringFormat

        tcTab = CType(sender, TabControl)
        gAxis = e.Graphics
        drawFont = tcTab.Font
        defaultBrush = New SolidBrush(System.Drawing.Color.Black)
        rRectangle = tcTab.GetTabRect(e.Index)

        'Do formatting based on whether or not tab is selected
        If tcTab.SelectedIndex = e.Index Then
            ' A new Font is made in both branches, so disposing drawFont at the end never disposes
            ' the tab control's own font.
            drawFont = New Font(drawFont, FontStyle.Bold)
            defaultBrush.Color = System.Drawing.Color.Blue
        Else
            'define the font style of tabs when not selected
            drawFont = New Font(drawFont, FontStyle.Regular)
        End If

        ' The Tag is set to 1 by CheckErrors. Red is applied after the selection colour, so a
        ' selected tab with errors shows red rather than blue.
        If tcTab.TabPages(e.Index).Tag > 0 Then
            defaultBrush.Color = System.Drawing.Color.Red
        End If

        SF = New StringFormat()
        SF.Alignment = StringAlignment.Center
        SF.LineAlignment = StringAlignment.Center
        gAxis.DrawString(tcTab.TabPages(e.Index).Text, _
            drawFont, defaultBrush, rRectangle, SF)
        SF.Dispose()
        defaultBrush.Dispose()
        drawFont.Dispose()
    End Sub

    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' The timer is stopped while this work runs and restarted at the end, so ticks never
        ' overlap.
        tmrErrorProvider.Stop()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then
            If Use8BitAddress Then
                ' In 8-bit mode the stored address is doubled before it is shown. For example,
                ' address 0x20 shows as "0x40", and address 5 shows as "0x0A" after padding to two
                ' digits.
                Me.Text = "On/Off Settings - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
            Else
                Me.Text = "On/Off Settings - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
            End If
        End If

        Call CheckWarnings()

        ' The branches run in order of priority: no device, then field errors, then lost I2C link,
        ' then the normal state. Each branch first enables or disables every top-level control,
        ' then adjusts the two buttons.
        If SelectedDeviceIndex = -1 Then  'Invalid Selection
            For Each c As Control In Me.Controls
                c.Enabled = False
            Next
            Call SetWarning(btnWrite, "Select a valid device in the Main Window.")
            Call SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() = True Then    'Invalid Values
            For Each c As Control In Me.Controls
                c.Enabled = True
            Next
            btnWrite.Enabled = False
            Call SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            Call SetWarning(btnRefresh, Nothing)
        ElseIf OnLineMode = True And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then 'I2C May Not Be OK
            For Each c As Control In Me.Controls
                c.Enabled = True
            Next
            btnWrite.Enabled = False
            Call SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            Call SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else 'No Errors
            For Each c As Control In Me.Controls
                c.Enabled = True
            Next
            Call SetWarning(btnWrite, Nothing)
            Call SetWarning(btnRefresh, Nothing)
        End If

        ' Repaints the tab headers so that Tag changes made by CheckErrors show up.
        tbcTopLevel.Refresh()

        tmrErrorProvider.Start()
    End Sub

    Private Function CheckErrors() As Boolean
        Dim isError As Boolean = False
        Dim isTabError As Boolean = False

        For Each tp As TabPage In tbcTopLevel.TabPages
            ' Each page's flag is reset on every check, so a page turns back from red once its
            ' errors are cleared. isTabError is reset after each control so that one control's
            ' error does not carry into the next.
            tp.Tag = 0  'Set no errors by default
            For Each c As Control In tp.Controls
                CheckErrors(c, isError, isTabError)
                If (isTabError) Then tp.Tag = 1
                isTabError = False
            Next
        Next

        Return isError
    End Function

    ''' <summary>
    ''' Only exact TabControl and GroupBox types are descended into. Any other control counts as an
    ''' error only if ErrorProvider1 holds a non-empty error string for it. A nested tab page with
    ''' an error gets its own Tag set to 1 and also flags the enclosing page.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim tabCnt As Control
        Dim groupCnt As Control
        Dim isTabError As Boolean
        Dim tc As TabControl
        Dim gb As GroupBox
        Dim controlType As Type

        controlType = controlItem.GetType()

        If controlType = GetType(TabControl) Then 'Is Tab Control
            tc = CType(controlItem, TabControl)
            For Each tabCnt In tc.TabPages
                isTabError = False
                tabCnt.Tag = 0 'Set no errors by default
                For Each groupCnt In CType(tabCnt, TabPage).Controls
                    CheckErrors(groupCnt, formError, isTabError)
                Next
                If isTabError = True Then
                    tabCnt.Tag = 1
                    tabError = True
                End If
            Next
        ElseIf controlType = GetType(GroupBox) Then 'Is Group Box
            gb = CType(controlItem, GroupBox)
            For Each item As Control In gb.Controls
                Call CheckErrors(item, formError, tabError)
            Next
        ElseIf ErrorProvider1.GetError(controlItem).Length > 0 Then
            tabError = True 'Flag Tab
            formError = True
        End If
    End Sub

    Private Sub CheckWarnings()

    End Sub

    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        'Add padding for each control to make space for exclamation mark, and
        'align it to the middle of the textbox
        For Each ctrl As Control In controls
            ' Recursing into ctrl.Controls gives the same padding and alignment to controls inside
            ' group boxes and tab pages.
            Provider.SetIconPadding(ctrl, 5)
            Provider.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctrl.Controls)
        Next
    End Sub

    ''' <summary>
    ''' Collects every non-empty error string from the given controls and all their descendants, in
    ''' depth-first order, into the list the caller passes in.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As System.Windows.Forms.ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        Dim error_string As String
        For Each ctrl As Control In controls
            error_string = provider.GetError(ctrl)
            If error_string.Length > 0 Then
                errors.Add(error_string)
            End If
            ErrorProviderErrorsList(provider, ctrl.Controls, errors)
        Next
    End Sub

    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    ''' <summary>
    ''' A Nothing sender is ignored rather than passed to the provider.
    ''' </summary>
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        If Not sender Is Nothing Then
            ErrorProvider1.SetError(sender, errorString)
        End If
    End Sub

    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        If Not sender Is Nothing Then
            ' Warnings use the separate WarningProvider, not ErrorProvider1, so CheckErrors does
            ' not count them. Passing Nothing as the text clears the warning icon.
            WarningProvider.SetError(sender, warningString)
        End If
    End Sub
End Class
