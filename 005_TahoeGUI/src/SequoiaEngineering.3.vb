' Code-behind for an engineering settings form. On load it pads the error icons, builds a control
' dictionary and fills the controls through RefreshForm, then starts a timer that re-arms itself.
' On each tick the timer checks the selected device, the error marks and the online link, and
' enables or locks the write and refresh buttons to match. Editing a combo or numeric box adds an
' asterisk to the write button, and writing pushes the values through UpdateRegisters and raises a
' "Sequoia" change. Tab pages hold an error flag in their Tag, which CheckErrors sets and the
' owner-drawn tab headers read.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Text.RegularExpressions
Imports TahoeGUI.LowerLevelFunctions
Imports TahoeGUI.GlobalVariables

Partial Public Class SequoiaEngineering
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Only a "Sequoia" property change reloads the form; changes to other property names are
    ''' ignored.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "Sequoia" Then
            RefreshForm()
        End If
    End Sub

    ' Populate the form upon loading. Also, set the error-providing
    ' locations to fall within the form.
    Private Sub Sequoia_Power_State_Transition_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Both providers walk the same container's control tree, so error and warning icons sit in
        ' the same spot to the right of each control.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)

        ' The write button gets a tighter 5 px padding than the 25 px used for every other
        ' control.
        errWriteButton.SetIconPadding(btnWrite, 5)

        ' The dictionary is built before the first RefreshForm call, and that order is kept here.
        BuildControlDictionary()

        RefreshForm()
        ' Owner drawing hands header painting to TabControl_DrawItem, which colours the tabs by
        ' error state.
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed

        ' The timer starts last, so its first tick sees controls that are already populated.
        tmrErrorProvider.Start()
    End Sub

    Private Sub SequoiaSVID_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Closing only hides the form, so the values are reloaded each time it becomes visible
        ' again.
        If Not Me.Visible Then
            Exit Sub
        Else
            RefreshForm()
        End If
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' The OR keeps every extended style from the base class and adds one more bit.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        ' For shutdown, application exit or owner closing, the close goes ahead. Any other reason,
        ' such as the user clicking X, is cancelled before the base call and the form is only
        ' hidden, so the instance can be shown again.
        If e.CloseReason = CloseReason.WindowsShutDown OrElse e.CloseReason = CloseReason.ApplicationExitCall OrElse e.CloseReason = CloseReason.FormOwnerClosing Then
            MyBase.OnFormClosing(e)
            Me.Hide()
        Else
            e.Cancel = True
            MyBase.OnFormClosing(e)
            Me.Hide()
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    ' Apply the current settings to the hardware
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click

        UpdateRegisters()

        ' Since this input is different than any other, manually force a refresh across the application.
        MainModule.frmMain.NotifyPropertyChanged("Sequoia")

    End Sub

    ' Reread the file settings
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    ' Draw the tabs, so that any errors are shown in red.
    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem

        Dim tc As TabControl = DirectCast(sender, TabControl)
        Dim g As Graphics = e.Graphics
        Dim tf As Font = tc.Font
        Dim sb As New SolidBrush(Color.Black)
        Dim tabRect As RectangleF = CType(tc.GetTabRect(e.Index), RectangleF)

        ' Bold for selected tab.
        If tc.SelectedIndex = e.Index Then
            tf = New Font(tf, FontStyle.Bold)
            sb.Color = Color.Blue
        Else
            tf = New Font(tf, FontStyle.Regular)
        End If

        ' Red text for values that contain an error.
        If tc.TabPages(e.Index).Tag > 0 Then
            sb.Color = Color.Red
        End If

        Dim sf As New StringFormat()
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        g.DrawString(tc.TabPages(e.Index).Text, tf, sb, tabRect, sf)
        ' tf is always a new Font made above, so disposing it never disposes the TabControl's own
        ' font.
        tf.Dispose()
        sb.Dispose()
        sf.Dispose()

    End Sub

#Region "Error and Warning Providers and Processing"
    Private Sub tmrErrorProvider_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' The timer is stopped for the length of the tick and restarted at SkipTests on every
        ' path, so ticks never overlap.
        tmrErrorProvider.Stop()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then
            ' In 8-bit mode the stored address is doubled. For example, 0x30 shows as "0x60", and
            ' PadLeft turns 0x5 into "05".
            If Use8BitAddress Then
                Me.Text = "Engineering - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Engineering - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        ' This repaints the headers from the Tag values left by the previous tick's CheckErrors,
        ' because this tick's check runs afterwards.
        tbcTopLevel.Refresh()

        ' With no device selected, every top-level control, including both buttons, is disabled.
        If SelectedDeviceIndex = -1 Then
            For Each thisControl As Control In Me.Controls
                thisControl.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
            GoTo SkipTests
        End If

        ' If any control shows an error, writing is blocked, but refresh stays available so the
        ' user can reload good values.
        If CheckErrors() Then
            For Each thisControl As Control In Me.Controls
                thisControl.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)
            GoTo SkipTests
        End If

        ' In online mode, an i2cOK of 0 disables both buttons; offline mode skips this test.
        If OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
            For Each thisControl As Control In Me.Controls
                thisControl.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            GoTo SkipTests
        End If

        ' All checks passed, so everything is enabled and the button warnings are cleared.
        For Each thisControl As Control In Me.Controls
            thisControl.Enabled = True
        Next
        SetWarning(btnWrite, Nothing)
        SetWarning(btnRefresh, Nothing)

SkipTests:
        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' Returns True if any control in any tab shows an error. Each page's Tag is reset to 0 first
    ''' and set to 1 if any of its controls, at any depth, has an error.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim tabPage As TabPage
        CheckErrors = False
        Dim thisBool As Boolean = False
        For Each tabPage In tbcTopLevel.TabPages
            tabPage.Tag = 0
            For Each control In tabPage.Controls
                ' The function's own return variable is passed ByRef, so nested calls set the
                ' result directly. thisBool is cleared after each control so one error doesn't
                ' leak to the next.
                CheckErrors(control, CheckErrors, thisBool)
                If thisBool Then
                    tabPage.Tag = 1
                End If
                thisBool = False
            Next
        Next
    End Function

    ' Recursive method that checks each control type and handles it appropriately.
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim thisControlType = controlItem.GetType

        ' The type is compared exactly, so only plain TabControl and GroupBox are recursed into.
        ' Panels and subclasses are treated as leaves, and only their own error is checked.
        If thisControlType = GetType(TabControl) Then
            'recurse 
            Dim thisTabControl As TabControl = controlItem
            For Each tabPage As TabPage In thisTabControl.TabPages
                ' A nested page keeps its own Tag, and any error inside it also sets tabError, so
                ' the outer tab turns red as well.
                Dim TabError2 As Boolean = False
                tabPage.Tag = 0
                For Each control In tabPage.Controls
                    CheckErrors(control, formError, TabError2)
                Next
                If TabError2 Then
                    tabPage.Tag = 1
                    tabError = True
                End If
            Next

        ElseIf thisControlType = GetType(GroupBox) Then
            'recurse
            Dim thisGroupBox As GroupBox = controlItem
            For Each control In thisGroupBox.Controls
                CheckErrors(control, formError, tabError)
            Next

        Else
            ' GetError returns an empty string when a control has no error, so a length above 0
            ' means one is set.
            If ErrorProvider1.GetError(controlItem).Length > 0 Then
                tabError = True
                formError = True
            End If

        End If

    End Sub
    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboI2cAddrBaseSelection.SelectedIndexChanged, cboI2cResync.SelectedIndexChanged, cboI2cWatchdog.SelectedIndexChanged, cboI2cLogicLevel.SelectedIndexChanged, cboCatFault.SelectedIndexChanged, cboFaaultErrorRatio.SelectedIndexChanged, cboFaultLpfNumFsw.SelectedIndexChanged, cboShutdownWait.SelectedIndexChanged, cboXaddr1.SelectedIndexChanged, cboXaddr2.SelectedIndexChanged, cboTsPulseMode.SelectedIndexChanged, cboLoopAOuvpDisabled.SelectedIndexChanged, cboLoopAPfmStartHigh.SelectedIndexChanged, cboLoopAFaultInteg.SelectedIndexChanged, cboLoopAPhaseGlobalAdd.SelectedIndexChanged, cboLoopAPhaseGlobalDrop.SelectedIndexChanged, cboLoopAPhaseLocalAdd.SelectedIndexChanged, cboLoopAPhaseLocalDrop.SelectedIndexChanged, cboLoopAVstart.SelectedIndexChanged, cboLoopAVoutLow.SelectedIndexChanged, cboLoopBOuvpDisabled.SelectedIndexChanged, cboLoopBPfmStartHigh.SelectedIndexChanged, cboLoopBFaultInteg.SelectedIndexChanged, cboLoopBPhaseGlobalAdd.SelectedIndexChanged, cboLoopBPhaseGlobalDrop.SelectedIndexChanged, cboLoopBPhaseLocalAdd.SelectedIndexChanged, cboLoopBPhaseLocalDrop.SelectedIndexChanged, cboLoopBVstart.SelectedIndexChanged, cboLoopBVoutLow.SelectedIndexChanged
        Dim errorString As String = ""
        Dim thisCbo As ComboBox = sender
        ' Every error and warning mark on the form is cleared, not just this combo's, before this
        ' combo's own state is set again.
        ClearMessages(Me, True)

        ' -1 means nothing is selected, which is the only case marked as an error here.
        If thisCbo.SelectedIndex = -1 Then
            errorString = "Select a valid item"

        Else
            errorString = ""
        End If
        SetError(thisCbo, errorString)
        errorString = ""

        ' The asterisk marks unsaved edits; btnRefresh_Click restores the plain text.
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub nud_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudI2cAddrBase.ValueChanged, nudPowerManagement.ValueChanged, nudPtatMinCode.ValueChanged, nudPtatPwlSlope.ValueChanged, nudPtat0cCode.ValueChanged, nudLsfetBodyDiode.ValueChanged, nudSvidWdt.ValueChanged, nudDataRdyWinStart.ValueChanged, nudLoopAPhaseFault.ValueChanged, nudLoopAMaxDuty.ValueChanged, nudLoopAPfmTonScaleRatio.ValueChanged, nudLoopAIbalFaultFilter.ValueChanged, nudLoopAIbalFaultThreshold.ValueChanged, nudLoopBPfmTonScaleRatio.ValueChanged, nudLoopBIbalFaultFilter.ValueChanged, nudLoopBIbalFaultThreshold.ValueChanged, nudLoopBPhaseFault.ValueChanged, nudLoopBMaxDuty.ValueChanged
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        'Function to loop through all controls and set icon positions.
        For Each curControl As Control In controls
            ' Each control gets 25 px padding and middle-right alignment, then the walk repeats
            ' for its children at any depth.
            Provider.SetIconPadding(curControl, 25)
            Provider.SetIconAlignment(curControl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, curControl.Controls)
        Next
    End Sub


    Private Sub ClearMessages(ByRef targetControl As Control, Optional clearChildren As Boolean = False)

        SetError(targetControl, "")
        SetWarning(targetControl, "")
        ' DoEvents runs once per control visited, letting the UI handle pending messages during
        ' the clearing walk.
        Application.DoEvents()
        If clearChildren Then
            If targetControl.HasChildren Then
                For Each thisControl As Control In targetControl.Controls
                    ClearMessages(thisControl, False)
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Error strings are appended depth-first into the caller's list, parents before their
    ''' children. Controls with empty errors are skipped.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        Dim error_string As String
        'Recursive function to loop through entire control heirarchy to get all error strings
        For Each curControl As Control In controls
            error_string = provider.GetError(curControl)
            If (error_string.Length > 0) Then
                errors.Add(error_string)
            End If
            ErrorProviderErrorsList(provider, curControl.Controls, errors)
        Next
    End Sub

    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub

    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        ' Warnings use a second ErrorProvider, so they are set and cleared independently of
        ' errors; an empty string or Nothing removes the icon.
        WarningProvider.SetError(sender, warningString)
    End Sub
#End Region

End Class
