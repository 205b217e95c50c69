Imports System.ComponentModel
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports TahoeGUI.UsbCommandModule

Partial Public Class SierraFeedbackLoop
    Inherits System.Windows.Forms.Form

    Public WithEvents RegisterUpdate As MainForm = MainModule.frmMain

    ' The MainForm will use INotifyPropertyChanged to inform the window if a certain register has been modified.
    ' If the current window contains the register in question, it should refresh - but only if it's visible.
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "Sierra" Then RefreshForm()
    End Sub

    Private Sub SierraOnOffSettings_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' When the window is set to visible, refresh it in case the order of the boards has changed. Only do this if the form has been initialized.
        If Visible And FormLoaded Then RefreshForm()
    End Sub

    Private Sub SierraFeedbackLoop_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim minPowerOf10 As Integer = CInt(Log10(fswMin))
        Dim maxPowerOf10 As Integer = CInt(Log10(fswMax / fswMin))

        ' Shown fires only on the first display, and this form is hidden rather than closed, so
        ' these lists are filled once and never appended to again.
        For i = 0 To numOfPoints - 1
            ' The exponent runs from minPowerOf10 to minPowerOf10 + maxPowerOf10, because
            ' maxPowerOf10 is the number of decades spanned, not the top exponent. For example,
            ' fswMin = 1000 and fswMax = 1000000 give exponents 3 to 6. Both logs are rounded to
            ' whole decades, and numOfPoints must be at least 2.
            frequencyPoints(i) = CSng(10 ^ (minPowerOf10 + i * (maxPowerOf10 / (numOfPoints - 1)))) ' The x-axis represents frequency. Spread it out nicely in a log scale for the parameter values we chose.
        Next

        ' Initialize the points structures with a set of zeroes
        For plotType As Integer = BODETYPE_NONE To BODETYPE_ZOUT_NOAVP
            ' Arrays are appended in plot-type order, so indexing the lists by a BODETYPE constant
            ' works only while those constants run consecutively from 0.
            Dim initGainArray(0 To numOfPoints - 1) As Single
            Dim initPhaseArray(0 To numOfPoints - 1) As Single

            For i = 0 To numOfPoints - 1
                initGainArray(i) = 0
                initPhaseArray(i) = 0
            Next

            lstLoopAGainPoints.Add(initGainArray)
            lstLoopAPhasePoints.Add(initPhaseArray)
            lstLoopBGainPoints.Add(initGainArray)
            lstLoopBPhasePoints.Add(initPhaseArray)
        Next

        ' Loop A first:
        ' We want a logarithmic x-axis for the frequency, linear y-axis for gain and phase.
        chtLoopA.ChartAreas(0).AxisX.IsLogarithmic = True
        chtLoopA.ChartAreas(0).AxisX2.IsLogarithmic = True
        ' Gain spans 100 in steps of 10 and phase spans 400 in steps of 40. Both axes have 10
        ' intervals, so their gridlines coincide.
        chtLoopA.ChartAreas(0).AxisY.Maximum = 50
        chtLoopA.ChartAreas(0).AxisY.Minimum = -50
        chtLoopA.ChartAreas(0).AxisY.Interval = 10
        chtLoopA.ChartAreas(0).AxisY2.Maximum = 200
        chtLoopA.ChartAreas(0).AxisY2.Minimum = -200
        chtLoopA.ChartAreas(0).AxisY2.Interval = 40
        chtLoopA.Series("Gain").Points.DataBindXY(frequencyPoints, lstLoopAGainPoints(BODETYPE_NONE))
        chtLoopA.Series("Phase").Points.DataBindXY(frequencyPoints, lstLoopAPhasePoints(BODETYPE_NONE))

        ' Loop B:
        chtLoopB.ChartAreas(0).AxisX.IsLogarithmic = True
        chtLoopB.ChartAreas(0).AxisX2.IsLogarithmic = True
        chtLoopB.ChartAreas(0).AxisY.Maximum = 50
        chtLoopB.ChartAreas(0).AxisY.Minimum = -50
        chtLoopB.ChartAreas(0).AxisY.Interval = 10
        chtLoopB.ChartAreas(0).AxisY2.Maximum = 200
        chtLoopB.ChartAreas(0).AxisY2.Minimum = -200
        chtLoopB.ChartAreas(0).AxisY2.Interval = 40
        chtLoopB.Series("Gain").Points.DataBindXY(frequencyPoints, lstLoopBGainPoints(BODETYPE_NONE))
        chtLoopB.Series("Phase").Points.DataBindXY(frequencyPoints, lstLoopBPhasePoints(BODETYPE_NONE))

        ' The register value becomes a list index, so it must be below the item count or the
        ' assignment throws.
        cboLoopAPidScaling.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_PID_NPH_SCALE_STRENGTH)
        UpdateLoopAPidNph()
        RedrawLoopABodeplot()

        cboLoopBPidScaling.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_PID_NPH_SCALE_STRENGTH)
        UpdateLoopBPidNph()
        RedrawLoopBBodeplot()
    End Sub

    Private Sub SierraFeedbackLoop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        ' The warning icons are padded for the same set of controls that ErrorProvider1 covers.
        SetIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)

        errWriteButton.SetIconPadding(btnWrite, 5)

        ' The DrawItem handler below is called only when the tabs are owner-drawn.
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed
        tbcLoopA.DrawMode = TabDrawMode.OwnerDrawFixed
        tbcLoopB.DrawMode = TabDrawMode.OwnerDrawFixed

        BuildControlDictionary()

        RefreshForm()

        cboLoopASelectedPhase.SelectedIndex = cboLoopASelectedPhase.Items.Count - 1
        cboLoopAPlotType.SelectedIndex = 0

        cboLoopBSelectedPhase.SelectedIndex = cboLoopBSelectedPhase.Items.Count - 1
        cboLoopBPlotType.SelectedIndex = 0

        tmrErrorProvider.Start()

        ' This is set last, so a VisibleChanged raised before loading finishes does not trigger a
        ' second RefreshForm.
        formLoaded = True
    End Sub

    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            ' Activate double buffering at the form level.  All child controls will be double buffered as well.
            ' http://stackoverflow.com/questions/2612487/how-to-fix-the-flickering-in-user-controls
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Only Windows shutdown, Application.Exit and owner closing are allowed to close the form.
        ' Every other close is cancelled.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall _
            AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then e.Cancel = True ' Don't allow the user to close this form...
        MyBase.OnFormClosing(e)
        ' Hide runs even when the close goes ahead.
        Hide() ' ... only to hide it
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Hide() ' This form will never get closed, only hidden
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        UpdateRegisters()
        MainModule.frmMain.NotifyPropertyChanged("Sierra") ' Update child windows with the new register values in case they care
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    ' Colorizes tab labels in the TabPages collection.
    Private Sub TabControl_DrawItem(sender As Object, e As DrawItemEventArgs) Handles tbcTopLevel.DrawItem, _
        tbcLoopA.DrawItem, tbcLoopB.DrawItem
        Dim tabCtrl As TabControl = CType(sender, TabControl) ' Handle bold and red text on Tab pages
        Dim tmpGraphics As Graphics = e.Graphics
        Dim tmpFont As Font = tabCtrl.Font
        Dim tmpBrush As New SolidBrush(Color.Black)
        Dim tmpRectangle As RectangleF = tabCtrl.GetTabRect(e.Index)

        If tabCtrl.SelectedIndex = e.Index Then
            ' Active page is in bold with blue text
            tmpFont = New Font(tmpFont, FontStyle.Bold)
            tmpBrush.Color = Color.Blue
        Else
            tmpFont = New Font(tmpFont, FontStyle.Regular)
        End If

        ' CheckErrors sets Tag to 0 or 1. An unset Tag compares as 0, so that page draws normally.
        ' Red overrides the blue used for the selected tab.
        If tabCtrl.TabPages(e.Index).Tag > 0 Then
            ' Set the text color to red if an error is detected.
            tmpBrush.Color = Color.Red
        End If

        Dim stringF As New StringFormat()
        stringF.Alignment = StringAlignment.Center
        stringF.LineAlignment = StringAlignment.Center

        tmpGraphics.DrawString(tabCtrl.TabPages(e.Index).Text, tmpFont, tmpBrush, tmpRectangle, stringF)
        stringF.Dispose()
        tmpBrush.Dispose()
        tmpFont.Dispose()
    End Sub

    Private Sub tmrErrorProvider_Tick(sender As Object, e As EventArgs) Handles tmrErrorProvider.Tick
        ' If the error check is still going, don't restart it. It means that the board is being very slow to respond.
        tmrErrorProvider.Stop()

        ' The selection is re-read on every tick, so a change in the main window shows up here
        ' within one tick.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If SelectedDeviceIndex <> -1 Then
            ' Set the window title to indicate which i2c slave this window is dealing with
            If GlobalVariables.Use8BitAddress Then
                ' The 8-bit form is the 7-bit address doubled, for example 0x20 shown as 0x40.
                ' PadLeft keeps two digits, so 0x5 shows as 0x05.
                Text = "Feedback Loop - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
            Else
                Text = "Feedback Loop - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
            End If
        End If

        ' The checks are made in priority order: no device, then input errors, then lost
        ' communication, then normal. Only the first match applies.
        If SelectedDeviceIndex = -1 Then
            ' Board has not been selected
            For Each ctrl As Control In Controls
                ctrl.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() Then
            ' Errors found
            For Each ctrl As Control In Controls
                ctrl.Enabled = True
            Next
            ' Every control is enabled first and btnWrite is disabled afterwards, so only the
            ' write button stays off.
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)
        ElseIf GlobalVariables.OnLineMode And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
            ' Board is no longer responding and we're online
            For Each ctrl As Control In Controls
                ctrl.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            ' Everything is ok
            For Each ctrl As Control In Controls
                ctrl.Enabled = True
            Next
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If

        ' This repaints the tab labels so the red marking follows the Tag values just set by
        ' CheckErrors.
        tbcTopLevel.Refresh()

        tmrErrorProvider.Start()
    End Sub

    ' Search all TabPages for errors.
    Private Function CheckErrors() As Boolean
        ' Here CheckErrors is the function's return variable, not a recursive call. It is handed
        ' to the three-argument overload along with the per-control flag.
        CheckErrors = False
        Dim controlHasError As Boolean = False

        For Each Tab As TabPage In tbcTopLevel.TabPages
            Tab.Tag = 0
            For Each _Control As Control In Tab.Controls
                CheckErrors(_Control, CheckErrors, controlHasError)
                If controlHasError Then Tab.Tag = 1 ' This flag will be used by the TabControl_DrawItem event!
                ' The flag is cleared after each control so one error does not mark the next
                ' control. Once a tab's Tag is 1, it stays 1 for the rest of this pass.
                controlHasError = False
            Next
        Next
    End Function
End Class
