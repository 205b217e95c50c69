' Runs a tool window for one device's nonlinear control settings, with a top-level tab per loop
' and sub-tabs inside each. Load seeds the loop track bars from the stored device data, builds the
' control dictionary and refreshes the form. It then starts a timer whose tick polls the global
' device selection, enables or disables controls, and marks tab pages holding errors through their
' Tag, which the owner-drawn tab headers paint red. Writing pushes the registers and announces a
' "Sierra" change through the main form, the same name RegisterUpdate_Event answers with a
' refresh. Closing only hides the window, so the instance is reused.
Imports System.ComponentModel

Partial Public Class SierraNonLinearControl
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Populated by BuildControlDictionary during Load, before the first RefreshForm runs.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    Private ErrorDetected As Boolean = False
    ''' <summary>
    ''' Bound to frmMain so its PropertyChanged events reach RegisterUpdate_Event.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    ''' <summary>
    ''' Keeps VisibleChanged from refreshing before Load has seeded the controls and built the
    ''' dictionary.
    ''' </summary>
    Private FormLoaded As Boolean = False
    ''' <summary>
    ''' Synced from GlobalVariables on each timer tick; -1 means no device is selected.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0

#Region "New Window Item Link"
    ''' <summary>
    ''' LoopNumber defaults to 0, which opens loop A.
    ''' </summary>
    Public Sub New(Optional ByVal LoopNumber As Integer = 0)

        ' This call is required by the designer.
        InitializeComponent()

        ' Must follow InitializeComponent, because the tab controls exist only after it.
        SetTabSelection(LoopNumber)

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Any nonzero value resets loop B's sub-tabs. For example, 1 selects top tab 1 and loop B's
    ''' first page, and leaves loop A's sub-tab untouched.
    ''' </summary>
    Public Sub SetTabSelection(LoopNumber As Integer)
        tbcTopLevel.SelectedIndex = LoopNumber
        If LoopNumber = 0 Then
            tbcLoopA.SelectedIndex = 0
        Else
            tbcLoopB.SelectedIndex = 0
        End If
    End Sub

    Private Sub RegisterUpdate_Event(sender As Object, e As PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Changes under any other property name are ignored.
        If e.PropertyName = "Sierra" Then
            Me.RefreshForm()
        End If
    End Sub
#End Region

#Region "Form Behaviour"
    Private Sub SierraNonLinearControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set up the error provider
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)

        ' These are the indices the form holds now; the timer that syncs them from GlobalVariables
        ' starts only at the end of Load.
        FormGroupIndex = SelectedGroupIndex
        FormDeviceIndex = SelectedDeviceIndex

        ' TrackBar.Value throws if the stored value lies outside the bar's Minimum..Maximum.
        trkLoopADvidOvershoot.Value = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkLoopAOvershoot
        trkLoopADvidUndershoot.Value = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkLoopAundershoot
        trkLoopBDvidOvershoot.Value = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkloopBOvershoot
        trkLoopBDvidUndershoot.Value = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkloopBundershoot

        ' Set owner draw mode
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed
        ' Owner draw is what makes TabControl_DrawItem run; without it the red error marking never
        ' appears.
        tbcLoopA.DrawMode = TabDrawMode.OwnerDrawFixed
        tbcLoopB.DrawMode = TabDrawMode.OwnerDrawFixed

        ' Build control dictionary
        BuildControlDictionary()

        ' Finally, configure the form with current data
        RefreshForm()

        ' Start the error provider
        tmrErrorProvider.Start()

        ' The form has finished loading
        FormLoaded = True
    End Sub

    ''' <summary>
    ''' Closing only hides the form, so each re-show reloads the current data.
    ''' </summary>
    Private Sub SierraNonLinearControl_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        If FormLoaded And Me.Visible Then
            Me.RefreshForm()
        End If
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Const WS_EX_COMPOSITED As Integer = &H2000000
            Dim cp As CreateParams = MyBase.CreateParams
            ' WS_EX_COMPOSITED makes Windows paint the window and its children double-buffered,
            ' which damps the flicker from repainting the tabs on every tick.
            cp.ExStyle = cp.ExStyle Or WS_EX_COMPOSITED
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Only Windows shutdown, Application.Exit and owner closing may really close the form; a
        ' user close is cancelled.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        ' Runs in every case, so a cancelled close still hides the window.
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        ' Writes first, so listeners of the "Sierra" notification see the new register values.
        UpdateRegisters()
        frmMain.NotifyPropertyChanged("Sierra")
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        ' Refresh discards pending edits, so the write button's error and caption go back to their
        ' defaults.
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    ' This draws the indicator if at least one control on the tab is invalid
    Private Sub TabControl_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem, tbcLoopA.DrawItem, tbcLoopB.DrawItem
        Dim tc As TabControl = DirectCast(sender, TabControl)
        Dim gr As Graphics = e.Graphics
        Dim tf As Font = tc.Font
        Dim sb As New SolidBrush(Color.Black)
        ' The tab's Tag is 1 when CheckErrors found an error under it and 0 otherwise.
        Dim tr As RectangleF = CType(tc.GetTabRect(e.Index), RectangleF)
        If (tc.SelectedIndex = e.Index) Then
            tf = New Font(tf, FontStyle.Bold)
            sb.Color = Color.Blue
        Else
            tf = New Font(tf, FontStyle.Regular)
        End If
        ' Red overrides the blue used for the selected tab. A Tag still Nothing, on a tab not yet
        ' checked, does not compare greater than 0.
        If tc.TabPages(e.Index).Tag > 0 Then
            sb.Color = Color.Red
        End If
        Dim sf As New StringFormat()
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        gr.DrawString(tc.TabPages(e.Index).Text, tf, sb, tr, sf)
        sf.Dispose()
        sb.Dispose()
        ' Only fonts made here are disposed, never tc.Font itself.
        tf.Dispose()
    End Sub

    ' Check if the form is invalid
    Private Sub tmrErrorProvider_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' Stop the timer
        tmrErrorProvider.Stop()

        ' Check if the current device index has changed.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ' Inverted logic here means we don't change the form's title unless we successfully find a current device
        If SelectedDeviceIndex <> -1 Then
            If Use8BitAddress Then
                ' The 8-bit form is the 7-bit address doubled, e.g. 0x2A becomes "0x54"; PadLeft
                ' turns 0x5 into "05".
                Me.Text = "Nonlinear Control - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Nonlinear Control - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        ' Disable everything if the user has selected "<none>"
        If SelectedDeviceIndex = -1 Then
            ' Disabling the top-level controls also greys out everything inside them.
            For Each c As Control In Me.Controls
                c.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")

            ' Enable everything else
            ' Check if the form is valid; if not, disable it and leave a message
        ElseIf CheckErrors() Then
            For Each c As Control In Me.Controls
                c.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)
        ElseIf OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
            For Each c As Control In Me.Controls
                c.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            For Each c As Control In Me.Controls()
                c.Enabled = True
            Next
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If
        ' Forces the tab headers to redraw, so DrawItem picks up the Tags just set.
        tbcTopLevel.Refresh()
        tbcLoopA.Refresh()
        tbcLoopB.Refresh()
        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' Returns True if any control under the top-level tabs has ErrorProvider1 text;
    ''' WarningProvider messages do not count.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim tp As TabPage
        Dim formError As Boolean = False
        Dim tabError As Boolean = False

        For Each tp In tbcTopLevel.TabPages
            tp.Tag = 0
            For Each obj In tp.Controls
                Dim ctrl As Control = DirectCast(obj, Control)
                CheckErrors(ctrl, formError, tabError)
                obj = ctrl
                ' Once a page's Tag is set to 1 it stays so for the rest of its controls, because
                ' only tabError is reset.
                If tabError Then
                    tp.Tag = 1
                End If
                tabError = False
            Next
        Next
        Return formError
    End Function

    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        ' Matching is on the exact runtime type, so a subclass of Panel or GroupBox is treated as
        ' a leaf and its children are not scanned.
        Select Case controlItem.GetType
            Case GetType(TabControl)
                With DirectCast(controlItem, TabControl)
                    For Each tp As TabPage In .TabPages
                        ' Kept per page so one page's error does not mark its siblings. It reaches
                        ' the enclosing page through tabError.
                        Dim tabHasError As Boolean = False
                        tp.Tag = 0
                        For Each ctrl As Control In tp.Controls
                            CheckErrors(ctrl, formError, tabHasError)
                        Next
                        If tabHasError Then
                            tp.Tag = 1
                            tabError = True
                        End If
                    Next
                End With
            Case GetType(GroupBox)
                With DirectCast(controlItem, GroupBox)
                    For Each c As Control In .Controls
                        CheckErrors(c, formError, tabError)
                    Next
                End With
            Case GetType(Panel)
                With DirectCast(controlItem, Panel)
                    For Each c As Control In .Controls
                        CheckErrors(c, formError, tabError)
                    Next
                End With
            Case Else
                ' Leaf controls count as invalid when they carry any error text.
                If ErrorProvider1.GetError(controlItem).Length > 0 Then
                    tabError = True
                    formError = True
                End If
        End Select
    End Sub

    Private Sub setIconPadding(Provider As ErrorProvider, controls As Control.ControlCollection)
        For Each c As Control In controls
            Provider.SetIconPadding(c, 5)
            Provider.SetIconAlignment(c, ErrorIconAlignment.MiddleRight)
            ' Recursion reaches controls nested in containers and tab pages.
            setIconPadding(Provider, c.Controls)
        Next
    End Sub

    Private Sub ClearMessages(ByRef targetControl As Control, Optional ByVal clearChildren As Boolean = False)
        SetError(targetControl, "")
        SetWarning(targetControl, "")
        ' Pumps messages so the cleared icons disappear before recursing into children.
        Application.DoEvents()

        If clearChildren Then
            If targetControl.HasChildren Then
                For Each child As Control In targetControl.Controls
                    ClearMessages(child, clearChildren)
                Next
            End If
        End If
    End Sub

    Private Shared Sub ErrorProviderErrorsList(provider As ErrorProvider, controls As Control.ControlCollection, errors As List(Of String))
        Dim errorText As String
        For Each c As Control In controls
            errorText = provider.GetError(c)
            If errorText.Length > 0 Then
                errors.Add(errorText)
            End If
            ' Depth-first: a parent's text is added before its children's.
            ErrorProviderErrorsList(provider, c.Controls, errors)
        Next
    End Sub

    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub

    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(sender, warningString)
    End Sub
#End Region
End Class
