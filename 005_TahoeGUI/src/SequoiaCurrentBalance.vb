''' <summary>
''' Edits current-balance register settings for two loops of the selected device, with each editor
''' control mapped to a register through a dictionary keyed by control name. Load builds that
''' dictionary and then fills the form: RefreshForm walks the tab pages recursively, reads each
''' mapped register and scales the raw value for its control, and UpdateRegisters walks the same
''' tree the other way, converts back, writes the whole list and reads it back. A repeating timer
''' re-syncs the selected device, checks the link and the error icons, enables or disables controls
''' and colors tabs through each TabPage's Tag. A "Sequoia" property change from elsewhere, or the
''' form being shown again, triggers a fresh read. A user close is cancelled and the form is hidden
''' instead.
''' </summary>
Public Class SequoiaCurrentBalance
    ''' <summary>
    ''' Filled once in BuildControlDictionary and used by both recursive walks. Every CheckBox,
    ''' NumericUpDown and ComboBox inside the tabs needs an entry here, or the indexer throws
    ''' KeyNotFoundException when that control is reached.
    ''' </summary>
    Dim ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' Becomes True only at the very end of Load. Most change handlers test it so that events
    ''' raised while the first refresh fills the controls do not mark the form as edited.
    ''' </summary>
    Dim FormLoaded As Boolean = False

#Region "Events caused by other forms"
    ''' <summary>
    ''' Holds the main form so this form receives its PropertyChanged events. btnWrite_Click raises
    ''' the "Sequoia" change through frmMain.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    ''' <summary>
    ''' Local copies of the global selection, re-synced by RefreshForm and on every timer tick.
    ''' Every register read and write on this form uses them, and a device index of -1 means no
    ''' device is selected.
    ''' </summary>
    Dim SelectedDeviceIndex As Integer = 0
    Dim SelectedGroupIndex As Integer = 0
    ''' <summary>
    ''' Only the "Sequoia" property name causes a re-read; every other name is ignored.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        Select Case e.PropertyName
            Case "Sequoia"
                RefreshForm()
        End Select
    End Sub
#End Region
#Region "Events caused by this or inherited forms"
    ''' <summary>
    ''' Re-reads every time the form becomes visible again. FormLoaded keeps this from running
    ''' before Load has built the control dictionary that RefreshForm depends on.
    ''' </summary>
    Private Sub SequoiaCurrentBalance_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible And FormLoaded Then
            RefreshForm()
        End If
    End Sub
    ''' <summary>
    ''' Order matters here. The dictionary must exist before RefreshForm looks controls up,
    ''' owner-draw must be on before the timer colors tabs, and FormLoaded is set last so that
    ''' handlers fired by the first fill stay quiet.
    ''' </summary>
    Private Sub SequoiaCurrentBalance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Both providers are padded over the same control tree (ErrorProvider1's container) and
        ' all of its descendants.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        ' errWriteButton is a third provider, used only for write results. CheckErrors never
        ' consults it, so a failed write does not block the next write.
        errWriteButton.SetIconPadding(btnWrite, 5)
        BuildControlDictionary()
        RefreshForm()
        ' TabControl_DrawItem paints the tab captions only while DrawMode is owner-draw.
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed
        tmrErrorProvider.Start()
        FormLoaded = True
    End Sub
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            ' WS_EX_COMPOSITED makes Windows paint the window and its children with double
            ' buffering. This reduces flicker while the timer repaints tabs and toggles Enabled
            ' every tick.
            Const WS_EX_COMPOSITED As Int32 = &H2000000
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or WS_EX_COMPOSITED   ' Turn on WS_EX_COMPOSITED
            Return cp
        End Get
    End Property
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' The close is cancelled unless Windows is shutting down, Application.Exit was called or
        ' the owner form is closing. In every case the form is hidden, so the instance and its
        ' control values survive until the next show.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso _
           e.CloseReason <> CloseReason.ApplicationExitCall AndAlso _
           e.CloseReason <> CloseReason.FormOwnerClosing Then _
            e.Cancel = True
        ' The base handler runs after Cancel is decided, so FormClosing subscribers see the
        ' decision.
        MyBase.OnFormClosing(e)
        ' Just hide the form.
        Me.Hide()
    End Sub
    ' Close button
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Hides rather than closes, so the same instance can be shown again; VisibleChanged will
        ' then refresh it.
        Me.Hide()
    End Sub
    ' Write-to-register buttons
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        ' Writes first, then announces the "Sequoia" change through frmMain so that listeners for
        ' that name re-read the registers.
        UpdateRegisters()
        frmMain.NotifyPropertyChanged("Sequoia")
    End Sub
    ' Read from board button.  Refresh but don't notify MainForm.
    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' The re-read overwrites any unsaved edits. It also clears the last write error and the
        ' asterisk that marks the form as edited.
        RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub
#End Region
#Region "TabControl appearance"
    ''' <summary>
    ''' Runs once per tab. The selected tab is drawn bold and blue, and a Tag above 0 (an error
    ''' CheckErrors found on that page) turns the text red, so a selected tab with an error is drawn
    ''' bold red.
    ''' </summary>
    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem

        ' Get the ParentTabControl by casting the Sender object...
        Dim MyTabControl As TabControl = CType(sender, TabControl)

        ' We need to use Graphics methods to paint each tab...
        Dim TabGraphics As Graphics = e.Graphics

        ' Get the Font from the ParentTabControl...
        Dim TabFont As Font = MyTabControl.Font

        ' Create a brush for the Text...
        Dim TextBrush As New SolidBrush(Color.Black)

        ' Get the tab rectangle from the current tab...
        Dim TabBounds As RectangleF = CType(MyTabControl.GetTabRect(e.Index), RectangleF)

        If MyTabControl.SelectedIndex = e.Index Then
            ' If it's selected...
            ' Set the Font style to Bold...
            TabFont = New Font(TabFont, FontStyle.Bold)
            ' Change the brush color...
            TextBrush.Color = Color.Blue
        Else
            ' Else set the Font Style to Regular...
            TabFont = New Font(TabFont, FontStyle.Regular)
        End If

        ' Tag is an Object holding the 1 or 0 that CheckErrors stores; the comparison is
        ' late-bound.
        If MyTabControl.TabPages(e.Index).Tag > 0 Then
            TextBrush.Color = Color.Red
        End If

        ' Create the string format...
        Dim StringF As New StringFormat()

        ' Set the alignment format properties to...
        StringF.Alignment = StringAlignment.Center
        ' Centers the caption both horizontally and vertically within the tab rectangle.
        StringF.LineAlignment = StringAlignment.Center

        ' Draw the text in the tab rectangle with appropriate format...
        TabGraphics.DrawString(MyTabControl.TabPages(e.Index).Text, TabFont, TextBrush, TabBounds, _
            StringF)
        ' These GDI objects are created on each call, so they are freed here. TabFont is always a
        ' new Font by this point, so disposing it never touches the TabControl's own font.
        StringF.Dispose()
        TextBrush.Dispose()
        TabFont.Dispose()
    End Sub
