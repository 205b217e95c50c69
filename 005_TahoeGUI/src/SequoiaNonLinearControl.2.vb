' Edits the nonlinear loop settings of the selected device in a dialog with a top-level tab
' control and nested loop A and loop B tab controls. Load copies the trackbar values from the
' device record in Board, builds the control dictionary and refreshes the form. A repeating timer
' then re-reads the selected device, updates the title and checks the error providers. It turns
' any tab holding an error red and enables or disables the Write and Refresh buttons. Writing
' raises the "Sequoia" property change on frmMain, and this form refreshes itself through the same
' event.
Imports System.ComponentModel

Partial Public Class SequoiaNonLinearControl
    Inherits Form

    ''' <summary>
    ''' LoopNumber picks the top-level tab before the form is shown, so the dialog can open on
    ''' either loop.
    ''' </summary>
    Sub New(Optional ByVal LoopNumber As Integer = 0)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        SetTabSelection(LoopNumber)
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' LoopNumber 0 selects the first sub-tab of loop A, and any other value selects the first
    ''' sub-tab of loop B.
    ''' </summary>
    Public Sub SetTabSelection(ByVal LoopNumber As Integer)
        tbcTopLevel.SelectedIndex = LoopNumber
        If LoopNumber = 0 Then
            tbcLoopA.SelectedIndex = 0
        Else
            tbcLoopB.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Any source raising "Sequoia" on frmMain triggers this refresh, including this form's own
    ''' Write button.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "Sequoia" Then
            RefreshForm()
        End If
    End Sub

    Dim ControlDictionary As New Dictionary(Of String, RegisterClass)
    Dim ErrorDetected As Boolean = False
    ''' <summary>
    ''' Declared WithEvents so that RegisterUpdate_Event receives frmMain's PropertyChanged
    ''' notifications.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    ''' <summary>
    ''' Keeps VisibleChanged from calling RefreshForm until Load has finished building the
    ''' dictionary and the first refresh.
    ''' </summary>
    Dim FormLoaded As Boolean = False
    ''' <summary>
    ''' Starts at 0 for Load and is replaced on each timer tick by the global selection, where -1
    ''' means no device is selected.
    ''' </summary>
    Dim SelectedDeviceIndex As Integer = 0
    Dim SelectedGroupIndex As Integer = 0

    Private Sub SequoiaNonLinearControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)

        FormGroupIndex = SelectedGroupIndex
        FormDeviceIndex = SelectedDeviceIndex

        ' The trackbars take the values stored on the device record at indices 0/0, because the
        ' timer has not yet run to read the global selection.
        trkLoopADvidOvershoot.Value = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkLoopAOvershoot
        trkLoopADvidUndershoot.Value = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkLoopAundershoot
        trkLoopBDvidOvershoot.Value = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkloopBOvershoot
        trkLoopBDvidUndershoot.Value = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkloopBundershoot

        ' The tab controls must be owner-drawn, or TabControl_DrawItem never runs and error tabs
        ' are not coloured.
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed
        tbcLoopA.DrawMode = TabDrawMode.OwnerDrawFixed
        tbcLoopB.DrawMode = TabDrawMode.OwnerDrawFixed

        BuildControlDictionary()
        RefreshForm()

        tmrErrorProvider.Start()
        FormLoaded = True
    End Sub
    Private Sub SequoiaNonLinearControl_VisibleChanged(sender As Object, e As System.EventArgs) Handles MyBase.VisibleChanged
        If FormLoaded And Me.Visible Then
            RefreshForm()
        End If
    End Sub
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            'Stops the form from flickering when updated. 
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            ' This is the composited extended window style, which double-buffers painting of the
            ' form and all of its child controls.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        'Ensures that the form can only be closed from within the program.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            ' Other close reasons, such as the user clicking the close box, are cancelled. The
            ' base call still runs, and the form is hidden in every case so its state survives for
            ' the next time it is shown.
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        UpdateRegisters()
        frmMain.NotifyPropertyChanged("Sequoia")
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        ' Clears the write-button error and restores the caption, returning the button to its
        ' default state after a refresh.
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles _
       tbcLoopB.DrawItem, tbcLoopA.DrawItem, tbcTopLevel.DrawItem
        Dim Selected As TabControl = CType(sender, TabControl)
        Dim textBrush As New SolidBrush(Color.Black)
        Dim g As Graphics = e.Graphics
        Dim f As Font = Selected.Font
        Dim tabFormat As New StringFormat()
        Dim tabBounds As RectangleF = Selected.GetTabRect(e.Index)

        If Selected.SelectedIndex = e.Index Then
            ' A new Font is created in both branches, so disposing f at the end never disposes the
            ' tab control's own Font.
            f = New Font(f, FontStyle.Bold)
            textBrush.Dispose()
            textBrush = New SolidBrush(Color.Blue)
        Else
            f = New Font(f, FontStyle.Regular)
        End If
        ' Tag is set to 1 by CheckErrors on pages that hold an error. Red overrides blue here, so
        ' an erroneous page stays bold but shows red when it is selected.
        If Selected.TabPages(e.Index).Tag > 0 Then
            textBrush.Dispose()
            textBrush = New SolidBrush(Color.Red)
        End If
        tabFormat.Alignment = StringAlignment.Center
        tabFormat.LineAlignment = StringAlignment.Center
        g.DrawString(Selected.TabPages(e.Index).Text, f, textBrush, tabBounds, tabFormat)
        textBrush.Dispose()
        f.Dispose()
        tabFormat.Dispose()
    End Sub

    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        Dim controlItem As Control

        ' The timer is stopped while the tick runs and restarted at the end, so the next interval
        ' counts from the end of this pass.
        tmrErrorProvider.Stop()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then
            ' The 8-bit form doubles the stored address: 0x48 is shown as "0x90". PadLeft keeps
            ' two digits, so 5 is shown as "05".
            If Use8BitAddress = True Then
                Me.Text = "Nonlinear - 0x" + Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
            Else
                Me.Text = "Nonlinear - 0x" + Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
            End If
        End If

        ' Only the form's top-level controls are toggled. Their children follow their container's
        ' Enabled state.
        If SelectedDeviceIndex = -1 Then
            For Each controlItem In Me.Controls
                controlItem.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() Then
            For Each controlItem In Me.Controls
                controlItem.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)
        ElseIf GlobalVariables.OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = False Then
            For Each controlItem In Me.Controls
                controlItem.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            For Each controlItem In Me.Controls
                controlItem.Enabled = True
            Next
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If

        ' The repaint makes DrawItem pick up the page Tags that CheckErrors has just updated.
        tbcTopLevel.Refresh()
        tbcLoopA.Refresh()
        tbcLoopB.Refresh()

        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' Each top-level page's Tag is reset to 0 and set to 1 if any descendant has an error text.
    ''' tabError is cleared after each child so it does not leak between pages. Example: an error on
    ''' a control inside a GroupBox on a loop A sub-page marks that sub-page, the loop A top page
    ''' and the returned form flag.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim targetTabControl As TabPage
        Dim formError As Boolean = False
        Dim tabError As Boolean = False

        For Each targetTabControl In tbcTopLevel.TabPages
            targetTabControl.Tag = 0
            For Each childControl As Control In targetTabControl.Controls
                CheckErrors(childControl, formError, tabError)
                If tabError Then targetTabControl.Tag = 1
                tabError = False
            Next
        Next
        Return formError
    End Function
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim typeTest As Type = controlItem.GetType()
        Dim targetTabcontrol As TabControl
        Dim targetTabPage As TabPage
        Dim targetTab As GroupBox
        Dim targetPanel As Panel
        Dim childControl As Control

        ' Exact type comparison is used, so a subclass of TabControl, GroupBox or Panel falls
        ' through to the leaf branch and its children are not searched.
        If typeTest Is GetType(TabControl) Then
            targetTabcontrol = DirectCast(controlItem, TabControl)
            For Each targetTabPage In targetTabcontrol.TabPages
                ' Each nested page keeps its own flag for its Tag, and that flag is propagated
                ' upward through tabError.
                Dim localTabError As Boolean = False
                targetTabPage.Tag = 0
                For Each childControl In targetTabPage.Controls
                    CheckErrors(childControl, formError, localTabError)
                Next
                If localTabError Then
                    targetTabPage.Tag = 1
                    tabError = True
                End If
            Next
        ElseIf typeTest Is GetType(GroupBox) Then
            targetTab = DirectCast(controlItem, GroupBox)
            For Each childControl In targetTab.Controls
                CheckErrors(childControl, formError, tabError)
            Next
        ElseIf typeTest Is GetType(Panel) Then
            targetPanel = DirectCast(controlItem, Panel)
            For Each childControl In targetPanel.Controls
                CheckErrors(childControl, formError, tabError)
            Next
        Else
            Dim errorText As String
            If TypeOf controlItem Is ComboBox Then
                ' A ComboBox's error is read from its parent container rather than from the
                ' ComboBox itself.
                errorText = ErrorProvider1.GetError(controlItem.Parent)
            Else
                errorText = ErrorProvider1.GetError(controlItem)
            End If
            If errorText.Length > 0 Then
                tabError = True
                formError = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Recursively applies 5-pixel padding and middle-right alignment to every descendant of the
    ''' collection.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        'Ensures all of the error icon displays are correct.
        For Each GUI_Control As Control In controls
            Provider.SetIconPadding(GUI_Control, 5)
            Provider.SetIconAlignment(GUI_Control, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, GUI_Control.Controls)
        Next
    End Sub

    Private Sub ClearMessages(ByRef targetControl As Control, Optional ByVal clearChildren As Boolean = False)
        Dim childControl As Control
        SetError(targetControl, "")
        SetWarning(targetControl, "")
        ' Lets the UI repaint the cleared icons before any children are processed.
        Application.DoEvents()
        If clearChildren Then
            If targetControl.HasChildren Then
                For Each childControl In targetControl.Controls
                    ' The recursive call uses the default clearChildren of False, so only direct
                    ' children are cleared and grandchildren keep their messages.
                    ClearMessages(childControl)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Walks the tree depth-first, appending each non-empty error text in control order. Unlike
    ''' CheckErrors, it reads ComboBox errors from the ComboBox itself.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        Dim errorText As String
        For Each GUIcontrol As Control In controls
            errorText = provider.GetError(GUIcontrol)
            If errorText.Length > 0 Then
                errors.Add(errorText)
            End If
            ErrorProviderErrorsList(provider, GUIcontrol.Controls, errors)
        Next
    End Sub

    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(CType(sender, Control))
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        If sender IsNot Nothing Then ErrorProvider1.SetError(CType(sender, Control), errorString)
    End Sub

    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        ' Warnings use the second ErrorProvider, so they are displayed separately from errors.
        ' Passing Nothing or "" removes the icon, and a Nothing sender is ignored.
        If sender IsNot Nothing Then WarningProvider.SetError(CType(sender, Control), warningString)
    End Sub

End Class
