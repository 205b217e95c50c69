' A settings window for one VR14 device, which shows its register values and writes edits back
' through the main form. Load pads the error icons, makes the three tab controls owner-drawn,
' builds the control dictionary, refreshes once and then starts a polling timer. On each tick the
' timer reads the global device and group selection, retitles the window and uses CheckErrors to
' choose which controls and buttons are enabled and which warnings to show. CheckErrors also marks
' error-bearing tab pages through their Tag, and TabControl_DrawItem paints those tabs red.
' Closing the window only hides it, so the same instance is shown again later.
Option Explicit On

Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports TahoeGUI.FundamentalLibrary

Partial Public Class SierraBVR14
    Inherits System.Windows.Forms.Form

    '//---------------------------------------------------------------------------------------------------------------------------------

    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
#Region " Register Update code "
    '//---------------------------------------------------------------------------------------------------------------------------------
    Private FormLoaded As Boolean = False
    ''' <summary>
    ''' Declared WithEvents so that RegisterUpdate_Event receives PropertyChanged from the main
    ''' form; btnWrite_Click raises the same "SierraB" name through frmMain.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Changes to any other property name are ignored here.
        If e.PropertyName = "SierraB" Then
            Me.RefreshForm()
        End If
    End Sub
    '//---------------------------------------------------------------------------------------------------------------------------------
#End Region
    ''' <summary>
    ''' Both indices are copied from GlobalVariables on every timer tick; a device index of -1 means
    ''' no device is selected.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0
    '//---------------------------------------------------------------------------------------------------------------------------------
    Private Sub SierraBOnOffSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' FormLoaded becomes True only at the end of Load, so a visibility change during
        ' first-time setup does not refresh before the control dictionary exists.
        If Me.Visible = True And FormLoaded = True Then
            Call Me.RefreshForm()
        End If
    End Sub
    '//---------------------------------------------------------------------------------------------------------------------------------
    Private Sub SierraBSVID_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Iterates through the controls and sets the error provider padding to 5 pixels
        setIconPadding(Me.ErrorProvider1, Me.ErrorProvider1.ContainerControl.Controls)
        ' The warning provider walks the same control tree as ErrorProvider1, so both icon types
        ' sit at the same offset beside each control.
        setIconPadding(Me.WarningProvider, Me.ErrorProvider1.ContainerControl.Controls)

        ' The write button has its own error provider, which btnRefresh_Click clears.
        Me.errWriteButton.SetIconPadding(Me.btnWrite, 5)

        ' Only the first three column headers are restyled; the grid must have at least three
        ' columns.
        For Index = 0 To 2
            Me.dgvSvidAddress.Columns(Index).HeaderCell.Style.Font =
                New Font("Arial", 8, FontStyle.Regular)
            Me.dgvSvidAddress.Columns(Index).HeaderCell.Style.Alignment =
                DataGridViewContentAlignment.MiddleCenter
        Next

        ' Owner drawing hands tab painting to TabControl_DrawItem, which adds the bold, blue and
        ' red styles.
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed
        tbcLoopA.DrawMode = TabDrawMode.OwnerDrawFixed
        tbcLoopB.DrawMode = TabDrawMode.OwnerDrawFixed

        Me.lstAlwaysUpdate = New List(Of Control) From {txtLoopALoadlineSlope,
                                                         txtLoopAI2cVid,
                                                         txtLoopBLoadlineSlope,
                                                         txtLoopBI2CVID,
                                                     txtMiscProductID,
                                                     txtMiscProductRevision
                                                     }

        ' The dictionary is built before the first RefreshForm call in this method.
        BuildControlDictionary()
        Me.RefreshForm()

        'After initilaizing all the controls, start the timers so that errorproviders start
        Me.tmrErrorProvider.Start()
        ' Set last so that VisibleChanged refreshes only once setup is complete.
        Me.FormLoaded = True
    End Sub

    '//---------------------------------------------------------------------------------------------------------------------------------
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim ThisCP As CreateParams = MyBase.CreateParams
            ' The composited style double-buffers the whole window, which cuts flicker when the
            ' timer toggles controls and repaints tabs.
            ThisCP.ExStyle = ThisCP.ExStyle Or &H2000000 'WS_EX_COMPOSITED
            Return ThisCP
        End Get
    End Property
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' A user close, such as the title-bar X, is cancelled; shutdown, Application.Exit and
        ' owner closing are let through.
        If (e.CloseReason <> CloseReason.WindowsShutDown) AndAlso (e.CloseReason <> CloseReason.ApplicationExitCall) AndAlso
                  (e.CloseReason <> CloseReason.FormOwnerClosing) Then

            e.Cancel = True
        End If

        MyBase.OnFormClosing(e)
        ' The window is hidden in every case, so a cancelled close looks like a close while the
        ' instance is kept.
        Me.Hide()
    End Sub
    '//---------------------------------------------------------------------------------------------------------------------------------
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        Call UpdateRegisters()
        ' Announcing "SierraB" also reaches this form's own handler, which refreshes it from the
        ' written values.
        frmMain.NotifyPropertyChanged("SierraB")
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' The form is refreshed only when the read returns 0; the write button's error and caption
        ' are reset either way.
        If ReadSvidRegisters() = 0 Then
            RefreshForm()
        End If
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub
    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles tbcTopLevel.DrawItem, tbcLoopA.DrawItem, tbcLoopB.DrawItem
        Dim tc As TabControl = DirectCast(sender, TabControl) ' sender is the tabcontrol being painted
        Dim g As Graphics = e.Graphics
        Dim tabFont As Font = tc.Font
        Dim tabBrush As Brush = Brushes.Black
        Dim tabBounds As RectangleF = tc.GetTabRect(e.Index)

        ' The selected tab is drawn bold and blue, and other tabs regular and black.
        If tc.SelectedIndex = e.Index Then
            tabFont = New Font(tabFont, FontStyle.Bold)
            tabBrush = Brushes.Blue
        Else
            tabFont = New Font(tabFont, FontStyle.Regular)
        End If

        ' CheckErrors sets Tag to 1 on pages holding an error, and red then overrides blue. A page
        ' whose Tag was never set holds Nothing, which late binding compares as 0, so it is not
        ' red.
        If tc.TabPages.Item(e.Index).Tag > 0 Then
            tabBrush = Brushes.Red
        End If

        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        g.DrawString(tc.TabPages.Item(e.Index).Text, tabFont, tabBrush, tabBounds, sf)
        ' Both objects were created in this method, so disposing them leaves tc.Font untouched.
        sf.Dispose()
        tabFont.Dispose()

    End Sub
    '//---------------------------------------------------------------------------------------------------------------------------------
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' The timer is stopped while the tick runs and restarted at its end, so a tick never
        ' starts while the previous one is still running.
        tmrErrorProvider.Stop()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If (SelectedDeviceIndex <> -1) Then
            If GlobalVariables.Use8BitAddress = True Then
                ' In 8-bit mode the 7-bit address is doubled, which is a one-bit left shift: for
                ' example, 0x30 shows as 0x60. PadLeft keeps two hex digits, so address 5 shows as
                ' 0x05.
                Me.Text = "VR14 - " & "0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
            Else
                Me.Text = "VR14 - " & "0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
            End If
        End If

        '== Decide on form state ==
        If (SelectedDeviceIndex = -1) Then 'If no device has been selected then disable everything on the form
            'Disable everything
            For Each ctrl As Control In Me.Controls
                ' Only top-level controls are toggled; their children follow through their
                ' parent's Enabled state.
                ctrl.Enabled = False
            Next
            'setWarning the write and refresh buttons
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf (CheckErrors()) Then 'If errors were encountered then allow edits, but disable write
            'Enable everything
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = True
            Next
            'Disable write and send warning
            btnWrite.Enabled = False
            ' Field errors take priority over a lost connection because this branch is tested
            ' first.
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            'Put warning on refresh
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)
        ElseIf (GlobalVariables.OnLineMode And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0) Then
            'Enable everything
            For Each ctrl As Control In Me.Controls
                ' Reached only in online mode when the selected device reports i2cOK = 0; fields
                ' stay editable, but both device buttons are disabled.
                ctrl.Enabled = True
            Next
            'Disable write/refresh and send warning
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            'Enable everything
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = True
            Next
            'Remove any warnings
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If

        ' A repaint is forced so that the Tag colours set by CheckErrors appear on the top-level
        ' tabs.
        tbcTopLevel.Refresh()

        tmrErrorProvider.Start()
    End Sub

    '//---------------------------------------------------------------------------------------------------------------------------------
    Private Function CheckErrors() As Boolean
        ' HasError accumulates across the whole form, while TabError is reset after each control
        ' so that it reports only that control.
        Dim HasError As Boolean = False
        Dim TabError As Boolean = False
        For Each tp As TabPage In tbcTopLevel.TabPages
            tp.Tag = 0
            For Each ctrl In tp.Controls
                Call CheckErrors(DirectCast(ctrl, Control), HasError, TabError)
                If TabError Then
                    ' Once a page's Tag is 1 it stays 1, because later clean controls never reset
                    ' it.
                    tp.Tag = 1
                End If
                TabError = False
            Next
        Next
        Return HasError
    End Function
    ''' <summary>
    ''' Types are matched exactly, so subclasses of TabControl or GroupBox, and other containers
    ''' such as panels, are checked as single controls and their children are not visited. Each
    ''' nested tab page gets its own Tag, and any error in it is passed up through tabError.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)

        Dim ControlType As Type = controlItem.GetType()
        Dim GroupError As Boolean

        If ControlType = GetType(TabControl) Then
            Dim TC As TabControl = DirectCast(controlItem, TabControl)
            For Each tp As TabPage In TC.TabPages
                GroupError = False
                tp.Tag = 0
                For Each ctrl In tp.Controls
                    Call CheckErrors(DirectCast(ctrl, Control), formError, GroupError)
                Next
                If GroupError Then
                    tp.Tag = 1
                    tabError = True
                End If
            Next
        ElseIf ControlType = GetType(GroupBox) Then
            Dim GB As GroupBox = DirectCast(controlItem, GroupBox)
            For Each ctrl In GB.Controls
                Call CheckErrors(DirectCast(ctrl, Control), formError, tabError)
            Next
        Else
            ' Only ErrorProvider1 counts here; warnings from WarningProvider never block writing.
            If (Me.ErrorProvider1.GetError(controlItem).Length > 0) Then
                tabError = True
                formError = True
            End If
        End If
    End Sub
    '//---------------------------------------------------------------------------------------------------------------------------------
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        ' Recursion applies the padding and right alignment to every descendant, not just to
        ' direct children.
        For Each control As Control In controls
            Provider.SetIconPadding(control, 5)
            Provider.SetIconAlignment(control, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, control.Controls)
        Next
    End Sub

    '//---------------------------------------------------------------------------------------------------------------------------------
    Private Sub ClearMessages(ByRef targetControl As Control, Optional ByVal clearChildren As Boolean = False)
        ' Both the error and the warning are cleared. DoEvents then lets pending messages run,
        ' including repainting the icons, before any children are visited.
        SetError(targetControl, "")
        SetWarning(targetControl, "")
        Application.DoEvents()
        If (clearChildren = True) AndAlso (targetControl.HasChildren = True) Then
            For Each ctrl As Control In targetControl.Controls
                ClearMessages(ctrl, clearChildren)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Error texts are collected depth-first into the caller's list, with a parent before its
    ''' children; empty texts are skipped.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        Dim text As String
        For Each control As Control In controls
            text = provider.GetError(control)
            If (text.Length > 0) Then
                errors.Add(text)
            End If
            ErrorProviderErrorsList(provider, control.Controls, errors)
        Next
    End Sub
    '//---------------------------------------------------------------------------------------------------------------------------------
    Private Function GetError(ByVal sender As Object) As String
        ' A sender that is not a Control makes DirectCast throw InvalidCastException.
        Return ErrorProvider1.GetError(DirectCast(sender, Control))
    End Function
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(DirectCast(sender, Control), errorString)
    End Sub
    ''' <summary>
    ''' WarningProvider is a second ErrorProvider used for warnings; an empty or Nothing text
    ''' removes the icon.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(DirectCast(sender, Control), warningString)
    End Sub
    '//---------------------------------------------------------------------------------------------------------------------------------
    Public Sub New(Optional ByVal LoopNumber As Integer = 0)

        InitializeComponent()
        ' The opening tab is chosen after InitializeComponent has created the tab controls.
        SetTopLevelTab(LoopNumber)

    End Sub
    Public Sub SetTopLevelTab(ByVal LoopNumber As Integer)
        ' Loop 0 opens loop A and loop 1 opens loop B, each on its inner tab at index 1; any other
        ' number sets only the top-level index.
        Me.tbcTopLevel.SelectedIndex = LoopNumber
        If LoopNumber = 0 Then
            Me.tbcLoopA.SelectedIndex = 1
        ElseIf LoopNumber = 1 Then
            Me.tbcLoopB.SelectedIndex = 1
        End If
    End Sub
End Class
