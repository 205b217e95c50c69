' Engineering window for one selected device, hidden rather than destroyed when the user closes
' it. On load it sets up icon padding for the providers, builds its control dictionary, fills the
' fields and starts a timer. Each tick after that re-reads the selected device, updates the
' caption, and enables or disables the controls and the Write button. Errors come from
' ErrorProvider1 and are gathered by a recursive CheckErrors walk. That walk also flags tab pages
' through their Tag, which the owner-drawn tab headers use. Edits to combo boxes and numeric
' fields add an asterisk to the Write button text until a write or refresh.
Partial Public Class SierraEngineering
    Inherits System.Windows.Forms.Form

    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Only the "Sierra" property triggers a reload, so changes raised for other names leave
        ' this form untouched.
        If e.PropertyName = "Sierra" Then Call RefreshForm()
    End Sub
    Private Sub Sierra_Power_State_Transition_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both providers get their padding from ErrorProvider1's container controls, so error and
        ' warning icons line up on the same controls.
        Call setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        Call setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)



        Call BuildControlDictionary()
        Call RefreshForm()

        ' Owner drawing is what makes TabControl_DrawItem run, so the bold, blue and red tab
        ' headers depend on this setting.
        Me.tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed
        Me.tmrErrorProvider.Start()

    End Sub

    Private Sub SierraSVID_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            Call RefreshForm()
        End If
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' ORs one extended window style bit into the base parameters and keeps every style the
            ' base form already set.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property
    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        ' Only a Windows shutdown, an application exit call or the owner form closing lets the
        ' close go ahead. Any other reason is cancelled, and the form is hidden in every case, so
        ' it can be shown again later with its state intact.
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
        ' Raises "Sierra", the same property name that RegisterUpdate_Event answers by calling
        ' RefreshForm.
        frmMain.NotifyPropertyChanged("Sierra")
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        ' Drops the asterisk that the change handlers add, since the fields now show the device
        ' values again.
        btnWrite.Text = "Write to device"
    End Sub

    Private Sub TabControl_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem

        Dim tc As TabControl = CType(sender, TabControl)
        Dim g As Graphics = e.Graphics
        Dim tp As TabPage

        Dim f As Font = tc.Font
        Dim b As New SolidBrush(Color.Black)

        Dim r As RectangleF = tc.GetTabRect(e.Index)
        If tc.SelectedIndex = e.Index Then
            ' Both branches build a new Font, so the f.Dispose at the end never disposes the
            ' control's own font.
            f = New Font(f, FontStyle.Bold)
            b.Color = Color.Blue

        Else
            f = New Font(f, FontStyle.Regular)
        End If

        ' CheckErrors sets Tag to 1 on a page with an error, and red then overrides both the blue
        ' and the black colour.
        If tc.TabPages(e.Index).Tag > 0 Then
            b.Color = Color.Red
        End If


        Dim s As New StringFormat
        s.Alignment = StringAlignment.Center
        s.LineAlignment = StringAlignment.Center
        g.DrawString(tc.TabPages(e.Index).Text, f, b, r, s)
        s.Dispose()
        b.Dispose()
        f.Dispose()
    End Sub

    Private Sub tmrErrorProvider_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' The timer is stopped while this pass runs and restarted at the end, so each interval
        ' counts from the end of the previous pass.
        Me.tmrErrorProvider.Stop()

        Me.SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        Me.SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If Me.SelectedDeviceIndex <> -1 Then
            If GlobalVariables.Use8BitAddress Then
                ' In 8-bit mode the stored address is doubled before display. For example, 0x28
                ' shows as 0x50, and PadLeft turns an address such as 5 into "05".
                Me.Text = "Engineering - 0x" & Hex(GlobalVariables.Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Engineering - 0x" & Hex(GlobalVariables.Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        ' The tabs are redrawn with the Tag flags left by the previous CheckErrors pass, so flags
        ' set further down show up on the next tick.
        Me.tbcTopLevel.Refresh()

        ' Conditions are checked in priority order: no device, then input errors, then lost
        ' communication in online mode. Only the final branch leaves both buttons without
        ' warnings.
        If Me.SelectedDeviceIndex = -1 Then
            'Disable all controls when a device is not selected
            For Each item As Control In Me.Controls
                item.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() Then
            'An error exists! Keep the user from sending data to the device!
            For Each item As Control In Me.Controls
                item.Enabled = True
            Next
            ' All controls stay enabled so the user can correct the marked fields. Only Write is
            ' blocked, and Refresh stays usable.
            Me.btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            Me.btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)
        ElseIf GlobalVariables.OnLineMode And GlobalVariables.Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).i2cOK = 0 Then
            'OnLineMode is True but communication with the device has been lost
            For Each item As Control In Me.Controls
                item.Enabled = True
            Next
            Me.btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            Me.btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            For Each item As Control In Me.Controls
                item.Enabled = True
            Next
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If

        Me.tmrErrorProvider.Start()

    End Sub

    Private Function CheckErrors() As Boolean
        Dim result As Boolean = False
        Dim tabPageError As Boolean = False

        For Each tp As TabPage In tbcTopLevel.TabPages()
            ' The tag is reset before each pass, so a page turns red only while one of its
            ' controls still has an error. tabPageError is cleared after every child, and any
            ' flagged child sets the page to 1.
            tp.Tag = 0
            For Each ctl As Control In tp.Controls
                CheckErrors(ctl, result, tabPageError)
                If tabPageError Then
                    tp.Tag = 1
                End If
                tabPageError = False
            Next
        Next

        Return result

    End Function
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        ' Select Case on GetType matches exact types only, so a subclass of TabControl or GroupBox
        ' falls to Case Else and its children are not searched.
        Select Case controlItem.GetType
            Case GetType(TabControl)
                Dim tc As TabControl = DirectCast(controlItem, TabControl)
                ' A nested page gets its own Tag flag and also passes the error up through
                ' tabError, so the enclosing top-level page is flagged as well.
                For Each tp As TabPage In tc.TabPages()
                    Dim tpError As Boolean = False
                    tp.Tag = 0
                    For Each ctl As Control In tp.Controls
                        CheckErrors(ctl, formError, tpError)
                    Next
                    If tpError Then
                        tp.Tag = 1
                        tabError = True
                    End If
                Next
            Case GetType(GroupBox)
                Dim gb As GroupBox = DirectCast(controlItem, GroupBox)
                For Each ctl As Control In gb.Controls
                    CheckErrors(ctl, formError, tabError)
                Next
            Case Else
                ' Only ErrorProvider1 is read here. Warnings set through WarningProvider never
                ' block the Write button.
                If Me.ErrorProvider1.GetError(controlItem).Length > 0 Then
                    tabError = True
                    formError = True
                End If
        End Select

    End Sub

    Private Sub cbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        cboLoopAVstart.SelectedIndexChanged, _
        cboLoopAOuvpDisabled.SelectedIndexChanged, _
        cboLoopAVoutLow.SelectedIndexChanged, _
        cboLoopAPfmStartHigh.SelectedIndexChanged, _
        cboLoopAFaultInteg.SelectedIndexChanged, _
        cboLoopAPhaseLocalDrop.SelectedIndexChanged, _
        cboLoopAPhaseLocalAdd.SelectedIndexChanged, _
        cboLoopAPhaseGlobalDrop.SelectedIndexChanged, _
        cboLoopAPhaseGlobalAdd.SelectedIndexChanged, _
        cboLoopBPfmStartHigh.SelectedIndexChanged, _
        cboLoopBFaultInteg.SelectedIndexChanged, _
        cboLoopBPhaseLocalDrop.SelectedIndexChanged, _
        cboLoopBPhaseLocalAdd.SelectedIndexChanged, _
        cboLoopBPhaseGlobalDrop.SelectedIndexChanged, _
        cboLoopBPhaseGlobalAdd.SelectedIndexChanged, _
        cboLoopBVstart.SelectedIndexChanged, _
        cboLoopBOuvpDisabled.SelectedIndexChanged, _
        cboLoopBVoutLow.SelectedIndexChanged, _
        cboTsPulseMode.SelectedIndexChanged, _
        cboFaaultErrorRatio.SelectedIndexChanged, _
        cboCatFault.SelectedIndexChanged, _
        cboShutdownWait.SelectedIndexChanged, _
        cboFaultLpfNumFsw.SelectedIndexChanged, _
        cboI2cAddrBaseSelection.SelectedIndexChanged, _
        cboI2cResync.SelectedIndexChanged, _
        cboI2cWatchdog.SelectedIndexChanged, _
        cboXaddr1.SelectedIndexChanged, _
        cboXaddr2.SelectedIndexChanged, _
        cboI2cLogicLevel.SelectedIndexChanged

        Dim Message As String = ""
        Dim cbo As ComboBox = DirectCast(sender, System.Windows.Forms.ComboBox)

        Call ClearMessages(Me, True)

        ' A SelectedIndex of -1 means nothing is chosen. The error set here is what the next timer
        ' tick finds in CheckErrors to disable Write and colour the tab red.
        If cbo.SelectedIndex = -1 Then
            Message = "Select a valid item"
        Else
            Message = ""
        End If

        SetError(cbo, Message)
        Message = ""

        ' The asterisk marks edits that have not been written yet. btnRefresh_Click removes it.
        Me.btnWrite.Text = "Write to device*"
    End Sub

    Private Sub nud_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _
        nudLoopAMaxDuty.ValueChanged, _
        nudLoopAPfmTonScaleRatio.ValueChanged, _
        nudLoopAIbalFaultFilter.ValueChanged, _
        nudLoopAIbalFaultThreshold.ValueChanged, _
        nudLoopBPfmTonScaleRatio.ValueChanged, _
        nudLoopBIbalFaultFilter.ValueChanged, _
        nudLoopBIbalFaultThreshold.ValueChanged, _
        nudLoopAPhaseFault.ValueChanged, _
        nudLoopBPhaseFault.ValueChanged, _
        nudLoopBMaxDuty.ValueChanged, _
        nudI2cAddrBase.ValueChanged, _
        nudPowerManagement.ValueChanged, _
        nudDataRdyWinStart.ValueChanged, _
        nudSvidWdt.ValueChanged, _
        nudLsfetBodyDiode.ValueChanged, _
        nudPtatPwlSlope.ValueChanged, _
        nudPtat0cCode.ValueChanged, _
        nudPtatMinCode.ValueChanged


        ' Numeric fields set no error here and only mark the form as having unwritten changes.
        Me.btnWrite.Text = "Write to device*"
    End Sub

    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each item As Control In controls
            ' The recursion applies a 25-pixel, middle-right icon placement to every descendant,
            ' not just the direct children.
            Provider.SetIconPadding(item, 25)
            Provider.SetIconAlignment(item, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, item.Controls)
        Next
    End Sub
    Private Sub ClearMessages(ByRef targetControl As Control, ByVal Optional clearChildren As Boolean = False)
        SetError(targetControl, "")
        SetWarning(targetControl, "")
        ' Lets pending messages run so the cleared icons are repainted before the caller
        ' continues.
        Application.DoEvents()
        If clearChildren Then
            If targetControl.HasChildren Then
                For Each ctl As Control In targetControl.Controls
                    Call ClearMessages(targetControl)
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Collects non-empty error texts depth-first, adding each parent's text before its children's.
    ''' The caller's list is filled in place.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        Dim errorText As String
        For Each item As Control In controls
            errorText = provider.GetError(item)
            If errorText.Length > 0 Then
                errors.Add(errorText)
            End If
            ErrorProviderErrorsList(provider, item.Controls, errors)
        Next
    End Sub
    Private Function GetError(ByVal sender As Object) As String
        Return Me.ErrorProvider1.GetError(sender)
    End Function
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ' Passing an empty string or Nothing clears the error icon for that control.
        Me.ErrorProvider1.SetError(sender, errorString)
    End Sub
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        ' Warnings go to a separate provider, so they can be shown and cleared without affecting
        ' the error checks that gate writing.
        Me.WarningProvider.SetError(sender, warningString)
    End Sub

End Class
