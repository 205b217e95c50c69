' Shows and edits the current-sense estimator registers of the Sierra device selected in the main
' window, on a Loop A tab and a Loop B tab. Each editable control is tied to a register through
' ControlDictionary, keyed by the control's Name. RefreshForm walks the tab pages recursively and
' loads register values into the controls. UpdateRegisters walks the same tree the other way,
' storing control values, writing the gathered register list and then reading it back. A repeating
' timer re-reads the selected device, sets a per-tab error flag in each TabPage.Tag, enables or
' disables controls, and the owner-drawn tabs take their colour from those flags.
Imports System.ComponentModel
Imports TahoeGUI.SierraRegisterModule

Public Class SierraCurrentSenseEstimator

    ''' <summary>
    ''' Maps a control's Name to the register it edits; RefreshForm and UpdateRegisters look every
    ''' non-container control up here, so a control without an entry throws KeyNotFoundException
    ''' when it is visited.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' Stays False until Load has finished, so change events raised while the form is first filled
    ''' neither mark the Write button as dirty nor set combo errors.
    ''' </summary>
    Private FormLoaded As Boolean = False
    ''' <summary>
    ''' Bound to the main form with WithEvents so its PropertyChanged event reaches
    ''' RegisterUpdate_Event below.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    ''' <summary>
    ''' Device and group indices copied from GlobalVariables on each refresh and timer tick; -1 in
    ''' the device index means no device is selected.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0

    ''' <summary>
    ''' Only the "Sierra" property name triggers a reload, so changes reported for other properties
    ''' leave these controls as they are.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "Sierra" Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' The FormLoaded guard keeps a visibility change that comes before Load from refreshing before
    ''' ControlDictionary has been built.
    ''' </summary>
    Private Sub SierraOnOffSettings_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible And FormLoaded Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' Order matters here: the dictionary must exist before RefreshForm looks controls up, and
    ''' FormLoaded is set last so the value changes made by that first refresh do not flag edits.
    ''' </summary>
    Private Sub SierraOnOffSettings_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' These are needed to change the icon padding on each tab
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        ' Warnings use the same container's control tree as errors, so both icons sit at the same
        ' padding and alignment.
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)

        errWriteButton.SetIconPadding(btnWrite, 5)

        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed

        BuildControlDictionary()
        RefreshForm()
        tmrErrorProvider.Start()
        FormLoaded = True
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' ORs an extra extended window style bit into the creation parameters before the
            ' window handle is created.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(e As System.Windows.Forms.FormClosingEventArgs)
        ' Only shutdown, application exit and owner-closing are allowed to close the form; any
        ' other reason, such as the user's close box, is cancelled so the instance stays alive for
        ' reuse.
        If (e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing) Then
            e.Cancel = True ' User initiated close, cancel

        End If
        MyBase.OnFormClosing(e)
        ' Hide runs for every close reason, including the ones that were not cancelled.
        Me.Hide() ' Hide the form

    End Sub

    Private Sub btnClose_Click(sender As Object, e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Registers are written first, then "Sierra" is announced through the main form, so anything
    ''' listening for that name can reload from the updated values.
    ''' </summary>
    Private Sub btnWrite_Click(sender As System.Object, e As System.EventArgs) Handles btnWrite.Click
        UpdateRegisters()
        frmMain.NotifyPropertyChanged("Sierra")
    End Sub

    ''' <summary>
    ''' Reloads every control from the register values and removes the write-failure icon and the
    ''' asterisk that marks unsaved edits.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' Owner-draw handler for the top-level tabs: the selected tab is bold and blue, other tabs are
    ''' regular and black, and any tab whose Tag is above zero is drawn red whatever its selection.
    ''' </summary>
    Private Sub TabControl_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem
        Dim tc As TabControl = CType(sender, TabControl)
        Dim g As Graphics = e.Graphics
        Dim tf As Font = tc.Font
        Dim tback As SolidBrush = New SolidBrush(Color.Black)
        Dim r As RectangleF = CType(tc.GetTabRect(e.Index), RectangleF)

        ' Set font style depending on if active tab 
        If tc.SelectedIndex = e.Index Then
            ' A new Font is created on each branch, so the Dispose at the end releases only this
            ' copy and never the TabControl's own font.
            tf = New Font(tf, FontStyle.Bold)
            tback.Color = Color.Blue
        Else
            tf = New Font(tf, FontStyle.Regular)
        End If

        ' Set the text color depending on whether the page has an error  
        If tc.TabPages(e.Index).Tag > 0 Then       ' tabError  
            tback.Color = Color.Red
        End If

        ' Center the text    
        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center

        ' Show the text    
        g.DrawString(tc.TabPages(e.Index).Text, tf, tback, r, sf)
        sf.Dispose()
        tback.Dispose()
        tf.Dispose()
    End Sub

    ''' <summary>
    ''' The timer is stopped while the handler runs and restarted at the end, so a slow tick never
    ''' overlaps the next one.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(sender As Object, e As System.EventArgs) Handles tmrErrorProvider.Tick
        tmrErrorProvider.Stop()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If SelectedDeviceIndex <> -1 Then
            ' In 8-bit mode the 7-bit address is doubled before display; for example, address &H40
            ' is shown as "0x80". PadLeft keeps at least two hex digits, so 5 is shown as "05".
            If GlobalVariables.Use8BitAddress Then
                Me.Text = "Current Sense Estimator - 0x" +
                    Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Current Sense Estimator - 0x" +
                    Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If
        CheckWarnings()
        ' Four outcomes: with no device every top-level control is disabled; with a field error
        ' everything except Write is enabled; in online mode with no I2C link Write and Refresh
        ' are both disabled; otherwise everything is enabled and both warnings are cleared.
        If SelectedDeviceIndex = -1 Then
            For Each CoreGUI As Control In Me.Controls
                CoreGUI.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        Else
            ' CheckErrors runs only when a device is selected, so tab flags are not recomputed
            ' while none is.
            If CheckErrors() Then
                For Each CoreGUI As Control In Me.Controls
                    CoreGUI.Enabled = True
                Next
                btnWrite.Enabled = False
                SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
                btnRefresh.Enabled = True
                SetWarning(btnRefresh, Nothing)
            ElseIf OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
                For Each CoreGUI As Control In Me.Controls
                    CoreGUI.Enabled = True
                Next
                btnWrite.Enabled = False
                SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
                btnRefresh.Enabled = False
                SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            Else
                For Each CoreGUI As Control In Me.Controls
                    CoreGUI.Enabled = True
                Next
                SetWarning(btnWrite, Nothing)
                SetWarning(btnRefresh, Nothing)
            End If
        End If
        ' Forces the tabs to redraw so DrawItem picks up the Tag values CheckErrors has just set.
        tbcTopLevel.Refresh()
        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' Clears each top-level tab's flag and then sets it to 1 if any control on that page, at any
    ''' depth, has an ErrorProvider1 message. Returns True when any such message exists anywhere.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim tp As TabPage
        Dim tabError As Boolean = False
        Dim formError As Boolean = False
        For Each tp In tbcTopLevel.TabPages
            tp.Tag = 0
            For Each controlItem In tp.Controls
                CheckErrors(controlItem, formError, tabError)
                If tabError Then
                    tp.Tag = 1
                End If
                ' tabError is reset after each control so the next one starts clean, but once Tag
                ' is 1 it stays 1 for that page.
                tabError = False
            Next
        Next

        Return formError
    End Function

    ''' <summary>
    ''' Types are matched exactly with GetType, so a TabControl is searched page by page and a
    ''' GroupBox through its children. Any other control, including a subclass of those two, is
    ''' checked as a leaf.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim t As Type = controlItem.GetType
        If t = GetType(TabControl) Then

            For Each tp As TabPage In DirectCast(controlItem, TabControl).TabPages
                Dim tabError_GroupBox As Boolean = False

                ' Pages of a nested TabControl keep their own 0/1 flag, and an error on any of
                ' them also flags the enclosing top-level page through tabError.
                tp.Tag = 0

                For Each c In tp.Controls
                    CheckErrors(DirectCast(c, Control), formError, tabError_GroupBox)
                Next

                If tabError_GroupBox Then
                    tp.Tag = 1
                    tabError = True
                End If
            Next

        ElseIf t = GetType(GroupBox) Then
            For Each c In DirectCast(controlItem, GroupBox).Controls
                CheckErrors(DirectCast(c, Control), formError, tabError)
            Next

        Else
            ' Only ErrorProvider1 counts here; messages set through WarningProvider never block
            ' writing.
            If ErrorProvider1.GetError(controlItem).Length > 0 Then
                tabError = True
                formError = True
            End If
        End If

    End Sub

    Private Sub CheckWarnings()

    End Sub

    ''' <summary>
    ''' Applies 5-pixel padding and middle-right alignment to every control, recursing through all
    ''' nested children, not only the top-level ones.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As System.Windows.Forms.Control.ControlCollection)
        For Each ctrl As Control In controls
            Provider.SetIconPadding(ctrl, 5)
            Provider.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctrl.Controls)
        Next
    End Sub
    ''' <summary>
    ''' Depth-first walk that appends every non-empty error message from the provider to the list
    ''' the caller passes in; controls with no message add nothing.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As System.Windows.Forms.Control.ControlCollection, ByVal errors As List(Of String))
        Dim currentError As String
        For Each ctrl As Control In controls
            currentError = provider.GetError(ctrl)
            If (currentError.Length > 0) Then
                errors.Add(currentError)
            End If
            ErrorProviderErrorsList(provider, ctrl.Controls, errors)
        Next
    End Sub

    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub

    ''' <summary>
    ''' Warnings go to a separate provider so CheckErrors ignores them. Passing Nothing or ""
    ''' removes the icon.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(sender, warningString)
    End Sub

    ''' <summary>
    ''' Dictionary.Add throws on a duplicate key, so this must run once per form instance, which
    ''' Load ensures. Loop A controls map to LP0 and VS0 registers, and Loop B controls map to LP1
    ''' and VS1 registers.
    ''' </summary>
    Private Sub BuildControlDictionary()
        ControlDictionary.Add(cboLoopAPwmwinTrDly.Name, Sierra.LP0_PWMWIN_TR_DLY)
        ControlDictionary.Add(cboLoopAPwmwinDly.Name, Sierra.LP0_PWMWIN_DLY)
        ControlDictionary.Add(nudLoopAKslopeCorr.Name, Sierra.LP0_KSLOPE_CORR)
        ControlDictionary.Add(nudLoopAKslopeDidv.Name, Sierra.LP0_KSLOPE_DIDV)
        ControlDictionary.Add(nudLoopAKtrackOn.Name, Sierra.LP0_KTRACK_ON)
        ControlDictionary.Add(nudLoopAKtrackTr.Name, Sierra.LP0_KTRACK_TR)
        ControlDictionary.Add(nudLoopAKtrackHiz.Name, Sierra.LP0_KTRACK_HIZ)
        ControlDictionary.Add(nudLoopAKtrackOff.Name, Sierra.LP0_KTRACK_OFF)
        ControlDictionary.Add(chkLoopABifVsStepLim.Name, Sierra.LP0_BIF_VS_STEP_LIM_EN)
        ControlDictionary.Add(chkLoopABifVsStep.Name, Sierra.LP0_BIF_VS_STEP_EN)
        ControlDictionary.Add(cboLoopAAutoZero.Name, Sierra.VS0_AUTO_ZERO)
        ControlDictionary.Add(cboLoopAVerrBigThr.Name, Sierra.LP0_VERR_BIG_THR)
        ControlDictionary.Add(nudLoopABifVsStepLim.Name, Sierra.LP0_BIF_VS_STEP_LIM)
        ControlDictionary.Add(nudLoopABifVsStep.Name, Sierra.LP0_BIF_VS_STEP)
        ControlDictionary.Add(txtLoopAInductance.Name, Sierra.LP0_L_DIV_TCLK)

        ControlDictionary.Add(cboLoopBPwmwinTrDly.Name, Sierra.LP1_PWMWIN_TR_DLY)
        ControlDictionary.Add(cboLoopBPwmwinDly.Name, Sierra.LP1_PWMWIN_DLY)
        ControlDictionary.Add(nudLoopBKslopeCorr.Name, Sierra.LP1_KSLOPE_CORR)
        ControlDictionary.Add(nudLoopBKslopeDidv.Name, Sierra.LP1_KSLOPE_DIDV)
        ControlDictionary.Add(nudLoopBKtrackOn.Name, Sierra.LP1_KTRACK_ON)
        ControlDictionary.Add(nudLoopBKtrackTr.Name, Sierra.LP1_KTRACK_TR)
        ControlDictionary.Add(nudLoopBKtrackHiz.Name, Sierra.LP1_KTRACK_HIZ)
        ControlDictionary.Add(nudLoopBKtrackOff.Name, Sierra.LP1_KTRACK_OFF)
        ControlDictionary.Add(chkLoopBBifVsStepLim.Name, Sierra.LP1_BIF_VS_STEP_LIM_EN)
        ControlDictionary.Add(chkLoopBBifVsStep.Name, Sierra.LP1_BIF_VS_STEP_EN)
        ControlDictionary.Add(cboLoopBAutoZero.Name, Sierra.VS1_AUTO_ZERO)
        ControlDictionary.Add(cboLoopBVerrBigThr.Name, Sierra.LP1_VERR_BIG_THR)
        ControlDictionary.Add(nudLoopBBifVsStepLim.Name, Sierra.LP1_BIF_VS_STEP_LIM)
        ControlDictionary.Add(nudLoopBBifVsStep.Name, Sierra.LP1_BIF_VS_STEP)
        ControlDictionary.Add(txtLoopBInductance.Name, Sierra.LP1_L_DIV_TCLK)

    End Sub

    Private Sub cbo_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboLoopBVerrBigThr.SelectedIndexChanged,
                                                                                          cboLoopAVerrBigThr.SelectedIndexChanged,
                                                                                          cboLoopBAutoZero.SelectedIndexChanged,
                                                                                          cboLoopAAutoZero.SelectedIndexChanged,
                                                                                          cboLoopAPwmwinDly.SelectedIndexChanged,
                                                                                          cboLoopAPwmwinTrDly.SelectedIndexChanged,
                                                                                          cboLoopBPwmwinDly.SelectedIndexChanged,
                                                                                          cboLoopBPwmwinTrDly.SelectedIndexChanged

        Dim cboControl As ComboBox
        Dim errorString As String = ""
        ' Before Load finishes, selection changes are ignored. After that, any change marks
        ' unsaved edits, and an empty selection (-1) gets an error that blocks Write on the next
        ' timer tick.
        If FormLoaded Then
            cboControl = sender
            If cboControl.SelectedIndex = -1 Then
                errorString = "Select a valid item"
            Else
                errorString = ""
            End If
            SetError(cboControl, errorString)
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nud_ValueChanged(sender As Object, e As System.EventArgs) Handles nudLoopBKslopeCorr.ValueChanged,
                                                                                  nudLoopBKslopeDidv.ValueChanged,
                                                                                  nudLoopBKtrackOff.ValueChanged,
                                                                                  nudLoopBKtrackOn.ValueChanged,
                                                                                  nudLoopBKtrackHiz.ValueChanged,
                                                                                  nudLoopBKtrackTr.ValueChanged,
                                                                                  nudLoopBBifVsStepLim.ValueChanged,
                                                                                  nudLoopBBifVsStep.ValueChanged,
                                                                                  nudLoopAKslopeCorr.ValueChanged,
                                                                                  nudLoopAKslopeDidv.ValueChanged,
                                                                                  nudLoopAKtrackOff.ValueChanged,
                                                                                  nudLoopAKtrackOn.ValueChanged,
                                                                                  nudLoopAKtrackHiz.ValueChanged,
                                                                                  nudLoopAKtrackTr.ValueChanged,
                                                                                  nudLoopABifVsStep.ValueChanged,
                                                                                  nudLoopABifVsStepLim.ValueChanged
        If FormLoaded Then
            Dim nudControl As NumericUpDown = sender
            btnWrite.Text = "Write to device*"
            ' The six KTRACK fields accept values above 1.0 but show a warning; dropping to 1.0 or
            ' below clears that warning.
            If nudControl.Name = nudLoopAKtrackOff.Name Or
               nudControl.Name = nudLoopAKtrackTr.Name Or
               nudControl.Name = nudLoopAKtrackHiz.Name Or
               nudControl.Name = nudLoopBKtrackOff.Name Or
               nudControl.Name = nudLoopBKtrackTr.Name Or
               nudControl.Name = nudLoopBKtrackHiz.Name Then
                If nudControl.Value > 1D Then
                    SetWarning(nudControl, "This value is internally clamped to 1.0")
                Else
                    SetWarning(nudControl, "")
                End If
            End If
        End If

    End Sub

    Private Sub nud_Leave(sender As Object, e As EventArgs) Handles nudLoopBKslopeCorr.Leave,
                                                                    nudLoopBKslopeDidv.Leave,
                                                                    nudLoopBKtrackOff.Leave,
                                                                    nudLoopBKtrackOn.Leave,
                                                                    nudLoopBKtrackHiz.Leave,
                                                                    nudLoopBKtrackTr.Leave,
                                                                    nudLoopBBifVsStepLim.Leave,
                                                                    nudLoopBBifVsStep.Leave,
                                                                    nudLoopAKslopeCorr.Leave,
                                                                    nudLoopAKslopeDidv.Leave,
                                                                    nudLoopAKtrackOff.Leave,
                                                                    nudLoopAKtrackOn.Leave,
                                                                    nudLoopAKtrackHiz.Leave,
                                                                    nudLoopAKtrackTr.Leave,
                                                                    nudLoopABifVsStep.Leave,
                                                                    nudLoopABifVsStepLim.Leave

        ' If the user empties the edit text and leaves, the text is rebuilt from Value with
        ' DecimalPlaces digits. For example, with 2 places the format is "0.00", so Value 1.5
        ' shows "1.50".
        Dim nudControl As NumericUpDown = sender
        ' Index 1 is the NumericUpDown's text-entry child control.
        If nudControl.Controls(1).Text = "" Then
            nudControl.Controls(1).Text = Format(nudControl.Value, "0.".PadRight(nudControl.DecimalPlaces + 2, "0"))
        End If
    End Sub

    ''' <summary>
    ''' This handler has no FormLoaded guard, but RefreshForm resets the Write caption as its last
    ''' step, so an asterisk set during a refresh does not persist.
    ''' </summary>
    Private Sub chk_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkLoopBBifVsStepLim.CheckedChanged,
                                                                                    chkLoopABifVsStepLim.CheckedChanged,
                                                                                    chkLoopBBifVsStep.CheckedChanged,
                                                                                    chkLoopABifVsStep.CheckedChanged
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub lblLoopALEdit_Click(sender As Object, e As System.EventArgs) Handles lblLoopALedit.Click
        ' Opens the feedback loop view for loop index 0 (Loop A); the Loop B label below passes 1.
        frmMain.SierraShowFeedbackLoop(0)
    End Sub

    Private Sub lblLoopBLEdit_Click(sender As Object, e As System.EventArgs) Handles lblLoopBLedit.Click
        frmMain.SierraShowFeedbackLoop(1)
    End Sub

    ''' <summary>
    ''' Returns without change when no device is selected. Otherwise it sets the title, shows or
    ''' hides the Loop B tab, reloads every control and clears the unsaved-edits marker.
    ''' </summary>
    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If SelectedDeviceIndex = -1 Then
            Exit Sub
        End If
        If GlobalVariables.Use8BitAddress Then
            Me.Text = "Current Sense Estimator - 0x" +
                Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
        Else
            Me.Text = "Current Sense Estimator - 0x" +
                Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        End If

        ' Loop B is shown only when LP1_NPH_MAX is non-zero. The page-count checks make repeated
        ' calls harmless, and it is re-inserted at index 1 so it always follows Loop A.
        If (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX) = 0) Then
            If tbcTopLevel.TabPages.Count = 2 Then
                tbcTopLevel.TabPages.Remove(tabLoopB)
            End If
        Else
            If tbcTopLevel.TabPages.Count = 1 Then
                tbcTopLevel.TabPages.Insert(1, tabLoopB)
            End If
        End If

        ' Only pages currently in the TabControl are visited, so a hidden Loop B tab is neither
        ' reloaded here nor written by UpdateRegisters.
        For Each tp As TabPage In tbcTopLevel.TabPages
            For Each controlItem As Control In tp.Controls
                RefreshForm(controlItem)
            Next
        Next
        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' Recursively copies register values into one control according to its exact type.
    ''' UpdateRegisters mirrors each branch, so a conversion changed here must also be changed
    ''' there.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        Dim oneRegister As RegisterClass
        Dim cboControl As ComboBox
        Dim nudControl As NumericUpDown
        Dim t As Type = controlItem.GetType

        If t = GetType(TabControl) Then
            Dim tabCtl As TabControl = controlItem
            For Each tp As TabPage In tabCtl.TabPages
                For Each c As Control In tp.Controls
                    RefreshForm(c)
                Next
            Next
        ElseIf t = GetType(GroupBox) Then
            Dim grp As GroupBox = controlItem
            For Each c As Control In grp.Controls
                RefreshForm(c)
            Next
        ElseIf t = GetType(Button) Then
            'do nothing
        ElseIf t = GetType(RadioButton) Then
            oneRegister = ControlDictionary(controlItem.Name)
            ' A radio button is checked when its register bit is 0, which is the opposite of the
            ' check-box mapping below.
            DirectCast(controlItem, RadioButton).Checked = (Not Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, oneRegister)))
        ElseIf t = GetType(CheckBox) Then
            oneRegister = ControlDictionary(controlItem.Name)
            DirectCast(controlItem, CheckBox).Checked = (Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, oneRegister)))
        ElseIf t = GetType(NumericUpDown) Then
            Select Case controlItem.Name
                ' The KSLOPE_DIDV fields hold the raw register value (0 to 255, step 1) with no
                ' Delta or Offset scaling.
                Case nudLoopAKslopeDidv.Name, nudLoopBKslopeDidv.Name
                    oneRegister = ControlDictionary(controlItem.Name)
                    nudControl = DirectCast(controlItem, NumericUpDown)
                    nudControl.Minimum = 0
                    nudControl.Maximum = 255
                    nudControl.Increment = 1D
                    SetValue(nudControl, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, oneRegister))
                Case Else
                    oneRegister = ControlDictionary(controlItem.Name)
                    nudControl = DirectCast(controlItem, NumericUpDown)
                    ' Other numeric fields display raw * Delta + Offset, with limits and step
                    ' taken from the register. For example, raw 10 with Delta 0.5 and Offset 0
                    ' shows 5.0. Signed registers are first reinterpreted over their Length bits.
                    nudControl.Minimum = oneRegister.Min
                    nudControl.Maximum = oneRegister.Max
                    nudControl.Increment = oneRegister.Delta
                    nudControl.DecimalPlaces = NumberOfDecimalPlaces(oneRegister.Delta)
                    If (oneRegister.Signed) Then
                        SetValue(nudControl, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, oneRegister), oneRegister.Length) * oneRegister.Delta + oneRegister.Offset)
                    Else
                        SetValue(nudControl, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, oneRegister) * oneRegister.Delta + oneRegister.Offset)
                    End If
            End Select

            If controlItem.Name = nudLoopAKtrackOff.Name Or
               controlItem.Name = nudLoopAKtrackTr.Name Or
               controlItem.Name = nudLoopAKtrackHiz.Name Or
               controlItem.Name = nudLoopBKtrackOff.Name Or
               controlItem.Name = nudLoopBKtrackTr.Name Or
               controlItem.Name = nudLoopBKtrackHiz.Name Then
                ' The warning is only added here and never cleared; clearing it is left to
                ' nud_ValueChanged.
                If nudControl.Value > 1D Then
                    SetWarning(nudControl, "This value is internally clamped to 1.0")
                End If
            End If

        ElseIf t = GetType(ComboBox) Then
            cboControl = DirectCast(controlItem, ComboBox)
            oneRegister = ControlDictionary(controlItem.Name)
            Try
                ' The raw value is used directly as the list index. A value with no matching item
                ' throws, so the combo is blanked and flagged, which blocks Write.
                cboControl.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, oneRegister)
            Catch ex As Exception
                cboControl.SelectedIndex = -1
                SetError(cboControl, "Select a valid item")
            End Try
        ElseIf t = GetType(TextBox) Then
            Select Case controlItem.Name

                Case txtLoopARecKslopeDidv.Name
                    ' The recommended-slope text boxes are computed from other registers rather
                    ' than read from a single one.
                    Action_45_1A()

                Case txtLoopAInductance.Name
                    oneRegister = ControlDictionary(controlItem.Name)
                    ' Inductance is shown as raw * Delta with no Offset and is read-only in
                    ' effect, because TextBoxes are skipped when writing.
                    txtLoopAInductance.Text = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, oneRegister) * oneRegister.Delta).ToString

                Case txtLoopBRecKslopeDidv.Name
                    Action_45_1B()

                Case txtLoopBInductance.Name
                    oneRegister = ControlDictionary(controlItem.Name)
                    txtLoopBInductance.Text = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, oneRegister) * oneRegister.Delta).ToString

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Registers are written only if every visited control stored its value. A read-back follows
    ''' only after a successful write. A return code of -1 is reported as a USB problem, and any
    ''' other non-zero code as an I2C interruption.
    ''' </summary>
    Private Sub UpdateRegisters()
        Dim commandList As New List(Of RegisterClass)
        Dim ReturnCode As Integer

        For Each tp As TabPage In tbcTopLevel.TabPages
            For Each ctrl As Control In tp.Controls
                UpdateRegisters(ctrl, commandList)
            Next
        Next

        ReturnCode = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        If ReturnCode = 0 Then
            ReturnCode = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        End If
        If ReturnCode = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf ReturnCode = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub

    ''' <summary>
    ''' Stores each control's value into the register copy and adds that register to commandList.
    ''' The list is built in tree order, and a register appears once for each control that maps to
    ''' it.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim oneRegister As RegisterClass
        Dim rb As RadioButton
        Dim chb As CheckBox
        Dim nud As NumericUpDown
        Dim cbo As ComboBox
        Dim newValue As Integer

        Dim t As Type = controlItem.GetType
        If t = GetType(TabControl) Then
            Dim tabCtl As TabControl = controlItem
            For Each tp As TabPage In tabCtl.TabPages
                For Each c As Control In tp.Controls
                    UpdateRegisters(c, commandList)
                Next
            Next
        ElseIf t = GetType(GroupBox) Then
            Dim grp As GroupBox = controlItem
            For Each c As Control In grp.Controls
                UpdateRegisters(c, commandList)
            Next
        ElseIf t = GetType(RadioButton) Then
            oneRegister = ControlDictionary(controlItem.Name)
            commandList.Add(oneRegister)
            rb = controlItem
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, oneRegister, Bln2Int(Not rb.Checked))
        ElseIf t = GetType(CheckBox) Then
            oneRegister = ControlDictionary(controlItem.Name)
            commandList.Add(oneRegister)
            chb = controlItem
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, oneRegister, Bln2Int(chb.Checked))
        ElseIf t = GetType(NumericUpDown) Then
            oneRegister = ControlDictionary(controlItem.Name)
            commandList.Add(oneRegister)
            nud = controlItem
            Select Case controlItem.Name
                Case nudLoopAKslopeDidv.Name, nudLoopBKslopeDidv.Name
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, oneRegister, CInt(nud.Value))
                Case Else
                    ' This reverses the display scaling: (value - Offset) / Delta, rounded by
                    ' CInt. For example, 5.0 with Delta 0.5 and Offset 0 gives raw 10. A negative
                    ' result is converted to its unsigned form over the register's Length bits.
                    newValue = CInt((CSng(nud.Value) - oneRegister.Offset) / oneRegister.Delta)
                    If newValue < 0 Then
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, oneRegister, Int2UInt(newValue, oneRegister.Length))
                    Else
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, oneRegister, newValue)
                    End If
            End Select
        ElseIf t = GetType(ComboBox) Then
            oneRegister = ControlDictionary(controlItem.Name)
            commandList.Add(oneRegister)
            cbo = controlItem
            ' The selected index is written as the raw value, so SelectedIndex -1 would be written
            ' as -1; the error state normally keeps Write disabled in that case.
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, oneRegister, cbo.SelectedIndex)
        ElseIf t = GetType(TextBox) Then
            'do nothing
        End If
    End Sub

#Region "Calculate Sierra PWM Values"
    ' This data for this macro comes from the 'introduction/Sierra Switchers Calculator v0.1.xlsm' document.
    ' Note that if the units of output current measurements change (for example if output current is calculated
    ' in amps insted of milliamps) then all of these scaling constantsd also change by that same multiplier.

    ' These formulas / constants are specific to the Sierra family of switcher ICs

    '    -- Note that this macro is called to calculate the Sierra family of current sense estimaors which has much higher resolution 
    '    -- than the Laguna, and the SDAT is transmitted with 12 bits of dac resolution.

    Private Sub Action_45_1A()

        ' Int_LOOP_MODE is read but not used in the Loop A calculation.
        Dim Int_LOOP_MODE, Int_NPH_MAX, Int_LP0_L_DIV_TCLK, LOOP_A_CR As Integer
        ' Indices 1 to 8 hold channels 1 to 8 and index 0 is unused, so NPH_MAX above 8 would run
        ' past the array. If Delta is fractional, each product is rounded when it is stored as
        ' Integer.
        Dim APC(8) As Integer
        Dim SIERRA_LOOP_A_TOTAL_I_SDAT, KSLOPE_SLOPE As Single

        Int_LOOP_MODE = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LOOP_MODE)
        Int_NPH_MAX = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_NPH_MAX)
        Int_LP0_L_DIV_TCLK = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_L_DIV_TCLK)

        APC(1) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH1_APC) * Sierra.CH1_APC.Delta
        APC(2) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH2_APC) * Sierra.CH2_APC.Delta
        APC(3) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH3_APC) * Sierra.CH3_APC.Delta
        APC(4) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH4_APC) * Sierra.CH4_APC.Delta
        APC(5) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH5_APC) * Sierra.CH5_APC.Delta
        APC(6) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH6_APC) * Sierra.CH6_APC.Delta
        APC(7) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH7_APC) * Sierra.CH7_APC.Delta
        APC(8) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH8_APC) * Sierra.CH8_APC.Delta

        SIERRA_LOOP_A_TOTAL_I_SDAT = 0

        ' Averages the scaled APC of the first NPH_MAX channels. For example, with NPH_MAX 2,
        ' APC(1) 10 and APC(2) 20, the average is 15.
        For LOOP_A_CR = 1 To Int_NPH_MAX
            SIERRA_LOOP_A_TOTAL_I_SDAT = SIERRA_LOOP_A_TOTAL_I_SDAT + APC(LOOP_A_CR)
        Next LOOP_A_CR

        If Int_NPH_MAX > 0 Then
            SIERRA_LOOP_A_TOTAL_I_SDAT = SIERRA_LOOP_A_TOTAL_I_SDAT / Int_NPH_MAX
        End If

        ' A zero average or a zero L_DIV_TCLK is replaced (by 1 and 3 respectively) so the
        ' division below never divides by zero.
        If SIERRA_LOOP_A_TOTAL_I_SDAT = 0 Then
            SIERRA_LOOP_A_TOTAL_I_SDAT = 1
        End If

        If Int_LP0_L_DIV_TCLK = 0 Then Int_LP0_L_DIV_TCLK = 3


        ' Continuing the example, with L_DIV_TCLK 4 the result is 3276.8 / (4 * 15), about 54.6,
        ' which Format shows as "55".
        KSLOPE_SLOPE = 3276.8 / (Int_LP0_L_DIV_TCLK * SIERRA_LOOP_A_TOTAL_I_SDAT)

        txtLoopARecKslopeDidv.Text = Format(KSLOPE_SLOPE, "0")

    End Sub

    ''' <summary>
    ''' Loop B uses only channel 8, or channels 4 and 8, depending on LOOP_MODE and LP1_NPH_MAX;
    ''' every other combination contributes 0.
    ''' </summary>
    Private Sub Action_45_1B()

        Dim Int_LOOP_MODE, Int_NPH_MAX, Int_LP1_L_DIV_TCLK As Integer
        Dim APC(8) As Integer
        Dim SIERRA_LOOP_B_TOTAL_I_SDAT, KSLOPE_SLOPE As Single

        Int_LOOP_MODE = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LOOP_MODE)

        Int_NPH_MAX = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX)

        Int_LP1_L_DIV_TCLK = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_L_DIV_TCLK)

        APC(1) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH1_APC) * Sierra.CH1_APC.Delta
        APC(2) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH2_APC) * Sierra.CH2_APC.Delta
        APC(3) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH3_APC) * Sierra.CH3_APC.Delta
        APC(4) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH4_APC) * Sierra.CH4_APC.Delta
        APC(5) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH5_APC) * Sierra.CH5_APC.Delta
        APC(6) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH6_APC) * Sierra.CH6_APC.Delta
        APC(7) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH7_APC) * Sierra.CH7_APC.Delta
        APC(8) = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH8_APC) * Sierra.CH8_APC.Delta

        ' Modes 0 and 2 support a single Loop B phase on channel 8. Mode 3 adds channel 4 when
        ' there are two phases.
        If (Int_LOOP_MODE = 0) Or (Int_LOOP_MODE = 2) Then

            If (Int_NPH_MAX = 1) Then
                SIERRA_LOOP_B_TOTAL_I_SDAT = APC(8)
            Else
                SIERRA_LOOP_B_TOTAL_I_SDAT = 0
            End If

        ElseIf (Int_LOOP_MODE = 3) Then

            If (Int_NPH_MAX = 1) Then
                SIERRA_LOOP_B_TOTAL_I_SDAT = APC(8)

            ElseIf (Int_NPH_MAX = 2) Then
                SIERRA_LOOP_B_TOTAL_I_SDAT = APC(4) + APC(8)
            Else
                SIERRA_LOOP_B_TOTAL_I_SDAT = 0
            End If

        Else

            SIERRA_LOOP_B_TOTAL_I_SDAT = 0

        End If

        ' For example, in mode 3 with NPH_MAX 2, APC(4) 12 and APC(8) 8, the total is 20 and the
        ' average is 10. With L_DIV_TCLK 0 replaced by 3, the result is 3276.8 / 30, shown as
        ' "109".
        SIERRA_LOOP_B_TOTAL_I_SDAT = SIERRA_LOOP_B_TOTAL_I_SDAT / Int_NPH_MAX

        If SIERRA_LOOP_B_TOTAL_I_SDAT = 0 Then
            SIERRA_LOOP_B_TOTAL_I_SDAT = 1
        End If

        If Int_LP1_L_DIV_TCLK = 0 Then
            Int_LP1_L_DIV_TCLK = 3
        End If

        KSLOPE_SLOPE = 3276.8 / (Int_LP1_L_DIV_TCLK * SIERRA_LOOP_B_TOTAL_I_SDAT)

        txtLoopBRecKslopeDidv.Text = Format(KSLOPE_SLOPE, "0")

    End Sub


#End Region

    ''' <summary>
    ''' Opens the help document entry for the current sense estimator through the shared help
    ''' launcher.
    ''' </summary>
    Private Sub btnHelp_Click(sender As System.Object, e As System.EventArgs) Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(SierraHelpDocuments.CurrentSenseEstimator)
    End Sub
End Class
