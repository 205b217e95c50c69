Public Class SequoiaCurrentSenseEstimator
    ''Default window constructor
    Public Sub New()
        ''This call is required by the Windows Form Designer
        InitializeComponent()
        ''Add any initialization after the InitializeComponent() call.

    End Sub
    Private FormLoaded As Boolean = False
    ''' <summary>
    ''' Assigned at field initialisation, so PropertyChanged from frmMain is handled from
    ''' construction onward.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain  'The form that will tell this if a register has been updated
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0

    Private Sub RegisterUpdate_Event(ByVal sender As System.Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Only the "Sequoia" notification triggers a re-read. btnWrite_Click raises this same name
        ' after writing.
        If e.PropertyName = "Sequoia" Then
            RefreshForm()
        End If
    End Sub
    Private Sub SequoiaOnOffSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' The FormLoaded guard keeps RefreshForm from running before Load has built
        ' ControlDictionary.
        If Me.Visible And FormLoaded Then
            RefreshForm()
        End If
    End Sub
    Private Sub SequoiaOnOffSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ''Code to allow padding of error provider icons
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        ' Both providers use this form as ContainerControl, so the same control tree is walked for
        ' each.
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)
        ''End of code to allow padding of error provider icons

        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed

        Me.BuildControlDictionary()
        Me.RefreshForm()

        Me.tmrErrorProvider.Start()
        Me.FormLoaded = True
    End Sub
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        ''Fix for form flickering when using OnPaint.
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' &H2000000 is WS_EX_COMPOSITED, which double-buffers the window and its children to
            ' reduce flicker while tabs are repainted.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ''Don't close the window when X is clicked, just hide it.

        ''Modification here: Don't cancel the attempt to close if windows is shutting down or if the application
        ''is exiting, or if the form's owner is closing.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso _
            e.CloseReason <> CloseReason.ApplicationExitCall AndAlso _
            e.CloseReason <> CloseReason.FormOwnerClosing Then

            ' Closing is cancelled only for user-initiated closes. Hide still runs in every case,
            ' so the instance and its FormLoaded state survive for the next Show.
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
        ' Raised after writing so listeners for "Sequoia" re-read the register cache.
        frmMain.NotifyPropertyChanged("Sequoia")
    End Sub
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Me.RefreshForm()
        ''Delete the error provider already present on the Write to Device button.
        Me.errWriteButton.SetError(Me.btnWrite, "")

        ' Clears the pending-changes "*" along with any previous write error, because the boxes
        ' now hold device values.
        Me.btnWrite.Text = "Write to device"
    End Sub
    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem

        'Set up the local variables
        Dim myTabControl As TabControl = CType(sender, TabControl)
        Dim myGraphics As Graphics = e.Graphics
        Dim myFont As Font = myTabControl.Font
        Dim myBrush As Brush = Brushes.Black
        Dim myTabRect As RectangleF = myTabControl.GetTabRect(e.Index)

        'The tab is selected
        If myTabControl.SelectedIndex = e.Index Then
            myFont = New Font(myFont, FontStyle.Bold)
            myBrush = Brushes.Blue
            'The tab is deselected
        Else
            myFont = New Font(myFont, FontStyle.Regular)
        End If

        'Give error tabs a red font
        If myTabControl.TabPages(e.Index).Tag > 0 Then
            myBrush = Brushes.Red
        End If

        'Center the text in the tab
        Dim stForm As New System.Drawing.StringFormat
        stForm.Alignment = StringAlignment.Center
        stForm.LineAlignment = StringAlignment.Center

        'Draw the text to the tab
        myGraphics.DrawString(myTabControl.TabPages(e.Index).Text, myFont, myBrush, myTabRect, stForm)
        myFont.Dispose()
        stForm.Dispose()
    End Sub
    Private Sub tmrErrorProvider_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' The timer is stopped for the duration of the tick and restarted at the end, so a slow
        ' tick cannot overlap the next one.
        Me.tmrErrorProvider.Stop()

        ''site all relevent window information
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then
            If GlobalVariables.Use8BitAddress Then
                ' In 8-bit mode the stored 7-bit address is doubled for display. Example: 0x30 is
                ' shown as 0x60.
                Me.Text = "Current Sense Estimator - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
            Else
                Me.Text = "Current Sense Estimator - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
            End If
        End If

        ''Check for Warnings
        CheckWarnings()

        'Activate or deactivate all the items in the form based on whether or not it is in online mode
        If SelectedDeviceIndex = -1 Then
            ' With no device selected, every top-level control is disabled, including the buttons
            ' and tab control.
            For Each controlItem As Control In Me.Controls
                controlItem.Enabled = False
            Next
            SetWarning(Me.btnWrite, "Select a valid device in the Main Window.")
            SetWarning(Me.btnRefresh, "Select a valid device in the Main Window.")
        Else
            ' A validation error takes priority over lost communication. Both keep the other
            ' controls enabled but disable btnWrite.
            If CheckErrors() Then
                For Each controlItem As Control In Me.Controls
                    controlItem.Enabled = True
                Next
                Me.btnWrite.Enabled = False
                SetWarning(Me.btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
                Me.btnRefresh.Enabled = True
                SetWarning(Me.btnRefresh, Nothing)
            ElseIf GlobalVariables.OnLineMode And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
                For Each controlItem As Control In Me.Controls
                    controlItem.Enabled = True
                Next
                Me.btnWrite.Enabled = False
                SetWarning(Me.btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
                Me.btnRefresh.Enabled = False
                SetWarning(Me.btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            Else
                For Each controlItem As Control In Me.Controls
                    controlItem.Enabled = True
                Next
                SetWarning(Me.btnWrite, Nothing)
                SetWarning(Me.btnRefresh, Nothing)
            End If
        End If

        ' Refresh forces DrawItem to run again so tab colours follow the Tag values just set by
        ' CheckErrors.
        Me.tbcTopLevel.Refresh()
        Me.tmrErrorProvider.Start()

    End Sub
    Private Function CheckErrors() As Boolean
        ''This function will return true if there is an error.
        Dim currentTabPage As TabPage ''This is required for it so that it doesn't jump back and forth between tabs.
        Dim formError As Boolean = False
        Dim tabError As Boolean = False
        For Each currentTabPage In tbcTopLevel.TabPages
            ' Tag is the per-tab error flag, 0 or 1, read by TabControl_DrawItem. It is reset each
            ' pass so a cleared error stops the tab being drawn red.
            currentTabPage.Tag = 0
            For Each controlItem As Control In currentTabPage.Controls
                ''Check to see if each user input control has an error.
                ''This code was designed specifically for the current window.
                ''It may be possible to generalize this for all windows, but it would require some extra calculation overhead.

                ''Note that the variables controlItem, formError and tabError are passed ByRef
                CheckErrors(controlItem, formError, tabError)
            Next
            If tabError Then
                currentTabPage.Tag = 1
            End If
            tabError = False
        Next
        Return formError
    End Function
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        ''Note that tabError is modified in this sub. This occurs when a recursive call modified it and brings it
        ''up to date with the calling sub's tabError variable.
        Dim controlType As Type = controlItem.GetType

        If controlType = GetType(System.Windows.Forms.TabControl) Then
            ''If its a tabcontrol (button group), recursively call each of the buttons in it
            Dim sampleTabControl As TabControl = CType(controlItem, System.Windows.Forms.TabControl)
            For Each currentTabPage As TabPage In sampleTabControl.TabPages
                Dim tabPageError As Boolean = False
                ' Nested tab pages carry their own Tag flag. Any error inside also marks the
                ' enclosing tab through tabError.
                currentTabPage.Tag = 0
                For Each buttonControl As Control In currentTabPage.Controls
                    CheckErrors(buttonControl, formError, tabPageError)
                Next

                If tabPageError Then
                    currentTabPage.Tag = 1
                    tabError = True
                End If
            Next
            Exit Sub ''There are no more elements associated with the buttons other than the buttons themselves
        ElseIf controlType = GetType(System.Windows.Forms.GroupBox) Then
            ''If its a group (button group), recursively call each of the buttons in it
            Dim sampleGroupBox As GroupBox = CType(controlItem, System.Windows.Forms.GroupBox)
            For Each buttonControl As Control In sampleGroupBox.Controls
                CheckErrors(buttonControl, formError, tabError)
            Next
        Else
            ''Otherwise, it is a single control. Check this control for an error
            If Me.ErrorProvider1.GetError(controlItem).Length > 0 Then
                ''If there is an error in the tab, support the tab error sub with this condition
                tabError = True
                formError = True
            End If
        End If
    End Sub
    Private Sub CheckWarnings()

    End Sub
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As System.Windows.Forms.Control.ControlCollection)
        For Each ctl As Control In controls
            Provider.SetIconPadding(ctl, 5)
            Provider.SetIconAlignment(ctl, ErrorIconAlignment.MiddleRight)
            ' Recursion reaches controls nested inside tab pages and group boxes, which are not in
            ' the form's top-level Controls.
            setIconPadding(Provider, ctl.Controls)
        Next
    End Sub
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As System.Windows.Forms.Control.ControlCollection, ByVal errors As List(Of String))
        '' errors contains all the current errors -- passed by reference
        Dim error_text As String

        ' Walks the whole control tree, so errors on nested controls are collected as well.
        For Each ctl As Control In controls
            error_text = provider.GetError(ctl)
            If error_text.Length > 0 Then errors.Add(error_text)

            ErrorProviderErrorsList(provider, ctl.Controls, errors)
        Next ctl
    End Sub
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(CType(sender, Control))
    End Function
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(CType(sender, Control), errorString)
    End Sub
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(CType(sender, Control), warningString)
    End Sub

    ''Form-specific functions below:
    Private Sub BuildControlDictionary()
        ' Entries are keyed by control Name, and the refresh, write and lookup walks all find
        ' their register through this key. Any CheckBox, ComboBox, NumericUpDown or inductance
        ' TextBox added to a tab needs an entry here, or those walks throw KeyNotFoundException.
        ' Dictionary.Add throws on a repeated key, so this method must run only once; Load is its
        ' only caller.
        ControlDictionary.Add(cboLoopAPwmwinTrDly.Name, SequoiaRegisterModule.Sequoia.LP0_PWMWIN_TR_DLY)
        ControlDictionary.Add(cboLoopAPwmwinDly.Name, SequoiaRegisterModule.Sequoia.LP0_PWMWIN_DLY)

        ControlDictionary.Add(nudLoopAKslopeCorr.Name, SequoiaRegisterModule.Sequoia.LP0_KSLOPE_CORR)
        ControlDictionary.Add(nudLoopAKslopeDidv.Name, SequoiaRegisterModule.Sequoia.LP0_KSLOPE_DIDV)
        ControlDictionary.Add(nudLoopAKtrackOn.Name, SequoiaRegisterModule.Sequoia.LP0_KTRACK_ON)
        ControlDictionary.Add(nudLoopAKtrackTr.Name, SequoiaRegisterModule.Sequoia.LP0_KTRACK_TR)
        ControlDictionary.Add(nudLoopAKtrackHiz.Name, SequoiaRegisterModule.Sequoia.LP0_KTRACK_HIZ)
        ControlDictionary.Add(nudLoopAKtrackOff.Name, SequoiaRegisterModule.Sequoia.LP0_KTRACK_OFF)

        ControlDictionary.Add(chkLoopABifVsStepLim.Name, SequoiaRegisterModule.Sequoia.LP0_BIF_VS_STEP_LIM_EN)
        ControlDictionary.Add(chkLoopABifVsStep.Name, SequoiaRegisterModule.Sequoia.LP0_BIF_VS_STEP_EN)
        ControlDictionary.Add(cboLoopAAutoZero.Name, SequoiaRegisterModule.Sequoia.VS0_AUTO_ZERO)
        ControlDictionary.Add(cboLoopAVerrBigThr.Name, SequoiaRegisterModule.Sequoia.LP0_VERR_BIG_THR)
        ControlDictionary.Add(nudLoopABifVsStepLim.Name, SequoiaRegisterModule.Sequoia.LP0_BIF_VS_STEP_LIM)
        ControlDictionary.Add(nudLoopABifVsStep.Name, SequoiaRegisterModule.Sequoia.LP0_BIF_VS_STEP)

        ControlDictionary.Add(txtLoopAInductance.Name, SequoiaRegisterModule.Sequoia.LP0_L_DIV_TCLK)
        ControlDictionary.Add(cboLoopBPwmwinTrDly.Name, SequoiaRegisterModule.Sequoia.LP1_PWMWIN_TR_DLY)
        ControlDictionary.Add(cboLoopBPwmwinDly.Name, SequoiaRegisterModule.Sequoia.LP1_PWMWIN_DLY)

        ControlDictionary.Add(nudLoopBKslopeCorr.Name, SequoiaRegisterModule.Sequoia.LP1_KSLOPE_CORR)
        ControlDictionary.Add(nudLoopBKslopeDidv.Name, SequoiaRegisterModule.Sequoia.LP1_KSLOPE_DIDV)
        ControlDictionary.Add(nudLoopBKtrackOn.Name, SequoiaRegisterModule.Sequoia.LP1_KTRACK_ON)
        ControlDictionary.Add(nudLoopBKtrackTr.Name, SequoiaRegisterModule.Sequoia.LP1_KTRACK_TR)
        ControlDictionary.Add(nudLoopBKtrackHiz.Name, SequoiaRegisterModule.Sequoia.LP1_KTRACK_HIZ)
        ControlDictionary.Add(nudLoopBKtrackOff.Name, SequoiaRegisterModule.Sequoia.LP1_KTRACK_OFF)

        ControlDictionary.Add(chkLoopBBifVsStepLim.Name, SequoiaRegisterModule.Sequoia.LP1_BIF_VS_STEP_LIM_EN)
        ControlDictionary.Add(chkLoopBBifVsStep.Name, SequoiaRegisterModule.Sequoia.LP1_BIF_VS_STEP_EN)
        ControlDictionary.Add(cboLoopBAutoZero.Name, SequoiaRegisterModule.Sequoia.VS1_AUTO_ZERO)
        ControlDictionary.Add(cboLoopBVerrBigThr.Name, SequoiaRegisterModule.Sequoia.LP1_VERR_BIG_THR)
        ControlDictionary.Add(nudLoopBBifVsStepLim.Name, SequoiaRegisterModule.Sequoia.LP1_BIF_VS_STEP_LIM)
        ControlDictionary.Add(nudLoopBBifVsStep.Name, SequoiaRegisterModule.Sequoia.LP1_BIF_VS_STEP)
        ControlDictionary.Add(txtLoopBInductance.Name, SequoiaRegisterModule.Sequoia.LP1_L_DIV_TCLK)

    End Sub
    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoopAPwmwinTrDly.SelectedIndexChanged, cboLoopAPwmwinDly.SelectedIndexChanged, cboLoopAAutoZero.SelectedIndexChanged, cboLoopAVerrBigThr.SelectedIndexChanged, cboLoopBPwmwinTrDly.SelectedIndexChanged, cboLoopBPwmwinDly.SelectedIndexChanged, cboLoopBAutoZero.SelectedIndexChanged, cboLoopBVerrBigThr.SelectedIndexChanged
        Dim errorString As String = ""
        Dim sampleBox As ComboBox

        ' The FormLoaded guard suppresses validation and the "*" marker while Load and the first
        ' RefreshForm fill the boxes.
        If FormLoaded Then
            sampleBox = CType(sender, ComboBox)
            ''Check to make sure the value selected is actually valid.
            If sampleBox.SelectedIndex = -1 Then
                errorString = "Select a valid item"
            Else
                errorString = ""
            End If

            Me.SetError(sampleBox, errorString)

            ''For registers
            Me.btnWrite.Text = "Write to device*"
        End If

    End Sub
    Private Sub nud_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopAKslopeCorr.ValueChanged, nudLoopAKslopeDidv.ValueChanged, nudLoopAKtrackOn.ValueChanged, nudLoopAKtrackTr.ValueChanged, nudLoopAKtrackHiz.ValueChanged, nudLoopAKtrackOff.ValueChanged, nudLoopABifVsStepLim.ValueChanged, nudLoopABifVsStep.ValueChanged, nudLoopBKslopeCorr.ValueChanged, nudLoopBKslopeDidv.ValueChanged, nudLoopBKtrackOn.ValueChanged, nudLoopBKtrackTr.ValueChanged, nudLoopBKtrackHiz.ValueChanged, nudLoopBKtrackOff.ValueChanged, nudLoopBBifVsStepLim.ValueChanged, nudLoopBBifVsStep.ValueChanged
        Dim nudBox As NumericUpDown

        If FormLoaded Then
            nudBox = CType(sender, NumericUpDown)
            ''For registers
            Me.btnWrite.Text = "Write to device*"

            If nudBox.Name = Me.nudLoopAKtrackOff.Name Or _
                nudBox.Name = Me.nudLoopAKtrackTr.Name Or _
                nudBox.Name = Me.nudLoopAKtrackHiz.Name Or _
                nudBox.Name = Me.nudLoopBKtrackOff.Name Or _
                nudBox.Name = Me.nudLoopBKtrackTr.Name Or _
                nudBox.Name = Me.nudLoopBKtrackHiz.Name Then

                ' The three ktrack gains other than ktrack_on warn above 1, but the value is still
                ' written as entered.
                If nudBox.Value > 1 Then
                    SetWarning(nudBox, "This value is internally clamped to 1.0")
                Else
                    SetWarning(nudBox, "")
                End If
            End If
        End If
    End Sub
    Private Sub nud_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles nudLoopAKslopeCorr.Leave, nudLoopAKslopeDidv.Leave, nudLoopAKtrackOn.Leave, nudLoopAKtrackTr.Leave, nudLoopAKtrackHiz.Leave, nudLoopAKtrackOff.Leave, nudLoopABifVsStepLim.Leave, nudLoopABifVsStep.Leave, nudLoopBKslopeCorr.Leave, nudLoopBKslopeDidv.Leave, nudLoopBKtrackOn.Leave, nudLoopBKtrackTr.Leave, nudLoopBKtrackHiz.Leave, nudLoopBKtrackOff.Leave, nudLoopBBifVsStepLim.Leave, nudLoopBBifVsStep.Leave
        Dim nudBox As NumericUpDown = CType(sender, NumericUpDown)
        ''This code fixes the problem when the user leaves the control while editing the numeric updown box.
        ''In such a case, the user's input is disregarded, so the last value is then selected. This way, they
        ''are forced to make a decision and click on either the up or down arrows every time they change the
        ''value through the text area.
        If nudBox.Controls(1).Text = "" Then
            nudBox.Controls(1).Text = Format(nudBox.Value, "0.".PadRight(nudBox.DecimalPlaces + 2, "0"c))
        End If
    End Sub
    Private Sub chk_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLoopABifVsStepLim.CheckedChanged, chkLoopABifVsStep.CheckedChanged, chkLoopBBifVsStepLim.CheckedChanged, chkLoopBBifVsStep.CheckedChanged
        ''For registers
        Me.btnWrite.Text = "Write to device*"

    End Sub
    Private Sub lblLoopALEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblLoopALedit.Click
        ' Index 0 is Loop A (LP0 registers) and index 1 is Loop B (LP1).
        frmMain.SequoiaShowFeedbackLoop(0)
    End Sub
    Private Sub lblLoopBLEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblLoopBLedit.Click
        frmMain.SequoiaShowFeedbackLoop(1)
    End Sub

    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ' Any exception, such as a missing dictionary key or an out-of-range register read, stops
        ' the walk. Remaining controls keep their old values and btnWrite keeps its text.
        Try
            If SelectedDeviceIndex <> -1 Then
                If GlobalVariables.Use8BitAddress Then
                    Me.Text = "Current Sense Estimator - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
                Else
                    Me.Text = "Current Sense Estimator - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
                End If

                ''First Check if Loop B is enabled. If it is, display Loop B.
                If UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_MAX) = 0 Then
                    If Me.tbcTopLevel.TabPages.Count = 2 Then
                        Me.tbcTopLevel.TabPages.Remove(Me.tabLoopB)
                    End If
                Else
                    If Me.tbcTopLevel.TabPages.Count = 1 Then
                        ' Loop B is reinserted at index 1 so it always follows Loop A.
                        Me.tbcTopLevel.TabPages.Insert(1, Me.tabLoopB)
                    End If
                End If

                For Each currentTabPage As TabPage In tbcTopLevel.TabPages
                    For Each controlItem As Control In currentTabPage.Controls
                        Me.RefreshForm(controlItem)
                    Next
                Next
                ' Setting control values above fires the change handlers, which add the "*" to
                ' btnWrite. Resetting the text afterwards marks the form as in sync with the
                ' device.
                Me.btnWrite.Text = "Write to device"

            End If
        Catch ex As Exception
            ''Can be used to log errors, but there is no need to tell the user that an error occurred. We can just
            ''disregard it until it becomes a problem.
        End Try
    End Sub
    Private Sub RefreshForm(ByRef controlItem As Control)
        Dim registerItem As RegisterClass
        Dim sampleCombo As ComboBox
        Dim sampleNud As NumericUpDown

        Dim controlType As Type = controlItem.GetType
        If controlType = GetType(System.Windows.Forms.TabControl) Then
            ''If its a tabcontrol (button group), recursively call each of the buttons in it
            Dim sampleTabControl As TabControl = CType(controlItem, System.Windows.Forms.TabControl)
            For Each currentTabPage As TabPage In sampleTabControl.TabPages
                For Each buttonControl As Control In currentTabPage.Controls
                    RefreshForm(buttonControl)
                Next
            Next
            Exit Sub ''There are no more elements associated with the buttons other than the buttons themselves
        ElseIf controlType = GetType(System.Windows.Forms.GroupBox) Then
            ''If its a group (button group), recursively call each of the buttons in it
            Dim sampleGroupBox As GroupBox = CType(controlItem, System.Windows.Forms.GroupBox)
            For Each buttonControl As Control In sampleGroupBox.Controls
                RefreshForm(buttonControl)
            Next
        ElseIf controlType = GetType(System.Windows.Forms.Button) Then
            ''If its a button, we don't refresh it, since it has no settings.
        ElseIf controlType = GetType(System.Windows.Forms.RadioButton) Then
            ''Retrieve the register associated with the control.
            registerItem = ControlDictionary(controlItem.Name)
            ' A checked radio button stands for register value 0. This matches the Not used when
            ' writing in UpdateRegisters.
            CType(controlItem, RadioButton).Checked = Not UtilityModule.Int2Bln(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem))
        ElseIf controlType = GetType(System.Windows.Forms.CheckBox) Then
            ''Retrieve the register associated with the control.
            registerItem = ControlDictionary(controlItem.Name)
            CType(controlItem, CheckBox).Checked = UtilityModule.Int2Bln(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem))
        ElseIf controlType = GetType(System.Windows.Forms.NumericUpDown) Then
            ''The code for nudLoopAKslopeDidv was made to display the integer value instead of a calculated
            ''decimal. This is because Sequoia changes the way that this register works. Instead of multiplying
            ''it as a constant for calculations, it now acts as a boundary value for when the values are only
            ''updated occasionally. The value must be smaller than 255 and larger than 0, and this is shown
            ''by displaying the exact integer value in decimal format instead of a decimal value.
            Select Case controlItem.Name
                Case nudLoopAKslopeDidv.Name, nudLoopBKslopeDidv.Name
                    ''Retrieve the register associated with the control.
                    registerItem = ControlDictionary(controlItem.Name)

                    sampleNud = CType(controlItem, NumericUpDown)
                    ' kslope_didv is shown as its raw 0 to 255 integer with step 1, overriding the
                    ' register's own Min, Max and Delta.
                    sampleNud.Minimum = 0
                    sampleNud.Maximum = 255
                    sampleNud.Increment = 1
                    UtilityModule.SetValue(sampleNud, UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem))
                Case Else
                    ''Retrieve the register associated with the control.
                    registerItem = ControlDictionary(controlItem.Name)

                    sampleNud = CType(controlItem, NumericUpDown)
                    sampleNud.Minimum = registerItem.Min
                    sampleNud.Maximum = registerItem.Max
                    sampleNud.Increment = registerItem.Delta
                    sampleNud.DecimalPlaces = NumberOfDecimalPlaces(registerItem.Delta)

                    If registerItem.Signed Then
                        ' Signed fields are converted from their Length-bit unsigned code before
                        ' scaling: value = code * Delta + Offset.
                        UtilityModule.SetValue(sampleNud, UtilityModule.UInt2Int(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem), registerItem.Length) * registerItem.Delta + registerItem.Offset)
                    Else
                        UtilityModule.SetValue(sampleNud, UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem) * registerItem.Delta + registerItem.Offset)
                    End If
            End Select

            If controlItem.Name = Me.nudLoopAKtrackOff.Name Or _
                controlItem.Name = Me.nudLoopAKtrackTr.Name Or _
                controlItem.Name = Me.nudLoopAKtrackHiz.Name Or _
                controlItem.Name = Me.nudLoopBKtrackOff.Name Or _
                controlItem.Name = Me.nudLoopBKtrackTr.Name Or _
                controlItem.Name = Me.nudLoopBKtrackHiz.Name Then

                ' This only sets the warning. Clearing it is left to nud_ValueChanged once the
                ' value drops to 1 or below.
                If sampleNud.Value > 1 Then
                    SetWarning(sampleNud, "This value is internally clamped to 1.0")
                End If
            End If

        ElseIf controlType = GetType(System.Windows.Forms.ComboBox) Then
            sampleCombo = CType(controlItem, ComboBox)
            ''Retrieve the register associated with the control.
            registerItem = ControlDictionary(controlItem.Name)
            Try
                ' The raw register value is used directly as the item index. A code with no
                ' matching item throws here, and the box is left blank and flagged. Example: raw 5
                ' on the four-item pwmwin_tr_dly list.
                sampleCombo.SelectedIndex = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem)
            Catch ex As Exception
                sampleCombo.SelectedIndex = -1
                SetError(sampleCombo, "Select a valid item")
            End Try

        ElseIf controlType = GetType(System.Windows.Forms.TextBox) Then
            ''Inductance calc
            Select Case controlItem.Name
                ''First actuations
                Case txtLoopARecKslopeDidv.Name
                    Action_45_1A()
                Case txtLoopAInductance.Name
                    registerItem = ControlDictionary(controlItem.Name)
                    ' The inductance box shows raw * Delta in nH. It is read-only, and
                    ' UpdateRegisters skips TextBoxes, so it is never written from here.
                    txtLoopAInductance.Text = (UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem) * registerItem.Delta).ToString
                Case txtLoopBRecKslopeDidv.Name
                    Action_45_1B()
                Case txtLoopBInductance.Name
                    registerItem = ControlDictionary(controlItem.Name)
                    txtLoopBInductance.Text = (UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem) * registerItem.Delta).ToString
            End Select
        End If
    End Sub
    Private Sub UpdateRegisters()
        ''Place all the register info into an array
        Dim commandList As New List(Of RegisterClass)

        ''First add all the items to a list of register settings. Since these register control boxes might
        ''not all apply to the same register, we have to use individual steps to update each of the
        ''associated register values.
        ''Second, add all the register values to the list only if it is not already present.
        For Each currentTabPage As TabPage In tbcTopLevel.TabPages
            ' Each visited input control appends its register in turn.
            For Each controlItem As Control In currentTabPage.Controls
                UpdateRegisters(controlItem, commandList)
            Next
        Next


        'Write the registers in commandList to the device.
        Dim errValue As Integer
        ' The write is followed by a read-back of the same list only when the write returned 0. A
        ' return of -1 is reported as a USB fault, and any other non-zero value as an I2C
        ' interruption.
        errValue = UsbCommandModule.WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)

        If errValue = 0 Then
            errValue = UsbCommandModule.ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        End If

        If errValue = 0 Then
            Me.errWriteButton.SetError(Me.btnWrite, "")
        ElseIf errValue = -1 Then
            Me.errWriteButton.SetError(Me.btnWrite, "Check USB cable connections.")
        Else
            Me.errWriteButton.SetError(Me.btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        'Insert a command into the commandList that contains all the register settings.
        Dim registerItem As RegisterClass
        Dim sampleRadio As RadioButton
        Dim sampleCheck As CheckBox
        Dim sampleCombo As ComboBox
        Dim sampleNud As NumericUpDown
        Dim newValue As Integer
        Dim controlType As Type = controlItem.GetType
        If controlType = GetType(System.Windows.Forms.TabControl) Then
            ''If its a tab control (button group), recursively call each of the buttons in it
            Dim sampleTabControl As TabControl = CType(controlItem, System.Windows.Forms.TabControl)
            For Each tabPageItem As TabPage In sampleTabControl.TabPages
                For Each buttonControl As Control In tabPageItem.Controls
                    UpdateRegisters(buttonControl, commandList)
                Next
            Next
        ElseIf controlType = GetType(System.Windows.Forms.GroupBox) Then
            ''If its a group (button group), recursively call each of the buttons in it
            Dim sampleGroupBox As GroupBox = CType(controlItem, System.Windows.Forms.GroupBox)
            For Each buttonControl As Control In sampleGroupBox.Controls
                UpdateRegisters(buttonControl, commandList)
            Next
        ElseIf controlType = GetType(System.Windows.Forms.RadioButton) Then
            ''Retrieve the register associated with the control.
            registerItem = ControlDictionary(controlItem.Name)
            commandList.Add(registerItem)
            sampleRadio = CType(controlItem, RadioButton)

            ''Then for radio boxes
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem, UtilityModule.Bln2Int(Not sampleRadio.Checked))

        ElseIf controlType = GetType(System.Windows.Forms.CheckBox) Then
            ''Retrieve the register associated with the control.
            registerItem = ControlDictionary(controlItem.Name)
            commandList.Add(registerItem)
            sampleCheck = CType(controlItem, CheckBox)

            ''Then for the boolean checkboxes
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem, UtilityModule.Bln2Int(sampleCheck.Checked))

        ElseIf controlType = GetType(System.Windows.Forms.NumericUpDown) Then
            ''Retrieve the register associated with the control.
            registerItem = ControlDictionary(controlItem.Name)
            commandList.Add(registerItem)
            sampleNud = CType(controlItem, NumericUpDown)

            ''Then for spinboxes
            Select Case controlItem.Name
                ' kslope_didv is written as the plain integer shown in the box, with no Delta or
                ' Offset scaling, to mirror how RefreshForm displays it.
                Case nudLoopAKslopeDidv.Name, nudLoopBKslopeDidv.Name
                    ''Load the value directly unto the register
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem, Convert.ToInt32(sampleNud.Value))
                Case Else
                    ' Display value to raw code: raw = (value - Offset) / Delta, rounded to
                    ' Integer. Example: with Delta 0.25 and Offset 0, a value of 2.0 becomes raw
                    ' 8. This is the inverse of the read in RefreshForm.
                    newValue = CType((Convert.ToSingle(sampleNud.Value) - registerItem.Offset) / registerItem.Delta, Integer)
                    ' Negative codes go through Int2UInt with the field length, matching the
                    ' UInt2Int used on read for Signed registers.
                    If newValue < 0 Then
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem, UtilityModule.Int2UInt(newValue, registerItem.Length))
                    Else
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem, newValue)
                    End If
            End Select

        ElseIf controlType = GetType(System.Windows.Forms.ComboBox) Then
            ''Retrieve the register associated with the control.
            registerItem = ControlDictionary(controlItem.Name)
            commandList.Add(registerItem)
            sampleCombo = CType(controlItem, ComboBox)

            ''Then for comboboxes
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem, sampleCombo.SelectedIndex)
        ElseIf controlType = GetType(System.Windows.Forms.TextBox) Then
            ''This textbox is only for informational purposes, so the user is not allowed to input values
            ''into the textbox. Therefore, nothing is done here.
        End If


    End Sub
    ''Different Actuation routines
    Private Sub Action_45_1A()
        Dim LOOP_MODE As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LOOP_MODE)
        Dim NPH_MAX As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_NPH_MAX)
        Dim TCLK_DIV_L As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_L_DIV_TCLK)

        Dim Counter As Integer
        Dim REGResult As Single
        Dim MeanValue As Single

        Dim APCresult(8) As Integer
        ' Each raw APC reading is scaled by its register Delta and stored as an Integer, so any
        ' fractional part is rounded away before averaging.
        APCresult(1) = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH1_APC) * SequoiaRegisterModule.Sequoia.CH1_APC.Delta
        APCresult(2) = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH2_APC) * SequoiaRegisterModule.Sequoia.CH2_APC.Delta
        APCresult(3) = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH3_APC) * SequoiaRegisterModule.Sequoia.CH3_APC.Delta
        APCresult(4) = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH4_APC) * SequoiaRegisterModule.Sequoia.CH4_APC.Delta
        APCresult(5) = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH5_APC) * SequoiaRegisterModule.Sequoia.CH5_APC.Delta
        APCresult(6) = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH6_APC) * SequoiaRegisterModule.Sequoia.CH6_APC.Delta
        APCresult(7) = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH7_APC) * SequoiaRegisterModule.Sequoia.CH7_APC.Delta
        APCresult(8) = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH8_APC) * SequoiaRegisterModule.Sequoia.CH8_APC.Delta
        MeanValue = 0

        ' Loop A averages channels 1 through LP0_NPH_MAX, so the phase count is used as an index
        ' into APCresult.
        For Counter = 1 To NPH_MAX
            MeanValue = MeanValue + APCresult(Counter)
        Next

        If NPH_MAX > 0 Then
            MeanValue = MeanValue / NPH_MAX
        End If
        ' A zero mean (all APC values zero) is forced to 1 so the division below cannot divide by
        ' zero.
        If MeanValue = 0 Then
            MeanValue = 1
        End If

        ' A zero L_DIV_TCLK is replaced by 3 so the division below has a non-zero divisor; the
        ' result is then only indicative.
        If TCLK_DIV_L = 0 Then
            TCLK_DIV_L = 3
        End If

        ' Example: TCLK_DIV_L = 4 and MeanValue = 8 give 3276.8 / 32 = 102.4, which Format "0"
        ' shows as "102".
        REGResult = 3276.8 / (TCLK_DIV_L * MeanValue)
        txtLoopARecKslopeDidv.Text = Format(REGResult, "0")

    End Sub
    Private Sub Action_45_1B()
        Dim LOOP_MODE As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LOOP_MODE)
        Dim NPH_MAX As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_MAX)
        Dim TCLK_DIV_L As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_L_DIV_TCLK)

        Dim REGResult As Single
        Dim APCresult(8) As Integer
        APCresult(1) = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH1_APC) * SequoiaRegisterModule.Sequoia.CH1_APC.Delta
        APCresult(2) = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH2_APC) * SequoiaRegisterModule.Sequoia.CH2_APC.Delta
        APCresult(3) = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH3_APC) * SequoiaRegisterModule.Sequoia.CH3_APC.Delta
        APCresult(4) = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH4_APC) * SequoiaRegisterModule.Sequoia.CH4_APC.Delta
        APCresult(5) = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH5_APC) * SequoiaRegisterModule.Sequoia.CH5_APC.Delta
        APCresult(6) = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH6_APC) * SequoiaRegisterModule.Sequoia.CH6_APC.Delta
        APCresult(7) = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH7_APC) * SequoiaRegisterModule.Sequoia.CH7_APC.Delta
        APCresult(8) = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.CH8_APC) * SequoiaRegisterModule.Sequoia.CH8_APC.Delta

        Dim MeanValue As Single
        ' Loop B's phases are taken from the top channels. In LOOP_MODE 0 or 2 it uses only
        ' channel 8, with one phase. In mode 3 it uses channel 8, or channels 4 and 8 for two
        ' phases. Every other combination gives a zero sum, which is later forced to 1.
        If LOOP_MODE = 0 Or LOOP_MODE = 2 Then
            If NPH_MAX = 1 Then
                MeanValue = APCresult(8)
            Else
                MeanValue = 0
            End If
        ElseIf LOOP_MODE = 3 Then
            If NPH_MAX = 1 Then
                MeanValue = APCresult(8)
            ElseIf NPH_MAX = 2 Then
                MeanValue = APCresult(4) + APCresult(8)
            Else
                MeanValue = 0
            End If
        Else
            MeanValue = 0
        End If
        MeanValue = MeanValue / NPH_MAX

        If MeanValue = 0 Then
            MeanValue = 1
        End If

        If TCLK_DIV_L = 0 Then
            TCLK_DIV_L = 3
        End If

        REGResult = 3276.8 / (TCLK_DIV_L * MeanValue)
        txtLoopBRecKslopeDidv.Text = Format(REGResult, "0")

    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        LaunchHelpFile(SequoiaHelpDocuments.CurrentSenseEstimator)
    End Sub
End Class