#End Region
#Region "Error Provider behavior"
    ''' <summary>
    ''' Two things simultaneously:
    ''' 1.  Error provider goes through each open control, and checks the error property.
    ''' If an error is found in a group box, set the error at the groupbox level.
    ''' 2.  Tabpages are defined to vary between black and red font color.  If an error is
    ''' found in a tabpage, red is chosen.
    ''' Both methods rely on the .Tag property of the tabpage, so nonerror code should make
    ''' sure that .Tag is properly set to 0.
    ''' </summary>
    ''' <param name="sender">tmrErrorProvider</param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' The timer is stopped for the duration of the pass and restarted at the end, so the
        ' interval counts from when each pass finishes.
        tmrErrorProvider.Stop()

        ' Re-reads the selection each tick because the main window may change it at any time.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If SelectedDeviceIndex <> -1 Then
            ' With 8-bit addressing the stored address is doubled for display, e.g. i2cAddress
            ' &H30 shows as 0x60. PadLeft keeps two digits, so 5 shows as 0x05.
            If Use8BitAddress Then
                Text = "Current Balance - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Text = "Current Balance - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        ' Four states, checked in this order of priority: no device, an error on the form, online
        ' with a failed link, and normal. Only the no-device state disables every control.
        If SelectedDeviceIndex = -1 Then
            ' Me.Controls holds only top-level controls. Disabling a container also disables
            ' everything inside it.
            For Each ctl As Control In Me.Controls
                ctl.Enabled = False
            Next
            ' Warning-only; generally to make sure that key errors are resolved before writing to register.
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() Then
            For Each ctl As Control In Me.Controls
                ctl.Enabled = True
            Next
            ' The loop above has just enabled btnWrite, so it has to be disabled again afterwards.
            btnWrite.Enabled = False
            ' Warning-only; generally to make sure that key errors are resolved before writing to register.
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)
        ElseIf OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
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
            ' Passing Nothing clears any warning that earlier ticks left on the buttons.
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If


        ' Forces every tab to repaint so that colors from the new Tag values show at once.
        tbcTopLevel.Refresh()


        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' Each top-level page's Tag is reset to 0 and then set to 1 if any child holds an error.
    ''' tabError is cleared after each child, but the Tag stays 1, and formError builds up across
    ''' all pages. Example: an error only on a page-2 ComboBox leaves page 1 at Tag 0, sets page 2
    ''' to Tag 1, and returns True.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim tp As TabPage
        Dim formError As Boolean = False, tabError As Boolean = False

        ' For each tabpage, flick the tag on or off.
        For Each tp In tbcTopLevel.TabPages
            tp.Tag = 0
            For Each ctl As Control In tp.Controls
                CheckErrors(ctl, formError, tabError)
                If tabError Then
                    tp.Tag = 1
                End If
                tabError = False
            Next
        Next

        Return formError
    End Function
    ''' <summary>
    ''' Recursive error-checking sub.  See code comments in tmrErrorProvider_Tick for more.
    ''' </summary>
    ''' <param name="controlItem">Control to check (could be tabpage, groupbox, or anything else)</param>
    ''' <param name="formError">Propogates up the calling chain.  Gets set if there's any error
    ''' in the entire form.</param>
    ''' <param name="tabError">Propogates up the calling chain.  Gets set if there's any error
    ''' in the current tab.</param>
    ''' <remarks></remarks>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim IsMemberOf As Type = controlItem.GetType
        ' Types are matched exactly, so a subclass of TabControl or GroupBox, and any other
        ' container such as a Panel, is treated as a leaf and its children are not searched.
        If IsMemberOf = GetType(TabControl) Then
            Dim tbc As TabControl = controlItem
            Dim tp As TabPage
            Dim tpError As Boolean

            ' A nested TabControl tags its own pages the same way and passes any page error up
            ' through tabError, so the enclosing top-level tab turns red as well.
            For Each tp In tbc.TabPages
                tpError = False
                tp.Tag = 0
                For Each ctl As Control In tp.Controls
                    CheckErrors(ctl, formError, tpError)
                Next
                If tpError Then
                    tp.Tag = 1
                    tabError = True
                End If
            Next
        ElseIf IsMemberOf = GetType(GroupBox) Then
            Dim gb As GroupBox = controlItem

            For Each ctl As Control In gb.Controls
                CheckErrors(ctl, formError, tabError)
            Next
        Else
            ' Only ErrorProvider1 counts. Messages set through SetWarning never disable writing.
            If ErrorProvider1.GetError(controlItem).Length > 0 Then
                tabError = True
                formError = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Recursive: every descendant gets 5 pixels of padding and a middle-right icon, not just the
    ''' top-level controls.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each ctl As Control In controls
            Provider.SetIconPadding(ctl, 5)
            Provider.SetIconAlignment(ctl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctl.Controls)
        Next
    End Sub
    ''' <summary>
    ''' Populates a list of strings from the current errors from the provider.
    ''' </summary>
    ''' <param name="provider">The provider to process.</param>
    ''' <param name="controls">The collection of controls that contains the controls 
    ''' whose errors are being processed.</param>
    ''' <param name="errors">The List(Of String) to populate. To use it:
    ''' <code>Dim list As New List(Of String)
    ''' ErrorProviderErrorsList(myErrorProvider, myForm.Controls, list)</code></param>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As System.Windows.Forms.ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        ' Walks depth-first and adds a control's message before its children's. The caller must
        ' pass a list that already exists.
        Dim s As String
        For Each ctl As Control In controls
            s = provider.GetError(ctl)
            If Not (s.Length = 0) Then
                errors.Add(s)
            End If
            ErrorProviderErrorsList(provider, ctl.Controls, errors)
        Next
    End Sub
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function
    ''' <summary>
    ''' SetError and SetWarning ignore a Nothing control, so callers can pass a control reference
    ''' without testing it first.
    ''' </summary>
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        If sender Is Nothing Then Exit Sub
        ErrorProvider1.SetError(sender, errorString)
    End Sub
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        If sender Is Nothing Then Exit Sub
        WarningProvider.SetError(sender, warningString)
    End Sub
