' A window for viewing and writing the current-sense settings of the device selected in the main
' window. It refreshes when a "Tahoe" property-change notice arrives, when it becomes visible
' after loading, or when Refresh is pressed. Write pushes the registers and then raises that same
' notice. A timer re-reads the global device selection on each tick, retitles the window with the
' device's I2C address, and enables or disables controls and warnings by validation errors and
' link state. Tabs holding controls with errors are painted red, and closing by the user only
' hides the window.
Partial Public Class TahoeCurrentSense
    Inherits System.Windows.Forms.Form

    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "Tahoe" Then
            RefreshForm()
        End If
    End Sub

    Private Sub DesignTool_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Visibility changes during first show come before Load has built the control dictionary,
        ' so refreshing waits until Load sets FormLoaded, its last step.
        If Me.Visible And FormLoaded Then
            RefreshForm()
        End If
    End Sub

    Private Sub TahoeCurrentSense_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)

        ' Owner-draw mode is what makes tbcTopLevel raise DrawItem, so TabControl_DrawItem paints
        ' every tab header.
        tbcTopLevel.DrawMode = Windows.Forms.TabDrawMode.OwnerDrawFixed
        BuildControlDictionary()
        RefreshForm()

        ' Starts the validation loop; the tick handler stops and restarts this timer itself.
        tmrErrorProvider.Start()

        FormLoaded = True
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' ORs a fixed extended-style bit into the parameters used when the window handle is
            ' created.
            cp.ExStyle = cp.ExStyle Or 33554432
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        ' Only shutdown, Application.Exit and owner closing may close the form; any other close,
        ' such as the title-bar X, is cancelled so the instance and its state survive. The form is
        ' hidden in every case.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso _
         e.CloseReason <> CloseReason.FormOwnerClosing Then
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
        frmMain.NotifyPropertyChanged("Tahoe")
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        ' Clears the error mark and restores the caption on the write button, undoing any
        ' failed-write state.
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem
        Dim tabCtrl As TabControl = CType(sender, TabControl)
        Dim g As Graphics = e.Graphics
        Dim tabFont As Font = tabCtrl.Font
        Dim tabBrush As New SolidBrush(Color.Black)
        Dim r As RectangleF = tabCtrl.GetTabRect(e.Index)

        ' Selected tab is bold blue, others regular black; an error Tag then forces red, so a
        ' selected tab with errors is bold red.
        If tabCtrl.SelectedIndex = e.Index Then
            tabFont = New Font(tabFont, FontStyle.Bold)
            tabBrush.Color = Color.Blue
        Else
            tabFont = New Font(tabFont, FontStyle.Regular)
        End If

        If tabCtrl.TabPages.Item(e.Index).Tag > 0 Then
            tabBrush.Color = Color.Red
        End If

        Dim stringFlags As New StringFormat()
        stringFlags.Alignment = StringAlignment.Center
        stringFlags.LineAlignment = StringAlignment.Center
        g.DrawString(tabCtrl.TabPages.Item(e.Index).Text, tabFont, tabBrush, r, stringFlags)
        stringFlags.Dispose()
        tabBrush.Dispose()
        ' Both branches create a new Font, so this disposes the copy and never tabCtrl.Font.
        tabFont.Dispose()
    End Sub

    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        Dim tmpControl As Control

        ' Stopped for the handler's duration so ticks cannot stack, then restarted at the end.
        tmrErrorProvider.Stop()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then
            If GlobalVariables.Use8BitAddress Then
                ' 8-bit mode doubles the address, which is the 7-bit address shifted left one bit;
                ' 0x40 shows as "0x80". PadLeft makes 5 show as "05".
                Me.Text = "Current Sense - 0x" + Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
            Else
                Me.Text = "Current Sense - 0x" + Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
            End If
        End If


        CheckWarnings()

        ' Throw warnings associated with available features
        If SelectedDeviceIndex = -1 Then
            ' With no device selected, every top-level control is disabled and both buttons get
            ' the same warning.
            For Each tmpControl In Me.Controls
                tmpControl.Enabled = False
            Next

            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")

        ElseIf CheckErrors() Then
            ' On validation errors, controls stay enabled for correction, but Write is blocked
            ' while Refresh still works.
            For Each tmpControl In Me.Controls
                tmpControl.Enabled = True
            Next

            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)

        ElseIf GlobalVariables.OnLineMode And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
            ' Online with i2cOK equal to 0, both Write and Refresh are disabled, since neither can
            ' reach the board.
            For Each tmpControl In Me.Controls
                tmpControl.Enabled = True
            Next

            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            For Each tmpControl In Me.Controls
                tmpControl.Enabled = True
            Next
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If

        ' Repaints the headers so Tag values just set by CheckErrors show as red tabs.
        tbcTopLevel.Refresh()
        tmrErrorProvider.Start()
    End Sub


    ''' <summary>
    ''' Resets each top-level tab's Tag to 0, then sets it to 1 if any control inside has error
    ''' text. Returns True if any error exists anywhere.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim FormError As Boolean = False
        Dim tabError As Boolean = False

        For Each tab As TabPage In tbcTopLevel.TabPages
            tab.Tag = 0
            For Each controlItem In tab.Controls
                CheckErrors(controlItem, FormError, tabError)
                If tabError Then tab.Tag = 1
                ' tabError is cleared per control, but a Tag of 1 already set is never reset
                ' within the loop.
                tabError = False
            Next
        Next

        Return FormError
    End Function

    ''' <summary>
    ''' Recurses only into controls whose exact type is TabControl or GroupBox; any other control,
    ''' containers included, is checked only for its own error. Nested tabs get their own Tag, and
    ''' an error there also flags the enclosing tab through tabError.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim ctrType As Type = controlItem.GetType
        If ctrType Is GetType(TabControl) Then
            Dim tc As TabControl = CType(controlItem, TabControl)
            For Each tab As TabPage In tc.TabPages
                Dim subTabError As Boolean = False
                tab.Tag = 0

                For Each subItem As Control In tab.Controls
                    CheckErrors(subItem, formError, subTabError)
                Next

                If subTabError Then
                    tab.Tag = 1
                    tabError = True
                End If
            Next
        ElseIf ctrType Is GetType(GroupBox) Then
            Dim gb As GroupBox = CType(controlItem, GroupBox)

            For Each ctrItem As Control In gb.Controls
                CheckErrors(ctrItem, formError, tabError)
            Next
        Else
            ' A control counts as faulty when ErrorProvider1 holds a non-empty message for it.
            If ErrorProvider1.GetError(controlItem).Length > 0 Then
                tabError = True
                formError = True
            End If
        End If
    End Sub


    Private Sub CheckWarnings()

    End Sub

    Private Sub setErrorIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)

    End Sub

End Class