#End Region
    ''' <summary>
    ''' Dictionary.Add throws on a duplicate name, so this must run only once, as Load does. Loop B
    ''' maps only offsets Ph2 to Ph4, matching its three offset controls. The derived TextBoxes have
    ''' no register and so no entry.
    ''' </summary>
    Private Sub BuildControlDictionary()
        ControlDictionary.Add(cboLoopABlackTime.Name, Sequoia.LP0_FSW_HOP_BLANK)
        ControlDictionary.Add(cboLoopADetectionDuration.Name, Sequoia.LP0_IBAL_NFSW_CYCLE_DETECT)
        ControlDictionary.Add(nudLoopAThreshold.Name, Sequoia.LP0_IPH_IMBALANCE_THR)
        ControlDictionary.Add(nudLoopAIsenGainAdjust.Name, Sequoia.LP0_APC_DELTA_FSW1)
        ControlDictionary.Add(nudLoopANewFsw.Name, Sequoia.LP0_IBAL_OSRATE_DELTA)
        ControlDictionary.Add(nudLoopAOffsetPh8.Name, Sequoia.LP0_IBAL_OFFSET_PCT_PH8)
        ControlDictionary.Add(nudLoopAOffsetPh7.Name, Sequoia.LP0_IBAL_OFFSET_PCT_PH7)
        ControlDictionary.Add(nudLoopAOffsetPh6.Name, Sequoia.LP0_IBAL_OFFSET_PCT_PH6)
        ControlDictionary.Add(nudLoopAOffsetPh5.Name, Sequoia.LP0_IBAL_OFFSET_PCT_PH5)
        ControlDictionary.Add(nudLoopAOffsetPh4.Name, Sequoia.LP0_IBAL_OFFSET_PCT_PH4)
        ControlDictionary.Add(nudLoopAOffsetPh3.Name, Sequoia.LP0_IBAL_OFFSET_PCT_PH3)
        ControlDictionary.Add(nudLoopAOffsetPh2.Name, Sequoia.LP0_IBAL_OFFSET_PCT_PH2)
        ControlDictionary.Add(nudLoopAKi.Name, Sequoia.LP0_IBAL_KI_INDEX)
        ControlDictionary.Add(nudLoopAKp.Name, Sequoia.LP0_IBAL_KP)

        ControlDictionary.Add(cboLoopBBlackTime.Name, Sequoia.LP1_FSW_HOP_BLANK)
        ControlDictionary.Add(cboLoopBDetectionDuration.Name, Sequoia.LP1_IBAL_NFSW_CYCLE_DETECT)
        ControlDictionary.Add(nudLoopBThreshold.Name, Sequoia.LP1_IPH_IMBALANCE_THR)
        ControlDictionary.Add(nudLoopBIsenGainAdjust.Name, Sequoia.LP1_APC_DELTA_FSW1)
        ControlDictionary.Add(nudLoopBNewFsw.Name, Sequoia.LP1_IBAL_OSRATE_DELTA)
        ControlDictionary.Add(nudLoopBOffsetPh4.Name, Sequoia.LP1_IBAL_OFFSET_PCT_PH4)
        ControlDictionary.Add(nudLoopBOffsetPh3.Name, Sequoia.LP1_IBAL_OFFSET_PCT_PH3)
        ControlDictionary.Add(nudLoopBOffsetPh2.Name, Sequoia.LP1_IBAL_OFFSET_PCT_PH2)
        ControlDictionary.Add(nudLoopBKi.Name, Sequoia.LP1_IBAL_KI_INDEX)
        ControlDictionary.Add(nudLoopBKp.Name, Sequoia.LP1_IBAL_KP)
    End Sub
    ''' <summary>
    ''' A cleared selection (index -1) puts an error icon on the box. The next timer tick picks it
    ''' up through CheckErrors and disables btnWrite.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles cboLoopADetectionDuration.SelectedIndexChanged, cboLoopBDetectionDuration.SelectedIndexChanged, _
    cboLoopABlackTime.SelectedIndexChanged, cboLoopBBlackTime.SelectedIndexChanged
        Dim selectbox As ComboBox
        Dim tmpstring As String = ""
        If FormLoaded Then
            selectbox = sender
            If selectbox.SelectedIndex = -1 Then
                tmpstring = "Select a valid item"
            Else
                tmpstring = ""
            End If
            SetError(selectbox, tmpstring)
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    Private Sub nudLoopAOffsetPh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles nudLoopAOffsetPh2.ValueChanged, nudLoopAOffsetPh3.ValueChanged, nudLoopAOffsetPh4.ValueChanged, _
    nudLoopAOffsetPh5.ValueChanged, nudLoopAOffsetPh6.ValueChanged, nudLoopAOffsetPh7.ValueChanged, _
    nudLoopAOffsetPh8.ValueChanged
        If Not FormLoaded Then
        Else
            ' Phase 1's offset is the negative sum of the others, so all offsets add up to zero.
            ' Example: Ph2 = 2, Ph3 = -1 and the rest 0 gives Ph1 = -1. Hidden phases are forced
            ' to 0 by RefreshForm, so they add nothing.
            txtLoopAOffsetPh1.Text = (0 - ((((((nudLoopAOffsetPh2.Value + nudLoopAOffsetPh3.Value) + nudLoopAOffsetPh4.Value) + nudLoopAOffsetPh5.Value) + nudLoopAOffsetPh6.Value) + nudLoopAOffsetPh7.Value) + nudLoopAOffsetPh8.Value)).ToString
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    Private Sub nudLoopANewFsw_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
   Handles nudLoopANewFsw.ValueChanged
        Dim loopAFsw As Integer
        Dim loopANumPh As Integer
        ' These are raw, unscaled register values for the selected device, the same ones
        ' RefreshForm uses for the base frequency.
        loopAFsw = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_OSRATE)
        loopANumPh = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX)
        If FormLoaded And loopAFsw <> 0 And loopANumPh <> 0 Then
            ' The new frequency replaces OSRATE with OSRATE minus the step. With 4 phases, an
            ' OSRATE of 25 and a step of 5, this gives 50000 / (4 × 20) = 625 kHz. A zero
            ' OSRATE, a zero phase count or a step equal to OSRATE is guarded here.
            If loopAFsw - nudLoopANewFsw.Value <> 0 Then
                txtLoopANewFswActual.Text = Math.Round(50000 / (loopANumPh * (loopAFsw - nudLoopANewFsw.Value)))
            End If
            btnWrite.Text = "Write to device*"
        End If

    End Sub
    Private Sub nudloopbOffsetPh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles nudLoopBOffsetPh2.ValueChanged, nudLoopBOffsetPh3.ValueChanged, nudLoopBOffsetPh4.ValueChanged
        If Not FormLoaded Then
        Else
            ' Same zero-sum rule for loop B's three editable phases. Example: 1.5, 0.5 and 0 give
            ' Ph1 = -2.0.
            txtLoopBOffsetPh1.Text = (0 - ((nudLoopBOffsetPh2.Value + nudLoopBOffsetPh3.Value) + nudLoopBOffsetPh4.Value)).ToString
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    Private Sub nudloopBNewFsw_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
  Handles nudLoopBNewFsw.ValueChanged
        Dim loopBFsw As Integer
        Dim loopBNumPh As Integer
        loopBFsw = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_OSRATE)
        loopBNumPh = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX)
        ' Mirrors loop A using the LP1 registers. Example: 3 phases, OSRATE 20 and a step of -2
        ' give 50000 / (3 × 22) ≈ 757.6, which rounds to 758.
        If FormLoaded And loopBFsw <> 0 And loopBNumPh <> 0 Then
            ' A step equal to OSRATE would make the divisor zero; in that case the previous result
            ' is left in place.
            If loopBFsw - nudLoopBNewFsw.Value <> 0 Then
                txtLoopBNewFswActual.Text = Math.Round(50000 / (loopBNumPh * (loopBFsw - nudLoopBNewFsw.Value)))
            End If
            btnWrite.Text = "Write to device*"
        End If

    End Sub
    Private Sub nudLoopAThreshold_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles nudLoopAIsenGainAdjust.ValueChanged, nudLoopAThreshold.ValueChanged, nudLoopAThreshold.ValueChanged, _
    nudLoopAIsenGainAdjust.ValueChanged
        If Not FormLoaded Then
        Else
            ' Only marks the form as edited; these values feed no derived field on this form.
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    Private Sub nudLoopA_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
   Handles nudLoopAOffsetPh2.ValueChanged, nudLoopAOffsetPh3.ValueChanged, nudLoopAOffsetPh4.ValueChanged, _
    nudLoopAOffsetPh5.ValueChanged, nudLoopAOffsetPh6.ValueChanged, nudLoopAOffsetPh7.ValueChanged, _
    nudLoopAOffsetPh8.ValueChanged, _
   nudLoopAKi.ValueChanged, nudLoopAKp.ValueChanged, nudLoopANewFsw.ValueChanged, _
   nudLoopAThreshold.ValueChanged, nudLoopAIsenGainAdjust.ValueChanged, _
   nudLoopBKi.ValueChanged, nudLoopBKp.ValueChanged, nudLoopBThreshold.ValueChanged, _
   nudLoopBNewFsw.ValueChanged, nudLoopBIsenGainAdjust.ValueChanged, _
   nudLoopBOffsetPh2.ValueChanged, nudLoopBOffsetPh3.ValueChanged, nudLoopBOffsetPh4.ValueChanged
        ' Handles every numeric control of both loops and does not check FormLoaded, yet it
        ' recomputes only loop A's zero and bandwidth. Loop B's are recomputed by
        ' nudLoopB_ValueChanged for Ki and Kp.
        UpdateLoopAZ1()     ' references both Ki and Kp
        UpdateLoopABW()     ' references both Ki and Kp
        btnWrite.Text = "Write to device*"
    End Sub
    Private Sub UpdateLoopAZ1()
        Dim NumPh As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX)
        Dim LpFsw As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_OSRATE)
        Dim fsw As Integer = SequoiaFsw(NumPh, LpFsw)
        Dim NudKi As Integer = nudLoopAKi.Value
        Dim NudKp As Integer = nudLoopAKp.Value 'unit in step
        Dim z1 As Single
        ' VB's / is floating-point division, so a Kp of 0 gives a non-finite Single rather than an
        ' exception. Example: Ki = 262143, Kp = 16385 and fsw = 500 give 500 / (2π × 16) ≈ 4.974.
        z1 = (NudKi / 262143 * fsw) / (2 * Math.PI * (NudKp / 16385) * 16)
        txtLoopAZ1.Text = Format(z1, "0.000") '---------kHz
    End Sub
    Private Sub UpdateLoopABW()
        Dim fcenter As Single
        Dim BW As Single
        Dim NudKi As Integer
        Dim NudKp As Integer 'unit in step
        ' A zero L_DIV_TCLK register falls back to 3.3, the same result a register value of 1
        ' gives.
        fcenter = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_L_DIV_TCLK) * 3.3
        NudKp = nudLoopAKp.Value
        NudKi = nudLoopAKi.Value
        If fcenter = 0 Then
            fcenter = 3.3
        End If
        ' Only Kp and fcenter affect the result. Example: Kp = 16385 and L_DIV_TCLK = 10 give
        ' fcenter = 33 and BW = 12 / (2π × 33) × 10^6 ≈ 57874.5.
        BW = (NudKp / 16385) * 12 / (2 * Math.PI * fcenter) * 10 ^ 6 '--------kHz
        txtLoopABW.Text = Format(BW, "0.000")
    End Sub
    Private Sub nudLoopB_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
   Handles nudLoopBKi.ValueChanged, nudLoopBKp.ValueChanged
        UpdateLoopBZ1()     ' references both Ki and Kp
        UpdateLoopBBW()     ' references both Ki and Kp
        btnWrite.Text = "Write to device*"
    End Sub
    Private Sub UpdateLoopBZ1()
        Dim NumPh As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX)
        Dim LpFsw As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_OSRATE)
        Dim fsw As Integer = SequoiaFsw(NumPh, LpFsw)
        Dim NudKi As Integer = nudLoopBKi.Value
        Dim NudKp As Integer = nudLoopBKp.Value 'unit in step
        Dim z1 As Single
        ' Same formula as loop A, using LP1's phase count and OSRATE.
        z1 = (NudKi / 262143 * fsw) / (2 * Math.PI * (NudKp / 16385) * 16)
        txtLoopBZ1.Text = Format(z1, "0.000") '---------kHz
    End Sub
    Private Sub UpdateLoopBBW()
        Dim fcenter As Single
        Dim BW As Single
        Dim NudKi As Integer
        Dim NudKp As Integer 'unit in step
        ' Same fallback as loop A: a zero LP1_L_DIV_TCLK is treated as 3.3.
        fcenter = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_L_DIV_TCLK) * 3.3
        NudKp = nudLoopBKp.Value
        NudKi = nudLoopBKi.Value
        If fcenter = 0 Then
            fcenter = 3.3
        End If
        BW = (NudKp / 16385) * 12 / (2 * Math.PI * fcenter) * 10 ^ 6 '--------kHz
        txtLoopBBW.Text = Format(BW, "0.000")
    End Sub
    Private Sub nud_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles nudLoopAOffsetPh2.Leave, nudLoopAOffsetPh3.Leave, nudLoopAOffsetPh4.Leave, nudLoopAOffsetPh5.Leave, _
    nudLoopAOffsetPh6.Leave, nudLoopAOffsetPh7.Leave, nudLoopAOffsetPh8.Leave, nudLoopAThreshold.Leave, _
    nudLoopAIsenGainAdjust.Leave, nudLoopANewFsw.Leave, nudLoopBThreshold.Leave, nudLoopBIsenGainAdjust.Leave, nudLoopBNewFsw.Leave, _
    nudLoopBOffsetPh2.Leave, nudLoopBOffsetPh3.Leave, nudLoopBOffsetPh4.Leave, _
    nudLoopAKi.Leave, nudLoopAKp.Leave, nudLoopBKi.Leave, nudLoopBKp.Leave

        ' Only the display text is touched here. Value itself is not assigned, so this does not
        ' raise the ValueChanged handlers.
        Dim objNud As NumericUpDown = sender
        ' Controls(1) is the text part of the NumericUpDown. When the user leaves it blank, it is
        ' refilled from Value. With 4 decimal places the pattern is "0.0000"; with 0 decimal
        ' places it is "0.".
        If objNud.Controls(1).Text = "" Then
            objNud.Controls(1).Text = Format(objNud.Value, "0.".PadRight(objNud.DecimalPlaces + 2, "0"))
        End If


    End Sub
    ''' <summary>
    ''' Order of steps: sync the selection, add or remove the loop B tab, fill the mapped controls,
    ''' recompute the derived fields, hide and zero the unused phases, then recompute the Ph1 sums
    ''' so they reflect the zeroed offsets. Any exception is swallowed and the remaining steps are
    ''' skipped, which can leave the form partly refreshed.
    ''' </summary>
    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        Try
            Dim loopAFsw As Integer
            Dim loopANumPh As Integer
            Dim loopBFsw As Integer
            Dim loopBNumPh As Integer

            ' With no device selected nothing is read. The controls keep their previous values,
            ' and the timer disables them.
            If SelectedDeviceIndex <> -1 Then
                loopANumPh = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX)
                loopBNumPh = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX)
                If Use8BitAddress Then
                    Text = "Current Balance - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
                Else
                    Text = "Current Balance - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
                End If

                ' Tahoe B does not have two loops
                If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX) < 2 Then
                    If tbcTopLevel.TabPages.Count = 2 Then
                        tbcTopLevel.TabPages.Remove(tabLoopB)
                    End If
                Else
                    If tbcTopLevel.TabPages.Count = 1 Then
                        tbcTopLevel.TabPages.Insert(1, tabLoopB)
                    End If
                End If

                For Each t As TabPage In tbcTopLevel.TabPages
                    For Each ctl As Control In t.Controls
                        RefreshForm(ctl)
                    Next
                Next

                ' Computed after every control is filled because they read the Ki and Kp controls.
                UpdateLoopAZ1() 'update z1
                UpdateLoopABW() 'update BW
                UpdateLoopBZ1() 'update z1
                UpdateLoopBBW() 'update BW


                loopAFsw = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_OSRATE)
                If loopAFsw <> 0 And loopANumPh <> 0 Then
                    ' Example: 4 phases and OSRATE 25 give a base of 50000 / 100 = 500. The
                    ' new-frequency line is skipped when the step equals OSRATE, which would make
                    ' the divisor zero.
                    txtLoopABaseFsw.Text = Math.Round(50000 / (loopANumPh * loopAFsw))  ' kHz
                    If loopAFsw <> nudLoopANewFsw.Value Then txtLoopANewFswActual.Text = Math.Round(50000 / (loopANumPh * (loopAFsw - nudLoopANewFsw.Value)))
                End If
                loopBFsw = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_OSRATE)
                If loopBFsw <> 0 And loopBNumPh <> 0 Then
                    txtLoopBBaseFsw.Text = Math.Round(50000 / (loopBNumPh * loopBFsw))  ' kHz
                    If loopBFsw <> nudLoopBNewFsw.Value Then txtLoopBNewFswActual.Text = Math.Round(50000 / (loopBNumPh * (loopBFsw - nudLoopBNewFsw.Value)))
                End If


                ' A phase count n shows offsets 2 to n. Example: 3 phases leave Ph2 and Ph3
                ' visible and hide and zero Ph4 to Ph8. UpdateRegisters walks hidden controls too,
                ' so these zeros are what get written.
                If loopANumPh < 2 Then
                    nudLoopAOffsetPh2.Visible = False
                    lblLoopAPh2.Visible = False
                    lblLoopAPercent2.Visible = False
                    nudLoopAOffsetPh2.Value = 0  ' Must reset the offset current to 0 when it is not visible
                Else
                    nudLoopAOffsetPh2.Visible = True
                    lblLoopAPh2.Visible = True
                    lblLoopAPercent2.Visible = True
                End If
                If loopANumPh < 3 Then
                    nudLoopAOffsetPh3.Visible = False
                    lblLoopAPh3.Visible = False
                    lblLoopAPercent3.Visible = False
                    nudLoopAOffsetPh3.Value = 0  ' Must reset the offset current to 0 when it is not visible
                Else
                    nudLoopAOffsetPh3.Visible = True
                    lblLoopAPh3.Visible = True
                    lblLoopAPercent3.Visible = True
                End If
                If loopANumPh < 4 Then
                    nudLoopAOffsetPh4.Visible = False
                    lblLoopAPh4.Visible = False
                    lblLoopAPercent4.Visible = False
                    nudLoopAOffsetPh4.Value = 0  ' Must reset the offset current to 0 when it is not visible
                Else
                    nudLoopAOffsetPh4.Visible = True
                    lblLoopAPh4.Visible = True
                    lblLoopAPercent4.Visible = True
                End If
                If loopANumPh < 5 Then
                    nudLoopAOffsetPh5.Visible = False
                    lblLoopAPh5.Visible = False
                    lblLoopAPercent5.Visible = False
                    nudLoopAOffsetPh5.Value = 0  ' Must reset the offset current to 0 when it is not visible
                Else
                    nudLoopAOffsetPh5.Visible = True
                    lblLoopAPh5.Visible = True
                    lblLoopAPercent5.Visible = True
                End If
                If loopANumPh < 6 Then
                    nudLoopAOffsetPh6.Visible = False
                    lblLoopAPh6.Visible = False
                    lblLoopAPercent6.Visible = False
                    nudLoopAOffsetPh6.Value = 0  ' Must reset the offset current to 0 when it is not visible
                Else
                    nudLoopAOffsetPh6.Visible = True
                    lblLoopAPh6.Visible = True
                    lblLoopAPercent6.Visible = True
                End If
                If loopANumPh < 7 Then
                    nudLoopAOffsetPh7.Visible = False
                    lblLoopAPh7.Visible = False
                    lblLoopAPercent7.Visible = False
                    nudLoopAOffsetPh7.Value = 0  ' Must reset the offset current to 0 when it is not visible
                Else
                    nudLoopAOffsetPh7.Visible = True
                    lblLoopAPh7.Visible = True
                    lblLoopAPercent7.Visible = True
                End If
                If loopANumPh < 8 Then
                    nudLoopAOffsetPh8.Visible = False
                    lblLoopAPh8.Visible = False
                    lblLoopAPercent8.Visible = False
                    nudLoopAOffsetPh8.Value = 0  ' Must reset the offset current to 0 when it is not visible
                Else
                    nudLoopAOffsetPh8.Visible = True
                    lblLoopAPh8.Visible = True
                    lblLoopAPercent8.Visible = True
                End If


                ' Loop B follows the same rule, but only up to phase 4.
                If loopBNumPh < 2 Then
                    nudLoopBOffsetPh2.Visible = False
                    lblLoopBPh2.Visible = False
                    lblLoopBPercent2.Visible = False
                    nudLoopBOffsetPh2.Value = 0  ' Must reset the offset current to 0 when it is not visible
                Else
                    nudLoopBOffsetPh2.Visible = True
                    lblLoopBPh2.Visible = True
                    lblLoopBPercent2.Visible = True
                End If
                If loopBNumPh < 3 Then
                    nudLoopBOffsetPh3.Visible = False
                    lblLoopBPh3.Visible = False
                    lblLoopBPercent3.Visible = False
                    nudLoopBOffsetPh3.Value = 0  ' Must reset the offset current to 0 when it is not visible
                Else
                    nudLoopBOffsetPh3.Visible = True
                    lblLoopBPh3.Visible = True
                    lblLoopBPercent3.Visible = True
                End If
                If loopBNumPh < 4 Then
                    nudLoopBOffsetPh4.Visible = False
                    lblLoopBPh4.Visible = False
                    lblLoopBPercent4.Visible = False
                    nudLoopBOffsetPh4.Value = 0  ' Must reset the offset current to 0 when it is not visible
                Else
                    nudLoopBOffsetPh4.Visible = True
                    lblLoopBPh4.Visible = True
                    lblLoopBPercent4.Visible = True
                End If
                ' Runs after the hidden offsets have been zeroed, so the Ph1 sums count only the
                ' visible phases.
                txtLoopAOffsetPh1.Text = (0 - ((((((nudLoopAOffsetPh2.Value + nudLoopAOffsetPh3.Value) + nudLoopAOffsetPh4.Value) + nudLoopAOffsetPh5.Value) + nudLoopAOffsetPh6.Value) + nudLoopAOffsetPh7.Value) + nudLoopAOffsetPh8.Value)).ToString
                txtLoopBOffsetPh1.Text = (0 - ((nudLoopBOffsetPh2.Value + nudLoopBOffsetPh3.Value) + nudLoopBOffsetPh4.Value)).ToString

            End If 'SelectedDeviceIndex=-1
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Per-control read. The four loop registers are fetched on every call, including calls for
    ''' containers and text boxes.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        Dim regClass As RegisterClass
        Dim regValue As Int32
        Dim regNUDValue As Integer
        Dim fsw As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_OSRATE)
        Dim NumPh As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX)
        Dim fsw2 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_OSRATE)
        Dim NumPh2 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX)


        Dim IsMemberOf As Type = controlItem.GetType
        ' The same exact-type dispatch as CheckErrors: tab controls and group boxes recurse, and
        ' the remaining types are filled from their register.
        If IsMemberOf = GetType(TabControl) Then
            Dim tbc As TabControl = controlItem
            For Each tp As TabPage In tbc.TabPages
                For Each ctl As Control In tp.Controls
                    RefreshForm(ctl)
                Next
            Next
        ElseIf IsMemberOf = GetType(GroupBox) Then
            Dim gb As GroupBox = controlItem
            For Each ctl As Control In gb.Controls
                RefreshForm(ctl)
            Next
        ElseIf IsMemberOf = GetType(CheckBox) Then
            regClass = ControlDictionary(controlItem.Name)
            DirectCast(controlItem, CheckBox).Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regClass))
        ElseIf IsMemberOf = GetType(NumericUpDown) Then
            regClass = ControlDictionary(controlItem.Name)
            Dim nud As NumericUpDown = controlItem
            ' Set Min/Max values for the control based on values in regClass
            nud.Minimum = regClass.Min
            nud.Maximum = regClass.Max
            nud.Increment = regClass.Delta

            Try
                Select Case controlItem.Name
                    Case nudLoopANewFsw.Name
                        regNUDValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regClass)
                        ' The step register uses 0 to 7 for non-negative steps, and 8 and above
                        ' for negatives through 8 - raw. Example: raw 10 gives -2 and raw 15 gives
                        ' -7. UpdateRegisters reverses this: -2 becomes 8 - (-2) = 10.
                        If regNUDValue >= 8 Then
                            regNUDValue = 8 - regNUDValue
                        End If
                        ' These fixed limits replace the register's own Min, Max and Delta for
                        ' this control.
                        nud.Minimum = -7
                        nud.Maximum = 7
                        nud.Increment = 1
                        SetValue(nud, regNUDValue)

                        ' The actual frequency is shown only when both raw values are nonzero and
                        ' the divisor is not zero.
                        If fsw <> 0 And NumPh <> 0 And fsw <> nudLoopANewFsw.Value Then
                            txtLoopANewFswActual.Text = Math.Round(50000 / (NumPh * (fsw - nudLoopANewFsw.Value)))
                        End If
                    Case nudLoopBNewFsw.Name
                        regNUDValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regClass)
                        If regNUDValue >= 8 Then
                            regNUDValue = 8 - regNUDValue
                        End If
                        nud.Minimum = -7
                        nud.Maximum = 7
                        nud.Increment = 1
                        SetValue(nud, regNUDValue)

                        If fsw2 <> 0 And NumPh2 <> 0 And fsw2 <> nudLoopBNewFsw.Value Then
                            txtLoopBNewFswActual.Text = Math.Round(50000 / (NumPh2 * (fsw2 - nudLoopBNewFsw.Value)))
                        End If
                    Case Else
                        ' Displayed value = raw × Delta + Offset. Signed registers are first
                        ' converted by UInt2Int using the register's Length. Example: raw 6 with
                        ' Delta 0.5 and Offset 0 shows 3.0.
                        If regClass.Signed Then
                            SetValue(nud, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regClass), regClass.Length) * regClass.Delta + regClass.Offset)
                        Else
                            SetValue(nud, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regClass) * regClass.Delta + regClass.Offset)
                        End If
                End Select
            Catch ex As Exception
                ' Any exception while filling a numeric control shows this message, once for each
                ' control that fails.
                MsgBox("Please go to Phase and Frequency design tool to set Fsw")
            End Try
        ElseIf IsMemberOf = GetType(ComboBox) Then
            regClass = ControlDictionary(controlItem.Name)
            Dim cbo As ComboBox = controlItem
            Dim tmpstring As String = ""
            regValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regClass)

            ' Setting SelectedIndex outside the item list throws ArgumentOutOfRangeException. The
            ' box is then cleared and flagged, for example a register value of 5 on a four-item
            ' list. A valid index clears the error with "".
            Try
                cbo.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regClass)
            Catch ex As Exception
                cbo.SelectedIndex = -1
                tmpstring = "Select a valid item"
            End Try
            SetError(cbo, tmpstring)
        ElseIf IsMemberOf = GetType(TextBox) Then
            ' These text boxes show derived values, so no register is read for them and no case
            ' has an action.
            Select Case controlItem.Name
                Case txtLoopAOffsetPh1.Name
                Case txtLoopBOffsetPh1.Name
                Case txtLoopABaseFsw.Name
                Case txtLoopBBaseFsw.Name
                Case txtLoopANewFswActual.Name
                Case txtLoopBNewFswActual.Name
                Case txtLoopAZ1.Name
                Case txtLoopABW.Name
                Case txtLoopBZ1.Name
                Case txtLoopBBW.Name
            End Select

        End If

        ' Runs at the end of every recursive call, so the asterisk is cleared once a refresh
        ' completes.
        btnWrite.Text = "Write to device"
    End Sub
    ''' <summary>
    ''' Collects every mapped register on the tab pages currently present, not just the edited ones,
    ''' and writes them all. The registers are read back only if the write returns 0. 0 clears the
    ''' icon, -1 reports a USB problem, and any other value reports a bus interruption.
    ''' </summary>
    Private Sub UpdateRegisters()
        Dim retVal As Integer

        Dim commandList = New List(Of RegisterClass)
        For Each t As TabPage In tbcTopLevel.TabPages
            For Each ctl As Control In t.Controls
                UpdateRegisters(ctl, commandList)
            Next
        Next
        retVal = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        If retVal = 0 Then
            retVal = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        End If
        If retVal = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf retVal = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub
    ''' <summary>
    ''' The reverse of RefreshForm(ctl). Each mapped control adds its register to commandList once
    ''' and stores the new raw value through UpdateRegisterValue.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim RegisterInfo As RegisterClass
        Dim ch As CheckBox
        Dim cb As ComboBox
        Dim nud As NumericUpDown
        Dim IsMemberOf As Type = controlItem.GetType
        If IsMemberOf = GetType(TabControl) Then
            Dim tc As TabControl = controlItem
            For Each tp As TabPage In tc.TabPages
                For Each ctl As Control In tp.Controls
                    UpdateRegisters(ctl, commandList)
                Next
            Next
        ElseIf IsMemberOf = GetType(GroupBox) Then
            Dim gb As GroupBox = controlItem
            For Each ctl As Control In gb.Controls
                UpdateRegisters(ctl, commandList)
            Next
        ElseIf IsMemberOf = GetType(CheckBox) Then
            Select Case controlItem.Name
            End Select
            RegisterInfo = ControlDictionary(controlItem.Name)
            commandList.Add(RegisterInfo)
            ch = controlItem
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterInfo, Bln2Int(ch.Checked))
        ElseIf IsMemberOf = GetType(NumericUpDown) Then
            RegisterInfo = ControlDictionary(controlItem.Name)
            commandList.Add(RegisterInfo)
            nud = controlItem
            Select Case controlItem.Name
                ' Range from -7 ~ +7, the negative value is stored as (8-value)
                Case nudLoopANewFsw.Name, nudLoopBNewFsw.Name
                    Dim nudValue As Integer
                    If nud.Value < 0 Then
                        ' Negative steps use the same encoding RefreshForm decodes. Example: -3
                        ' becomes 8 - (-3) = 11, and 5 is stored as 5.
                        nudValue = 8 - nud.Value
                    Else
                        nudValue = nud.Value
                    End If
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterInfo, nudValue)
                Case Else
                    Dim RegValue As Integer
                    ' Raw = (value - Offset) / Delta, and assigning it to an Integer rounds to the
                    ' nearest integer. Example: 3.0 with Delta 0.5 and Offset 0 gives 6. A
                    ' negative raw value is re-encoded by Int2UInt to fit the register's Length.
                    RegValue = (Convert.ToSingle(nud.Value) - RegisterInfo.Offset) / RegisterInfo.Delta
                    If RegValue < 0 Then
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterInfo, _
                                            Int2UInt(RegValue, RegisterInfo.Length))
                    Else
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterInfo, _
                                        RegValue)
                    End If
            End Select
        ElseIf IsMemberOf = GetType(ComboBox) Then
            RegisterInfo = ControlDictionary(controlItem.Name)
            cb = controlItem
            ' The combo's SelectedIndex is stored directly as the raw value, mirroring how
            ' RefreshForm sets the selection from it.
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterInfo, cb.SelectedIndex)
            commandList.Add(RegisterInfo)
        End If
    End Sub
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LaunchHelpFile(SequoiaHelpDocuments.CurrentBalance)
    End Sub

    ''' <summary>
    ''' Handles btnHelp.Click and opens the current-balance help document.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        LaunchHelpFile(SequoiaHelpDocuments.CurrentBalance)

    End Sub
End Class
